/*
 * A user control that carries a radial menu of Outlook commands and connects its buttons to
 * actions. The constructor first builds the designer components, then subscribes a handler to each
 * button. Folder buttons call Commands.GoToDefaultFolder with an Outlook default-folder value,
 * while message buttons collapse the radial menu and then call ItemActions. SetControlState lets
 * callers enable or disable the buttons that act on a message, and the auto-properties hold mode
 * and category values for callers.
 */
using System;
using MOutlook = Microsoft.Office.Interop.Outlook;
using Outlook = Microsoft.Office.Interop.Outlook;
using System.Windows.Forms;
using System.ComponentModel;
using Microsoft.Office.Interop.Outlook;
using Ralberen.TouchAndGestures.Objects;

namespace Ralberen.TouchAndGestures.Controls
{
    public partial class NavigatorMenu : UserControl
    {

        public NavigatorMenu()
        {
            InitializeComponent();
            // Must follow InitializeComponent, because the handlers attach to button fields that
            // InitializeComponent creates; swapping the two would throw on null fields.
            InitializeForTouchBall();
        }

        void barButtonItemForward_ItemClick(object sender, DevExpress.XtraBars.ItemClickEventArgs e)
        {
            // Collapses the radial menu before the action runs, so the menu closes as the forward
            // action starts; the other message handlers follow the same order.
            NavigatorRadialMenu.Collapse(true);
            ItemActions.Forward();
        }

        /// <summary>
        /// The folder handlers leave the radial menu as it is and pass only the default-folder enum
        /// value.
        /// </summary>
        void barButtonItemGoToTasks_ItemClick(object sender, DevExpress.XtraBars.ItemClickEventArgs e)
        {
            Commands.GoToDefaultFolder(OlDefaultFolders.olFolderTasks);
        }

        void barButtonItemGoToCalendar_ItemClick(object sender, DevExpress.XtraBars.ItemClickEventArgs e)
        {
            Commands.GoToDefaultFolder(OlDefaultFolders.olFolderCalendar);
        }

        void barButtonItemGoToContacts_ItemClick(object sender, DevExpress.XtraBars.ItemClickEventArgs e)
        {
            Commands.GoToDefaultFolder(OlDefaultFolders.olFolderContacts);
        }

        void barButtonItemGoToInbox_ItemClick(object sender, DevExpress.XtraBars.ItemClickEventArgs e)
        {
            Commands.GoToDefaultFolder(OlDefaultFolders.olFolderInbox);
        }


        /// <summary>
        /// The Move To button is created disabled, so this handler runs only after something
        /// enables that button.
        /// </summary>
        void barButtonItemMoveTo_ItemClick(object sender, DevExpress.XtraBars.ItemClickEventArgs e)
        {
            ItemActions.MoveToFolder();
        }

        void barButtonItemNew_ItemClick(object sender, DevExpress.XtraBars.ItemClickEventArgs e)
        {
            NavigatorRadialMenu.Collapse(true);
            ItemActions.NewEmail();
        }

        void barButtonItemReply_ItemClick(object sender, DevExpress.XtraBars.ItemClickEventArgs e)
        {
            NavigatorRadialMenu.Collapse(true);
            ItemActions.Reply();
        }

        void barButtonItemReplyAll_ItemClick(object sender, DevExpress.XtraBars.ItemClickEventArgs e)
        {
            NavigatorRadialMenu.Collapse(true);
            ItemActions.ReplyAll();
        }

        void barButtonItemOpen_ItemClick(object sender, DevExpress.XtraBars.ItemClickEventArgs e)
        {
            NavigatorRadialMenu.Collapse(true);
            ItemActions.OpenMessage();
        }

        void NavigatorRadialMenu_BeforePopup(object sender, CancelEventArgs e)
        {
        }

        void NavigatorRadialMenu_Popup(object sender, EventArgs e)
        {
        }

        public enum ContainerModes
        {
            Explorer,
            Inspector
        }

        private void RadialMenu_Click(object sender, EventArgs e)
        {
           
        }


        /// <summary>
        /// Uses += for each subscription, so a second call would attach every handler twice and
        /// each click would run its action twice; call it once per instance.
        /// </summary>
        void InitializeEventHandlers()
        {
			this.barButtonItemGoToInbox.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(barButtonItemGoToInbox_ItemClick);
			this.barButtonItemGoToCalendar.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(barButtonItemGoToCalendar_ItemClick);
			this.barButtonItemGoToContacts.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(barButtonItemGoToContacts_ItemClick);
			this.barButtonItemGoToTasks.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(barButtonItemGoToTasks_ItemClick);
			this.barButtonItemMoveTo.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(barButtonItemMoveTo_ItemClick);
			this.barButtonItemForward.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(barButtonItemForward_ItemClick);
			this.barButtonItemNew.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(barButtonItemNew_ItemClick);
			this.barButtonItemReply.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(barButtonItemReply_ItemClick);
			this.barButtonItemReplyAll.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(barButtonItemReplyAll_ItemClick);
			this.barButtonItemOpen.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(barButtonItemOpen_ItemClick);
            // Subscribes to this user control's own Click event, not to the radial menu's.
            Click += new EventHandler(RadialMenu_Click);
            NavigatorRadialMenu.BeforePopup += new CancelEventHandler(NavigatorRadialMenu_BeforePopup);
            NavigatorRadialMenu.Popup += new EventHandler(NavigatorRadialMenu_Popup);
        }

        /// <summary>
        /// Runs from the constructor, so every new instance starts with ContainerMode set to
        /// Explorer.
        /// </summary>
        internal void InitializeForTouchBall()
        {
            InitializeEventHandlers();
            this.ContainerMode = ContainerModes.Explorer;
        }

        /// <summary>
        /// Only Open, Reply, Reply All and Forward are switched; New Email and the folder buttons
        /// keep their state. For example, SetControlState(false) greys out those four while New
        /// Email stays usable.
        /// </summary>
        internal void SetControlState(bool enabled)
        {
            barButtonItemOpen.Enabled = enabled;     
            barButtonItemReply.Enabled = enabled;
            barButtonItemReplyAll.Enabled = enabled;
            barButtonItemForward.Enabled = enabled;
        }
      
        /// <summary>
        /// Plain auto-properties with no logic in this class; callers set and read them.
        /// </summary>
        internal int CategoryButtonsCount
        {
            get; set;
        }

        internal int CategoryMenuButtonsCount
        {
            get; set;
        }

        internal ContainerModes ContainerMode
        {
            get;
            set;
        }

        internal bool MenuIsOpen
        {
            get;
            set;
        }

        internal MOutlook.Categories MyCategories
        {
            get; set;
        }
    }
}
