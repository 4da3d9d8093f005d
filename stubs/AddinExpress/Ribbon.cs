// Stand-in for Add-in Express's ribbon components (AddinExpress.MSO): tabs, groups, buttons and the dialog box launcher.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace AddinExpress.MSO
{
    public delegate void ADXRibbonOnAction_EventHandler(object sender, IRibbonControl control, bool pressed);
    public delegate void ADXRibbonOnClick_EventHandler(object sender, IRibbonControl control);

    /// <summary>What a click handler learns of the control: its Id and the window it was clicked in.</summary>
    public interface IRibbonControl
    {
        string Id { get; }
        object Context { get; }
    }

    [Flags]
    public enum ADXRibbons
    {
        olRibbonExplorer = 1
    }

    public enum ADXRibbonXControlSize
    {
        xcsRegular,
        xcsLarge
    }

    /// <summary>What every ribbon and backstage component has; a change of a shown property redraws it in the host.</summary>
    public abstract class ADXRibbonCustomControl : Component, IRibbonControl
    {
        private string caption;
        private bool visible = true;
        private bool enabled = true;

        protected ADXRibbonCustomControl(IContainer container)
        {
            container.Add(this);
        }

        /// <summary>Raised when a property the host shows changes.</summary>
        public event EventHandler Changed;

        public string Id { get; set; }

        public ADXRibbons Ribbons { get; set; }

        public string ScreenTip { get; set; }

        public Color ImageTransparentColor { get; set; }

        public string Caption
        {
            get { return caption; }
            set { caption = value; Invalidate(); }
        }

        public bool Visible
        {
            get { return visible; }
            set { visible = value; Invalidate(); }
        }

        public bool Enabled
        {
            get { return enabled; }
            set { enabled = value; Invalidate(); }
        }

        /// <summary>The host window the control is shown in (the explorer), set by ADXHost.</summary>
        public object Context { get; internal set; }

        /// <summary>Asks the host to redraw the control.</summary>
        public void Invalidate()
        {
            if (Changed != null) Changed(this, EventArgs.Empty);
        }
    }

    public class ADXRibbonTab : ADXRibbonCustomControl
    {
        public ADXRibbonTab(IContainer container) : base(container) { }

        /// <summary>The tab's groups.</summary>
        public List<ADXRibbonCustomControl> Controls { get; } = new List<ADXRibbonCustomControl>();

        /// <summary>A built-in tab the groups go into, e.g. "TabMail".</summary>
        public string IdMso { get; set; }

        public bool Shared { get; set; }
    }

    public class ADXRibbonGroup : ADXRibbonCustomControl
    {
        public ADXRibbonGroup(IContainer container) : base(container) { }

        /// <summary>The group's buttons and its dialog box launcher.</summary>
        public List<ADXRibbonCustomControl> Controls { get; } = new List<ADXRibbonCustomControl>();

        public string InsertAfterIdMso { get; set; }

        public bool Shared { get; set; }
    }

    public class ADXRibbonButton : ADXRibbonCustomControl
    {
        private bool pressed;

        public ADXRibbonButton(IContainer container) : base(container) { }

        public event ADXRibbonOnAction_EventHandler OnClick;

        public int Image { get; set; }

        public ImageList ImageList { get; set; }

        public ADXRibbonXControlSize Size { get; set; }

        public bool ToggleButton { get; set; }

        public bool Pressed
        {
            get { return pressed; }
            set { pressed = value; Invalidate(); }
        }

        /// <summary>Clicks the button as a person would: a toggle button changes Pressed first; a hidden or disabled one does nothing.</summary>
        public void PerformClick()
        {
            if (!Visible || !Enabled) return;
            if (ToggleButton) Pressed = !Pressed;
            if (OnClick != null) OnClick(this, this, Pressed);
        }
    }

    public class ADXRibbonDialogBoxLauncher : ADXRibbonCustomControl
    {
        public ADXRibbonDialogBoxLauncher(IContainer container) : base(container) { }

        public event ADXRibbonOnAction_EventHandler OnAction;

        public void PerformClick()
        {
            if (!Visible || !Enabled) return;
            if (OnAction != null) OnAction(this, this, false);
        }
    }
}
