// Stand-in for Add-in Express's backstage components (AddinExpress.MSO): the File view with its tab, groups, buttons, links, labels and images.
using System.Collections.Generic;
using System.ComponentModel;
using System.Windows.Forms;

namespace AddinExpress.MSO
{
    public delegate void ADXBackstage_EventHandler(object sender, object context);

    public enum ADXBackstageGroupButtonStyle
    {
        bsLarge,
        bsSmall
    }

    /// <summary>The File view; OnShow is raised each time it opens.</summary>
    public class ADXBackstageView : ADXRibbonCustomControl
    {
        public ADXBackstageView(IContainer container) : base(container) { }

        public event ADXBackstage_EventHandler OnShow;

        /// <summary>The view's tabs.</summary>
        public List<ADXRibbonCustomControl> Controls { get; } = new List<ADXRibbonCustomControl>();

        internal void RaiseShow(object context)
        {
            if (OnShow != null) OnShow(this, context);
        }
    }

    public class ADXBackstageTab : ADXRibbonCustomControl
    {
        public ADXBackstageTab(IContainer container) : base(container) { }

        public string Title { get; set; }

        public List<ADXRibbonCustomControl> FirstColumn { get; } = new List<ADXRibbonCustomControl>();

        public List<ADXRibbonCustomControl> SecondColumn { get; } = new List<ADXRibbonCustomControl>();
    }

    public class ADXBackstageGroup : ADXRibbonCustomControl
    {
        public ADXBackstageGroup(IContainer container) : base(container) { }

        public List<ADXRibbonCustomControl> PrimaryItem { get; } = new List<ADXRibbonCustomControl>();

        public List<ADXRibbonCustomControl> TopItems { get; } = new List<ADXRibbonCustomControl>();

        public List<ADXRibbonCustomControl> BottomItems { get; } = new List<ADXRibbonCustomControl>();
    }

    /// <summary>A backstage item a person clicks.</summary>
    public abstract class ADXBackstageClickControl : ADXRibbonCustomControl
    {
        protected ADXBackstageClickControl(IContainer container) : base(container) { }

        public event ADXRibbonOnClick_EventHandler OnClick;

        /// <summary>Clicks the item as a person would; a hidden or disabled one does nothing.</summary>
        public void PerformClick()
        {
            if (!Visible || !Enabled) return;
            if (OnClick != null) OnClick(this, this);
        }
    }

    public class ADXBackstageGroupButton : ADXBackstageClickControl
    {
        public ADXBackstageGroupButton(IContainer container) : base(container) { }

        /// <summary>
        /// Style is kept but not used: ADXHost draws every backstage button at the same size, while
        /// Office draws a large group button bigger than a small one.
        /// </summary>
        public ADXBackstageGroupButtonStyle Style { get; set; }
    }

    public class ADXBackstageRegularButton : ADXBackstageClickControl
    {
        public ADXBackstageRegularButton(IContainer container) : base(container) { }
    }

    /// <summary>
    /// ADXHost shows a hyperlink as an ordinary button, while Office shows it as link text.
    /// </summary>
    public class ADXBackstageHyperlink : ADXBackstageClickControl
    {
        public ADXBackstageHyperlink(IContainer container) : base(container) { }
    }

    public class ADXBackstageLabelControl : ADXRibbonCustomControl
    {
        public ADXBackstageLabelControl(IContainer container) : base(container) { }
    }

    public class ADXBackstageImageControl : ADXRibbonCustomControl
    {
        public ADXBackstageImageControl(IContainer container) : base(container) { }

        public int Image { get; set; }

        public ImageList ImageList { get; set; }
    }
}
