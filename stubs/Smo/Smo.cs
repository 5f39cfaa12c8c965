// Stand-in for the part of SQL Server Management Objects (Microsoft.SqlServer.Management.Smo) that
// the MSSQLBackup and MSSQLShrink actions call. SQL Server can't be had on these machines, so it
// hands on to this machine's PostgreSQL through its own client programs: any server name stands for
// it, reached with the standard PostgreSQL environment (PGHOST, PGPORT, PGUSER, PGPASSWORD). The
// database list comes from pg_database, a backup is written to the device file by pg_dump, and a
// shrink is a VACUUM FULL. A failure throws, as SMO does, an exception whose InnerException holds
// the cause.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Diagnostics;

namespace Microsoft.SqlServer.Management.Smo
{
    public enum BackupActionType { Database }

    public enum DeviceType { File }

    public enum ShrinkMethod { Default }

    public class FailedOperationException : Exception
    {
        public FailedOperationException(string message, Exception inner) : base(message, inner) { }
    }

    public class Server
    {
        public Server(string name) { Name = name; }

        public string Name { get; }

        public IEnumerable<Database> Databases
        {
            get
            {
                var names = Run("psql", "-d postgres -At -c \"SELECT datname FROM pg_database WHERE NOT datistemplate ORDER BY datname\"",
                    "Enumerate databases failed for Server '" + Name + "'.");
                foreach (string name in names.Split(new[] { '\n' }, StringSplitOptions.RemoveEmptyEntries))
                    yield return new Database(this, name.Trim());
            }
        }

        /// <summary>Runs a PostgreSQL client program; a non-zero exit throws with its error output as the cause.</summary>
        internal static string Run(string program, string arguments, string failure)
        {
            var info = new ProcessStartInfo(program, arguments)
            {
                UseShellExecute = false,
                RedirectStandardOutput = true,
                RedirectStandardError = true
            };
            try
            {
                using (var process = Process.Start(info))
                {
                    var error = process.StandardError.ReadToEndAsync();
                    string output = process.StandardOutput.ReadToEnd();
                    process.WaitForExit();
                    if (process.ExitCode != 0) throw new Exception(error.Result.Trim());
                    return output;
                }
            }
            catch (Exception ex)
            {
                throw new FailedOperationException(failure, ex);
            }
        }

        internal static string Quote(string argument) => "\"" + argument.Replace("\\", "\\\\").Replace("\"", "\\\"") + "\"";
    }

    public class Database
    {
        private readonly Server server;

        internal Database(Server server, string name)
        {
            this.server = server;
            Name = name;
        }

        public string Name { get; }

        /// <summary>PostgreSQL gives back all free space: the percentage to leave free has no say.</summary>
        public void Shrink(int percentFreeSpace, ShrinkMethod shrinkMethod)
        {
            Server.Run("psql", "-d " + Server.Quote(Name) + " -c \"VACUUM FULL\"", "Shrink failed for Database '" + Name + "'.");
        }
    }

    public class BackupDeviceList
    {
        internal readonly List<string> Files = new List<string>();

        public void AddDevice(string name, DeviceType deviceType) { Files.Add(name); }
    }

    public class Backup
    {
        public BackupActionType Action { get; set; }
        public string Database { get; set; }
        public BackupDeviceList Devices { get; } = new BackupDeviceList();

        public void SqlBackup(Server srv)
        {
            foreach (string file in Devices.Files)
                Server.Run("pg_dump", "--file=" + Server.Quote(file) + " " + Server.Quote(Database), "Backup failed for Server '" + srv.Name + "'.");
        }
    }
}
