CREATE TABLE [dbo].[Folder] (
    [FolderID] INTEGER IDENTITY(1,1) PRIMARY KEY,
    [FolderName] NVARCHAR(50) NOT NULL
);

CREATE TABLE [dbo].[Channel] (
    [ChannelID] INTEGER IDENTITY(1,1) PRIMARY KEY,
    [Title] VARCHAR(255) NOT NULL,
    [URL] VARCHAR(255) NOT NULL,
    [LastUpdated] DATETIME NOT NULL,
    [FolderID] INT NOT NULL
);

CREATE TABLE [dbo].[NewsItem] (
    [NewsItemID] INTEGER IDENTITY(1,1) PRIMARY KEY,
    [Title] VARCHAR(255) NOT NULL,
    [Description] VARCHAR(MAX) NULL,
    [Link] VARCHAR(255) NULL,
    [DateAcquired] DATETIME NOT NULL,
    [ChannelID] INT NOT NULL
);

CREATE TABLE [dbo].[sysdiagrams] (
    [name] NVARCHAR(128) NOT NULL,
    [principal_id] INT NOT NULL,
    [diagram_id] INTEGER IDENTITY(1,1) PRIMARY KEY,
    [version] INT NULL,
    [definition] VARBINARY(MAX) NULL
);
