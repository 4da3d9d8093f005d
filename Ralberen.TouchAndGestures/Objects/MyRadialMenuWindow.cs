using DevExpress.XtraBars.Ribbon;

namespace Ralberen.TouchAndGestures.Objects
{
    /// <summary>
    /// The window that MyRadialMenu opens its popups in.
    /// </summary>
    internal class MyRadialMenuWindow : RadialMenuWindow
    {
        public MyRadialMenuWindow(RadialMenu menu) : base(menu)
        {
        }
    }
}
