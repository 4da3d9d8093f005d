/*
 * Wraps an Outlook window object as an IWin32Window by reading its Caption through late-bound
 * reflection and using it, with a fixed class name, to find the matching top-level window handle.
 */
using System.Runtime.InteropServices;
using System;
using System.Windows.Forms;
using System.Reflection;


 namespace Ralberen.TouchAndGestures.Objects
{
   
    class OutlookWin32Window : IWin32Window
    {
        private IntPtr _windowHandle = IntPtr.Zero;

        [DllImport("user32", EntryPoint = "FindWindow")]
        public static extern IntPtr FindWindow([MarshalAs(UnmanagedType.LPStr)] string lpClassName, [MarshalAs(UnmanagedType.LPStr)] string lpWindowName);

        /// <param name="windowObject">The window object from Outlook Explorer or Inspector window</param>
        public OutlookWin32Window(object windowObject)
        {
            // Late binding lets any object with a readable Caption property work; a null Caption
            // throws on ToString.
            string caption = windowObject.GetType()
                .InvokeMember("Caption",
                              BindingFlags.GetProperty,
                              null,
                              windowObject,
                              null)
                .ToString();

            // FindWindow returns IntPtr.Zero when nothing matches, so Handle stays zero.
            _windowHandle = FindWindow("rctrl_renwnd32", caption);
        }

        public IntPtr Handle
        {
            get { return _windowHandle; }
        }
    }

  
    
}
