// Stand-in for the Leap hand-tracking device's Controller: holds its listeners; no device is ever connected.
using System;
using System.Collections.Generic;

namespace Leap
{
    public class Controller : IDisposable
    {
        private readonly List<Listener> listeners = new List<Listener>();

        /// <summary>
        /// Only records the listener; unlike the Leap SDK, no listener callback ever runs.
        /// </summary>
        public bool AddListener(Listener listener)
        {
            if (listener == null || this.listeners.Contains(listener))
                return false;
            this.listeners.Add(listener);
            return true;
        }

        public bool RemoveListener(Listener listener)
        {
            return this.listeners.Remove(listener);
        }

        public void Dispose()
        {
            foreach (Listener listener in this.listeners.ToArray())
                this.RemoveListener(listener);
        }
    }
}
