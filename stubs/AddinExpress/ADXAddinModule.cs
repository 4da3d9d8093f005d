// Stand-in for Add-in Express's add-in module (AddinExpress.MSO): the component a host loads, with its start-up and shutdown events.
using System;
using System.ComponentModel;
using System.Runtime.InteropServices;
using System.Windows.Forms;

namespace AddinExpress.MSO
{
    public delegate void ADXEvents_EventHandler(object sender, EventArgs e);
    public delegate void ADXRibbonBeforeCreate_EventHandler(object sender, string ribbonId);

    public enum ADXOfficeHostApp
    {
        ohaOutlook
    }

    /// <summary>An add-in: ADXHost.Load gives it its host and raises its events in the host's order.</summary>
    public class ADXAddinModule : Component
    {
        private static ADXAddinModule current;
        private IContainer container;

        public ADXAddinModule()
        {
            current = this;
        }

        /// <summary>The module made last in this process.</summary>
        public static ADXAddinModule CurrentInstance { get { return current; } }

        public event ADXEvents_EventHandler AddinInitialize;
        public event ADXEvents_EventHandler AddinStartupComplete;
        public event ADXEvents_EventHandler AddinBeginShutdown;
        public event ADXRibbonBeforeCreate_EventHandler OnRibbonBeforeCreate;

        /// <summary>The host program's Application object, set when the module is loaded.</summary>
        public object HostApplication { get; internal set; }

        public AppDomain ADXAppDomain { get { return AppDomain.CurrentDomain; } }

        public string AddinName { get; set; }

        public string Description { get; set; }

        public string Namespace { get; set; }

        public ADXOfficeHostApp SupportedApps { get; set; }

        public int HostBitness { get { return IntPtr.Size * 8; } }

        public string OutlookProfileName
        {
            get
            {
                var outlook = HostApplication as Microsoft.Office.Interop.Outlook._Application;
                return outlook == null ? null : outlook.GetNamespace("MAPI").CurrentProfileName;
            }
        }

        public string OutlookShutdownBehavior { get; set; }

        public string OfficeColorScheme { get; set; }

        public bool RegisterForAllUsers { get; set; }

        public string RegistryKey { get { return "Software\\Microsoft\\Office\\Outlook\\Addins\\" + GetProgID(); } }

        /// <summary>How the host starts the module: at host start-up.</summary>
        public string StartMode { get { return "Startup"; } }

        /// <summary>The module's ProgId attribute, or its full type name.</summary>
        public string GetProgID()
        {
            var attributes = GetType().GetCustomAttributes(typeof(ProgIdAttribute), false);
            return attributes.Length > 0 ? ((ProgIdAttribute)attributes[0]).Value : GetType().FullName;
        }

        // The stand-in host loads modules itself (ADXHost.Load), so there is no registration to keep.
        public static void ADXRegister(Type t)
        {
        }

        public static void ADXUnregister(Type t)
        {
        }

        /// <summary>The container holding the module's ribbon, backstage and event components.</summary>
        public virtual IContainer GetContainer()
        {
            if (container == null) container = new Container();
            return container;
        }

        /// <summary>Takes the module's ribbon and backstage out of the host's window.</summary>
        public virtual void UninstallControls()
        {
            if (Backstage != null) Backstage.Close();
            Backstage = null;
            if (Ribbon != null) Ribbon.Dispose();
            Ribbon = null;
        }

        internal Control Ribbon { get; set; }

        internal Form Backstage { get; set; }

        internal void RaiseAddinInitialize()
        {
            if (AddinInitialize != null) AddinInitialize(this, EventArgs.Empty);
        }

        internal void RaiseRibbonBeforeCreate(string ribbonId)
        {
            if (OnRibbonBeforeCreate != null) OnRibbonBeforeCreate(this, ribbonId);
        }

        internal void RaiseAddinStartupComplete()
        {
            if (AddinStartupComplete != null) AddinStartupComplete(this, EventArgs.Empty);
        }

        internal void RaiseAddinBeginShutdown()
        {
            if (AddinBeginShutdown != null) AddinBeginShutdown(this, EventArgs.Empty);
        }
    }
}
