using System;
using System.Data;
using GalleFen;

// Example host for GalleFen: choose and save the POS database connection in SmartROConnectionDialog,
// then run one marker command through SmartSQLClient and print its rows.
// Usage: mono GalleFen.Example.exe [database name to leave out of the list]
static class Program
{
    [STAThread]
    static void Main(string[] args)
    {
        new SmartROConnectionDialog(string.Empty).ShowDialog();
        SmartSQLClient.ReInitInstance();
        var command = new SmartSQLClientCommand("SELECT name FROM master.dbo.sysdatabases WHERE name <> @Skip#s ORDER BY name");
        command.SetParameter("Skip", args.Length > 0 ? args[0] : "master");
        Console.WriteLine(command.GenerateScript(command.SQL));
        DataTable rows = command.ExecuteDataTable();
        if (rows != null)
            foreach (DataRow row in rows.Rows)
                Console.WriteLine(row["name"]);
    }
}
