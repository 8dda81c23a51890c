// Stand-in for DevExpress.Utils / DevExpress.LookAndFeel (commercial, not served): plain holders of what the designer sets.
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;

namespace DevExpress.Utils
{
    /// <summary>
    /// Each enum here keeps only the members the designer code uses; in DevExpress, HorzAlignment
    /// for one also has Near, Center and Far.
    /// </summary>
    public enum HorzAlignment { Default }
    public enum VertAlignment { Default }
    public enum HKeyPrefix { Default }
    public enum Trimming { Default }
    public enum WordWrap { Default }
    public enum DefaultBoolean { Default }
    public enum GroupElementLocation { Default }
    public enum Locations { Left, Right }
    public enum ToolTipIconType { None, WindLogo }

    public class TextOptions
    {
        public HorzAlignment HAlignment { get; set; }
        public VertAlignment VAlignment { get; set; }
        public HKeyPrefix HotkeyPrefix { get; set; }
        public Trimming Trimming { get; set; }
        public WordWrap WordWrap { get; set; }
    }

    public class AppearanceOptions
    {
        public bool UseFont { get; set; }
    }

    public class AppearanceObject
    {
        private readonly TextOptions FTextOptions = new TextOptions();
        private readonly AppearanceOptions FOptions = new AppearanceOptions();

        public TextOptions TextOptions { get { return FTextOptions; } }
        public AppearanceOptions Options { get { return FOptions; } }
        public LinearGradientMode GradientMode { get; set; }
        public Font Font { get; set; }
        public ContentAlignment ImageAlign { get; set; }
    }

    public class SerializableAppearanceObject : AppearanceObject
    {
    }

    public class KeyShortcut
    {
        public KeyShortcut(Keys key)
        {
            Key = key;
        }

        public Keys Key { get; private set; }
    }
}

namespace DevExpress.Utils.Controls
{
    public enum ExpandButtonMode { Normal }
}

namespace DevExpress.LookAndFeel
{
    public enum LookAndFeelStyle { Skin }

    public class UserLookAndFeel
    {
        public LookAndFeelStyle Style { get; set; }
    }
}
