/*
 * Copies each value of the add-in's shared RegistrySettings object into a control when the form is
 * built; the OK handler copies them back and then calls SaveSettings, and cancelling writes
 * nothing back. Opacity is stored as a fraction but shown as a percent. The layout-reset box is
 * read from and written to the add-in module itself, not the settings object.
 */
using System;
using System.Windows.Forms;
using Ralberen.TouchAndGestures.Objects;

namespace Ralberen.TouchAndGestures.Dialogs
{
    /// <summary>
    /// Shows the user settings kept in the registry and saves them when the dialog closes with OK.
    /// </summary>
    public partial class Settings : Form
    {
        public Settings()
        {
            InitializeComponent();
            RegistrySettings settings = AddinModule.CurrentInstance.UserSettings;
            this.chkShowDeleteConfirmation.Checked = settings.ShowDeleteConfirmation;
            // The list is filled from the current Outlook session's categories. The box keeps the
            // default DropDown style, so a name missing from the list can still be typed, and it
            // is saved as typed.
            foreach (Microsoft.Office.Interop.Outlook.Category category in AddinModule.CurrentInstance.OutlookAppObj.Session.Categories)
            {
                this.cboQuickCategory.Items.Add(category.Name);
            }
            this.cboQuickCategory.Text = settings.QuickCategory;
            this.txtQuickFlagText.Text = settings.QuickFlagRequestText;
            // The list holds the intervals in the order of RegistrySettings.QuickFlagInterval.
            this.cboQuickFlagType.SelectedIndex = (int)settings.QuickFlagType;
            this.chkQuickFlagReminder.Checked = settings.QuickFlagSetReminder;
            // A stored 0.85 shows as 85. The box accepts 10 to 100: its designer minimum and the
            // NumericUpDown default maximum. A stored value outside that range throws
            // ArgumentOutOfRangeException here.
            this.numOpacity.Value = (decimal)(settings.TouchFormOpacity * 100);
            this.chkAllowResizing.Checked = settings.AllowTouchFormResizing;
            this.chkResetTouchBarLayout.Checked = AddinModule.CurrentInstance.ResetTouchBarLayout;
        }

        /// <summary>
        /// The OK button's DialogResult closes a modal dialog after this handler has run.
        /// </summary>
        private void cmdOK_Click(object sender, EventArgs e)
        {
            RegistrySettings settings = AddinModule.CurrentInstance.UserSettings;
            settings.ShowDeleteConfirmation = this.chkShowDeleteConfirmation.Checked;
            settings.QuickCategory = this.cboQuickCategory.Text;
            settings.QuickFlagRequestText = this.txtQuickFlagText.Text;
            settings.QuickFlagType = (RegistrySettings.QuickFlagInterval)this.cboQuickFlagType.SelectedIndex;
            settings.QuickFlagSetReminder = this.chkQuickFlagReminder.Checked;
            // 85 is saved as 0.85.
            settings.TouchFormOpacity = (double)this.numOpacity.Value / 100;
            settings.AllowTouchFormResizing = this.chkAllowResizing.Checked;
            settings.SaveSettings();
            // TouchBall_Load resets the bar layout once and clears the request.
            AddinModule.CurrentInstance.ResetTouchBarLayout = this.chkResetTouchBarLayout.Checked;
        }
    }
}
