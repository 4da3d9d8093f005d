// Stand-in for the Leap hand-tracking device's Listener: told when a controller takes it on and lets it go.
namespace Leap
{
    public class Listener
    {
        public virtual void OnInit(Controller controller)
        {
        }

        public virtual void OnExit(Controller controller)
        {
        }
    }
}
