// Stand-in for DevExpress.XtraLayout (commercial, not served): a container that places its controls by the designer's layout items.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using DevExpress.LookAndFeel;
using DevExpress.Utils;
using DevExpress.Utils.Controls;
using DevExpress.XtraEditors;
using DevExpress.XtraLayout.Utils;

namespace DevExpress.XtraLayout.Utils
{
    public enum LayoutType { Vertical }
    public enum LayoutVisibility { Always }
}

namespace DevExpress.XtraLayout
{
    public enum ItemDragDropMode { Default }
    public enum MoveFocusDirection { AcrossThenDown }
    public enum SizeConstraintsType { Default }
    public enum TextAlignMode { AlignInLayoutControl }
    public enum TextAlignModeGroup { UseParentOptions }
    public enum TextAlignModeItem { UseParentOptions }

    public class LayoutAppearanceCollection
    {
        private readonly AppearanceObject FControl = new AppearanceObject();
        private readonly AppearanceObject FControlDisabled = new AppearanceObject();
        private readonly AppearanceObject FControlDropDown = new AppearanceObject();
        private readonly AppearanceObject FControlDropDownHeader = new AppearanceObject();
        private readonly AppearanceObject FControlFocused = new AppearanceObject();
        private readonly AppearanceObject FControlReadOnly = new AppearanceObject();

        public AppearanceObject Control { get { return FControl; } }
        public AppearanceObject ControlDisabled { get { return FControlDisabled; } }
        public AppearanceObject ControlDropDown { get { return FControlDropDown; } }
        public AppearanceObject ControlDropDownHeader { get { return FControlDropDownHeader; } }
        public AppearanceObject ControlFocused { get { return FControlFocused; } }
        public AppearanceObject ControlReadOnly { get { return FControlReadOnly; } }
    }

    public class TabPageAppearance
    {
        private readonly AppearanceObject FHeader = new AppearanceObject();
        private readonly AppearanceObject FHeaderActive = new AppearanceObject();
        private readonly AppearanceObject FHeaderDisabled = new AppearanceObject();
        private readonly AppearanceObject FHeaderHotTracked = new AppearanceObject();
        private readonly AppearanceObject FPageClient = new AppearanceObject();

        public AppearanceObject Header { get { return FHeader; } }
        public AppearanceObject HeaderActive { get { return FHeaderActive; } }
        public AppearanceObject HeaderDisabled { get { return FHeaderDisabled; } }
        public AppearanceObject HeaderHotTracked { get { return FHeaderHotTracked; } }
        public AppearanceObject PageClient { get { return FPageClient; } }
    }

    public class LayoutOptionsFocus
    {
        public MoveFocusDirection MoveFocusDirection { get; set; }
    }

    public class LayoutOptionsItemText
    {
        public TextAlignMode TextAlignMode { get; set; }
    }

    public class LayoutGroupOptionsItemText
    {
        public TextAlignModeGroup TextAlignMode { get; set; }
    }

    public class LayoutOptionsView
    {
        public DefaultBoolean IsReadOnly { get; set; }
    }

    public class LayoutOptionsCustomization
    {
        public ItemDragDropMode AllowDrag { get; set; }
        public ItemDragDropMode AllowDrop { get; set; }
    }

    public class LayoutOptionsToolTip
    {
        public ToolTipIconType IconToolTipIconType { get; set; }
        public ToolTipIconType ToolTipIconType { get; set; }
    }

    public class BaseLayoutItem : ISupportInitialize
    {
        private readonly AppearanceObject FAppearanceItemCaption = new AppearanceObject();
        private readonly LayoutOptionsCustomization FOptionsCustomization = new LayoutOptionsCustomization();
        private readonly LayoutOptionsToolTip FOptionsToolTip = new LayoutOptionsToolTip();

        public BaseLayoutItem()
        {
            TextVisible = true;
        }

        public string Name { get; set; }
        public string Text { get; set; }
        public Point Location { get; set; }
        public Size Size { get; set; }
        public bool TextVisible { get; set; }
        public Locations TextLocation { get; set; }
        public LayoutVisibility Visibility { get; set; }
        public AppearanceObject AppearanceItemCaption { get { return FAppearanceItemCaption; } }
        public LayoutOptionsCustomization OptionsCustomization { get { return FOptionsCustomization; } }
        public LayoutOptionsToolTip OptionsToolTip { get { return FOptionsToolTip; } }

        public void BeginInit()
        {
        }

        public void EndInit()
        {
        }
    }

    /// <summary>One cell of the layout: its caption (TextSize wide) and then its control.</summary>
    public class LayoutControlItem : BaseLayoutItem
    {
        public LayoutControlItem()
        {
            TextToControlDistance = 5;
        }

        public Control Control { get; set; }
        public ContentAlignment ControlAlignment { get; set; }
        public ContentAlignment ImageAlignment { get; set; }
        public SizeConstraintsType SizeConstraintsType { get; set; }
        public TextAlignModeItem TextAlignMode { get; set; }
        public Size TextSize { get; set; }
        public int TextToControlDistance { get; set; }
    }

    public class LayoutControlGroup : BaseLayoutItem
    {
        private readonly List<BaseLayoutItem> FItems = new List<BaseLayoutItem>();
        private readonly AppearanceObject FAppearanceGroup = new AppearanceObject();
        private readonly TabPageAppearance FAppearanceTabPage = new TabPageAppearance();
        private readonly LayoutGroupOptionsItemText FOptionsItemText = new LayoutGroupOptionsItemText();

        public List<BaseLayoutItem> Items { get { return FItems; } }
        public AppearanceObject AppearanceGroup { get { return FAppearanceGroup; } }
        public TabPageAppearance AppearanceTabPage { get { return FAppearanceTabPage; } }
        public LayoutGroupOptionsItemText OptionsItemText { get { return FOptionsItemText; } }
        public ImageLayout BackgroundImageLayout { get; set; }
        public GroupElementLocation CaptionImageLocation { get; set; }
        public ContentAlignment ContentImageAlignment { get; set; }
        public LayoutType DefaultLayoutType { get; set; }
        public DefaultBoolean EnableIndentsWithoutBorders { get; set; }
        public GroupElementLocation ExpandButtonLocation { get; set; }
        public ExpandButtonMode ExpandButtonMode { get; set; }
    }

    /// <summary>Places each item's control inside the item's bounds (the root group's items, centred in the root
    /// group), draws the item captions before them, and sets the tab order across then down.</summary>
    public class LayoutControl : Control, ISupportInitialize, IStyleController
    {
        private const int ItemPadding = 2;
        private readonly LayoutAppearanceCollection FAppearance = new LayoutAppearanceCollection();
        private readonly UserLookAndFeel FLookAndFeel = new UserLookAndFeel();
        private readonly LayoutOptionsFocus FOptionsFocus = new LayoutOptionsFocus();
        private readonly LayoutOptionsItemText FOptionsItemText = new LayoutOptionsItemText();
        private readonly LayoutOptionsView FOptionsView = new LayoutOptionsView();

        public LayoutControl()
        {
            SetStyle(ControlStyles.ResizeRedraw | ControlStyles.OptimizedDoubleBuffer, true);
        }

        public LayoutControlGroup Root { get; set; }
        public LayoutAppearanceCollection Appearance { get { return FAppearance; } }
        public UserLookAndFeel LookAndFeel { get { return FLookAndFeel; } }
        public LayoutOptionsFocus OptionsFocus { get { return FOptionsFocus; } }
        public LayoutOptionsItemText OptionsItemText { get { return FOptionsItemText; } }
        public LayoutOptionsView OptionsView { get { return FOptionsView; } }

        public void BeginInit()
        {
        }

        public void EndInit()
        {
            // Tab order is always across then down by item location, whatever OptionsFocus says; a
            // DevExpress LayoutControl follows OptionsFocus.MoveFocusDirection, which can also be
            // down then across.
            int tabIndex = 0;
            foreach (LayoutControlItem item in ControlItems().OrderBy(i => i.Location.Y).ThenBy(i => i.Location.X))
            {
                item.Control.TabIndex = tabIndex++;
            }
            PerformLayout();
        }

        private IEnumerable<LayoutControlItem> ControlItems()
        {
            if (Root == null)
            {
                return Enumerable.Empty<LayoutControlItem>();
            }
            // Only the root group's direct control items are placed here, so items in nested
            // groups are left where they are, while DevExpress lays out the whole item tree.
            return Root.Items.OfType<LayoutControlItem>().Where(i => i.Control != null);
        }

        private Rectangle ItemBounds(BaseLayoutItem item)
        {
            int right = Root.Items.Max(i => i.Location.X + i.Size.Width);
            int bottom = Root.Items.Max(i => i.Location.Y + i.Size.Height);
            // Items keep the designer's sizes, and the block of them is only shifted to the
            // centre. For example, with a root 400 wide and items reaching x=300, everything moves
            // right by (400-300)/2 = 50, and a block wider than the root is not shifted at all.
            // DevExpress instead resizes the items to fill the control.
            Point origin = new Point(Root.Location.X + Math.Max(0, (Root.Size.Width - right) / 2),
                Root.Location.Y + Math.Max(0, (Root.Size.Height - bottom) / 2));
            return new Rectangle(origin.X + item.Location.X, origin.Y + item.Location.Y, item.Size.Width, item.Size.Height);
        }

        private static int TextWidth(LayoutControlItem item)
        {
            return item.TextVisible ? item.TextSize.Width + item.TextToControlDistance : 0;
        }

        protected override void OnLayout(LayoutEventArgs levent)
        {
            base.OnLayout(levent);
            foreach (LayoutControlItem item in ControlItems())
            {
                Rectangle bounds = ItemBounds(item);
                int left = bounds.X + ItemPadding + TextWidth(item);
                item.Control.SetBounds(left, bounds.Y, bounds.Right - ItemPadding - left, Math.Min(item.Control.Height, bounds.Height));
            }
            Invalidate();
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            foreach (LayoutControlItem item in ControlItems().Where(i => i.TextVisible && !string.IsNullOrEmpty(i.Text)))
            {
                Rectangle bounds = ItemBounds(item);
                // Captions are always drawn to the left of the control in the layout's own Font,
                // ignoring TextLocation and AppearanceItemCaption; DevExpress honours both.
                Rectangle text = new Rectangle(bounds.X + ItemPadding, item.Control.Top, item.TextSize.Width, item.Control.Height);
                TextRenderer.DrawText(e.Graphics, item.Text, Font, text, ForeColor,
                    TextFormatFlags.Left | TextFormatFlags.VerticalCenter | TextFormatFlags.EndEllipsis);
            }
        }
    }
}
