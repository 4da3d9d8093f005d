namespace Ralberen.TouchAndGestures.Controls
{
    partial class FlagOptions
    {
        private System.ComponentModel.IContainer components;

        internal DevExpress.XtraEditors.StyleController StyleController1;
        internal System.Windows.Forms.TableLayoutPanel TableLayoutPanelFollowUp;
        internal DevExpress.XtraEditors.LabelControl LabelControl1;
        internal DevExpress.XtraEditors.ComboBoxEdit cboFollowUp;
        internal System.Windows.Forms.TableLayoutPanel TableLayoutPanelDueDate;
        internal DevExpress.XtraEditors.LabelControl LabelControl2;
        internal System.Windows.Forms.TableLayoutPanel TableLayoutPanelReminder;
        internal DevExpress.XtraEditors.CheckEdit chkReminderTime;
        internal DevExpress.XtraEditors.DateEdit DateEditReminderDate;
        internal DevExpress.XtraEditors.TimeEdit TimeEditReminder;
        private DevExpress.XtraEditors.PanelControl panelControl1;
        internal System.Windows.Forms.TableLayoutPanel tableLayoutPanelStartDate;
        internal DevExpress.XtraEditors.LabelControl labelControl3;
        internal DevExpress.XtraEditors.DateEdit DateEditDueDate;
        internal DevExpress.XtraEditors.DateEdit DateEditStartDate;

        protected override void Dispose(bool disposing)
        {
            if (disposing && this.components != null)
            {
                this.components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            DevExpress.Utils.SerializableAppearanceObject serializableAppearanceObject1 = new DevExpress.Utils.SerializableAppearanceObject();
            this.StyleController1 = new DevExpress.XtraEditors.StyleController(this.components);
            this.TableLayoutPanelFollowUp = new System.Windows.Forms.TableLayoutPanel();
            this.LabelControl1 = new DevExpress.XtraEditors.LabelControl();
            this.cboFollowUp = new DevExpress.XtraEditors.ComboBoxEdit();
            this.TableLayoutPanelDueDate = new System.Windows.Forms.TableLayoutPanel();
            this.LabelControl2 = new DevExpress.XtraEditors.LabelControl();
            this.DateEditDueDate = new DevExpress.XtraEditors.DateEdit();
            this.TableLayoutPanelReminder = new System.Windows.Forms.TableLayoutPanel();
            this.chkReminderTime = new DevExpress.XtraEditors.CheckEdit();
            this.DateEditReminderDate = new DevExpress.XtraEditors.DateEdit();
            this.TimeEditReminder = new DevExpress.XtraEditors.TimeEdit();
            this.panelControl1 = new DevExpress.XtraEditors.PanelControl();
            this.tableLayoutPanelStartDate = new System.Windows.Forms.TableLayoutPanel();
            this.labelControl3 = new DevExpress.XtraEditors.LabelControl();
            this.DateEditStartDate = new DevExpress.XtraEditors.DateEdit();
            ((System.ComponentModel.ISupportInitialize)(this.StyleController1)).BeginInit();
            this.TableLayoutPanelFollowUp.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cboFollowUp.Properties)).BeginInit();
            this.TableLayoutPanelDueDate.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.DateEditDueDate.Properties.CalendarTimeProperties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.DateEditDueDate.Properties)).BeginInit();
            this.TableLayoutPanelReminder.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.chkReminderTime.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.DateEditReminderDate.Properties.CalendarTimeProperties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.DateEditReminderDate.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.TimeEditReminder.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.panelControl1)).BeginInit();
            this.panelControl1.SuspendLayout();
            this.tableLayoutPanelStartDate.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.DateEditStartDate.Properties.CalendarTimeProperties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.DateEditStartDate.Properties)).BeginInit();
            this.SuspendLayout();
            // 
            // StyleController1
            // 
            this.StyleController1.LookAndFeel.SkinName = "Money Twins";
            this.StyleController1.LookAndFeel.UseDefaultLookAndFeel = false;
            // 
            // TableLayoutPanelFollowUp
            // 
            this.TableLayoutPanelFollowUp.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink;
            this.TableLayoutPanelFollowUp.ColumnCount = 1;
            this.TableLayoutPanelFollowUp.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50F));
            this.TableLayoutPanelFollowUp.Controls.Add(this.LabelControl1, 0, 0);
            this.TableLayoutPanelFollowUp.Controls.Add(this.cboFollowUp, 0, 1);
            this.TableLayoutPanelFollowUp.Location = new System.Drawing.Point(5, 5);
            this.TableLayoutPanelFollowUp.Name = "TableLayoutPanelFollowUp";
            this.TableLayoutPanelFollowUp.RowCount = 2;
            this.TableLayoutPanelFollowUp.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50F));
            this.TableLayoutPanelFollowUp.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 44F));
            this.TableLayoutPanelFollowUp.Size = new System.Drawing.Size(336, 81);
            this.TableLayoutPanelFollowUp.TabIndex = 0;
            // 
            // LabelControl1
            // 
            this.LabelControl1.Appearance.Font = new System.Drawing.Font("Segoe UI", 15.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LabelControl1.Dock = System.Windows.Forms.DockStyle.Top;
            this.LabelControl1.Location = new System.Drawing.Point(3, 3);
            this.LabelControl1.Name = "LabelControl1";
            this.LabelControl1.Size = new System.Drawing.Size(68, 30);
            this.LabelControl1.TabIndex = 0;
            this.LabelControl1.Text = "Flag to:";
            // 
            // cboFollowUp
            // 
            this.cboFollowUp.Dock = System.Windows.Forms.DockStyle.Fill;
            this.cboFollowUp.EditValue = "Follow up";
            this.cboFollowUp.Location = new System.Drawing.Point(3, 40);
            this.cboFollowUp.Name = "cboFollowUp";
            this.cboFollowUp.Properties.Appearance.Font = new System.Drawing.Font("Segoe UI", 15.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cboFollowUp.Properties.Appearance.Options.UseFont = true;
            this.cboFollowUp.Properties.AppearanceDropDown.Font = new System.Drawing.Font("Segoe UI", 15.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cboFollowUp.Properties.AppearanceDropDown.Options.UseFont = true;
            this.cboFollowUp.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "Test", -1, true, true, false, DevExpress.XtraEditors.ImageLocation.MiddleCenter, null, new DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), serializableAppearanceObject1, "", null, null, false)});
            this.cboFollowUp.Properties.DropDownRows = 10;
            this.cboFollowUp.Properties.HideSelection = false;
            this.cboFollowUp.Properties.ImmediatePopup = true;
            this.cboFollowUp.Properties.Items.AddRange(new object[] {
            "Call",
            "Do not Forward",
            "Follow up",
            "For Your Information",
            "Forward",
            "No Response Necessary",
            "Read",
            "Reply",
            "Reply to All",
            "Review"});
            this.cboFollowUp.Size = new System.Drawing.Size(330, 36);
            this.cboFollowUp.StyleController = this.StyleController1;
            this.cboFollowUp.TabIndex = 1;
            // 
            // TableLayoutPanelDueDate
            // 
            this.TableLayoutPanelDueDate.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink;
            this.TableLayoutPanelDueDate.ColumnCount = 1;
            this.TableLayoutPanelDueDate.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50F));
            this.TableLayoutPanelDueDate.Controls.Add(this.LabelControl2, 0, 0);
            this.TableLayoutPanelDueDate.Controls.Add(this.DateEditDueDate, 0, 1);
            this.TableLayoutPanelDueDate.Location = new System.Drawing.Point(5, 87);
            this.TableLayoutPanelDueDate.Name = "TableLayoutPanelDueDate";
            this.TableLayoutPanelDueDate.RowCount = 2;
            this.TableLayoutPanelDueDate.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 48.61111F));
            this.TableLayoutPanelDueDate.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 51.38889F));
            this.TableLayoutPanelDueDate.Size = new System.Drawing.Size(336, 80);
            this.TableLayoutPanelDueDate.TabIndex = 1;
            // 
            // LabelControl2
            // 
            this.LabelControl2.Appearance.Font = new System.Drawing.Font("Segoe UI", 15.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LabelControl2.Dock = System.Windows.Forms.DockStyle.Top;
            this.LabelControl2.Location = new System.Drawing.Point(3, 3);
            this.LabelControl2.Name = "LabelControl2";
            this.LabelControl2.Size = new System.Drawing.Size(93, 30);
            this.LabelControl2.TabIndex = 0;
            this.LabelControl2.Text = "Due Date:";
            // 
            // DateEditDueDate
            // 
            this.DateEditDueDate.Dock = System.Windows.Forms.DockStyle.Fill;
            this.DateEditDueDate.EditValue = null;
            this.DateEditDueDate.Location = new System.Drawing.Point(3, 41);
            this.DateEditDueDate.Name = "DateEditDueDate";
            this.DateEditDueDate.Properties.Appearance.Font = new System.Drawing.Font("Segoe UI", 15.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.DateEditDueDate.Properties.Appearance.Options.UseFont = true;
            this.DateEditDueDate.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.DateEditDueDate.Properties.CalendarTimeProperties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton()});
            this.DateEditDueDate.Properties.CalendarTimeProperties.CloseUpKey = new DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F4);
            this.DateEditDueDate.Properties.CalendarTimeProperties.PopupBorderStyle = DevExpress.XtraEditors.Controls.PopupBorderStyles.Default;
            this.DateEditDueDate.Size = new System.Drawing.Size(330, 36);
            this.DateEditDueDate.StyleController = this.StyleController1;
            this.DateEditDueDate.TabIndex = 1;
            // 
            // TableLayoutPanelReminder
            // 
            this.TableLayoutPanelReminder.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink;
            this.TableLayoutPanelReminder.ColumnCount = 3;
            this.TableLayoutPanelReminder.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 55.66502F));
            this.TableLayoutPanelReminder.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 44.33498F));
            this.TableLayoutPanelReminder.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 163F));
            this.TableLayoutPanelReminder.Controls.Add(this.chkReminderTime, 0, 0);
            this.TableLayoutPanelReminder.Controls.Add(this.DateEditReminderDate, 0, 1);
            this.TableLayoutPanelReminder.Controls.Add(this.TimeEditReminder, 2, 1);
            this.TableLayoutPanelReminder.Location = new System.Drawing.Point(6, 250);
            this.TableLayoutPanelReminder.Name = "TableLayoutPanelReminder";
            this.TableLayoutPanelReminder.RowCount = 2;
            this.TableLayoutPanelReminder.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 46.15385F));
            this.TableLayoutPanelReminder.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 53.84615F));
            this.TableLayoutPanelReminder.Size = new System.Drawing.Size(336, 78);
            this.TableLayoutPanelReminder.TabIndex = 3;
            // 
            // chkReminderTime
            // 
            this.TableLayoutPanelReminder.SetColumnSpan(this.chkReminderTime, 3);
            this.chkReminderTime.Dock = System.Windows.Forms.DockStyle.Top;
            this.chkReminderTime.Location = new System.Drawing.Point(3, 3);
            this.chkReminderTime.Name = "chkReminderTime";
            this.chkReminderTime.Properties.Appearance.Font = new System.Drawing.Font("Segoe UI", 15.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.chkReminderTime.Properties.Appearance.Options.UseFont = true;
            this.chkReminderTime.Properties.Caption = "Add Reminder";
            this.chkReminderTime.Size = new System.Drawing.Size(330, 34);
            this.chkReminderTime.StyleController = this.StyleController1;
            this.chkReminderTime.TabIndex = 0;
            // 
            // DateEditReminderDate
            // 
            this.TableLayoutPanelReminder.SetColumnSpan(this.DateEditReminderDate, 2);
            this.DateEditReminderDate.Dock = System.Windows.Forms.DockStyle.Fill;
            this.DateEditReminderDate.EditValue = null;
            this.DateEditReminderDate.Location = new System.Drawing.Point(3, 39);
            this.DateEditReminderDate.Name = "DateEditReminderDate";
            this.DateEditReminderDate.Properties.Appearance.Font = new System.Drawing.Font("Segoe UI", 15.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.DateEditReminderDate.Properties.Appearance.Options.UseFont = true;
            this.DateEditReminderDate.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.DateEditReminderDate.Properties.CalendarTimeProperties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton()});
            this.DateEditReminderDate.Properties.CalendarTimeProperties.CloseUpKey = new DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F4);
            this.DateEditReminderDate.Properties.CalendarTimeProperties.PopupBorderStyle = DevExpress.XtraEditors.Controls.PopupBorderStyles.Default;
            this.DateEditReminderDate.Size = new System.Drawing.Size(166, 36);
            this.DateEditReminderDate.StyleController = this.StyleController1;
            this.DateEditReminderDate.TabIndex = 1;
            this.DateEditReminderDate.EditValueChanged += new System.EventHandler(this.DateEditReminderDate_EditValueChanged);
            // 
            // TimeEditReminder
            // 
            this.TimeEditReminder.Dock = System.Windows.Forms.DockStyle.Fill;
            this.TimeEditReminder.EditValue = new System.DateTime(2013, 8, 28, 0, 0, 0, 0);
            this.TimeEditReminder.Location = new System.Drawing.Point(175, 39);
            this.TimeEditReminder.Name = "TimeEditReminder";
            this.TimeEditReminder.Properties.Appearance.Font = new System.Drawing.Font("Segoe UI", 15.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.TimeEditReminder.Properties.Appearance.Options.UseFont = true;
            this.TimeEditReminder.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton()});
            this.TimeEditReminder.Properties.CloseUpKey = new DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F4);
            this.TimeEditReminder.Properties.PopupBorderStyle = DevExpress.XtraEditors.Controls.PopupBorderStyles.Default;
            this.TimeEditReminder.Size = new System.Drawing.Size(158, 36);
            this.TimeEditReminder.StyleController = this.StyleController1;
            this.TimeEditReminder.TabIndex = 2;
            this.TimeEditReminder.EditValueChanged += new System.EventHandler(this.TimeEditReminder_EditValueChanged);
            // 
            // panelControl1
            // 
            this.panelControl1.Controls.Add(this.tableLayoutPanelStartDate);
            this.panelControl1.Controls.Add(this.TableLayoutPanelReminder);
            this.panelControl1.Controls.Add(this.TableLayoutPanelFollowUp);
            this.panelControl1.Controls.Add(this.TableLayoutPanelDueDate);
            this.panelControl1.Location = new System.Drawing.Point(0, 0);
            this.panelControl1.Name = "panelControl1";
            this.panelControl1.Size = new System.Drawing.Size(347, 332);
            this.panelControl1.TabIndex = 0;
            // 
            // tableLayoutPanelStartDate
            // 
            this.tableLayoutPanelStartDate.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink;
            this.tableLayoutPanelStartDate.ColumnCount = 1;
            this.tableLayoutPanelStartDate.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50F));
            this.tableLayoutPanelStartDate.Controls.Add(this.labelControl3, 0, 0);
            this.tableLayoutPanelStartDate.Controls.Add(this.DateEditStartDate, 0, 1);
            this.tableLayoutPanelStartDate.Location = new System.Drawing.Point(5, 168);
            this.tableLayoutPanelStartDate.Name = "tableLayoutPanelStartDate";
            this.tableLayoutPanelStartDate.RowCount = 2;
            this.tableLayoutPanelStartDate.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 48.61111F));
            this.tableLayoutPanelStartDate.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 51.38889F));
            this.tableLayoutPanelStartDate.Size = new System.Drawing.Size(336, 80);
            this.tableLayoutPanelStartDate.TabIndex = 2;
            // 
            // labelControl3
            // 
            this.labelControl3.Appearance.Font = new System.Drawing.Font("Segoe UI", 15.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.labelControl3.Dock = System.Windows.Forms.DockStyle.Top;
            this.labelControl3.Location = new System.Drawing.Point(3, 3);
            this.labelControl3.Name = "labelControl3";
            this.labelControl3.Size = new System.Drawing.Size(98, 30);
            this.labelControl3.TabIndex = 0;
            this.labelControl3.Text = "Start Date:";
            // 
            // DateEditStartDate
            // 
            this.DateEditStartDate.Dock = System.Windows.Forms.DockStyle.Fill;
            this.DateEditStartDate.EditValue = null;
            this.DateEditStartDate.Location = new System.Drawing.Point(3, 41);
            this.DateEditStartDate.Name = "DateEditStartDate";
            this.DateEditStartDate.Properties.Appearance.Font = new System.Drawing.Font("Segoe UI", 15.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.DateEditStartDate.Properties.Appearance.Options.UseFont = true;
            this.DateEditStartDate.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.DateEditStartDate.Properties.CalendarTimeProperties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton()});
            this.DateEditStartDate.Properties.CalendarTimeProperties.CloseUpKey = new DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F4);
            this.DateEditStartDate.Properties.CalendarTimeProperties.PopupBorderStyle = DevExpress.XtraEditors.Controls.PopupBorderStyles.Default;
            this.DateEditStartDate.Size = new System.Drawing.Size(330, 36);
            this.DateEditStartDate.StyleController = this.StyleController1;
            this.DateEditStartDate.TabIndex = 1;
            this.DateEditStartDate.EditValueChanged += new System.EventHandler(this.DateEditStartDate_EditValueChanged);
            // 
            // FlagOptions
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.panelControl1);
            this.Font = new System.Drawing.Font("Segoe UI", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.Name = "FlagOptions";
            this.Size = new System.Drawing.Size(345, 334);
            ((System.ComponentModel.ISupportInitialize)(this.StyleController1)).EndInit();
            this.TableLayoutPanelFollowUp.ResumeLayout(false);
            this.TableLayoutPanelFollowUp.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cboFollowUp.Properties)).EndInit();
            this.TableLayoutPanelDueDate.ResumeLayout(false);
            this.TableLayoutPanelDueDate.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.DateEditDueDate.Properties.CalendarTimeProperties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.DateEditDueDate.Properties)).EndInit();
            this.TableLayoutPanelReminder.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.chkReminderTime.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.DateEditReminderDate.Properties.CalendarTimeProperties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.DateEditReminderDate.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.TimeEditReminder.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.panelControl1)).EndInit();
            this.panelControl1.ResumeLayout(false);
            this.tableLayoutPanelStartDate.ResumeLayout(false);
            this.tableLayoutPanelStartDate.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.DateEditStartDate.Properties.CalendarTimeProperties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.DateEditStartDate.Properties)).EndInit();
            this.ResumeLayout(false);
        }
    }
}
