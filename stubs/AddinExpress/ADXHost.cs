// Stand-in for the part of Add-in Express that Office runs (AddinExpress.MSO): loads a module into the Outlook stand-in and shows its ribbon and backstage.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using AddinExpress.OL;
using Microsoft.Office.Core;
using Microsoft.Office.Interop.Outlook;

namespace AddinExpress.MSO
{
    /// <summary>
    /// Plays the host's part: Load connects a module to an Outlook stand-in and puts its ribbon
    /// into the explorer window (a "File" button, then one box per group with a button per
    /// control; each WinForms control's Name is the component's Id and its Tag the component).
    /// </summary>
    public static class ADXHost
    {
        public const string ExplorerRibbonId = "Microsoft.Outlook.Explorer";

        /// <summary>Lists the module among the host's add-ins, raises AddinInitialize, OnRibbonBeforeCreate and AddinStartupComplete, and forwards the explorer's events.</summary>
        public static void Load(ADXAddinModule module, Microsoft.Office.Interop.Outlook.Application outlook)
        {
            module.HostApplication = outlook;
            outlook.COMAddIns.Add(new COMAddIn(module.GetProgID(), module.Description) { Connect = true, Object = module });
            module.RaiseAddinInitialize();
            // Only the explorer ribbon is created, once at load; Outlook instead asks an add-in
            // for ribbon XML for each kind of window it opens, such as mail inspectors, passing
            // that window's own ribbon ID.
            module.RaiseRibbonBeforeCreate(ExplorerRibbonId);
            var explorer = outlook.ActiveExplorer();
            foreach (var events in Components<ADXOutlookAppEvents>(module)) events.Attach(explorer);
            ShowRibbon(module, explorer);
            module.RaiseAddinStartupComplete();
        }

        /// <summary>Raises AddinBeginShutdown, stops the explorer's events and takes the module's controls out of the window.</summary>
        public static void Unload(ADXAddinModule module)
        {
            module.RaiseAddinBeginShutdown();
            foreach (var events in Components<ADXOutlookAppEvents>(module)) events.Detach();
            module.UninstallControls();
            var outlook = (Microsoft.Office.Interop.Outlook.Application)module.HostApplication;
            foreach (COMAddIn addIn in outlook.COMAddIns)
            {
                if (addIn.Object == module)
                {
                    addIn.Connect = false;
                    addIn.Object = null;
                }
            }
            module.HostApplication = null;
        }

        /// <summary>Opens the File view ("adxBackstage"): raises each backstage view's OnShow, then lists its tabs, groups and items.</summary>
        public static Form ShowBackstage(ADXAddinModule module)
        {
            if (module.Backstage != null) module.Backstage.Close();
            var explorer = ((Microsoft.Office.Interop.Outlook.Application)module.HostApplication).ActiveExplorer();
            var form = new Form { Name = "adxBackstage", Text = "File", Size = new Size(600, 500) };
            var panel = new FlowLayoutPanel { Dock = DockStyle.Fill, FlowDirection = FlowDirection.TopDown, WrapContents = false, AutoScroll = true };
            form.Controls.Add(panel);
            foreach (var view in Components<ADXBackstageView>(module).Where(ForExplorer))
            {
                view.RaiseShow(explorer);
                foreach (var tab in view.Controls.OfType<ADXBackstageTab>())
                {
                    panel.Controls.Add(Bind(tab, new Label { AutoSize = true, Font = new Font(form.Font, FontStyle.Bold) }, explorer, null));
                    // Both columns go into one top-to-bottom list, where Office shows a backstage
                    // tab's first and second columns side by side.
                    foreach (var group in tab.FirstColumn.Concat(tab.SecondColumn).OfType<ADXBackstageGroup>())
                    {
                        panel.Controls.Add(Bind(group, new Label { AutoSize = true, Font = new Font(form.Font, FontStyle.Underline) }, explorer, null));
                        foreach (var item in group.PrimaryItem.Concat(group.TopItems).Concat(group.BottomItems))
                        {
                            panel.Controls.Add(BackstageItem(item, explorer));
                        }
                    }
                }
            }
            module.Backstage = form;
            form.FormClosed += (s, e) => { if (module.Backstage == form) module.Backstage = null; };
            form.Show();
            return form;
        }

        /// <summary>
        /// The ribbon here is WinForms panels added to the explorer window, whereas in Office the
        /// add-in only supplies ribbon XML and callbacks and Office draws the ribbon itself; custom
        /// tabs get no tab of their own here, and their groups all sit in one row after the File
        /// button.
        /// </summary>
        private static void ShowRibbon(ADXAddinModule module, Explorer explorer)
        {
            var ribbon = new FlowLayoutPanel { Name = "adxRibbon", Dock = DockStyle.Top, AutoSize = true };
            var file = new Button { Name = "adxFile", Text = "File", AutoSize = true };
            file.Click += (s, e) => ShowBackstage(module);
            ribbon.Controls.Add(file);
            foreach (var tab in Components<ADXRibbonTab>(module).Where(ForExplorer))
            {
                tab.Context = explorer;
                foreach (var group in tab.Controls.OfType<ADXRibbonGroup>())
                {
                    var box = new FlowLayoutPanel { AutoSize = true, BorderStyle = BorderStyle.FixedSingle };
                    box.Controls.Add(Bind(group, new Label { Name = group.Id + "Caption", AutoSize = true }, explorer, null));
                    foreach (var control in group.Controls)
                    {
                        var button = control as ADXRibbonButton;
                        var launcher = control as ADXRibbonDialogBoxLauncher;
                        Action click = button != null ? (Action)button.PerformClick : launcher != null ? launcher.PerformClick : (Action)null;
                        box.Controls.Add(Bind(control, new Button { AutoSize = true }, explorer, click));
                    }
                    ribbon.Controls.Add(Bind(group, box, explorer, null));
                }
            }
            explorer.Window.Controls.Add(ribbon);
            module.Ribbon = ribbon;
        }

        private static Control BackstageItem(ADXRibbonCustomControl item, Explorer explorer)
        {
            var clickable = item as ADXBackstageClickControl;
            if (clickable != null) return Bind(item, new Button { AutoSize = true }, explorer, clickable.PerformClick);
            var image = item as ADXBackstageImageControl;
            if (image == null) return Bind(item, new Label { AutoSize = true }, explorer, null);
            var picture = new PictureBox { SizeMode = PictureBoxSizeMode.AutoSize };
            if (image.ImageList != null && image.Image >= 0 && image.Image < image.ImageList.Images.Count) picture.Image = image.ImageList.Images[image.Image];
            return Bind(item, picture, explorer, null);
        }

        /// <summary>Shows the component's caption, visibility, enabled and pressed state on the control, now and whenever they change.</summary>
        private static Control Bind(ADXRibbonCustomControl component, Control control, Explorer explorer, Action click)
        {
            component.Context = explorer;
            if (string.IsNullOrEmpty(control.Name)) control.Name = component.Id;
            control.Tag = component;
            EventHandler apply = null;
            apply = (s, e) =>
            {
                if (control.IsDisposed)
                {
                    component.Changed -= apply;
                    return;
                }
                control.Text = component.Caption ?? (control is Button ? "..." : "");
                control.Visible = component.Visible;
                control.Enabled = component.Enabled;
                var button = component as ADXRibbonButton;
                if (button != null && button.ToggleButton)
                {
                    control.BackColor = button.Pressed ? SystemColors.Highlight : SystemColors.Control;
                    control.ForeColor = button.Pressed ? SystemColors.HighlightText : SystemColors.ControlText;
                }
            };
            apply(null, EventArgs.Empty);
            component.Changed += apply;
            if (click != null) control.Click += (s, e) => click();
            return control;
        }

        private static bool ForExplorer(ADXRibbonCustomControl component)
        {
            return (component.Ribbons & ADXRibbons.olRibbonExplorer) != 0;
        }

        private static List<T> Components<T>(ADXAddinModule module)
        {
            return module.GetContainer().Components.OfType<T>().ToList();
        }
    }
}
