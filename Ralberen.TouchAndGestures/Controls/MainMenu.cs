/*
 * Runs a radial touch menu for the Outlook mail item the add-in treats as current, turning its
 * clicks into folder navigation, flagging, read-state and category changes. The designer builds a
 * hidden ribbon whose items feed the radial menu, and the constructor then wires the click
 * handlers and starts in Explorer mode. Opening the Flags submenu syncs its six check items with
 * the item's flag through EnableFlagButton. Opening the Categories submenu removes the buttons
 * made by the previous opening, rebuilds MyCategories from the item's category string through
 * LoadCategories, and lays out one check button per category, seven to a page, with nested More
 * submenus. Clicking a category button edits MyCategories and writes its combined string back to
 * the item, which is then saved.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using System.Windows.Forms.VisualStyles;
using Ralberen.TouchAndGestures.Forms;
using Ralberen.TouchAndGestures.Objects;
using Ralberen.Utilities;
using DevExpress.LookAndFeel;
using DevExpress.Utils;
using DevExpress.XtraBars;
using DevExpress.XtraBars.Ribbon;
using Microsoft.Office.Interop.Outlook;
using Exception = System.Exception;
using DialogResult = System.Windows.Forms.DialogResult;
using Categories = Ralberen.TouchAndGestures.Objects.Categories;
using Category = Ralberen.TouchAndGestures.Objects.Category;

namespace Ralberen.TouchAndGestures.Controls
{
    public partial class MainMenu : UserControl
    {

        /// <summary>
        /// Counts the category buttons made since the last rebuild. It numbers their names and,
        /// together with CategoryMenuButtonsCount, sets their ids. It is reset to zero when the
        /// Categories submenu is torn down.
        /// </summary>
        internal int CategoryButtonsCount { get; set; }
        /// <summary>
        /// Counts the More submenus made since the last rebuild; it is added into every runtime id
        /// so that buttons and submenus never share one.
        /// </summary>
        internal int CategoryMenuButtonsCount { get; set; }
        /// <summary>
        /// Only Explorer mode lets a category click change the mail item; InitializeForTouchBall
        /// sets it to Explorer.
        /// </summary>
        internal ContainerModes ContainerMode { get; set; }
        /// <summary>
        /// Holds the category state for the current build of the Categories submenu. Each rebuild
        /// sets it to null so that LoadCategories makes a fresh one from the item's category
        /// string.
        /// </summary>
        internal Categories MyCategories { get; set; }

        public enum ContainerModes
        {
            Explorer = 0,
            Inspector = 1
        }

        #region Constructor


        /// <summary>
        /// InitializeComponent must run first, because InitializeForTouchBall subscribes to the
        /// items it creates; subscribing earlier would hit null fields.
        /// </summary>
        public MainMenu()
        {
            InitializeComponent();
            InitializeForTouchBall();
        }

        #endregion Constructor

        #region Events
        /// <summary>
        /// Shared by every runtime category button. The button's Checked state decides whether its
        /// caption is added or removed. The item's whole category string is then replaced by
        /// MyCategories.CategoryString and saved, so MyCategories must hold the item's current set.
        /// Outside Explorer mode, or with no current item, nothing changes.
        /// </summary>
        private void ApplyCategory_ItemClick(object sender, ItemClickEventArgs e)
        {
            var barCheckItem = (BarCheckItem)e.Item;

            if (ContainerMode == ContainerModes.Explorer && AddinModule.CurrentMailItem != null)
            {
                if (barCheckItem.Checked)
                {
                    MyCategories.AddCategory(barCheckItem.Caption);
                }
                else
                {
                    MyCategories.RemoveCategory(barCheckItem.Caption);
                }

                AddinModule.CurrentMailItem.Categories = MyCategories.CategoryString;
                AddinModule.CurrentMailItem.Save();
            }
        }

        private void barButtonItemCalendar_ItemClick(object sender, ItemClickEventArgs e)
        {
            Commands.GoToDefaultFolder(OlDefaultFolders.olFolderCalendar);
        }

        /// <summary>
        /// Only the item's category string is emptied here. The buttons and MyCategories catch up
        /// when the Categories submenu is next opened, since every later opening rebuilds them from
        /// the item.
        /// </summary>
        private void barButtonItemClearCategories_ItemClick(object sender, ItemClickEventArgs e)
        {
            if (AddinModule.CurrentMailItem == null) return;
            AddinModule.CurrentMailItem.Categories = "";
            AddinModule.CurrentMailItem.Save();
        }

        private void barButtonItemContacts_ItemClick(object sender, ItemClickEventArgs e)
        {
            Commands.GoToDefaultFolder(OlDefaultFolders.olFolderContacts);
        }

        private void barButtonItemDelete_ItemClick(object sender, ItemClickEventArgs e)
        {
            ItemActions.DeleteMessage(AddinModule.CurrentMailItem);
        }

        private void barButtonItemDown_ItemClick(object sender, ItemClickEventArgs e)
        {
            NavigationActions.Down();
        }

        private void barButtonItemFlagAddReminder_ItemClick(object sender, ItemClickEventArgs e)
        {
            // The reminder is set in the custom flag dialog and applied as the custom flag is.
            barButtonItemFlagCustom_ItemClick(sender, e);
        }

        /// <summary>
        /// The dialog's controls are read after it closes and before Dispose. A form shown with
        /// ShowDialog is hidden, not disposed, when it closes, so its values are still there. Any
        /// result other than OK leaves the item's flag as it was.
        /// </summary>
        private void barButtonItemFlagCustom_ItemClick(object sender, ItemClickEventArgs e)
        {
            var customFlagForm = new CustomFlag();
            customFlagForm.ShowDialog();
            if (customFlagForm.DialogResult == DialogResult.OK)
            {
                FlagActions.ApplyFlag(
                    AddinModule.CurrentMailItem,
                    customFlagForm.flagOptions1.DateEditDueDate.DateTime,
                    customFlagForm.flagOptions1.DateEditStartDate.DateTime,
                    customFlagForm.flagOptions1.cboFollowUp.Text,
                    customFlagForm.flagOptions1.chkReminderTime.Checked,
                    customFlagForm.flagOptions1.DateEditReminderDate.DateTime,
                    customFlagForm.flagOptions1.TimeEditReminder.Time,
                    FlagActions.FlagOffsets.None, false);
            }
            customFlagForm.Dispose();
        }

        private void barButtonItemInbox_ItemClick(object sender, ItemClickEventArgs e)
        {
            Commands.GoToDefaultFolder(OlDefaultFolders.olFolderInbox);
        }

        private void barButtonItemMarkAsRead_ItemClick(object sender, ItemClickEventArgs e)
        {
            ItemActions.MarkAsRead();
        }

        private void barButtonItemNext_ItemClick(object sender, ItemClickEventArgs e)
        {
            NavigationActions.NextItem();
        }

        private void barButtonItemOpen_ItemClick(object sender, ItemClickEventArgs e)
        {
            ItemActions.OpenMessage();
        }

        private void barButtonItemPrevious_ItemClick(object sender, ItemClickEventArgs e)
        {
            NavigationActions.PreviousItem();
        }

        private void barButtonItemTasks_ItemClick(object sender, ItemClickEventArgs e)
        {
            Commands.GoToDefaultFolder(OlDefaultFolders.olFolderTasks);
        }

        private void barButtonItemUp_ItemClick(object sender, ItemClickEventArgs e)
        {
            NavigationActions.Up();
        }

        /// <summary>
        /// This handler and the five date handlers below follow one pattern: the action runs first,
        /// and only when it reports success does EnableFlagButton check this item and clear the
        /// other five.
        /// </summary>
        private void barCheckItemMarkComplete_ItemClick(object sender, ItemClickEventArgs e)
        {
            if (ItemActions.MarkComplete())
            {
                EnableFlagButton(barCheckItemMarkComplete);
            }
        }

        private void barCheckItemNextWeek_ItemClick(object sender, ItemClickEventArgs e)
        {
            if (ItemActions.FlagMessage(OlMarkInterval.olMarkNextWeek))
            {
                EnableFlagButton(barCheckItemNextWeek);
            }
        }

        private void barCheckItemNoDate_ItemClick(object sender, ItemClickEventArgs e)
        {
            if (ItemActions.FlagMessage(OlMarkInterval.olMarkNoDate))
            {
                EnableFlagButton(barCheckItemNoDate);
            }
        }

        private void barCheckItemThisWeek_ItemClick(object sender, ItemClickEventArgs e)
        {
            if (ItemActions.FlagMessage(OlMarkInterval.olMarkThisWeek))
            {
                EnableFlagButton(barCheckItemThisWeek);
            }
        }

        private void barCheckItemToday_ItemClick(object sender, ItemClickEventArgs e)
        {
            if (ItemActions.FlagMessage(OlMarkInterval.olMarkToday))
            {
                EnableFlagButton(barCheckItemToday);
            }
        }

        private void barCheckItemTomorrow_ItemClick(object sender, ItemClickEventArgs e)
        {
            if (ItemActions.FlagMessage(OlMarkInterval.olMarkTomorrow))
            {
                EnableFlagButton(barCheckItemTomorrow);
            }
        }

        /// <summary>
        /// Runs each time the Categories submenu opens, so its buttons reflect the item as it is at
        /// that moment.
        /// </summary>
        private void barSubItemCategories_ItemClick(object sender, ItemClickEventArgs e)
        {
            try
            {
                // The submenu starts with no links, so the first opening skips this teardown.
                // After that, Clear All Categories is always linked, so every later opening
                // removes the old buttons, resets both counters and drops MyCategories, which lets
                // LoadCategories read the item again.
                if (barSubItemCategories.ItemLinks.Count != 0)
                {
                    barSubItemCategories.ItemLinks.Clear();
                    // Backwards, so a removal skips no item.
                    for (var i = ribbonControl1.Items.Count - 1; i >= 0; i--)
                    {
                        var item = ribbonControl1.Items[i];
                        // Only the category buttons and "More" submenus built here have ids above
                        // 100, so the designer's flag buttons stay.
                        if (item.Id > 100)
                        {
                            ribbonControl1.Items.Remove(item);
                        }
                    }

                    CategoryButtonsCount = 0;
                    CategoryMenuButtonsCount = 0;
                    MyCategories = null;
                }

                // Clear All Categories heads the sub menu on every build.
                barSubItemCategories.AddItems(barButtonItemClearCategories);

                // A false result means no folder, no store, or an existing MyCategories; the
                // submenu then holds only Clear All Categories.
                if (!LoadCategories()) return;

                var categories = MyCategories.AllCategories;
                if (categories.Count == 0) return;

                var barParentButton = barSubItemCategories;
                // The wait cursor is set only once there are categories to build.
                Cursor.Current = Cursors.WaitCursor;

                // Build the category buttons.
                var ix = 0;
                var innerCount = 0;
                // j is one-based, as the index j - 1 shows, and runs up to Count inclusive.
                // LastPageIndex grows by 7 with each More submenu, but the loop has already read
                // its start, so j does not move.
                for (var j = MyCategories.LastPageIndex; j <= MyCategories.Count; j++)
                {
                    // An error on one category is swallowed here, so the remaining categories
                    // still get buttons.
                    try
                    {
                        var category = MyCategories.GetCategory((string)MyCategories.AllCategoriesSorted[j - 1]);
                        var createMoreMenu = false;
                        // innerCount counts the passes on the current page and ix counts all
                        // passes, so innerCount == ix holds only on the top page. There, with more
                        // than 8 categories, the eighth pass opens a More submenu after 7 buttons;
                        // with exactly 8, the eighth button stays on top. On a nested page
                        // innerCount reaches 8, and a More is made once that submenu holds 7
                        // links. For example, with 20 categories: 1–7 go on top, 8–14 go in the
                        // first More, and 15–20 go in a second More inside it.
                        if (innerCount == 7)
                        {
                            if (categories.Count > 8 && innerCount == ix)
                            {

                                createMoreMenu = true;
                                MyCategories.LastPageIndex += 7;
                                innerCount = 0;
                            }
                        }
                        else if (innerCount > 7)
                        {
                            if (barParentButton.ItemLinks.Count == 7)
                            {
                                createMoreMenu = true;
                                MyCategories.LastPageIndex += 7;
                                innerCount = 0;
                            }
                        }
                        else
                        {
                            createMoreMenu = false;
                        }

                        innerCount++;
                        ix++;

                        // An iteration that makes a "More" submenu adds no category button, so the
                        // same category is taken again as the first button of the returned submenu,
                        // which becomes the parent for the following buttons.
                        if (createMoreMenu)
                        {
                            barParentButton = AddMoreCategoriesMenuButton(barParentButton);
                            j--;
                        }
                        else
                        {
                            AddCategoryButton(barParentButton, category);
                        }
                    }
                    catch (Exception)
                    {
                    }
                }

                // The categories list is handed to Functions.Kill only after every button has been
                // built from it, and the normal cursor comes back after that.
                Ralberen.Utilities.Functions.Kill(categories);
                categories = null;
                Cursor.Current = Cursors.Default;
            }
            catch (Exception exception)
            {
                AddinModule.CurrentInstance.Logger.UnknownError(exception, true,
                    "Ralberen.TouchAndGestures.Controls.MainMenu.barSubItemCategories_ItemClick(): ");
            }
        }

        /// <summary>
        /// Runs as the Flags submenu opens, so its check marks show the current item's flag. None
        /// clears all six items, and a flag type with no case here leaves them as they are.
        /// </summary>
        private void barSubItemFlags_ItemClick(object sender, ItemClickEventArgs e)
        {
            try
            {
                var flagType = FlagActions.GetFlagType(AddinModule.CurrentMailItem);

                switch (flagType)
                {
                    case FlagActions.FlagTypes.Complete:
                        EnableFlagButton(barCheckItemMarkComplete);
                        break;
                    case FlagActions.FlagTypes.NextWeek:
                        EnableFlagButton(barCheckItemNextWeek);
                        break;
                    case FlagActions.FlagTypes.NoDate:
                        EnableFlagButton(barCheckItemNoDate);
                        break;
                    case FlagActions.FlagTypes.None:
                        EnableFlagButton(null);
                        break;
                    case FlagActions.FlagTypes.ThisWeek:
                        EnableFlagButton(barCheckItemThisWeek);
                        break;
                    case FlagActions.FlagTypes.Today:
                        EnableFlagButton(barCheckItemToday);
                        break;
                    case FlagActions.FlagTypes.Tomorrow:
                        EnableFlagButton(barCheckItemTomorrow);
                        break;
                }
            }
            catch (Exception exception)
            {
                AddinModule.CurrentInstance.Logger.UnknownError(exception, true,
                    "Ralberen.TouchAndGestures.Controls.MainMenu.barSubItemFlags_ItemClick(): ");
            }
        }

        private void MoreCategories_ItemClick(object sender, ItemClickEventArgs e)
        {

        }

        private void radialMenu1_BeforePopup(object sender, CancelEventArgs e)
        {

        }

        private void radialMenu1_Popup(object sender, EventArgs e)
        {

        }
        #endregion Events

        #region Methods
        /// <summary>
        /// Each button is added to ribbonControl1.Items, which the teardown scans by id, and is
        /// linked under the given parent; category.CategoryButton points back to it. For example,
        /// the first button gets id 101, the first More after seven buttons gets 108, and the next
        /// button gets 109.
        /// </summary>
        private void AddCategoryButton(BarSubItem parentbutton, Category category)
        {
            var barButtonItem = new BarCheckItem();
            CategoryButtonsCount++;

            barButtonItem.Caption = category.Name;
            // The key is the category's ColorName followed by .ico, looked up among the designer's
            // key names. With no match, IndexOfKey gives -1 and no image is set here.
            var iconIndex = imageList1.Images.IndexOfKey(category.ColorName + ".ico");
            // Only the image depends on the icon; every category button applies or removes its category.
            if (iconIndex != -1)
            {
                barButtonItem.ImageIndex = iconIndex;
            }
            barButtonItem.Name = "barButtonItemCat" + CategoryButtonsCount;
            barButtonItem.ItemClick += (ApplyCategory_ItemClick);

            // Runtime ids start at 101, above every designer id (the highest is 61, MaxItemId 62),
            // and count the "More" submenus too, so no two are alike.
            barButtonItem.Id = 100 + CategoryButtonsCount + CategoryMenuButtonsCount;
            barButtonItem.RibbonStyle = RibbonItemStyles.Large;

            // Categories marked Active start checked with the light salmon highlight, the same one
            // EnableFlagButton gives a set flag.
            if (category.Active)
            {
                barButtonItem.ItemInMenuAppearance.Normal.BackColor = Color.LightSalmon;
                barButtonItem.Checked = true;
            }

            category.CategoryButton = barButtonItem;
            ribbonControl1.Items.Add(barButtonItem);

            var linkinfo = new LinkPersistInfo(barButtonItem);
            parentbutton.LinksPersistInfo.Add(linkinfo);
            parentbutton.AddItems(barButtonItem);
        }

        /// <summary>
        /// Makes a More submenu under parentbutton and returns it, so the caller hangs the
        /// following buttons on it. Its id uses the same sum as the category buttons, and adding it
        /// to ribbonControl1.Items means the teardown removes it too. Image 38 is the
        /// arrow_right_blue key in the designer's list.
        /// </summary>
        private BarSubItem AddMoreCategoriesMenuButton(BarSubItem parentbutton)
        {
            CategoryMenuButtonsCount++;
            var barButtonItem = new BarSubItem();
            barButtonItem.Name = "barSubItemCat" + CategoryMenuButtonsCount;
            barButtonItem.Caption = "More";
            barButtonItem.ImageIndex = 38;
            barButtonItem.ItemClick += (MoreCategories_ItemClick);
            barButtonItem.Id = 100 + CategoryButtonsCount + CategoryMenuButtonsCount;
            barButtonItem.RibbonStyle = RibbonItemStyles.Large;
            barButtonItem.ItemInMenuAppearance.Normal.BackColor = Color.LightGray;

            ribbonControl1.Items.Add(barButtonItem);

            var linkinfo = new LinkPersistInfo(barButtonItem);
            parentbutton.LinksPersistInfo.Add(linkinfo);
            parentbutton.AddItems(barButtonItem);

            return barButtonItem;
        }

        /// <summary>
        /// Keeps the six flag check items in step. Null unchecks all six and sets them white. Any
        /// other item is checked and highlighted light salmon, and each of the six whose Name
        /// differs from it is unchecked and set white. Because matching is by Name, an item outside
        /// the six clears all six and checks only itself.
        /// </summary>
        internal void EnableFlagButton(BarCheckItem barCheckItem)
        {
            if (barCheckItem == null)
            {
                barCheckItemMarkComplete.Checked = false;
                barCheckItemNextWeek.Checked = false;
                barCheckItemNoDate.Checked = false;
                barCheckItemThisWeek.Checked = false;
                barCheckItemToday.Checked = false;
                barCheckItemTomorrow.Checked = false;

                barCheckItemMarkComplete.ItemInMenuAppearance.Normal.BackColor = Color.White;
                barCheckItemNextWeek.ItemInMenuAppearance.Normal.BackColor = Color.White;
                barCheckItemNoDate.ItemInMenuAppearance.Normal.BackColor = Color.White;
                barCheckItemThisWeek.ItemInMenuAppearance.Normal.BackColor = Color.White;
                barCheckItemToday.ItemInMenuAppearance.Normal.BackColor = Color.White;
                barCheckItemTomorrow.ItemInMenuAppearance.Normal.BackColor = Color.White;

            }
            else
            {
                barCheckItem.Checked = true;
                barCheckItem.ItemInMenuAppearance.Normal.BackColor = Color.LightSalmon;

                if (barCheckItem.Name != barCheckItemMarkComplete.Name)
                {
                    barCheckItemMarkComplete.Checked = false;
                    barCheckItemMarkComplete.ItemInMenuAppearance.Normal.BackColor = Color.White;
                }

                if (barCheckItem.Name != barCheckItemNextWeek.Name)
                {
                    barCheckItemNextWeek.Checked = false;
                    barCheckItemNextWeek.ItemInMenuAppearance.Normal.BackColor = Color.White;
                }

                if (barCheckItem.Name != barCheckItemNoDate.Name)
                {
                    barCheckItemNoDate.Checked = false;
                    barCheckItemNoDate.ItemInMenuAppearance.Normal.BackColor = Color.White;
                }

                if (barCheckItem.Name != barCheckItemThisWeek.Name)
                {
                    barCheckItemThisWeek.Checked = false;
                    barCheckItemThisWeek.ItemInMenuAppearance.Normal.BackColor = Color.White;
                }

                if (barCheckItem.Name != barCheckItemToday.Name)
                {
                    barCheckItemToday.Checked = false;
                    barCheckItemToday.ItemInMenuAppearance.Normal.BackColor = Color.White;
                }

                if (barCheckItem.Name != barCheckItemTomorrow.Name)
                {
                    barCheckItemTomorrow.Checked = false;
                    barCheckItemTomorrow.ItemInMenuAppearance.Normal.BackColor = Color.White;
                }
            }
        }

        /// <summary>
        /// Covers the designer's items only; runtime category buttons and More submenus get their
        /// handlers where AddCategoryButton and AddMoreCategoriesMenuButton create them.
        /// </summary>
        private void InitializeEventHandlers()
        {
            // Top ribbon buttons
            barButtonItemClearCategories.ItemClick += (barButtonItemClearCategories_ItemClick);
            barButtonItemDelete.ItemClick += (barButtonItemDelete_ItemClick);
            barButtonItemFlagAddReminder.ItemClick += (barButtonItemFlagAddReminder_ItemClick);
            barButtonItemFlagCustom.ItemClick += (barButtonItemFlagCustom_ItemClick);
            barButtonItemOpen.ItemClick += (barButtonItemOpen_ItemClick);
            barButtonItemMarkAsRead.ItemClick += (barButtonItemMarkAsRead_ItemClick);
            barCheckItemMarkComplete.ItemClick += (barCheckItemMarkComplete_ItemClick);
            barCheckItemNextWeek.ItemClick += (barCheckItemNextWeek_ItemClick);
            barCheckItemNoDate.ItemClick += (barCheckItemNoDate_ItemClick);
            barCheckItemThisWeek.ItemClick += (barCheckItemThisWeek_ItemClick);
            barCheckItemToday.ItemClick += (barCheckItemToday_ItemClick);
            barCheckItemTomorrow.ItemClick += (barCheckItemTomorrow_ItemClick);

            // Submenu buttons
            barSubItemCategories.ItemClick += (barSubItemCategories_ItemClick);
            barSubItemFlags.ItemClick += (barSubItemFlags_ItemClick);
            barButtonItemCalendar.ItemClick += (barButtonItemCalendar_ItemClick);
            barButtonItemContacts.ItemClick += (barButtonItemContacts_ItemClick);
            barButtonItemInbox.ItemClick += (barButtonItemInbox_ItemClick);
            barButtonItemTasks.ItemClick += (barButtonItemTasks_ItemClick);

            // Radial menu
            MainRadialMenu.BeforePopup += (radialMenu1_BeforePopup);
            MainRadialMenu.Popup += (radialMenu1_Popup);
        }

        /// <summary>
        /// Each call subscribes every handler again, so a second call would run each click handler
        /// twice; the constructor makes the one call.
        /// </summary>
        internal void InitializeForTouchBall()
        {
            // Fire up the code to handle UI events such as touching buttons, etc.
            InitializeEventHandlers();

            // Initialize variables
            ContainerMode = ContainerModes.Explorer;
        }

        /// <summary>
        /// Returns true only when it has just made MyCategories. It returns false when there is no
        /// current folder, when there is no store for the folder's StoreID, or when MyCategories
        /// already exists. The store and the current item's category string go to the Categories
        /// constructor, and the store is passed to Functions.Kill afterwards.
        /// </summary>
        private bool LoadCategories()
        {
            var ns = AddinModule.CurrentInstance.OutlookAppObj.GetNamespace("MAPI");
            var explorer = AddinModule.CurrentInstance.OutlookAppObj.ActiveExplorer();
            var folder = (Folder)explorer.CurrentFolder;
            var result = false;

            if (folder == null)
            {
                return false;
            }

            var myStore = ns.GetStoreFromID(folder.StoreID);
            if (myStore == null)
            {
                return false;
            }

            // If the category hasn't been initialized yet, then create it.
            // We only run this if the category object hasn't been initialized yet because:
            //  1. The user might set a category on the mail, say Red.
            //  2. The user might (via the Category submenu) remove Red.
            //  3. THIS is a case where Red would again show up as a category... so when Categories object's constructor
            //     is called, it's hard to know whether someone has explicitly removed red.
            if (MyCategories == null)
            {
                MyCategories = new Categories(myStore, AddinModule.CurrentMailItem.Categories);
                result = true;
            }

            Ralberen.Utilities.Functions.Kill(myStore);
            myStore = null;

            return result;
        }
        /// <summary>
        /// Turns the item actions on or off together. The submenus' own images swap between the
        /// indices the designer uses for their enabled and disabled states: 11 and 43 for
        /// Categories, 0 and 44 for Flags.
        /// </summary>
        internal void SetControlState(bool enabled)
        {
            barButtonItemClearCategories.Enabled = enabled;
            barButtonItemDelete.Enabled = enabled;

            if (enabled)
            {
                barSubItemCategories.ImageIndex = 11;
                
            }
            else
            {
                barSubItemCategories.ImageIndex = 43;
            }

            if (enabled)
            {
                barSubItemFlags.ImageIndex = 0;
            }
            else
            {
                barSubItemFlags.ImageIndex = 44;
            }

            barSubItemFlags.Enabled = enabled;
            barSubItemCategories.Enabled = enabled;
            barButtonItemMarkAsRead.Enabled = enabled;

            // The caption names the action a click would take: an unread item offers Read with
            // image 2, and a read item offers Unread with image 39. With no current item, the
            // caption and image are left as they were.
            if (AddinModule.CurrentMailItem != null)
            {
                if (AddinModule.CurrentMailItem.UnRead)
                {
                    barButtonItemMarkAsRead.ImageIndex = 2;
                    barButtonItemMarkAsRead.Caption = "Read";
                }
                else
                {
                    barButtonItemMarkAsRead.ImageIndex = 39;
                    barButtonItemMarkAsRead.Caption = "Unread";
                }
            }
        }
        #endregion Methods
    }
}
