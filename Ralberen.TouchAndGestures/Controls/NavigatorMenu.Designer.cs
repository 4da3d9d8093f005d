namespace Ralberen.TouchAndGestures.Controls
{
    partial class NavigatorMenu
    {
        /// <summary> 
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }

            base.Dispose(disposing);
        }

        #region Component Designer generated code

        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(NavigatorMenu));
            this.imageList1 = new System.Windows.Forms.ImageList(this.components);
            this.defaultLookAndFeel1 = new DevExpress.LookAndFeel.DefaultLookAndFeel(this.components);
            this.barButtonItemGoToTasks = new DevExpress.XtraBars.BarButtonItem();
            this.barButtonItemGoToCalendar = new DevExpress.XtraBars.BarButtonItem();
            this.barButtonItemGoToContacts = new DevExpress.XtraBars.BarButtonItem();
            this.barButtonItemOpen = new DevExpress.XtraBars.BarButtonItem();
            this.barButtonItemMoveTo = new DevExpress.XtraBars.BarButtonItem();
            this.barButtonItemNext = new DevExpress.XtraBars.BarButtonItem();
            this.barButtonItemUp = new DevExpress.XtraBars.BarButtonItem();
            this.barButtonItemDown = new DevExpress.XtraBars.BarButtonItem();
            this.barButtonItemPrevious = new DevExpress.XtraBars.BarButtonItem();
            this.barButtonItemGoToInbox = new DevExpress.XtraBars.BarButtonItem();
            this.ribbonControl1 = new DevExpress.XtraBars.Ribbon.RibbonControl();
            this.barButtonItemNew = new DevExpress.XtraBars.BarButtonItem();
            this.barButtonItemReply = new DevExpress.XtraBars.BarButtonItem();
            this.barButtonItemForward = new DevExpress.XtraBars.BarButtonItem();
            this.barButtonItemReplyAll = new DevExpress.XtraBars.BarButtonItem();
            this.NavigatorRadialMenu = new Ralberen.TouchAndGestures.Objects.MyRadialMenu();
            this.popupMenu1 = new DevExpress.XtraBars.PopupMenu(this.components);
            ((System.ComponentModel.ISupportInitialize)(this.ribbonControl1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.NavigatorRadialMenu)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.popupMenu1)).BeginInit();
            this.SuspendLayout();
            // 
            // imageList1
            // 
            this.imageList1.ImageStream = ((System.Windows.Forms.ImageListStreamer)(resources.GetObject("imageList1.ImageStream")));
            this.imageList1.TransparentColor = System.Drawing.Color.Transparent;
            this.imageList1.Images.SetKeyName(0, "OLKFSTUB_DLL_02_09.ico");
            this.imageList1.Images.SetKeyName(1, "OLKFSTUB_DLL_03_09.ico");
            this.imageList1.Images.SetKeyName(2, "OLKFSTUB_DLL_04_09.ico");
            this.imageList1.Images.SetKeyName(3, "OLKFSTUB_DLL_05_09.ico");
            this.imageList1.Images.SetKeyName(4, "OUTLOOK_EXE_02_07.ico");
            this.imageList1.Images.SetKeyName(5, "arrow_right_blue.ico");
            this.imageList1.Images.SetKeyName(6, "OUTLLIBR_DLL_2B.JPG.jpg");
            this.imageList1.Images.SetKeyName(7, "arrow_down_blue.ico");
            this.imageList1.Images.SetKeyName(8, "arrow_left_blue.ico");
            this.imageList1.Images.SetKeyName(9, "arrow_up_blue.ico");
            this.imageList1.Images.SetKeyName(10, "mail_forward.ico");
            this.imageList1.Images.SetKeyName(11, "mail_out.ico");
            this.imageList1.Images.SetKeyName(12, "mail_write.ico");
            // 
            // barButtonItemGoToTasks
            // 
            this.barButtonItemGoToTasks.Caption = "Tasks";
            this.barButtonItemGoToTasks.Id = 14;
            this.barButtonItemGoToTasks.ImageIndex = 3;
            this.barButtonItemGoToTasks.Name = "barButtonItemGoToTasks";
            // 
            // barButtonItemGoToCalendar
            // 
            this.barButtonItemGoToCalendar.Caption = "Calendar";
            this.barButtonItemGoToCalendar.Id = 13;
            this.barButtonItemGoToCalendar.ImageIndex = 2;
            this.barButtonItemGoToCalendar.Name = "barButtonItemGoToCalendar";
            // 
            // barButtonItemGoToContacts
            // 
            this.barButtonItemGoToContacts.Caption = "Contacts";
            this.barButtonItemGoToContacts.Id = 12;
            this.barButtonItemGoToContacts.ImageIndex = 1;
            this.barButtonItemGoToContacts.Name = "barButtonItemGoToContacts";
            // 
            // barButtonItemOpen
            // 
            this.barButtonItemOpen.Caption = "Open";
            this.barButtonItemOpen.Id = 44;
            this.barButtonItemOpen.ImageIndex = 39;
            this.barButtonItemOpen.Name = "barButtonItemOpen";
            this.barButtonItemOpen.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large;
            // 
            // barButtonItemMoveTo
            // 
            this.barButtonItemMoveTo.Caption = "Move To (Coming soon)...";
            this.barButtonItemMoveTo.Enabled = false;
            this.barButtonItemMoveTo.Id = 45;
            this.barButtonItemMoveTo.ImageIndex = 4;
            this.barButtonItemMoveTo.Name = "barButtonItemMoveTo";
            this.barButtonItemMoveTo.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large;
            // 
            // barButtonItemNext
            // 
            this.barButtonItemNext.Caption = "Next";
            this.barButtonItemNext.Id = 52;
            this.barButtonItemNext.ImageIndex = 38;
            this.barButtonItemNext.Name = "barButtonItemNext";
            this.barButtonItemNext.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large;
            // 
            // barButtonItemUp
            // 
            this.barButtonItemUp.Caption = "Up";
            this.barButtonItemUp.Id = 56;
            this.barButtonItemUp.ImageIndex = 42;
            this.barButtonItemUp.Name = "barButtonItemUp";
            this.barButtonItemUp.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large;
            // 
            // barButtonItemDown
            // 
            this.barButtonItemDown.Caption = "Down";
            this.barButtonItemDown.Id = 55;
            this.barButtonItemDown.ImageIndex = 40;
            this.barButtonItemDown.Name = "barButtonItemDown";
            this.barButtonItemDown.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large;
            // 
            // barButtonItemPrevious
            // 
            this.barButtonItemPrevious.Caption = "Previous";
            this.barButtonItemPrevious.Id = 53;
            this.barButtonItemPrevious.ImageIndex = 41;
            this.barButtonItemPrevious.Name = "barButtonItemPrevious";
            this.barButtonItemPrevious.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large;
            // 
            // barButtonItemGoToInbox
            // 
            this.barButtonItemGoToInbox.Caption = "Inbox";
            this.barButtonItemGoToInbox.Id = 11;
            this.barButtonItemGoToInbox.ImageIndex = 0;
            this.barButtonItemGoToInbox.Name = "barButtonItemGoToInbox";
            // 
            // ribbonControl1
            // 
            // 
            // 
            // 
            this.ribbonControl1.ExpandCollapseItem.Id = 0;
            this.ribbonControl1.Images = this.imageList1;
            this.ribbonControl1.Items.AddRange(new DevExpress.XtraBars.BarItem[] {
            this.ribbonControl1.ExpandCollapseItem,
            this.barButtonItemGoToInbox,
            this.barButtonItemGoToContacts,
            this.barButtonItemGoToCalendar,
            this.barButtonItemGoToTasks,
            this.barButtonItemOpen,
            this.barButtonItemMoveTo,
            this.barButtonItemNext,
            this.barButtonItemPrevious,
            this.barButtonItemDown,
            this.barButtonItemUp,
            this.barButtonItemNew,
            this.barButtonItemReply,
            this.barButtonItemForward,
            this.barButtonItemReplyAll});
            this.ribbonControl1.Location = new System.Drawing.Point(0, 0);
            this.ribbonControl1.MaxItemId = 61;
            this.ribbonControl1.Name = "ribbonControl1";
            this.ribbonControl1.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonControlStyle.MacOffice;
            this.ribbonControl1.Size = new System.Drawing.Size(108, 47);
            this.ribbonControl1.Visible = false;
            // 
            // barButtonItemNew
            // 
            this.barButtonItemNew.Caption = "New Email";
            this.barButtonItemNew.Id = 57;
            this.barButtonItemNew.ImageIndex = 12;
            this.barButtonItemNew.Name = "barButtonItemNew";
            this.barButtonItemNew.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large;
            // 
            // barButtonItemReply
            // 
            this.barButtonItemReply.Caption = "Reply";
            this.barButtonItemReply.Id = 58;
            this.barButtonItemReply.ImageIndex = 11;
            this.barButtonItemReply.Name = "barButtonItemReply";
            this.barButtonItemReply.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large;
            // 
            // barButtonItemForward
            // 
            this.barButtonItemForward.Caption = "Forward";
            this.barButtonItemForward.Id = 59;
            this.barButtonItemForward.ImageIndex = 10;
            this.barButtonItemForward.Name = "barButtonItemForward";
            this.barButtonItemForward.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large;
            // 
            // barButtonItemReplyAll
            // 
            this.barButtonItemReplyAll.Caption = "Reply All";
            this.barButtonItemReplyAll.Id = 60;
            this.barButtonItemReplyAll.ImageIndex = 11;
            this.barButtonItemReplyAll.Name = "barButtonItemReplyAll";
            this.barButtonItemReplyAll.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large;
            // 
            // NavigatorRadialMenu
            // 
            this.NavigatorRadialMenu.BorderColor = System.Drawing.Color.Black;
            this.NavigatorRadialMenu.Glyph = global::Ralberen.TouchAndGestures.Properties.Resources.icons32X32_MailPlug;
            this.NavigatorRadialMenu.ItemLinks.Add(this.barButtonItemMoveTo);
            this.NavigatorRadialMenu.ItemLinks.Add(this.barButtonItemGoToInbox, true);
            this.NavigatorRadialMenu.ItemLinks.Add(this.barButtonItemGoToContacts);
            this.NavigatorRadialMenu.ItemLinks.Add(this.barButtonItemGoToCalendar);
            this.NavigatorRadialMenu.ItemLinks.Add(this.barButtonItemGoToTasks);
            this.NavigatorRadialMenu.ItemLinks.Add(this.barButtonItemNew);
            this.NavigatorRadialMenu.ItemLinks.Add(this.barButtonItemReply);
            this.NavigatorRadialMenu.ItemLinks.Add(this.barButtonItemReplyAll);
            this.NavigatorRadialMenu.ItemLinks.Add(this.barButtonItemForward);
            this.NavigatorRadialMenu.ItemLinks.Add(this.barButtonItemOpen);
            this.NavigatorRadialMenu.MenuColor = System.Drawing.Color.Maroon;
            this.NavigatorRadialMenu.MenuRadius = 250;
            this.NavigatorRadialMenu.Name = "NavigatorRadialMenu";
            this.NavigatorRadialMenu.Ribbon = this.ribbonControl1;
            this.NavigatorRadialMenu.SubMenuHoverColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(192)))), ((int)(((byte)(192)))));
            // 
            // popupMenu1
            // 
            this.popupMenu1.Name = "popupMenu1";
            this.popupMenu1.Ribbon = this.ribbonControl1;
            // 
            // NavigatorMenu
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.ribbonControl1);
            this.Name = "NavigatorMenu";
            this.Size = new System.Drawing.Size(108, 68);
            ((System.ComponentModel.ISupportInitialize)(this.ribbonControl1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.NavigatorRadialMenu)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.popupMenu1)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion

        private System.Windows.Forms.ImageList imageList1;
        private DevExpress.LookAndFeel.DefaultLookAndFeel defaultLookAndFeel1;
        internal DevExpress.XtraBars.BarButtonItem barButtonItemGoToTasks;
        public DevExpress.XtraBars.BarButtonItem barButtonItemGoToCalendar;
        internal DevExpress.XtraBars.BarButtonItem barButtonItemGoToContacts;
        private DevExpress.XtraBars.BarButtonItem barButtonItemOpen;
        private DevExpress.XtraBars.BarButtonItem barButtonItemMoveTo;
        private DevExpress.XtraBars.BarButtonItem barButtonItemNext;
        private DevExpress.XtraBars.BarButtonItem barButtonItemUp;
        private DevExpress.XtraBars.BarButtonItem barButtonItemDown;
        private DevExpress.XtraBars.BarButtonItem barButtonItemPrevious;
        public DevExpress.XtraBars.BarButtonItem barButtonItemGoToInbox;
        private DevExpress.XtraBars.Ribbon.RibbonControl ribbonControl1;
        internal Ralberen.TouchAndGestures.Objects.MyRadialMenu NavigatorRadialMenu;
        private DevExpress.XtraBars.BarButtonItem barButtonItemNew;
        private DevExpress.XtraBars.BarButtonItem barButtonItemReply;
        private DevExpress.XtraBars.BarButtonItem barButtonItemForward;
        private DevExpress.XtraBars.BarButtonItem barButtonItemReplyAll;
        private DevExpress.XtraBars.PopupMenu popupMenu1;
    }
}
