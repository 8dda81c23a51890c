/*
 * Exercises SmartLib's static helpers against real WinForms and DevExpress objects. It covers
 * opening and arranging MDI children, opening forms by type name, copying rows between DataTables
 * that share columns, captioning grid columns, spotting DataSet changes, and mapping object types
 * and booleans to one-letter codes. Tests that open dialogs run their calls inside Dialogs.Run and
 * then check the message texts gathered in Dialogs.Messages.
 */
using System;
using System.Data;
using System.Linq;
using System.Windows.Forms;
using DevExpress.XtraEditors;
using DevExpress.XtraGrid.Views.Grid;
using Xunit;

namespace GalleFen.Tests
{
    public class SmartLibTests
    {
        [Fact]
        public void CallMDI_ShowsTheChildAndArrangesAllChildren()
        {
            // The parent is an MDI container and is shown first, so the child has a visible host
            // and child.Visible can be checked right after CallMDI.
            using (var parent = new XtraForm { IsMdiContainer = true })
            {
                parent.Show();
                var child = new XtraForm();
                SmartLib.CallMDI(parent, child);
                Assert.Same(parent, child.MdiParent);
                Assert.True(child.Visible);

                // One child is enough here: each call must move it to a state different from the
                // one before, minimized then maximized then normal.
                SmartLib.MinimizeAllMDI(parent);
                Assert.Equal(FormWindowState.Minimized, child.WindowState);
                SmartLib.MaximizeAllMDI(parent);
                Assert.Equal(FormWindowState.Maximized, child.WindowState);
                SmartLib.RestoreAllMDI(parent);
                Assert.Equal(FormWindowState.Normal, child.WindowState);
                // Closing is checked by the container having no MDI children left.
                SmartLib.CloseAllMDI(parent);
                Assert.Empty(parent.MdiChildren);
            }
        }

        /// <summary>
        /// Public nested form whose runtime name, with '+' between outer and nested type, is what
        /// the by-name calls below are given.
        /// </summary>
        public class HostChildForm : XtraForm { }

        [Fact]
        public void CallByName_OpensTheCallersFormAndSaysInvalidFormNameOtherwise()
        {
            using (var parent = new XtraForm { IsMdiContainer = true })
            {
                parent.Show();
                Form shown = null;
                Dialogs.Run(() =>
                {
                    // The first two calls name the nested type and should find it; the last two
                    // name an unknown type, and each should add one "Invalid Form name." to
                    // Dialogs.Messages.
                    SmartLib.CallMDI(parent, "GalleFen.Tests.SmartLibTests+HostChildForm");
                    // Opening by name must leave exactly one child of the right type; it is closed
                    // so only the dialog call below can produce the form that the callback
                    // records.
                    Assert.IsType<HostChildForm>(Assert.Single(parent.MdiChildren)).Close();
                    SmartLib.CallFormAsDialog("GalleFen.Tests.SmartLibTests+HostChildForm");
                    SmartLib.CallMDI(parent, "GalleFen.NoSuchForm");
                    SmartLib.CallFormAsDialog("GalleFen.NoSuchForm");
                }, top => { if (top is HostChildForm) { shown = top; top.Close(); return true; } return false; });
                Assert.NotNull(shown);
                Assert.Equal(new[] { "Invalid Form name.", "Invalid Form name." }, Dialogs.Messages);
            }
        }

        [Fact]
        public void DataTableHelpers_CopyCommonColumnsAndCaptionTheGrid()
        {
            var source = new DataTable();
            source.Columns.Add("Code");
            source.Columns.Add("Name");
            source.Rows.Add("A", "Apple");
            var destination = new DataTable();
            destination.Columns.Add("Code");
            destination.Columns.Add("Qty", typeof(int));
            destination.Rows.Add("old", 1);

            // Only "Code" is in both tables, so the "old" row is replaced by one row with Code
            // "A"; "Name" is dropped and Qty is left as DBNull.
            SmartLib.DBCopyDataTableToDataTableWithColumnExists(source, destination);
            Assert.Equal("A", Assert.Single(destination.Rows.Cast<DataRow>())["Code"]);
            Assert.Equal(DBNull.Value, destination.Rows[0]["Qty"]);

            var view = new GridView();
            view.Columns.Add(new DevExpress.XtraGrid.Columns.GridColumn { FieldName = "Code", Caption = "Kode" });
            view.Columns.Add(new DevExpress.XtraGrid.Columns.GridColumn { FieldName = "Name" });
            // Every caption becomes its field name: "Kode" is overwritten with "Code" and the
            // empty caption becomes "Name".
            SmartLib.DBMakeGridViewCaptionAsColumnName(ref view, ref source);
            Assert.Equal(new[] { "Code", "Name" }, view.Columns.Select(c => c.Caption));
        }

        [Fact]
        public void HasChanges_SeesEditedAndAddedRows()
        {
            // A null DataSet counts as having no changes.
            Assert.False(SmartLib.HasChanges(null));
            var set = new DataSet();
            DataTable table = set.Tables.Add();
            table.Columns.Add("Name");
            table.Rows.Add("a");
            // AcceptChanges marks the added row unchanged, giving a baseline with no changes.
            set.AcceptChanges();
            Assert.False(SmartLib.HasChanges(set));

            // An edited row is seen as a change.
            table.Rows[0]["Name"] = "b";
            Assert.True(SmartLib.HasChanges(set));
            set.AcceptChanges();
            // After accepting the edit, a newly added row is seen as a change too.
            table.Rows.Add("c");
            Assert.True(SmartLib.HasChanges(set));
        }

        [Fact]
        public void Codes_ForObjectTypesAndBooleans()
        {
            // Each SystemObjectType maps to a single letter, and booleans map to "Y" or "N".
            Assert.Equal("S", SmartLib.GetSystemObjectType(SmartLib.SystemObjectType.Screen));
            Assert.Equal("P", SmartLib.GetSystemObjectType(SmartLib.SystemObjectType.Process));
            Assert.Equal("Q", SmartLib.GetSystemObjectType(SmartLib.SystemObjectType.Enquiry));
            Assert.Equal("R", SmartLib.GetSystemObjectType(SmartLib.SystemObjectType.Report));
            Assert.Equal("Y", SmartLib.ConvertBooleanToYN(true));
            Assert.Equal("N", SmartLib.ConvertBooleanToYN(false));
        }
    }
}
