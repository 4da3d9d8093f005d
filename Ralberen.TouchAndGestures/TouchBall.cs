/*
 * Runs the floating, topmost window that switches between a round TouchBall layout and a
 * rectangular TouchBar layout (horizontal or vertical size). Its buttons, bar items and radial
 * menus call ItemActions and NavigationActions on the current Outlook mail item. Load restores the
 * layout mode and position from UserSettings, and those settings are saved again when the mode
 * changes, when the user resizes the TouchBar and when the form closes. Visibility follows focus
 * through shared flags (HideMe, ShowMe, Deactivating, IsActive, ExplorerActive): the activation
 * events and the Explorer checks set them, and a one-second VisibilityTimer later hides or reshows
 * the form. OnExplorerSelectionChange passes each selection's validity into the enabled state of
 * the commands.
 */
using System;
using Ralberen.TouchAndGestures;
using ManagedWinapi.Windows;
using Telerik.WinControls;
using Ralberen.TouchAndGestures.Controls;
using System.Drawing;
using Microsoft.Office.Interop;
using Microsoft.Office.Interop.Outlook;
using System.Windows.Forms;
using Ralberen.TouchAndGestures.Objects;
using AddinExpress;
using AddinExpress.OL;
using AddinExpress.MSO;

// ***************************************************************
/*
 *                             TouchForm
 * 
 * The TouchForm is the 300x300, transparent, shape-shifting, 
 * floating, borderless, TouchBall that is the visual focus of the Ralberen Touch and Gestures
 * Add-in for Microsoft Outlook. It contains the main menu, navigator 
 * menu, and triage menu controls and can be configured (and detached from)
 * for use as a TouchBar with basic email navigation controls instead.
 * 
 * Created: 7/15/2013
 * 
 */
// ***************************************************************

namespace Ralberen.TouchAndGestures
{
	public partial class TouchBall : Telerik.WinControls.UI.ShapedForm
	{
        #region Private Enumerations and Events

        // Enumeration - available layout modes
        private enum TouchFormLayoutMode
        {
            /// <summary>
            /// Each value pairs with a RegistrySettings.TouchFormLayoutMode value that Load reads
            /// and the layout methods write: TouchBall with TouchBall, TouchBarHorizontal with
            /// TouchPadHorizontal, and TouchBarVertical with TouchPadVertical. The pairs are mapped
            /// by hand in the switch statements, not by numeric value.
            /// </summary>
            TouchBall = 0,
            TouchBarHorizontal = 1,
            TouchBarVertical = 2
        }

        #endregion

        #region Private Properties

        // Enumeration - active layout mode
        private TouchFormLayoutMode ActiveLayoutMode { get; set; }

		// Private Properties - flags to control form state
        private bool _deactivating;
        /// <summary>
        /// TouchBall_Activated writes this field directly, which skips the ExplorerActive setter
        /// and so does not queue a ShowMe while the form is first loading.
        /// </summary>
        private bool _explorerActive;
        private bool _hideMe;
        private bool _isActive;
        private bool _showMe;

        // Private Property - is current selected item enabled
        private bool IsCurrentEmailValid { get; set; }

        // Private Property - flags to control form state
        private bool NavigatorWindowCollapsing { get; set; }
        /// <summary>
        /// These two collapsing flags are declared here; they are not read or written anywhere in
        /// this file.
        /// </summary>
        private bool TriageMenuWindowCollapsing { get; set; }

        // Private Property - popup location
        private Point PopupLocation { get; set; }

        // Private Property - indicates form is resizing
        private bool ResizingForm { get; set; }

        #endregion

        #region Constructor

        /// <summary>
        /// The constructor runs InitializeComponent first, because every event subscription below
        /// reaches into designer-created controls such as triageMenu1.TriageRadialMenu and
        /// mainMenu1.MainRadialMenu.
        /// </summary>
        public TouchBall()
        {
            InitializeComponent();

            // The wait cursor stays until the first Activated event while FormLoading is true;
            // TouchBall_Activated then restores the default cursor.
            Cursor.Current = Cursors.WaitCursor;

            this.GotFocus += new EventHandler(TouchBall_GotFocus);
            this.Deactivate += new EventHandler(TouchBall_Deactivate);
            this.Click += new EventHandler(TouchBall_Click);
            this.Enter += new EventHandler(TouchBall_Enter);
            this.HandleDestroyed += new EventHandler(TouchBall_HandleDestroyed);
            this.HandleCreated += new EventHandler(TouchBall_HandleCreated);
            this.Invalidated += new InvalidateEventHandler(TouchBall_Invalidated);
            this.LostFocus += new EventHandler(TouchBall_LostFocus);
            this.MouseLeave += new EventHandler(TouchBall_MouseLeave);
            this.Paint += new PaintEventHandler(TouchBall_Paint);
            this.ParentChanged += new EventHandler(TouchBall_ParentChanged);
            this.RegionChanged += new EventHandler(TouchBall_RegionChanged);
            this.Shown += new EventHandler(TouchBall_Shown);
            this.VisibleChanged += new EventHandler(TouchBall_VisibleChanged);
            this.Load += new EventHandler(TouchBall_Load);
            this.Activated += new EventHandler(TouchBall_Activated);
            this.Resize += new EventHandler(TouchBall_Resize);
            this.ResizeEnd += new EventHandler(TouchBall_ResizeEnd);
            this.FormClosed += new FormClosedEventHandler(TouchBall_FormClosed);
            this.FormClosing += new FormClosingEventHandler(TouchBall_FormClosing);

            // Each radial menu's CloseUp handler sets Visible back to true, so the form is shown
            // again after a wheel popup closes.
            this.triageMenu1.TriageRadialMenu.CloseUp += new EventHandler(triageMenu1_CloseUp);
            this.triageMenu1.Click += new EventHandler(triageMenu1_Click);
            this.navigatorMenu1.NavigatorRadialMenu.CloseUp += new EventHandler(NavigatorRadialMenu_CloseUp);
            this.navigatorMenu1.Click += new EventHandler(navigatorMenu1_Click);
            this.mainMenu1.Click += new EventHandler(mainMenu1_Click);
            this.mainMenu1.MainRadialMenu.CloseUp += new EventHandler(MainRadialMenu_CloseUp);
            this.mainMenu1.MainRadialMenu.Popup += new EventHandler(MainRadialMenu_Popup);
            this.mainMenu1.MainRadialMenu.BeforePopup += new System.ComponentModel.CancelEventHandler(MainRadialMenu_BeforePopup);

            // The designer already sets TopMost; setting it again here, with TopLevel, keeps the
            // window floating above Outlook as a standalone top-level form.
            this.TopMost = true;
            this.TopLevel = true;
        }

        #endregion

        #region Internal Properties

        // Internal Property - whether the form is deactivating
        internal bool Deactivating
        {
            get { return _deactivating; }
            set { _deactivating = value; }
        }
        internal bool ExplorerActive
        {
            get { return _explorerActive; }
            // Setting true also sets ShowMe to true, so reactivating the Explorer either cancels a
            // pending hide (form still visible) or queues a reshow for the next VisibilityTimer
            // tick (form hidden). Setting false leaves ShowMe alone.
            set { _explorerActive = value; if (value) ShowMe = true; }
        }

        // Internal Property - reference to the currently active window
        internal SystemWindow ExplorerWindow { get; set; }

        // Internal Property - wheather form is closing
        internal bool FormIsClosing { get; set; }

        // Internal Property - whether is form is loading
        internal bool FormLoading { get; set; }

        // Internal Property - whether to hide the form
        internal bool HideMe
        {
            get { return _hideMe; }
            set { _hideMe = value; }
        }

        // Internal Property - whether the form is active
        internal bool IsActive
        {
            get { return _isActive; }
            set { _isActive = value; }
        }

        // Internal Property - last displayed window location
        internal Point LastRadialMenuWindowLocation { get; set; }

        // Internal Property - whether to show the form
        internal bool ShowMe
        {
            get { return _showMe; }
            set 
            {
                // Asking to show always cancels a pending hide. If the form is already visible
                // there is nothing left to do, so Deactivating is cleared and the flag stays
                // false. Only a hidden form keeps _showMe true, and ShowTimer_Tick acts on it by
                // making the form visible and activating it.
                if (value == true)
                {
                    HideMe = false;
                    if (this.Visible)
                    {
                        Deactivating = false;
                        _showMe = false;
                    }
                    else
                        _showMe = true;
                }
                else
                    _showMe = false;
            }
        }

        #endregion

        #region Private Events

        // Private Event - timed event that fires to allow the form to properly redisplay
        private System.Windows.Forms.Timer VisibilityTimer { get; set; }

        #endregion

        #region Private Event Handlers

        private void cmdDelete_Click(object sender, EventArgs e)
        {
            // Buttons on the ball and items on the TouchBar share these handlers or helpers, so
            // both layouts run the same Outlook action.
            DeleteAction();
        }

        private void cmdDown_Click(object sender, EventArgs e)
        {
            NavigationActions.Down();
        }

        private void cmdMarkAsRead_Click(object sender, EventArgs e)
        {
            ItemActions.MarkAsRead();
        }

        private void cmdNext_Click(object sender, EventArgs e)
        {
            NavigationActions.NextItem();
        }

        private void cmdPrevious_Click(object sender, EventArgs e)
        {
            NavigationActions.PreviousItem();
        }

        private void cmdQuickCategory_Click(object sender, EventArgs e)
        {
            // The FastCategory and FastFlag calls are skipped when no mail item is selected,
            // because both take the current item as an argument.
            if (AddinModule.CurrentMailItem != null)
                ItemActions.FastCategory(AddinModule.CurrentMailItem);
        }

        private void cmdQuickFlag_Click(object sender, EventArgs e)
        {
            if (AddinModule.CurrentMailItem != null)
                ItemActions.FastFlag(AddinModule.CurrentMailItem);
        }

        private void cmdUp_Click(object sender, EventArgs e)
        {
            NavigationActions.Up();
        }

        // Deletes the current Outlook message
        private void DeleteAction()
        {
            // DeleteAction passes CurrentMailItem straight through with no null check here, then
            // asks for the form to be shown. Deleting can move focus in Outlook, and this request
            // makes the next timer tick reshow the form if it got hidden.
            ItemActions.DeleteMessage(AddinModule.CurrentMailItem);
            ShowMe = true;
        }

        // Opens the current Outlook message
        private static void OpenEmailAction()
        {
            // Missing.Value fills the optional modal argument of the COM Display call, which opens
            // the item in its own inspector window.
            if (AddinModule.CurrentMailItem != null)
                AddinModule.CurrentMailItem.Display(System.Reflection.Missing.Value);
        }

        // Handles the event that relays that Outlook has changed selected items
        internal void OnExplorerSelectionChange(bool validEmail)
        {
            // The flag is kept so OpenGoBall, OpenDoBall and mainMenu1_Click can apply the current
            // state when a menu is opened later. Hidden menus are not updated here, which is why
            // they read IsCurrentEmailValid when opened. triageMenu1.Enabled is set whether or not
            // that menu is visible.
            IsCurrentEmailValid = validEmail;

            triageMenu1.Enabled = validEmail;
            if (triageMenu1.Visible)
                triageMenu1.SetControlState(validEmail);

            if (navigatorMenu1.Visible)
                navigatorMenu1.SetControlState(validEmail);

            if (mainMenu1.Visible)
                mainMenu1.SetControlState(validEmail);

            SetControlState(validEmail);
        }

        #endregion
        
        #region Private Methods

        // Release the timer before closing
        private void Cleanup()
        {
            // Cleanup disables the timer and drops the reference once the form has closed, so no
            // further ShowTimer_Tick runs against it.
            if (VisibilityTimer != null)
            {
                VisibilityTimer.Enabled = false;
                VisibilityTimer = null;
            }
        }

        // Close routine
        private void CloseForm()
        {
            try
            {
                // The timer is stopped and FormIsClosing is set before Close. A pending tick
                // cannot then hide or reshow a form that is closing. ShowTimer_Tick also checks
                // FormIsClosing and discards the timer if one still fires.
                if (VisibilityTimer != null)
                {
                    VisibilityTimer.Stop();
                    VisibilityTimer.Enabled = false;
                    VisibilityTimer = null;
                }
                FormIsClosing = true;

                this.Close();
            }
            catch (System.Exception e)
            {
                // Failures are logged through the add-in logger rather than thrown, because this
                // runs inside a bar item click handler.
                AddinModule.CurrentInstance.Logger.UnknownError(e, true, "Ralberen.TouchAndGestures.TouchBall.CloseForm(): ");
            }
        }

        // Switches the form layout into the "TouchBar" mode
        private void SwitchToTouchBarMode()
        {
            // Set mainform shape
            RoundRectShape shape = new RoundRectShape(this.components);
            // Ball mode uses an EllipseShape and bar mode a RoundRectShape. This method changes
            // the shape and visibility only; it neither resizes the form nor saves LastLayoutMode.
            // Callers must follow it with SetHorizontalTouchPadMode or SetVerticalTouchPadMode,
            // which set the size and persist the mode.
            this.Shape = shape;

            // Set captions in appropriate controls
            this.barLBSwitch.Caption = "Switch to TouchBall";

            // Update TouchBar settings
            this.AllowResize = AddinModule.CurrentInstance.UserSettings.AllowTouchFormResizing;

            // Update label bar settings
            this.radTitleBar1.Height = 23;

            // Set visibility of the bars to TouchBar 
            this.mainMenu1.Visible = false;
            // All ball-only controls are hidden and the XtraBars TouchBar is shown docked at the
            // bottom, so the bar's own large buttons take over the same commands.
            this.dropDownButtonActions.Visible = false;
            this.dropDownButtonSettings.Visible = false;
            this.cmdDelete.Visible = false;
            this.cmdDown.Visible = false;
            this.cmdNext.Visible = false;
            this.cmdMarkAsRead.Visible = false;
            this.cmdPrevious.Visible = false;
            this.cmdQuickCategory.Visible = false;
            this.cmdQuickFlag.Visible = false;
            this.cmdUp.Visible = false;
            this.dropDownButtonActions.Visible = false;
            this.TouchBar.Visible = true;
            this.TouchBar.DockStyle = DevExpress.XtraBars.BarDockStyle.Bottom;
            // HideCustomization closes any open customization window of the bar manager.
            // ShowTimer_Tick refuses to hide the form while IsCustomizing is true.
            this.barManager1.HideCustomization();
            this.BackgroundImage = null;
        }

        // Switches the form layout into the "TouchBall" mode
        private void SwitchToTouchBallMode()
        {
            // LastLayoutMode and ActiveLayoutMode are set before Width and Height change.
            // TouchBall_Resize therefore sees TouchBall mode and does not overwrite the saved
            // TouchBar sizes with 300x300.
            EllipseShape shape = new EllipseShape();
            this.Shape = shape;
            AddinModule.CurrentInstance.UserSettings.LastLayoutMode = RegistrySettings.TouchFormLayoutMode.TouchBall;
            this.ActiveLayoutMode = TouchFormLayoutMode.TouchBall;

            AddinModule.CurrentInstance.UserSettings.SaveSettings();

            // Resize the form
            this.Width = 300;
            // The ball is a fixed 300x300 and cannot be resized, matching the designer's
            // ClientSize and the 64x64 mainMenu1 placed at (118, 118), so the control sits centred
            // at (150, 150).
            this.Height = 300;

            this.AllowResize = false;

            // Update label bar settings
            this.radTitleBar1.Height = 44;

            // Set captions in appropriate controls
            this.barLBSwitch.Caption = "Switch to TouchBar";

            // Set visibility of the bars to TouchBall
            this.TouchBar.Visible = false;

            this.mainMenu1.Visible = true;
            this.dropDownButtonActions.Visible = true;
            this.dropDownButtonSettings.Visible = true;
            this.cmdDelete.Visible = true;
            this.cmdDown.Visible = true;
            this.cmdNext.Visible = true;
            this.cmdMarkAsRead.Visible = true;
            this.cmdPrevious.Visible = true;
            this.cmdQuickCategory.Visible = true;
            this.cmdQuickFlag.Visible = true;
            this.cmdUp.Visible = true;
            this.dropDownButtonActions.Visible = true;
            // The 44-pixel title bar and the centred background image restore the ball look that
            // SwitchToTouchBarMode removed.
            this.Text = "TouchBall";
            this.BackgroundImage = Properties.Resources._128x128;
        }

	    /// <summary>
	    /// The Go and Do wheels open at the current mouse position in screen coordinates, after
	    /// getting the current selection's enabled state.
	    /// </summary>
	    private void OpenGoBall()
	    {
	        navigatorMenu1.SetControlState(IsCurrentEmailValid);
            navigatorMenu1.NavigatorRadialMenu.ShowPopup(MousePosition);
            navigatorMenu1.NavigatorRadialMenu.Expand();
        }

	    private void OpenDoBall()
	    {
	        triageMenu1.SetControlState(IsCurrentEmailValid);
            triageMenu1.TriageRadialMenu.ShowPopup(MousePosition);
            triageMenu1.TriageRadialMenu.Expand();
        }
        
        // Sets the controls state from the current explorer selection
        private void SetControlState(bool enabled)
        {
            // Menu items that need a selected message follow the enabled flag. New, New
            // Appointment, New Contact, New Task, Do and Go are left alone, because they do not
            // act on the current item.
            this.cmdMarkAsRead.Enabled = enabled;
            this.cmdDelete.Enabled = enabled;
            this.cmdQuickCategory.Enabled = enabled;
            this.cmdQuickFlag.Enabled = enabled;
            this.barLBDelete.Enabled = enabled;
            this.barLBForward.Enabled = enabled;
            this.barLBOpen.Enabled = enabled;
            this.barLBQuickCategory.Enabled = enabled;
            this.barLBQuickFlag.Enabled = enabled;
            this.barLBReply.Enabled = enabled;
            this.barLBReplyAll.Enabled = enabled;
            this.barLBUnread.Enabled = enabled;

            // The Read/Unread caption and icon follow the item only while the TouchBar is shown
            // and a mail item exists. For an unread item the caption becomes "Read" with image 23
            // (mail.ico in imageListLarge); for a read item it becomes "Unread" with image 2.
            if (enabled && TouchBar.Visible)
            {
                if (AddinModule.CurrentMailItem != null)
                {
                    if (AddinModule.CurrentMailItem.UnRead)
                    {
                        barLBUnread.Caption = "Read";
                        barLBUnread.LargeImageIndex = 23;
                        cmdMarkAsRead.Image = Properties.Resources.mail;
                    }
                    else
                    {
                        barLBUnread.Caption = "Unread";
                        barLBUnread.LargeImageIndex = 2;
                        cmdMarkAsRead.Image = Properties.Resources.OLKFSTUB_DLL_02_09;
                    }
                }
            }

            // The designer caption "Unread/Read" is replaced with "Read" the first time this runs,
            // for example while in ball mode, where the block above is skipped.
            if (barLBUnread.Caption == "Unread/Read")
                barLBUnread.Caption = "Read";
        }

        // Maximizes the TouchPad window for horizontal command layout
        private void SetHorizontalTouchPadMode()
        {
            // ResizingForm makes TouchBall_Resize ignore the Width and Height changes below.
            // Setting Width alone raises Resize while the old height is still in place. Without
            // the guard, that old height would be stored in TouchPadHHeight before the next line
            // reads it.
            this.ResizingForm = true;

            // Resize the form
            this.Width = AddinModule.CurrentInstance.UserSettings.TouchPadHWidth;
            this.Height = AddinModule.CurrentInstance.UserSettings.TouchPadHHeight;

            this.barLBSwitchTouchPadLayout.Caption = "Vertical Layout";
            this.barLBSwitchTouchPadLayout.Glyph = Properties.Resources.layout_vertical;
            // Quick customization is allowed on the bar only in horizontal layout;
            // SetVerticalTouchPadMode turns it off.
            this.TouchBar.OptionsBar.AllowQuickCustomization = true;

            AddinModule.CurrentInstance.UserSettings.LastLayoutMode =
                RegistrySettings.TouchFormLayoutMode.TouchPadHorizontal;
            this.ActiveLayoutMode = TouchFormLayoutMode.TouchBarHorizontal;

            AddinModule.CurrentInstance.UserSettings.SaveSettings();

            this.ResizingForm = false;
        }

        // Maximizes the TouchPad window for vertical command layout
        private void SetVerticalTouchPadMode()
        {
            // Same guard as the horizontal case. barLBSwitchTouchPadLayout_ItemClick sets
            // ActiveLayoutMode to TouchBarVertical before calling here. Without ResizingForm,
            // setting Width would store the horizontal height (say 120) in TouchPadVHeight, and
            // Height would then be set from that value.
            this.ResizingForm = true;

            // Resize the form
            this.Width = AddinModule.CurrentInstance.UserSettings.TouchPadVWidth;
            this.Height = AddinModule.CurrentInstance.UserSettings.TouchPadVHeight;

            TouchBar.OptionsBar.AllowQuickCustomization = false;
            // The layout item's caption and glyph always name the other layout, so clicking it
            // switches to what it shows.
            this.barLBSwitchTouchPadLayout.Caption = "Horizontal Layout";
            this.barLBSwitchTouchPadLayout.Glyph = Properties.Resources.layout_horizontal;
            AddinModule.CurrentInstance.UserSettings.LastLayoutMode =
                RegistrySettings.TouchFormLayoutMode.TouchPadVertical;

            this.ActiveLayoutMode = TouchFormLayoutMode.TouchBarVertical;

            AddinModule.CurrentInstance.UserSettings.SaveSettings();

            this.ResizingForm = false;
        }

        // Toggles the form display shape between the Touch Ball and TouchBar/TouchPads
        private void ToggleShape()
        {
            // Either TouchBar layout returns to the ball. From the ball, the form always goes to
            // the horizontal TouchBar, whichever bar layout was last used.
            if (this.ActiveLayoutMode == TouchFormLayoutMode.TouchBarHorizontal ||
                this.ActiveLayoutMode == TouchFormLayoutMode.TouchBarVertical)
            {
                SwitchToTouchBallMode();
            }
            else
            {
                SwitchToTouchBarMode();
                SetHorizontalTouchPadMode();
            }
        }

        #endregion

        #region Touch Ball Visual Studio Interface Events

        private void barLBClose_ItemClick(object sender, DevExpress.XtraBars.ItemClickEventArgs e)
        {
            CloseForm();
        }

        private void barLBDo_ItemClick(object sender, DevExpress.XtraBars.ItemClickEventArgs e)
        {
            OpenDoBall();
        }

        private void barLBGo_ItemClick(object sender, DevExpress.XtraBars.ItemClickEventArgs e)
        {
            OpenGoBall();
        }

        private void barLBSwitch_ItemClick(object sender, DevExpress.XtraBars.ItemClickEventArgs e)
        {
            this.ToggleShape();
        }

        private void barLBSwitchTouchPadLayout_ItemClick(object sender, DevExpress.XtraBars.ItemClickEventArgs e)
        {
            // Flips between the two TouchBar sizes. Any mode other than horizontal, including
            // TouchBall, leads to the horizontal branch, and that branch calls no
            // SwitchToTouchBarMode.
            if (this.ActiveLayoutMode ==TouchFormLayoutMode.TouchBarHorizontal)
            {
                this.ActiveLayoutMode = TouchFormLayoutMode.TouchBarVertical;
                SetVerticalTouchPadMode();
            }
            else
            {
                this.ActiveLayoutMode = TouchFormLayoutMode.TouchBarHorizontal;
                SetHorizontalTouchPadMode();
            }
        }

        private void barLBTransparency_ItemClick(object sender, DevExpress.XtraBars.ItemClickEventArgs e)
        {
            // barLBTransparency is a check button that the designer starts Down. Down applies the
            // TouchFormOpacity from user settings; up makes the window fully opaque (1).
            if (this.barLBTransparency.Down)
            {
                this.Opacity = AddinModule.CurrentInstance.UserSettings.TouchFormOpacity;
            }
            else
            {
                this.Opacity = 1;
            }
        }

        private void mainMenu1_Click(object sender, EventArgs e)
        {
            // Opens the main wheel at the screen centre of mainMenu1: form location plus the
            // control's offset plus half its size. With the form at (500, 300) and the 64x64
            // control at (118, 118), the popup opens at (650, 450).
            Point location = base.Location;
            location.X += this.mainMenu1.Location.X;
            location.X += (this.mainMenu1.Width / 2);
            location.Y += this.mainMenu1.Location.Y;
            location.Y += (this.mainMenu1.Height / 2);

            this.mainMenu1.SetControlState(this.IsCurrentEmailValid);
            this.mainMenu1.MainRadialMenu.ShowPopup(location);
            this.mainMenu1.MainRadialMenu.Expand();
        }

        private void MainRadialMenu_BeforePopup(object sender, System.ComponentModel.CancelEventArgs e)
        {
        }

        private void MainRadialMenu_Popup(object sender, EventArgs e)
        {
        }

        private void MainRadialMenu_CloseUp(object sender, EventArgs e)
        {
            // The form is made visible again after the main radial menu closes. The popup may have
            // been open while a deactivation hid the window.
            this.Visible = true;
        }

        private void navigatorMenu1_Click(object sender, EventArgs e)
        {
            OpenGoBall();
        }

        private void navigatorMenu1_Load(object sender, EventArgs e)
        {
        }

        private void NavigatorRadialMenu_CloseUp(object sender, EventArgs e)
        {
            this.Visible = true;
        }

        private void radTitleBar1_Click(object sender, EventArgs e)
        {
            // Any click on the title bar toggles between ball and bar layouts, matching the
            // tooltip text set in the designer.
            ToggleShape();
        }

        private void triageMenu1_Click(object sender, EventArgs e)
        {
            OpenDoBall();
        }

        private void triageMenu1_CloseUp(object sender, EventArgs e)
        {
            this.Visible = true;
        }

        private void TouchBall_FormClosed(object sender, FormClosedEventArgs e)
        {
            // The ribbon toggle button for this window is unpressed and redrawn, so the ribbon no
            // longer shows the TouchBall as open after it closes.
            AddinModule.CurrentInstance.adxRBTouchBall.Pressed = false;
            AddinModule.CurrentInstance.adxRBTouchBall.Invalidate();
            AddinModule.CurrentInstance.UserSettings.SaveSettings();
            Cleanup();
        }

        private void TouchBall_Enter(object sender, EventArgs e)
        {
        }

        private void TouchBall_FormClosing(object sender, FormClosingEventArgs e)
        {
            // The position is saved on closing. TouchBall_Load restores it on the next open unless
            // both coordinates are zero.
            AddinModule.CurrentInstance.UserSettings.TouchPadX = this.Location.X;
            AddinModule.CurrentInstance.UserSettings.TouchPadY = this.Location.Y;
            AddinModule.CurrentInstance.UserSettings.SaveSettings();
        }

        private void TouchBall_HandleDestroyed(object sender, EventArgs e)
        {
        }
        private void TouchBall_Invalidated(object sender, InvalidateEventArgs e)
        {
        }

        private void TouchBall_Load(object sender, EventArgs e)
        {
            // A pending layout reset restores the TouchBar's default items once and then clears
            // the request, so later loads keep the user's bar customization.
            if (AddinModule.CurrentInstance.ResetTouchBarLayout)
            {
                this.TouchBar.Reset();
                AddinModule.CurrentInstance.ResetTouchBarLayout = false;
            }

            // Only (0, 0) counts as "no saved position", where the designer's CenterScreen
            // placement is kept; (0, 250) is restored.
            if (AddinModule.CurrentInstance.UserSettings.TouchPadX != 0 ||
                AddinModule.CurrentInstance.UserSettings.TouchPadY != 0)
            {
                Point location = new Point();
                location.X = AddinModule.CurrentInstance.UserSettings.TouchPadX;
                location.Y = AddinModule.CurrentInstance.UserSettings.TouchPadY;
                this.StartPosition = FormStartPosition.Manual;
                this.Location = location;
            }
            // Each saved mode is replayed through the same methods the user's toggles call, so
            // shape, visibility and size come out as they did when saved. An unknown or missing
            // value falls back to the ball.
            switch (AddinModule.CurrentInstance.UserSettings.LastLayoutMode)
            {
                case RegistrySettings.TouchFormLayoutMode.TouchBall:
                    this.ActiveLayoutMode = TouchFormLayoutMode.TouchBall;
                    SwitchToTouchBallMode();
                    break;

                case RegistrySettings.TouchFormLayoutMode.TouchPadHorizontal:
                    this.ActiveLayoutMode = TouchFormLayoutMode.TouchBarHorizontal;
                    this.SwitchToTouchBarMode();
                    this.SetHorizontalTouchPadMode();
                    break;

                case RegistrySettings.TouchFormLayoutMode.TouchPadVertical:
                    this.ActiveLayoutMode = TouchFormLayoutMode.TouchBarVertical;
                    this.SwitchToTouchBarMode();
                    this.SetVerticalTouchPadMode();
                    break;

                default:
                    this.ActiveLayoutMode = TouchFormLayoutMode.TouchBall;
                    SwitchToTouchBallMode();
                    break;
            }
            // Opacity always comes from settings here, in line with barLBTransparency starting
            // Down.
            this.Opacity = AddinModule.CurrentInstance.UserSettings.TouchFormOpacity;
        }

        private void TouchBall_MouseLeave(object sender, EventArgs e)
        {
        }

        private void TouchBall_Paint(object sender, PaintEventArgs e)
        {
        }

        private void TouchBall_ParentChanged(object sender, EventArgs e)
        {
        }

        private void TouchBall_RegionChanged(object sender, EventArgs e)
        {
        }

        private void TouchBall_Resize(object sender, EventArgs e)
        {
            // Only user-driven resizes in a TouchBar layout are stored, per layout. Resizes made
            // by the layout methods are skipped through ResizingForm, and the fixed-size ball is
            // never stored.
            if (this.ResizingForm)
                return;

            if (this.ActiveLayoutMode != TouchFormLayoutMode.TouchBall)
            {
                if (this.ActiveLayoutMode == TouchFormLayoutMode.TouchBarHorizontal)
                {
                    AddinModule.CurrentInstance.UserSettings.TouchPadHHeight = this.Size.Height;
                    AddinModule.CurrentInstance.UserSettings.TouchPadHWidth = this.Size.Width;
                }
                else
                {
                    AddinModule.CurrentInstance.UserSettings.TouchPadVHeight = this.Size.Height;
                    AddinModule.CurrentInstance.UserSettings.TouchPadVWidth = this.Size.Width;
                }
            }
        }

        private void TouchBall_ResizeEnd(object sender, EventArgs e)
        {
        }

        private void TouchBall_Shown(object sender, EventArgs e)
        {
        }

        #endregion

        #region Exposed Methods

        // Handles the event that sense Outlook has received focus
        internal void ExplorerActivateCheck()
        {
            try
            {
                // Any Explorer activation marks the Explorer active, and through the property
                // setters that cancels HideMe and queues a reshow if the form is hidden.
                this.ExplorerActive = true;
            }
            catch (System.Exception e)
            {
                AddinModule.CurrentInstance.Logger.UnknownError(e, true, "Ralberen.TouchAndGestures.TouchBall.ExplorerActivateCheck(): ");
            }
        }

        // Handles the event that sense Outlook has lost focus
        internal void ExplorerDeactivateCheck()
        {
            try
            {
                // The full condition can only hold for a form that is hidden yet marked active
                // with both show and hide pending. In every other case the Explorer is marked
                // inactive and any pending reshow is cancelled, so the timer will not bring the
                // form back while another application has focus.
                if ((this.Visible == false) && (this.ShowMe == true) && (this.HideMe == true) && (this.Deactivating == false) && (this.IsActive == true) && (this.ExplorerActive == false))
                {
                    ExplorerActive = false;
                    this.HideMe = true;

                }
                else
                {
                    this.ExplorerActive = false;
                    this.ShowMe = false;
                }
            }
            catch (System.Exception e)
            {
                AddinModule.CurrentInstance.Logger.UnknownError(e, true, "Ralberen.TouchAndGestures.TouchBall.ExplorerDeactivateCheck(): ");
            }
        }

        #endregion

        #region Form Events

        // Handles the event when the TouchBall form is activated
        private void TouchBall_Activated(object sender, EventArgs e)
        {
            // Activation ends any deactivation in progress. The flags are reset before the checks
            // below so the form counts as active.
            this.IsActive = true;
            this.Deactivating = false;

            if (this.Visible == true && this.ShowMe == false && this.HideMe == false && Deactivating == true)
            {
                // case: form is being closed
                this.Deactivating = false;
            }

            // The first activation after the handle is created ends loading. It restores the
            // cursor set in the constructor and tells the add-in to activate the Explorer. It sets
            // _explorerActive directly so that no ShowMe is queued.
            if (this.FormLoading)
            {
                Cursor.Current = Cursors.Default;

                this._explorerActive = true;
                this.FormLoading = false;
                AddinModule.CurrentInstance.ActivateExplorer();
            }
            else
                if (this.VisibilityTimer != null)
                    this.VisibilityTimer.Enabled = false;
        }

        // Register that the form has focus
        private void TouchBall_Click(object sender, EventArgs e)
        {
            this.IsActive = true;
        }

        // Handles the event when the TouchBall loses focus
        private void TouchBall_Deactivate(object sender, EventArgs e)
        {
            try
            {
                // The one-second timer is created once and reused; later deactivations only
                // re-enable it. It is disabled again by Activated or GotFocus, and released on
                // close.
                this.Deactivating = true;

                if (this.VisibilityTimer == null)
                {
                    this.VisibilityTimer = new System.Windows.Forms.Timer();
                    this.VisibilityTimer.Interval = 1000;
                    this.VisibilityTimer.Tick += new EventHandler(ShowTimer_Tick);
                }
                this.VisibilityTimer.Enabled = true;

                this.IsActive = false;
                // The form is queued to hide only when neither it nor the Outlook Explorer holds
                // focus. Example: clicking into another application gives Deactivate with
                // ExplorerActive false, so HideMe is set and the next tick, about one second
                // later, hides the window.
                if (this.Deactivating == true && this.IsActive == false && this.ExplorerActive == false)
                    this.HideMe = true;
            }
            catch (System.Exception ex)
            {
                AddinModule.CurrentInstance.Logger.UnknownError(ex, true, "Ralberen.TouchAndGestures.TouchBall.TouchBall_Deactivate(): ");
            }
        }

        // Handles the event when the TouchBall gets focus
        private void TouchBall_GotFocus(object sender, EventArgs e)
        {
            // Regaining focus marks the form active and pauses the timer, as Activated does.
            this.IsActive = true;
            if (this.VisibilityTimer != null)
                this.VisibilityTimer.Enabled = false;
        }

        // Register the form is loading
        private void TouchBall_HandleCreated(object sender, EventArgs e)
        {
            // HandleCreated comes before the first Activated, so setting FormLoading here routes
            // that first activation to the loading branch.
            this.FormLoading = true;
        }

        // Handles the event when the TouchBall loses focus
        private void TouchBall_LostFocus(object sender, EventArgs e)
        {
        }

        private void TouchBall_VisibleChanged(object sender, EventArgs e)
        {
            try
            {
                // IsActive is kept equal to Visible on every visibility change, so a hidden form
                // never counts as active in ExplorerDeactivateCheck or TouchBall_Deactivate.
                if (this._isActive != this.Visible)
                    this.IsActive = this.Visible;
            }
            catch (System.Exception ex)
            {
                AddinModule.CurrentInstance.Logger.UnknownError(ex, true, "Ralberen.TouchAndGestures.TouchBall.TouchBall_VisibleChanged(): ");
            }
        }

        #endregion

        #region Private Timer Methods

        // Visibility timer to control minimizing/maximizing of the 
        // TouchBall form window
        private void ShowTimer_Tick(object sender, EventArgs e)
        {
            try
            {
                // The timer is dropped rather than acted on once closing has begun, so it never
                // hides or reshows the window during teardown.
                if (this.FormIsClosing)
                {
                    this.VisibilityTimer.Stop();
                    this.VisibilityTimer.Enabled = false;
                    this.VisibilityTimer = null;
                    return;
                }

                if (this.HideMe)
                {
                    // A queued hide is dropped if the bar is being customized or a Do or Go wheel
                    // is open. Hiding then would close the popup the user is working in. HideMe is
                    // cleared in both branches, so each hide request is acted on or discarded at
                    // most once.
                    if (this.barManager1.IsCustomizing ||
                        this.triageMenu1.TriageRadialMenu.Visible ||
                        this.navigatorMenu1.NavigatorRadialMenu.Visible)
                        this.HideMe = false;
                    else
                        {
                            this.HideMe = false;

                            this.Visible = false;
                        }
                }
                else
                {
                    // A queued show is consumed once: the form is made visible, restored from
                    // minimized and activated. Activating raises Activated, which in turn pauses
                    // the timer.
                    if (this.ShowMe)
                    {
                        this.ShowMe = false;

                        this.Visible = true;
                        this.WindowState = FormWindowState.Normal;
                        this.Activate();
                    }
                }
            }
            catch (System.Exception ex)
            {
                AddinModule.CurrentInstance.Logger.UnknownError(ex, true, "Ralberen.TouchAndGestures.TouchBall.ShowTimer_Tick(): ");
            }
        }


        #endregion

        #region TouchBall Visual Studio Events
        /// <summary>
        /// The TouchBar items below repeat the ball's buttons and dropdown menu items, calling the
        /// same helpers and actions so both layouts behave alike.
        /// </summary>
        private void barLBDelete_ItemClick(object sender, DevExpress.XtraBars.ItemClickEventArgs e)
        {
            DeleteAction();
        }

        private void barLBForward_ItemClick(object sender, DevExpress.XtraBars.ItemClickEventArgs e)
        {
            ItemActions.Forward();
        }

        private void barLBNew_ItemClick(object sender, DevExpress.XtraBars.ItemClickEventArgs e)
        {
            ItemActions.NewEmail();
        }

        private void barLBNewAppointment_ItemClick(object sender, DevExpress.XtraBars.ItemClickEventArgs e)
        {
            ItemActions.NewAppointment();
        }

        private void barLBNewContact_ItemClick(object sender, DevExpress.XtraBars.ItemClickEventArgs e)
        {
            ItemActions.NewContact();
        }

        private void barLBNewTask_ItemClick(object sender, DevExpress.XtraBars.ItemClickEventArgs e)
        {
            ItemActions.NewTask();
        }

        private void barLBOpen_ItemClick(object sender, DevExpress.XtraBars.ItemClickEventArgs e)
        {
            OpenEmailAction();
        }

        private void barLBQuickCategory_ItemClick(object sender, DevExpress.XtraBars.ItemClickEventArgs e)
        {
            // Same null guard as cmdQuickCategory_Click, because FastCategory and FastFlag take
            // the current item.
            if (AddinModule.CurrentMailItem != null)
                ItemActions.FastCategory(AddinModule.CurrentMailItem);
        }

        private void barLBQuickFlag_ItemClick(object sender, DevExpress.XtraBars.ItemClickEventArgs e)
        {
            if (AddinModule.CurrentMailItem != null)
                ItemActions.FastFlag(AddinModule.CurrentMailItem);
        }

        private void barLBReply_ItemClick(object sender, DevExpress.XtraBars.ItemClickEventArgs e)
        {
            ItemActions.Reply();
        }

        private void barLBReplyAll_ItemClick(object sender, DevExpress.XtraBars.ItemClickEventArgs e)
        {
            ItemActions.ReplyAll();
        }

        private void barLBUnread_ItemClick(object sender, DevExpress.XtraBars.ItemClickEventArgs e)
        {
            // Calls the same toggle as cmdMarkAsRead. The caption and icon shown are refreshed by
            // SetControlState on the next selection change, not by this handler.
            ItemActions.MarkAsRead();
        }
        #endregion
    }
}
