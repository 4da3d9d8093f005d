/*
 * Tests the ball's menus and layouts in a hosted Outlook session. The main radial menu and the Do
 * wheel both run CategoriesAndFlags, which toggles categories and sets flags on a mail. Other
 * tests cover the custom flag dialog, folder buttons, paging long category lists into More menus,
 * and which flag item is checked for a due date. The layout tests switch between ball, horizontal
 * bar and vertical bar, read back what is written under Host.SettingsKey, and customise and reset
 * the bar's items.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using MainMenu = Ralberen.TouchAndGestures.Controls.MainMenu;
using DevExpress.XtraBars;
using DevExpress.XtraBars.Ribbon;
using Microsoft.Office.Interop.Outlook;
using Microsoft.Win32;
using Ralberen.TouchAndGestures.Controls;
using Ralberen.TouchAndGestures.Forms;
using Ralberen.TouchAndGestures.Objects;
using Xunit;

namespace Ralberen.TouchAndGestures.Tests
{
    /// <summary>The main menu and the Do wheel, the ball's layouts, and the rules under them.</summary>
    public class MenuTests
    {
        /// <summary>
        /// These are the suffixes of the flag check items' field names, in menu order; FlagChecked
        /// reports checked flags in this order.
        /// </summary>
        private static readonly string[] Flags = { "Today", "Tomorrow", "ThisWeek", "NextWeek", "NoDate", "MarkComplete" };

        private static void Click(object owner, string item)
        {
            Host.Field<BarItem>(owner, item).PerformClick();
        }

        private static void Click(Control control)
        {
            // OnClick is protected, so reflection raises the Click event on controls that have no
            // PerformClick, such as the title bar and the main menu control.
            typeof(Control).GetMethod("OnClick", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(control, new object[] { EventArgs.Empty });
        }

        // Opens a sub menu as a user does and returns what it then shows.
        private static BarItem[] Open(object owner, string menu)
        {
            return Open(Host.Field<BarSubItem>(owner, menu));
        }

        private static BarItem[] Open(BarSubItem menu)
        {
            // The click comes first, so the items read are the ones the menu holds after opening,
            // which is when the category lists here are rebuilt.
            menu.PerformClick();
            return menu.ItemLinks.Select(l => l.Item).ToArray();
        }

        private static string FlagChecked(object menu)
        {
            // Tomorrow alone gives "Tomorrow", and nothing checked gives an empty string, which
            // the flag-type test matches against its empty case.
            return string.Join(",", Flags.Where(f => Host.Field<BarCheckItem>(menu, "barCheckItem" + f).Checked));
        }

        private static object Saved(string name)
        {
            // Registry.GetValue returns null when the value is absent, so an unwritten setting
            // compares as null.
            return Registry.GetValue(@"HKEY_CURRENT_USER\" + Host.SettingsKey, name, null);
        }

        // Toggles categories and flags the mail from a menu; both menus hold the same items.
        // "Gone" is on the mail but not in the store's list; "Plain" has no colour, so no icon.
        private static void CategoriesAndFlags(object menu, MailItem mail)
        {
            mail.Categories = "Gone, Personal";
            var categories = Open(menu, "barSubItemCategories");
            // Gone does not appear: the list holds the clear entry followed only by the store's
            // categories, with Personal checked because the mail has it.
            Assert.Equal(new[] { "Clear All Categories", "Personal", "Plain", "Work" }, categories.Select(c => c.Caption));
            Assert.True(((BarCheckItem)categories[1]).Checked);
            // Clicking Plain turns Gone, Personal into Personal, Plain, so the unknown Gone is
            // dropped along the way.
            categories[2].PerformClick();
            Assert.Equal("Personal, Plain", mail.Categories);
            categories[1].PerformClick();
            Assert.Equal("Plain", mail.Categories);
            // The clear entry is taken from a fresh opening, and it leaves Categories null rather
            // than empty.
            Open(menu, "barSubItemCategories").Single(c => c.Caption == "Clear All Categories").PerformClick();
            Assert.Null(mail.Categories);
            // The rebuild took the old category buttons alone out of the ribbon's items.
            var items = Host.Field<RibbonControl>(menu, "ribbonControl1").Items;
            Assert.Equal(3, items.Count(i => i.Id > 100));
            Assert.All(Flags, f => Assert.Contains(Host.Field<BarItem>(menu, "barCheckItem" + f), items));
            // Tomorrow flags the mail with a due date one day ahead and becomes the only checked
            // flag item.
            Click(menu, "barCheckItemTomorrow");
            Assert.Equal(OlFlagStatus.olFlagMarked, mail.FlagStatus);
            Assert.Equal(DateTime.Today.AddDays(1), mail.TaskDueDate);
            Assert.Equal("Tomorrow", FlagChecked(menu));
            // Mark Complete replaces the Tomorrow check rather than adding to it.
            Click(menu, "barCheckItemMarkComplete");
            Assert.Equal(OlFlagStatus.olFlagComplete, mail.FlagStatus);
            Assert.Equal("MarkComplete", FlagChecked(menu));
        }

        [Fact]
        public void TheMainMenuAndTheDoWheelSetCategoriesFlagsACustomFlagAndGoToFolders()
        {
            using (var host = new Host())
            {
                var ball = host.OpenBall();
                var menu = Host.Field<MainMenu>(ball, "mainMenu1");
                host.Outlook.Session.Categories.Add("Plain", OlCategoryColor.olCategoryColorNone);
                var mail = host.Mail(1);
                host.Select(mail);
                // Clicking the main menu control itself shows its radial menu before any sub menu
                // is used.
                Click(menu);
                Assert.True(menu.MainRadialMenu.Visible);
                CategoriesAndFlags(menu, mail);
                host.Select(host.Mail(2));
                // barLBDo opens the Do wheel, and its triage menu gets the same checks, run
                // against Mail 2 after the selection moves there.
                Click(ball, "barLBDo");
                CategoriesAndFlags(Host.Field<TriageMenu>(ball, "triageMenu1"), host.Mail(2));
                host.Select(mail);

                // shownDue records what the dialog displayed. reminder is nine o'clock, three days
                // ahead.
                DateTime shownDue = DateTime.MinValue, reminder = DateTime.Today.AddDays(3).AddHours(9);
                // Flagging Today first gives the custom dialog a due date to show, and that date
                // must be today.
                Click(menu, "barCheckItemToday");
                var custom = Open(menu, "barSubItemFlags").Single(i => i.Caption == "Custom...");
                // The responder edits the dialog's public flagOptions1 controls and closes it with
                // OK. Each edited value must then appear on the mail.
                Host.Answer(custom.PerformClick, form =>
                {
                    var options = ((CustomFlag)form).flagOptions1;
                    shownDue = options.DateEditDueDate.DateTime;
                    options.DateEditDueDate.DateTime = DateTime.Today.AddDays(4);
                    options.DateEditStartDate.DateTime = DateTime.Today.AddDays(2);
                    options.cboFollowUp.Text = "Call back";
                    options.chkReminderTime.Checked = true;
                    options.TimeEditReminder.Time = reminder;
                    form.DialogResult = DialogResult.OK;
                });
                Assert.Equal(DateTime.Today, shownDue);
                Assert.Equal(DateTime.Today.AddDays(4), mail.TaskDueDate);
                Assert.Equal(DateTime.Today.AddDays(2), mail.TaskStartDate);
                Assert.Equal("Call back", mail.FlagRequest);
                Assert.True(mail.ReminderSet);
                Assert.Equal(reminder, mail.ReminderTime);
                // Add Reminder opens the same CustomFlag dialog; moving the reminder an hour later
                // must be written to ReminderTime.
                Host.Answer(() => Click(menu, "barButtonItemFlagAddReminder"), form =>
                {
                    ((CustomFlag)form).flagOptions1.chkReminderTime.Checked = true;
                    ((CustomFlag)form).flagOptions1.TimeEditReminder.Time = reminder.AddHours(1);
                    form.DialogResult = DialogResult.OK;
                });
                Assert.Equal(reminder.AddHours(1), mail.ReminderTime);

                foreach (var go in new[] { "Calendar", "Contacts", "Tasks", "Inbox" })
                {
                    Click(menu, "barButtonItem" + go);
                    Assert.Equal(go, host.Explorer.CurrentFolder.Name);
                }
                // PreviousFolder steps back one place in the folder history, from Inbox to Tasks,
                // which was visited just before it.
                Commands.PreviousFolder();
                Assert.Equal("Tasks", host.Explorer.CurrentFolder.Name);
            }
        }

        [Fact]
        public void CategoriesPastEightPageIntoMoreMenusAppliedOnesFirst()
        {
            using (var host = new Host())
            {
                var names = Enumerable.Range(1, 15).Select(i => "C" + i.ToString("00")).ToArray();
                // Only six are added before the ball opens, so together with Work and Personal the
                // menu has eight categories, which fit without paging.
                for (int i = 0; i < 6; i++)
                    host.Outlook.Session.Categories.Add(names[i], OlCategoryColor.olCategoryColorBlue);
                var ball = host.OpenBall();
                var menu = Host.Field<TriageMenu>(ball, "triageMenu1");
                var mail = host.Mail(1);
                mail.Categories = "Work";
                host.Select(mail);
                // Work is on the mail and is listed first, ahead of the other store categories.
                Click(ball, "barLBDo");
                // Eight fit on the menu.
                Assert.Equal(new[] { "Clear All Categories", "Work", "C01", "C02", "C03", "C04", "C05", "C06", "Personal" }, Open(menu, "barSubItemCategories").Select(c => c.Caption));
                // Nine more make seventeen categories, too many for one menu, so the next opening
                // pages them.
                for (int i = 6; i < 15; i++)
                    host.Outlook.Session.Categories.Add(names[i], OlCategoryColor.olCategoryColorBlue);
                var shown = new List<string>();
                var page = Open(menu, "barSubItemCategories");
                // Clear All Categories is not a BarCheckItem, so it is never counted. A page
                // ending in a More sub item holds exactly seven categories, and opening More gives
                // the next page: seventeen split as seven, seven and three.
                while (true)
                {
                    shown.AddRange(page.OfType<BarCheckItem>().Select(c => c.Caption));
                    if (!(page.Last() is BarSubItem more))
                        break;
                    Assert.Equal(7, page.OfType<BarCheckItem>().Count());
                    Assert.Equal("More", more.Caption);
                    page = Open(more);
                }
                // The expected order is the applied Work first, then C01 to C15, then Personal,
                // each exactly once across all pages.
                Assert.Equal(new[] { "Work" }.Concat(names).Concat(new[] { "Personal" }), shown);
            }
        }

        [Fact]
        public void TheFlagsMenuChecksTheItemsFlagType()
        {
            using (var host = new Host())
            {
                var menu = Host.Field<MainMenu>(host.OpenBall(), "mainMenu1");
                var mail = host.Mail(1);
                host.Select(mail);
                // (DayOfWeek + 6) % 7 counts days since Monday, so Sunday (0) gives 6 and Monday
                // (1) gives 0, and monday is this week's Monday.
                DateTime today = DateTime.Today, monday = today.AddDays(-(((int)today.DayOfWeek + 6) % 7));
                // ThisWeek uses Monday, or Wednesday when today is Monday, so its date is never
                // today or tomorrow. NextWeek uses next week's Wednesday. The empty name expects
                // nothing checked.
                var cases = new[]
                {
                    Tuple.Create("Today", today), Tuple.Create("Tomorrow", today.AddDays(1)),
                    Tuple.Create("ThisWeek", today == monday ? today.AddDays(2) : monday),
                    Tuple.Create("NextWeek", monday.AddDays(9)), Tuple.Create("NoDate", new DateTime(4501, 1, 1)),
                    Tuple.Create("MarkComplete", today), Tuple.Create("", today),
                };
                foreach (var flag in cases)
                {
                    // Each case starts from a fresh Today flag, then sets the due date and marks
                    // the flag complete or clears it.
                    mail.MarkAsTask(OlMarkInterval.olMarkToday);
                    mail.TaskDueDate = flag.Item2;
                    if (flag.Item1 == "MarkComplete")
                        mail.FlagStatus = OlFlagStatus.olFlagComplete;
                    if (flag.Item1 == "")
                        mail.ClearTaskFlag();
                    // The menu is reopened for each case, so the checks reflect the mail's current
                    // flag.
                    Open(menu, "barSubItemFlags");
                    Assert.Equal(flag.Item1, FlagChecked(menu));
                }
                mail.MarkAsTask(OlMarkInterval.olMarkToday);
                // ClearFlag on the explorer's selection returns true and leaves the mail
                // unflagged.
                Assert.True(FlagActions.ClearFlag(host.Explorer.Selection));
                Assert.Equal(OlFlagStatus.olNoFlag, mail.FlagStatus);
            }
        }

        // The tool strip that shows the TouchBar.
        private static ToolStrip Strip(TouchBall ball)
        {
            var bar = Host.Field<Bar>(ball, "TouchBar");
            // The lambda is declared as null first so its body can call itself; it yields every
            // control in the ball's tree.
            Func<Control, IEnumerable<Control>> all = null;
            all = c => new[] { c }.Concat(c.Controls.Cast<Control>().SelectMany(all));
            // The TouchBar is found through the single ToolStrip whose Tag is the bar object.
            return all(ball).OfType<ToolStrip>().Single(s => s.Tag == bar);
        }

        // The bar items shown in the TouchBar.
        private static string[] OnBar(TouchBall ball)
        {
            // Strip items without a BarItem tag, such as the customise button, are dropped,
            // leaving the names of the bar's items.
            return Strip(ball).Items.Cast<ToolStripItem>().Select(i => i.Tag).OfType<BarItem>().Select(i => i.Name).ToArray();
        }

        [Fact]
        public void TheBallBecomesAHorizontalOrVerticalBarTurnsTransparencyOffAndCloses()
        {
            using (var host = new Host())
            {
                var ball = host.OpenBall();
                // A new ball opens at 300 by 300 and half opacity.
                Assert.Equal(new Size(300, 300), ball.Size);
                Assert.Equal(0.5, ball.Opacity);
                Click(ball, "barLBSwitch");
                Assert.True(Host.Field<Bar>(ball, "TouchBar").Visible);
                Assert.Equal(new Size(459, 89), ball.Size);
                // Layout modes as saved: 0 is the ball, 1 the horizontal bar and 2 the vertical
                // bar.
                Assert.Equal(1, Saved("LastLayoutMode"));
                // Each item of the horizontal bar shows inside the form, below the title bar.
                var strip = Strip(ball);
                // origin is the strip's top left in form client coordinates, and room is the
                // client area below the title bar. Each item's bounds, shifted by origin, must fit
                // inside room.
                var origin = ball.PointToClient(strip.PointToScreen(Point.Empty));
                var room = Rectangle.FromLTRB(0, Host.Field<Control>(ball, "radTitleBar1").Bottom, ball.ClientSize.Width, ball.ClientSize.Height);
                foreach (ToolStripItem item in strip.Items)
                    Assert.True(room.Contains(new Rectangle(item.Bounds.Location + (Size)origin, item.Bounds.Size)), item.Text);
                Click(ball, "barLBSwitchTouchPadLayout");
                Assert.Equal(new Size(58, 569), ball.Size);
                Assert.Equal(2, Saved("LastLayoutMode"));
                Click(ball, "barLBTransparency");
                Assert.Equal(1.0, ball.Opacity);
                Click(ball, "barLBTransparency");
                Assert.Equal(0.5, ball.Opacity);
                // Clicking the title bar returns a bar to the ball layout, restoring 300 by 300
                // and mode 0.
                Click(Host.Field<Control>(ball, "radTitleBar1"));
                Assert.False(Host.Field<Bar>(ball, "TouchBar").Visible);
                Assert.Equal(new Size(300, 300), ball.Size);
                Assert.Equal(0, Saved("LastLayoutMode"));
                // This position is what closing must save as TouchPadX and TouchPadY.
                ball.Location = new Point(120, 80);
                Click(ball, "barLBClose");
                Assert.True(ball.IsDisposed);
                Assert.Null(host.Module.TouchBallForm);
                // Closing also releases the ribbon's Touch Ball toggle and clears the module's
                // reference to the form.
                Assert.False(host.Button("Touch Ball").Pressed);
                Assert.Equal(new object[] { 120, 80 }, new[] { Saved("TouchPadX"), Saved("TouchPadY") });
            }
        }

        [Fact]
        public void BarSizesAndLayoutAreKeptAndTheSettingsDialogResetsTheBar()
        {
            using (var host = new Host())
            {
                var ball = host.OpenBall();
                Click(ball, "barLBSwitch");
                // This horizontal size must survive a layout switch and a reopen.
                ball.Size = new Size(520, 120);
                // The user takes Delete off the bar in its » menu; the bar is laid out again at once, its items as large as before.
                Func<Size> openSize = () => Strip(ball).Items.Cast<ToolStripItem>().Single(i => i.Text == "Open").Size;
                var size = openSize();
                // The customise drop-down is the strip button whose text is the right-pointing
                // double angle quotation mark.
                var customize = Strip(ball).Items.OfType<ToolStripDropDownButton>().Single(b => b.Text == "\u00bb");
                customize.ShowDropDown();
                // The drop-down entries carry the bar items' captions, so Delete is found by its
                // caption.
                customize.DropDownItems.Cast<ToolStripItem>().Single(i => i.Text == Host.Field<BarItem>(ball, "barLBDelete").Caption).PerformClick();
                Assert.DoesNotContain("barLBDelete", OnBar(ball));
                // The Open item keeps the size it had before Delete was removed.
                Assert.Equal(size, openSize());
                Click(ball, "barLBSwitchTouchPadLayout");
                // The vertical bar keeps its own size, separate from the horizontal one.
                ball.Size = new Size(70, 600);
                Click(ball, "barLBSwitchTouchPadLayout");
                Assert.Equal(new Size(520, 120), ball.Size);
                // The ribbon toggle closes the ball, which writes both bar sizes and the last
                // layout mode.
                host.Button("Touch Ball").PerformClick();
                Assert.Equal(new object[] { 1, 520, 120, 70, 600 }, new[] { "LastLayoutMode", "TouchPadHWidth", "TouchPadHHeight", "TouchPadVWidth", "TouchPadVHeight" }.Select(Saved));
                // Reopening restores the horizontal bar at its saved size, with Delete still
                // removed.
                ball = host.OpenBall();
                Assert.Equal(new Size(520, 120), ball.Size);
                Assert.DoesNotContain("barLBDelete", OnBar(ball));
                Host.Answer(() => host.Button("Settings").PerformClick(), form =>
                {
                    // Ticking the reset box and pressing OK brings back the default items on the
                    // ball the module holds afterwards.
                    Host.Field<CheckBox>(form, "chkResetTouchBarLayout").Checked = true;
                    Host.Field<Button>(form, "cmdOK").PerformClick();
                });
                Assert.Contains("barLBDelete", OnBar(host.Module.TouchBallForm));
                // The module's reset request is cleared again once it has been applied.
                Assert.False(host.Module.ResetTouchBarLayout);
            }
        }
    }
}
