namespace Ralberen.TouchAndGestures.Dialogs
{
    partial class Settings
    {
        private System.ComponentModel.IContainer components = null;
        private System.Windows.Forms.CheckBox chkShowDeleteConfirmation;
        private System.Windows.Forms.Label lblQuickCategory;
        private System.Windows.Forms.ComboBox cboQuickCategory;
        private System.Windows.Forms.Label lblQuickFlagText;
        private System.Windows.Forms.TextBox txtQuickFlagText;
        private System.Windows.Forms.Label lblQuickFlagType;
        private System.Windows.Forms.ComboBox cboQuickFlagType;
        private System.Windows.Forms.CheckBox chkQuickFlagReminder;
        private System.Windows.Forms.Label lblOpacity;
        private System.Windows.Forms.NumericUpDown numOpacity;
        private System.Windows.Forms.CheckBox chkAllowResizing;
        private System.Windows.Forms.CheckBox chkResetTouchBarLayout;
        private System.Windows.Forms.Button cmdOK;
        private System.Windows.Forms.Button cmdCancel;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            this.chkShowDeleteConfirmation = new System.Windows.Forms.CheckBox();
            this.lblQuickCategory = new System.Windows.Forms.Label();
            this.cboQuickCategory = new System.Windows.Forms.ComboBox();
            this.lblQuickFlagText = new System.Windows.Forms.Label();
            this.txtQuickFlagText = new System.Windows.Forms.TextBox();
            this.lblQuickFlagType = new System.Windows.Forms.Label();
            this.cboQuickFlagType = new System.Windows.Forms.ComboBox();
            this.chkQuickFlagReminder = new System.Windows.Forms.CheckBox();
            this.lblOpacity = new System.Windows.Forms.Label();
            this.numOpacity = new System.Windows.Forms.NumericUpDown();
            this.chkAllowResizing = new System.Windows.Forms.CheckBox();
            this.chkResetTouchBarLayout = new System.Windows.Forms.CheckBox();
            this.cmdOK = new System.Windows.Forms.Button();
            this.cmdCancel = new System.Windows.Forms.Button();
            ((System.ComponentModel.ISupportInitialize)(this.numOpacity)).BeginInit();
            this.SuspendLayout();
            // 
            // chkShowDeleteConfirmation
            // 
            this.chkShowDeleteConfirmation.Location = new System.Drawing.Point(12, 12);
            this.chkShowDeleteConfirmation.Name = "chkShowDeleteConfirmation";
            this.chkShowDeleteConfirmation.Size = new System.Drawing.Size(270, 23);
            this.chkShowDeleteConfirmation.Text = "Confirm before deleting a message";
            // 
            // lblQuickCategory
            // 
            this.lblQuickCategory.Location = new System.Drawing.Point(12, 41);
            this.lblQuickCategory.Name = "lblQuickCategory";
            this.lblQuickCategory.Size = new System.Drawing.Size(270, 17);
            this.lblQuickCategory.Text = "Quick category:";
            // 
            // cboQuickCategory
            // 
            this.cboQuickCategory.Location = new System.Drawing.Point(12, 61);
            this.cboQuickCategory.Name = "cboQuickCategory";
            this.cboQuickCategory.Size = new System.Drawing.Size(270, 23);
            // 
            // lblQuickFlagText
            // 
            this.lblQuickFlagText.Location = new System.Drawing.Point(12, 90);
            this.lblQuickFlagText.Name = "lblQuickFlagText";
            this.lblQuickFlagText.Size = new System.Drawing.Size(270, 17);
            this.lblQuickFlagText.Text = "Quick flag text:";
            // 
            // txtQuickFlagText
            // 
            this.txtQuickFlagText.Location = new System.Drawing.Point(12, 110);
            this.txtQuickFlagText.Name = "txtQuickFlagText";
            this.txtQuickFlagText.Size = new System.Drawing.Size(270, 23);
            // 
            // lblQuickFlagType
            // 
            this.lblQuickFlagType.Location = new System.Drawing.Point(12, 139);
            this.lblQuickFlagType.Name = "lblQuickFlagType";
            this.lblQuickFlagType.Size = new System.Drawing.Size(270, 17);
            this.lblQuickFlagType.Text = "Quick flag due:";
            // 
            // cboQuickFlagType
            // 
            this.cboQuickFlagType.Location = new System.Drawing.Point(12, 159);
            this.cboQuickFlagType.Name = "cboQuickFlagType";
            this.cboQuickFlagType.Size = new System.Drawing.Size(270, 23);
            this.cboQuickFlagType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cboQuickFlagType.Items.AddRange(new object[] { "Today", "Tomorrow", "This Week", "Next Week", "No Date" });
            // 
            // chkQuickFlagReminder
            // 
            this.chkQuickFlagReminder.Location = new System.Drawing.Point(12, 188);
            this.chkQuickFlagReminder.Name = "chkQuickFlagReminder";
            this.chkQuickFlagReminder.Size = new System.Drawing.Size(270, 23);
            this.chkQuickFlagReminder.Text = "Set a reminder on quick flags";
            // 
            // lblOpacity
            // 
            this.lblOpacity.Location = new System.Drawing.Point(12, 217);
            this.lblOpacity.Name = "lblOpacity";
            this.lblOpacity.Size = new System.Drawing.Size(270, 17);
            this.lblOpacity.Text = "Transparency opacity (%):";
            // 
            // numOpacity
            // 
            this.numOpacity.Location = new System.Drawing.Point(12, 237);
            this.numOpacity.Name = "numOpacity";
            this.numOpacity.Size = new System.Drawing.Size(270, 23);
            this.numOpacity.Minimum = new decimal(new int[] { 10, 0, 0, 0 });
            // 
            // chkAllowResizing
            // 
            this.chkAllowResizing.Location = new System.Drawing.Point(12, 266);
            this.chkAllowResizing.Name = "chkAllowResizing";
            this.chkAllowResizing.Size = new System.Drawing.Size(270, 23);
            this.chkAllowResizing.Text = "Allow the TouchBar to be resized";
            // 
            // chkResetTouchBarLayout
            // 
            this.chkResetTouchBarLayout.Location = new System.Drawing.Point(12, 295);
            this.chkResetTouchBarLayout.Name = "chkResetTouchBarLayout";
            this.chkResetTouchBarLayout.Size = new System.Drawing.Size(270, 23);
            this.chkResetTouchBarLayout.Text = "Reset the TouchBar layout";
            // 
            // cmdOK
            // 
            this.cmdOK.Location = new System.Drawing.Point(126, 332);
            this.cmdOK.Name = "cmdOK";
            this.cmdOK.Size = new System.Drawing.Size(75, 23);
            this.cmdOK.Text = "OK";
            this.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.cmdOK.Click += new System.EventHandler(this.cmdOK_Click);
            // 
            // cmdCancel
            // 
            this.cmdCancel.Location = new System.Drawing.Point(207, 332);
            this.cmdCancel.Name = "cmdCancel";
            this.cmdCancel.Size = new System.Drawing.Size(75, 23);
            this.cmdCancel.Text = "Cancel";
            this.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            // 
            // Settings
            // 
            this.AcceptButton = this.cmdOK;
            this.CancelButton = this.cmdCancel;
            this.ClientSize = new System.Drawing.Size(294, 367);
            this.Controls.Add(this.chkShowDeleteConfirmation);
            this.Controls.Add(this.lblQuickCategory);
            this.Controls.Add(this.cboQuickCategory);
            this.Controls.Add(this.lblQuickFlagText);
            this.Controls.Add(this.txtQuickFlagText);
            this.Controls.Add(this.lblQuickFlagType);
            this.Controls.Add(this.cboQuickFlagType);
            this.Controls.Add(this.chkQuickFlagReminder);
            this.Controls.Add(this.lblOpacity);
            this.Controls.Add(this.numOpacity);
            this.Controls.Add(this.chkAllowResizing);
            this.Controls.Add(this.chkResetTouchBarLayout);
            this.Controls.Add(this.cmdOK);
            this.Controls.Add(this.cmdCancel);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "Settings";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Touch and Gestures Settings";
            ((System.ComponentModel.ISupportInitialize)(this.numOpacity)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();
        }
    }
}
