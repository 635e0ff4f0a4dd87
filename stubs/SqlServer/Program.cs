// Stand-in for SQL Server, written for this project's adapters: the console program that serves the
// database. Arguments: [database file, default rss.db] [port, default 1433].
using System;
using System.IO;
using System.Threading;
using SqlServer;

string file = args.Length > 0 ? args[0] : "rss.db";
int port = args.Length > 1 ? int.Parse(args[1]) : 1433;
using var server = new TdsServer(file, port);
server.Start();
Console.WriteLine($"SQL Server stand-in: serving {Path.GetFullPath(file)} on 127.0.0.1:{port}");
Thread.Sleep(Timeout.Infinite);
