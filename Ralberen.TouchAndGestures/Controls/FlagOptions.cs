/*
 * Shows and edits an Outlook item's flag settings: a follow-up action, a due date, a start date
 * and an optional reminder date and time. SetFlagOptionsControlValues fills the editors from a
 * MailItem, and ClearFlagOptionControlValues empties them. Edits are passed to the host through
 * the public events, which the handlers raise only when someone has subscribed. The host's
 * CurrentDate property is shared state: it is copied into the reminder date whenever the reminder
 * box becomes checked, so it should be set before then.
 */
#region

using System;
using System.Windows.Forms;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Repository;
using Microsoft.Office.Interop.Outlook;

#endregion

namespace Ralberen.TouchAndGestures.Controls
{
    public partial class FlagOptions : UserControl
    {
        #region Delegates

        public delegate void DateEditDueDateChangedEventHandler(DateTime CurrentDate);

        public delegate void DateEditReminderDateChangedEventHandler(DateTime CurrentDate);

        public delegate void FollowUpChangedEventHandler(string FollowUpText);

        public delegate void ReminderTimeSetChangedEventHandler(bool CheckedState);

        public delegate void SetCalendarDateEventHandler(DateTime FocusedDate, DateTime SelectedDate);

        public delegate void TimeEditReminderChangedEventHandler(string ReminderTime);

        #endregion

        #region Fields

        /// <summary>
        /// Value compared against the item's completed, due, start and reminder dates to mean that
        /// no date is set.
        /// </summary>
        private static readonly DateTime NoDate = new DateTime(4501, 1, 1);

        #endregion

        #region Constructors and Destructors

        public FlagOptions()
        {
            this.InitializeComponent();
            // These handlers are attached after InitializeComponent, so the designer's initial
            // values (such as the "Follow up" combo value) do not raise the host events during
            // construction.
            this.chkReminderTime.CheckStateChanged += new EventHandler(this.chkReminderTime_CheckStateChanged);
            this.cboFollowUp.EditValueChanged += new EventHandler(this.cboFollowUp_EditValueChanged);
            this.DateEditDueDate.DateTimeChanged += new EventHandler(this.DateEditDueDate_DateTimeChanged);
            this.DateEditReminderDate.DateTimeChanged += new EventHandler(this.DateEditReminderDate_DateTimeChanged);
        }

        #endregion

        #region Public Events

        public event DateEditDueDateChangedEventHandler DateEditDueDateChanged;

        public event DateEditReminderDateChangedEventHandler DateEditReminderDateChanged;

        public event FollowUpChangedEventHandler FollowUpChanged;

        public event ReminderTimeSetChangedEventHandler ReminderTimeSetChanged;

        public event SetCalendarDateEventHandler SetCalendarDate;

        public event TimeEditReminderChangedEventHandler TimeEditReminderChanged;

        #endregion

        #region Public Properties

        /// <summary>
        /// Read only when the reminder box is checked; if never set it is DateTime.MinValue.
        /// </summary>
        public DateTime CurrentDate { get; set; }

        public bool FormLoading { get; set; }

        public bool StartDateChanged { get; set; }

        #endregion

        

        #region Methods

        /// <summary>
        /// Passes the combo's displayed text rather than its EditValue.
        /// </summary>
        private void cboFollowUp_EditValueChanged(object sender, EventArgs e)
        {
            if (this.FollowUpChanged != null)
            {
                this.FollowUpChanged(this.cboFollowUp.Text);
            }
        }

        /// <summary>
        /// Any state other than Checked, including Indeterminate, takes the else branch, which
        /// disables both reminder editors but keeps their values.
        /// </summary>
        private void chkReminderTime_CheckStateChanged(object sender, EventArgs e)
        {
            try
            {
                if (this.chkReminderTime.CheckState == CheckState.Checked)
                {
                    // Assigning the date also runs DateEditReminderDate_EditValueChanged, which
                    // moves the time editor, and DateTimeChanged, which raises
                    // DateEditReminderDateChanged.
                    this.DateEditReminderDate.DateTime = this.CurrentDate;
                    this.DateEditReminderDate.Enabled = true;
                    this.TimeEditReminder.Enabled = true;
                    if (this.ReminderTimeSetChanged != null)
                    {
                        this.ReminderTimeSetChanged(true);
                    }
                }
                else
                {
                    this.DateEditReminderDate.Enabled = false;
                    this.TimeEditReminder.Enabled = false;
                    if (this.ReminderTimeSetChanged != null)
                    {
                        this.ReminderTimeSetChanged(false);
                    }
                }
            }
            catch (System.Exception ex)
            {
                // Exceptions, including those thrown by subscribers, are shown to the user and not
                // rethrown.
                MessageBox.Show(ex.ToString());
            }
        }

        /// <summary>
        /// Public, so the host can also call it directly to raise DateEditDueDateChanged with the
        /// current due date.
        /// </summary>
        public void DateEditDueDate_DateTimeChanged(object sender, EventArgs e)
        {
            try
            {
                if (this.DateEditDueDateChanged != null)
                {
                    this.DateEditDueDateChanged(this.DateEditDueDate.DateTime);
                }
            }
            catch (System.Exception ex)
            {
                MessageBox.Show(ex.ToString());
            }
        }

        private void DateEditReminderDate_DateTimeChanged(object sender, EventArgs e)
        {
            try
            {
                if (this.DateEditReminderDateChanged != null)
                {
                    this.DateEditReminderDateChanged(this.DateEditReminderDate.DateTime);
                }
            }
            catch (System.Exception ex)
            {
                MessageBox.Show(ex.ToString());
            }
        }

        private void DateEditReminderDate_EditValueChanged(object sender, EventArgs e)
        {
            // The whole DateTime is copied, so the time editor takes the time part of the chosen
            // date; a date picked at midnight resets the reminder time to 00:00.
            this.TimeEditReminder.Time = this.DateEditReminderDate.DateTime;
        }

        private void DateEditStartDate_EditValueChanged(object sender, EventArgs e)
        {
        }

        private void TimeEditReminder_EditValueChanged(object sender, EventArgs e)
        {
            if (this.TimeEditReminderChanged != null)
            {
                // Passes the editor's formatted text, not a DateTime.
                this.TimeEditReminderChanged(this.TimeEditReminder.Text);
            }
        }

        #endregion

        /// <summary>
        /// Each assignment can run the matching change handlers; the Indeterminate state is handled
        /// like unchecked, so the reminder editors end up disabled and
        /// ReminderTimeSetChanged(false) is raised.
        /// </summary>
        public void ClearFlagOptionControlValues()
        {
            this.DateEditDueDate.EditValue = null;
            this.chkReminderTime.CheckState = CheckState.Indeterminate;
            this.DateEditReminderDate.EditValue = null;
            this.TimeEditReminder.EditValue = null;
            this.cboFollowUp.Text = "";
        }

        /// <summary>
        /// A null message returns at once and leaves every editor as it was.
        /// </summary>
        public void SetFlagOptionsControlValues(MailItem message)
        {
            if (null == message)
            {
                return;
            }

            //DueDate
            bool hasStartDate = false;
            // A completed task shows no due date. hasStartDate becomes true only when the task is
            // not completed and has a due date, and it later decides whether the follow-up text is
            // shown and whether SetCalendarDate is raised.
            if (message.TaskCompletedDate != NoDate)
            {
                this.DateEditDueDate.EditValue = null;
            }
            else
            {
                if (message.TaskDueDate == NoDate)
                {
                    this.DateEditDueDate.EditValue = null;
                }
                else
                {
                    hasStartDate = true;
                    this.DateEditDueDate.DateTime = message.TaskDueDate;
                }
            }

            //Reminder Time
            this.chkReminderTime.Checked = message.ReminderSet;

            // The Checked assignment just above has already run the checkbox handler, which may
            // have copied CurrentDate into the reminder date; these branches then overwrite it
            // with the message's reminder or with null.
            if (message.ReminderSet)
            {
                if (message.ReminderTime == NoDate)
                {
                    this.DateEditReminderDate.EditValue = null;
                    this.TimeEditReminder.EditValue = null;
                }
                else
                {
                    this.DateEditReminderDate.DateTime = message.ReminderTime;
                    this.TimeEditReminder.Time = message.ReminderTime;
                }
            }
            else
            {
                this.DateEditReminderDate.EditValue = null;
                this.TimeEditReminder.EditValue = null;
            }

            //Follow Up Comboxbox
            string followUp = "";
            // Mail items expose the flag text directly; for any other class it is read through
            // PropertyAccessor by its schema name.
            if (message.Class == OlObjectClass.olMail) //mail item
            {
                followUp = message.FlagRequest;
            }
            else //other items
            {
                Microsoft.Office.Interop.Outlook.PropertyAccessor objPropertySet;
                objPropertySet = message.PropertyAccessor;
                followUp = (string)objPropertySet.GetProperty
                                                ("urn:schemas:httpmail:messageflag");
            }

            // The follow-up text is shown only when it is non-empty and a due date was loaded; for
            // example, a flagged item with no due date shows an empty combo.
            if (string.IsNullOrEmpty(followUp))
            {
                this.cboFollowUp.Text = "";
            }
            else if (hasStartDate)
            {
                this.cboFollowUp.Text = followUp;
            }
            else
            {
                this.cboFollowUp.Text = "";
            }

            // The start date is sent as both focused and selected date, and only when a due date
            // was loaded and the start date is not NoDate.
            if (hasStartDate)
            {
                if (message.TaskStartDate != NoDate)
                {
                    if (this.SetCalendarDate != null)
                    {
                        this.SetCalendarDate(message.TaskStartDate, message.TaskStartDate);
                    }
                }
            }
        }
    }
}
