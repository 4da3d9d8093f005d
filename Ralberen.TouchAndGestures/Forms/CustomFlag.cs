using System;
using System.Windows.Forms;

namespace Ralberen.TouchAndGestures.Forms
{
    /// <summary>
    /// The custom flag dialog: the flag options of the add-in's current mail, applied by the
    /// caller when the dialog closes with OK.
    /// </summary>
    public partial class CustomFlag : Form
    {
        public CustomFlag()
        {
            InitializeComponent();
            // Checking the reminder box starts the reminder at the time the dialog opened.
            this.flagOptions1.CurrentDate = DateTime.Now;
            this.flagOptions1.SetCalendarDate += new Controls.FlagOptions.SetCalendarDateEventHandler(flagOptions1_SetCalendarDate);
            this.flagOptions1.SetFlagOptionsControlValues(AddinModule.CurrentMailItem);
        }

        private void flagOptions1_SetCalendarDate(DateTime FocusedDate, DateTime SelectedDate)
        {
            this.flagOptions1.DateEditStartDate.DateTime = SelectedDate;
        }
    }
}
