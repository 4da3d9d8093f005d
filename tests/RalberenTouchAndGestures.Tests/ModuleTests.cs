/*
 * Tests the add-in module as a whole in a hosted Outlook. It covers where the ball opens and what
 * it saves on close, and how the current mail and the item buttons follow the explorer's
 * selection. It also covers hiding the ball while the explorer is minimized, buttons hidden by a
 * sister add-in, and settings dialogs opened from three places. Further tests cover the
 * backstage's links and support mail, the licence dialogs without a connection, and the gesture
 * listener's lifetime. Settings pass through the registry under Host.SettingsKey.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using AddinExpress.MSO;
using DevExpress.XtraBars;
using Microsoft.Office.Core;
using Microsoft.Office.Interop.Outlook;
using Microsoft.Win32;
using Xunit;

namespace Ralberen.TouchAndGestures.Tests
{
    public class ModuleTests
    {
        private static object Saved(string name)
        {
            return Registry.GetValue(@"HKEY_CURRENT_USER\" + Host.SettingsKey, name, null);
        }

        [Fact]
        public void TouchBallOpensAtItsSavedPlaceAndSavesItOnClose()
        {
            using (var host = new Host())
            {
                var key = @"HKEY_CURRENT_USER\" + Host.SettingsKey;
                Registry.SetValue(key, "TouchPadX", 210);
                Registry.SetValue(key, "TouchPadY", 120);
                Registry.SetValue(key, "TouchFormOpacity", "0.8");
                // LoadSettings makes the module read the values just written before the ball
                // opens. The opacity is stored as text and compared to two decimals.
                host.Module.UserSettings.LoadSettings();
                host.Select(host.Mail(2));
                var ball = host.OpenBall();
                Assert.True(ball.Visible && host.Button("Touch Ball").Pressed);
                Assert.Equal(new Point(210, 120), ball.Location);
                Assert.Equal(0.8, ball.Opacity, 2);
                Assert.Equal("Mail 2", AddinModule.CurrentMailItem.Subject);
                // Only (0, 0) means no saved position.
                ball.Location = new Point(0, 250);
                host.Button("Touch Ball").PerformClick();
                Assert.True(ball.IsDisposed);
                Assert.Null(host.Module.TouchBallForm);
                // An X of 0 is written back as 0 and, paired with a Y of 250, is used again on the
                // next opening.
                Assert.Equal(0, Saved("TouchPadX"));
                Assert.Equal(250, Saved("TouchPadY"));
                ball = host.OpenBall();
                Assert.Equal(new Point(0, 250), ball.Location);
                // Closing the form directly, not through the ribbon, must still release the toggle
                // and the module's reference.
                ball.Close();
                Assert.False(host.Button("Touch Ball").Pressed);
                Assert.Null(host.Module.TouchBallForm);
            }
        }

        [Fact]
        public void OneSelectedMailIsCurrentAndEnablesTheItemButtonsAnythingElseDisablesThem()
        {
            using (var host = new Host())
            {
                // Mode 1 makes the ball open as the horizontal bar.
                Registry.SetValue(@"HKEY_CURRENT_USER\" + Host.SettingsKey, "LastLayoutMode", 1);
                host.Module.UserSettings.LoadSettings();
                // A saved task in the Inbox provides a selection that is not a mail.
                var task = (TaskItem)host.Inbox.Items.Add(OlItemType.olTaskItem);
                task.Save();
                host.Mail(2).UnRead = false;
                var ball = host.OpenBall();
                var unread = Host.Field<BarLargeButtonItem>(ball, "barLBUnread");
                host.Select(host.Mail(1));
                Assert.Same(host.Mail(1), AddinModule.CurrentMailItem);
                Assert.True(unread.Enabled);
                // The caption offers the opposite of the mail's state: unread Mail 1 shows Read,
                // and read Mail 2 shows Unread.
                Assert.Equal("Read", unread.Caption);
                host.Select(host.Mail(2));
                Assert.Equal("Unread", unread.Caption);
                // These are three selections that are not a single mail: two mails, the task, and
                // nothing. Each starts from Mail 1, so the buttons are enabled first and the test
                // sees them turn off.
                foreach (Action select in new Action[] { () => host.Explorer.AddToSelection(host.Mail(3)), () => host.Select(task), host.Explorer.ClearSelection })
                {
                    host.Select(host.Mail(1));
                    select();
                    Assert.False(unread.Enabled || Host.Field<Button>(ball, "cmdMarkAsRead").Enabled);
                    Assert.Null(AddinModule.CurrentMailItem);
                }
            }
        }

        private static bool Within(int milliseconds, Func<bool> done)
        {
            // Pumps the message loop until done holds or the time runs out. It checks done once
            // more so that a change in the last pass still counts.
            var end = DateTime.Now.AddMilliseconds(milliseconds);
            while (!done() && DateTime.Now < end) System.Windows.Forms.Application.DoEvents();
            return done();
        }

        [Fact]
        public void TheBallHidesWhileOutlookIsInactiveAndReturnsAfter()
        {
            using (var host = new Host())
            {
                var ball = host.OpenBall();
                // Under Xvfb no window manager moves the focus: play its part, activating the new
                // ball, which hands the focus back to the explorer.
                foreach (var name in new[] { "OnActivated", "OnDeactivate" })
                    typeof(Form).GetMethod(name, BindingFlags.Instance | BindingFlags.NonPublic).Invoke(ball, new object[] { EventArgs.Empty });
                // Minimizing the explorer must hide the ball within three seconds, and restoring
                // it must bring the ball back.
                host.Explorer.WindowState = OlWindowState.olMinimized;
                Assert.True(Within(3000, () => !ball.Visible));
                host.Explorer.WindowState = OlWindowState.olNormalWindow;
                Assert.True(Within(3000, () => ball.Visible));
            }
        }

        [Theory, InlineData(true), InlineData(false)]
        public void ASisterAddinShowingTheSharedGroupHidesGetMoreAndStoreBlog(bool shown)
        {
            var outlook = new Microsoft.Office.Interop.Outlook.Application();
            // A sister add-in is registered as connected, and its Object exposes
            // IsSharedRibbonGroupVisible; the theory runs with it true and false.
            outlook.COMAddIns.Add(new COMAddIn("Ralberen.AreaCodeUpdater.AddinModule", "Sister") { Connect = true, Object = new { IsSharedRibbonGroupVisible = shown } });
            var module = new AddinModule();
            // Loading may raise a dialog, which is answered OK so the load is not left waiting.
            Host.Answer(() => ADXHost.Load(module, outlook), Host.Reply(DialogResult.OK));
            // The buttons are collected before unloading; their Visible values are read
            // afterwards.
            var buttons = module.GetContainer().Components.OfType<ADXRibbonButton>().ToList();
            ADXHost.Unload(module);
            outlook.ActiveExplorer().Window.Dispose();
            // Exactly two buttons carry these captions, hidden when the sister shows the shared
            // group and visible when it does not.
            Assert.Equal(new[] { !shown, !shown }, buttons.Where(b => b.Caption == "Get More Ralberen" || b.Caption == "Store Blog").Select(b => b.Visible));
        }

        /// <summary>Clicks the shown button with this caption in the window, as a user does.</summary>
        private static void Click(Control window, string caption)
        {
            // At each level at most one Button may carry the caption, otherwise SingleOrDefault
            // throws. No match does nothing, and the search goes on into every child.
            window.Controls.Cast<Control>().Where(c => c.Text == caption).OfType<Button>().SingleOrDefault()?.PerformClick();
            foreach (Control child in window.Controls) Click(child, caption);
        }

        [Fact]
        public void SettingsFromTheRibbonTheLauncherAndTheBackstageShowAndSaveTheSettingsWithTheBallClosed()
        {
            using (var host = new Host())
            {
                // The three ways to open the settings are the ribbon button, the group's dialog
                // launcher, and the backstage's Settings button.
                var opens = new Action[] { host.Button("Settings").PerformClick, host.Module.GetContainer().Components.OfType<ADXRibbonDialogBoxLauncher>().Single().PerformClick, () => Click(ADXHost.ShowBackstage(host.Module), "Settings") };
                host.OpenBall();
                for (int i = 0; i < opens.Length; i++)
                {
                    decimal shown = 0;
                    // The ball is open before the loop. Inside each dialog the module must have
                    // closed it, and after OK a ball is back with the new opacity.
                    bool ballOpen = true;
                    Host.Answer(opens[i], form =>
                    {
                        ballOpen = host.Module.TouchBallForm != null;
                        var opacity = Host.Field<NumericUpDown>(form, "numOpacity");
                        shown = opacity.Value;
                        // Opacity is set to 60, 70 and 80 percent in turn, and each dialog must
                        // show the previous choice, 50 at first. So for i = 1 it shows 60, then
                        // 0.7 is saved.
                        opacity.Value = 60 + 10 * i;
                        Host.Field<ComboBox>(form, "cboQuickCategory").Text = i == 0 ? "Work" : "Personal";
                        Host.Field<Button>(form, "cmdOK").PerformClick();
                    });
                    Assert.False(ballOpen);
                    Assert.Equal(i == 0 ? 50 : 50 + 10 * i, shown);
                    Assert.Equal(0.6 + 0.1 * i, Convert.ToDouble(Saved("TouchFormOpacity")), 2);
                    Assert.Equal(i == 0 ? "Work" : "Personal", Saved("QuickCategory"));
                    Assert.Equal(0.6 + 0.1 * i, host.Module.TouchBallForm.Opacity, 2);
                }
            }
        }

        private static string[] Shown(Control window)
        {
            // Lists the text of visible controls depth first, each parent before its children; a
            // hidden control hides its whole subtree.
            return window.Controls.Cast<Control>().Where(c => c.Visible).SelectMany(c => new[] { c.Text }.Concat(Shown(c))).ToArray();
        }

        /// <summary>Under Mono no browser opens: each address that OpenURL hands on logs the failure.</summary>
        private static int Opened()
        {
            string log = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Touch and Gestures tracelog.txt");
            // Each failed opening writes one line with this exception, so tests compare the count
            // before and after.
            return File.ReadAllLines(log).Count(l => l.Contains("AddinModule.OpenURL(): System.ComponentModel.Win32Exception"));
        }

        [Fact]
        public void BackstageShowsVersionAndLicenceOpensItsLinksAndSendsTheSupportLog()
        {
            using (var host = new Host())
            {
                var file = ADXHost.ShowBackstage(host.Module);
                // The backstage must show the assembly's own version, the licence line and the
                // registration line.
                Assert.Contains("Version: " + typeof(AddinModule).Assembly.GetName().Version, Shown(file));
                Assert.Contains("License Type: Beta Evaluation (expires 11/30/2013)", Shown(file));
                Assert.Contains("Registered to: ME", Shown(file));
                int opened = Opened();
                // Three links are pressed, so three more failures must be logged.
                foreach (var link in new[] { "Online Help", "http://www.ralnerex.com", "http://www.outlookappins.com" })
                    Click(file, link);
                Assert.Equal(opened + 3, Opened());
                // No declines editing, so the mail is sent and a Support Email Sent notice
                // follows, answered OK.
                var boxes = Host.Answer(() => Click(file, "Send Support Log"), Host.Reply(DialogResult.No), Host.Reply(DialogResult.OK));
                Assert.Equal(new[] { "Edit Support Email?", "Support Email Sent" }, boxes);
                // The sent mail is the first item in Sent Items and must carry the trace log and
                // the config file.
                var sent = (MailItem)host.Outlook.Session.GetDefaultFolder(OlDefaultFolders.olFolderSentMail).Items[1];
                Assert.Equal("support@vendor.example", sent.To);
                Assert.Equal(new[] { "Touch and Gestures tracelog.txt", "Ralberen.TouchAndGestures.config" }, sent.Attachments.Cast<Attachment>().Select(a => a.FileName));
                // Yes opens the mail in a window titled with the same subject; it stays unsent and
                // already holds both attachments.
                Host.Answer(() => Click(file, "Send Support Log"), Host.Reply(DialogResult.Yes));
                var edited = System.Windows.Forms.Application.OpenForms.Cast<Form>().Single(f => f.Text == sent.Subject);
                var draft = (MailItem)((PropertyGrid)edited.Controls.Find("itemFields", true).Single()).SelectedObject;
                Assert.False(draft.Sent);
                Assert.Equal(2, draft.Attachments.Count);
                edited.Close();
            }
        }

        [Fact]
        public void HelpGetMoreAndStoreBlogOpenTheirAddresses()
        {
            using (var host = new Host())
            {
                int opened = Opened();
                foreach (var caption in new[] { "Online Help", "Get More Ralberen", "Store Blog" })
                    host.Button(caption).PerformClick();
                Assert.Equal(opened + 3, Opened());
            }
        }

        private static Action<Form> Press(string button)
        {
            // Searches the dialog's children for the named button, which must be the only match,
            // and clicks it.
            return form => ((Button)form.Controls.Find(button, true).Single()).PerformClick();
        }

        [Fact]
        public void ActivateAndDeauthorizeStopAtTheMissingInternetConnection()
        {
            using (var host = new Host())
            {
                var activate = host.Button("Activate");
                // Activate is made visible so it can be clicked whatever the module's own setting.
                activate.Visible = true;
                // The responders run in order: press cmdActivate, answer the error box with OK,
                // then press cmdClose. The second title must be Activation Error.
                var boxes = Host.Answer(activate.PerformClick, Press("cmdActivate"), Host.Reply(DialogResult.OK), Press("cmdClose"));
                Assert.Equal("Activation Error", boxes[1]);
                var deauthorize = Host.Field<ADXBackstageGroupButton>(host.Module, "adxBGBDeauthorize");
                deauthorize.Visible = true;
                // Yes confirms deactivation, and the connection error that follows is answered
                // with Abort.
                boxes = Host.Answer(deauthorize.PerformClick, Host.Reply(DialogResult.Yes), Host.Reply(DialogResult.Abort));
                Assert.Equal(new[] { "Deactivate License?", "Connection Error" }, boxes);
                // After both failures the module stays disabled.
                Assert.False(host.Module.IsAppinEnabled);
            }
        }

        [Fact]
        public void EnableGesturesListensOnALeapControllerUntilShutdown()
        {
            var host = new Host();
            var ball = host.OpenBall();
            var gestures = host.Button("Enable Gestures (Coming Soon!)");
            // The button is enabled by hand before it is clicked.
            gestures.Enabled = true;
            gestures.PerformClick();
            // The controller is held in a non-public property of the module, and its listeners in
            // a field. Exactly one listener, of type LeapListener, must be attached.
            var controller = (Leap.Controller)typeof(AddinModule).GetProperty("Controller", BindingFlags.Instance | BindingFlags.NonPublic).GetValue(host.Module);
            var listeners = Host.Field<List<Leap.Listener>>(controller, "listeners");
            Assert.IsType<Objects.LeapListener>(listeners.Single());
            ADXHost.Unload(host.Module);
            host.Explorer.Window.Close();
            // Unloading the module and closing the explorer window must empty the listener list
            // and dispose the ball.
            Assert.Empty(listeners);
            Assert.True(ball.IsDisposed);
        }
    }
}
