/*
 * Shows a DevExpress dialog that collects SQL Server connection settings (server, database, and
 * either a login or integrated security) and checks and stores them. The constructor fills the
 * controls from the values SmartClientEmbeddedDB returns. The dropdown buttons fill the server and
 * database lists on demand, and two flags stop each scan from repeating. Changing the server text
 * clears the database flag, so the next database click queries the new server. On OK the dialog
 * builds a connection string, reinitializes SmartSQLClient with it and tests it. On success it
 * saves the settings; on failure it resets DialogResult so the form stays open.
 */
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.ComponentModel;
using System.Data;
using System.Data.Sql;
using System.Data.SqlClient;
using System.Diagnostics;
using System.Drawing;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using DevExpress.LookAndFeel;
using DevExpress.Utils;
using DevExpress.XtraEditors;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Mask;
using DevExpress.XtraEditors.Repository;
using DevExpress.XtraLayout;
using DevExpress.XtraLayout.Utils;

namespace GalleFen
{
	[DesignerGenerated()]
	public partial class SmartROConnectionDialog : DevExpress.XtraEditors.XtraForm
	{
		
		/// <summary>
		/// Releases the designer container only on an explicit dispose, then lets the base form
		/// dispose its controls.
		/// </summary>
		[DebuggerNonUserCode()]
		protected override void Dispose(bool disposing)
		{
			// Cleanup runs only when disposing is true, and the null check avoids calling Dispose
			// on a container that was never created.
			if (disposing && components != null) {
				components.Dispose();
			}
			base.Dispose(disposing);
		}
		
		//Required by the Windows Form Designer
		private System.ComponentModel.IContainer components;
		
		//NOTE: The following procedure is required by the Windows Form Designer
		//It can be modified using the Windows Form Designer.  
		//Do not modify it using the code editor.
		[DebuggerStepThrough()]
		private void InitializeComponent()
		{
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(SmartROConnectionDialog));
			SerializableAppearanceObject SerializableAppearanceObject1 = new SerializableAppearanceObject();
			SerializableAppearanceObject SerializableAppearanceObject2 = new SerializableAppearanceObject();
			lyctrlMaster = new LayoutControl();
			btnCancel = new SimpleButton();
			btnOK = new SimpleButton();
			btnTestConnection = new SimpleButton();
			cboServerName = new ComboBoxEdit();
			cboDatabase = new ComboBoxEdit();
			LabelControl8 = new LabelControl();
			LabelControl7 = new LabelControl();
			chkNoLoginRequired = new CheckEdit();
			txtPassword = new TextEdit();
			txtUserName = new TextEdit();
			LabelControl6 = new LabelControl();
			LabelControl5 = new LabelControl();
			LabelControl4 = new LabelControl();
			LabelControl3 = new LabelControl();
			LayoutControlGroup1 = new LayoutControlGroup();
			LayoutControlItem4 = new LayoutControlItem();
			LayoutControlItem5 = new LayoutControlItem();
			LayoutControlItem7 = new LayoutControlItem();
			LayoutControlItem8 = new LayoutControlItem();
			LayoutControlItem9 = new LayoutControlItem();
			LayoutControlItem10 = new LayoutControlItem();
			LayoutControlItem11 = new LayoutControlItem();
			LayoutControlItem12 = new LayoutControlItem();
			LayoutControlItem13 = new LayoutControlItem();
			LayoutControlItem14 = new LayoutControlItem();
			LayoutControlItem6 = new LayoutControlItem();
			LayoutControlItem18 = new LayoutControlItem();
			LayoutControlItem19 = new LayoutControlItem();
			LayoutControlItem20 = new LayoutControlItem();
			((ISupportInitialize)lyctrlMaster).BeginInit();
			lyctrlMaster.SuspendLayout();
			((ISupportInitialize)cboServerName.Properties).BeginInit();
			((ISupportInitialize)cboDatabase.Properties).BeginInit();
			((ISupportInitialize)chkNoLoginRequired.Properties).BeginInit();
			((ISupportInitialize)txtPassword.Properties).BeginInit();
			((ISupportInitialize)txtUserName.Properties).BeginInit();
			((ISupportInitialize)LayoutControlGroup1).BeginInit();
			((ISupportInitialize)LayoutControlItem4).BeginInit();
			((ISupportInitialize)LayoutControlItem5).BeginInit();
			((ISupportInitialize)LayoutControlItem7).BeginInit();
			((ISupportInitialize)LayoutControlItem8).BeginInit();
			((ISupportInitialize)LayoutControlItem9).BeginInit();
			((ISupportInitialize)LayoutControlItem10).BeginInit();
			((ISupportInitialize)LayoutControlItem11).BeginInit();
			((ISupportInitialize)LayoutControlItem12).BeginInit();
			((ISupportInitialize)LayoutControlItem13).BeginInit();
			((ISupportInitialize)LayoutControlItem14).BeginInit();
			((ISupportInitialize)LayoutControlItem6).BeginInit();
			((ISupportInitialize)LayoutControlItem18).BeginInit();
			((ISupportInitialize)LayoutControlItem19).BeginInit();
			((ISupportInitialize)LayoutControlItem20).BeginInit();
			this.SuspendLayout();
			//
			//lyctrlMaster
			//
			this.lyctrlMaster.Appearance.Control.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal;
			this.lyctrlMaster.Appearance.Control.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default;
			this.lyctrlMaster.Appearance.Control.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default;
			this.lyctrlMaster.Appearance.Control.TextOptions.Trimming = DevExpress.Utils.Trimming.Default;
			this.lyctrlMaster.Appearance.Control.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default;
			this.lyctrlMaster.Appearance.Control.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default;
			this.lyctrlMaster.Appearance.ControlDisabled.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal;
			this.lyctrlMaster.Appearance.ControlDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default;
			this.lyctrlMaster.Appearance.ControlDisabled.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default;
			this.lyctrlMaster.Appearance.ControlDisabled.TextOptions.Trimming = DevExpress.Utils.Trimming.Default;
			this.lyctrlMaster.Appearance.ControlDisabled.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default;
			this.lyctrlMaster.Appearance.ControlDisabled.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default;
			this.lyctrlMaster.Appearance.ControlDropDown.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal;
			this.lyctrlMaster.Appearance.ControlDropDown.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default;
			this.lyctrlMaster.Appearance.ControlDropDown.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default;
			this.lyctrlMaster.Appearance.ControlDropDown.TextOptions.Trimming = DevExpress.Utils.Trimming.Default;
			this.lyctrlMaster.Appearance.ControlDropDown.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default;
			this.lyctrlMaster.Appearance.ControlDropDown.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default;
			this.lyctrlMaster.Appearance.ControlDropDownHeader.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal;
			this.lyctrlMaster.Appearance.ControlDropDownHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default;
			this.lyctrlMaster.Appearance.ControlDropDownHeader.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default;
			this.lyctrlMaster.Appearance.ControlDropDownHeader.TextOptions.Trimming = DevExpress.Utils.Trimming.Default;
			this.lyctrlMaster.Appearance.ControlDropDownHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default;
			this.lyctrlMaster.Appearance.ControlDropDownHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default;
			this.lyctrlMaster.Appearance.ControlFocused.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal;
			this.lyctrlMaster.Appearance.ControlFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default;
			this.lyctrlMaster.Appearance.ControlFocused.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default;
			this.lyctrlMaster.Appearance.ControlFocused.TextOptions.Trimming = DevExpress.Utils.Trimming.Default;
			this.lyctrlMaster.Appearance.ControlFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default;
			this.lyctrlMaster.Appearance.ControlFocused.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default;
			this.lyctrlMaster.Appearance.ControlReadOnly.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal;
			this.lyctrlMaster.Appearance.ControlReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default;
			this.lyctrlMaster.Appearance.ControlReadOnly.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default;
			this.lyctrlMaster.Appearance.ControlReadOnly.TextOptions.Trimming = DevExpress.Utils.Trimming.Default;
			this.lyctrlMaster.Appearance.ControlReadOnly.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default;
			this.lyctrlMaster.Appearance.ControlReadOnly.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default;
			this.lyctrlMaster.Controls.Add(this.btnCancel);
			this.lyctrlMaster.Controls.Add(this.btnOK);
			this.lyctrlMaster.Controls.Add(this.btnTestConnection);
			this.lyctrlMaster.Controls.Add(this.cboServerName);
			this.lyctrlMaster.Controls.Add(this.cboDatabase);
			this.lyctrlMaster.Controls.Add(this.LabelControl8);
			this.lyctrlMaster.Controls.Add(this.LabelControl7);
			this.lyctrlMaster.Controls.Add(this.chkNoLoginRequired);
			this.lyctrlMaster.Controls.Add(this.txtPassword);
			this.lyctrlMaster.Controls.Add(this.txtUserName);
			this.lyctrlMaster.Controls.Add(this.LabelControl6);
			this.lyctrlMaster.Controls.Add(this.LabelControl5);
			this.lyctrlMaster.Controls.Add(this.LabelControl4);
			this.lyctrlMaster.Controls.Add(this.LabelControl3);
			resources.ApplyResources(this.lyctrlMaster, "lyctrlMaster");
			this.lyctrlMaster.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin;
			this.lyctrlMaster.Name = "lyctrlMaster";
			this.lyctrlMaster.OptionsFocus.MoveFocusDirection = DevExpress.XtraLayout.MoveFocusDirection.AcrossThenDown;
			this.lyctrlMaster.OptionsItemText.TextAlignMode = DevExpress.XtraLayout.TextAlignMode.AlignInLayoutControl;
			this.lyctrlMaster.OptionsView.IsReadOnly = DevExpress.Utils.DefaultBoolean.Default;
			this.lyctrlMaster.Root = this.LayoutControlGroup1;
			//
			//btnCancel
			//
			resources.ApplyResources(this.btnCancel, "btnCancel");
			this.btnCancel.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal;
			this.btnCancel.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default;
			this.btnCancel.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default;
			this.btnCancel.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default;
			this.btnCancel.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default;
			this.btnCancel.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default;
			this.btnCancel.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Default;
			this.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
			this.btnCancel.ImageLocation = DevExpress.XtraEditors.ImageLocation.Default;
			this.btnCancel.Name = "btnCancel";
			this.btnCancel.StyleController = this.lyctrlMaster;
			//
			//btnOK
			//
			resources.ApplyResources(this.btnOK, "btnOK");
			this.btnOK.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal;
			this.btnOK.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default;
			this.btnOK.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default;
			this.btnOK.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default;
			this.btnOK.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default;
			this.btnOK.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default;
			this.btnOK.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Default;
			this.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK;
			this.btnOK.ImageLocation = DevExpress.XtraEditors.ImageLocation.Default;
			this.btnOK.Name = "btnOK";
			this.btnOK.StyleController = this.lyctrlMaster;
			//
			//btnTestConnection
			//
			resources.ApplyResources(this.btnTestConnection, "btnTestConnection");
			this.btnTestConnection.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal;
			this.btnTestConnection.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default;
			this.btnTestConnection.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default;
			this.btnTestConnection.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default;
			this.btnTestConnection.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default;
			this.btnTestConnection.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default;
			this.btnTestConnection.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Default;
			this.btnTestConnection.DialogResult = System.Windows.Forms.DialogResult.None;
			this.btnTestConnection.ImageLocation = DevExpress.XtraEditors.ImageLocation.Default;
			this.btnTestConnection.Name = "btnTestConnection";
			this.btnTestConnection.StyleController = this.lyctrlMaster;
			//
			//cboServerName
			//
			resources.ApplyResources(this.cboServerName, "cboServerName");
			this.cboServerName.Name = "cboServerName";
			this.cboServerName.Properties.AccessibleRole = System.Windows.Forms.AccessibleRole.Default;
			this.cboServerName.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.Default;
			this.cboServerName.Properties.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal;
			this.cboServerName.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default;
			this.cboServerName.Properties.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default;
			this.cboServerName.Properties.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default;
			this.cboServerName.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default;
			this.cboServerName.Properties.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default;
			this.cboServerName.Properties.AppearanceDisabled.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal;
			this.cboServerName.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default;
			this.cboServerName.Properties.AppearanceDisabled.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default;
			this.cboServerName.Properties.AppearanceDisabled.TextOptions.Trimming = DevExpress.Utils.Trimming.Default;
			this.cboServerName.Properties.AppearanceDisabled.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default;
			this.cboServerName.Properties.AppearanceDisabled.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default;
			this.cboServerName.Properties.AppearanceDropDown.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal;
			this.cboServerName.Properties.AppearanceDropDown.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default;
			this.cboServerName.Properties.AppearanceDropDown.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default;
			this.cboServerName.Properties.AppearanceDropDown.TextOptions.Trimming = DevExpress.Utils.Trimming.Default;
			this.cboServerName.Properties.AppearanceDropDown.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default;
			this.cboServerName.Properties.AppearanceDropDown.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default;
			this.cboServerName.Properties.AppearanceFocused.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal;
			this.cboServerName.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default;
			this.cboServerName.Properties.AppearanceFocused.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default;
			this.cboServerName.Properties.AppearanceFocused.TextOptions.Trimming = DevExpress.Utils.Trimming.Default;
			this.cboServerName.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default;
			this.cboServerName.Properties.AppearanceFocused.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default;
			this.cboServerName.Properties.AppearanceReadOnly.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal;
			this.cboServerName.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default;
			this.cboServerName.Properties.AppearanceReadOnly.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default;
			this.cboServerName.Properties.AppearanceReadOnly.TextOptions.Trimming = DevExpress.Utils.Trimming.Default;
			this.cboServerName.Properties.AppearanceReadOnly.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default;
			this.cboServerName.Properties.AppearanceReadOnly.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default;
			this.cboServerName.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Default;
			SerializableAppearanceObject1.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal;
			this.cboServerName.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {new DevExpress.XtraEditors.Controls.EditorButton((DevExpress.XtraEditors.Controls.ButtonPredefines)Conversions.ToInteger(resources.GetObject("cboServerName.Properties.Buttons")), resources.GetString("cboServerName.Properties.Buttons1"), Conversions.ToInteger(resources.GetObject("cboServerName.Properties.Buttons2")), Conversions.ToBoolean(resources.GetObject("cboServerName.Properties.Buttons3")), Conversions.ToBoolean(resources.GetObject("cboServerName.Properties.Buttons4")), Conversions.ToBoolean(resources.GetObject("cboServerName.Properties.Buttons5")), (DevExpress.XtraEditors.ImageLocation)Conversions.ToInteger(resources.GetObject("cboServerName.Properties.Buttons6")), null, new DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, resources.GetString("cboServerName.Properties.Buttons7"), null, null, Conversions.ToBoolean(resources.GetObject("cboServerName.Properties.Buttons8")))});
			this.cboServerName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
			this.cboServerName.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default;
			this.cboServerName.Properties.ExportMode = DevExpress.XtraEditors.Repository.ExportMode.Default;
			this.cboServerName.Properties.HighlightedItemStyle = DevExpress.XtraEditors.HighlightStyle.Default;
			this.cboServerName.Properties.PopupResizeMode = DevExpress.XtraEditors.Controls.ResizeMode.Default;
			this.cboServerName.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.SingleClick;
			this.cboServerName.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard;
			this.cboServerName.StyleController = this.lyctrlMaster;
			//
			//cboDatabase
			//
			resources.ApplyResources(this.cboDatabase, "cboDatabase");
			this.cboDatabase.Name = "cboDatabase";
			this.cboDatabase.Properties.AccessibleRole = System.Windows.Forms.AccessibleRole.Default;
			this.cboDatabase.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.Default;
			this.cboDatabase.Properties.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal;
			this.cboDatabase.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default;
			this.cboDatabase.Properties.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default;
			this.cboDatabase.Properties.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default;
			this.cboDatabase.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default;
			this.cboDatabase.Properties.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default;
			this.cboDatabase.Properties.AppearanceDisabled.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal;
			this.cboDatabase.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default;
			this.cboDatabase.Properties.AppearanceDisabled.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default;
			this.cboDatabase.Properties.AppearanceDisabled.TextOptions.Trimming = DevExpress.Utils.Trimming.Default;
			this.cboDatabase.Properties.AppearanceDisabled.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default;
			this.cboDatabase.Properties.AppearanceDisabled.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default;
			this.cboDatabase.Properties.AppearanceDropDown.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal;
			this.cboDatabase.Properties.AppearanceDropDown.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default;
			this.cboDatabase.Properties.AppearanceDropDown.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default;
			this.cboDatabase.Properties.AppearanceDropDown.TextOptions.Trimming = DevExpress.Utils.Trimming.Default;
			this.cboDatabase.Properties.AppearanceDropDown.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default;
			this.cboDatabase.Properties.AppearanceDropDown.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default;
			this.cboDatabase.Properties.AppearanceFocused.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal;
			this.cboDatabase.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default;
			this.cboDatabase.Properties.AppearanceFocused.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default;
			this.cboDatabase.Properties.AppearanceFocused.TextOptions.Trimming = DevExpress.Utils.Trimming.Default;
			this.cboDatabase.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default;
			this.cboDatabase.Properties.AppearanceFocused.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default;
			this.cboDatabase.Properties.AppearanceReadOnly.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal;
			this.cboDatabase.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default;
			this.cboDatabase.Properties.AppearanceReadOnly.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default;
			this.cboDatabase.Properties.AppearanceReadOnly.TextOptions.Trimming = DevExpress.Utils.Trimming.Default;
			this.cboDatabase.Properties.AppearanceReadOnly.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default;
			this.cboDatabase.Properties.AppearanceReadOnly.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default;
			this.cboDatabase.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Default;
			SerializableAppearanceObject2.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal;
			this.cboDatabase.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {new DevExpress.XtraEditors.Controls.EditorButton((DevExpress.XtraEditors.Controls.ButtonPredefines)Conversions.ToInteger(resources.GetObject("cboDatabase.Properties.Buttons")), resources.GetString("cboDatabase.Properties.Buttons1"), Conversions.ToInteger(resources.GetObject("cboDatabase.Properties.Buttons2")), Conversions.ToBoolean(resources.GetObject("cboDatabase.Properties.Buttons3")), Conversions.ToBoolean(resources.GetObject("cboDatabase.Properties.Buttons4")), Conversions.ToBoolean(resources.GetObject("cboDatabase.Properties.Buttons5")), (DevExpress.XtraEditors.ImageLocation)Conversions.ToInteger(resources.GetObject("cboDatabase.Properties.Buttons6")), null, new DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject2, resources.GetString("cboDatabase.Properties.Buttons7"), null, null, Conversions.ToBoolean(resources.GetObject("cboDatabase.Properties.Buttons8")))});
			this.cboDatabase.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
			this.cboDatabase.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default;
			this.cboDatabase.Properties.ExportMode = DevExpress.XtraEditors.Repository.ExportMode.Default;
			this.cboDatabase.Properties.HighlightedItemStyle = DevExpress.XtraEditors.HighlightStyle.Default;
			this.cboDatabase.Properties.PopupResizeMode = DevExpress.XtraEditors.Controls.ResizeMode.Default;
			this.cboDatabase.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.SingleClick;
			this.cboDatabase.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard;
			this.cboDatabase.StyleController = this.lyctrlMaster;
			//
			//LabelControl8
			//
			resources.ApplyResources(this.LabelControl8, "LabelControl8");
			this.LabelControl8.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal;
			this.LabelControl8.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter;
			this.LabelControl8.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default;
			this.LabelControl8.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default;
			this.LabelControl8.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default;
			this.LabelControl8.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default;
			this.LabelControl8.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default;
			this.LabelControl8.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.None;
			this.LabelControl8.LineLocation = DevExpress.XtraEditors.LineLocation.Default;
			this.LabelControl8.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.Default;
			this.LabelControl8.Name = "LabelControl8";
			this.LabelControl8.StyleController = this.lyctrlMaster;
			//
			//LabelControl7
			//
			resources.ApplyResources(this.LabelControl7, "LabelControl7");
			this.LabelControl7.Appearance.Font = new System.Drawing.Font("Tahoma", 8.25f, System.Drawing.FontStyle.Bold);
			this.LabelControl7.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal;
			this.LabelControl7.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter;
			this.LabelControl7.Appearance.Options.UseFont = true;
			this.LabelControl7.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default;
			this.LabelControl7.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default;
			this.LabelControl7.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default;
			this.LabelControl7.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default;
			this.LabelControl7.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default;
			this.LabelControl7.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.None;
			this.LabelControl7.LineLocation = DevExpress.XtraEditors.LineLocation.Default;
			this.LabelControl7.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.Default;
			this.LabelControl7.Name = "LabelControl7";
			this.LabelControl7.StyleController = this.lyctrlMaster;
			//
			//chkNoLoginRequired
			//
			resources.ApplyResources(this.chkNoLoginRequired, "chkNoLoginRequired");
			this.chkNoLoginRequired.Name = "chkNoLoginRequired";
			this.chkNoLoginRequired.Properties.AccessibleRole = System.Windows.Forms.AccessibleRole.Default;
			this.chkNoLoginRequired.Properties.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal;
			this.chkNoLoginRequired.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default;
			this.chkNoLoginRequired.Properties.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default;
			this.chkNoLoginRequired.Properties.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default;
			this.chkNoLoginRequired.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default;
			this.chkNoLoginRequired.Properties.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default;
			this.chkNoLoginRequired.Properties.AppearanceDisabled.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal;
			this.chkNoLoginRequired.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default;
			this.chkNoLoginRequired.Properties.AppearanceDisabled.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default;
			this.chkNoLoginRequired.Properties.AppearanceDisabled.TextOptions.Trimming = DevExpress.Utils.Trimming.Default;
			this.chkNoLoginRequired.Properties.AppearanceDisabled.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default;
			this.chkNoLoginRequired.Properties.AppearanceDisabled.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default;
			this.chkNoLoginRequired.Properties.AppearanceFocused.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal;
			this.chkNoLoginRequired.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default;
			this.chkNoLoginRequired.Properties.AppearanceFocused.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default;
			this.chkNoLoginRequired.Properties.AppearanceFocused.TextOptions.Trimming = DevExpress.Utils.Trimming.Default;
			this.chkNoLoginRequired.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default;
			this.chkNoLoginRequired.Properties.AppearanceFocused.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default;
			this.chkNoLoginRequired.Properties.AppearanceReadOnly.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal;
			this.chkNoLoginRequired.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default;
			this.chkNoLoginRequired.Properties.AppearanceReadOnly.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default;
			this.chkNoLoginRequired.Properties.AppearanceReadOnly.TextOptions.Trimming = DevExpress.Utils.Trimming.Default;
			this.chkNoLoginRequired.Properties.AppearanceReadOnly.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default;
			this.chkNoLoginRequired.Properties.AppearanceReadOnly.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default;
			this.chkNoLoginRequired.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder;
			this.chkNoLoginRequired.Properties.Caption = resources.GetString("chkNoLoginRequired.Properties.Caption");
			this.chkNoLoginRequired.Properties.CheckStyle = unchecked((DevExpress.XtraEditors.Controls.CheckStyles)(-2));
			this.chkNoLoginRequired.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default;
			this.chkNoLoginRequired.Properties.ExportMode = DevExpress.XtraEditors.Repository.ExportMode.Default;
			this.chkNoLoginRequired.Properties.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Inactive;
			this.chkNoLoginRequired.StyleController = this.lyctrlMaster;
			//
			//txtPassword
			//
			resources.ApplyResources(this.txtPassword, "txtPassword");
			this.txtPassword.Name = "txtPassword";
			this.txtPassword.Properties.AccessibleRole = System.Windows.Forms.AccessibleRole.Default;
			this.txtPassword.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.Default;
			this.txtPassword.Properties.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal;
			this.txtPassword.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default;
			this.txtPassword.Properties.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default;
			this.txtPassword.Properties.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default;
			this.txtPassword.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default;
			this.txtPassword.Properties.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default;
			this.txtPassword.Properties.AppearanceDisabled.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal;
			this.txtPassword.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default;
			this.txtPassword.Properties.AppearanceDisabled.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default;
			this.txtPassword.Properties.AppearanceDisabled.TextOptions.Trimming = DevExpress.Utils.Trimming.Default;
			this.txtPassword.Properties.AppearanceDisabled.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default;
			this.txtPassword.Properties.AppearanceDisabled.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default;
			this.txtPassword.Properties.AppearanceFocused.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal;
			this.txtPassword.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default;
			this.txtPassword.Properties.AppearanceFocused.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default;
			this.txtPassword.Properties.AppearanceFocused.TextOptions.Trimming = DevExpress.Utils.Trimming.Default;
			this.txtPassword.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default;
			this.txtPassword.Properties.AppearanceFocused.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default;
			this.txtPassword.Properties.AppearanceReadOnly.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal;
			this.txtPassword.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default;
			this.txtPassword.Properties.AppearanceReadOnly.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default;
			this.txtPassword.Properties.AppearanceReadOnly.TextOptions.Trimming = DevExpress.Utils.Trimming.Default;
			this.txtPassword.Properties.AppearanceReadOnly.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default;
			this.txtPassword.Properties.AppearanceReadOnly.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default;
			this.txtPassword.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Default;
			this.txtPassword.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
			this.txtPassword.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default;
			this.txtPassword.Properties.ExportMode = DevExpress.XtraEditors.Repository.ExportMode.Default;
			this.txtPassword.Properties.Mask.AutoComplete = (DevExpress.XtraEditors.Mask.AutoCompleteType)Conversions.ToInteger(resources.GetObject("txtPassword.Properties.Mask.AutoComplete"));
			this.txtPassword.Properties.Mask.MaskType = (DevExpress.XtraEditors.Mask.MaskType)Conversions.ToInteger(resources.GetObject("txtPassword.Properties.Mask.MaskType"));
			this.txtPassword.Properties.PasswordChar = '*';
			this.txtPassword.StyleController = this.lyctrlMaster;
			//
			//txtUserName
			//
			resources.ApplyResources(this.txtUserName, "txtUserName");
			this.txtUserName.Name = "txtUserName";
			this.txtUserName.Properties.AccessibleRole = System.Windows.Forms.AccessibleRole.Default;
			this.txtUserName.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.Default;
			this.txtUserName.Properties.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal;
			this.txtUserName.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default;
			this.txtUserName.Properties.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default;
			this.txtUserName.Properties.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default;
			this.txtUserName.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default;
			this.txtUserName.Properties.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default;
			this.txtUserName.Properties.AppearanceDisabled.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal;
			this.txtUserName.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default;
			this.txtUserName.Properties.AppearanceDisabled.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default;
			this.txtUserName.Properties.AppearanceDisabled.TextOptions.Trimming = DevExpress.Utils.Trimming.Default;
			this.txtUserName.Properties.AppearanceDisabled.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default;
			this.txtUserName.Properties.AppearanceDisabled.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default;
			this.txtUserName.Properties.AppearanceFocused.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal;
			this.txtUserName.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default;
			this.txtUserName.Properties.AppearanceFocused.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default;
			this.txtUserName.Properties.AppearanceFocused.TextOptions.Trimming = DevExpress.Utils.Trimming.Default;
			this.txtUserName.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default;
			this.txtUserName.Properties.AppearanceFocused.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default;
			this.txtUserName.Properties.AppearanceReadOnly.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal;
			this.txtUserName.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default;
			this.txtUserName.Properties.AppearanceReadOnly.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default;
			this.txtUserName.Properties.AppearanceReadOnly.TextOptions.Trimming = DevExpress.Utils.Trimming.Default;
			this.txtUserName.Properties.AppearanceReadOnly.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default;
			this.txtUserName.Properties.AppearanceReadOnly.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default;
			this.txtUserName.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Default;
			this.txtUserName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
			this.txtUserName.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default;
			this.txtUserName.Properties.ExportMode = DevExpress.XtraEditors.Repository.ExportMode.Default;
			this.txtUserName.Properties.Mask.AutoComplete = (DevExpress.XtraEditors.Mask.AutoCompleteType)Conversions.ToInteger(resources.GetObject("txtUserName.Properties.Mask.AutoComplete"));
			this.txtUserName.Properties.Mask.MaskType = (DevExpress.XtraEditors.Mask.MaskType)Conversions.ToInteger(resources.GetObject("txtUserName.Properties.Mask.MaskType"));
			this.txtUserName.StyleController = this.lyctrlMaster;
			//
			//LabelControl6
			//
			resources.ApplyResources(this.LabelControl6, "LabelControl6");
			this.LabelControl6.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal;
			this.LabelControl6.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter;
			this.LabelControl6.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default;
			this.LabelControl6.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default;
			this.LabelControl6.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default;
			this.LabelControl6.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default;
			this.LabelControl6.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default;
			this.LabelControl6.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.None;
			this.LabelControl6.LineLocation = DevExpress.XtraEditors.LineLocation.Default;
			this.LabelControl6.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.Default;
			this.LabelControl6.Name = "LabelControl6";
			this.LabelControl6.StyleController = this.lyctrlMaster;
			//
			//LabelControl5
			//
			resources.ApplyResources(this.LabelControl5, "LabelControl5");
			this.LabelControl5.Appearance.Font = new System.Drawing.Font("Tahoma", 8.25f, System.Drawing.FontStyle.Bold);
			this.LabelControl5.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal;
			this.LabelControl5.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter;
			this.LabelControl5.Appearance.Options.UseFont = true;
			this.LabelControl5.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default;
			this.LabelControl5.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default;
			this.LabelControl5.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default;
			this.LabelControl5.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default;
			this.LabelControl5.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default;
			this.LabelControl5.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.None;
			this.LabelControl5.LineLocation = DevExpress.XtraEditors.LineLocation.Default;
			this.LabelControl5.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.Default;
			this.LabelControl5.Name = "LabelControl5";
			this.LabelControl5.StyleController = this.lyctrlMaster;
			//
			//LabelControl4
			//
			resources.ApplyResources(this.LabelControl4, "LabelControl4");
			this.LabelControl4.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal;
			this.LabelControl4.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter;
			this.LabelControl4.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default;
			this.LabelControl4.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default;
			this.LabelControl4.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default;
			this.LabelControl4.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default;
			this.LabelControl4.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default;
			this.LabelControl4.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.None;
			this.LabelControl4.LineLocation = DevExpress.XtraEditors.LineLocation.Default;
			this.LabelControl4.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.Default;
			this.LabelControl4.Name = "LabelControl4";
			this.LabelControl4.StyleController = this.lyctrlMaster;
			//
			//LabelControl3
			//
			resources.ApplyResources(this.LabelControl3, "LabelControl3");
			this.LabelControl3.Appearance.Font = new System.Drawing.Font("Tahoma", 8.25f, System.Drawing.FontStyle.Bold);
			this.LabelControl3.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal;
			this.LabelControl3.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter;
			this.LabelControl3.Appearance.Options.UseFont = true;
			this.LabelControl3.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default;
			this.LabelControl3.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default;
			this.LabelControl3.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default;
			this.LabelControl3.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default;
			this.LabelControl3.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default;
			this.LabelControl3.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.None;
			this.LabelControl3.LineLocation = DevExpress.XtraEditors.LineLocation.Default;
			this.LabelControl3.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.Default;
			this.LabelControl3.Name = "LabelControl3";
			this.LabelControl3.StyleController = this.lyctrlMaster;
			//
			//LayoutControlGroup1
			//
			this.LayoutControlGroup1.AppearanceGroup.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal;
			this.LayoutControlGroup1.AppearanceGroup.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default;
			this.LayoutControlGroup1.AppearanceGroup.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default;
			this.LayoutControlGroup1.AppearanceGroup.TextOptions.Trimming = DevExpress.Utils.Trimming.Default;
			this.LayoutControlGroup1.AppearanceGroup.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default;
			this.LayoutControlGroup1.AppearanceGroup.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default;
			this.LayoutControlGroup1.AppearanceItemCaption.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal;
			this.LayoutControlGroup1.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default;
			this.LayoutControlGroup1.AppearanceItemCaption.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default;
			this.LayoutControlGroup1.AppearanceItemCaption.TextOptions.Trimming = DevExpress.Utils.Trimming.Default;
			this.LayoutControlGroup1.AppearanceItemCaption.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default;
			this.LayoutControlGroup1.AppearanceItemCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default;
			this.LayoutControlGroup1.AppearanceTabPage.Header.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal;
			this.LayoutControlGroup1.AppearanceTabPage.Header.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default;
			this.LayoutControlGroup1.AppearanceTabPage.Header.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default;
			this.LayoutControlGroup1.AppearanceTabPage.Header.TextOptions.Trimming = DevExpress.Utils.Trimming.Default;
			this.LayoutControlGroup1.AppearanceTabPage.Header.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default;
			this.LayoutControlGroup1.AppearanceTabPage.Header.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default;
			this.LayoutControlGroup1.AppearanceTabPage.HeaderActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal;
			this.LayoutControlGroup1.AppearanceTabPage.HeaderActive.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default;
			this.LayoutControlGroup1.AppearanceTabPage.HeaderActive.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default;
			this.LayoutControlGroup1.AppearanceTabPage.HeaderActive.TextOptions.Trimming = DevExpress.Utils.Trimming.Default;
			this.LayoutControlGroup1.AppearanceTabPage.HeaderActive.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default;
			this.LayoutControlGroup1.AppearanceTabPage.HeaderActive.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default;
			this.LayoutControlGroup1.AppearanceTabPage.HeaderDisabled.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal;
			this.LayoutControlGroup1.AppearanceTabPage.HeaderDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default;
			this.LayoutControlGroup1.AppearanceTabPage.HeaderDisabled.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default;
			this.LayoutControlGroup1.AppearanceTabPage.HeaderDisabled.TextOptions.Trimming = DevExpress.Utils.Trimming.Default;
			this.LayoutControlGroup1.AppearanceTabPage.HeaderDisabled.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default;
			this.LayoutControlGroup1.AppearanceTabPage.HeaderDisabled.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default;
			this.LayoutControlGroup1.AppearanceTabPage.HeaderHotTracked.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal;
			this.LayoutControlGroup1.AppearanceTabPage.HeaderHotTracked.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default;
			this.LayoutControlGroup1.AppearanceTabPage.HeaderHotTracked.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default;
			this.LayoutControlGroup1.AppearanceTabPage.HeaderHotTracked.TextOptions.Trimming = DevExpress.Utils.Trimming.Default;
			this.LayoutControlGroup1.AppearanceTabPage.HeaderHotTracked.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default;
			this.LayoutControlGroup1.AppearanceTabPage.HeaderHotTracked.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default;
			this.LayoutControlGroup1.AppearanceTabPage.PageClient.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal;
			this.LayoutControlGroup1.AppearanceTabPage.PageClient.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default;
			this.LayoutControlGroup1.AppearanceTabPage.PageClient.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default;
			this.LayoutControlGroup1.AppearanceTabPage.PageClient.TextOptions.Trimming = DevExpress.Utils.Trimming.Default;
			this.LayoutControlGroup1.AppearanceTabPage.PageClient.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default;
			this.LayoutControlGroup1.AppearanceTabPage.PageClient.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default;
			this.LayoutControlGroup1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
			this.LayoutControlGroup1.CaptionImageLocation = DevExpress.Utils.GroupElementLocation.Default;
			this.LayoutControlGroup1.ContentImageAlignment = System.Drawing.ContentAlignment.BottomRight;
			resources.ApplyResources(this.LayoutControlGroup1, "LayoutControlGroup1");
			this.LayoutControlGroup1.DefaultLayoutType = DevExpress.XtraLayout.Utils.LayoutType.Vertical;
			this.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.Default;
			this.LayoutControlGroup1.ExpandButtonLocation = DevExpress.Utils.GroupElementLocation.Default;
			this.LayoutControlGroup1.ExpandButtonMode = DevExpress.Utils.Controls.ExpandButtonMode.Normal;
			this.LayoutControlGroup1.Items.AddRange(new DevExpress.XtraLayout.BaseLayoutItem[] {this.LayoutControlItem4, this.LayoutControlItem5, this.LayoutControlItem7, this.LayoutControlItem8, this.LayoutControlItem9, this.LayoutControlItem10, this.LayoutControlItem11, this.LayoutControlItem12, this.LayoutControlItem13, this.LayoutControlItem14, this.LayoutControlItem6, this.LayoutControlItem18, this.LayoutControlItem19, this.LayoutControlItem20});
			this.LayoutControlGroup1.Location = new System.Drawing.Point(0, 0);
			this.LayoutControlGroup1.Name = "LayoutControlGroup1";
			this.LayoutControlGroup1.OptionsCustomization.AllowDrag = DevExpress.XtraLayout.ItemDragDropMode.Default;
			this.LayoutControlGroup1.OptionsCustomization.AllowDrop = DevExpress.XtraLayout.ItemDragDropMode.Default;
			this.LayoutControlGroup1.OptionsItemText.TextAlignMode = DevExpress.XtraLayout.TextAlignModeGroup.UseParentOptions;
			this.LayoutControlGroup1.OptionsToolTip.IconToolTipIconType = DevExpress.Utils.ToolTipIconType.WindLogo;
			this.LayoutControlGroup1.OptionsToolTip.ToolTipIconType = (DevExpress.Utils.ToolTipIconType)Conversions.ToInteger(resources.GetObject("resource.ToolTipIconType14"));
			this.LayoutControlGroup1.Size = new System.Drawing.Size(450, 337);
			this.LayoutControlGroup1.TextLocation = DevExpress.Utils.Locations.Right;
			this.LayoutControlGroup1.TextVisible = false;
			this.LayoutControlGroup1.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always;
			//
			//LayoutControlItem4
			//
			this.LayoutControlItem4.AppearanceItemCaption.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal;
			this.LayoutControlItem4.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default;
			this.LayoutControlItem4.AppearanceItemCaption.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default;
			this.LayoutControlItem4.AppearanceItemCaption.TextOptions.Trimming = DevExpress.Utils.Trimming.Default;
			this.LayoutControlItem4.AppearanceItemCaption.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default;
			this.LayoutControlItem4.AppearanceItemCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default;
			this.LayoutControlItem4.Control = this.LabelControl3;
			this.LayoutControlItem4.ControlAlignment = System.Drawing.ContentAlignment.TopLeft;
			resources.ApplyResources(this.LayoutControlItem4, "LayoutControlItem4");
			this.LayoutControlItem4.ImageAlignment = System.Drawing.ContentAlignment.MiddleLeft;
			this.LayoutControlItem4.Location = new System.Drawing.Point(0, 0);
			this.LayoutControlItem4.Name = "LayoutControlItem4";
			this.LayoutControlItem4.OptionsCustomization.AllowDrag = DevExpress.XtraLayout.ItemDragDropMode.Default;
			this.LayoutControlItem4.OptionsCustomization.AllowDrop = DevExpress.XtraLayout.ItemDragDropMode.Default;
			this.LayoutControlItem4.OptionsToolTip.IconToolTipIconType = DevExpress.Utils.ToolTipIconType.WindLogo;
			this.LayoutControlItem4.OptionsToolTip.ToolTipIconType = (DevExpress.Utils.ToolTipIconType)Conversions.ToInteger(resources.GetObject("resource.ToolTipIconType"));
			this.LayoutControlItem4.Size = new System.Drawing.Size(430, 17);
			this.LayoutControlItem4.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Default;
			this.LayoutControlItem4.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.UseParentOptions;
			this.LayoutControlItem4.TextLocation = DevExpress.Utils.Locations.Left;
			this.LayoutControlItem4.TextSize = new System.Drawing.Size(0, 0);
			this.LayoutControlItem4.TextToControlDistance = 0;
			this.LayoutControlItem4.TextVisible = false;
			this.LayoutControlItem4.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always;
			//
			//LayoutControlItem5
			//
			this.LayoutControlItem5.AppearanceItemCaption.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal;
			this.LayoutControlItem5.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default;
			this.LayoutControlItem5.AppearanceItemCaption.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default;
			this.LayoutControlItem5.AppearanceItemCaption.TextOptions.Trimming = DevExpress.Utils.Trimming.Default;
			this.LayoutControlItem5.AppearanceItemCaption.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default;
			this.LayoutControlItem5.AppearanceItemCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default;
			this.LayoutControlItem5.Control = this.LabelControl4;
			this.LayoutControlItem5.ControlAlignment = System.Drawing.ContentAlignment.TopLeft;
			resources.ApplyResources(this.LayoutControlItem5, "LayoutControlItem5");
			this.LayoutControlItem5.ImageAlignment = System.Drawing.ContentAlignment.MiddleLeft;
			this.LayoutControlItem5.Location = new System.Drawing.Point(0, 17);
			this.LayoutControlItem5.Name = "LayoutControlItem5";
			this.LayoutControlItem5.OptionsCustomization.AllowDrag = DevExpress.XtraLayout.ItemDragDropMode.Default;
			this.LayoutControlItem5.OptionsCustomization.AllowDrop = DevExpress.XtraLayout.ItemDragDropMode.Default;
			this.LayoutControlItem5.OptionsToolTip.IconToolTipIconType = DevExpress.Utils.ToolTipIconType.WindLogo;
			this.LayoutControlItem5.OptionsToolTip.ToolTipIconType = (DevExpress.Utils.ToolTipIconType)Conversions.ToInteger(resources.GetObject("resource.ToolTipIconType1"));
			this.LayoutControlItem5.Size = new System.Drawing.Size(430, 17);
			this.LayoutControlItem5.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Default;
			this.LayoutControlItem5.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.UseParentOptions;
			this.LayoutControlItem5.TextLocation = DevExpress.Utils.Locations.Left;
			this.LayoutControlItem5.TextSize = new System.Drawing.Size(0, 0);
			this.LayoutControlItem5.TextToControlDistance = 0;
			this.LayoutControlItem5.TextVisible = false;
			this.LayoutControlItem5.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always;
			//
			//LayoutControlItem7
			//
			this.LayoutControlItem7.AppearanceItemCaption.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal;
			this.LayoutControlItem7.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default;
			this.LayoutControlItem7.AppearanceItemCaption.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default;
			this.LayoutControlItem7.AppearanceItemCaption.TextOptions.Trimming = DevExpress.Utils.Trimming.Default;
			this.LayoutControlItem7.AppearanceItemCaption.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default;
			this.LayoutControlItem7.AppearanceItemCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default;
			this.LayoutControlItem7.Control = this.LabelControl5;
			this.LayoutControlItem7.ControlAlignment = System.Drawing.ContentAlignment.TopLeft;
			resources.ApplyResources(this.LayoutControlItem7, "LayoutControlItem7");
			this.LayoutControlItem7.ImageAlignment = System.Drawing.ContentAlignment.MiddleLeft;
			this.LayoutControlItem7.Location = new System.Drawing.Point(0, 58);
			this.LayoutControlItem7.Name = "LayoutControlItem7";
			this.LayoutControlItem7.OptionsCustomization.AllowDrag = DevExpress.XtraLayout.ItemDragDropMode.Default;
			this.LayoutControlItem7.OptionsCustomization.AllowDrop = DevExpress.XtraLayout.ItemDragDropMode.Default;
			this.LayoutControlItem7.OptionsToolTip.IconToolTipIconType = DevExpress.Utils.ToolTipIconType.WindLogo;
			this.LayoutControlItem7.OptionsToolTip.ToolTipIconType = (DevExpress.Utils.ToolTipIconType)Conversions.ToInteger(resources.GetObject("resource.ToolTipIconType2"));
			this.LayoutControlItem7.Size = new System.Drawing.Size(430, 17);
			this.LayoutControlItem7.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Default;
			this.LayoutControlItem7.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.UseParentOptions;
			this.LayoutControlItem7.TextLocation = DevExpress.Utils.Locations.Left;
			this.LayoutControlItem7.TextSize = new System.Drawing.Size(0, 0);
			this.LayoutControlItem7.TextToControlDistance = 0;
			this.LayoutControlItem7.TextVisible = false;
			this.LayoutControlItem7.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always;
			//
			//LayoutControlItem8
			//
			this.LayoutControlItem8.AppearanceItemCaption.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal;
			this.LayoutControlItem8.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default;
			this.LayoutControlItem8.AppearanceItemCaption.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default;
			this.LayoutControlItem8.AppearanceItemCaption.TextOptions.Trimming = DevExpress.Utils.Trimming.Default;
			this.LayoutControlItem8.AppearanceItemCaption.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default;
			this.LayoutControlItem8.AppearanceItemCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default;
			this.LayoutControlItem8.Control = this.LabelControl6;
			this.LayoutControlItem8.ControlAlignment = System.Drawing.ContentAlignment.TopLeft;
			resources.ApplyResources(this.LayoutControlItem8, "LayoutControlItem8");
			this.LayoutControlItem8.ImageAlignment = System.Drawing.ContentAlignment.MiddleLeft;
			this.LayoutControlItem8.Location = new System.Drawing.Point(0, 75);
			this.LayoutControlItem8.Name = "LayoutControlItem8";
			this.LayoutControlItem8.OptionsCustomization.AllowDrag = DevExpress.XtraLayout.ItemDragDropMode.Default;
			this.LayoutControlItem8.OptionsCustomization.AllowDrop = DevExpress.XtraLayout.ItemDragDropMode.Default;
			this.LayoutControlItem8.OptionsToolTip.IconToolTipIconType = DevExpress.Utils.ToolTipIconType.WindLogo;
			this.LayoutControlItem8.OptionsToolTip.ToolTipIconType = (DevExpress.Utils.ToolTipIconType)Conversions.ToInteger(resources.GetObject("resource.ToolTipIconType3"));
			this.LayoutControlItem8.Size = new System.Drawing.Size(430, 17);
			this.LayoutControlItem8.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Default;
			this.LayoutControlItem8.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.UseParentOptions;
			this.LayoutControlItem8.TextLocation = DevExpress.Utils.Locations.Left;
			this.LayoutControlItem8.TextSize = new System.Drawing.Size(0, 0);
			this.LayoutControlItem8.TextToControlDistance = 0;
			this.LayoutControlItem8.TextVisible = false;
			this.LayoutControlItem8.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always;
			//
			//LayoutControlItem9
			//
			this.LayoutControlItem9.AppearanceItemCaption.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal;
			this.LayoutControlItem9.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default;
			this.LayoutControlItem9.AppearanceItemCaption.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default;
			this.LayoutControlItem9.AppearanceItemCaption.TextOptions.Trimming = DevExpress.Utils.Trimming.Default;
			this.LayoutControlItem9.AppearanceItemCaption.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default;
			this.LayoutControlItem9.AppearanceItemCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default;
			this.LayoutControlItem9.Control = this.txtUserName;
			this.LayoutControlItem9.ControlAlignment = System.Drawing.ContentAlignment.TopLeft;
			resources.ApplyResources(this.LayoutControlItem9, "LayoutControlItem9");
			this.LayoutControlItem9.ImageAlignment = System.Drawing.ContentAlignment.MiddleLeft;
			this.LayoutControlItem9.Location = new System.Drawing.Point(0, 92);
			this.LayoutControlItem9.Name = "LayoutControlItem9";
			this.LayoutControlItem9.OptionsCustomization.AllowDrag = DevExpress.XtraLayout.ItemDragDropMode.Default;
			this.LayoutControlItem9.OptionsCustomization.AllowDrop = DevExpress.XtraLayout.ItemDragDropMode.Default;
			this.LayoutControlItem9.OptionsToolTip.IconToolTipIconType = DevExpress.Utils.ToolTipIconType.WindLogo;
			this.LayoutControlItem9.OptionsToolTip.ToolTipIconType = (DevExpress.Utils.ToolTipIconType)Conversions.ToInteger(resources.GetObject("resource.ToolTipIconType4"));
			this.LayoutControlItem9.Size = new System.Drawing.Size(430, 24);
			this.LayoutControlItem9.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Default;
			this.LayoutControlItem9.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.UseParentOptions;
			this.LayoutControlItem9.TextLocation = DevExpress.Utils.Locations.Left;
			this.LayoutControlItem9.TextSize = new System.Drawing.Size(84, 13);
			this.LayoutControlItem9.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always;
			//
			//LayoutControlItem10
			//
			this.LayoutControlItem10.AppearanceItemCaption.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal;
			this.LayoutControlItem10.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default;
			this.LayoutControlItem10.AppearanceItemCaption.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default;
			this.LayoutControlItem10.AppearanceItemCaption.TextOptions.Trimming = DevExpress.Utils.Trimming.Default;
			this.LayoutControlItem10.AppearanceItemCaption.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default;
			this.LayoutControlItem10.AppearanceItemCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default;
			this.LayoutControlItem10.Control = this.txtPassword;
			this.LayoutControlItem10.ControlAlignment = System.Drawing.ContentAlignment.TopLeft;
			resources.ApplyResources(this.LayoutControlItem10, "LayoutControlItem10");
			this.LayoutControlItem10.ImageAlignment = System.Drawing.ContentAlignment.MiddleLeft;
			this.LayoutControlItem10.Location = new System.Drawing.Point(0, 116);
			this.LayoutControlItem10.Name = "LayoutControlItem10";
			this.LayoutControlItem10.OptionsCustomization.AllowDrag = DevExpress.XtraLayout.ItemDragDropMode.Default;
			this.LayoutControlItem10.OptionsCustomization.AllowDrop = DevExpress.XtraLayout.ItemDragDropMode.Default;
			this.LayoutControlItem10.OptionsToolTip.IconToolTipIconType = DevExpress.Utils.ToolTipIconType.WindLogo;
			this.LayoutControlItem10.OptionsToolTip.ToolTipIconType = (DevExpress.Utils.ToolTipIconType)Conversions.ToInteger(resources.GetObject("resource.ToolTipIconType5"));
			this.LayoutControlItem10.Size = new System.Drawing.Size(430, 24);
			this.LayoutControlItem10.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Default;
			this.LayoutControlItem10.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.UseParentOptions;
			this.LayoutControlItem10.TextLocation = DevExpress.Utils.Locations.Left;
			this.LayoutControlItem10.TextSize = new System.Drawing.Size(84, 13);
			this.LayoutControlItem10.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always;
			//
			//LayoutControlItem11
			//
			this.LayoutControlItem11.AppearanceItemCaption.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal;
			this.LayoutControlItem11.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default;
			this.LayoutControlItem11.AppearanceItemCaption.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default;
			this.LayoutControlItem11.AppearanceItemCaption.TextOptions.Trimming = DevExpress.Utils.Trimming.Default;
			this.LayoutControlItem11.AppearanceItemCaption.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default;
			this.LayoutControlItem11.AppearanceItemCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default;
			this.LayoutControlItem11.Control = this.chkNoLoginRequired;
			this.LayoutControlItem11.ControlAlignment = System.Drawing.ContentAlignment.TopLeft;
			resources.ApplyResources(this.LayoutControlItem11, "LayoutControlItem11");
			this.LayoutControlItem11.ImageAlignment = System.Drawing.ContentAlignment.MiddleLeft;
			this.LayoutControlItem11.Location = new System.Drawing.Point(0, 140);
			this.LayoutControlItem11.Name = "LayoutControlItem11";
			this.LayoutControlItem11.OptionsCustomization.AllowDrag = DevExpress.XtraLayout.ItemDragDropMode.Default;
			this.LayoutControlItem11.OptionsCustomization.AllowDrop = DevExpress.XtraLayout.ItemDragDropMode.Default;
			this.LayoutControlItem11.OptionsToolTip.IconToolTipIconType = DevExpress.Utils.ToolTipIconType.WindLogo;
			this.LayoutControlItem11.OptionsToolTip.ToolTipIconType = (DevExpress.Utils.ToolTipIconType)Conversions.ToInteger(resources.GetObject("resource.ToolTipIconType6"));
			this.LayoutControlItem11.Size = new System.Drawing.Size(430, 23);
			this.LayoutControlItem11.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Default;
			this.LayoutControlItem11.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.UseParentOptions;
			this.LayoutControlItem11.TextLocation = DevExpress.Utils.Locations.Left;
			this.LayoutControlItem11.TextSize = new System.Drawing.Size(84, 13);
			this.LayoutControlItem11.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always;
			//
			//LayoutControlItem12
			//
			this.LayoutControlItem12.AppearanceItemCaption.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal;
			this.LayoutControlItem12.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default;
			this.LayoutControlItem12.AppearanceItemCaption.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default;
			this.LayoutControlItem12.AppearanceItemCaption.TextOptions.Trimming = DevExpress.Utils.Trimming.Default;
			this.LayoutControlItem12.AppearanceItemCaption.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default;
			this.LayoutControlItem12.AppearanceItemCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default;
			this.LayoutControlItem12.Control = this.LabelControl7;
			this.LayoutControlItem12.ControlAlignment = System.Drawing.ContentAlignment.TopLeft;
			resources.ApplyResources(this.LayoutControlItem12, "LayoutControlItem12");
			this.LayoutControlItem12.ImageAlignment = System.Drawing.ContentAlignment.MiddleLeft;
			this.LayoutControlItem12.Location = new System.Drawing.Point(0, 163);
			this.LayoutControlItem12.Name = "LayoutControlItem12";
			this.LayoutControlItem12.OptionsCustomization.AllowDrag = DevExpress.XtraLayout.ItemDragDropMode.Default;
			this.LayoutControlItem12.OptionsCustomization.AllowDrop = DevExpress.XtraLayout.ItemDragDropMode.Default;
			this.LayoutControlItem12.OptionsToolTip.IconToolTipIconType = DevExpress.Utils.ToolTipIconType.WindLogo;
			this.LayoutControlItem12.OptionsToolTip.ToolTipIconType = (DevExpress.Utils.ToolTipIconType)Conversions.ToInteger(resources.GetObject("resource.ToolTipIconType7"));
			this.LayoutControlItem12.Size = new System.Drawing.Size(430, 17);
			this.LayoutControlItem12.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Default;
			this.LayoutControlItem12.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.UseParentOptions;
			this.LayoutControlItem12.TextLocation = DevExpress.Utils.Locations.Left;
			this.LayoutControlItem12.TextSize = new System.Drawing.Size(0, 0);
			this.LayoutControlItem12.TextToControlDistance = 0;
			this.LayoutControlItem12.TextVisible = false;
			this.LayoutControlItem12.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always;
			//
			//LayoutControlItem13
			//
			this.LayoutControlItem13.AppearanceItemCaption.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal;
			this.LayoutControlItem13.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default;
			this.LayoutControlItem13.AppearanceItemCaption.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default;
			this.LayoutControlItem13.AppearanceItemCaption.TextOptions.Trimming = DevExpress.Utils.Trimming.Default;
			this.LayoutControlItem13.AppearanceItemCaption.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default;
			this.LayoutControlItem13.AppearanceItemCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default;
			this.LayoutControlItem13.Control = this.LabelControl8;
			this.LayoutControlItem13.ControlAlignment = System.Drawing.ContentAlignment.TopLeft;
			resources.ApplyResources(this.LayoutControlItem13, "LayoutControlItem13");
			this.LayoutControlItem13.ImageAlignment = System.Drawing.ContentAlignment.MiddleLeft;
			this.LayoutControlItem13.Location = new System.Drawing.Point(0, 180);
			this.LayoutControlItem13.Name = "LayoutControlItem13";
			this.LayoutControlItem13.OptionsCustomization.AllowDrag = DevExpress.XtraLayout.ItemDragDropMode.Default;
			this.LayoutControlItem13.OptionsCustomization.AllowDrop = DevExpress.XtraLayout.ItemDragDropMode.Default;
			this.LayoutControlItem13.OptionsToolTip.IconToolTipIconType = DevExpress.Utils.ToolTipIconType.WindLogo;
			this.LayoutControlItem13.OptionsToolTip.ToolTipIconType = (DevExpress.Utils.ToolTipIconType)Conversions.ToInteger(resources.GetObject("resource.ToolTipIconType8"));
			this.LayoutControlItem13.Size = new System.Drawing.Size(430, 17);
			this.LayoutControlItem13.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Default;
			this.LayoutControlItem13.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.UseParentOptions;
			this.LayoutControlItem13.TextLocation = DevExpress.Utils.Locations.Left;
			this.LayoutControlItem13.TextSize = new System.Drawing.Size(0, 0);
			this.LayoutControlItem13.TextToControlDistance = 0;
			this.LayoutControlItem13.TextVisible = false;
			this.LayoutControlItem13.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always;
			//
			//LayoutControlItem14
			//
			this.LayoutControlItem14.AppearanceItemCaption.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal;
			this.LayoutControlItem14.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default;
			this.LayoutControlItem14.AppearanceItemCaption.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default;
			this.LayoutControlItem14.AppearanceItemCaption.TextOptions.Trimming = DevExpress.Utils.Trimming.Default;
			this.LayoutControlItem14.AppearanceItemCaption.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default;
			this.LayoutControlItem14.AppearanceItemCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default;
			this.LayoutControlItem14.Control = this.cboDatabase;
			this.LayoutControlItem14.ControlAlignment = System.Drawing.ContentAlignment.TopLeft;
			resources.ApplyResources(this.LayoutControlItem14, "LayoutControlItem14");
			this.LayoutControlItem14.ImageAlignment = System.Drawing.ContentAlignment.MiddleLeft;
			this.LayoutControlItem14.Location = new System.Drawing.Point(0, 197);
			this.LayoutControlItem14.Name = "LayoutControlItem14";
			this.LayoutControlItem14.OptionsCustomization.AllowDrag = DevExpress.XtraLayout.ItemDragDropMode.Default;
			this.LayoutControlItem14.OptionsCustomization.AllowDrop = DevExpress.XtraLayout.ItemDragDropMode.Default;
			this.LayoutControlItem14.OptionsToolTip.IconToolTipIconType = DevExpress.Utils.ToolTipIconType.WindLogo;
			this.LayoutControlItem14.OptionsToolTip.ToolTipIconType = (DevExpress.Utils.ToolTipIconType)Conversions.ToInteger(resources.GetObject("resource.ToolTipIconType9"));
			this.LayoutControlItem14.Size = new System.Drawing.Size(430, 24);
			this.LayoutControlItem14.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Default;
			this.LayoutControlItem14.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.UseParentOptions;
			this.LayoutControlItem14.TextLocation = DevExpress.Utils.Locations.Left;
			this.LayoutControlItem14.TextSize = new System.Drawing.Size(84, 13);
			this.LayoutControlItem14.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always;
			//
			//LayoutControlItem6
			//
			this.LayoutControlItem6.AppearanceItemCaption.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal;
			this.LayoutControlItem6.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default;
			this.LayoutControlItem6.AppearanceItemCaption.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default;
			this.LayoutControlItem6.AppearanceItemCaption.TextOptions.Trimming = DevExpress.Utils.Trimming.Default;
			this.LayoutControlItem6.AppearanceItemCaption.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default;
			this.LayoutControlItem6.AppearanceItemCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default;
			this.LayoutControlItem6.Control = this.cboServerName;
			this.LayoutControlItem6.ControlAlignment = System.Drawing.ContentAlignment.TopLeft;
			resources.ApplyResources(this.LayoutControlItem6, "LayoutControlItem6");
			this.LayoutControlItem6.ImageAlignment = System.Drawing.ContentAlignment.MiddleLeft;
			this.LayoutControlItem6.Location = new System.Drawing.Point(0, 34);
			this.LayoutControlItem6.Name = "LayoutControlItem6";
			this.LayoutControlItem6.OptionsCustomization.AllowDrag = DevExpress.XtraLayout.ItemDragDropMode.Default;
			this.LayoutControlItem6.OptionsCustomization.AllowDrop = DevExpress.XtraLayout.ItemDragDropMode.Default;
			this.LayoutControlItem6.OptionsToolTip.IconToolTipIconType = DevExpress.Utils.ToolTipIconType.WindLogo;
			this.LayoutControlItem6.OptionsToolTip.ToolTipIconType = (DevExpress.Utils.ToolTipIconType)Conversions.ToInteger(resources.GetObject("resource.ToolTipIconType10"));
			this.LayoutControlItem6.Size = new System.Drawing.Size(430, 24);
			this.LayoutControlItem6.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Default;
			this.LayoutControlItem6.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.UseParentOptions;
			this.LayoutControlItem6.TextLocation = DevExpress.Utils.Locations.Left;
			this.LayoutControlItem6.TextSize = new System.Drawing.Size(84, 13);
			this.LayoutControlItem6.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always;
			//
			//LayoutControlItem18
			//
			this.LayoutControlItem18.AppearanceItemCaption.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal;
			this.LayoutControlItem18.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default;
			this.LayoutControlItem18.AppearanceItemCaption.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default;
			this.LayoutControlItem18.AppearanceItemCaption.TextOptions.Trimming = DevExpress.Utils.Trimming.Default;
			this.LayoutControlItem18.AppearanceItemCaption.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default;
			this.LayoutControlItem18.AppearanceItemCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default;
			this.LayoutControlItem18.Control = this.btnTestConnection;
			this.LayoutControlItem18.ControlAlignment = System.Drawing.ContentAlignment.TopLeft;
			resources.ApplyResources(this.LayoutControlItem18, "LayoutControlItem18");
			this.LayoutControlItem18.ImageAlignment = System.Drawing.ContentAlignment.MiddleLeft;
			this.LayoutControlItem18.Location = new System.Drawing.Point(0, 221);
			this.LayoutControlItem18.Name = "LayoutControlItem18";
			this.LayoutControlItem18.OptionsCustomization.AllowDrag = DevExpress.XtraLayout.ItemDragDropMode.Default;
			this.LayoutControlItem18.OptionsCustomization.AllowDrop = DevExpress.XtraLayout.ItemDragDropMode.Default;
			this.LayoutControlItem18.OptionsToolTip.IconToolTipIconType = DevExpress.Utils.ToolTipIconType.WindLogo;
			this.LayoutControlItem18.OptionsToolTip.ToolTipIconType = (DevExpress.Utils.ToolTipIconType)Conversions.ToInteger(resources.GetObject("resource.ToolTipIconType11"));
			this.LayoutControlItem18.Size = new System.Drawing.Size(215, 96);
			this.LayoutControlItem18.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Default;
			this.LayoutControlItem18.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.UseParentOptions;
			this.LayoutControlItem18.TextLocation = DevExpress.Utils.Locations.Left;
			this.LayoutControlItem18.TextSize = new System.Drawing.Size(0, 0);
			this.LayoutControlItem18.TextToControlDistance = 0;
			this.LayoutControlItem18.TextVisible = false;
			this.LayoutControlItem18.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always;
			//
			//LayoutControlItem19
			//
			this.LayoutControlItem19.AppearanceItemCaption.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal;
			this.LayoutControlItem19.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default;
			this.LayoutControlItem19.AppearanceItemCaption.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default;
			this.LayoutControlItem19.AppearanceItemCaption.TextOptions.Trimming = DevExpress.Utils.Trimming.Default;
			this.LayoutControlItem19.AppearanceItemCaption.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default;
			this.LayoutControlItem19.AppearanceItemCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default;
			this.LayoutControlItem19.Control = this.btnOK;
			this.LayoutControlItem19.ControlAlignment = System.Drawing.ContentAlignment.TopLeft;
			resources.ApplyResources(this.LayoutControlItem19, "LayoutControlItem19");
			this.LayoutControlItem19.ImageAlignment = System.Drawing.ContentAlignment.MiddleLeft;
			this.LayoutControlItem19.Location = new System.Drawing.Point(215, 221);
			this.LayoutControlItem19.Name = "LayoutControlItem19";
			this.LayoutControlItem19.OptionsCustomization.AllowDrag = DevExpress.XtraLayout.ItemDragDropMode.Default;
			this.LayoutControlItem19.OptionsCustomization.AllowDrop = DevExpress.XtraLayout.ItemDragDropMode.Default;
			this.LayoutControlItem19.OptionsToolTip.IconToolTipIconType = DevExpress.Utils.ToolTipIconType.WindLogo;
			this.LayoutControlItem19.OptionsToolTip.ToolTipIconType = (DevExpress.Utils.ToolTipIconType)Conversions.ToInteger(resources.GetObject("resource.ToolTipIconType12"));
			this.LayoutControlItem19.Size = new System.Drawing.Size(108, 96);
			this.LayoutControlItem19.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Default;
			this.LayoutControlItem19.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.UseParentOptions;
			this.LayoutControlItem19.TextLocation = DevExpress.Utils.Locations.Left;
			this.LayoutControlItem19.TextSize = new System.Drawing.Size(0, 0);
			this.LayoutControlItem19.TextToControlDistance = 0;
			this.LayoutControlItem19.TextVisible = false;
			this.LayoutControlItem19.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always;
			//
			//LayoutControlItem20
			//
			this.LayoutControlItem20.AppearanceItemCaption.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal;
			this.LayoutControlItem20.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default;
			this.LayoutControlItem20.AppearanceItemCaption.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default;
			this.LayoutControlItem20.AppearanceItemCaption.TextOptions.Trimming = DevExpress.Utils.Trimming.Default;
			this.LayoutControlItem20.AppearanceItemCaption.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default;
			this.LayoutControlItem20.AppearanceItemCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default;
			this.LayoutControlItem20.Control = this.btnCancel;
			this.LayoutControlItem20.ControlAlignment = System.Drawing.ContentAlignment.TopLeft;
			resources.ApplyResources(this.LayoutControlItem20, "LayoutControlItem20");
			this.LayoutControlItem20.ImageAlignment = System.Drawing.ContentAlignment.MiddleLeft;
			this.LayoutControlItem20.Location = new System.Drawing.Point(323, 221);
			this.LayoutControlItem20.Name = "LayoutControlItem20";
			this.LayoutControlItem20.OptionsCustomization.AllowDrag = DevExpress.XtraLayout.ItemDragDropMode.Default;
			this.LayoutControlItem20.OptionsCustomization.AllowDrop = DevExpress.XtraLayout.ItemDragDropMode.Default;
			this.LayoutControlItem20.OptionsToolTip.IconToolTipIconType = DevExpress.Utils.ToolTipIconType.WindLogo;
			this.LayoutControlItem20.OptionsToolTip.ToolTipIconType = (DevExpress.Utils.ToolTipIconType)Conversions.ToInteger(resources.GetObject("resource.ToolTipIconType13"));
			this.LayoutControlItem20.Size = new System.Drawing.Size(107, 96);
			this.LayoutControlItem20.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Default;
			this.LayoutControlItem20.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.UseParentOptions;
			this.LayoutControlItem20.TextLocation = DevExpress.Utils.Locations.Left;
			this.LayoutControlItem20.TextSize = new System.Drawing.Size(0, 0);
			this.LayoutControlItem20.TextToControlDistance = 0;
			this.LayoutControlItem20.TextVisible = false;
			this.LayoutControlItem20.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always;
			this.AcceptButton = this.btnOK;
			this.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal;
			this.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default;
			this.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default;
			this.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default;
			this.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default;
			this.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default;
			resources.ApplyResources(this, "$this");
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.CancelButton = this.btnCancel;
			this.Controls.Add(this.lyctrlMaster);
			this.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin;
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "SmartROConnectionDialog";
			((ISupportInitialize)this.lyctrlMaster).EndInit();
			this.lyctrlMaster.ResumeLayout(false);
			((ISupportInitialize)this.cboServerName.Properties).EndInit();
			((ISupportInitialize)this.cboDatabase.Properties).EndInit();
			((ISupportInitialize)this.chkNoLoginRequired.Properties).EndInit();
			((ISupportInitialize)this.txtPassword.Properties).EndInit();
			((ISupportInitialize)this.txtUserName.Properties).EndInit();
			((ISupportInitialize)this.LayoutControlGroup1).EndInit();
			((ISupportInitialize)this.LayoutControlItem4).EndInit();
			((ISupportInitialize)this.LayoutControlItem5).EndInit();
			((ISupportInitialize)this.LayoutControlItem7).EndInit();
			((ISupportInitialize)this.LayoutControlItem8).EndInit();
			((ISupportInitialize)this.LayoutControlItem9).EndInit();
			((ISupportInitialize)this.LayoutControlItem10).EndInit();
			((ISupportInitialize)this.LayoutControlItem11).EndInit();
			((ISupportInitialize)this.LayoutControlItem12).EndInit();
			((ISupportInitialize)this.LayoutControlItem13).EndInit();
			((ISupportInitialize)this.LayoutControlItem14).EndInit();
			((ISupportInitialize)this.LayoutControlItem6).EndInit();
			((ISupportInitialize)this.LayoutControlItem18).EndInit();
			((ISupportInitialize)this.LayoutControlItem19).EndInit();
			((ISupportInitialize)this.LayoutControlItem20).EndInit();
			this.ResumeLayout(false);
		}
		
		/// <summary>
		/// Like the other control properties below, this wraps a backing field with a plain getter,
		/// and its setter is synchronized on the form instance.
		/// </summary>
		internal virtual LayoutControl lyctrlMaster
		{
			[DebuggerNonUserCode()]
			get {
				return _lyctrlMaster;
			}
			
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set {
				_lyctrlMaster = value;
			}
		}
		private LayoutControl _lyctrlMaster;
		
		internal virtual LayoutControlGroup LayoutControlGroup1
		{
			[DebuggerNonUserCode()]
			get {
				return _LayoutControlGroup1;
			}
			
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set {
				_LayoutControlGroup1 = value;
			}
		}
		private LayoutControlGroup _LayoutControlGroup1;
		
		internal virtual LabelControl LabelControl3
		{
			[DebuggerNonUserCode()]
			get {
				return _LabelControl3;
			}
			
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set {
				_LabelControl3 = value;
			}
		}
		private LabelControl _LabelControl3;
		
		internal virtual LayoutControlItem LayoutControlItem4
		{
			[DebuggerNonUserCode()]
			get {
				return _LayoutControlItem4;
			}
			
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set {
				_LayoutControlItem4 = value;
			}
		}
		private LayoutControlItem _LayoutControlItem4;
		
		internal virtual LabelControl LabelControl4
		{
			[DebuggerNonUserCode()]
			get {
				return _LabelControl4;
			}
			
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set {
				_LabelControl4 = value;
			}
		}
		private LabelControl _LabelControl4;
		
		internal virtual LayoutControlItem LayoutControlItem5
		{
			[DebuggerNonUserCode()]
			get {
				return _LayoutControlItem5;
			}
			
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set {
				_LayoutControlItem5 = value;
			}
		}
		private LayoutControlItem _LayoutControlItem5;
		
		internal virtual LabelControl LabelControl6
		{
			[DebuggerNonUserCode()]
			get {
				return _LabelControl6;
			}
			
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set {
				_LabelControl6 = value;
			}
		}
		private LabelControl _LabelControl6;
		
		internal virtual LabelControl LabelControl5
		{
			[DebuggerNonUserCode()]
			get {
				return _LabelControl5;
			}
			
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set {
				_LabelControl5 = value;
			}
		}
		private LabelControl _LabelControl5;
		
		internal virtual LayoutControlItem LayoutControlItem7
		{
			[DebuggerNonUserCode()]
			get {
				return _LayoutControlItem7;
			}
			
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set {
				_LayoutControlItem7 = value;
			}
		}
		private LayoutControlItem _LayoutControlItem7;
		
		internal virtual LayoutControlItem LayoutControlItem8
		{
			[DebuggerNonUserCode()]
			get {
				return _LayoutControlItem8;
			}
			
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set {
				_LayoutControlItem8 = value;
			}
		}
		private LayoutControlItem _LayoutControlItem8;
		
		internal virtual TextEdit txtUserName
		{
			[DebuggerNonUserCode()]
			get {
				return _txtUserName;
			}
			
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set {
				_txtUserName = value;
			}
		}
		private TextEdit _txtUserName;
		
		internal virtual LayoutControlItem LayoutControlItem9
		{
			[DebuggerNonUserCode()]
			get {
				return _LayoutControlItem9;
			}
			
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set {
				_LayoutControlItem9 = value;
			}
		}
		private LayoutControlItem _LayoutControlItem9;
		
		internal virtual TextEdit txtPassword
		{
			[DebuggerNonUserCode()]
			get {
				return _txtPassword;
			}
			
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set {
				_txtPassword = value;
			}
		}
		private TextEdit _txtPassword;
		
		internal virtual LayoutControlItem LayoutControlItem10
		{
			[DebuggerNonUserCode()]
			get {
				return _LayoutControlItem10;
			}
			
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set {
				_LayoutControlItem10 = value;
			}
		}
		private LayoutControlItem _LayoutControlItem10;
		
		internal virtual CheckEdit chkNoLoginRequired
		{
			[DebuggerNonUserCode()]
			get {
				return _chkNoLoginRequired;
			}
			
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set {
				// The setter moves the CheckStateChanged handler from the old control to the new
				// one. The assignment in InitializeComponent is therefore what wires
				// chkNoLoginRequired_CheckStateChanged, and replacing the control later keeps
				// exactly one subscription.
				EventHandler value_CheckStateChanged = this.chkNoLoginRequired_CheckStateChanged;
				if (_chkNoLoginRequired != null) {
					_chkNoLoginRequired.CheckStateChanged -= value_CheckStateChanged;
				}
				_chkNoLoginRequired = value;
				if (_chkNoLoginRequired != null) {
					_chkNoLoginRequired.CheckStateChanged += value_CheckStateChanged;
				}
			}
		}
		private CheckEdit _chkNoLoginRequired;
		
		internal virtual LayoutControlItem LayoutControlItem11
		{
			[DebuggerNonUserCode()]
			get {
				return _LayoutControlItem11;
			}
			
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set {
				_LayoutControlItem11 = value;
			}
		}
		private LayoutControlItem _LayoutControlItem11;
		
		internal virtual LabelControl LabelControl7
		{
			[DebuggerNonUserCode()]
			get {
				return _LabelControl7;
			}
			
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set {
				_LabelControl7 = value;
			}
		}
		private LabelControl _LabelControl7;
		
		internal virtual LayoutControlItem LayoutControlItem12
		{
			[DebuggerNonUserCode()]
			get {
				return _LayoutControlItem12;
			}
			
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set {
				_LayoutControlItem12 = value;
			}
		}
		private LayoutControlItem _LayoutControlItem12;
		
		internal virtual LabelControl LabelControl8
		{
			[DebuggerNonUserCode()]
			get {
				return _LabelControl8;
			}
			
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set {
				_LabelControl8 = value;
			}
		}
		private LabelControl _LabelControl8;
		
		internal virtual LayoutControlItem LayoutControlItem13
		{
			[DebuggerNonUserCode()]
			get {
				return _LayoutControlItem13;
			}
			
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set {
				_LayoutControlItem13 = value;
			}
		}
		private LayoutControlItem _LayoutControlItem13;
		
		internal virtual ComboBoxEdit cboServerName
		{
			[DebuggerNonUserCode()]
			get {
				return _cboServerName;
			}
			
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set {
				// Two handlers are wired here. ButtonClick on the editor fills the server list on
				// demand, and EditValueChanged on its Properties clears the loaded state of the
				// database list.
				DevExpress.XtraEditors.Controls.ButtonPressedEventHandler value_ButtonClick = this.cboServerName_ButtonClick;
				EventHandler value_EditValueChanged = this.cboServerName_Properties_EditValueChanged;
				if (_cboServerName != null) {
					_cboServerName.ButtonClick -= value_ButtonClick;
					_cboServerName.Properties.EditValueChanged -= value_EditValueChanged;
				}
				_cboServerName = value;
				if (_cboServerName != null) {
					_cboServerName.ButtonClick += value_ButtonClick;
					_cboServerName.Properties.EditValueChanged += value_EditValueChanged;
				}
			}
		}
		private ComboBoxEdit _cboServerName;
		
		internal virtual ComboBoxEdit cboDatabase
		{
			[DebuggerNonUserCode()]
			get {
				return _cboDatabase;
			}
			
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set {
				// This handler is attached to Properties.ButtonClick, not to the editor's own
				// ButtonClick as on cboServerName; both raise the handler when a dropdown button
				// is pressed.
				DevExpress.XtraEditors.Controls.ButtonPressedEventHandler value_ButtonClick = this.cboDatabase_Properties_ButtonClick;
				if (_cboDatabase != null) {
					_cboDatabase.Properties.ButtonClick -= value_ButtonClick;
				}
				_cboDatabase = value;
				if (_cboDatabase != null) {
					_cboDatabase.Properties.ButtonClick += value_ButtonClick;
				}
			}
		}
		private ComboBoxEdit _cboDatabase;
		
		internal virtual LayoutControlItem LayoutControlItem14
		{
			[DebuggerNonUserCode()]
			get {
				return _LayoutControlItem14;
			}
			
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set {
				_LayoutControlItem14 = value;
			}
		}
		private LayoutControlItem _LayoutControlItem14;
		
		internal virtual LayoutControlItem LayoutControlItem6
		{
			[DebuggerNonUserCode()]
			get {
				return _LayoutControlItem6;
			}
			
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set {
				_LayoutControlItem6 = value;
			}
		}
		private LayoutControlItem _LayoutControlItem6;
		
		internal virtual SimpleButton btnCancel
		{
			[DebuggerNonUserCode()]
			get {
				return _btnCancel;
			}
			
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set {
				_btnCancel = value;
			}
		}
		private SimpleButton _btnCancel;
		
		internal virtual SimpleButton btnOK
		{
			[DebuggerNonUserCode()]
			get {
				return _btnOK;
			}
			
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set {
				// btnOK carries DialogResult.OK, so btnOK_Click runs before the form closes and
				// can cancel the close by resetting DialogResult.
				EventHandler value_Click = this.btnOK_Click;
				if (_btnOK != null) {
					_btnOK.Click -= value_Click;
				}
				_btnOK = value;
				if (_btnOK != null) {
					_btnOK.Click += value_Click;
				}
			}
		}
		private SimpleButton _btnOK;
		
		internal virtual SimpleButton btnTestConnection
		{
			[DebuggerNonUserCode()]
			get {
				return _btnTestConnection;
			}
			
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set {
				// btnTestConnection has DialogResult.None, so clicking it only runs the test and
				// the form stays open.
				EventHandler value_Click = this.btnTestConnection_Click;
				if (_btnTestConnection != null) {
					_btnTestConnection.Click -= value_Click;
				}
				_btnTestConnection = value;
				if (_btnTestConnection != null) {
					_btnTestConnection.Click += value_Click;
				}
			}
		}
		private SimpleButton _btnTestConnection;
		
		internal virtual LayoutControlItem LayoutControlItem18
		{
			[DebuggerNonUserCode()]
			get {
				return _LayoutControlItem18;
			}
			
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set {
				_LayoutControlItem18 = value;
			}
		}
		private LayoutControlItem _LayoutControlItem18;
		
		internal virtual LayoutControlItem LayoutControlItem19
		{
			[DebuggerNonUserCode()]
			get {
				return _LayoutControlItem19;
			}
			
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set {
				_LayoutControlItem19 = value;
			}
		}
		private LayoutControlItem _LayoutControlItem19;
		
		internal virtual LayoutControlItem LayoutControlItem20
		{
			[DebuggerNonUserCode()]
			get {
				return _LayoutControlItem20;
			}
			
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set {
				_LayoutControlItem20 = value;
			}
		}
		private LayoutControlItem _LayoutControlItem20;

		private string FConDriverName;

		private string FConServerName;

		private string FConLoginName;

		private string FConPassword;

		private string FConDatabaseName;

		/// <summary>
		/// Each connection-string builder below overwrites this value: "Integrated Security=SSPI"
		/// when chkNoLoginRequired is checked, otherwise an empty string.
		/// </summary>
		private string FConParameters;

		private string FInputConnectionString;

		/// <summary>
		/// Set after the first server enumeration, so later clicks on the server dropdown skip the
		/// network scan for the rest of the dialog's life.
		/// </summary>
		private bool FIsServerInstanceGenerated;

		/// <summary>
		/// True only while the database list matches the current server text. It is cleared when
		/// the server text changes or when loading fails, so the next dropdown click loads the list
		/// again.
		/// </summary>
		private bool FIsDatabaseListGenerated;

		public SmartROConnectionDialog(string sConStr)
		{
			// The handler is attached before InitializeComponent, so it is in place for any close
			// of the form.
			this.FormClosing += SmartROConnectionDialog_FormClosing;
			// This must run before the lines below, which dereference the control properties. It
			// also runs the property setters that wire every event handler.
			this.InitializeComponent();

			this.cboServerName.EditValue = SmartClientEmbeddedDB.Instance().retrievePOSConnectionDatabaseInstanceName();
			this.cboDatabase.EditValue = SmartClientEmbeddedDB.Instance().retrievePOSConnectionDatabaseName();
            this.txtUserName.EditValue = SmartClientEmbeddedDB.Instance().retrievePOSConnectionUserName();
            this.txtPassword.EditValue = SmartClientEmbeddedDB.Instance().retrievePOSConnectionPassword();
			// Only an exact "Y" checks the box. Because this line runs after the user name and
			// password are filled, checking the box raises chkNoLoginRequired_CheckStateChanged,
			// which blanks both text boxes again.
			this.chkNoLoginRequired.Checked = SmartClientEmbeddedDB.Instance().retrievePOSConnectionIsIntegratedSecurity().Equals("Y");
		}

		/// <summary>
		/// Reads the current control text on every call, so the result always reflects what the
		/// user typed. For example, with server DB01\SQLEXPRESS, database Shop and the box checked,
		/// the string carries Data Source, Initial Catalog, Integrated Security=True and
		/// Asynchronous Processing=True, with no user or password.
		/// </summary>
		public string buildConnectionString()
		{
			SqlConnectionStringBuilder builder = new SqlConnectionStringBuilder();
			builder.DataSource = this.cboServerName.Text;
			builder.InitialCatalog = this.cboDatabase.Text;

			if (this.chkNoLoginRequired.Checked)
			{
				builder.IntegratedSecurity = true;
				builder.AsynchronousProcessing = true;
				this.FConParameters = "Integrated Security=SSPI";
			}
			else
			{
				// With Persist Security Info on, the password stays in a connection's
				// ConnectionString after it is opened instead of being removed by SqlClient.
				builder.PersistSecurityInfo = true;
				builder.UserID = this.txtUserName.Text;
				builder.Password = this.txtPassword.Text;
				builder.AsynchronousProcessing = true;
				this.FConParameters = "";
			}
			return builder.ConnectionString;
		}

		private void generateSQLServerInstance()
		{
			// SqlDataSourceEnumerator scans the network synchronously, so the UI thread waits
			// until the scan finishes.
			System.Data.DataTable dataTable = System.Data.Sql.SqlDataSourceEnumerator.Instance.GetDataSources();

			// The list is cleared first, so repeated calls never produce duplicate entries.
			this.cboServerName.Properties.Items.Clear();
			foreach (DataRow dataRow in dataTable.Rows)
			{
				// A default instance has an empty InstanceName and is listed by server name alone,
				// such as DB01. A named instance becomes DB01\SQLEXPRESS, the form that Data
				// Source accepts.
				if (string.IsNullOrEmpty(dataRow["InstanceName"].ToString()))
				{
					this.cboServerName.Properties.Items.Add(string.Format("{0}", dataRow["ServerName"].ToString()));
				}
				else
				{
					this.cboServerName.Properties.Items.Add(string.Format("{0}\\{1}", dataRow["ServerName"].ToString(), dataRow["InstanceName"].ToString()));
				}
			}
		}

		private void generateSQLServerDatabasesList()
		{
			string connectionString;
			SqlConnectionStringBuilder builder = new SqlConnectionStringBuilder();
			builder.DataSource = this.cboServerName.Text;
			// Connecting to master means listing the databases does not depend on the database
			// box, which may still be empty or may name a database that does not exist.
			builder.InitialCatalog = "master";
			if (this.chkNoLoginRequired.Checked)
			{
				builder.IntegratedSecurity = true;
				this.FConParameters = "Integrated Security=SSPI";
			}
			else
			{
				builder.UserID = this.txtUserName.Text;
				builder.Password = this.txtPassword.Text;
				this.FConParameters = "";
			}
			connectionString = builder.ConnectionString;

			using (SqlConnection sqlConnection = new SqlConnection(connectionString))
			{
				try
				{
					SqlCommand sqlCommand = new SqlCommand("Select Name From sys.databases", sqlConnection);
					sqlCommand.Connection.Open();

					// The old items are removed only after Open succeeds, so a failed connection
					// leaves the previous list in place.
					this.cboDatabase.Properties.Items.Clear();
					SqlDataReader sqlDataReader = sqlCommand.ExecuteReader();
					while (sqlDataReader.Read())
					{
						// Adds the raw value of the first column, the database Name.
						this.cboDatabase.Properties.Items.Add(sqlDataReader[0]);
					}

					// Marking the list as loaded makes later dropdown clicks reuse it until the
					// server text changes.
					this.FIsDatabaseListGenerated = true;
				}
				catch (Exception objEx)
				{
					// Any failure, such as a connection or query error, clears the flag and shows
					// the message, so the next click on the button tries again.
					this.FIsDatabaseListGenerated = false;
					MessageBox.Show(objEx.Message);
				}
			}
		}

		/// <summary>
		/// Builds the same kind of string as buildConnectionString, but without Asynchronous
		/// Processing or Persist Security Info. It returns true only if Open succeeds, and the
		/// using block closes the connection on both paths.
		/// </summary>
		private bool testConnection()
		{
			string connectionString;
			SqlConnectionStringBuilder builder = new SqlConnectionStringBuilder();
			builder.DataSource = this.cboServerName.Text;
			builder.InitialCatalog = this.cboDatabase.Text;
			if (this.chkNoLoginRequired.Checked)
			{
				builder.IntegratedSecurity = true;
				this.FConParameters = "Integrated Security=SSPI";
			}
			else
			{
				builder.UserID = this.txtUserName.Text;
				builder.Password = this.txtPassword.Text;
				this.FConParameters = "";
			}
			connectionString = builder.ConnectionString;

			using (SqlConnection objConn = new SqlConnection(connectionString))
			{
				try
				{
					objConn.Open();

					return true;
				}
				catch (Exception objEx)
				{
					// The error is shown here, so btnTestConnection_Click only has to report
					// success.
					MessageBox.Show(objEx.Message, "Test Connection");
					return false;
				}
			}
		}

		private void cboServerName_ButtonClick(object sender, DevExpress.XtraEditors.Controls.ButtonPressedEventArgs e)
		{
			// The flag is set only after generateSQLServerInstance returns, so the scan runs at
			// most once after it completes without an exception.
			if (!this.FIsServerInstanceGenerated)
			{
				this.generateSQLServerInstance();
				this.FIsServerInstanceGenerated = true;
			}
		}

		private void cboDatabase_Properties_ButtonClick(object sender, DevExpress.XtraEditors.Controls.ButtonPressedEventArgs e)
		{
			// No flag is set here, because generateSQLServerDatabasesList sets it on success and
			// clears it on failure.
			if (!this.FIsDatabaseListGenerated)
			{
				this.generateSQLServerDatabasesList();
			}
		}

		private void cboServerName_Properties_EditValueChanged(object sender, EventArgs e)
		{
			// Any edit to the server text, including typing a single character, forces the next
			// database dropdown click to query the server again.
			this.FIsDatabaseListGenerated = false;
		}

		private void btnTestConnection_Click(object sender, EventArgs e)
		{
			if (this.testConnection())
			{
				MessageBox.Show("Test connection succeeded.", "Test Connection");
			}
		}

		/// <summary>
		/// Runs however the dialog closes (OK, Cancel or the close box) and copies the final
		/// control text into the fields.
		/// </summary>
		private void SmartROConnectionDialog_FormClosing(object sender, FormClosingEventArgs e)
		{
			this.FConDatabaseName = this.cboDatabase.Text;
			this.FConServerName = this.cboServerName.Text;

			if (this.chkNoLoginRequired.Checked)
			{
				this.FConLoginName = this.txtUserName.Text;
				this.FConPassword = this.txtPassword.Text;
			}
			else
			{
				this.FConLoginName = this.txtUserName.Text;
				this.FConPassword = this.txtPassword.Text;
			}
		}

		private void chkNoLoginRequired_CheckStateChanged(object sender, EventArgs e)
		{
			// Only checking the box clears the credentials. Unchecking it leaves the boxes empty
			// for the user to fill in again.
			if (this.chkNoLoginRequired.Checked)
			{
				this.txtUserName.Text = string.Empty;
				this.txtPassword.Text = string.Empty;
			}
		}

		private void btnOK_Click(object sender, EventArgs e)
		{
			// The shared SmartSQLClient is reinitialized with the new string before the test, so
			// the test uses exactly the values now in the controls.
			SmartSQLClient.ReInitInstance(this.buildConnectionString());

			if (SmartSQLClient.Instance().TestConnection())
			{
				MessageBox.Show("Success to connect to database: " + cboDatabase.Text, "Connect to Database",
					MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                // The string is built a second time from the same controls for storage. The
                // integrated-security flag is stored as "Y" or "N" through getYNFromBoolean.
                SmartClientEmbeddedDB.Instance().UpdatePOSConnectionInfo(cboServerName.Text, cboDatabase.Text,
                    txtUserName.Text, txtPassword.Text,
					this.getYNFromBoolean(this.chkNoLoginRequired.CheckState != CheckState.Unchecked), this.buildConnectionString());
				MessageBox.Show("Connection information saved.", "Save Record",
					MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
			}
			else
			{
				// Without this, btnOK's DialogResult.OK would close the form even though the
				// connection failed.
				this.DialogResult = DialogResult.None;
			}
		}

		/// <summary>
		/// Maps true to "Y" and false to "N", the form that the constructor compares against when
		/// it restores the checkbox.
		/// </summary>
		private string getYNFromBoolean(bool value)
		{
			if (value)
			{
				return "Y";
			}
			return "N";
		}
	}
}
