// Stand-in for DevExpress.XtraEditors (commercial, not served): the editors as plain Windows Forms controls.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.LookAndFeel;
using DevExpress.Utils;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.XtraEditors
{
    public enum ImageLocation { Default }
    public enum HighlightStyle { Default }
    public enum ImageAlignToText { None }
    public enum LineLocation { Default }
    public enum LabelLineOrientation { Default }

    /// <summary>What an editor takes its look from (here: a LayoutControl).</summary>
    public interface IStyleController
    {
    }

    public class XtraForm : Form
    {
        private readonly AppearanceObject FAppearance = new AppearanceObject();
        private readonly UserLookAndFeel FLookAndFeel = new UserLookAndFeel();

        /// <summary>
        /// These are only held here and nothing reads them, so the form keeps the plain Windows
        /// Forms look, whereas a DevExpress XtraForm paints itself with its skin and appearance.
        /// </summary>
        public AppearanceObject Appearance { get { return FAppearance; } }
        public UserLookAndFeel LookAndFeel { get { return FLookAndFeel; } }
    }

    public class SimpleButton : Button
    {
        private readonly AppearanceObject FAppearance = new AppearanceObject();

        /// <summary>
        /// Appearance and StyleController are only stored, so a font set with UseFont has no effect
        /// here, unlike a DevExpress SimpleButton, which draws its caption in that font.
        /// </summary>
        public AppearanceObject Appearance { get { return FAppearance; } }
        public BorderStyles ButtonStyle { get; set; }
        public ImageLocation ImageLocation { get; set; }
        public IStyleController StyleController { get; set; }
    }

    public class LabelControl : Label
    {
        private readonly AppearanceObject FAppearance = new AppearanceObject();

        public AppearanceObject Appearance { get { return FAppearance; } }
        public ImageAlignToText ImageAlignToText { get; set; }
        public LineLocation LineLocation { get; set; }
        public LabelLineOrientation LineOrientation { get; set; }
        public IStyleController StyleController { get; set; }

        /// <summary>
        /// The appearance font is copied once, when the control is created, so a later change to
        /// Appearance.Font is not shown; a DevExpress LabelControl repaints with it.
        /// </summary>
        protected override void OnCreateControl()
        {
            if (FAppearance.Options.UseFont && FAppearance.Font != null)
            {
                Font = FAppearance.Font;
            }
            base.OnCreateControl();
        }
    }

    public class TextEdit : TextBox
    {
        private readonly RepositoryItemTextEdit FProperties;

        public TextEdit()
        {
            FProperties = new RepositoryItemTextEdit(this);
        }

        public RepositoryItemTextEdit Properties { get { return FProperties; } }
        public IStyleController StyleController { get; set; }

        /// <summary>
        /// EditValue is just the text: setting null gives an empty string and a number reads back
        /// as a string, whereas a DevExpress TextEdit returns the object that was set.
        /// </summary>
        public object EditValue
        {
            get { return Text; }
            set { Text = Convert.ToString(value); }
        }

        protected override void OnTextChanged(EventArgs e)
        {
            base.OnTextChanged(e);
            FProperties.RaiseEditValueChanged(this, e);
        }
    }

    /// <summary>A combo box whose drop-down arrow is its (first) editor button: a click on it raises ButtonClick
    /// before the list opens, so a handler can fill the list.</summary>
    public class ComboBoxEdit : ComboBox
    {
        private readonly RepositoryItemComboBox FProperties;

        public ComboBoxEdit()
        {
            FProperties = new RepositoryItemComboBox(this);
        }

        public event ButtonPressedEventHandler ButtonClick;

        public RepositoryItemComboBox Properties { get { return FProperties; } }
        public IStyleController StyleController { get; set; }

        public object EditValue
        {
            get { return Text; }
            set { Text = Convert.ToString(value); }
        }

        /// <summary>Press the button: raises ButtonClick on the editor and on its Properties</summary>
        public void PerformClick(EditorButton button)
        {
            ButtonPressedEventArgs args = new ButtonPressedEventArgs(button);
            if (ButtonClick != null)
            {
                ButtonClick(this, args);
            }
            FProperties.RaiseButtonClick(this, args);
        }

        protected override void OnMouseDown(MouseEventArgs e)
        {
            // The arrow is at the right edge; a click in the text part comes here too, from the text box inside.
            if (e.Button == MouseButtons.Left && !DroppedDown && e.X >= ClientSize.Width - SystemInformation.VerticalScrollBarWidth - 2)
            {
                PerformClick(FProperties.Buttons.Count > 0 ? FProperties.Buttons[0] : null);
            }
            base.OnMouseDown(e);
        }

        protected override void OnTextChanged(EventArgs e)
        {
            base.OnTextChanged(e);
            FProperties.RaiseEditValueChanged(this, e);
        }
    }

    public class CheckEdit : CheckBox
    {
        private readonly RepositoryItemCheckEdit FProperties;

        public CheckEdit()
        {
            FProperties = new RepositoryItemCheckEdit(this);
        }

        public RepositoryItemCheckEdit Properties { get { return FProperties; } }
        public IStyleController StyleController { get; set; }
    }
}

namespace DevExpress.XtraEditors.Controls
{
    public enum BorderStyles { Default, NoBorder }
    public enum ButtonPredefines { Combo }
    public enum CheckStyles { Standard }
    public enum EditValueChangedFiringMode { Default }
    public enum ResizeMode { Default }
    public enum ShowDropDown { SingleClick }
    public enum TextEditStyles { Standard }
    public enum StyleIndeterminate { Inactive }

    public class EditorButton
    {
        public EditorButton(ButtonPredefines kind, string caption, int width, bool enabled, bool visible, bool isLeft,
            ImageLocation imageLocation, Image image, KeyShortcut shortcut, AppearanceObject appearance, string toolTip,
            object tag, object superTip, bool enableImageTransparency)
        {
            Kind = kind;
            Caption = caption;
            Width = width;
            Enabled = enabled;
            Visible = visible;
            IsLeft = isLeft;
            ImageLocation = imageLocation;
            Image = image;
            Shortcut = shortcut;
            Appearance = appearance;
            ToolTip = toolTip;
            Tag = tag;
            SuperTip = superTip;
            EnableImageTransparency = enableImageTransparency;
        }

        public ButtonPredefines Kind { get; set; }
        public string Caption { get; set; }
        public int Width { get; set; }
        public bool Enabled { get; set; }
        public bool Visible { get; set; }
        public bool IsLeft { get; set; }
        public ImageLocation ImageLocation { get; set; }
        public Image Image { get; set; }
        public KeyShortcut Shortcut { get; set; }
        public AppearanceObject Appearance { get; set; }
        public string ToolTip { get; set; }
        public object Tag { get; set; }
        public object SuperTip { get; set; }
        public bool EnableImageTransparency { get; set; }
    }

    public class EditorButtonCollection : System.Collections.ObjectModel.Collection<EditorButton>
    {
        public void AddRange(EditorButton[] buttons)
        {
            foreach (EditorButton button in buttons)
            {
                Add(button);
            }
        }
    }

    public class ButtonPressedEventArgs : EventArgs
    {
        public ButtonPressedEventArgs(EditorButton button)
        {
            Button = button;
        }

        public EditorButton Button { get; private set; }
    }

    public delegate void ButtonPressedEventHandler(object sender, ButtonPressedEventArgs e);
}

namespace DevExpress.XtraEditors.Mask
{
    public enum AutoCompleteType { Default }
    public enum MaskType { None }

    public class MaskProperties
    {
        public AutoCompleteType AutoComplete { get; set; }
        public MaskType MaskType { get; set; }
    }
}

namespace DevExpress.XtraEditors.Repository
{
    using DevExpress.XtraEditors.Mask;

    public enum ExportMode { Default }

    /// <summary>An editor's settings; the ones with an effect are passed on to the editor it belongs to.</summary>
    public class RepositoryItem : ISupportInitialize
    {
        private readonly AppearanceObject FAppearance = new AppearanceObject();
        private readonly AppearanceObject FAppearanceDisabled = new AppearanceObject();
        private readonly AppearanceObject FAppearanceFocused = new AppearanceObject();
        private readonly AppearanceObject FAppearanceReadOnly = new AppearanceObject();

        public event EventHandler EditValueChanged;

        public AppearanceObject Appearance { get { return FAppearance; } }
        public AppearanceObject AppearanceDisabled { get { return FAppearanceDisabled; } }
        public AppearanceObject AppearanceFocused { get { return FAppearanceFocused; } }
        public AppearanceObject AppearanceReadOnly { get { return FAppearanceReadOnly; } }
        public AccessibleRole AccessibleRole { get; set; }
        public BorderStyles BorderStyle { get; set; }
        public EditValueChangedFiringMode EditValueChangedFiringMode { get; set; }
        public ExportMode ExportMode { get; set; }

        /// <summary>
        /// This is empty here; in DevExpress, BeginInit and EndInit hold back change notifications
        /// while the designer code sets properties.
        /// </summary>
        public void BeginInit()
        {
        }

        public void EndInit()
        {
        }

        internal void RaiseEditValueChanged(object sender, EventArgs e)
        {
            if (EditValueChanged != null)
            {
                EditValueChanged(sender, e);
            }
        }
    }

    public class RepositoryItemTextEdit : RepositoryItem
    {
        private readonly TextBox FOwner;
        private readonly MaskProperties FMask = new MaskProperties();

        public RepositoryItemTextEdit(TextBox owner)
        {
            FOwner = owner;
        }

        public DefaultBoolean AllowNullInput { get; set; }
        public MaskProperties Mask { get { return FMask; } }

        public CharacterCasing CharacterCasing
        {
            get { return FOwner.CharacterCasing; }
            set { FOwner.CharacterCasing = value; }
        }

        public char PasswordChar
        {
            get { return FOwner.PasswordChar; }
            set { FOwner.PasswordChar = value; }
        }
    }

    public class RepositoryItemComboBox : RepositoryItem
    {
        private readonly ComboBox FOwner;
        private readonly EditorButtonCollection FButtons = new EditorButtonCollection();
        private readonly AppearanceObject FAppearanceDropDown = new AppearanceObject();

        public RepositoryItemComboBox(ComboBox owner)
        {
            FOwner = owner;
        }

        public event ButtonPressedEventHandler ButtonClick;

        public EditorButtonCollection Buttons { get { return FButtons; } }
        public ComboBox.ObjectCollection Items { get { return FOwner.Items; } }
        public AppearanceObject AppearanceDropDown { get { return FAppearanceDropDown; } }
        public DefaultBoolean AllowNullInput { get; set; }
        public HighlightStyle HighlightedItemStyle { get; set; }
        public ResizeMode PopupResizeMode { get; set; }
        public ShowDropDown ShowDropDown { get; set; }
        public TextEditStyles TextEditStyle { get; set; }

        /// <summary>
        /// This value is kept but never passed to the combo box, so typed text is not recased,
        /// unlike RepositoryItemTextEdit above and unlike the DevExpress combo editor, which
        /// applies CharacterCasing to input.
        /// </summary>
        public CharacterCasing CharacterCasing { get; set; }

        internal void RaiseButtonClick(object sender, ButtonPressedEventArgs e)
        {
            if (ButtonClick != null)
            {
                ButtonClick(sender, e);
            }
        }
    }

    public class RepositoryItemCheckEdit : RepositoryItem
    {
        private readonly CheckBox FOwner;

        public RepositoryItemCheckEdit(CheckBox owner)
        {
            FOwner = owner;
        }

        public CheckStyles CheckStyle { get; set; }
        public StyleIndeterminate NullStyle { get; set; }

        public string Caption
        {
            get { return FOwner.Text; }
            set { FOwner.Text = value; }
        }
    }
}
