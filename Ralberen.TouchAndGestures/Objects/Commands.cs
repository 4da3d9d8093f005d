/*
 * Static helpers that change the folder shown in Outlook's active explorer. One opens a default
 * folder looked up through the MAPI namespace, and two send the ribbon's back and forward
 * navigation commands. They all reach Outlook through AddinModule.CurrentInstance, so that
 * instance must be set before any call.
 */
using Microsoft.Office.Interop.Outlook;
using Ralberen.TouchAndGestures.Objects;
using Application = Microsoft.Office.Interop.Outlook.Application;
using OutlookApp = Microsoft.Office.Interop.Outlook.Application;


namespace Ralberen.TouchAndGestures.Objects
{
     static class Commands
    {
        internal static Application Application { get; set; }

        /// <summary>
        /// Gets the folder of the given type from the MAPI namespace and shows it in the active
        /// explorer; with no explorer open, the folder is still looked up but nothing changes.
        /// </summary>
        internal static void GoToDefaultFolder(OlDefaultFolders foldertype)
        {
            Folder oFolder;
                    Microsoft.Office.Interop.Outlook.NameSpace ons =AddinModule.CurrentInstance.OutlookAppObj.GetNamespace("MAPI");
                    oFolder = (Folder) ons.GetDefaultFolder(foldertype);
                    // ActiveExplorer returns null when no Outlook explorer window is open; there is
                    // then no window to move.
                    Explorer objectExplorer = AddinModule.CurrentInstance.OutlookAppObj.ActiveExplorer();
                    if (objectExplorer != null)
                        objectExplorer.CurrentFolder = oFolder;

        }
        internal static void NextFolder()
        {
            // Passes the ribbon control id, so folder history follows Outlook's own back and
            // forward behaviour.
            AddinModule.CurrentInstance.RibbonControlExecute("NavForward");
        }
        internal static void PreviousFolder()
        {
            AddinModule.CurrentInstance.RibbonControlExecute("NavBack");
        }
   }
}
