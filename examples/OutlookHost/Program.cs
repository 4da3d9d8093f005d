/*
 * Builds an Outlook session with three categories and four unread mails in the Inbox, then creates
 * the Touch and Gestures add-in module and loads it into that Application. It then shows the
 * explorer window and runs the Windows Forms message loop on it until the window closes, which
 * unloads the add-in.
 */
using System;
using AddinExpress.MSO;
using Microsoft.Office.Interop.Outlook;

namespace Ralberen.OutlookHost
{
    /// <summary>
    /// Plays Outlook's part: a small mailbox in the Outlook stand-in, the Touch and Gestures
    /// add-in loaded through the Add-in Express stand-in, and the explorer window.
    /// </summary>
    internal static class Program
    {
        /// <summary>
        /// Windows Forms needs a single-threaded apartment for its message loop and dialogs.
        /// </summary>
        [STAThread]
        private static void Main()
        {
            var outlook = new Application();
            NameSpace session = outlook.GetNamespace("MAPI");
            // The add-in's Settings dialog lists the session's categories in its quick-category
            // box.
            session.Categories.Add("Work", OlCategoryColor.olCategoryColorRed);
            session.Categories.Add("Personal", OlCategoryColor.olCategoryColorGreen);
            session.Categories.Add("Travel", OlCategoryColor.olCategoryColorBlue);
            MAPIFolder inbox = session.GetDefaultFolder(OlDefaultFolders.olFolderInbox);
            string[] subjects = { "Quarterly report", "Lunch on Friday?", "Flight confirmation", "Team meeting notes" };
            foreach (string subject in subjects)
            {
                var mail = (MailItem)inbox.Items.Add(OlItemType.olMailItem);
                mail.Subject = subject;
                mail.SenderName = "Alex Example";
                mail.SenderEmailAddress = "alex@example.com";
                mail.To = "me@example.com";
                mail.Body = "About: " + subject;
                mail.UnRead = true;
                // Without Save, the new mail is not kept in the Inbox.
                mail.Save();
            }
            var module = new Ralberen.TouchAndGestures.AddinModule();
            ADXHost.Load(module, outlook);
            Explorer explorer = outlook.ActiveExplorer();
            // This is hooked before Run, so closing the window unloads the add-in before
            // Application.Run returns.
            explorer.Window.FormClosed += (sender, e) => ADXHost.Unload(module);
            explorer.Display();
            System.Windows.Forms.Application.Run(explorer.Window);
        }
    }
}
