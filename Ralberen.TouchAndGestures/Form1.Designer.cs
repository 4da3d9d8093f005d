namespace Ralberen.TouchAndGestures
{
    partial class Form1
    {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            DevExpress.Utils.SuperToolTip superToolTip1 = new DevExpress.Utils.SuperToolTip();
            DevExpress.Utils.ToolTipTitleItem toolTipTitleItem1 = new DevExpress.Utils.ToolTipTitleItem();
            DevExpress.Utils.SuperToolTip superToolTip2 = new DevExpress.Utils.SuperToolTip();
            DevExpress.Utils.ToolTipTitleItem toolTipTitleItem2 = new DevExpress.Utils.ToolTipTitleItem();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(Form1));
            this.popupMenu1 = new DevExpress.XtraBars.PopupMenu(this.components);
            this.barLBOpen = new DevExpress.XtraBars.BarLargeButtonItem();
            this.barLBNew = new DevExpress.XtraBars.BarLargeButtonItem();
            this.barLBReply = new DevExpress.XtraBars.BarLargeButtonItem();
            this.barLBReplyAll = new DevExpress.XtraBars.BarLargeButtonItem();
            this.barLBForward = new DevExpress.XtraBars.BarLargeButtonItem();
            this.barLBNewAppointment = new DevExpress.XtraBars.BarLargeButtonItem();
            this.barLBNewContact = new DevExpress.XtraBars.BarLargeButtonItem();
            this.barLBNewTask = new DevExpress.XtraBars.BarLargeButtonItem();
            this.barManager1 = new DevExpress.XtraBars.BarManager(this.components);
            this.TouchBar = new DevExpress.XtraBars.Bar();
            this.barLBDo = new DevExpress.XtraBars.BarLargeButtonItem();
            this.barLBQuickCategory = new DevExpress.XtraBars.BarLargeButtonItem();
            this.barLBQuickFlag = new DevExpress.XtraBars.BarLargeButtonItem();
            this.barSubItemSettings = new DevExpress.XtraBars.BarSubItem();
            this.barLBSwitchTouchPadLayout = new DevExpress.XtraBars.BarLargeButtonItem();
            this.barLBSwitch = new DevExpress.XtraBars.BarLargeButtonItem();
            this.barLBTransparency = new DevExpress.XtraBars.BarLargeButtonItem();
            this.barLBClose = new DevExpress.XtraBars.BarLargeButtonItem();
            this.barSubItemActions = new DevExpress.XtraBars.BarSubItem();
            this.barLBDelete = new DevExpress.XtraBars.BarLargeButtonItem();
            this.barLBUnread = new DevExpress.XtraBars.BarLargeButtonItem();
            this.barLBGo = new DevExpress.XtraBars.BarLargeButtonItem();
            this.barDockControlTop = new DevExpress.XtraBars.BarDockControl();
            this.barDockControlBottom = new DevExpress.XtraBars.BarDockControl();
            this.barDockControlLeft = new DevExpress.XtraBars.BarDockControl();
            this.barDockControlRight = new DevExpress.XtraBars.BarDockControl();
            this.imageListLarge = new System.Windows.Forms.ImageList(this.components);
            this.popupMenu2 = new DevExpress.XtraBars.PopupMenu(this.components);
            ((System.ComponentModel.ISupportInitialize)(this.popupMenu1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.barManager1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.popupMenu2)).BeginInit();
            this.SuspendLayout();
            // 
            // popupMenu1
            // 
            this.popupMenu1.LinksPersistInfo.AddRange(new DevExpress.XtraBars.LinkPersistInfo[] {
            new DevExpress.XtraBars.LinkPersistInfo(this.barLBOpen),
            new DevExpress.XtraBars.LinkPersistInfo(this.barLBNew, true),
            new DevExpress.XtraBars.LinkPersistInfo(this.barLBReply, true),
            new DevExpress.XtraBars.LinkPersistInfo(this.barLBReplyAll),
            new DevExpress.XtraBars.LinkPersistInfo(this.barLBForward),
            new DevExpress.XtraBars.LinkPersistInfo(this.barLBNewAppointment, true),
            new DevExpress.XtraBars.LinkPersistInfo(this.barLBNewContact),
            new DevExpress.XtraBars.LinkPersistInfo(this.barLBNewTask)});
            this.popupMenu1.Manager = this.barManager1;
            this.popupMenu1.Name = "popupMenu1";
            // 
            // barLBOpen
            // 
            this.barLBOpen.Caption = "Open";
            this.barLBOpen.Glyph = global::Ralberen.TouchAndGestures.Properties.Resources.mail_view;
            this.barLBOpen.Id = 7;
            this.barLBOpen.LargeImageIndex = 25;
            this.barLBOpen.Name = "barLBOpen";
            // 
            // barLBNew
            // 
            this.barLBNew.Caption = "New";
            this.barLBNew.Glyph = global::Ralberen.TouchAndGestures.Properties.Resources.mail_write;
            this.barLBNew.Id = 10;
            this.barLBNew.LargeGlyph = global::Ralberen.TouchAndGestures.Properties.Resources.mail_write;
            this.barLBNew.LargeImageIndex = 28;
            this.barLBNew.Name = "barLBNew";
            this.barLBNew.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph;
            // 
            // barLBReply
            // 
            this.barLBReply.Caption = "Reply";
            this.barLBReply.Glyph = global::Ralberen.TouchAndGestures.Properties.Resources.mail_out;
            this.barLBReply.Id = 11;
            this.barLBReply.Name = "barLBReply";
            // 
            // barLBReplyAll
            // 
            this.barLBReplyAll.Caption = "Reply All";
            this.barLBReplyAll.Glyph = global::Ralberen.TouchAndGestures.Properties.Resources.mail_out;
            this.barLBReplyAll.Id = 12;
            this.barLBReplyAll.Name = "barLBReplyAll";
            // 
            // barLBForward
            // 
            this.barLBForward.Caption = "Forward";
            this.barLBForward.Glyph = global::Ralberen.TouchAndGestures.Properties.Resources.mail_forward;
            this.barLBForward.Id = 13;
            this.barLBForward.Name = "barLBForward";
            // 
            // barLBNewAppointment
            // 
            this.barLBNewAppointment.Caption = "New Appointment";
            this.barLBNewAppointment.Glyph = global::Ralberen.TouchAndGestures.Properties.Resources.OLKFSTUB_DLL_04_09;
            this.barLBNewAppointment.Id = 15;
            this.barLBNewAppointment.Name = "barLBNewAppointment";
            // 
            // barLBNewContact
            // 
            this.barLBNewContact.Caption = "New Contact";
            this.barLBNewContact.Glyph = global::Ralberen.TouchAndGestures.Properties.Resources.OLKFSTUB_DLL_03_09;
            this.barLBNewContact.Id = 14;
            this.barLBNewContact.Name = "barLBNewContact";
            // 
            // barLBNewTask
            // 
            this.barLBNewTask.Caption = "New Task";
            this.barLBNewTask.Glyph = global::Ralberen.TouchAndGestures.Properties.Resources.OLKFSTUB_DLL_05_09;
            this.barLBNewTask.Id = 16;
            this.barLBNewTask.Name = "barLBNewTask";
            // 
            // barManager1
            // 
            this.barManager1.AutoSaveInRegistry = true;
            this.barManager1.Bars.AddRange(new DevExpress.XtraBars.Bar[] {
            this.TouchBar});
            this.barManager1.DockControls.Add(this.barDockControlTop);
            this.barManager1.DockControls.Add(this.barDockControlBottom);
            this.barManager1.DockControls.Add(this.barDockControlLeft);
            this.barManager1.DockControls.Add(this.barDockControlRight);
            this.barManager1.Form = this;
            this.barManager1.Images = this.imageListLarge;
            this.barManager1.Items.AddRange(new DevExpress.XtraBars.BarItem[] {
            this.barLBDo,
            this.barLBQuickCategory,
            this.barLBQuickFlag,
            this.barLBDelete,
            this.barSubItemActions,
            this.barLBOpen,
            this.barLBUnread,
            this.barLBGo,
            this.barLBNew,
            this.barLBReply,
            this.barLBReplyAll,
            this.barLBForward,
            this.barLBNewContact,
            this.barLBNewAppointment,
            this.barLBNewTask,
            this.barSubItemSettings,
            this.barLBSwitch,
            this.barLBClose,
            this.barLBSwitchTouchPadLayout,
            this.barLBTransparency});
            this.barManager1.LargeImages = this.imageListLarge;
            this.barManager1.MaxItemId = 27;
            this.barManager1.RegistryPath = "HKEY_CURRENT_USER\\Software\\Outlook Ralberen\\Touch and Gestures";
            // 
            // TouchBar
            // 
            this.TouchBar.BarAppearance.Normal.BackColor = System.Drawing.Color.Transparent;
            this.TouchBar.BarAppearance.Normal.Options.UseBackColor = true;
            this.TouchBar.BarItemHorzIndent = 20;
            this.TouchBar.BarName = "TouchBar";
            this.TouchBar.CanDockStyle = ((DevExpress.XtraBars.BarCanDockStyle)((((DevExpress.XtraBars.BarCanDockStyle.Left | DevExpress.XtraBars.BarCanDockStyle.Top) 
            | DevExpress.XtraBars.BarCanDockStyle.Right) 
            | DevExpress.XtraBars.BarCanDockStyle.Bottom)));
            this.TouchBar.DockCol = 0;
            this.TouchBar.DockRow = 0;
            this.TouchBar.DockStyle = DevExpress.XtraBars.BarDockStyle.Bottom;
            this.TouchBar.FloatLocation = new System.Drawing.Point(592, 401);
            this.TouchBar.LinksPersistInfo.AddRange(new DevExpress.XtraBars.LinkPersistInfo[] {
            new DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.KeyTip, this.barLBDo, "", false, true, true, 0, null, DevExpress.XtraBars.BarItemPaintStyle.Standard, "OPEN THE DOWHEEL", ""),
            new DevExpress.XtraBars.LinkPersistInfo(this.barLBQuickCategory),
            new DevExpress.XtraBars.LinkPersistInfo(this.barLBQuickFlag),
            new DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.KeyTip, this.barSubItemSettings, "", false, true, true, 0, null, DevExpress.XtraBars.BarItemPaintStyle.Standard, "SETTINGS MENU (CTRL+A)", ""),
            new DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.KeyTip, this.barSubItemActions, "", false, true, true, 0, null, DevExpress.XtraBars.BarItemPaintStyle.Standard, "ACTIONS MENU (CTRL+B)", ""),
            new DevExpress.XtraBars.LinkPersistInfo(this.barLBDelete),
            new DevExpress.XtraBars.LinkPersistInfo(this.barLBOpen),
            new DevExpress.XtraBars.LinkPersistInfo(this.barLBUnread),
            new DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.KeyTip, this.barLBGo, "", false, true, true, 0, null, DevExpress.XtraBars.BarItemPaintStyle.Standard, "OPEN THE GOWHEEL", "")});
            this.TouchBar.Offset = 203;
            this.TouchBar.OptionsBar.DisableClose = true;
            this.TouchBar.OptionsBar.DrawDragBorder = false;
            this.TouchBar.OptionsBar.MultiLine = true;
            this.TouchBar.Text = "TouchBar";
            this.TouchBar.Visible = false;
            // 
            // barLBDo
            // 
            this.barLBDo.Caption = "Do";
            this.barLBDo.Id = 1;
            this.barLBDo.LargeImageIndex = 20;
            this.barLBDo.Name = "barLBDo";
            toolTipTitleItem1.Text = "Open the DOWheel";
            superToolTip1.Items.Add(toolTipTitleItem1);
            this.barLBDo.SuperTip = superToolTip1;
            // 
            // barLBQuickCategory
            // 
            this.barLBQuickCategory.Caption = "FastCat";
            this.barLBQuickCategory.Id = 2;
            this.barLBQuickCategory.ItemAppearance.Normal.Options.UseTextOptions = true;
            this.barLBQuickCategory.ItemAppearance.Normal.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap;
            this.barLBQuickCategory.LargeImageIndex = 11;
            this.barLBQuickCategory.Name = "barLBQuickCategory";
            // 
            // barLBQuickFlag
            // 
            this.barLBQuickFlag.Caption = "FastFlag";
            this.barLBQuickFlag.Id = 3;
            this.barLBQuickFlag.ItemAppearance.Normal.Options.UseTextOptions = true;
            this.barLBQuickFlag.ItemAppearance.Normal.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap;
            this.barLBQuickFlag.LargeImageIndex = 26;
            this.barLBQuickFlag.Name = "barLBQuickFlag";
            // 
            // barSubItemSettings
            // 
            this.barSubItemSettings.Glyph = global::Ralberen.TouchAndGestures.Properties.Resources.gear;
            this.barSubItemSettings.Hint = "Settings menu";
            this.barSubItemSettings.Id = 17;
            this.barSubItemSettings.ItemShortcut = new DevExpress.XtraBars.BarShortcut((System.Windows.Forms.Keys.Control | System.Windows.Forms.Keys.A));
            this.barSubItemSettings.LinksPersistInfo.AddRange(new DevExpress.XtraBars.LinkPersistInfo[] {
            new DevExpress.XtraBars.LinkPersistInfo(this.barLBSwitchTouchPadLayout),
            new DevExpress.XtraBars.LinkPersistInfo(this.barLBSwitch),
            new DevExpress.XtraBars.LinkPersistInfo(this.barLBTransparency),
            new DevExpress.XtraBars.LinkPersistInfo(this.barLBClose, true)});
            this.barSubItemSettings.Name = "barSubItemSettings";
            this.barSubItemSettings.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph;
            toolTipTitleItem2.Text = "Settings Menu (CTRL+A)";
            superToolTip2.Items.Add(toolTipTitleItem2);
            this.barSubItemSettings.SuperTip = superToolTip2;
            // 
            // barLBSwitchTouchPadLayout
            // 
            this.barLBSwitchTouchPadLayout.Caption = "Vertical Layout";
            this.barLBSwitchTouchPadLayout.Glyph = global::Ralberen.TouchAndGestures.Properties.Resources.layout_vertical;
            this.barLBSwitchTouchPadLayout.Id = 20;
            this.barLBSwitchTouchPadLayout.Name = "barLBSwitchTouchPadLayout";
            this.barLBSwitchTouchPadLayout.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph;
            // 
            // barLBSwitch
            // 
            this.barLBSwitch.Caption = "Switch to TouchPad";
            this.barLBSwitch.Glyph = global::Ralberen.TouchAndGestures.Properties.Resources.icons32X32_MailPlug;
            this.barLBSwitch.Id = 18;
            this.barLBSwitch.Name = "barLBSwitch";
            this.barLBSwitch.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph;
            // 
            // barLBTransparency
            // 
            this.barLBTransparency.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check;
            this.barLBTransparency.Caption = "Transparency";
            this.barLBTransparency.CloseSubMenuOnClick = false;
            this.barLBTransparency.Down = true;
            this.barLBTransparency.Id = 22;
            this.barLBTransparency.Name = "barLBTransparency";
            // 
            // barLBClose
            // 
            this.barLBClose.Caption = "Close";
            this.barLBClose.Glyph = global::Ralberen.TouchAndGestures.Properties.Resources._329;
            this.barLBClose.Id = 19;
            this.barLBClose.Name = "barLBClose";
            // 
            // barSubItemActions
            // 
            this.barSubItemActions.Glyph = global::Ralberen.TouchAndGestures.Properties.Resources.mail_out;
            this.barSubItemActions.Hint = "Actions menu";
            this.barSubItemActions.Id = 6;
            this.barSubItemActions.ItemShortcut = new DevExpress.XtraBars.BarShortcut((System.Windows.Forms.Keys.Control | System.Windows.Forms.Keys.B));
            this.barSubItemActions.LinksPersistInfo.AddRange(new DevExpress.XtraBars.LinkPersistInfo[] {
            new DevExpress.XtraBars.LinkPersistInfo(this.barLBNew),
            new DevExpress.XtraBars.LinkPersistInfo(this.barLBReply, true),
            new DevExpress.XtraBars.LinkPersistInfo(this.barLBReplyAll),
            new DevExpress.XtraBars.LinkPersistInfo(this.barLBForward),
            new DevExpress.XtraBars.LinkPersistInfo(this.barLBNewContact, true),
            new DevExpress.XtraBars.LinkPersistInfo(this.barLBNewAppointment),
            new DevExpress.XtraBars.LinkPersistInfo(this.barLBNewTask)});
            this.barSubItemActions.Name = "barSubItemActions";
            this.barSubItemActions.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph;
            this.barSubItemActions.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large;
            // 
            // barLBDelete
            // 
            this.barLBDelete.Caption = "Delete";
            this.barLBDelete.Id = 4;
            this.barLBDelete.LargeImageIndex = 1;
            this.barLBDelete.Name = "barLBDelete";
            // 
            // barLBUnread
            // 
            this.barLBUnread.Caption = "Unread/Read";
            this.barLBUnread.Id = 8;
            this.barLBUnread.LargeImageIndex = 23;
            this.barLBUnread.Name = "barLBUnread";
            // 
            // barLBGo
            // 
            this.barLBGo.Caption = "Go";
            this.barLBGo.Id = 9;
            this.barLBGo.LargeImageIndex = 22;
            this.barLBGo.Name = "barLBGo";
            // 
            // barDockControlTop
            // 
            this.barDockControlTop.CausesValidation = false;
            this.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top;
            this.barDockControlTop.Location = new System.Drawing.Point(0, 0);
            this.barDockControlTop.Size = new System.Drawing.Size(284, 0);
            // 
            // barDockControlBottom
            // 
            this.barDockControlBottom.CausesValidation = false;
            this.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.barDockControlBottom.Location = new System.Drawing.Point(0, 38);
            this.barDockControlBottom.Size = new System.Drawing.Size(284, 224);
            // 
            // barDockControlLeft
            // 
            this.barDockControlLeft.CausesValidation = false;
            this.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left;
            this.barDockControlLeft.Location = new System.Drawing.Point(0, 0);
            this.barDockControlLeft.Size = new System.Drawing.Size(0, 38);
            // 
            // barDockControlRight
            // 
            this.barDockControlRight.CausesValidation = false;
            this.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right;
            this.barDockControlRight.Location = new System.Drawing.Point(284, 0);
            this.barDockControlRight.Size = new System.Drawing.Size(0, 38);
            // 
            // imageListLarge
            // 
            this.imageListLarge.ImageStream = ((System.Windows.Forms.ImageListStreamer)(resources.GetObject("imageListLarge.ImageStream")));
            this.imageListLarge.TransparentColor = System.Drawing.Color.Transparent;
            this.imageListLarge.Images.SetKeyName(0, "OUTLLIBR_DLL_177_01.ico");
            this.imageListLarge.Images.SetKeyName(1, "delete.ICO");
            this.imageListLarge.Images.SetKeyName(2, "OLKFSTUB_DLL_02_09.ico");
            this.imageListLarge.Images.SetKeyName(3, "OLKFSTUB_DLL_03_09.ico");
            this.imageListLarge.Images.SetKeyName(4, "OLKFSTUB_DLL_04_09.ico");
            this.imageListLarge.Images.SetKeyName(5, "OLKFSTUB_DLL_05_09.ico");
            this.imageListLarge.Images.SetKeyName(6, "OUTLLIBR_DLL_2.JPG.jpg");
            this.imageListLarge.Images.SetKeyName(7, "OUTLLIBR_DLL_5.JPG.jpg");
            this.imageListLarge.Images.SetKeyName(8, "OUTLLIBR_DLL_130_02.ico");
            this.imageListLarge.Images.SetKeyName(9, "OUTLLIBR_DLL_170_03.ico");
            this.imageListLarge.Images.SetKeyName(10, "OUTLLIBR_DLL_007_04.ico");
            this.imageListLarge.Images.SetKeyName(11, "OUTLLIBR_DLL_178_02.ico");
            this.imageListLarge.Images.SetKeyName(12, "OUTLOOK_EXE_02_07.ico");
            this.imageListLarge.Images.SetKeyName(13, "arrow_right_blue.ico");
            this.imageListLarge.Images.SetKeyName(14, "OUTLLIBR_DLL_2B.JPG.jpg");
            this.imageListLarge.Images.SetKeyName(15, "arrow_down_blue.ico");
            this.imageListLarge.Images.SetKeyName(16, "arrow_left_blue.ico");
            this.imageListLarge.Images.SetKeyName(17, "arrow_up_blue.ico");
            this.imageListLarge.Images.SetKeyName(18, "CategoriesDisabled.ico");
            this.imageListLarge.Images.SetKeyName(19, "FlagsDisabled.ico");
            this.imageListLarge.Images.SetKeyName(20, "do.png");
            this.imageListLarge.Images.SetKeyName(21, "gear.ico");
            this.imageListLarge.Images.SetKeyName(22, "go.png");
            this.imageListLarge.Images.SetKeyName(23, "mail.ico");
            this.imageListLarge.Images.SetKeyName(24, "mail_out.ico");
            this.imageListLarge.Images.SetKeyName(25, "mail_view.ico");
            this.imageListLarge.Images.SetKeyName(26, "flag_red.ico");
            this.imageListLarge.Images.SetKeyName(27, "mail_forward.ico");
            this.imageListLarge.Images.SetKeyName(28, "mail_write.ico");
            // 
            // popupMenu2
            // 
            this.popupMenu2.LinksPersistInfo.AddRange(new DevExpress.XtraBars.LinkPersistInfo[] {
            new DevExpress.XtraBars.LinkPersistInfo(this.barLBSwitch),
            new DevExpress.XtraBars.LinkPersistInfo(this.barLBTransparency),
            new DevExpress.XtraBars.LinkPersistInfo(this.barLBClose, true)});
            this.popupMenu2.Manager = this.barManager1;
            this.popupMenu2.Name = "popupMenu2";
            // 
            // Form1
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(284, 262);
            this.Controls.Add(this.barDockControlLeft);
            this.Controls.Add(this.barDockControlRight);
            this.Controls.Add(this.barDockControlBottom);
            this.Controls.Add(this.barDockControlTop);
            this.Name = "Form1";
            this.Text = "Form1";
            ((System.ComponentModel.ISupportInitialize)(this.popupMenu1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.barManager1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.popupMenu2)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion

        private DevExpress.XtraBars.PopupMenu popupMenu1;
        private DevExpress.XtraBars.BarLargeButtonItem barLBOpen;
        private DevExpress.XtraBars.BarLargeButtonItem barLBNew;
        private DevExpress.XtraBars.BarLargeButtonItem barLBReply;
        private DevExpress.XtraBars.BarLargeButtonItem barLBReplyAll;
        private DevExpress.XtraBars.BarLargeButtonItem barLBForward;
        private DevExpress.XtraBars.BarLargeButtonItem barLBNewAppointment;
        private DevExpress.XtraBars.BarLargeButtonItem barLBNewContact;
        private DevExpress.XtraBars.BarLargeButtonItem barLBNewTask;
        private DevExpress.XtraBars.BarManager barManager1;
        private DevExpress.XtraBars.Bar TouchBar;
        private DevExpress.XtraBars.BarLargeButtonItem barLBDo;
        private DevExpress.XtraBars.BarLargeButtonItem barLBQuickCategory;
        private DevExpress.XtraBars.BarLargeButtonItem barLBQuickFlag;
        private DevExpress.XtraBars.BarSubItem barSubItemSettings;
        private DevExpress.XtraBars.BarLargeButtonItem barLBSwitchTouchPadLayout;
        private DevExpress.XtraBars.BarLargeButtonItem barLBSwitch;
        private DevExpress.XtraBars.BarLargeButtonItem barLBTransparency;
        private DevExpress.XtraBars.BarLargeButtonItem barLBClose;
        private DevExpress.XtraBars.BarSubItem barSubItemActions;
        private DevExpress.XtraBars.BarLargeButtonItem barLBDelete;
        private DevExpress.XtraBars.BarLargeButtonItem barLBUnread;
        private DevExpress.XtraBars.BarLargeButtonItem barLBGo;
        private DevExpress.XtraBars.BarDockControl barDockControlTop;
        private DevExpress.XtraBars.BarDockControl barDockControlBottom;
        private DevExpress.XtraBars.BarDockControl barDockControlLeft;
        private DevExpress.XtraBars.BarDockControl barDockControlRight;
        private System.Windows.Forms.ImageList imageListLarge;
        private DevExpress.XtraBars.PopupMenu popupMenu2;
    }
}
