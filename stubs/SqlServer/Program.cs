// Stand-in for Microsoft SQL Server used for running and testing this suite (TDS over SQLite).
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Threading;

namespace SqlServerStandIn
{
    /// <summary>
    /// Listens on 127.0.0.1 and serves each client on its own thread. Settings: --port (1433), --data (./sqldata),
    /// --login and --password (when given, that login gets in only with that password); or the environment
    /// variables SQLSERVER_PORT, SQLSERVER_DATA, SQLSERVER_LOGIN, SQLSERVER_PASSWORD.
    /// </summary>
    static class Program
    {
        public static string Login, Password;

        static int Main(string[] args)
        {
            string port = Environment.GetEnvironmentVariable("SQLSERVER_PORT") ?? "1433";
            string data = Environment.GetEnvironmentVariable("SQLSERVER_DATA") ?? "sqldata";
            Login = Environment.GetEnvironmentVariable("SQLSERVER_LOGIN");
            Password = Environment.GetEnvironmentVariable("SQLSERVER_PASSWORD") ?? "";
            for (int i = 0; i < args.Length; i += 2)
            {
                string value = i + 1 < args.Length ? args[i + 1] : null;
                switch (value == null ? "" : args[i])
                {
                    case "--port": port = value; break;
                    case "--data": data = value; break;
                    case "--login": Login = value; break;
                    case "--password": Password = value; break;
                    default:
                        Console.Error.WriteLine("usage: SqlServer [--port 1433] [--data folder] [--login name --password secret]");
                        return 2;
                }
            }
            Catalog.Folder = Path.GetFullPath(data);
            Directory.CreateDirectory(Catalog.Folder);
            foreach (string db in Catalog.SystemNames)
                if (Catalog.Find(db) == null) Catalog.Create(db);

            var listener = new TcpListener(IPAddress.Loopback, int.Parse(port));
            listener.Start();
            Console.WriteLine("listening on 127.0.0.1:" + port + " (data in " + Catalog.Folder + ")");
            while (true)
            {
                TcpClient client = listener.AcceptTcpClient();
                new Thread(() => new TdsSession(client).Run()) { IsBackground = true }.Start();
            }
        }
    }

    /// <summary>The databases: each is one SQLite file NAME.db in the data folder.</summary>
    static class Catalog
    {
        public static string Folder;
        public static readonly string[] SystemNames = { "master", "tempdb", "model", "msdb" };

        public static string FileOf(string name) => Path.Combine(Folder, name + ".db");

        /// <summary>The stored spelling of a database name (names match without regard to case), or null.</summary>
        public static string Find(string name) =>
            Names().FirstOrDefault(n => string.Equals(n, name, StringComparison.OrdinalIgnoreCase));

        /// <summary>All names, system databases first, the others by name.</summary>
        public static List<string> Names()
        {
            var all = Directory.GetFiles(Folder, "*.db").Select(Path.GetFileNameWithoutExtension).ToList();
            var system = SystemNames.Where(s => all.Contains(s)).ToList();
            return system.Concat(all.Except(system).OrderBy(n => n, StringComparer.OrdinalIgnoreCase)).ToList();
        }

        public static void Create(string name)
        {
            if (name.Length == 0 || name.IndexOfAny(Path.GetInvalidFileNameChars()) >= 0)
                throw new SqlError(102, "Incorrect syntax near '" + name + "'.");
            if (Find(name) != null)
                throw new SqlError(1801, "Database '" + name + "' already exists. Choose a different database name.");
            File.Create(FileOf(name)).Dispose();
        }
    }

    /// <summary>An error sent to the client as TDS ERROR tokens (class 16).</summary>
    class SqlError : Exception
    {
        public readonly (int Number, string Text)[] Errors;
        public SqlError(int number, string text) : base(text) { Errors = new[] { (number, text) }; }
        public SqlError(params (int, string)[] errors) : base(errors[0].Item2) { Errors = errors; }
    }
}
