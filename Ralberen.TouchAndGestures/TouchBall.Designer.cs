namespace Ralberen.TouchAndGestures
{
    partial class TouchBall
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
            DevExpress.Utils.SuperToolTip superToolTip3 = new DevExpress.Utils.SuperToolTip();
            DevExpress.Utils.ToolTipTitleItem toolTipTitleItem3 = new DevExpress.Utils.ToolTipTitleItem();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(TouchBall));
            this.radTitleBar1 = new Telerik.WinControls.UI.RadTitleBar();
            this.toolTip1 = new System.Windows.Forms.ToolTip(this.components);
            this.navigatorMenu1 = new Ralberen.TouchAndGestures.Controls.NavigatorMenu();
            this.triageMenu1 = new Ralberen.TouchAndGestures.Controls.TriageMenu();
            this.cmdDelete = new System.Windows.Forms.Button();
            this.cmdMarkAsRead = new System.Windows.Forms.Button();
            this.cmdPrevious = new System.Windows.Forms.Button();
            this.dropDownButtonActions = new DevExpress.XtraEditors.DropDownButton();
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
            this.cmdNext = new System.Windows.Forms.Button();
            this.cmdDown = new System.Windows.Forms.Button();
            this.cmdUp = new System.Windows.Forms.Button();
            this.cmdQuickFlag = new System.Windows.Forms.Button();
            this.cmdQuickCategory = new System.Windows.Forms.Button();
            this.dropDownButtonSettings = new DevExpress.XtraEditors.DropDownButton();
            this.popupMenu2 = new DevExpress.XtraBars.PopupMenu(this.components);
            this.ellipseShape1 = new Telerik.WinControls.EllipseShape();
            this.mainMenu1 = new Ralberen.TouchAndGestures.Controls.MainMenu();
            ((System.ComponentModel.ISupportInitialize)(this.radTitleBar1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.popupMenu1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.barManager1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.popupMenu2)).BeginInit();
            this.SuspendLayout();
            // 
            // radTitleBar1
            // 
            this.radTitleBar1.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.radTitleBar1.BackColor = System.Drawing.Color.FromArgb(186, 21, 21);
            this.radTitleBar1.ForeColor = System.Drawing.Color.White;
            this.radTitleBar1.Location = new System.Drawing.Point(1, 1);
            this.radTitleBar1.Name = "radTitleBar1";
            this.radTitleBar1.RootElement.ApplyShapeToControl = true;
            this.radTitleBar1.RootElement.ClipDrawing = false;
            this.radTitleBar1.RootElement.Opacity = 0D;
            this.radTitleBar1.Size = new System.Drawing.Size(298, 44);
            this.radTitleBar1.TabIndex = 0;
            this.radTitleBar1.TabStop = false;
            this.radTitleBar1.Text = "...................TouchBall.................";
            this.toolTip1.SetToolTip(this.radTitleBar1, "Click and drag to move the TouchBall; double-click to toggle between TouchBall and TouchBar modes");
            this.radTitleBar1.Click += new System.EventHandler(this.radTitleBar1_Click);
            // 
            // navigatorMenu1
            // 
            this.navigatorMenu1.BackColor = System.Drawing.Color.Transparent;
            this.navigatorMenu1.BackgroundImage = global::Ralberen.TouchAndGestures.Properties.Resources.go;
            this.navigatorMenu1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center;
            this.navigatorMenu1.Location = new System.Drawing.Point(169, 80);
            this.navigatorMenu1.Name = "navigatorMenu1";
            this.navigatorMenu1.Size = new System.Drawing.Size(32, 32);
            this.navigatorMenu1.TabIndex = 5;
            this.toolTip1.SetToolTip(this.navigatorMenu1, "Open the GOwheel");
            this.navigatorMenu1.Visible = false;
            this.navigatorMenu1.Load += new System.EventHandler(this.navigatorMenu1_Load);
            // 
            // triageMenu1
            // 
            this.triageMenu1.BackColor = System.Drawing.Color.Transparent;
            this.triageMenu1.BackgroundImage = global::Ralberen.TouchAndGestures.Properties.Resources._do;
            this.triageMenu1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center;
            this.triageMenu1.Location = new System.Drawing.Point(103, 80);
            this.triageMenu1.Name = "triageMenu1";
            this.triageMenu1.Size = new System.Drawing.Size(32, 32);
            this.triageMenu1.TabIndex = 4;
            this.toolTip1.SetToolTip(this.triageMenu1, "Open the DOwheel");
            this.triageMenu1.Visible = false;
            // 
            // cmdDelete
            // 
            this.cmdDelete.BackgroundImage = global::Ralberen.TouchAndGestures.Properties.Resources.delete;
            this.cmdDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom;
            this.cmdDelete.Cursor = System.Windows.Forms.Cursors.Hand;
            this.cmdDelete.FlatAppearance.BorderSize = 0;
            this.cmdDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.cmdDelete.Location = new System.Drawing.Point(43, 197);
            this.cmdDelete.Name = "cmdDelete";
            this.cmdDelete.Size = new System.Drawing.Size(32, 32);
            this.cmdDelete.TabIndex = 11;
            this.toolTip1.SetToolTip(this.cmdDelete, "Delete the selected item");
            this.cmdDelete.UseVisualStyleBackColor = false;
            this.cmdDelete.Click += new System.EventHandler(this.cmdDelete_Click);
            // 
            // cmdMarkAsRead
            // 
            this.cmdMarkAsRead.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom;
            this.cmdMarkAsRead.Cursor = System.Windows.Forms.Cursors.Hand;
            this.cmdMarkAsRead.FlatAppearance.BorderSize = 0;
            this.cmdMarkAsRead.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.cmdMarkAsRead.Image = global::Ralberen.TouchAndGestures.Properties.Resources.OLKFSTUB_DLL_02_09;
            this.cmdMarkAsRead.Location = new System.Drawing.Point(218, 197);
            this.cmdMarkAsRead.Name = "cmdMarkAsRead";
            this.cmdMarkAsRead.Size = new System.Drawing.Size(32, 32);
            this.cmdMarkAsRead.TabIndex = 12;
            this.toolTip1.SetToolTip(this.cmdMarkAsRead, "Marks the message as read/unread");
            this.cmdMarkAsRead.UseVisualStyleBackColor = false;
            this.cmdMarkAsRead.Click += new System.EventHandler(this.cmdMarkAsRead_Click);
            // 
            // cmdPrevious
            // 
            this.cmdPrevious.BackgroundImage = global::Ralberen.TouchAndGestures.Properties.Resources.arrow_left_blue;
            this.cmdPrevious.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center;
            this.cmdPrevious.Cursor = System.Windows.Forms.Cursors.Hand;
            this.cmdPrevious.FlatAppearance.BorderSize = 0;
            this.cmdPrevious.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.cmdPrevious.Location = new System.Drawing.Point(12, 134);
            this.cmdPrevious.Name = "cmdPrevious";
            this.cmdPrevious.Size = new System.Drawing.Size(32, 32);
            this.cmdPrevious.TabIndex = 6;
            this.toolTip1.SetToolTip(this.cmdPrevious, "Select the previous message");
            this.cmdPrevious.UseVisualStyleBackColor = false;
            this.cmdPrevious.Click += new System.EventHandler(this.cmdPrevious_Click);
            // 
            // dropDownButtonActions
            // 
            this.dropDownButtonActions.Appearance.BackColor = System.Drawing.Color.White;
            this.dropDownButtonActions.Appearance.Options.UseBackColor = true;
            this.dropDownButtonActions.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Flat;
            this.dropDownButtonActions.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide;
            this.dropDownButtonActions.DropDownControl = this.popupMenu1;
            this.dropDownButtonActions.ImageIndex = 24;
            this.dropDownButtonActions.ImageList = this.imageListLarge;
            this.dropDownButtonActions.Location = new System.Drawing.Point(188, 130);
            this.dropDownButtonActions.MenuManager = this.barManager1;
            this.dropDownButtonActions.Name = "dropDownButtonActions";
            this.dropDownButtonActions.Size = new System.Drawing.Size(54, 34);
            this.dropDownButtonActions.TabIndex = 9;
            this.toolTip1.SetToolTip(this.dropDownButtonActions, "Display the Item Actions menu");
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
            this.barLBOpen.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(this.barLBOpen_ItemClick);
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
            this.barLBNew.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(this.barLBNew_ItemClick);
            // 
            // barLBReply
            // 
            this.barLBReply.Caption = "Reply";
            this.barLBReply.Glyph = global::Ralberen.TouchAndGestures.Properties.Resources.mail_out;
            this.barLBReply.Id = 11;
            this.barLBReply.Name = "barLBReply";
            this.barLBReply.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(this.barLBReply_ItemClick);
            // 
            // barLBReplyAll
            // 
            this.barLBReplyAll.Caption = "Reply All";
            this.barLBReplyAll.Glyph = global::Ralberen.TouchAndGestures.Properties.Resources.mail_out;
            this.barLBReplyAll.Id = 12;
            this.barLBReplyAll.Name = "barLBReplyAll";
            this.barLBReplyAll.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(this.barLBReplyAll_ItemClick);
            // 
            // barLBForward
            // 
            this.barLBForward.Caption = "Forward";
            this.barLBForward.Glyph = global::Ralberen.TouchAndGestures.Properties.Resources.mail_forward;
            this.barLBForward.Id = 13;
            this.barLBForward.Name = "barLBForward";
            this.barLBForward.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(this.barLBForward_ItemClick);
            // 
            // barLBNewAppointment
            // 
            this.barLBNewAppointment.Caption = "New Appointment";
            this.barLBNewAppointment.Glyph = global::Ralberen.TouchAndGestures.Properties.Resources.OLKFSTUB_DLL_04_09;
            this.barLBNewAppointment.Id = 15;
            this.barLBNewAppointment.Name = "barLBNewAppointment";
            this.barLBNewAppointment.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(this.barLBNewAppointment_ItemClick);
            // 
            // barLBNewContact
            // 
            this.barLBNewContact.Caption = "New Contact";
            this.barLBNewContact.Glyph = global::Ralberen.TouchAndGestures.Properties.Resources.OLKFSTUB_DLL_03_09;
            this.barLBNewContact.Id = 14;
            this.barLBNewContact.Name = "barLBNewContact";
            this.barLBNewContact.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(this.barLBNewContact_ItemClick);
            // 
            // barLBNewTask
            // 
            this.barLBNewTask.Caption = "New Task";
            this.barLBNewTask.Glyph = global::Ralberen.TouchAndGestures.Properties.Resources.OLKFSTUB_DLL_05_09;
            this.barLBNewTask.Id = 16;
            this.barLBNewTask.Name = "barLBNewTask";
            this.barLBNewTask.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(this.barLBNewTask_ItemClick);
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
            this.TouchBar.BarName = "TouchBar";
            this.TouchBar.CanDockStyle = DevExpress.XtraBars.BarCanDockStyle.Left | DevExpress.XtraBars.BarCanDockStyle.Top | DevExpress.XtraBars.BarCanDockStyle.Right | DevExpress.XtraBars.BarCanDockStyle.Bottom;
            this.TouchBar.DockCol = 0;
            this.TouchBar.DockRow = 0;
            this.TouchBar.DockStyle = DevExpress.XtraBars.BarDockStyle.Bottom;
            this.TouchBar.FloatLocation = new System.Drawing.Point(592, 401);
            this.TouchBar.LinksPersistInfo.AddRange(new DevExpress.XtraBars.LinkPersistInfo[] {
                new DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.KeyTip, this.barLBDo, "", false, true, true, 0, null, DevExpress.XtraBars.BarItemPaintStyle.Standard, "OPEN THE DOWHEEL", ""),
                new DevExpress.XtraBars.LinkPersistInfo(this.barLBQuickCategory),
                new DevExpress.XtraBars.LinkPersistInfo(this.barLBQuickFlag),
                new DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.KeyTip, this.barSubItemSettings, "", false, true, true, 0, null, DevExpress.XtraBars.BarItemPaintStyle.Standard, "", ""),
                new DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.KeyTip, this.barSubItemActions, "", false, true, true, 0, null, DevExpress.XtraBars.BarItemPaintStyle.Standard, "", ""),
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
            this.barLBDo.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(this.barLBDo_ItemClick);
            // 
            // barLBQuickCategory
            // 
            this.barLBQuickCategory.Caption = "FastCat";
            this.barLBQuickCategory.Id = 2;
            this.barLBQuickCategory.ItemAppearance.Normal.Options.UseTextOptions = true;
            this.barLBQuickCategory.ItemAppearance.Normal.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap;
            this.barLBQuickCategory.LargeImageIndex = 11;
            this.barLBQuickCategory.Name = "barLBQuickCategory";
            this.barLBQuickCategory.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(this.barLBQuickCategory_ItemClick);
            // 
            // barLBQuickFlag
            // 
            this.barLBQuickFlag.Caption = "FastFlag";
            this.barLBQuickFlag.Id = 3;
            this.barLBQuickFlag.ItemAppearance.Normal.Options.UseTextOptions = true;
            this.barLBQuickFlag.ItemAppearance.Normal.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap;
            this.barLBQuickFlag.LargeImageIndex = 26;
            this.barLBQuickFlag.Name = "barLBQuickFlag";
            this.barLBQuickFlag.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(this.barLBQuickFlag_ItemClick);
            // 
            // barSubItemSettings
            // 
            this.barSubItemSettings.Glyph = global::Ralberen.TouchAndGestures.Properties.Resources.gear;
            this.barSubItemSettings.Hint = "Settings menu";
            this.barSubItemSettings.Id = 17;
            this.barSubItemSettings.ItemShortcut = new DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.Control | System.Windows.Forms.Keys.A);
            this.barSubItemSettings.LinksPersistInfo.AddRange(new DevExpress.XtraBars.LinkPersistInfo[] {
                new DevExpress.XtraBars.LinkPersistInfo(this.barLBSwitchTouchPadLayout),
                new DevExpress.XtraBars.LinkPersistInfo(this.barLBSwitch),
                new DevExpress.XtraBars.LinkPersistInfo(this.barLBTransparency),
                new DevExpress.XtraBars.LinkPersistInfo(this.barLBClose, true)});
            this.barSubItemSettings.Name = "barSubItemSettings";
            this.barSubItemSettings.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph;
            toolTipTitleItem2.Text = "Settings Menu";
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
            this.barLBSwitchTouchPadLayout.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(this.barLBSwitchTouchPadLayout_ItemClick);
            // 
            // barLBSwitch
            // 
            this.barLBSwitch.Caption = "Switch to TouchPad";
            this.barLBSwitch.Glyph = global::Ralberen.TouchAndGestures.Properties.Resources.icons32X32_MailPlug;
            this.barLBSwitch.Id = 18;
            this.barLBSwitch.Name = "barLBSwitch";
            this.barLBSwitch.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph;
            this.barLBSwitch.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(this.barLBSwitch_ItemClick);
            // 
            // barLBTransparency
            // 
            this.barLBTransparency.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check;
            this.barLBTransparency.Caption = "Transparency";
            this.barLBTransparency.CloseSubMenuOnClick = false;
            this.barLBTransparency.Down = true;
            this.barLBTransparency.Id = 22;
            this.barLBTransparency.Name = "barLBTransparency";
            this.barLBTransparency.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(this.barLBTransparency_ItemClick);
            // 
            // barLBClose
            // 
            this.barLBClose.Caption = "Close";
            this.barLBClose.Glyph = global::Ralberen.TouchAndGestures.Properties.Resources._329;
            this.barLBClose.Id = 19;
            this.barLBClose.Name = "barLBClose";
            this.barLBClose.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(this.barLBClose_ItemClick);
            // 
            // barSubItemActions
            // 
            this.barSubItemActions.Glyph = global::Ralberen.TouchAndGestures.Properties.Resources.mail_out;
            this.barSubItemActions.Hint = "Actions menu";
            this.barSubItemActions.Id = 6;
            this.barSubItemActions.ItemShortcut = new DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.Control | System.Windows.Forms.Keys.B);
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
            toolTipTitleItem3.Text = "Item Actions menu";
            superToolTip3.Items.Add(toolTipTitleItem3);
            this.barSubItemActions.SuperTip = superToolTip3;
            // 
            // barLBDelete
            // 
            this.barLBDelete.Caption = "Delete";
            this.barLBDelete.Id = 4;
            this.barLBDelete.LargeImageIndex = 1;
            this.barLBDelete.Name = "barLBDelete";
            this.barLBDelete.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(this.barLBDelete_ItemClick);
            // 
            // barLBUnread
            // 
            this.barLBUnread.Caption = "Unread/Read";
            this.barLBUnread.Id = 8;
            this.barLBUnread.LargeImageIndex = 23;
            this.barLBUnread.Name = "barLBUnread";
            this.barLBUnread.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(this.barLBUnread_ItemClick);
            // 
            // barLBGo
            // 
            this.barLBGo.Caption = "Go";
            this.barLBGo.Id = 9;
            this.barLBGo.LargeImageIndex = 22;
            this.barLBGo.Name = "barLBGo";
            this.barLBGo.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(this.barLBGo_ItemClick);
            // 
            // barDockControlTop
            // 
            this.barDockControlTop.CausesValidation = false;
            this.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top;
            this.barDockControlTop.Location = new System.Drawing.Point(0, 0);
            this.barDockControlTop.Size = new System.Drawing.Size(300, 0);
            // 
            // barDockControlBottom
            // 
            this.barDockControlBottom.CausesValidation = false;
            this.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.barDockControlBottom.Location = new System.Drawing.Point(0, 170);
            this.barDockControlBottom.Size = new System.Drawing.Size(300, 130);
            // 
            // barDockControlLeft
            // 
            this.barDockControlLeft.CausesValidation = false;
            this.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left;
            this.barDockControlLeft.Location = new System.Drawing.Point(0, 0);
            this.barDockControlLeft.Size = new System.Drawing.Size(0, 170);
            // 
            // barDockControlRight
            // 
            this.barDockControlRight.CausesValidation = false;
            this.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right;
            this.barDockControlRight.Location = new System.Drawing.Point(300, 0);
            this.barDockControlRight.Size = new System.Drawing.Size(0, 170);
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
            // cmdNext
            // 
            this.cmdNext.BackgroundImage = global::Ralberen.TouchAndGestures.Properties.Resources.arrow_right_blue;
            this.cmdNext.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center;
            this.cmdNext.Cursor = System.Windows.Forms.Cursors.Hand;
            this.cmdNext.FlatAppearance.BorderSize = 0;
            this.cmdNext.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.cmdNext.Location = new System.Drawing.Point(254, 134);
            this.cmdNext.Name = "cmdNext";
            this.cmdNext.Size = new System.Drawing.Size(32, 32);
            this.cmdNext.TabIndex = 10;
            this.toolTip1.SetToolTip(this.cmdNext, "Single-key reading/advance to the next message");
            this.cmdNext.UseVisualStyleBackColor = false;
            this.cmdNext.Click += new System.EventHandler(this.cmdNext_Click);
            // 
            // cmdDown
            // 
            this.cmdDown.BackgroundImage = global::Ralberen.TouchAndGestures.Properties.Resources.arrow_down_blue;
            this.cmdDown.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center;
            this.cmdDown.Cursor = System.Windows.Forms.Cursors.Hand;
            this.cmdDown.FlatAppearance.BorderSize = 0;
            this.cmdDown.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.cmdDown.Location = new System.Drawing.Point(134, 237);
            this.cmdDown.Name = "cmdDown";
            this.cmdDown.Size = new System.Drawing.Size(32, 32);
            this.cmdDown.TabIndex = 14;
            this.toolTip1.SetToolTip(this.cmdDown, "Scroll down the message list");
            this.cmdDown.UseVisualStyleBackColor = false;
            this.cmdDown.Click += new System.EventHandler(this.cmdDown_Click);
            // 
            // cmdUp
            // 
            this.cmdUp.BackgroundImage = global::Ralberen.TouchAndGestures.Properties.Resources.arrow_up_blue;
            this.cmdUp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center;
            this.cmdUp.Cursor = System.Windows.Forms.Cursors.Hand;
            this.cmdUp.FlatAppearance.BorderSize = 0;
            this.cmdUp.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.cmdUp.Location = new System.Drawing.Point(134, 51);
            this.cmdUp.Name = "cmdUp";
            this.cmdUp.Size = new System.Drawing.Size(32, 32);
            this.cmdUp.TabIndex = 1;
            this.toolTip1.SetToolTip(this.cmdUp, "Scroll up the message list");
            this.cmdUp.UseVisualStyleBackColor = false;
            this.cmdUp.Click += new System.EventHandler(this.cmdUp_Click);
            // 
            // cmdQuickFlag
            // 
            this.cmdQuickFlag.BackgroundImage = global::Ralberen.TouchAndGestures.Properties.Resources.flag_red;
            this.cmdQuickFlag.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center;
            this.cmdQuickFlag.Cursor = System.Windows.Forms.Cursors.Hand;
            this.cmdQuickFlag.FlatAppearance.BorderSize = 0;
            this.cmdQuickFlag.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.cmdQuickFlag.Location = new System.Drawing.Point(43, 58);
            this.cmdQuickFlag.Name = "cmdQuickFlag";
            this.cmdQuickFlag.Size = new System.Drawing.Size(32, 32);
            this.cmdQuickFlag.TabIndex = 2;
            this.toolTip1.SetToolTip(this.cmdQuickFlag, "Assign the configured FastFlag");
            this.cmdQuickFlag.UseVisualStyleBackColor = false;
            this.cmdQuickFlag.Click += new System.EventHandler(this.cmdQuickFlag_Click);
            // 
            // cmdQuickCategory
            // 
            this.cmdQuickCategory.BackgroundImage = global::Ralberen.TouchAndGestures.Properties.Resources.OUTLLIBR_DLL_178_02;
            this.cmdQuickCategory.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center;
            this.cmdQuickCategory.Cursor = System.Windows.Forms.Cursors.Hand;
            this.cmdQuickCategory.FlatAppearance.BorderSize = 0;
            this.cmdQuickCategory.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.cmdQuickCategory.Location = new System.Drawing.Point(218, 58);
            this.cmdQuickCategory.Name = "cmdQuickCategory";
            this.cmdQuickCategory.Size = new System.Drawing.Size(32, 32);
            this.cmdQuickCategory.TabIndex = 3;
            this.toolTip1.SetToolTip(this.cmdQuickCategory, "Assign the configured FastCategory");
            this.cmdQuickCategory.UseVisualStyleBackColor = false;
            this.cmdQuickCategory.Click += new System.EventHandler(this.cmdQuickCategory_Click);
            // 
            // dropDownButtonSettings
            // 
            this.dropDownButtonSettings.Appearance.BackColor = System.Drawing.Color.White;
            this.dropDownButtonSettings.Appearance.Options.UseBackColor = true;
            this.dropDownButtonSettings.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Flat;
            this.dropDownButtonSettings.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide;
            this.dropDownButtonSettings.DropDownControl = this.popupMenu2;
            this.dropDownButtonSettings.ImageIndex = 21;
            this.dropDownButtonSettings.ImageList = this.imageListLarge;
            this.dropDownButtonSettings.Location = new System.Drawing.Point(61, 130);
            this.dropDownButtonSettings.MenuManager = this.barManager1;
            this.dropDownButtonSettings.Name = "dropDownButtonSettings";
            this.dropDownButtonSettings.Size = new System.Drawing.Size(51, 34);
            this.dropDownButtonSettings.TabIndex = 19;
            this.toolTip1.SetToolTip(this.dropDownButtonSettings, "Display the Settings menu");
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
            // mainMenu1
            // 
            this.mainMenu1.Anchor = System.Windows.Forms.AnchorStyles.None;
            this.mainMenu1.BackColor = System.Drawing.Color.Transparent;
            this.mainMenu1.BackgroundImage = global::Ralberen.TouchAndGestures.Properties.Resources.do_big;
            this.mainMenu1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None;
            this.mainMenu1.Cursor = System.Windows.Forms.Cursors.Hand;
            this.mainMenu1.Location = new System.Drawing.Point(118, 118);
            this.mainMenu1.Name = "mainMenu1";
            this.mainMenu1.Size = new System.Drawing.Size(64, 64);
            this.mainMenu1.TabIndex = 8;
            // 
            // TouchBall
            // 
            this.AllowResize = false;
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.Color.White;
            this.BackgroundImage = global::Ralberen.TouchAndGestures.Properties.Resources._128x128;
            this.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center;
            this.BorderWidth = 0;
            this.ClientSize = new System.Drawing.Size(300, 300);
            this.Controls.Add(this.dropDownButtonSettings);
            this.Controls.Add(this.dropDownButtonActions);
            this.Controls.Add(this.cmdQuickCategory);
            this.Controls.Add(this.cmdQuickFlag);
            this.Controls.Add(this.cmdMarkAsRead);
            this.Controls.Add(this.cmdDelete);
            this.Controls.Add(this.cmdUp);
            this.Controls.Add(this.cmdDown);
            this.Controls.Add(this.cmdNext);
            this.Controls.Add(this.cmdPrevious);
            this.Controls.Add(this.mainMenu1);
            this.Controls.Add(this.navigatorMenu1);
            this.Controls.Add(this.triageMenu1);
            this.Controls.Add(this.radTitleBar1);
            this.Controls.Add(this.barDockControlLeft);
            this.Controls.Add(this.barDockControlRight);
            this.Controls.Add(this.barDockControlBottom);
            this.Controls.Add(this.barDockControlTop);
            this.DoubleBuffered = true;
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MaximizeBox = false;
            this.Name = "TouchBall";
            this.Opacity = 0.5D;
            this.Shape = this.ellipseShape1;
            this.ShowInTaskbar = false;
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "TouchBall";
            this.TopMost = true;
            ((System.ComponentModel.ISupportInitialize)(this.radTitleBar1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.popupMenu1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.barManager1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.popupMenu2)).EndInit();
            this.ResumeLayout(false);
        }

        #endregion

        private Telerik.WinControls.UI.RadTitleBar radTitleBar1;
        private System.Windows.Forms.ToolTip toolTip1;
        internal Ralberen.TouchAndGestures.Controls.TriageMenu triageMenu1;
        internal Ralberen.TouchAndGestures.Controls.NavigatorMenu navigatorMenu1;
        private Telerik.WinControls.EllipseShape ellipseShape5;
        private Telerik.WinControls.EllipseShape ellipseShape1;
        private Ralberen.TouchAndGestures.Controls.MainMenu mainMenu1;
        private System.Windows.Forms.Button cmdPrevious;
        private System.Windows.Forms.ImageList imageListLarge;
        private DevExpress.XtraBars.BarManager barManager1;
        private DevExpress.XtraBars.Bar TouchBar;
        private DevExpress.XtraBars.BarDockControl barDockControlTop;
        private DevExpress.XtraBars.BarDockControl barDockControlBottom;
        private DevExpress.XtraBars.BarDockControl barDockControlLeft;
        private DevExpress.XtraBars.BarDockControl barDockControlRight;
        private DevExpress.XtraBars.BarLargeButtonItem barLBDo;
        private DevExpress.XtraBars.BarLargeButtonItem barLBQuickCategory;
        private DevExpress.XtraBars.BarLargeButtonItem barLBQuickFlag;
        private DevExpress.XtraBars.BarLargeButtonItem barLBDelete;
        private DevExpress.XtraBars.BarSubItem barSubItemActions;
        private DevExpress.XtraBars.BarLargeButtonItem barLBOpen;
        private DevExpress.XtraBars.BarLargeButtonItem barLBUnread;
        private DevExpress.XtraBars.BarLargeButtonItem barLBGo;
        private DevExpress.XtraBars.BarLargeButtonItem barLBNew;
        private DevExpress.XtraBars.BarLargeButtonItem barLBReply;
        private DevExpress.XtraBars.BarLargeButtonItem barLBReplyAll;
        private DevExpress.XtraBars.BarLargeButtonItem barLBForward;
        private DevExpress.XtraBars.BarLargeButtonItem barLBNewContact;
        private DevExpress.XtraBars.BarLargeButtonItem barLBNewAppointment;
        private DevExpress.XtraBars.BarLargeButtonItem barLBNewTask;
        private System.Windows.Forms.Button cmdUp;
        private System.Windows.Forms.Button cmdDown;
        private System.Windows.Forms.Button cmdNext;
        private System.Windows.Forms.Button cmdDelete;
        private System.Windows.Forms.Button cmdMarkAsRead;
        private System.Windows.Forms.Button cmdQuickCategory;
        private System.Windows.Forms.Button cmdQuickFlag;
        private DevExpress.XtraEditors.DropDownButton dropDownButtonActions;
        private DevExpress.XtraBars.PopupMenu popupMenu1;
        private DevExpress.XtraBars.BarSubItem barSubItemSettings;
        private DevExpress.XtraBars.BarLargeButtonItem barLBSwitch;
        private DevExpress.XtraBars.BarLargeButtonItem barLBClose;
        private DevExpress.XtraEditors.DropDownButton dropDownButtonSettings;
        private DevExpress.XtraBars.PopupMenu popupMenu2;
        private DevExpress.XtraBars.BarLargeButtonItem barLBSwitchTouchPadLayout;
        private DevExpress.XtraBars.BarLargeButtonItem barLBTransparency;
    }
}
