/*
 * Runs SmartSQLClient, SmartSQLClientStock and SmartSQLClientCommand against a live SQL Server on
 * the local port with the pos login. Pos.Prepare points the SmartSQLClient singleton at master to
 * create a database, then repoints it at that database and resets a one-row SysSetting table to
 * counters 'D007' and 'U042'. Since ExecuteNonQuery returns SQL errors as a list instead of
 * throwing, a rerun where the database or table already exists goes on to the reset. The tests
 * check counter reads, error lists, a stock client built from a connection saved in
 * SmartClientEmbeddedDB, a wrong-password warning and marker substitution in command scripts.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Globalization;
using System.IO;
using Xunit;

namespace GalleFen.Tests
{
    /// <summary>The POS database on the SQL Server stand-in that tests/run starts (login pos / Secret123).</summary>
    internal static class Pos
    {
        public static readonly string Server = "127.0.0.1,1433";
        public const string Password = "Secret123";

        /// <summary>
        /// Builds a SQL login connection string; the password defaults to Pos.Password and is
        /// overridden only by the wrong-password test.
        /// </summary>
        public static string ConnectionString(string database, string password = Password)
        {
            return new SqlConnectionStringBuilder { DataSource = Server, InitialCatalog = database, UserID = "pos", Password = password }.ConnectionString;
        }

        /// <summary>Makes the database (if new) with a SysSetting row, and points SmartSQLClient at it.</summary>
        public static void Prepare(string database)
        {
            // Master comes first because the target database may not exist yet; each
            // ReInitInstance replaces the singleton, so later Instance() calls use the new
            // connection.
            SmartSQLClient.ReInitInstance(ConnectionString("master"));
            SmartSQLClient.Instance().ExecuteNonQuery("CREATE DATABASE " + database);
            SmartSQLClient.ReInitInstance(ConnectionString(database));
            SmartSQLClient.Instance().ExecuteNonQuery("CREATE TABLE SysSetting (DownCounter varchar(10), UpCounter varchar(10))");
            // Clearing before inserting leaves exactly one row even when the table survives from
            // an earlier run, so counters read back are the ones just inserted.
            SmartSQLClient.Instance().ExecuteNonQuery("DELETE FROM SysSetting");
            SmartSQLClient.Instance().ExecuteNonQuery("INSERT INTO SysSetting (DownCounter, UpCounter) VALUES ('D007', 'U042')");
        }

        public static void ForgetSavedConnection()
        {
            // Deleting the embedded database file drops the saved connection so it does not carry
            // over to other tests.
            File.Delete(SmartClientEmbeddedDB.Instance().FileName);
        }
    }

    public class SqlClientTests
    {
        [Fact]
        public void SmartSQLClient_RunsStatementsReadsCountersAndListsErrors()
        {
            Pos.Prepare("PosClient");
            SmartSQLClient client = SmartSQLClient.Instance();

            // An empty error list means the statement ran; the download counter then reads the new
            // 'D008' while the upload counter stays 'U042'.
            Assert.Empty(client.ExecuteNonQuery("UPDATE SysSetting SET DownCounter = 'D008'"));
            Assert.Equal("D008", client.GetPOSCounterDownload());
            Assert.Equal("U042", client.GetPOSCounterUpload());
            Assert.Equal("U042", client.ExecuteDataTable("SELECT UpCounter FROM SysSetting").Rows[0][0]);

            // A failing statement comes back as a single entry holding the server's message.
            EldeNixErrMsgList errors = client.ExecuteNonQuery("UPDATE NoSuchTable SET X = 1");
            Assert.Single(errors);
            Assert.Contains("Invalid object name 'NoSuchTable'", errors[0]);

            // The company counter is read through SmartCommand, whose app server is unreachable here.
            Assert.StartsWith("DBGetTableFromSQL Exception", Assert.Throws<EldeNixException>(() => client.GetPOSCounterCompanyUpload()).Message);
        }

        [Fact]
        public void SmartSQLClientStock_ConnectsToTheSavedConnection()
        {
            Pos.Prepare("PosStock");
            try
            {
                // The connection is saved first and the stock singleton is rebuilt afterwards, so
                // it reads the saved PosStock details.
                SmartClientEmbeddedDB.Instance().UpdatePOSConnectionInfo(Pos.Server, "PosStock", "pos", Pos.Password, "N", Pos.ConnectionString("PosStock"));
                SmartSQLClientStock.ReInitInstance();
                SmartSQLClientStock stock = SmartSQLClientStock.Instance();

                Assert.Equal("D007", stock.GetPOSCounterDownload());
                Assert.Equal("U042", stock.GetPOSCounterUpload());
                // The stock client also accepts a ready SqlCommand; the new counter is read back
                // as 'U043'.
                Assert.Empty(stock.ExecuteNonQuery(new SqlCommand("UPDATE SysSetting SET UpCounter = 'U043'")));
                Assert.Equal("U043", stock.GetPOSCounterUpload());
                EldeNixErrMsgList syntax = stock.ExecuteNonQuery("UPDTE SysSetting");
                Assert.Contains("Incorrect syntax", syntax.Text);
                // Setting Text on a fresh list gives back the same Text.
                Assert.Equal(syntax.Text, new EldeNixErrMsgList { Text = syntax.Text }.Text);
            }
            finally
            {
                Pos.ForgetSavedConnection();
            }
        }

        [Fact]
        public void SmartSQLClient_WrongPasswordWarns()
        {
            bool connected = true;
            // With a bad password TestConnection returns false and two messages are shown, the
            // second carrying the server's login failure.
            Dialogs.Run(() =>
            {
                SmartSQLClient.ReInitInstance(Pos.ConnectionString("master", "wrong"));
                connected = SmartSQLClient.Instance().TestConnection();
            });

            Assert.False(connected);
            Assert.Equal(2, Dialogs.Messages.Count);
            Assert.Contains("Login failed for user 'pos'", Dialogs.Messages[1]);
        }

        [Fact]
        public void SmartSQLClientCommand_RunsMarkersThroughSmartSQLClient()
        {
            Pos.Prepare("PosCommand");
            // In these tests #s marks a string marker and #n a numeric one; the value holds a
            // quote and marker text of its own, and reading it back unchanged shows it is
            // substituted once and quoted.
            var update = new SmartSQLClientCommand("UPDATE SysSetting SET DownCounter = @Down#s WHERE UpCounter = @Up#s");
            update.SetParameter("Down", "D'9 @Up#s");
            update.SetParameter("Up", "U042");
            update.ExecuteNonQueryCommand();

            var select = new SmartSQLClientCommand("SELECT DownCounter FROM SysSetting WHERE UpCounter = @Up#s");
            select.SetParameter("Up", "U042");
            var errors = new EldeNixErrMsgList();
            DataTable table = select.ExecuteDataTable(ref errors);
            Assert.Empty(errors);
            Assert.Equal("D'9 @Up#s", table.Rows[0][0]);

            // The failing query returns null and adds its prefixed message to the passed list,
            // which is empty beforehand, so it is entry zero.
            DataTable none = new SmartSQLClientCommand("SELECT * FROM NoSuchTable").ExecuteDataTable(ref errors);
            Assert.Null(none);
            Assert.StartsWith("ExecuteDataTable Exception with message: Invalid object name", errors[0]);

            CultureInfo culture = CultureInfo.CurrentCulture;
            // German culture writes 0.5 as "0,5", so the script must format numbers independently
            // of culture; the old culture is restored in finally for other tests.
            CultureInfo.CurrentCulture = new CultureInfo("de-DE");
            try
            {
                var half = new SmartSQLClientCommand("SELECT @Half#n");
                half.SetParameter("Half", 0.5);
                Assert.Equal("SELECT 0.5", half.GenerateScript(half.SQL));
            }
            finally
            {
                CultureInfo.CurrentCulture = culture;
            }
        }
    }
}
