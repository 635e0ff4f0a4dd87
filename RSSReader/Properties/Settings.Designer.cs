namespace RSSReader.Properties {
    
    /// <summary>
    ///The library's settings: the connection string of the rss database.
    ///</summary>
    internal sealed partial class Settings : global::System.Configuration.ApplicationSettingsBase {
        
        private static Settings defaultInstance = ((Settings)(global::System.Configuration.ApplicationSettingsBase.Synchronized(new Settings())));
        
        public static Settings Default {
            get {
                return defaultInstance;
            }
        }
        
        [global::System.Configuration.ApplicationScopedSettingAttribute()]
        [global::System.Configuration.SpecialSettingAttribute(global::System.Configuration.SpecialSetting.ConnectionString)]
        [global::System.Configuration.DefaultSettingValueAttribute("Data Source=localhost;Initial Catalog=rss;User ID=rss;Password=rss")]
        public string rssConnectionString {
            get {
                return ((string)(this["rssConnectionString"]));
            }
        }
    }
}
