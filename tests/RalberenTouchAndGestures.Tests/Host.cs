using System;
using System.Collections.Generic;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using AddinExpress.MSO;
using Microsoft.Office.Interop.Outlook;
using Microsoft.Win32;
using Xunit;
using Application = Microsoft.Office.Interop.Outlook.Application;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace Ralberen.TouchAndGestures.Tests
{
    /// <summary>
    /// Starts the add-in as examples/OutlookHost does, on a mailbox of its own (categories Work
    /// and Personal, mails "Mail 1" to "Mail n" in the Inbox) and with no saved settings.
    /// </summary>
    internal sealed class Host : IDisposable
    {
        internal const string SettingsKey = @"Software\Outlook Ralberen\Touch and Gestures";
        internal readonly Application Outlook = new Application();
        internal readonly AddinModule Module;
        /// <summary>The captions of the boxes that start-up showed (each answered OK).</summary>
        internal readonly List<string> Boxes;

        internal Host(int mails = 3)
        {
            Registry.CurrentUser.DeleteSubKeyTree(SettingsKey, false);
            Outlook.Session.Categories.Add("Work", OlCategoryColor.olCategoryColorRed);
            Outlook.Session.Categories.Add("Personal", OlCategoryColor.olCategoryColorGreen);
            for (int i = 1; i <= mails; i++)
            {
                var mail = (MailItem)Inbox.Items.Add(OlItemType.olMailItem);
                mail.Subject = "Mail " + i;
                mail.SenderName = "Sender " + i;
                mail.SenderEmailAddress = "sender" + i + "@example.com";
                mail.To = "me@example.com";
                mail.UnRead = true;
                mail.Save();
            }
            Module = new AddinModule();
            Boxes = Answer(() => ADXHost.Load(Module, Outlook), Reply(DialogResult.OK));
            Explorer.Display();
        }

        internal Explorer Explorer { get { return Outlook.ActiveExplorer(); } }

        internal MAPIFolder Inbox { get { return Outlook.Session.GetDefaultFolder(OlDefaultFolders.olFolderInbox); } }

        internal MailItem Mail(int index)
        {
            return (MailItem)Inbox.Items[index];
        }

        internal void Select(object item)
        {
            Explorer.ClearSelection();
            Explorer.AddToSelection(item);
        }

        internal ADXRibbonButton Button(string caption)
        {
            return Module.GetContainer().Components.OfType<ADXRibbonButton>().Single(b => b.Caption == caption);
        }

        /// <summary>
        /// Opens the TouchBall from the ribbon behind the beta-expiry check, which has disabled the
        /// add-in at start-up: the test enables it itself.
        /// </summary>
        internal TouchBall OpenBall()
        {
            Module.IsAppinEnabled = true;
            Button("Touch Ball").PerformClick();
            return Module.TouchBallForm;
        }

        /// <summary>A designer field (most are private), e.g. a bar item of the TouchBall.</summary>
        internal static T Field<T>(object owner, string name)
        {
            return (T)owner.GetType().GetField(name, BindingFlags.Instance | BindingFlags.Public | BindingFlags.NonPublic).GetValue(owner);
        }

        /// <summary>
        /// Runs the code while a timer answers the modal forms it shows: each step acts once on
        /// the newest one. Returns their captions.
        /// </summary>
        internal static List<string> Answer(Action run, params Action<Form>[] steps)
        {
            var captions = new List<string>();
            Form acted = null;
            using (var timer = new Timer { Interval = 200 })
            {
                timer.Tick += (sender, e) =>
                {
                    Form form = System.Windows.Forms.Application.OpenForms.Cast<Form>().LastOrDefault(f => f.Modal && f.Visible);
                    if (captions.Count >= steps.Length || form == null || form == acted) return;
                    acted = form;
                    captions.Add(form.Text);
                    // Posted, so that the tick ends before a step that opens another modal form.
                    form.BeginInvoke(steps[captions.Count - 1], form);
                };
                timer.Start();
                run();
            }
            return captions;
        }

        internal static Action<Form> Reply(DialogResult result)
        {
            return form => form.DialogResult = result;
        }

        public void Dispose()
        {
            ADXHost.Unload(Module);
            Explorer.Window.Close();
        }
    }
}
