/*
 * Static helpers that run Outlook item actions (delete, categorize, flag, mark, move, forward,
 * reply, open and create items), plus queries about the current selection, view and store. Methods
 * that take a MailItem act on it directly, while the parameterless ones act on the shared
 * AddinModule.CurrentMailItem and do nothing when it is null. The quick actions read their values
 * from AddinModule.CurrentInstance.UserSettings. DeleteMessage, FastCategory and FastFlag catch
 * errors, log them through the add-in's Logger and return false; the other action methods have no
 * try block, so COM exceptions reach the caller.
 */
using System;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using Microsoft.Office.Interop.Outlook;
using Application = Microsoft.Office.Interop.Outlook.Application;
using Exception = System.Exception;
using Cursor = System.Windows.Forms.Cursor;
using Cursors = System.Windows.Forms.Cursors;
using View = Microsoft.Office.Interop.Outlook.View;

namespace Ralberen.TouchAndGestures.Objects
{
    internal static class ItemActions
    {
        /// <summary>
        /// Returns true only when Delete succeeded. A null message, a "No" answer to the
        /// confirmation or a thrown exception all give false, and the prompt appears only when
        /// ShowDeleteConfirmation is set.
        /// </summary>
        internal static bool DeleteMessage(MailItem message)
        {
            bool result = false;
            bool allowdelete = true;
            if (message != null)
            {
                // Confirm delete Message
                if (AddinModule.CurrentInstance.UserSettings.ShowDeleteConfirmation)
                    if (MessageBox.Show(null,
                        "Are you sure you want to delete the selected message?", "Delete Message?",
                        MessageBoxButtons.YesNo, MessageBoxIcon.Question) == DialogResult.No)
                    {
                        allowdelete = false;
                    }

                if (allowdelete)
                {
                    try
                    {
                        message.Delete();
                        result = true;
                    }
                    catch (Exception ex)
                    {
                        AddinModule.CurrentInstance.Logger.UnknownError(ex, true,
                            "Ralberen.TouchAndGestures.Objects.ItemActions.DeleteMessage(): ");
                    }
                }
            }
            return result;
        }
        /// <summary>
        /// Adds UserSettings.QuickCategory to the message's comma-separated Categories string,
        /// saves the message and returns true. An empty QuickCategory shows a warning and returns
        /// false without touching the message; a null message also returns false.
        /// </summary>
        internal static bool FastCategory(MailItem message)
        {
            bool result = false;
            if (message != null)
            {
                try
                {
                    if (AddinModule.CurrentInstance.UserSettings.QuickCategory != "")
                    {
                        if (message.Categories != null)
                        {
                            // A null or empty Categories takes the quick category as its only
                            // value. For example, "Red, Blue" with QuickCategory "Blue" is left
                            // unchanged because trimming lets " Blue" match, but with "Green" it
                            // becomes "Red, Blue,Green".
                            if (message.Categories == "")
                                message.Categories = AddinModule.CurrentInstance.UserSettings.QuickCategory;
                            else
                            {
                                // Whole names are compared, so "Work" is still added beside "Homework".
                                if (message.Categories.Split(',').Select(name => name.Trim()).Contains(AddinModule.CurrentInstance.UserSettings.QuickCategory) == false)
                                    message.Categories = message.Categories + "," + AddinModule.CurrentInstance.UserSettings.QuickCategory;
                            }
                        }
                        else
                            message.Categories = AddinModule.CurrentInstance.UserSettings.QuickCategory;
                        // Save runs even when the category was already present, so true means the
                        // message was saved, not that it changed.
                        message.Save();
                        result = true;
                    }
                    else
                    {
                        MessageBox.Show(null,
                                        "No FastCategory value is currently defined. You can change this in the Settings dialog.",
                                        "Invalid Category", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                        return false;
                    }
                }
                catch (Exception ex)
                {
                    AddinModule.CurrentInstance.Logger.UnknownError(ex, true,
                        "Ralberen.TouchAndGestures.Objects.ItemActions.FastCategory(): ");
                }
            }
            return result;
        }
        /// <summary>
        /// Applies the quick-flag settings in one pass: the request text, a follow-up interval cast
        /// from the integer QuickFlagType setting to OlMarkInterval, and the reminder flag,
        /// followed by a save. Any failure is logged and reported as false.
        /// </summary>
        internal static bool FastFlag(MailItem message)
        {
            bool result = false;
            if (message != null)
            {
                try
                {
                    message.FlagRequest = AddinModule.CurrentInstance.UserSettings.QuickFlagRequestText;
                    message.MarkAsTask((OlMarkInterval)AddinModule.CurrentInstance.UserSettings.QuickFlagType);
                    message.ReminderSet = AddinModule.CurrentInstance.UserSettings.QuickFlagSetReminder;
                    message.Save();
                    result = true;

                }
                catch (Exception ex)
                {
                    AddinModule.CurrentInstance.Logger.UnknownError(ex, true,
                        "Ralberen.TouchAndGestures.Objects.ItemActions.FastFlag(): ");
                }
            }
            return result;
        }
        /// <summary>
        /// Flags AddinModule.CurrentMailItem with the given interval and saves it. It returns false
        /// without acting when no current item is set, and the wait cursor covers both the COM call
        /// and the save.
        /// </summary>
        internal static bool FlagMessage(OlMarkInterval olMarkInterval)
        {
            bool result = false;

            if (AddinModule.CurrentMailItem != null)
            {
                Cursor.Current = Cursors.WaitCursor;
                AddinModule.CurrentMailItem.MarkAsTask(olMarkInterval);
                AddinModule.CurrentMailItem.Save();
                Cursor.Current = Cursors.Default;
                result = true;
            }
            return result;
        }
        /// <summary>
        /// Opens a forward of the current item in its own window; the local reference to the new
        /// item is passed to Kill right after Display returns.
        /// </summary>
        internal static void Forward()
        {
            if (AddinModule.CurrentMailItem != null)
            {
                Cursor.Current = Cursors.WaitCursor;
                MailItem objFwd = AddinModule.CurrentMailItem.Forward();
                objFwd.Display(Missing.Value);
                Ralberen.Utilities.Functions.Kill(objFwd);
                Cursor.Current = Cursors.Default;
            }
        }
        /// <summary>
        /// True only when a view is given, the folder's store has conversations enabled and the
        /// view is a table view. Every other combination gives false.
        /// </summary>
        internal static bool IsConversationsEnabledForFolder(Folder currentFolder, View myView)
        {
            bool result;

            if (myView != null)
            {
                if (ItemActions.IsConversationsEnabledForStore(currentFolder))
                {
                    if (myView.ViewType == OlViewType.olTableView)
                    {
                        result = true;
                    }
                    else
                    {
                        result = false;
                    }
                }
                else
                {
                    result = false;
                }
                // The view is passed to Kill whichever branch ran. Assigning null afterwards
                // clears only this method's parameter, not the caller's variable.
                Ralberen.Utilities.Functions.Kill(myView);
                myView = null;
            }
            else
            {
                result = false;
            }

            return result;
        }
        /// <summary>
        /// Reads IsConversationEnabled from the folder's store. If reading it throws, the exception
        /// is swallowed and the result stays false, and a null store also yields false.
        /// </summary>
        internal static bool IsConversationsEnabledForStore(Folder currentFolder)
        {
            bool result = false;
            Store currentStore = null;

            // Get the store object for the Folder
            currentStore = currentFolder.Store;

            if (currentStore != null)
            {
                try
                {
                    // Check to see if conversations are enabled
                    result = currentStore.IsConversationEnabled;
                }
                catch (Exception)
                {
                    // exception eaten because we can't really do anything about it
                }
                Ralberen.Utilities.Functions.Kill(currentStore);
                currentStore = null;
            }
            else
            {
                return result;
            }

            return result;
        }
        /// <summary>
        /// Returns true only when exactly one item is selected and its Class equals
        /// supportedMessageType. A null selection, an empty one, or two or more items give false.
        /// Because mySingleItem is false here, the count-1 case always takes the class-comparison
        /// branch.
        /// </summary>
        internal static bool IsSelectionSupported(Selection currentSelection, OlObjectClass supportedMessageType)
        {
            bool mySingleItem = false;
            bool result = false;

            if (currentSelection == null)
            {
                return false;
            }

            switch (currentSelection.Count)
            {
                case 0:
                    if (mySingleItem == true)
                    {
                        result = true;
                    }
                    else
                    {
                        result = false;
                    }
                    break;
                case 1:
                    if (mySingleItem == true)
                    {
                        object testitem = null;
                        testitem = currentSelection[1];
                        if (testitem != null)
                        {
                            Ralberen.Utilities.Functions.Kill(testitem);
                            testitem = null;
                        }
                    }
                    else
                    {
                        object myItem = null;
                        OlObjectClass myObjectClass;

                        // Outlook collections are indexed from 1, so [1] is the only selected
                        // item.
                        myItem = currentSelection[1];

                        if (myItem != null)
                        {
                            myObjectClass = ItemActions.GetObjectClass(ref myItem);
                            if (myObjectClass == supportedMessageType)
                            {
                                result = true;
                            }
                            else
                            {
                                result = false;
                            }
                            Ralberen.Utilities.Functions.Kill(myItem);
                            myItem = null;
                        }
                    }
                    break;
                default:    // > 1
                    result = false;
                    break;
            }
            return result;
        }
        /// <summary>
        /// Reads the item's Class property through GetProperty and converts it via int to
        /// OlObjectClass. This lets callers compare any Outlook item against a value such as olMail
        /// without casting to a specific item type.
        /// </summary>
        internal static OlObjectClass GetObjectClass(ref object item)
        {
            OlObjectClass result;
            object resultValue = "";
            int resultValueAsInt = 0;
            resultValue = ItemActions.GetProperty(ref item, "Class");
            resultValueAsInt = (int)resultValue;
            result = (OlObjectClass)resultValueAsInt;

            return result;
        }
        /// <summary>
        /// Invokes the named public instance property or field by late binding with no arguments,
        /// so the same call works on any Outlook item type. A SystemException raised by the call is
        /// caught, and null is returned in its place.
        /// </summary>
        internal static object GetProperty(ref object thing, string propName)
 {
     // use reflection to return property values

     try
     {
         object[] paramArray = new object[0];
         Type thingType = thing.GetType();
         return thingType.InvokeMember(propName,
             BindingFlags.GetProperty | BindingFlags.GetField |
             BindingFlags.Public | BindingFlags.Instance, null, thing, paramArray);

     }
     catch (SystemException)
     {
         // if we have an invalid property get, return null and eat the exception
 return null;
     }
 }
        /// <summary>
        /// Returns the selected item when exactly one is selected and null for any other count; a
        /// null selection throws ArgumentNullException.
        /// </summary>
        internal static object GetSingleItemFromSelection(Selection CurrentSelection, OlObjectClass supportedMessageType, Folder currentfolder, View currentview)
        {
            object result = null;

            if (CurrentSelection == null)
            {
                throw new ArgumentNullException("CurrentSelection");
            }

            if (CurrentSelection.Count == 1)
            {
                result = CurrentSelection[1];
            }

            return result;
        }
        /// <summary>
        /// Toggles UnRead rather than setting it, so a read message becomes unread and the reverse;
        /// calling it twice restores the original state.
        /// </summary>
        internal static void MarkAsRead(MailItem message)
        {
            message.UnRead = !message.UnRead;
        }
        /// <summary>
        /// Applies the same toggle to AddinModule.CurrentMailItem and is skipped when none is set.
        /// </summary>
        internal static void MarkAsRead()
        {
            if (AddinModule.CurrentMailItem != null)
            {
                AddinModule.CurrentMailItem.UnRead = !AddinModule.CurrentMailItem.UnRead;
            }
        }
        /// <summary>
        /// Marks the current item's flag as complete, saves it and returns true; returns false when
        /// there is no current item.
        /// </summary>
        internal static bool MarkComplete()
        {
            bool result = false;

            if (AddinModule.CurrentMailItem != null)
            {
                Cursor.Current = Cursors.WaitCursor;
                AddinModule.CurrentMailItem.MarkAsTask(OlMarkInterval.olMarkComplete);
                AddinModule.CurrentMailItem.Save();
                result = true;
                Cursor.Current = Cursors.Default;
            }
            return result;
        }
        /// <summary>
        /// Lets the user pick a folder through the MAPI namespace's PickFolder dialog, then moves
        /// the current item there and returns true. It returns false when there is no current item,
        /// when the dialog is cancelled, or when the chosen folder's default item type is not mail;
        /// that last case shows a message box first.
        /// </summary>
        internal static bool MoveToFolder()
        {
            bool result = false;

            if (AddinModule.CurrentMailItem == null) return false;

            NameSpace outlookNamespace = AddinModule.CurrentInstance.OutlookAppObj.GetNamespace("MAPI");
            MAPIFolder myFolder = outlookNamespace.PickFolder();

            if (myFolder == null) return false; // canceled

            if (myFolder.DefaultItemType != OlItemType.olMailItem)
            {
                MessageBox.Show("Please select a Mail folder.", "Invalid Folder", MessageBoxButtons.OK);
                return false;
            }

            AddinModule.CurrentMailItem.Move(myFolder);
            result = true;

            return result;
        }
        /// <summary>
        /// Creates a blank appointment through the Outlook application object, shows it, then
        /// passes the local reference to Kill. NewContact, NewEmail and NewTask follow the same
        /// steps for their own item types.
        /// </summary>
        internal static void NewAppointment()
        {
            Cursor.Current = Cursors.WaitCursor;
            AppointmentItem myOlItem = (AppointmentItem)AddinModule.CurrentInstance.OutlookAppObj.CreateItem(OlItemType.olAppointmentItem);
            myOlItem.Display(Missing.Value);
            Ralberen.Utilities.Functions.Kill(myOlItem);
            Cursor.Current = Cursors.Default;
        }
        internal static void NewContact()
        {
            Cursor.Current = Cursors.WaitCursor;
            ContactItem myOlItem = (ContactItem)AddinModule.CurrentInstance.OutlookAppObj.CreateItem(OlItemType.olContactItem);
            myOlItem.Display(Missing.Value);
            Ralberen.Utilities.Functions.Kill(myOlItem);
            Cursor.Current = Cursors.Default;
        }
        internal static void NewEmail()
        {
            Cursor.Current = Cursors.WaitCursor;
            MailItem myOlItem = (MailItem)AddinModule.CurrentInstance.OutlookAppObj.CreateItem(OlItemType.olMailItem);
            myOlItem.Display(Missing.Value);
            Ralberen.Utilities.Functions.Kill(myOlItem);
            Cursor.Current = Cursors.Default;

        }
        internal static void NewTask()
        {
            Cursor.Current = Cursors.WaitCursor;
            TaskItem myOlItem = (TaskItem)AddinModule.CurrentInstance.OutlookAppObj.CreateItem(OlItemType.olTaskItem);
            myOlItem.Display(Missing.Value);
            Ralberen.Utilities.Functions.Kill(myOlItem);
            Cursor.Current = Cursors.Default;
        }
        /// <summary>
        /// Shows the given message with a wait cursor around Display; Missing.Value leaves
        /// Display's optional Modal argument at its default.
        /// </summary>
        internal static void OpenMessage(MailItem message)
        {
            Cursor.Current = Cursors.WaitCursor;
            message.Display(Missing.Value);
            Cursor.Current = Cursors.Default;
        }
        /// <summary>
        /// Does the same as the overload, applied to AddinModule.CurrentMailItem, and is skipped
        /// when that item is null.
        /// </summary>
        internal static void OpenMessage()
        {
            if (AddinModule.CurrentMailItem != null)
            {
                Cursor.Current = Cursors.WaitCursor;
                AddinModule.CurrentMailItem.Display(Missing.Value);
                Cursor.Current = Cursors.Default;
            }
        }
        /// <summary>
        /// Opens a reply to the current item for editing, then passes the local reference to Kill.
        /// </summary>
        internal static void Reply()
        {
            if (AddinModule.CurrentMailItem != null)
            {
                Cursor.Current = Cursors.WaitCursor;
                MailItem replyMessage = AddinModule.CurrentMailItem.Reply();
                replyMessage.Display(Missing.Value);
                Ralberen.Utilities.Functions.Kill(replyMessage);
                Cursor.Current = Cursors.Default;
            }
        }
        /// <summary>
        /// Works the same way as Reply, but the new message is created by ReplyAll.
        /// </summary>
        internal static void ReplyAll()
        {
            if (AddinModule.CurrentMailItem != null)
            {
                Cursor.Current = Cursors.WaitCursor;
                MailItem replyAllMessage = AddinModule.CurrentMailItem.ReplyAll();
                replyAllMessage.Display(Missing.Value);
                Ralberen.Utilities.Functions.Kill(replyAllMessage);
                Cursor.Current = Cursors.Default;
            }
        }
    }
}
