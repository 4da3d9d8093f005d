using Leap;

namespace Ralberen.TouchAndGestures.Objects
{
    /// <summary>
    /// The add-in's listener on the Leap controller that Enable Gestures creates; it acts on no
    /// gesture yet.
    /// </summary>
    internal class LeapListener : Listener
    {
    }
}
