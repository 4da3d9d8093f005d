/*
 * A DevExpress radial menu that draws in its own MyRadialMenuWindow, set nearly opaque. The three
 * ShowPopup overrides only forward to the base class, so showing the menu works as it does in
 * RadialMenu.
 */
using System.Windows.Forms;
using DevExpress.XtraBars.Ribbon;
using System.Drawing;
using DevExpress.XtraBars;

namespace Ralberen.TouchAndGestures.Objects
{
    internal class MyRadialMenu : RadialMenu
    {
        public MyRadialMenu()
        {
        }

        protected override RadialMenuWindow CreateLayeredWindow()
        {
            var window = new MyRadialMenuWindow(this);
            // Alpha runs up to 255, so 250 leaves the window slightly translucent.
            window.Alpha = 250;
            return window;
        }

        public override void ShowPopup(DevExpress.XtraBars.BarManager manager, Point p)
        {
            base.ShowPopup(manager, p);
        }

        public override void ShowPopup(DevExpress.XtraBars.BarManager manager, Point p, DevExpress.XtraBars.PopupMenuBase parentPopup)
        {

            base.ShowPopup(manager, p, parentPopup);
        }

        public override void ShowPopup(Point point)
        {
            base.ShowPopup(point);
        }
    }
}
