/*
 * Each public move calls MoveSelection with a step of -1 or +1. MoveSelection finds the selected
 * item's 1-based position in the current folder's Items by matching EntryID values, then selects
 * the item that step away.
 */
using Microsoft.Office.Interop.Outlook;

namespace Ralberen.TouchAndGestures.Objects
{
    /// <summary>
    /// Moves the explorer's selection to the adjacent item of the current folder. Nothing moves
    /// past the first or the last item.
    /// </summary>
    internal static class NavigationActions
    {
        internal static void Up()
        {
            MoveSelection(-1);
        }

        internal static void Down()
        {
            MoveSelection(1);
        }

        internal static void NextItem()
        {
            MoveSelection(1);
        }

        internal static void PreviousItem()
        {
            MoveSelection(-1);
        }

        private static void MoveSelection(int offset)
        {
            Explorer explorer = AddinModule.CurrentInstance.OutlookAppObj.ActiveExplorer();
            Items items = explorer.CurrentFolder.Items;
            // With nothing selected, Down starts at the first item.
            int position = 0;
            if (explorer.Selection.Count > 0)
            {
                // Selection is 1-based, and only its first item counts when several are selected.
                object selected = explorer.Selection[1];
                object selectedId = ItemActions.GetProperty(ref selected, "EntryID");
                // If no item of the folder matches, position stays 0, just as with no selection.
                for (int i = 1; i <= items.Count; i++)
                {
                    object item = items[i];
                    if (Equals(ItemActions.GetProperty(ref item, "EntryID"), selectedId))
                    {
                        position = i;
                        break;
                    }
                }
            }
            // With 4 items and the third selected, Down gives 4 and selects it. From the fourth,
            // Down gives 5 and nothing changes. With nothing selected, Up gives -1 and nothing
            // changes.
            int target = position + offset;
            if (target >= 1 && target <= items.Count)
            {
                // Clearing first leaves only the target selected.
                explorer.ClearSelection();
                explorer.AddToSelection(items[target]);
            }
        }
    }
}
