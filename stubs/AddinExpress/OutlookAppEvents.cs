// Stand-in for Add-in Express's Outlook components (AddinExpress.OL): the explorer events it forwards and the Outlook forms manager.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using AddinExpress.MSO;
using Microsoft.Office.Interop.Outlook;

namespace AddinExpress.MSO
{
    public delegate void ADXHostAction_EventHandler(object sender, ADXHostActionEventArgs e);

    public class ADXHostActionEventArgs : EventArgs
    {
    }
}

namespace AddinExpress.OL
{
    public delegate void ADXOlExplorer_EventHandler(object sender, object explorer);
    public delegate void ADXOlExplorerInlineResponse_EventHandler(object sender, object itemObject);

    /// <summary>Forwards the events of the host's explorer once ADXHost has loaded the module.</summary>
    public class ADXOutlookAppEvents : Component
    {
        private Explorer explorer;

        public ADXOutlookAppEvents(IContainer container)
        {
            container.Add(this);
        }

        public event ADXOlExplorer_EventHandler ExplorerActivate;
        public event ADXOlExplorer_EventHandler ExplorerDeactivate;
        public event ADXOlExplorer_EventHandler ExplorerSelectionChange;

        /// <summary>The stand-in's explorer has no inline responses, so this is never raised.</summary>
        public event ADXOlExplorerInlineResponse_EventHandler ExplorerInlineResponse;

        /// <summary>The stand-in's explorer is never minimized by the host, so this is never raised.</summary>
        public event ADXHostAction_EventHandler ExplorerBeforeMinimize;

        internal void Attach(Explorer explorer)
        {
            Detach();
            this.explorer = explorer;
            ((ExplorerEvents_10_Event)explorer).Activate += OnActivate;
            explorer.Deactivate += OnDeactivate;
            explorer.SelectionChange += OnSelectionChange;
        }

        internal void Detach()
        {
            if (explorer == null) return;
            ((ExplorerEvents_10_Event)explorer).Activate -= OnActivate;
            explorer.Deactivate -= OnDeactivate;
            explorer.SelectionChange -= OnSelectionChange;
            explorer = null;
        }

        private void OnActivate()
        {
            if (ExplorerActivate != null) ExplorerActivate(this, explorer);
        }

        private void OnDeactivate()
        {
            if (ExplorerDeactivate != null) ExplorerDeactivate(this, explorer);
        }

        private void OnSelectionChange()
        {
            if (ExplorerSelectionChange != null) ExplorerSelectionChange(this, explorer);
        }
    }

    /// <summary>Holds the module's Outlook form regions; the stand-in shows none.</summary>
    public class ADXOlFormsManager : Component
    {
        public ADXOlFormsManager(IContainer container)
        {
            container.Add(this);
        }

        public List<ADXOlFormsCollectionItem> Items { get; } = new List<ADXOlFormsCollectionItem>();

        public void SetOwner(ADXAddinModule owner)
        {
        }
    }

    public class ADXOlFormsCollectionItem : Component
    {
        public ADXOlFormsCollectionItem(IContainer container)
        {
            container.Add(this);
        }

        public bool UseOfficeThemeForBackground { get; set; }
    }
}
