/*
 * Changes and reads Outlook follow-up flags on mail items. The Selection overloads take items from
 * an Outlook selection by 1-based index, hand each mail item to the matching MailItem overload,
 * and then pass every item they fetched to Functions.Kill. ApplyFlag can shift a start date by a
 * FlagOffsets value, writes the start date, due date, reminder and follow-up text, and then saves
 * the item. GetFlagType does the reverse: it maps a message's flag status and due date to a
 * FlagTypes value.
 */
using System;
using Microsoft.Office.Interop.Outlook;
using Exception = System.Exception;
using Outlook = Microsoft.Office.Interop.Outlook;

namespace Ralberen.TouchAndGestures.Objects
{
    internal static class FlagActions
    {
        private static DateTime m_Reminder;
        /// <summary>
        /// Returns true whenever no exception is thrown, including when the message had no flag and
        /// nothing was changed; a failed read, write or Save gives false.
        /// </summary>
        internal static bool MarkAsComplete(Outlook.MailItem Message)
        {
            var returnValue = false;
            try
            {
                // Unflagged messages are left alone, so marking complete never adds a new flag to
                // a message that had none.
                if (Message.FlagStatus != OlFlagStatus.olNoFlag)
                {
                    Message.FlagStatus = OlFlagStatus.olFlagComplete;
                    Message.Save();
                }
                returnValue = true;
            }
            catch (Exception)
            {
            }
            return returnValue;
        }
        /// <summary>
        /// Acts on the first selected item only; if that item is not a MailItem the cast throws,
        /// curMessage stays null and the method returns false without changing anything.
        /// </summary>
        internal static bool MarkAsComplete(Outlook.Selection currentSelection)
        {
            var returnValue = false;
            Outlook.MailItem curMessage = null;
            try
            {
                // Outlook collections are 1-based, so index 1 is the first selected item; an empty
                // selection also throws here and is handled like a non-mail item.
                curMessage = (Outlook.MailItem)currentSelection[1];
            }
            catch (Exception)
            {
            }
           
            if (curMessage != null)
            {
                returnValue = MarkAsComplete(curMessage);
                // Kill runs only after MarkAsComplete has finished with the item, and the local is
                // cleared so it is not used again.
                Ralberen.Utilities.Functions.Kill(curMessage);
                curMessage = null;
            }
            return returnValue;
        }
        /// <summary>
        /// Same contract as MarkAsComplete: true when no exception occurs even if there was no flag
        /// to clear, false if ClearTaskFlag or Save throws.
        /// </summary>
        internal static bool ClearFlag(Outlook.MailItem Message)
        {
            var returnValue = false;
            try
            {
                if (Message.FlagStatus != OlFlagStatus.olNoFlag)
                {
                    Message.ClearTaskFlag();
                    Message.Save();
                }
                returnValue = true;
            }
            catch (Exception)
            {
            }
            return returnValue;
        }
        /// <summary>
        /// Walks the selection, clears the flag of each mail in it and releases each item's COM
        /// reference.
        /// </summary>
        internal static bool ClearFlag(Outlook.Selection currentSelection)
        {
            var returnValue = false;
            bool IsGroup = false;

            // IsGroup is fixed to false above, so only the else branch below runs.
            if (IsGroup)
            {
                var ConversationSelection = currentSelection.GetSelection(OlSelectionContents.olConversationHeaders);
                var Conversations = ConversationSelection.Count;
                if (Conversations >= 1)
                {
                    foreach (Outlook.ConversationHeader conversation in ConversationSelection)
                    {
                        Outlook.SimpleItems Items = null;
                        Items = conversation.GetItems();
                        for (int itemIndex = 1; itemIndex <= Items.Count; itemIndex++)
                        {
                        }

                    }
                    if (Conversations == 1 & currentSelection.Count == 2)
                    {
                        Object curMessage = null;
                        try
                        {
                            curMessage = currentSelection[1];
                        }
                        catch (Exception)
                        {
                        }
                        if (curMessage != null)
                        {
                            Ralberen.Utilities.Functions.Kill(curMessage);
                            curMessage = null;
                        }
                    }
                }
                returnValue = true;
            }
            else
            {
                // Reads each position from 1 to Count. A read that fails is skipped, and a
                // non-mail item is released without changes. The result of each inner ClearFlag is
                // not checked, so returnValue becomes true once the loop ends.
                for (int itemIndex = 1; itemIndex <= currentSelection.Count; itemIndex++)
                {
                    Object curMessage = null;
                    try
                    {
                        curMessage = currentSelection[itemIndex];
                    }
                    catch (Exception)
                    {
                    }
                    if (curMessage != null)
                    {
                        // The type test keeps items of other Outlook types from reaching the
                        // MailItem overload, but they are still passed to Kill below.
                        if (curMessage is Outlook.MailItem)
                            ClearFlag((Outlook.MailItem)curMessage);
                        Ralberen.Utilities.Functions.Kill(curMessage);
                        curMessage = null;
                    }
                }
                returnValue = true;
            }
            return returnValue;
        }
        /// <summary>
        /// Returns false at once for a null message, and true only when Save succeeds. flagdate is
        /// the start date that quickFlag may shift; flagduedate is used as given. Each date is
        /// written only when its day of year is not 1, so a date on 1 January, including
        /// default(DateTime), leaves the item's existing date in place. Only Save is inside a try,
        /// so an exception from an earlier property write reaches the caller and skips the Kill of
        /// PA.
        /// </summary>
        internal static bool ApplyFlag(MailItem message, DateTime flagduedate, DateTime flagdate, string followupText, bool setReminder, DateTime reminderDate, DateTime reminderTime, FlagOffsets quickFlag = FlagOffsets.None, bool resetDueDate = false)
        {
            Outlook.PropertyAccessor PA = null;
            var returnValue = false;
            bool noFlagInfo = true;
            if ((message == null))
                return returnValue;
            PA = message.PropertyAccessor;
            // Sets this MAPI property to 1 through the accessor before any flag field is touched.
            PA.SetProperty("http://schemas.microsoft.com/mapi/proptag/0x0E2B0003", 1);
            // Day, month and year offsets move flagdate forward with DateAdd. Month steps clamp to
            // the month's length, so the 31st plus OneMonth lands on the last day of a shorter
            // following month. None and Today leave flagdate as passed.
            switch (quickFlag)
            {
                case FlagOffsets.Today:
                    // no action
                    break;
                case FlagOffsets.OneMonth:
                    flagdate = Microsoft.VisualBasic.DateAndTime.DateAdd(Microsoft.VisualBasic.DateInterval.Month, 1, flagdate);
                    break;
                case FlagOffsets.TwoMonths:
                    flagdate = Microsoft.VisualBasic.DateAndTime.DateAdd(Microsoft.VisualBasic.DateInterval.Month, 2, flagdate);
                    break;
                case FlagOffsets.ThreeMonths:
                    flagdate = Microsoft.VisualBasic.DateAndTime.DateAdd(Microsoft.VisualBasic.DateInterval.Month, 3, flagdate);
                    break;
                case FlagOffsets.SixMonths:
                    flagdate = Microsoft.VisualBasic.DateAndTime.DateAdd(Microsoft.VisualBasic.DateInterval.Month, 6, flagdate);
                    break;
                case FlagOffsets.OneYear:
                    flagdate = Microsoft.VisualBasic.DateAndTime.DateAdd(Microsoft.VisualBasic.DateInterval.Year, 1, flagdate);
                    break;
                case FlagOffsets.Tomorrow:
                    flagdate = Microsoft.VisualBasic.DateAndTime.DateAdd(Microsoft.VisualBasic.DateInterval.Day, 1, flagdate);
                    break;
                case FlagOffsets.ThisWeek:
                    // ThisWeek and NextWeek let Outlook set the task dates through MarkAsTask
                    // instead of shifting flagdate.
                    message.MarkAsTask(OlMarkInterval.olMarkThisWeek);
                    noFlagInfo = true;
                    break;
                case FlagOffsets.NextWeek:
                    message.MarkAsTask(OlMarkInterval.olMarkNextWeek);
                    noFlagInfo = true;
                    break;
                case FlagOffsets.OneWeek:
                    flagdate = Microsoft.VisualBasic.DateAndTime.DateAdd(Microsoft.VisualBasic.DateInterval.Day, 7, flagdate);
                    break;
                case FlagOffsets.TwoWeeks:
                    flagdate = Microsoft.VisualBasic.DateAndTime.DateAdd(Microsoft.VisualBasic.DateInterval.Day, 14, flagdate);
                    break;
                case FlagOffsets.TenDays:
                    flagdate = Microsoft.VisualBasic.DateAndTime.DateAdd(Microsoft.VisualBasic.DateInterval.Day, 10, flagdate);
                    break;
                case FlagOffsets.TwoDays:
                    flagdate = Microsoft.VisualBasic.DateAndTime.DateAdd(Microsoft.VisualBasic.DateInterval.Day, 2, flagdate);
                    break;
                case FlagOffsets.ThreeDays:
                    flagdate = Microsoft.VisualBasic.DateAndTime.DateAdd(Microsoft.VisualBasic.DateInterval.Day, 3, flagdate);
                    break;
                case FlagOffsets.FourDays:
                    flagdate = Microsoft.VisualBasic.DateAndTime.DateAdd(Microsoft.VisualBasic.DateInterval.Day, 4, flagdate);
                    break;
                case FlagOffsets.FiveDays:
                    flagdate = Microsoft.VisualBasic.DateAndTime.DateAdd(Microsoft.VisualBasic.DateInterval.Day, 5, flagdate);
                    break;
                case FlagOffsets.SixDays:
                    flagdate = Microsoft.VisualBasic.DateAndTime.DateAdd(Microsoft.VisualBasic.DateInterval.Day, 6, flagdate);
                    break;
                case FlagOffsets.Sunday:
                    int flagdateDayOfTheWeek = 0;
                    int daystoAdd = 0;
                    // With Monday as the first day, Weekday runs from 1 for Monday to 7 for
                    // Sunday, so 7 minus that value is the distance to the coming Sunday: a
                    // Wednesday gives 3 and moves forward 4 days, while a Sunday gives 7 and stays
                    // put.
                    flagdateDayOfTheWeek = Microsoft.VisualBasic.DateAndTime.DatePart(Microsoft.VisualBasic.DateInterval.Weekday, flagdate, Microsoft.VisualBasic.FirstDayOfWeek.Monday, Microsoft.VisualBasic.FirstWeekOfYear.Jan1);
                    daystoAdd = 7 - flagdateDayOfTheWeek;
                    flagdate = Microsoft.VisualBasic.DateAndTime.DateAdd(Microsoft.VisualBasic.DateInterval.Day, daystoAdd, flagdate);
                    break;
            }
            if (message.FlagStatus == OlFlagStatus.olFlagComplete)
            {
                // A completed flag is reopened first, so the new dates and reminder apply to an
                // active flag.
                message.FlagStatus = OlFlagStatus.olFlagMarked;
            }

            // Set the Start Date
            if (noFlagInfo == false)
                message.TaskStartDate = flagdate;

            // set the due date
            if (Microsoft.VisualBasic.DateAndTime.DatePart("y", flagduedate, Microsoft.VisualBasic.FirstDayOfWeek.Sunday, Microsoft.VisualBasic.FirstWeekOfYear.Jan1) !=
                1)
                message.TaskDueDate = flagduedate;

            // set the start date
            if (Microsoft.VisualBasic.DateAndTime.DatePart("y", flagdate, Microsoft.VisualBasic.FirstDayOfWeek.Sunday, Microsoft.VisualBasic.FirstWeekOfYear.Jan1) 
                != 1)
                message.TaskStartDate = flagdate;

            // reminder settings
            if (!setReminder)
            {
                message.ReminderSet = false;
            }
            else
            {
                message.ReminderSet = true;
                // The full reminderTime value, date included, becomes the moment the reminder
                // fires.
                message.ReminderTime = reminderTime;
            }

            // follow up text
            if ((message.Class == OlObjectClass.olMail))
            {
                // Mail items take the follow-up text through FlagRequest; any other class gets it
                // through the named property on the accessor.
                message.FlagRequest = followupText;
            }
            else
            {
                PA.SetProperty("urn:schemas:httpmail:messageflag", followupText);
            }
            try
            {
                // A failed save is swallowed, and the method returns false.
                message.Save();
                returnValue = true;
            }
            catch (Exception)
            {
                
            }

            // PA is passed to Kill whether or not Save succeeded.
            Ralberen.Utilities.Functions.Kill(PA);
            PA = null;
            return returnValue;
        }
        /// <summary>
        /// Reports None, Complete, No Date, Today, Tomorrow, This Week or Next Week (weeks start on
        /// Monday). Any other flagged due date falls through to None.
        /// </summary>
        internal static FlagTypes GetFlagType(Outlook.MailItem message)
        {
            // Checks run in order and the first match wins, so status comes before dates and a due
            // date of tomorrow reports Tomorrow rather than ThisWeek. The Today test needs
            // TaskDueDate to equal today's midnight exactly. The Tomorrow test takes today minus
            // the due date in days, so -1 means the item is due one day after today. The NoDate
            // test matches Outlook's placeholder for an unset due date.
            FlagTypes flagType = FlagTypes.None;


            // no flag
            if (message.FlagStatus == OlFlagStatus.olNoFlag)
                return FlagTypes.None;

            // complete
            if (message.FlagStatus == OlFlagStatus.olFlagComplete)
                return FlagTypes.Complete;

            // today
            if (message.TaskDueDate == System.DateTime.Today)
                return FlagTypes.Today;

            // tomorrow
            if (Microsoft.VisualBasic.DateAndTime.DateDiff(Microsoft.VisualBasic.DateInterval.Day,
                    message.TaskDueDate, System.DateTime.Today,
                    Microsoft.VisualBasic.FirstDayOfWeek.Sunday, Microsoft.VisualBasic.FirstWeekOfYear.Jan1) ==
                -1)
                return FlagTypes.Tomorrow;

            // no date
            if (message.TaskDueDate == new DateTime(4501, 1, 1))
                return FlagTypes.NoDate;

            // this week, next week
            long weeks = Microsoft.VisualBasic.DateAndTime.DateDiff(Microsoft.VisualBasic.DateInterval.WeekOfYear,
                    System.DateTime.Today, message.TaskDueDate, Microsoft.VisualBasic.FirstDayOfWeek.Monday);
            // DateDiff with WeekOfYear counts the Monday week starts crossed from today to the due
            // date. A due date on this week's Sunday gives 0, any day next week gives 1, and past
            // dates give a negative count.
            if (weeks == 0)
                return FlagTypes.ThisWeek;
            if (weeks == 1)
                return FlagTypes.NextWeek;

            // flagType never changes from None, so due dates two or more weeks out, or in the
            // past, return None.
            return flagType;
        }
        /// <summary>
        /// Selects how ApplyFlag moves flagdate before writing it; None has no case there and, like
        /// Today, leaves the date unchanged.
        /// </summary>
        internal enum FlagOffsets
        {
            None,
            Today,
            Tomorrow,
            ThisWeek,
            NextWeek,
            OneWeek,
            TenDays,
            TwoWeeks,
            OneMonth,
            TwoMonths,
            ThreeMonths,
            SixMonths,
            OneYear,
            TwoDays,
            ThreeDays,
            FourDays,
            FiveDays,
            SixDays,
            Sunday
        }
        /// <summary>
        /// Result of GetFlagType, which can return every member except Custom.
        /// </summary>
        internal enum FlagTypes
        {
            None,
            Today,
            Tomorrow,
            ThisWeek,
            NextWeek,
            Custom,
            Complete,
            NoDate
        }
    }
}
