/*
 * Tests the touch ball's item commands on mails in a hosted Outlook session: deleting, read state,
 * opening and responding, quick category, quick flag, moving to a folder, stepping through the
 * selection, and the Go wheel. Each test opens the ball, selects a mail, and presses controls
 * through Click or Wheel. Dialogs are answered by responders handed to Host.Answer. Item windows
 * opened along the way are gathered and closed by Shown, so the test can compare the items they
 * displayed.
 */
using System;
using System.Linq;
using System.Windows.Forms;
using DevExpress.XtraBars;
using Microsoft.Office.Interop.Outlook;
using Ralberen.TouchAndGestures.Controls;
using Ralberen.TouchAndGestures.Objects;
using Xunit;

namespace Ralberen.TouchAndGestures.Tests
{
    public class ItemTests
    {
        /// <summary>
        /// Fields that are plain Button controls of the ball's own layout are clicked as buttons.
        /// Any other field is cast to BarItem, so a field that is neither throws
        /// InvalidCastException.
        /// </summary>
        private static void Click(TouchBall ball, string name)
        {
            var control = Host.Field<object>(ball, name);
            if (control is Button) ((Button)control).PerformClick();
            else ((BarItem)control).PerformClick();
        }

        /// <summary>Clicks the Go wheel's item with this caption, the wheel opened from the ball.</summary>
        private static void Wheel(TouchBall ball, string caption)
        {
            var menu = Host.Field<NavigatorMenu>(ball, "navigatorMenu1");
            Click(ball, "barLBGo");
            // Single throws unless exactly one link of the wheel carries the caption, so a missing
            // or duplicated caption fails the test instead of clicking another item.
            menu.NavigatorRadialMenu.ItemLinks.Cast<BarItemLink>().Single(l => l.Item.Caption == caption).Item.PerformClick();
        }

        /// <summary>The items shown in item windows, each closed.</summary>
        private static object[] Shown()
        {
            // Item windows are recognised by a child control named itemFields. The items are read
            // before any window closes, and callers index the result by position, relying on
            // OpenForms listing windows in the order they opened.
            var windows = System.Windows.Forms.Application.OpenForms.Cast<Form>().Where(f => f.Controls["itemFields"] != null).ToArray();
            var items = windows.Select(w => ((PropertyGrid)w.Controls["itemFields"]).SelectedObject).ToArray();
            foreach (var window in windows) window.Close();
            return items;
        }

        private static string Folder(MailItem mail)
        {
            // The mail's Parent is taken as its folder, so the name shows where a delete or move
            // put it.
            return ((MAPIFolder)mail.Parent).Name;
        }

        /// <summary>
        /// Expected Describe results for reply, reply all, forward and new mail, in that order. The
        /// replies get an RE prefix, and reply all adds one more recipient. The forward has no
        /// recipients, and the new mail has neither subject nor recipients, leaving only the
        /// joining text.
        /// </summary>
        private static readonly string[] Responses = { "RE: Mail 1 to sender1@example.com", "RE: Mail 1 to sender1@example.com; me@example.com", "FW: Mail 1 to ", " to " };

        private static string Describe(object item)
        {
            // An empty subject and an empty To give just " to ". Any item that is not a MailItem
            // throws on the cast.
            return ((MailItem)item).Subject + " to " + ((MailItem)item).To;
        }

        [Fact]
        public void DeleteAsksPerSettingAndMovesTheMailToDeletedItems()
        {
            using (var host = new Host())
            {
                var ball = host.OpenBall();
                host.Module.UserSettings.ShowDeleteConfirmation = true;
                MailItem mail = host.Mail(1);
                host.Select(mail);
                // The assertion expects Host.Answer to return the titles of the dialogs that came
                // up while the click ran, in order.
                Assert.Equal(new[] { "Delete Message?" }, Host.Answer(() => Click(ball, "cmdDelete"), Host.Reply(DialogResult.No)));
                Assert.Equal("Inbox", Folder(mail));
                Host.Answer(() => Click(ball, "cmdDelete"), Host.Reply(DialogResult.Yes));
                Assert.Equal("Deleted Items", Folder(mail));
                host.Module.UserSettings.ShowDeleteConfirmation = false;
                // barLBSwitch turns the ball into its bar layout, so the second delete goes
                // through the bar item rather than the ball button.
                Click(ball, "barLBSwitch");
                mail = host.Mail(1);
                host.Select(mail);
                // A No reply is still supplied, so a prompt would be declined had one come up.
                // Assert.Empty confirms none appeared with the setting off, yet the mail still
                // reached Deleted Items.
                Assert.Empty(Host.Answer(() => Click(ball, "barLBDelete"), Host.Reply(DialogResult.No)));
                Assert.Equal("Deleted Items", Folder(mail));
            }
        }

        [Fact]
        public void ReadButtonsToggleTheMailsReadState()
        {
            using (var host = new Host())
            {
                var ball = host.OpenBall();
                host.Select(host.Mail(2));
                Click(ball, "cmdMarkAsRead");
                Assert.False(host.Mail(2).UnRead);
                Click(ball, "barLBSwitch");
                Click(ball, "barLBUnread");
                Assert.True(host.Mail(2).UnRead);
            }
        }

        [Fact]
        public void ActionsMenuOpensTheMailItsResponsesAndNewItems()
        {
            using (var host = new Host())
            {
                var ball = host.OpenBall();
                host.Select(host.Mail(1));
                // All eight items are pressed before anything is collected, so Shown returns the
                // opened mail first, then the four responses, then the three new items, in click
                // order.
                foreach (var name in new[] { "barLBOpen", "barLBReply", "barLBReplyAll", "barLBForward", "barLBNew", "barLBNewAppointment", "barLBNewContact", "barLBNewTask" })
                    Click(ball, name);
                var shown = Shown();
                // Assert.Same requires the very mail object, not an equal one, to be what the
                // first window displays.
                Assert.Same(host.Mail(1), shown[0]);
                Assert.Equal(Responses, shown.Skip(1).Take(4).Select(Describe));
                Assert.Equal(new[] { typeof(AppointmentItem), typeof(ContactItem), typeof(TaskItem) }, shown.Skip(5).Select(i => i.GetType()));
            }
        }

        [Fact]
        public void QuickCategoryAddsTheSettingsCategoryOrWarnsWhenThereIsNone()
        {
            using (var host = new Host())
            {
                var ball = host.OpenBall();
                host.Select(host.Mail(1));
                Assert.Equal(new[] { "Invalid Category" }, Host.Answer(() => Click(ball, "cmdQuickCategory"), Host.Reply(DialogResult.OK)));
                Assert.Null(host.Mail(1).Categories);
                host.Mail(1).Categories = "Homework, Workshop";
                host.Module.UserSettings.QuickCategory = "Work";
                // Each click appends the setting's category: Homework, Workshop gains Work from
                // the ball button, then Personal from the bar item. The second bar click must not
                // add Personal again.
                Click(ball, "cmdQuickCategory");
                host.Module.UserSettings.QuickCategory = "Personal";
                Click(ball, "barLBSwitch");
                Click(ball, "barLBQuickCategory");
                Click(ball, "barLBQuickCategory");
                Assert.Equal("Homework, Workshop, Work, Personal", host.Mail(1).Categories);
            }
        }

        [Fact]
        public void QuickFlagFlagsTheMailPerTheSettings()
        {
            using (var host = new Host())
            {
                var ball = host.OpenBall();
                host.Select(host.Mail(1));
                var settings = host.Module.UserSettings;
                settings.QuickFlagRequestText = "Call back";
                settings.QuickFlagType = RegistrySettings.QuickFlagInterval.olMarkTomorrow;
                settings.QuickFlagSetReminder = true;
                Click(ball, "cmdQuickFlag");
                MailItem mail = host.Mail(1);
                Assert.Equal(OlFlagStatus.olFlagMarked, mail.FlagStatus);
                Assert.Equal("Call back", mail.FlagRequest);
                Assert.Equal(DateTime.Today.AddDays(1), mail.TaskDueDate);
                Assert.True(mail.ReminderSet);
                host.Select(host.Mail(2));
                Click(ball, "barLBSwitch");
                Click(ball, "barLBQuickFlag");
                Assert.Equal("Call back", host.Mail(2).FlagRequest);
            }
        }

        /// <summary>Picks the folder in the "Select Folder" dialog.</summary>
        private static Action<Form> Pick(string name)
        {
            return form =>
            {
                var list = (ListBox)form.Controls["folderList"];
                // Rows are matched on a backslash plus the name, so Archive matches a row ending
                // in \Archive but not one ending in \MyArchive. With no match, FindIndex gives -1,
                // which clears the selection before OK is pressed.
                list.SelectedIndex = list.Items.Cast<object>().ToList().FindIndex(row => row.ToString().EndsWith("\\" + name));
                ((Button)form.Controls.Find("okButton", true)[0]).PerformClick();
            };
        }

        [Fact]
        public void MoveToFolderMovesTheMailToThePickedMailFolderOnly()
        {
            using (var host = new Host())
            {
                host.OpenBall();
                host.Inbox.Folders.Add("Archive");
                MailItem mail = host.Mail(1);
                host.Select(mail);
                // Calendar is not a mail folder, so the move returns false and raises an Invalid
                // Folder warning, answered OK. Cancelling the picker also returns false.
                Assert.Equal(new[] { "Select Folder", "Invalid Folder" }, Host.Answer(() => Assert.False(ItemActions.MoveToFolder()), Pick("Calendar"), Host.Reply(DialogResult.OK)));
                Host.Answer(() => Assert.False(ItemActions.MoveToFolder()), Host.Reply(DialogResult.Cancel));
                Assert.Equal("Inbox", Folder(mail));
                Host.Answer(() => Assert.True(ItemActions.MoveToFolder()), Pick("Archive"));
                Assert.Equal("Archive", Folder(mail));
            }
        }

        [Fact]
        public void BallArrowsMoveTheSelectionAndStopAtTheEnds()
        {
            using (var host = new Host())
            {
                var ball = host.OpenBall();
                host.Select(host.Mail(1));
                // Select is lazy, so nothing is clicked here. Each button is pressed while
                // Assert.Equal enumerates, and the current subject is read right after its click.
                var subjects = new[] { "cmdPrevious", "cmdDown", "cmdNext", "cmdNext", "cmdUp", "cmdPrevious", "cmdUp" }.Select(name =>
                {
                    Click(ball, name);
                    return AddinModule.CurrentMailItem.Subject;
                });
                // Trace from Mail 1: Previous stays at the start, Down and Next step forward to
                // Mail 3, a second Next stays at the end, Up and Previous step back to Mail 1, and
                // the last Up stays put.
                Assert.Equal(new[] { "Mail 1", "Mail 2", "Mail 3", "Mail 3", "Mail 2", "Mail 1", "Mail 1" }, subjects);
                Assert.Single(host.Explorer.Selection.Cast<object>());
            }
        }

        [Fact]
        public void GoWheelGoesToFoldersAndActsOnTheMail()
        {
            using (var host = new Host())
            {
                var ball = host.OpenBall();
                Click(ball, "barLBSwitch");
                // This is again lazy: each Wheel call reopens the Go wheel only as Assert.Equal
                // enumerates, and the explorer's folder is read after each pick.
                var folders = new[] { "Calendar", "Contacts", "Tasks", "Inbox" }.Select(caption =>
                {
                    Wheel(ball, caption);
                    return host.Explorer.CurrentFolder.Name;
                });
                Assert.Equal(new[] { "Calendar", "Contacts", "Tasks", "Inbox" }, folders);
                host.Select(host.Mail(1));
                foreach (var caption in new[] { "Open", "Reply", "Reply All", "Forward", "New Email" })
                    Wheel(ball, caption);
                var shown = Shown();
                Assert.Same(host.Mail(1), shown[0]);
                // The wheel's New Email gives the same empty result as barLBNew, and exactly four
                // responses must follow the opened mail.
                Assert.Equal(Responses, shown.Skip(1).Select(Describe));
            }
        }
    }
}
