/*
 * Holds the add-in's user options and touch pad geometry, and moves them between these properties
 * and one HKEY_CURRENT_USER key. The constructor blanks the two string options and then calls
 * LoadSettings, so an instance is filled as soon as it is created; SaveSettings must be called to
 * persist changes. LoadSettings reads each value with a default for absent entries and catches
 * failures in two separate groups, logging only the second; SaveSettings logs its own failures.
 * Booleans are stored as 1 or 0, and enums as their integer values.
 */
using System;
using System.Diagnostics;
using Microsoft.Win32;

namespace Ralberen.TouchAndGestures.Objects
{
    internal class RegistrySettings
    {
        /// <summary>
        /// Stored as its integer under LayoutMode and LastLayoutMode: 0 is TouchBall, 1 is
        /// TouchPadHorizontal and 2 is TouchPadVertical.
        /// </summary>
        internal enum TouchFormLayoutMode: int
        {
            TouchBall,
            TouchPadHorizontal,
            TouchPadVertical
        }
        /// <summary>
        /// Persisted under QuickFlagType as the explicit numbers shown; LoadSettings casts the
        /// stored number without a range check.
        /// </summary>
        internal enum QuickFlagInterval : int
        {
            olMarkToday = 0,
            olMarkTomorrow = 1,
            olMarkThisWeek = 2,
            olMarkNextWeek = 3,
            olMarkNoDate = 4
        }

        /// <summary>
        /// The empty strings are assigned first, so QuickCategory and QuickFlagRequestText are not
        /// null even when LoadSettings fails or skips them.
        /// </summary>
        internal RegistrySettings()
        {
            QuickFlagRequestText = "";
            QuickCategory = "";

            LoadSettings();
        }
        /// <summary>
        /// Full key path, hive included, as Registry.GetValue and Registry.SetValue require; each
        /// setting this class loads or saves is a value under it.
        /// </summary>
        private const string cuKey = "HKEY_CURRENT_USER\\Software\\Outlook Ralberen\\Touch and Gestures";
        private const string ol15SettingsKey = "HKEY_CURRENT_USER\\Software\\Microsoft\\Office\\15.0\\Outlook\\Options\\Calendar";
        private const string ol14SettingsKey = "HKEY_CURRENT_USER\\Software\\Microsoft\\Office\\14.0\\Outlook\\Options\\Calendar";
        internal bool AllowTouchFormResizing { get; set; }
        internal string QuickCategory { get; set; }

        internal string QuickFlagRequestText { get; set; }
        internal bool QuickFlagSetReminder { get; set; }
        internal QuickFlagInterval QuickFlagType { get; set; }
        internal TouchFormLayoutMode LastLayoutMode { get; set; }
        internal TouchFormLayoutMode LayoutMode { get; set; }
        internal bool ShowDeleteConfirmation { get; set; }
        internal double TouchFormOpacity { get; set; }
        internal int TouchPadHWidth { get; set; }
        internal int TouchPadHHeight { get; set; }
        internal int TouchPadVWidth { get; set; }
        internal int TouchPadVHeight { get; set; }
        internal int TouchPadX { get; set; }
        internal int TouchPadY { get; set; }
        internal bool UseSingleKeyReadingBehaviorForRightArrow { get; set; }
        /// <summary>
        /// Registry.GetValue returns the given default when a value is missing and null when the
        /// key itself is missing, so every read below also handles null. A property whose read
        /// throws keeps its previous value.
        /// </summary>
        internal void LoadSettings()
        {
            AddinModule.CurrentInstance.Logger.TraceThis(TraceLevel.Info, "Ralberen.TouchAndGestures.Objects.RegistrySettings.LoadSettings(): Enter...");
            // This first try stands alone, so a bad AllowTouchFormResizing entry is ignored
            // without logging and the reads below still run.
            try
            {

                // A missing key gives null, which takes the default too.
                var allowTouchFormResizing = Convert.ToInt16( Registry.GetValue(cuKey, "AllowTouchFormResizing", 1) ?? 1);
                if(allowTouchFormResizing==1){
                    AllowTouchFormResizing = true;
                } else {
                    AllowTouchFormResizing = false;
                }
            }
            catch (Exception)
            {
            }



            // One try covers every remaining read; the first exception is logged, and every
            // setting after it keeps the value it had.
            try
            {
                Object defaultValue = 1;
                Object confirmValue;
                int delInt;
                confirmValue = Registry.GetValue(cuKey, "ShowDeleteConfirmation", defaultValue);
                if (confirmValue ==null)
                {
                    delInt = (int)defaultValue;
                }
                else
                {
                    // The direct unbox needs DWORD data; a string value throws
                    // InvalidCastException, which ends the remaining reads.
                    delInt = (int)confirmValue;
                }
                if (delInt == 1)
                {
                    ShowDeleteConfirmation = true;
                }
                else
                {
                    ShowDeleteConfirmation = false;
                }
                // Locals are reset before reuse, so the next read starts from its own default,
                // which is 0 here.
                confirmValue = null;
                delInt = 0;
                defaultValue = 0;
                confirmValue = Registry.GetValue(cuKey, "UseSingleKeyReadingBehaviorForRightArrow", defaultValue);
                if (confirmValue == null)
                {
                    delInt = (int)defaultValue;
                }
                else
                {
                    delInt = (int)confirmValue;
                }

                if (delInt == 1)
                {
                    UseSingleKeyReadingBehaviorForRightArrow = true;
                }
                else
                {
                    UseSingleKeyReadingBehaviorForRightArrow = false;
                }
                confirmValue = null;
                delInt = 0;
                defaultValue = 0;
                confirmValue = Registry.GetValue(cuKey, "QuickFlagSetReminder", defaultValue);
                if (confirmValue == null)
                {
                    // Unlike the direct casts above, Convert.ToInt16 also accepts numeric text
                    // such as "1".
                    delInt = Convert.ToInt16(defaultValue);
                }
                else
                {
                    delInt = Convert.ToInt16(confirmValue);
                }

                if (delInt == 1)
                {
                    QuickFlagSetReminder = true;
                }
                else
                {
                    QuickFlagSetReminder = false;
                }

                // A missing key returns null, which leaves QuickCategory as the constructor set
                // it.
                confirmValue = Registry.GetValue(cuKey, "QuickCategory", "");
                if (confirmValue != null)
                {
                    QuickCategory = confirmValue.ToString();

                }

                confirmValue = null;
                // Follow Up is used only when the key exists but the value does not; with no key
                // at all, QuickFlagRequestText stays empty.
                string DefaultStringValue = "Follow Up";
                confirmValue = Registry.GetValue(cuKey, "QuickFlagRequestText", DefaultStringValue);
                if (confirmValue != null)
                {
                    QuickFlagRequestText = confirmValue.ToString();

                }


                confirmValue = null;

                confirmValue = null;
                double tmpDouble = 0.5;

                confirmValue = Registry.GetValue(cuKey, "TouchFormOpacity", tmpDouble);
                if (confirmValue != null)
                {
                    tmpDouble = Convert.ToDouble(confirmValue);
                    TouchFormOpacity = tmpDouble;
                }
                else
                {
                    TouchFormOpacity = tmpDouble;
                }


                confirmValue = null;
                // A DWORD unboxes straight into the enum without a range check; with no key, the
                // property keeps its default of 0, TouchBall.
                confirmValue = Registry.GetValue(cuKey, "LayoutMode", 0);
                if (confirmValue != null)
                {
                    LayoutMode = (TouchFormLayoutMode) confirmValue;
                }


                confirmValue = null;
                confirmValue = Registry.GetValue(cuKey, "LastLayoutMode", 0);
                if (confirmValue != null)
                {
                    LastLayoutMode = (TouchFormLayoutMode) confirmValue;
                }



                confirmValue = null;
                // Same pattern as LayoutMode; an absent value gives 0, olMarkToday.
                confirmValue = Registry.GetValue(cuKey, "QuickFlagType", 0);
                if (confirmValue != null)
                {
                    QuickFlagType = (QuickFlagInterval) confirmValue;
                }



                confirmValue = null;
                // Defaults used when a value is absent: 459 wide by 89 high for the horizontal
                // pad, 58 wide by 569 high for the vertical pad, and a position of 0,0 further
                // down.
                int tmpInt = 89;
                confirmValue = Registry.GetValue(cuKey, "TouchPadHHeight", tmpInt);
                if (confirmValue != null)
                {
                    // Convert.ToInt16 limits stored sizes and positions to -32768 through 32767; a
                    // larger number such as 40000 throws OverflowException and the remaining reads
                    // are skipped.
                    tmpInt = Convert.ToInt16(confirmValue);
                    TouchPadHHeight = tmpInt;
                }
                else
                {
                    TouchPadHHeight = tmpInt;
                }



                confirmValue = null;
                tmpInt = 459;
                confirmValue = Registry.GetValue(cuKey, "TouchPadHWidth", tmpInt);
                if (confirmValue != null)
                {
                    tmpInt = Convert.ToInt16(confirmValue);
                    TouchPadHWidth = tmpInt;
                }
                else
                {
                    TouchPadHWidth = tmpInt;
                }


                confirmValue = null;
                tmpInt = 569;
                confirmValue = Registry.GetValue(cuKey, "TouchPadVHeight", tmpInt);
                if (confirmValue != null)
                {
                    tmpInt = Convert.ToInt16(confirmValue);
                    TouchPadVHeight = tmpInt;
                }
                else
                {
                    TouchPadVHeight = tmpInt;
                }

                confirmValue = null;
                tmpInt = 58;
                confirmValue = Registry.GetValue(cuKey, "TouchPadVWidth", tmpInt);
                if (confirmValue != null)
                {
                    tmpInt = Convert.ToInt16(confirmValue);
                    TouchPadVWidth = tmpInt;
                }
                else
                {
                    TouchPadVWidth = tmpInt;
                }



                confirmValue = null;
                tmpInt = 0;
                confirmValue = Registry.GetValue(cuKey, "TouchPadX", tmpInt);
                if (confirmValue != null)
                {
                    tmpInt = Convert.ToInt16(confirmValue);
                    TouchPadX = tmpInt;
                }
                else
                {
                    TouchPadX = tmpInt;
                }


                confirmValue = null;
                tmpInt = 0;
                confirmValue = Registry.GetValue(cuKey, "TouchPadY", tmpInt);
                if (confirmValue != null)
                {
                    tmpInt = Convert.ToInt16(confirmValue);
                    TouchPadY = tmpInt;
                }
                else
                {
                    TouchPadY = tmpInt;
                }



                confirmValue = null;


            }
            catch (Exception ex)
            {

                // Logs the first failure with the method name as context; properties read before
                // it keep their loaded values.
                AddinModule.CurrentInstance.Logger.UnknownError(ex, true, "Ralberen.TouchAndGestures.Objects.RegistrySettings.LoadSettings(): ");
            }



        }
        /// <summary>
        /// Writes every property back under cuKey; Registry.SetValue creates the key if it does not
        /// exist. An exception stops the writes, so values after the failing one keep their old
        /// contents in the registry.
        /// </summary>
        internal void SaveSettings()
        {
            try
            {
                // Booleans are written as int 1 or 0 so they are stored as DWORDs, the form the
                // direct int casts in LoadSettings need.
                if (ShowDeleteConfirmation)
                {
                    Registry.SetValue(cuKey, "ShowDeleteConfirmation", 1);
                }
                else
                {
                    Registry.SetValue(cuKey, "ShowDeleteConfirmation", 0);
                }


                if (UseSingleKeyReadingBehaviorForRightArrow)
                {
                    Registry.SetValue(cuKey, "UseSingleKeyReadingBehaviorForRightArrow", 1);
                }
                else
                {
                    Registry.SetValue(cuKey, "UseSingleKeyReadingBehaviorForRightArrow", 0);
                }
                if (QuickFlagSetReminder)
                {
                    Registry.SetValue(cuKey, "QuickFlagSetReminder", 1);
                }
                else
                {
                    Registry.SetValue(cuKey, "QuickFlagSetReminder", 0);
                }




                Registry.SetValue(cuKey, "QuickCategory", QuickCategory);
                Registry.SetValue(cuKey, "QuickFlagRequestText", QuickFlagRequestText);
                Registry.SetValue(cuKey, "TouchFormOpacity", TouchFormOpacity);
                // Enums are cast to int so they are stored as DWORDs that LoadSettings can unbox
                // back into the enum types.
                Registry.SetValue(cuKey, "LayoutMode", (int)LayoutMode);
                Registry.SetValue(cuKey, "LastLayoutMode", (int)LastLayoutMode);
                Registry.SetValue(cuKey, "QuickFlagType", (int)QuickFlagType);
                // Convert.ToInt16 yields a short, which Registry.SetValue stores as text rather
                // than a DWORD; LoadSettings reads it back with Convert.ToInt16, which accepts
                // either form.
                Registry.SetValue(cuKey, "AllowTouchFormResizing", Convert.ToInt16(AllowTouchFormResizing));


                Registry.SetValue(cuKey, "TouchPadX", TouchPadX);
                Registry.SetValue(cuKey, "TouchPadY", TouchPadY);
                Registry.SetValue(cuKey, "TouchPadHWidth", TouchPadHWidth);
                Registry.SetValue(cuKey, "TouchPadHHeight", TouchPadHHeight);
                Registry.SetValue(cuKey, "TouchPadVWidth", TouchPadVWidth);
                Registry.SetValue(cuKey, "TouchPadVHeight", TouchPadVHeight);
            }
            catch (Exception ex)
            {
                
                AddinModule.CurrentInstance.Logger.UnknownError(ex, true, "Ralberen.TouchAndGestures.Objects.RegistrySettings.SaveSettings(): ");
            }

        }
    }
}
