// Stand-in for ManagedWinapi.Windows.SystemWindow (a window-handle library): the add-in only holds one in a property.
namespace ManagedWinapi.Windows
{
    public class SystemWindow
    {
    }
}
