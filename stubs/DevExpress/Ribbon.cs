// Stand-in for DevExpress: DevExpress.XtraBars.Ribbon RibbonControl (an item holder) and RadialMenu, shown as an ordinary popup menu.
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using DevExpress.Utils;

namespace DevExpress.XtraBars.Ribbon
{
    public enum RibbonControlStyle
    {
        Default,
        MacOffice
    }

    public enum RibbonItemStyles
    {
        Default,
        Large
    }

    /// <summary>
    /// Holds items and their image lists for the menus that name it; it draws nothing of its own.
    /// </summary>
    public class RibbonControl : Control, ISupportInitialize, IBarItemsOwner
    {
        public RibbonControl()
        {
            Items = new ItemList<BarItem>(item => item.Owner = this);
        }

        public BarItem ExpandCollapseItem { get; } = new BarButtonItem();

        public ImageList Images { get; set; }

        public ItemList<BarItem> Items { get; }

        public ImageList LargeImages { get; set; }

        public int MaxItemId { get; set; }

        public RibbonControlStyle RibbonStyle { get; set; }

        void ISupportInitialize.BeginInit()
        {
        }

        void ISupportInitialize.EndInit()
        {
            foreach (var item in Items.OfType<BarSubItem>())
                item.LoadLinks();
        }
    }

    /// <summary>
    /// A round menu in the original; here its links pop up as a menu at the given point, in the window that
    /// CreateLayeredWindow makes. Expand shows it again if it was closed, Collapse closes it.
    /// </summary>
    public class RadialMenu : PopupMenuBase, ISupportInitialize
    {
        public Color BorderColor { get; set; }

        public Image Glyph { get; set; }

        public Color MenuColor { get; set; }

        public int MenuRadius { get; set; }

        public Color SubMenuHoverColor { get; set; }

        public void Collapse(bool immediate)
        {
            HidePopup();
        }

        public void Expand()
        {
            ShowAgain();
        }

        protected virtual RadialMenuWindow CreateLayeredWindow()
        {
            return new RadialMenuWindow(this);
        }

        internal override ContextMenuStrip CreateWindow()
        {
            return CreateLayeredWindow();
        }

        void ISupportInitialize.BeginInit()
        {
        }

        void ISupportInitialize.EndInit()
        {
        }
    }

    /// <summary>
    /// The window a radial menu shows in; Alpha (0-255) sets its opacity.
    /// </summary>
    public class RadialMenuWindow : ContextMenuStrip
    {
        private byte alpha = 255;

        public RadialMenuWindow(RadialMenu menu)
        {
        }

        public byte Alpha
        {
            get { return alpha; }
            set { alpha = value; Opacity = value / 255.0; }
        }
    }
}
