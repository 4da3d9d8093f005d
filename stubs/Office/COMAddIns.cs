// Stand-in for Office's COMAddIns and COMAddIn (Microsoft.Office.Core): the host's list of loaded add-ins.
using System.Collections;
using System.Collections.Generic;

namespace Microsoft.Office.Core
{
    /// <summary>The add-ins the host knows; 1-based like every Office collection.</summary>
    public class COMAddIns : IEnumerable
    {
        private readonly List<COMAddIn> list = new List<COMAddIn>();

        public int Count { get { return list.Count; } }

        /// <summary>By 1-based position.</summary>
        public COMAddIn Item(object Index)
        {
            return list[System.Convert.ToInt32(Index) - 1];
        }

        /// <summary>Registers an add-in with the host (the stand-in's way of installing one).</summary>
        public COMAddIn Add(COMAddIn addIn)
        {
            list.Add(addIn);
            return addIn;
        }

        public IEnumerator GetEnumerator() { return list.GetEnumerator(); }
    }

    /// <summary>One add-in: its ProgId, whether it is connected, and the object it exposes.</summary>
    public class COMAddIn
    {
        public COMAddIn(string progId, string description)
        {
            ProgId = progId;
            Description = description;
        }

        public string ProgId { get; private set; }
        public string Description { get; set; }
        public bool Connect { get; set; }
        public object Object { get; set; }
    }
}
