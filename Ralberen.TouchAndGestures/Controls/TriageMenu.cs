using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using Ralberen.TouchAndGestures.Objects;
using Ralberen.Utilities;
using DevExpress.Utils;
using DevExpress.XtraBars;
using DevExpress.XtraBars.Ribbon;
using Ralberen.TouchAndGestures.Properties;
using Microsoft.Office.Interop.Outlook;
using Categories = Ralberen.TouchAndGestures.Objects.Categories;
using Category = Ralberen.TouchAndGestures.Objects.Category;
using Exception = System.Exception;

namespace Ralberen.TouchAndGestures.Controls
{
    public partial class TriageMenu : UserControl
    {
        #region Constructor

        /// <summary>
        /// </summary>
        public TriageMenu()
        {
            // InitializeComponent must run first, because InitializeForTouchBall attaches handlers
            // to bar items the designer creates.
            InitializeComponent();
            // This is the only call in this class; each further call would attach every handler
            // again, so one click would run its action more than once.
            InitializeForTouchBall();
        }

        #endregion

        #region Properties

        /// <summary>
        /// These counters number the dynamic category and 'More' buttons for their names and Ids.
        /// The Categories click resets both on each rebuild.
        /// </summary>
        internal int CategoryButtonsCount { get; set; }
        internal int CategoryMenuButtonsCount { get; set; }

        /// <summary>
        /// Current type of drop down container - a Form opened when triage visible
        /// </summary>
        internal ContainerModes ContainerMode { get; set; }

        /// <summary>
        /// Object that has a collection of Category objects - the Category names
        /// as filtered.
        /// </summary>
        internal Categories MyCategories { get; set; }

        #endregion

        #region Events

        #region 'Add Reminder...' BarItem

        /// <summary>
        /// Flag is placed but no time is set to make it complete, making it
        /// a reminder.  Not used.
        /// </summary>
        private void barButtonItemFlagAddReminder_ItemClick(object sender, ItemClickEventArgs e)
        {
        }

        #endregion

        #region 'Custom...' BarItem

        /// <summary>
        /// Opens the item's default inspector - flag date is always Custom.  Not used.
        /// </summary>
        private void barButtonItemFlagCustom_ItemClick(object sender, ItemClickEventArgs e)
        {
        }

        #endregion

        #region 'Mark Complete' BarItem

        /// <summary>
        /// Toggle flag as complete.
        /// </summary>
        private void barCheckItemMarkComplete_ItemClick(object sender, ItemClickEventArgs e)
        {
            // Check marks change only when ItemActions reports that the action succeeded.
            if (ItemActions.MarkComplete())
            {
                EnableFlagButton(barCheckItemMarkComplete);
            }
        }

        #endregion

        #region 'Next Week' BarItem

        /// <summary>
        /// Toggle flag as Next Week.
        /// </summary>
        private void barCheckItemNextWeek_ItemClick(object sender, ItemClickEventArgs e)
        {
            // As with Mark Complete, the menu's check marks follow only a successful flag change.
            if (ItemActions.FlagMessage(OlMarkInterval.olMarkNextWeek))
            {
                EnableFlagButton(barCheckItemNextWeek);
            }
        }

        #endregion

        #region 'Other Date' BarItem

        /// <summary>
        /// Disabled.
        /// </summary>
        private void barCheckItemOtherFlagDate_ItemClick(object sender, ItemClickEventArgs e)
        {
        }

        #endregion

        #region 'No Date' BarItem

        /// <summary>
        /// Toggle flag as No Date.
        /// </summary>
        private void barCheckItemNoDate_ItemClick(object sender, ItemClickEventArgs e)
        {
            if (ItemActions.FlagMessage(OlMarkInterval.olMarkNoDate))
            {
                EnableFlagButton(barCheckItemNoDate);
            }
        }

        #endregion

        #region 'This Week' BarItem

        /// <summary>
        /// Toggle flag as This Week.
        /// </summary>
        private void barCheckItemThisWeek_ItemClick(object sender, ItemClickEventArgs e)
        {
            if (ItemActions.FlagMessage(OlMarkInterval.olMarkThisWeek))
            {
                EnableFlagButton(barCheckItemThisWeek);
            }
        }

        #endregion

        #region 'Today' BarItem

        /// <summary>
        /// Toggle flag as Today.
        /// </summary>
        private void barCheckItemToday_ItemClick(object sender, ItemClickEventArgs e)
        {
            if (ItemActions.FlagMessage(OlMarkInterval.olMarkToday))
            {
                EnableFlagButton(barCheckItemToday);
            }
        }

        #endregion

        #region 'Tomorrow' BarItem

        /// <summary>
        /// Toggle flag as Tomorrow.
        /// </summary>
        private void barCheckItemTomorrow_ItemClick(object sender, ItemClickEventArgs e)
        {
            if (ItemActions.FlagMessage(OlMarkInterval.olMarkTomorrow))
            {
                EnableFlagButton(barCheckItemTomorrow);
            }
        }

        #endregion

        #region 'Flags' BarItem

        /// <summary>
        /// Creates the appropriate BarItems for the flag menu.
        /// </summary>
        private void barSubItemFlags_ItemClick(object sender, ItemClickEventArgs e)
        {
            // show correct flag
            switch (FlagActions.GetFlagType(AddinModule.CurrentMailItem))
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
                // An unflagged item clears every flag check mark.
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
                // A custom-dated flag has no matching check item, so the current check marks are
                // left as they are.
                case FlagActions.FlagTypes.Custom:
                    break;
            } // switch
        }

        #endregion

        #region 'Categories' BarItem

        /// <summary>
        /// Runs  when user clicks a category button.
        /// </summary>
        private void ApplyCategory_ItemClick(object sender, ItemClickEventArgs e)
        {
            // This handler is only attached in AddCategoryButton, and only to BarCheckItem
            // buttons.
            var clickedButton = (BarCheckItem) e.Item;

            // Category clicks change the item only in Explorer mode with a message selected.
            // InitializeForTouchBall sets Explorer mode.
            if ((ContainerMode == ContainerModes.Explorer) &&
                (AddinModule.CurrentMailItem != null))
            {
                // Checked is read as the state after the click: a checked button adds its category
                // and an unchecked one removes it.
                if (clickedButton.Checked)
                {
                    MyCategories.AddCategory(clickedButton.Caption);
                }
                else
                {
                    MyCategories.RemoveCategory(clickedButton.Caption);
                }
                // The whole category string is rewritten from MyCategories. Save must follow, or
                // the change is not stored on the item.
                AddinModule.CurrentMailItem.Categories = MyCategories.CategoryString;
                AddinModule.CurrentMailItem.Save();
            }
        }

        #endregion

        #region 'Clear Categories' BarItem

        /// <summary>
        ///     Runs  when user clicks the 'Clear All Categories' BarButton on
        ///     the sub menu.
        /// </summary>
        private void barButtonItemClearCategories_ItemClick(object sender, ItemClickEventArgs e)
        {
            // With no message selected, there is nothing to clear.
            if (AddinModule.CurrentMailItem == null)
            {
                return;
            }
            AddinModule.CurrentMailItem.Categories = "";
            AddinModule.CurrentMailItem.Save();
        }

        #endregion

        #region 'Delete' BarItem

        /// <summary>
        /// Deletes Outlook message.
        /// </summary>
        private void barButtonItemDelete_ItemClick(object sender, ItemClickEventArgs e)
        {
            ItemActions.DeleteMessage(AddinModule.CurrentMailItem);
        }

        #endregion

        #region 'Mark As Read/Unread' BarItem

        /// <summary>
        /// Toggles mail message as read or unread.
        /// </summary>
        private void barButtonItemMarkAsRead_ItemClick(object sender, ItemClickEventArgs e)
        {
            ItemActions.MarkAsRead();
        }

        #endregion

        #region 'Open' BarItem

        /// <summary>
        /// Opens selected message in inspector window.
        /// </summary>
        private void barButtonItemOpen_ItemClick(object sender, ItemClickEventArgs e)
        {
            ItemActions.OpenMessage();
        }

        #endregion

        #region 'Categories' BarSubItem

        /// <summary>
        /// Gathers categories in store for selected item and creates new
        /// buttons on the subitem panel.
        /// </summary>
        private void barSubItemCategories_ItemClick(object sender, ItemClickEventArgs e)
        {
            #region Delete existing if any

            // The menu is rebuilt on every click. Links from the last build are removed so old
            // buttons do not stay in the drop-down.
            if (barSubItemCategories.ItemLinks.Count != 0)
            {
                barSubItemCategories.ItemLinks.Clear();

                // Category buttons and "More" submenus were also added to ribbonControl1.Items, so
                // they are taken out of the ribbon as well as the submenu. They alone have ids
                // above 100; the loop runs backwards so a removal skips no item.
                for (int i = ribbonControl1.Items.Count - 1; i >= 0; i--)
                {
                    BarItem item = ribbonControl1.Items[i];

                    if (item.Id > 100)
                    {
                        ribbonControl1.Items.Remove(item);
                    }
                }
                // The counters restart, so the rebuilt buttons again get names and Ids counting up
                // from 1 and 101.
                CategoryButtonsCount = 0;
                CategoryMenuButtonsCount = 0;
                // Clearing MyCategories makes LoadCategories build a new Categories object from
                // the store.
                MyCategories = null;
            }

            #endregion

            // Clear All Categories heads the sub menu on every build.
            barSubItemCategories.AddItems(barButtonItemClearCategories);

            // LoadCategories returns false when MyCategories already exists, as well as when no
            // folder or store is found. The menu is built only from freshly loaded data.
            if (!LoadCategories())
            {
                return;
            }
            var allCategories = MyCategories.AllCategories;

            // With no categories, the submenu stays empty. The cursor has not been changed yet, so
            // there is nothing to restore.
            if (allCategories.Count == 0)
            {
                return;
            }
            BarSubItem parentButton = barSubItemCategories;

            // show waiting cursor
            Cursor.Current = Cursors.WaitCursor;

            int loopCounter = 0;
            int currentButtonCount = 0;
            // A failure while building buttons is logged and not rethrown, so the COM release and
            // cursor reset below still run.
            try
            {
                for (int i = MyCategories.LastPageIndex; i <= MyCategories.Count; i++)
                {
                    // The loop counter is one-based, so i - 1 gives the slot in
                    // AllCategoriesSorted; when i equals Count, the last entry is read.
                    var category = MyCategories.GetCategory((string) MyCategories.AllCategoriesSorted[i - 1]);

                    // Add 'More' Category sub button
                    bool remainingCategories = false;
                    // A menu page holds seven category buttons and one extra slot. On the eighth
                    // pass (loopCounter 7), if there are more than eight categories in all, that
                    // slot becomes a 'More' submenu and the page count starts again. With ten
                    // categories, buttons one to seven go on the top menu, pass eight adds 'More',
                    // and LastPageIndex grows by 7.
                    if (currentButtonCount == 7)
                    {
                        if (allCategories.Count > 8
                            && 7 == loopCounter)
                        {
                            remainingCategories = true;
                            MyCategories.LastPageIndex += 7;
                            currentButtonCount = 0;
                        }
                    }
                    else if ((currentButtonCount > 7)
                             && (parentButton.ItemLinks.Count == 7))
                    {
                        remainingCategories = true;
                        MyCategories.LastPageIndex += 7;
                        currentButtonCount = 0;
                    }
                    else
                    {
                        remainingCategories = false;
                    }

                    // currentButtonCount counts slots on the current page and is reset at each
                    // 'More'. loopCounter counts every pass and is never reset.
                    currentButtonCount++;
                    loopCounter++;

                    if (remainingCategories)
                    {
                        // Buttons that follow go into the new submenu, so each further page hangs
                        // inside the one before it; this pass's category is taken again there.
                        parentButton = AddMoreCategoriesMenuButton(parentButton);
                        i--;
                    }
                    else
                    {
                        AddCategoryButton(parentButton, category);
                    }
                } // for
            }
            catch (Exception ex)
            {
                AddinModule.CurrentInstance.Logger.UnknownError(ex, true,
                                                                "Ralberen.TouchAndGestures.Controls.TriageMenu.barSubItemCategories_ItemClick(): ");
            }

            if (allCategories != null)
            {
                // The runtime wrapper is released now rather than left for garbage collection.
                Ralberen.Utilities.Functions.Kill(allCategories);
            }
            allCategories = null;

            // This line is reached even after a logged exception, so the wait cursor never stays
            // on.
            Cursor.Current = Cursors.Default;
        }

        #endregion

        #region 'More' menu button

        private void MoreCategories_ItemClick(object sender, ItemClickEventArgs e)
        {
        }

        #endregion

        #region Radial Menu

        /// <summary>
        /// Occurs every time the menu is opened - BeforePopup event
        /// </summary>
        private void radialMenu1_BeforePopup(object sender, CancelEventArgs e)
        {
        }

        #endregion

        #endregion

        #region Methods

        #region AddCategoryButton

        /// <summary>
        /// Used by the 'Categories' Radial Menu BarSubItem.
        /// Creates new Category BarButton for each category in the current
        /// view's store.  The BarButton captions use the name of the Category
        /// and they use the nearest matching color icon, based on mathematical
        /// Euclidean geometry, distance relationship.
        /// </summary>
        /// <param name="parentbutton">
        /// BarSubItem of the menu.
        /// </param>
        /// <param name="category">
        /// Ralberen.TouchAndGestures.Objects.Category object.
        /// </param>
        private void AddCategoryButton(BarSubItem parentbutton, Category category)
        {
            var newButton = new BarCheckItem();

            // increment count + 1
            CategoryButtonsCount += 1;

            // name the category button
            newButton.Caption = category.Name;

            // match the category color to nearest available icon color
            int iconPosition = imageList1.Images.IndexOfKey((category.ColorName + ".ico"));
            // The icon key is the colour name plus ".ico", so "DarkRed" finds "DarkRed.ico" at
            // index 22. A category without a matching key gets no image, but still its name and
            // click handler.
            if (iconPosition != -1)
            {
                newButton.ImageIndex = iconPosition;
            }
            newButton.Name = "barButtonItemCat" + CategoryButtonsCount;
            newButton.ItemClick += ApplyCategory_ItemClick;

            // Dynamic Ids start at 101, above the designer's Ids, which go up to 58 (MaxItemId
            // 59), and count the 'More' submenus too, so no two are alike.
            newButton.Id = 100 + CategoryButtonsCount + CategoryMenuButtonsCount;
            newButton.RibbonStyle = RibbonItemStyles.Large;

            // Categories already active on the item start checked, with the same LightSalmon
            // highlight that EnableFlagButton uses for the current flag.
            if (category.Active)
            {
                newButton.ItemInMenuAppearance.Normal.BackColor = Color.LightSalmon;
                newButton.Checked = true;
            }
            // The category keeps a reference to its own button.
            category.CategoryButton = newButton;

            // add to the ribbon controls items collection
            ribbonControl1.Items.Add(newButton);
            // create persistence
            var myInfo = new LinkPersistInfo(newButton);
            // save persistence
            parentbutton.LinksPersistInfo.Add(myInfo);
            // add item to the menu
            parentbutton.AddItems(new BarItem[] {newButton});
        }

        #endregion

        #region AddMoreCategoriesMenuButton

        /// <summary>
        /// Used by the 'Categories' Radial Menu BarSubItem
        /// Creates new BarItem to be used when the number of category buttons
        /// exceeds the available menu space.  The BarButton is actually a
        /// submenu dropdown control, just drop down another menu (set of category
        /// buttons) that represent remaining categories for item, using the
        /// same method as above.
        /// </summary>
        /// <param name="parentbutton">
        /// BarSubItem object from Radial Menu.
        /// </param>
        /// <returns>
        /// BarSubItem object, used as the parent menu for the category buttons
        /// that follow.
        /// </returns>
        private BarSubItem AddMoreCategoriesMenuButton(BarSubItem parentbutton)
        {
            // Add '...' button for more than x categories
            CategoryMenuButtonsCount += 1;

            var specialCategoriesButton = new BarSubItem();

            specialCategoriesButton.Name = "barSubItemCat" + CategoryMenuButtonsCount;
            specialCategoriesButton.Caption = "More";
            specialCategoriesButton.ImageIndex = 38;
            specialCategoriesButton.ItemClick += MoreCategories_ItemClick;

            specialCategoriesButton.Id = 100 + CategoryButtonsCount + CategoryMenuButtonsCount;
            specialCategoriesButton.RibbonStyle = RibbonItemStyles.Large;
            specialCategoriesButton.ItemInMenuAppearance.Normal.BackColor = Color.LightGray;

            // add to the ribbon controls items collection
            ribbonControl1.Items.Add(specialCategoriesButton);
            // add persistence
            var myInfo = new LinkPersistInfo(specialCategoriesButton);
            // save persistence
            parentbutton.LinksPersistInfo.Add(myInfo);
            // add button
            parentbutton.AddItems(new BarItem[] {specialCategoriesButton});

            // return the new menu button item
            return specialCategoriesButton;
        }

        #endregion

        #region EnableFlagButton

        /// <summary>
        /// Used by the 'Flags' menu to disable flag states, only one flag
        /// may be set at a time.
        /// </summary>
        internal void EnableFlagButton(BarCheckItem barCheckItem)
        {
            // Null clears every flag item. Otherwise the given item is checked and highlighted,
            // and the rest are cleared, so at most one shows as set. barCheckItemOtherFlagDate is
            // never touched here.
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
                return;
            }
            barCheckItem.Checked = true;
            barCheckItem.ItemInMenuAppearance.Normal.BackColor = Color.LightSalmon;

            // Items are matched by Name, so each flag item's Name must be unique.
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

        #endregion

        #region InitializeEventHandlers

        /// <summary>
        /// All event initializer method - here, there and everywhere for touch ball.
        /// </summary>
        private void InitializeEventHandlers()
        {
            //RadialMenu Bar Items
            barButtonItemClearCategories.ItemClick += barButtonItemClearCategories_ItemClick;
            barButtonItemDelete.ItemClick += barButtonItemDelete_ItemClick;
            barButtonItemFlagAddReminder.ItemClick += barButtonItemFlagAddReminder_ItemClick;
            barButtonItemFlagCustom.ItemClick += barButtonItemFlagCustom_ItemClick;
            barButtonItemOpen.ItemClick += barButtonItemOpen_ItemClick;
            barButtonItemNext.ItemClick += barButtonItemNext_ItemClick;
            barButtonItemPrevious.ItemClick += barButtonItemPrevious_ItemClick;
            barButtonItemMarkAsRead.ItemClick += barButtonItemMarkAsRead_ItemClick;
            barButtonItemDown.ItemClick += barButtonItemDown_ItemClick;
            barButtonItemUp.ItemClick += barButtonItemUp_ItemClick;
            //RadialMenu SubItem Bar Items
            barCheckItemMarkComplete.ItemClick += barCheckItemMarkComplete_ItemClick;
            barCheckItemNextWeek.ItemClick += barCheckItemNextWeek_ItemClick;
            barCheckItemNoDate.ItemClick += barCheckItemNoDate_ItemClick;
            barCheckItemThisWeek.ItemClick += barCheckItemThisWeek_ItemClick;
            barCheckItemToday.ItemClick += barCheckItemToday_ItemClick;
            barCheckItemTomorrow.ItemClick += barCheckItemTomorrow_ItemClick;
            //RadialMenu SubMenu Bar Items
            barSubItemCategories.ItemClick += barSubItemCategories_ItemClick;
            barSubItemFlags.ItemClick += barSubItemFlags_ItemClick;
            //Radial Menu All Methods
            TriageRadialMenu.BeforePopup += radialMenu1_BeforePopup;
        }

        #endregion

        #region InitializeForTouchBall

        /// <summary>
        /// Used by Touch Ball to set up event handlers and the container mode.
        /// </summary>
        internal void InitializeForTouchBall()
        {
            // Handlers are wired here and not in the designer, except Other Date, which the
            // designer wires.
            InitializeEventHandlers();

            // set the container mode, Inspector or Explorer initially
            ContainerMode = ContainerModes.Explorer;
        }

        #endregion

        #region LoadCategories

        /// <summary>
        /// Used by 'Categories' Radial Menu BarSubItem
        /// Access folder for messages and find categories.
        /// </summary>
        private bool LoadCategories()
        {
            Store storeObj;
            NameSpace mapiObj = AddinModule.CurrentInstance.OutlookAppObj.GetNamespace("MAPI");
            Explorer explorerObj = AddinModule.CurrentInstance.OutlookAppObj.ActiveExplorer();
            // CurrentFolder can be null when the explorer shows no folder; the check below returns
            // false in that case.
            var folderObj = (Folder) explorerObj.CurrentFolder;
            bool fetchedNewData = false;

            if (folderObj == null)
            {
                return false;
            }

            storeObj = mapiObj.GetStoreFromID(folderObj.StoreID);

            if (storeObj == null)
            {
                return false;
            }
            
            if (MyCategories == null)
            {
                // AddinModule.CurrentMailItem must not be null here, because its category string
                // is passed in with the store. The object is reused until the Categories click
                // clears it.
                MyCategories = new Categories(storeObj, AddinModule.CurrentMailItem.Categories);
                fetchedNewData = true;
            }
            // The store is released whether or not Categories was built from it.
            Ralberen.Utilities.Functions.Kill(storeObj);
            storeObj = null;

            return fetchedNewData;
        }

        #endregion

        #region SetControlState

        /// <summary>
        /// Used by AddinModule.cs when an Explorer or Inspector view
        /// is created or Outlook message is selected, enables ability to
        /// do stuff to the message - controls are always visible.
        /// </summary>
        internal void SetControlState(bool enabled)
        {
            barButtonItemClearCategories.Enabled = enabled;
            barButtonItemDelete.Enabled = enabled;

            if (enabled)
            {
                // Indices refer to imageList1 keys: 43 is CategoriesDisabled.ico and 44 is
                // FlagsDisabled.ico.
                barSubItemCategories.ImageIndex = 12;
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

            // The caption names the action the button will take, so an unread message shows
            // "Read". With no message selected, the caption and image stay as they were.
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

        #endregion

        #region Navigation BarItems

        /// <summary>
        /// Moves selection down, then manually selects the message by calling
        /// manual message selection - Outlook bug.  Repeated for remainder
        /// of messages that follow
        /// </summary>
        private void barButtonItemDown_ItemClick(object sender, ItemClickEventArgs e)
        {
            NavigationActions.Down();
        }

        /// <summary>
        /// Moves selection one message at a time, then manually selects the
        /// message by calling manual message selection - Outlook bug.
        /// </summary>
        private void barButtonItemNext_ItemClick(object sender, ItemClickEventArgs e)
        {
            NavigationActions.NextItem();
        }

        /// <summary>
        /// Moves selection in reverse order (previous), then manually selects the
        /// message by calling manual message selection - Outlook bug.
        /// </summary>
        private void barButtonItemPrevious_ItemClick(object sender, ItemClickEventArgs e)
        {
            NavigationActions.PreviousItem();
        }

        /// <summary>
        /// Moves selection up, then manually selects the message by calling
        /// manual message selection - Outlook bug.
        /// </summary>
        private void barButtonItemUp_ItemClick(object sender, ItemClickEventArgs e)
        {
            NavigationActions.Up();
        }

        #endregion

        #endregion

        #region MenuContainerType Enumerator

        /// <summary>
        /// Only Explorer mode lets category clicks change the selected message.
        /// </summary>
        public enum ContainerModes
        {
            Explorer,
            Inspector
        }

        #endregion
    } // class
}
