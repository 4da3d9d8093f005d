namespace Ralberen.TouchAndGestures.Controls
{
    partial class MainMenu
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
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(MainMenu));
            DevExpress.Utils.SuperToolTip superToolTip1 = new DevExpress.Utils.SuperToolTip();
            DevExpress.Utils.ToolTipTitleItem toolTipTitleItem1 = new DevExpress.Utils.ToolTipTitleItem();
            DevExpress.Utils.ToolTipItem toolTipItem1 = new DevExpress.Utils.ToolTipItem();
            this.ribbonControl1 = new DevExpress.XtraBars.Ribbon.RibbonControl();
            this.imageList1 = new System.Windows.Forms.ImageList(this.components);
            this.barButtonItemDelete = new DevExpress.XtraBars.BarButtonItem();
            this.barSubItemFlags = new DevExpress.XtraBars.BarSubItem();
            this.barCheckItemToday = new DevExpress.XtraBars.BarCheckItem();
            this.barCheckItemTomorrow = new DevExpress.XtraBars.BarCheckItem();
            this.barCheckItemThisWeek = new DevExpress.XtraBars.BarCheckItem();
            this.barCheckItemNextWeek = new DevExpress.XtraBars.BarCheckItem();
            this.barCheckItemNoDate = new DevExpress.XtraBars.BarCheckItem();
            this.barButtonItemFlagCustom = new DevExpress.XtraBars.BarButtonItem();
            this.barButtonItemFlagAddReminder = new DevExpress.XtraBars.BarButtonItem();
            this.barCheckItemMarkComplete = new DevExpress.XtraBars.BarCheckItem();
            this.barSubItemCategories = new DevExpress.XtraBars.BarSubItem();
            this.barButtonItemClearCategories = new DevExpress.XtraBars.BarButtonItem();
            this.barButtonItemOpen = new DevExpress.XtraBars.BarButtonItem();
            this.barButtonItemMarkAsRead = new DevExpress.XtraBars.BarButtonItem();
            this.barButtonItemInbox = new DevExpress.XtraBars.BarButtonItem();
            this.barButtonItemContacts = new DevExpress.XtraBars.BarButtonItem();
            this.barButtonItemCalendar = new DevExpress.XtraBars.BarButtonItem();
            this.barButtonItemTasks = new DevExpress.XtraBars.BarButtonItem();
            this.barButtonItemMoveTo = new DevExpress.XtraBars.BarButtonItem();
            this.MainRadialMenu = new Ralberen.TouchAndGestures.Objects.MyRadialMenu();
            this.defaultLookAndFeel1 = new DevExpress.LookAndFeel.DefaultLookAndFeel(this.components);
            ((System.ComponentModel.ISupportInitialize)(this.ribbonControl1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.MainRadialMenu)).BeginInit();
            this.SuspendLayout();
            // 
            // ribbonControl1
            // 
            this.ribbonControl1.ExpandCollapseItem.Id = 0;
            this.ribbonControl1.Images = this.imageList1;
            this.ribbonControl1.Items.AddRange(new DevExpress.XtraBars.BarItem[] {
            this.ribbonControl1.ExpandCollapseItem,
            this.barButtonItemDelete,
            this.barSubItemFlags,
            this.barSubItemCategories,
            this.barButtonItemFlagCustom,
            this.barButtonItemFlagAddReminder,
            this.barButtonItemClearCategories,
            this.barButtonItemOpen,
            this.barCheckItemToday,
            this.barCheckItemTomorrow,
            this.barCheckItemThisWeek,
            this.barCheckItemNextWeek,
            this.barCheckItemNoDate,
            this.barCheckItemMarkComplete,
            this.barButtonItemMarkAsRead,
            this.barButtonItemInbox,
            this.barButtonItemContacts,
            this.barButtonItemCalendar,
            this.barButtonItemTasks,
            this.barButtonItemMoveTo});
            this.ribbonControl1.LargeImages = this.imageList1;
            this.ribbonControl1.Location = new System.Drawing.Point(0, 0);
            this.ribbonControl1.MaxItemId = 62;
            this.ribbonControl1.Name = "ribbonControl1";
            this.ribbonControl1.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonControlStyle.MacOffice;
            this.ribbonControl1.Size = new System.Drawing.Size(34, 22);
            this.ribbonControl1.Visible = false;
            // 
            // imageList1
            // 
            this.imageList1.ImageStream = ((System.Windows.Forms.ImageListStreamer)(resources.GetObject("imageList1.ImageStream")));
            this.imageList1.TransparentColor = System.Drawing.Color.Transparent;
            this.imageList1.Images.SetKeyName(0, "OUTLLIBR_DLL_177_01.ico");
            this.imageList1.Images.SetKeyName(1, "delete.ICO");
            this.imageList1.Images.SetKeyName(2, "OLKFSTUB_DLL_02_09.ico");
            this.imageList1.Images.SetKeyName(3, "OLKFSTUB_DLL_03_09.ico");
            this.imageList1.Images.SetKeyName(4, "OLKFSTUB_DLL_04_09.ico");
            this.imageList1.Images.SetKeyName(5, "OLKFSTUB_DLL_05_09.ico");
            this.imageList1.Images.SetKeyName(6, "OUTLLIBR_DLL_2.JPG.jpg");
            this.imageList1.Images.SetKeyName(7, "OUTLLIBR_DLL_5.JPG.jpg");
            this.imageList1.Images.SetKeyName(8, "OUTLLIBR_DLL_130_02.ico");
            this.imageList1.Images.SetKeyName(9, "OUTLLIBR_DLL_170_03.ico");
            this.imageList1.Images.SetKeyName(10, "OUTLLIBR_DLL_007_04.ico");
            this.imageList1.Images.SetKeyName(11, "OUTLLIBR_DLL_178_02.ico");
            this.imageList1.Images.SetKeyName(12, "OUTLOOK_EXE_02_07.ico");
            this.imageList1.Images.SetKeyName(13, "Black.ico");
            this.imageList1.Images.SetKeyName(14, "Blue.ico");
            this.imageList1.Images.SetKeyName(15, "DarkBlue.ico");
            this.imageList1.Images.SetKeyName(16, "DarkGray.ico");
            this.imageList1.Images.SetKeyName(17, "DarkGreen.ico");
            this.imageList1.Images.SetKeyName(18, "DarkMaroon.ico");
            this.imageList1.Images.SetKeyName(19, "DarkOlive.ico");
            this.imageList1.Images.SetKeyName(20, "DarkOrange.ico");
            this.imageList1.Images.SetKeyName(21, "DarkPeach.ico");
            this.imageList1.Images.SetKeyName(22, "DarkRed.ico");
            this.imageList1.Images.SetKeyName(23, "DarkSteel.ico");
            this.imageList1.Images.SetKeyName(24, "DarkTeal.ico");
            this.imageList1.Images.SetKeyName(25, "DarkYellow.ico");
            this.imageList1.Images.SetKeyName(26, "Gray.ico");
            this.imageList1.Images.SetKeyName(27, "Green.ico");
            this.imageList1.Images.SetKeyName(28, "Maroon.ico");
            this.imageList1.Images.SetKeyName(29, "Olive.ico");
            this.imageList1.Images.SetKeyName(30, "Orange.ico");
            this.imageList1.Images.SetKeyName(31, "Peach.ico");
            this.imageList1.Images.SetKeyName(32, "Purple.ico");
            this.imageList1.Images.SetKeyName(33, "Red.ico");
            this.imageList1.Images.SetKeyName(34, "Steel.ico");
            this.imageList1.Images.SetKeyName(35, "Teal.ico");
            this.imageList1.Images.SetKeyName(36, "White.ico");
            this.imageList1.Images.SetKeyName(37, "Yellow.ico");
            this.imageList1.Images.SetKeyName(38, "arrow_right_blue.ico");
            this.imageList1.Images.SetKeyName(39, "OUTLLIBR_DLL_2B.JPG.jpg");
            this.imageList1.Images.SetKeyName(40, "arrow_down_blue.ico");
            this.imageList1.Images.SetKeyName(41, "arrow_left_blue.ico");
            this.imageList1.Images.SetKeyName(42, "arrow_up_blue.ico");
            this.imageList1.Images.SetKeyName(43, "CategoriesDisabled.ico");
            this.imageList1.Images.SetKeyName(44, "FlagsDisabled.ico");
            // 
            // barButtonItemDelete
            // 
            this.barButtonItemDelete.Caption = "Delete";
            this.barButtonItemDelete.Id = 4;
            this.barButtonItemDelete.ImageIndex = 1;
            this.barButtonItemDelete.Name = "barButtonItemDelete";
            // 
            // barSubItemFlags
            // 
            this.barSubItemFlags.Caption = "Flags";
            this.barSubItemFlags.Id = 5;
            this.barSubItemFlags.ImageIndex = 0;
            this.barSubItemFlags.ImageIndexDisabled = 44;
            this.barSubItemFlags.ItemAppearance.Disabled.Options.UseImage = true;
            this.barSubItemFlags.ItemInMenuAppearance.Disabled.Options.UseImage = true;
            this.barSubItemFlags.LargeImageIndex = 0;
            this.barSubItemFlags.LargeImageIndexDisabled = 44;
            this.barSubItemFlags.LinksPersistInfo.AddRange(new DevExpress.XtraBars.LinkPersistInfo[] {
            new DevExpress.XtraBars.LinkPersistInfo(this.barCheckItemToday),
            new DevExpress.XtraBars.LinkPersistInfo(this.barCheckItemTomorrow),
            new DevExpress.XtraBars.LinkPersistInfo(this.barCheckItemThisWeek),
            new DevExpress.XtraBars.LinkPersistInfo(this.barCheckItemNextWeek),
            new DevExpress.XtraBars.LinkPersistInfo(this.barCheckItemNoDate),
            new DevExpress.XtraBars.LinkPersistInfo(this.barCheckItemMarkComplete),
            new DevExpress.XtraBars.LinkPersistInfo(this.barButtonItemFlagCustom, true)});
            this.barSubItemFlags.Name = "barSubItemFlags";
            this.barSubItemFlags.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large;
            // 
            // barCheckItemToday
            // 
            this.barCheckItemToday.Caption = "Today";
            this.barCheckItemToday.Id = 46;
            this.barCheckItemToday.ImageIndex = 0;
            this.barCheckItemToday.Name = "barCheckItemToday";
            this.barCheckItemToday.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large;
            // 
            // barCheckItemTomorrow
            // 
            this.barCheckItemTomorrow.Caption = "Tomorrow";
            this.barCheckItemTomorrow.Id = 47;
            this.barCheckItemTomorrow.ImageIndex = 0;
            this.barCheckItemTomorrow.Name = "barCheckItemTomorrow";
            this.barCheckItemTomorrow.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large;
            // 
            // barCheckItemThisWeek
            // 
            this.barCheckItemThisWeek.Caption = "This Week";
            this.barCheckItemThisWeek.Id = 48;
            this.barCheckItemThisWeek.ImageIndex = 0;
            this.barCheckItemThisWeek.Name = "barCheckItemThisWeek";
            this.barCheckItemThisWeek.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large;
            // 
            // barCheckItemNextWeek
            // 
            this.barCheckItemNextWeek.Caption = "Next Week";
            this.barCheckItemNextWeek.Id = 49;
            this.barCheckItemNextWeek.ImageIndex = 0;
            this.barCheckItemNextWeek.Name = "barCheckItemNextWeek";
            this.barCheckItemNextWeek.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large;
            // 
            // barCheckItemNoDate
            // 
            this.barCheckItemNoDate.Caption = "No Date";
            this.barCheckItemNoDate.Id = 50;
            this.barCheckItemNoDate.ImageIndex = 0;
            this.barCheckItemNoDate.Name = "barCheckItemNoDate";
            this.barCheckItemNoDate.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large;
            // 
            // barButtonItemFlagCustom
            // 
            this.barButtonItemFlagCustom.Caption = "Custom...";
            this.barButtonItemFlagCustom.Id = 18;
            this.barButtonItemFlagCustom.ImageIndex = 0;
            this.barButtonItemFlagCustom.Name = "barButtonItemFlagCustom";
            // 
            // barButtonItemFlagAddReminder
            // 
            this.barButtonItemFlagAddReminder.Caption = "Add Reminder...";
            this.barButtonItemFlagAddReminder.Id = 19;
            this.barButtonItemFlagAddReminder.ImageIndex = 10;
            this.barButtonItemFlagAddReminder.Name = "barButtonItemFlagAddReminder";
            // 
            // barCheckItemMarkComplete
            // 
            this.barCheckItemMarkComplete.Caption = "Mark Complete";
            this.barCheckItemMarkComplete.Id = 51;
            this.barCheckItemMarkComplete.ImageIndex = 8;
            this.barCheckItemMarkComplete.Name = "barCheckItemMarkComplete";
            this.barCheckItemMarkComplete.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large;
            this.barCheckItemMarkComplete.Tag = "Flag";
            // 
            // barSubItemCategories
            // 
            this.barSubItemCategories.Caption = "Categories";
            this.barSubItemCategories.Description = "Description";
            toolTipTitleItem1.Text = "TITLE";
            toolTipItem1.LeftIndent = 6;
            toolTipItem1.Text = "Contents";
            superToolTip1.Items.Add(toolTipTitleItem1);
            superToolTip1.Items.Add(toolTipItem1);
            this.barSubItemCategories.DropDownSuperTip = superToolTip1;
            this.barSubItemCategories.Enabled = false;
            this.barSubItemCategories.Hint = "THIS IS A HINT";
            this.barSubItemCategories.Id = 8;
            this.barSubItemCategories.ImageIndex = 11;
            this.barSubItemCategories.ImageIndexDisabled = 43;
            this.barSubItemCategories.ItemAppearance.Disabled.Options.UseImage = true;
            this.barSubItemCategories.ItemInMenuAppearance.Disabled.Options.UseImage = true;
            this.barSubItemCategories.LargeImageIndex = 11;
            this.barSubItemCategories.LargeImageIndexDisabled = 43;
            this.barSubItemCategories.Name = "barSubItemCategories";
            this.barSubItemCategories.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large;
            // 
            // barButtonItemClearCategories
            // 
            this.barButtonItemClearCategories.Caption = "Clear All Categories";
            this.barButtonItemClearCategories.Enabled = false;
            this.barButtonItemClearCategories.Id = 43;
            this.barButtonItemClearCategories.Name = "barButtonItemClearCategories";
            // 
            // barButtonItemOpen
            // 
            this.barButtonItemOpen.Caption = "Open";
            this.barButtonItemOpen.Id = 44;
            this.barButtonItemOpen.ImageIndex = 39;
            this.barButtonItemOpen.Name = "barButtonItemOpen";
            this.barButtonItemOpen.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large;
            // 
            // barButtonItemMarkAsRead
            // 
            this.barButtonItemMarkAsRead.Caption = "Unread/Read";
            this.barButtonItemMarkAsRead.Id = 54;
            this.barButtonItemMarkAsRead.ImageIndex = 39;
            this.barButtonItemMarkAsRead.Name = "barButtonItemMarkAsRead";
            this.barButtonItemMarkAsRead.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large;
            // 
            // barButtonItemInbox
            // 
            this.barButtonItemInbox.Caption = "Inbox";
            this.barButtonItemInbox.Id = 57;
            this.barButtonItemInbox.ImageIndex = 2;
            this.barButtonItemInbox.ItemInMenuAppearance.Normal.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(224)))), ((int)(((byte)(224)))), ((int)(((byte)(224)))));
            this.barButtonItemInbox.ItemInMenuAppearance.Normal.Options.UseBackColor = true;
            this.barButtonItemInbox.Name = "barButtonItemInbox";
            this.barButtonItemInbox.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large;
            // 
            // barButtonItemContacts
            // 
            this.barButtonItemContacts.Caption = "Contacts";
            this.barButtonItemContacts.Id = 58;
            this.barButtonItemContacts.ImageIndex = 3;
            this.barButtonItemContacts.ItemInMenuAppearance.Normal.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(224)))), ((int)(((byte)(224)))), ((int)(((byte)(224)))));
            this.barButtonItemContacts.ItemInMenuAppearance.Normal.Options.UseBackColor = true;
            this.barButtonItemContacts.Name = "barButtonItemContacts";
            this.barButtonItemContacts.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large;
            // 
            // barButtonItemCalendar
            // 
            this.barButtonItemCalendar.Caption = "Calendar";
            this.barButtonItemCalendar.Id = 59;
            this.barButtonItemCalendar.ImageIndex = 4;
            this.barButtonItemCalendar.ItemInMenuAppearance.Normal.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(224)))), ((int)(((byte)(224)))), ((int)(((byte)(224)))));
            this.barButtonItemCalendar.ItemInMenuAppearance.Normal.Options.UseBackColor = true;
            this.barButtonItemCalendar.Name = "barButtonItemCalendar";
            this.barButtonItemCalendar.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large;
            // 
            // barButtonItemTasks
            // 
            this.barButtonItemTasks.Caption = "Tasks";
            this.barButtonItemTasks.Id = 60;
            this.barButtonItemTasks.ImageIndex = 5;
            this.barButtonItemTasks.ItemInMenuAppearance.Normal.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(224)))), ((int)(((byte)(224)))), ((int)(((byte)(224)))));
            this.barButtonItemTasks.ItemInMenuAppearance.Normal.Options.UseBackColor = true;
            this.barButtonItemTasks.Name = "barButtonItemTasks";
            this.barButtonItemTasks.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large;
            // 
            // barButtonItemMoveTo
            // 
            this.barButtonItemMoveTo.Caption = "Move To (Coming soon)...";
            this.barButtonItemMoveTo.Enabled = false;
            this.barButtonItemMoveTo.Id = 61;
            this.barButtonItemMoveTo.ImageIndex = 12;
            this.barButtonItemMoveTo.Name = "barButtonItemMoveTo";
            // 
            // MainRadialMenu
            // 
            this.MainRadialMenu.BorderColor = System.Drawing.Color.Black;
            this.MainRadialMenu.Glyph = global::Ralberen.TouchAndGestures.Properties.Resources.icons32X32_MailPlug;
            this.MainRadialMenu.ItemLinks.Add(this.barButtonItemInbox);
            this.MainRadialMenu.ItemLinks.Add(this.barSubItemFlags);
            this.MainRadialMenu.ItemLinks.Add(this.barButtonItemContacts);
            this.MainRadialMenu.ItemLinks.Add(this.barSubItemCategories);
            this.MainRadialMenu.ItemLinks.Add(this.barButtonItemCalendar);
            this.MainRadialMenu.ItemLinks.Add(this.barButtonItemMarkAsRead);
            this.MainRadialMenu.ItemLinks.Add(this.barButtonItemTasks);
            this.MainRadialMenu.ItemLinks.Add(this.barButtonItemMoveTo);
            this.MainRadialMenu.MenuColor = System.Drawing.Color.Maroon;
            this.MainRadialMenu.MenuRadius = 250;
            this.MainRadialMenu.Name = "MainRadialMenu";
            this.MainRadialMenu.Ribbon = this.ribbonControl1;
            this.MainRadialMenu.SubMenuHoverColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(192)))), ((int)(((byte)(192)))));
            // 
            // MainMenu
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.Color.Transparent;
            this.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None;
            this.Controls.Add(this.ribbonControl1);
            this.DoubleBuffered = true;
            this.Name = "MainMenu";
            this.Size = new System.Drawing.Size(34, 34);
            ((System.ComponentModel.ISupportInitialize)(this.ribbonControl1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.MainRadialMenu)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion

        private DevExpress.XtraBars.Ribbon.RibbonControl ribbonControl1;
        private DevExpress.XtraBars.BarButtonItem barButtonItemDelete;
        private DevExpress.XtraBars.BarSubItem barSubItemFlags;
        private DevExpress.LookAndFeel.DefaultLookAndFeel defaultLookAndFeel1;
        private DevExpress.XtraBars.BarSubItem barSubItemCategories;
        private System.Windows.Forms.ImageList imageList1;
        private DevExpress.XtraBars.BarButtonItem barButtonItemFlagCustom;
        private DevExpress.XtraBars.BarButtonItem barButtonItemFlagAddReminder;
        private DevExpress.XtraBars.BarButtonItem barButtonItemClearCategories;
        private DevExpress.XtraBars.BarButtonItem barButtonItemOpen;
        private DevExpress.XtraBars.BarCheckItem barCheckItemToday;
        private DevExpress.XtraBars.BarCheckItem barCheckItemTomorrow;
        private DevExpress.XtraBars.BarCheckItem barCheckItemThisWeek;
        private DevExpress.XtraBars.BarCheckItem barCheckItemNextWeek;
        private DevExpress.XtraBars.BarCheckItem barCheckItemNoDate;
        private DevExpress.XtraBars.BarCheckItem barCheckItemMarkComplete;
        private DevExpress.XtraBars.BarButtonItem barButtonItemMarkAsRead;
        internal Ralberen.TouchAndGestures.Objects.MyRadialMenu MainRadialMenu;
        private DevExpress.XtraBars.BarButtonItem barButtonItemInbox;
        private DevExpress.XtraBars.BarButtonItem barButtonItemContacts;
        private DevExpress.XtraBars.BarButtonItem barButtonItemCalendar;
        private DevExpress.XtraBars.BarButtonItem barButtonItemTasks;
        private DevExpress.XtraBars.BarButtonItem barButtonItemMoveTo;
    }
}
