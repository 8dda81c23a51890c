/*
 * Static helpers for a WinForms DevExpress application. They open, close and re-arrange MDI child
 * forms, and can create a form by its type name through reflection. They also copy column names
 * into captions and copy rows between DataTables by matching column names. Other helpers detect
 * unsaved changes in a DataSet and map values to one-letter codes. No state is kept between calls.
 */
using System;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

using System.Data.OleDb;
using System.Data;

using System.Diagnostics;

using System.Windows.Forms;
using System.Reflection;

using DevExpress.XtraGrid;
using DevExpress.XtraGrid.Columns;
using DevExpress.XtraGrid.Views.Grid;

using DevExpress.XtraEditors;

namespace GalleFen {
	public class SmartLib {
		
		public SmartLib() {
			
		}

		public static void CallMDI(XtraForm fParentForm, XtraForm fChildForm) {
			fChildForm.MdiParent = fParentForm;
			fChildForm.Show();
		}

		public static void CallMDI(XtraForm fParentForm, string strFormName) {
			try {
				Assembly myAssembly = Assembly.GetCallingAssembly();
				// The name must be the full type name, such as namespace plus class, but letter
				// case is ignored. An unknown name makes CreateInstance return null, so the next
				// line throws and the user sees "Invalid Form name".
				XtraForm childForm = (XtraForm)myAssembly.CreateInstance(strFormName, true);
				childForm.MdiParent = fParentForm;
				
				childForm.Show();
			}

			catch (NullReferenceException exc) {
				System.Windows.Forms.MessageBox.Show("Invalid Form name.", "Form not found");
			}
			catch (System.Exception exc) {
				// Any other failure lands here and is shown with its full exception text. For
				// example, a name that resolves to a type that is not an XtraForm fails the cast.
				System.Windows.Forms.MessageBox.Show(exc.ToString());
			}
		}

		
		public static void CloseAllMDI(XtraForm fParentForm) {
			// The loop casts each child to XtraForm, so every MDI child must be one.
			foreach (XtraForm f in fParentForm.MdiChildren) {
				f.Close();
			}
		}

		public static void MinimizeAllMDI(XtraForm fParentForm) {
			foreach (XtraForm f in fParentForm.MdiChildren) {
				f.WindowState = FormWindowState.Minimized;
			}
		}

		public static void MaximizeAllMDI(XtraForm fParentForm) {
			foreach (XtraForm f in fParentForm.MdiChildren) {
				f.WindowState = FormWindowState.Maximized;
			}
		}

		public static void RestoreAllMDI(XtraForm fParentForm) {
			foreach (XtraForm f in fParentForm.MdiChildren) {
				f.WindowState = FormWindowState.Normal;
			}
		}
		
		public static void CallFormAsDialog(string strFormName) {
			try {
				Assembly myAssembly = Assembly.GetCallingAssembly();
				XtraForm childForm = (XtraForm)myAssembly.CreateInstance(strFormName, true);


				childForm.ShowDialog();
			}

			catch (NullReferenceException exc) {
				System.Windows.Forms.MessageBox.Show("Invalid Form name.", "Form not found");
			}
			catch (System.Exception exc) {
				System.Windows.Forms.MessageBox.Show(exc.ToString());
			}
		}
		
		public static void DBMakeDataTableCaptionAsColumn(ref DataTable dt) {
			foreach (DataColumn c in dt.Columns) {
				dt.Columns[c.ColumnName].Caption = c.ColumnName;
			}
		}

		public static void DBMakeGridViewCaptionAsColumnName(ref GridView gv, ref DataTable dt) {
			
			foreach (DataColumn c in dt.Columns) {
				// Grid columns are matched by name, and table columns with no grid column are
				// skipped.
				if (gv.Columns[c.ColumnName] != null) {
					gv.Columns[c.ColumnName].Caption = c.ColumnName;
				}
			}
		}

		public static void DBCopyDataTableToDataTableWithColumnExists(DataTable dtSource,  DataTable dtDestination) {
			// Any existing destination rows are discarded before the copy.
			dtDestination.Rows.Clear();


			foreach (DataRow u in dtSource.Rows) {
				DataRow drNewRow = dtDestination.NewRow();
				foreach (DataColumn c in dtSource.Columns) {
					
					// Only columns present in both tables are copied. If the source has A,B and
					// the destination has B,C, each new row gets B copied and C keeps its NewRow
					// default.
					if (dtDestination.Columns.Contains(c.ColumnName)) {
						drNewRow[c.ColumnName] = u[c.ColumnName];
						
					}
				}
				dtDestination.Rows.Add(drNewRow);
			}
			
		}

		public enum SystemObjectType {
			Screen = 1,
			Process = 2,
			Enquiry = 3,
			Report = 4
		}

		public static string GetSystemObjectType( SystemObjectType enumSystemObjectType) {
			string strReturn;
			switch (enumSystemObjectType) {
				case SystemObjectType.Screen:
					strReturn = "S";
					break;
				case SystemObjectType.Process:
					strReturn = "P";
					break;
				case SystemObjectType.Enquiry:
					strReturn = "Q";
					break;
				case SystemObjectType.Report:
					strReturn = "R";
					break;
				default:
					// Values outside 1–4, such as (SystemObjectType)0, also map to "R".
					strReturn = "R";
					break;
			}
			return strReturn;

		}

		public static System.DateTime SmartMaxDate() {
			System.DateTime dMaxDate = new System.DateTime(3000, 1, 1);
			return dMaxDate;
		}

		public static System.DateTime SmartMinDate() {
			System.DateTime dMinDate = new System.DateTime(1899, 1, 1);
			return dMinDate;
		}

		public static void OpenURL(string URL) {
			System.Diagnostics.Process.Start(URL);
		}

		public static Boolean HasChanges(DataSet dataSet) {
			if (dataSet == null) {
				return false;
			}
			for (int tableIndex = 0; tableIndex <= dataSet.Tables.Count - 1; tableIndex++) {
				for (int rowIndex = 0; rowIndex <= dataSet.Tables[tableIndex].Rows.Count - 1; rowIndex++) {
					for (int colIndex = 0; colIndex <= dataSet.Tables[tableIndex].Columns.Count - 1; colIndex++) {
						// A row counts as changed if it was added or deleted. Otherwise its
						// Original and Current values are compared column by column, so an
						// unchanged row passes every check.
						if (dataSet.Tables[tableIndex].Rows[rowIndex].RowState == DataRowState.Added || dataSet.Tables[tableIndex].Rows[rowIndex].RowState == DataRowState.Deleted) {
							return true;
						}
						else if (!(dataSet.Tables[tableIndex].Rows[rowIndex][colIndex, DataRowVersion.Original]).Equals(dataSet.Tables[tableIndex].Rows[rowIndex][colIndex, DataRowVersion.Current])) {
							return true;
						}
					}
				}
			}
			return false;
		}

		public static string ConvertBooleanToYN(bool bValue) {
			// Boolean flags become the single-letter codes "Y" or "N".
			if (bValue == true) {
				return "Y";
			}
			else {
				return "N";
			}
		}
	}
}
