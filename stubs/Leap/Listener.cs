// Stand-in for the Leap hand-tracking device's Listener: what a controller holds and reports to.
namespace Leap
{
    public class Listener
    {
    }
}
