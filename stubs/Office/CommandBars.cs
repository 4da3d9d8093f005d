// Stand-in for Office's CommandBars (Microsoft.Office.Core): runs the host's built-in commands by their idMso.
using System;
using System.Collections.Generic;

namespace Microsoft.Office.Core
{
    public class CommandBars
    {
        private readonly IDictionary<string, Action> commands;

        /// <summary>The host hands in its commands by idMso.</summary>
        public CommandBars(IDictionary<string, Action> commands)
        {
            this.commands = commands;
        }

        public void ExecuteMso(string idMso)
        {
            Action command;
            if (!commands.TryGetValue(idMso, out command)) throw new ArgumentException("The host has no command " + idMso, "idMso");
            command();
        }
    }
}
