/*
 * Drives the SmartROConnectionDialog form directly: each test shows a dialog with the login filled
 * in, changes its boxes and clicks its buttons inside Dialogs.Run, then checks the collected
 * message-box texts and the dialog's result. The first test also checks that the constructor loads
 * connection details saved through SmartClientEmbeddedDB, and that a successful OK writes them
 * back and reinitialises SmartSQLClient. It removes the saved connection in a finally block.
 */
using System.Linq;
using System.Windows.Forms;
using DevExpress.XtraEditors;
using Xunit;

namespace GalleFen.Tests
{
    public class ConnectionDialogTests
    {
        private static T Find<T>(Form form, string name) where T : Control
        {
            // Searches nested containers too, so controls inside panels are found. It throws if no
            // control has that name (the [0] index) or if the control is not of type T.
            return (T)form.Controls.Find(name, true)[0];
        }

        /// <summary>A shown dialog with the server box and the login filled in.</summary>
        private static SmartROConnectionDialog Open(string database, string password = Pos.Password)
        {
            var dialog = new SmartROConnectionDialog(string.Empty);
            // Show rather than ShowDialog keeps the dialog non-modal. The Dialogs.Run timer only
            // closes modal visible forms, so it answers the message boxes the dialog opens but
            // leaves the dialog itself alone.
            dialog.Show();
            Find<ComboBoxEdit>(dialog, "cboServerName").EditValue = Pos.Server;
            Find<ComboBoxEdit>(dialog, "cboDatabase").EditValue = database;
            Find<TextEdit>(dialog, "txtUserName").EditValue = "pos";
            Find<TextEdit>(dialog, "txtPassword").EditValue = password;
            return dialog;
        }

        [Fact]
        public void ShowsSavedValues_OkReinitsSmartSQLClientAndSaves()
        {
            Pos.Prepare("PosDialog");
            try
            {
                // Seeds a saved connection so the next constructor has known values to load into
                // the boxes.
                SmartClientEmbeddedDB.Instance().UpdatePOSConnectionInfo("Old", "OldDb", "someone", "pw", "N", "");
                using (var saved = new SmartROConnectionDialog(string.Empty))
                {
                    Assert.Equal("Old", Find<ComboBoxEdit>(saved, "cboServerName").Text);
                    Assert.Equal("OldDb", Find<ComboBoxEdit>(saved, "cboDatabase").Text);
                    Assert.Equal("someone", Find<TextEdit>(saved, "txtUserName").Text);
                    Assert.Equal("pw", Find<TextEdit>(saved, "txtPassword").Text);
                    Assert.False(Find<CheckEdit>(saved, "chkNoLoginRequired").Checked);
                }

                // With a wrong password, OK must report the login failure and leave DialogResult
                // at None, so the dialog stays open.
                using (SmartROConnectionDialog dialog = Open("PosDialog", "wrong"))
                {
                    Dialogs.Run(() => Find<SimpleButton>(dialog, "btnOK").PerformClick());
                    Assert.Contains("Login failed for user 'pos'", Dialogs.Messages.Last());
                    Assert.Equal(DialogResult.None, dialog.DialogResult);

                    Find<TextEdit>(dialog, "txtPassword").EditValue = Pos.Password;
                    // Points the shared client at master, so the counter read after OK shows that
                    // OK reinitialised it for PosDialog.
                    SmartSQLClient.ReInitInstance(Pos.ConnectionString("master"));
                    Dialogs.Run(() => Find<SimpleButton>(dialog, "btnOK").PerformClick());
                    // Exactly these two boxes are expected, in this order: the connection check,
                    // then the save.
                    Assert.Equal(new[] { "Success to connect to database: PosDialog", "Connection information saved." }, Dialogs.Messages);
                    Assert.Equal(DialogResult.OK, dialog.DialogResult);
                    Assert.Equal("U042", SmartSQLClient.Instance().GetPOSCounterUpload());
                }

                using (var reopened = new SmartROConnectionDialog(string.Empty))
                {
                    Assert.Equal(Pos.Server, Find<ComboBoxEdit>(reopened, "cboServerName").Text);
                    Assert.Equal("PosDialog", Find<ComboBoxEdit>(reopened, "cboDatabase").Text);
                    Assert.Equal(Pos.Password, Find<TextEdit>(reopened, "txtPassword").Text);
                }
                Assert.Contains("Initial Catalog=PosDialog", SmartClientEmbeddedDB.Instance().retrievePOSConnectionString());
            }
            finally
            {
                // Runs even when an assert fails, so later tests do not start from this saved
                // connection.
                Pos.ForgetSavedConnection();
            }
        }

        [Fact]
        public void DatabaseButton_ListsTheServersDatabasesOrTheError()
        {
            Pos.Prepare("PosList");
            using (SmartROConnectionDialog dialog = Open("", "wrong"))
            {
                ComboBoxEdit database = Find<ComboBoxEdit>(dialog, "cboDatabase");
                // Clicking the combo's first button asks the server for its database list. With
                // the wrong password, exactly one box, the login error, is expected.
                Dialogs.Run(() => database.PerformClick(database.Properties.Buttons[0]));
                Assert.Contains("Login failed for user 'pos'.", Assert.Single(Dialogs.Messages));

                Find<TextEdit>(dialog, "txtPassword").EditValue = Pos.Password;
                Dialogs.Run(() => database.PerformClick(database.Properties.Buttons[0]));
                // On success no box is shown and the list is filled, including master.
                Assert.Empty(Dialogs.Messages);
                Assert.Contains("master", database.Properties.Items.Cast<object>());
                Assert.Contains("PosList", database.Properties.Items.Cast<object>());

                Find<TextEdit>(dialog, "txtPassword").EditValue = "wrong";
                // The server name is padded with a space, yet the error is still the login
                // failure, so the padded name still reaches the server.
                Find<ComboBoxEdit>(dialog, "cboServerName").EditValue = Pos.Server + " ";
                Dialogs.Run(() => database.PerformClick(database.Properties.Buttons[0]));
                Assert.Contains("Login failed for user 'pos'.", Assert.Single(Dialogs.Messages));
            }
        }

        [Fact]
        public void TestConnection_ReportsSuccessOrTheError()
        {
            using (SmartROConnectionDialog dialog = Open("master"))
            {
                Dialogs.Run(() => Find<SimpleButton>(dialog, "btnTestConnection").PerformClick());
                Assert.Equal(new[] { "Test connection succeeded." }, Dialogs.Messages);

                Find<TextEdit>(dialog, "txtPassword").EditValue = "wrong";
                Dialogs.Run(() => Find<SimpleButton>(dialog, "btnTestConnection").PerformClick());
                Assert.Contains("Login failed for user 'pos'.", Assert.Single(Dialogs.Messages));
            }
        }

        [Fact]
        public void NoLoginRequired_ClearsTheLoginAndUsesIntegratedSecurity()
        {
            using (SmartROConnectionDialog dialog = Open("master"))
            {
                // Setting CheckState runs the dialog's handler, which empties both login boxes.
                Find<CheckEdit>(dialog, "chkNoLoginRequired").CheckState = CheckState.Checked;

                Assert.Equal("", Find<TextEdit>(dialog, "txtUserName").Text);
                Assert.Equal("", Find<TextEdit>(dialog, "txtPassword").Text);
                // buildConnectionString reflects the check box without OK being clicked.
                Assert.Contains("Integrated Security=True", dialog.buildConnectionString());
            }
        }
    }
}
