/*
 * Runs as an Outlook add-in built on Add-in Express. It defines ribbon and backstage controls,
 * handles the host's lifecycle and explorer events, and manages a floating TouchBall form that
 * follows the selected mail item. The constructor builds the controls and subscribes the handlers.
 * InitializeAddin then runs once, from AddinInitialize or OnRibbonBeforeCreate, whichever comes
 * first. It creates the logger, logs the environment and collects other connected shared add-ins,
 * which the ribbon build uses and then releases. Startup completion creates the Activator and sets
 * IsAppinEnabled, which gates the Touch Ball toggle; explorer events and GetSelection keep the
 * static CurrentMailItem and the form in step, and shutdown closes the form and any Leap
 * controller.
 */
namespace Ralberen.TouchAndGestures {
    using AddinExpress.MSO;
    using AddinExpress.OL;
    using Ralberen.TouchAndGestures.Dialogs;
    using Ralberen.TouchAndGestures.Objects;
    using Ralberen.TouchAndGestures.Properties;
    using Ralberen.Utilities;
    using Ralberen.Utilities.Licensing;
    using Ralberen.Utilities.Objects;
    using Leap;
    using Microsoft.Office.Interop.Outlook;
    using System;
    using System.Collections;
    using System.ComponentModel;
    using System.Diagnostics;
    using System.Drawing;
    using System.Globalization;
    using System.Reflection;
    using System.Runtime.InteropServices;
    using System.Windows.Forms;
    using Exception = System.Exception;
    using CustomEventArgs = Ralberen.Utilities.Objects.CustomEventArgs;
    
    /// <summary>
    /// The fixed Guid and ProgId give this COM-visible class a stable identity, which AddinRegister
    /// and AddinUnregister pass to the Add-in Express base class at registration time.
    /// </summary>
    [Guid("D2F8949F-852C-4455-9618-F2D4015786A9"), ProgId("Ralberen.TouchAndGestures.AddinModule")]
    public class AddinModule : ADXAddinModule
    {
        private ADXBackstageGroup adxBackstageGroup1;
        private ADXBackstageGroupButton adxBGBSettings;
        private ADXBackstageGroup adxBackstageGroup2;
        private ADXBackstageGroup adxBackstageGroup3;
        private ADXBackstageGroupButton adxBGBDeauthorize;
        private ADXBackstageGroupButton adxBackstageGroupButtonActivate;
        private ADXBackstageHyperlink adxBackstageHyperlinkOnlineHelp;
        private ADXBackstageHyperlink AdxBSHLRalnerex;
        private ADXBackstageHyperlink AdxBSHLOutlookRalberen;
        private ADXBackstageImageControl adxBackstageImageControl1;
        private ADXBackstageImageControl adxBackstageImageControl2;
        private ADXBackstageImageControl adxBackstageImageControl3;
        private ADXBackstageLabelControl adxBackstageLabelLicenseType;
        private ADXBackstageLabelControl adxBackstageLabelRegisteredTo;
        private ADXBackstageLabelControl AdxBSLCVersion;
        private ADXBackstageRegularButton adxBSRBSendSupportLog;
        private ADXBackstageTab adxBackstageTab1;
        private ADXBackstageView adxBackstageView1;
        /// <summary>
        /// Source of the explorer activate, deactivate and selection events; they are subscribed in
        /// InitializeEventHandlers and forward to TouchBallForm only while one exists.
        /// </summary>
        private ADXOutlookAppEvents adxOutlookEvents;
        private ADXRibbonButton adxRBActivate;
        private ADXRibbonButton adxRBGestures;
        private ADXRibbonButton adxRBHelp;
        private ADXRibbonButton adxRBSettings;
        /// <summary>
        /// Internal because its Pressed state is the input to ToggleTouchBall, and ShowSettings
        /// sets it back to pressed when it reopens the touch ball.
        /// </summary>
        internal ADXRibbonButton adxRBTouchBall;
        private ADXRibbonButton adxRibbonButtonGetMoreRalberen;
        private ADXRibbonButton adxRibbonButtonStoreBlog;
        private ADXRibbonDialogBoxLauncher adxRibbonDialogBoxLauncher1;
        private ADXRibbonGroup adxRGMain;
        private ADXRibbonGroup adxRGOutlookRalberenDOTCom;
        private ADXRibbonGroup adxRGTouchAndGestures;
        private ADXRibbonTab AdxRTRalberenMain;
        private ADXRibbonTab adxRTHome;
        private ADXOlFormsManager adxOlFormsManager1;
        private ADXOlFormsCollectionItem adxOlFormsCollectionItem1;
        private System.Windows.Forms.ImageList imageList1;
        private System.Windows.Forms.ImageList imageList64x64;
        private System.Windows.Forms.ImageList imageListForRibbons;
        internal System.Windows.Forms.ImageList ImageList2;
        internal System.Windows.Forms.ImageList ImageList3;
        /// <summary>
        /// Owns every designer component created in InitializeComponent; GetContainer hands this
        /// same container to Add-in Express and creates one only if it is still null.
        /// </summary>
        private IContainer components;
        /// <summary>
        /// Passed to the licensing Activator. GetProductName uses a different fallback spelling,
        /// and it is GetProductName's result that names the trace-log file.
        /// </summary>
        private const string ProductName = "Touch & Gestures";
        /// <summary>
        /// Backing field of CurrentMailItem. It is static, so every instance and caller in the
        /// process shares one current item.
        /// </summary>
        private static MailItem _currentMailItem;
        /// <summary>
        /// Starts false, so the Touch Ball toggle does nothing until
        /// AddinModule_AddinStartupComplete or an activation click stores true.
        /// </summary>
        private bool _isAppinEnabled;

        public AddinModule()
        {
            // Visual styles must be enabled before any Windows Forms control is created, or
            // dialogs draw with the classic theme.
            System.Windows.Forms.Application.EnableVisualStyles();
            this.InitializeComponent();
            // The lifecycle and explorer handlers are attached in the constructor, so they are
            // already in place when Add-in Express raises AddinInitialize, OnRibbonBeforeCreate or
            // the explorer events.
            this.InitializeEventHandlers();
        }

        /// <summary>
        /// Brings Outlook's active explorer window to the front. It is internal, so code outside
        /// this class can return focus to Outlook.
        /// </summary>
        internal void ActivateExplorer()
        {
            this.OutlookApp.ActiveExplorer().Activate();
        }

        private void Activator_ErrorEvent(CustomEventArgs e)
        {
            // Activator errors are traced at Info, the same level as its ordinary log messages, so
            // they appear whenever the switch allows Info.
            CurrentInstance.Logger.TraceThis(TraceLevel.Info, string.Format("Ralberen.TouchAndGestures.AddinModule.Activator_ErrorEvent(): {0}; Exception: {1}", e.Message, e.Exception));
        }

        private void Activator_LogEvent(CustomEventArgs e)
        {
            CurrentInstance.Logger.TraceThis(TraceLevel.Info, string.Format("Ralberen.TouchAndGestures.AddinModule.Activator_LogEvent(): {0}", e.Message));
        }

        [ComRegisterFunction]
        public static void AddinRegister(Type t)
        {
            ADXRegister(t);
        }

        /// <summary>
        /// Nothing here sets IsAppinEnabled or CurrentMailItem back; shutdown only tears down the
        /// form and the gesture controller.
        /// </summary>
        private void AddinModule_AddinBeginShutdown(object sender, EventArgs e)
        {
            // Closes the floating form and detaches the Leap listener before Outlook unloads the
            // add-in. Controller is null unless EnableGestures ran.
            if (this.TouchBallForm != null)
            {
                this.TouchBallForm.Close();
                this.TouchBallForm = null;
            }
            if (this.Controller != null)
            {
                // The listener is detached before the controller is disposed, so the controller
                // has no listener left when it is torn down.
                this.Controller.RemoveListener(this.LeapListener);
                this.Controller.Dispose();
            }
        }

        private void AddinModule_AddinInitialize(object sender, EventArgs e)
        {
            // Skips the second initialization when OnRibbonBeforeCreate has already run
            // InitializeAddin.
            if (!this.AddinInitialized)
            {
                this.InitializeAddin();
                CurrentInstance.Logger.TraceThis(TraceLevel.Info, "Ralberen.TouchAndGestures.AddinModule.AddinModule_AddinInitialize(): Leaving...");
            }
            else
            {
                CurrentInstance.Logger.TraceThis(TraceLevel.Info, "Ralberen.TouchAndGestures.AddinModule.AddinModule_AddinInitialize(): AddinInitialized = True...");
            }
        }

        private void AddinModule_AddinStartupComplete(object sender, EventArgs e)
        {
            this.Logger.TraceThis(TraceLevel.Info, "AddinModule.AddinModule_AddinStartupComplete(): Enter...");
            // Creates the Activator. The activation and deauthorize click handlers call Activator
            // without a null check, so they rely on this having run.
            this.InitializeSolution();
            // IsAppinEnabled gates ToggleTouchBall. When it is false, pressing the Touch Ball
            // button opens nothing.
            this.IsAppinEnabled = this.IsLicensedProduct();
            this.Logger.TraceThis(TraceLevel.Info, "AddinModule.AddinModule_AddinStartupComplete(): Leaving...");
        }

        [ComUnregisterFunction]
        public static void AddinUnregister(Type t)
        {
            ADXUnregister(t);
        }

        private void AddinModule_OnRibbonBeforeCreate(object sender, string ribbonId)
        {
            // Set before every ribbon build. The sister add-in check may hide individual shared
            // buttons, but it does not change this flag.
            this.IsSharedRibbonGroupVisible = true;
            // The ribbon can be requested before AddinInitialize fires, so initialization may
            // happen here first. The AddinInitialized flag keeps InitializeAddin to a single run
            // across both paths.
            if (!this.AddinInitialized)
            {
                this.InitializeAddin();
                CurrentInstance.Logger.TraceThis(TraceLevel.Info, "Ralberen.TouchAndGestures.AddinModule.AddinModule_OnRibbonBeforeCreate(): Enter...");
            }
            else
            {
                CurrentInstance.Logger.TraceThis(TraceLevel.Info, "Ralberen.TouchAndGestures.AddinModule.AddinModule_OnRibbonBeforeCreate(): AddinInitialized = true");
            }
            // LoadedSisterAddins is null in two cases: LogEnvironmentDetails found no other
            // connected shared add-in, or an earlier ribbon build already released the list.
            if (this.LoadedSisterAddins == null)
            {
                CurrentInstance.Logger.TraceThis(TraceLevel.Info, "Ralberen.TouchAndGestures.AddinModule.AddinModule_OnRibbonBeforeCreate(): No other loaded sister addins...");
            }
            else
            {
                // The sister add-ins decide whether the shared store and blog buttons are hidden.
                // This must run before the list is released below.
                bool hideCommonControls = Ralberen.Utilities.Functions.IsSharedAppinGroupVisibleInASisterAddin(this.LoadedSisterAddins);
                CurrentInstance.Logger.TraceThis(TraceLevel.Info, "Ralberen.TouchAndGestures.AddinModule.AddinModule_OnRibbonBeforeCreate(): hideCommonControls = " + hideCommonControls.ToString());
                // When the check returns true, both the store and blog buttons of the shared group
                // are hidden. No shown code makes them visible again, so they stay hidden for
                // later ribbon builds too.
                if (hideCommonControls)
                {
                    this.adxRibbonButtonGetMoreRalberen.Visible = false;
                    this.adxRibbonButtonStoreBlog.Visible = false;
                }
                CurrentInstance.Logger.TraceThis(TraceLevel.Info, "Ralberen.TouchAndGestures.AddinModule.AddinModule_OnRibbonBeforeCreate(): Looping through " + this.LoadedSisterAddins.Count.ToString() + " sister addins...");
                // Used only to number the log lines, starting at 1 for the first sister add-in.
                int addinNumber = 0;
                foreach (object sisterAddin in this.LoadedSisterAddins)
                {
                    try
                    {
                        addinNumber++;
                        CurrentInstance.Logger.TraceThis(TraceLevel.Info, "Ralberen.TouchAndGestures.AddinModule.AddinModule_OnRibbonBeforeCreate(): Killing addin " + addinNumber.ToString() + "...");
                        // Releases each sister add-in object collected in LogEnvironmentDetails. A
                        // failure on one is logged and the loop moves on to the next.
                        Ralberen.Utilities.Functions.Kill(sisterAddin);
                        CurrentInstance.Logger.TraceThis(TraceLevel.Info, "Ralberen.TouchAndGestures.AddinModule.AddinModule_OnRibbonBeforeCreate(): Addin killed");
                    }
                    catch (Exception exception)
                    {
                        CurrentInstance.Logger.UnknownError(exception, true, "Ralberen.TouchAndGestures.AddinModule.AddinModule_OnRibbonBeforeCreate(ReleaseComObject): ");
                    }
                }
                // The list is cleared so the release happens once; later ribbon creations take the
                // "no sister addins" branch.
                this.LoadedSisterAddins = null;
            }
            CurrentInstance.Logger.TraceThis(TraceLevel.Info, "Ralberen.TouchAndGestures.AddinModule.AddinModule_OnRibbonBeforeCreate(): Leaving...");
        }

        private void adxBackstageGroupButtonActivate_OnClick(object sender, AddinExpress.MSO.IRibbonControl control)
        {
            // Reflects the activation result in IsAppinEnabled and then rewrites the backstage
            // captions.
            this.IsAppinEnabled = this.Activator.ActivateProduct();
            this.UpdateBackstage();
        }

        private void adxBackstageHyperlinkOnlineHelp_OnClick(object sender, AddinExpress.MSO.IRibbonControl control)
        {
            // Opens the same help address as the ribbon Help button, read from the application
            // settings so it can change without code changes.
            this.OpenURL(Ralberen.TouchAndGestures.Properties.Settings.Default.OnlineHelpURL);
        }

        private void adxBackstageView1_OnShow(object sender, object context)
        {
            CurrentInstance.Logger.TraceThis(TraceLevel.Verbose, "Ralberen.TouchAndGestures.AddinModule.adxBackstageView1_OnShow(): Enter...");
            try
            {
                // The version comes from the executing assembly and is refreshed each time the
                // backstage view opens.
                string version = Assembly.GetExecutingAssembly().GetName().Version.ToString();
                this.AdxBSLCVersion.Caption = "Version: " + version;
            }
            catch (Exception exception)
            {
                this.Logger.UnknownError(exception, true, "AddinModule.adxBackstageView1_OnShow(): ");
            }
            // Runs even when the version lookup above failed, so the license captions are still
            // rewritten each time the backstage opens.
            this.UpdateBackstage();
        }

        private void adxBGBDeauthorize_OnClick(object sender, AddinExpress.MSO.IRibbonControl control)
        {
            CurrentInstance.Logger.TraceThis(TraceLevel.Info, "Ralberen.TouchAndGestures.AddinModule.adxBGBDeauthorize_OnClick(): Enter...");
            bool deauthorized = this.Activator.Deauthorize();
            CurrentInstance.Logger.TraceThis(TraceLevel.Info, "Ralberen.TouchAndGestures.AddinModule.adxBGBDeauthorize_OnClick(): Deauthorize = " + deauthorized.ToString());
            // Only a successful deauthorize disables the add-in and brings back the ribbon
            // Activate button.
            if (deauthorized)
            {
                this.IsAppinEnabled = false;
                // The ribbon Activate button is created hidden in InitializeComponent, and this is
                // where it becomes visible again after a deauthorize.
                this.adxRBActivate.Visible = true;
                this.UpdateBackstage();
            }
        }

        private void adxBGBSettings_OnClick(object sender, AddinExpress.MSO.IRibbonControl control)
        {
            this.ShowSettings();
        }

        private void AdxBSHLRalnerex_OnClick(object sender, AddinExpress.MSO.IRibbonControl control)
        {
            this.OpenURL("http://www.ralnerex.com/");
        }

        private void AdxBSHLOutlookRalberen_OnClick(object sender, AddinExpress.MSO.IRibbonControl control)
        {
            this.OpenURL("http://www.outlookappins.com/");
        }

        private void adxBSRBSendSupportLog_OnClick(object sender, AddinExpress.MSO.IRibbonControl control)
        {
            this.SendTraceLog();
        }

        private void adxOutlookEvents_ExplorerActivate(object sender, object explorer)
        {
            if (this.TouchBallForm != null)
            {
                // The form decides for itself what explorer activation means for it, for example
                // whether to show itself again after ExplorerDeactivate flagged it as hidden.
                this.TouchBallForm.ExplorerActivateCheck();
            }
        }

        private void adxOutlookEvents_ExplorerBeforeMinimize(object sender, ADXHostActionEventArgs e)
        {
        }

        private void adxOutlookEvents_ExplorerDeactivate(object sender, object explorer)
        {
            // Hiding is flagged on the form itself; ExplorerDeactivateCheck decides what to do
            // with it.
            if (this.TouchBallForm != null)
            {
                this.TouchBallForm.ExplorerActive = false;
                this.TouchBallForm.HideMe = true;
                this.TouchBallForm.ExplorerDeactivateCheck();
            }
        }

        private void adxOutlookEvents_ExplorerInlineResponse(object sender, object itemObject)
        {
        }

        private void adxOutlookEvents_ExplorerSelectionChange(object sender, object explorer)
        {
            // Selection is tracked only while the touch ball exists. ToggleTouchBall re-reads it
            // when the form is created or shown.
            if (this.TouchBallForm != null)
            {
                this.GetSelection();
            }
        }

        private void adxRBActivate_OnClick(object sender, AddinExpress.MSO.IRibbonControl control, bool pressed)
        {
            // Only IsAppinEnabled changes here. The button stays visible and the backstage
            // captions are not refreshed by this handler.
            this.IsAppinEnabled = this.Activator.ActivateProduct();
        }

        private void adxRBGestures_OnClick(object sender, AddinExpress.MSO.IRibbonControl control, bool pressed)
        {
            // The gestures button is created with Enabled set to false in InitializeComponent, so
            // this handler needs that button to be enabled first.
            this.EnableGestures();
        }

        private void adxRBHelp_OnClick(object sender, AddinExpress.MSO.IRibbonControl control, bool pressed)
        {
            this.OpenURL(Ralberen.TouchAndGestures.Properties.Settings.Default.OnlineHelpURL);
        }

        private void adxRBSettings_OnClick(object sender, AddinExpress.MSO.IRibbonControl control, bool pressed)
        {
            this.ShowSettings();
        }

        private void adxRBTouchBall_OnClick(object sender, AddinExpress.MSO.IRibbonControl control, bool pressed)
        {
            // By the time the click arrives, the toggle button's Pressed state already holds the
            // new state that ToggleTouchBall reads.
            this.ToggleTouchBall();
        }

        private void adxRibbonButtonGetMoreRalberen_OnClick(object sender, AddinExpress.MSO.IRibbonControl control, bool pressed)
        {
            this.OpenURL("http://www.outlookappins.com");
        }

        private void adxRibbonButtonStoreBlog_OnClick(object sender, AddinExpress.MSO.IRibbonControl control, bool pressed)
        {
            this.OpenURL("http://www.outlookappins.com/blogs/news");
        }

        private void adxRibbonDialogBoxLauncher1_OnAction(object sender, AddinExpress.MSO.IRibbonControl control, bool pressed)
        {
            // The dialog launcher, the ribbon Settings button and the backstage Settings button
            // all lead to ShowSettings, so each one closes and reopens the touch ball in the same
            // way.
            this.ShowSettings();
        }

        /// <summary>
        /// Each call creates a new controller and listener without removing earlier ones. Only the
        /// last pair is detached at shutdown.
        /// </summary>
        internal void EnableGestures()
        {
            // The listener is created first so it can be attached to the new controller right
            // away; both properties are overwritten on every call.
            this.LeapListener = new Ralberen.TouchAndGestures.Objects.LeapListener();
            this.Controller = new Controller();
            this.Controller.AddListener(this.LeapListener);
        }

        /// <summary>
        /// Reads the active explorer's selection and stores the first item in the static
        /// CurrentMailItem when it is mail. It also tells the form whether a mail item is selected.
        /// When a mail item is selected but no form exists, CurrentMailItem is left unchanged. A
        /// non-mail selection, however, clears it whether or not the form exists.
        /// </summary>
        private void GetSelection()
        {
            // Uses OutlookAppObj, which is null when the host is not Outlook; this method is
            // reached only from explorer events and ToggleTouchBall.
            Microsoft.Office.Interop.Outlook.Explorer explorer = this.OutlookAppObj.ActiveExplorer();
            Microsoft.Office.Interop.Outlook.Selection selection = explorer.Selection;
            if (ItemActions.IsSelectionSupported(selection, OlObjectClass.olMail))
            {
                if (this.TouchBallForm != null)
                {
                    // Outlook collections are 1-based, so index 1 is the first selected item.
                    // IsSelectionSupported has already accepted the selection as mail, which the
                    // cast relies on.
                    CurrentMailItem = (MailItem)selection[1];
                    this.TouchBallForm.OnExplorerSelectionChange(true);
                }
            }
            else
            {
                if (this.TouchBallForm != null)
                {
                    this.TouchBallForm.OnExplorerSelectionChange(false);
                }
                // A non-mail or unsupported selection clears and releases the current item.
                CurrentMailItem = null;
            }
        }

        /// <summary>
        /// Returns the assembly's title. If reading the title fails, for example because no title
        /// attribute exists, it falls back to the literal default; LoadLogger appends the log-file
        /// suffix to the result.
        /// </summary>
        internal string GetProductName()
        {
            string productName = "Touch and Gestures";
            try
            {
                // The assembly title becomes the product name and the trace-log file name.
                object[] customAttributes = base.GetType().Assembly.GetCustomAttributes(typeof(AssemblyTitleAttribute), false);
                AssemblyTitleAttribute attribute = null;
                if (customAttributes.Length > 0)
                {
                    attribute = customAttributes[0] as AssemblyTitleAttribute;
                }
                // With no title attribute, attribute stays null and this throws. The catch keeps
                // the default name, and it logs through CurrentInstance.Logger, which may not
                // exist yet while LoadLogger is running.
                productName = attribute.Title;
            }
            catch (Exception exception)
            {
                CurrentInstance.Logger.UnknownError(exception, true, "Ralberen.TouchAndGestures.AddinModule.GetProductName(): ");
            }
            return productName;
        }

        /// <summary>
        /// Reads a public instance property or field by name through late binding, with no
        /// arguments. A null thing throws NullReferenceException, which derives from
        /// SystemException, so that case also returns null.
        /// </summary>
        internal object GetProperty(ref object thing, string propName)
        {
            try
            {
                object[] args = new object[0];
                Type type = thing.GetType();
                // Reflection failures are swallowed and surface as a null return. Callers cannot
                // tell a missing member from a null value.
                return type.InvokeMember(propName, System.Reflection.BindingFlags.GetProperty | System.Reflection.BindingFlags.GetField | System.Reflection.BindingFlags.Public | System.Reflection.BindingFlags.Instance, null, thing, args);
            }
            catch (SystemException)
            {
                return null;
            }
        }

        /// <summary>
        /// Add-in Express calls this to get the container for its components; it normally returns
        /// the container created by InitializeComponent.
        /// </summary>
        public override IContainer GetContainer()
        {
            if (this.components == null)
            {
                this.components = new Container();
            }
            return this.components;
        }

        private void InitializeAddin()
        {
            // The logger must exist before anything else traces, because most methods call Logger
            // without a null check.
            this.LoadLogger();
            this.Logger.TraceThis(TraceLevel.Info, "AddinModule.InitializeAddin(): Logger initialized...");
            // Besides logging, this creates UserSettings and fills LoadedSisterAddins, which
            // AddinModule_OnRibbonBeforeCreate reads straight after when it is the caller.
            this.LogEnvironmentDetails();
            // The flag is set only after the logger exists and the environment has been logged.
            // Both entry points check it.
            this.AddinInitialized = true;
            CurrentInstance.Logger.TraceThis(TraceLevel.Info, "Ralberen.TouchAndGestures.AddinModule.InitializeAddin(): Leaving...");
        }

        /// <summary>
        /// Builds the UI. A group on the built-in Mail tab (IdMso TabMail), placed after
        /// GroupMailRespond, holds the Touch Ball toggle, the disabled Gestures toggle and the
        /// settings launcher. A custom tab marked Shared holds the settings, help and hidden
        /// Activate group plus a shared store group. A backstage tab holds the settings, about and
        /// created-by groups. Image values are indexes into each control's ImageList: Settings uses
        /// 6, the seventh key, gear.ico, in imageListForRibbons. Every control targets
        /// olRibbonExplorer only.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(AddinModule));
            this.adxOutlookEvents = new ADXOutlookAppEvents(this.components);
            this.adxRTHome = new ADXRibbonTab(this.components);
            this.adxRGMain = new ADXRibbonGroup(this.components);
            this.adxRBTouchBall = new ADXRibbonButton(this.components);
            this.imageList1 = new System.Windows.Forms.ImageList(this.components);
            this.adxRBGestures = new ADXRibbonButton(this.components);
            this.adxRibbonDialogBoxLauncher1 = new ADXRibbonDialogBoxLauncher(this.components);
            this.adxBackstageView1 = new ADXBackstageView(this.components);
            this.adxBackstageTab1 = new ADXBackstageTab(this.components);
            this.adxBackstageGroup1 = new ADXBackstageGroup(this.components);
            this.adxBGBSettings = new ADXBackstageGroupButton(this.components);
            this.adxBackstageGroupButtonActivate = new ADXBackstageGroupButton(this.components);
            this.adxBGBDeauthorize = new ADXBackstageGroupButton(this.components);
            this.adxBackstageHyperlinkOnlineHelp = new ADXBackstageHyperlink(this.components);
            this.adxBSRBSendSupportLog = new ADXBackstageRegularButton(this.components);
            this.adxBackstageGroup2 = new ADXBackstageGroup(this.components);
            this.AdxBSLCVersion = new ADXBackstageLabelControl(this.components);
            this.adxBackstageLabelLicenseType = new ADXBackstageLabelControl(this.components);
            this.adxBackstageLabelRegisteredTo = new ADXBackstageLabelControl(this.components);
            this.adxBackstageImageControl1 = new ADXBackstageImageControl(this.components);
            this.imageList64x64 = new System.Windows.Forms.ImageList(this.components);
            this.adxBackstageGroup3 = new ADXBackstageGroup(this.components);
            this.adxBackstageImageControl3 = new ADXBackstageImageControl(this.components);
            this.ImageList3 = new System.Windows.Forms.ImageList(this.components);
            this.AdxBSHLRalnerex = new ADXBackstageHyperlink(this.components);
            this.adxBackstageImageControl2 = new ADXBackstageImageControl(this.components);
            this.ImageList2 = new System.Windows.Forms.ImageList(this.components);
            this.AdxBSHLOutlookRalberen = new ADXBackstageHyperlink(this.components);
            this.AdxRTRalberenMain = new ADXRibbonTab(this.components);
            this.adxRGTouchAndGestures = new ADXRibbonGroup(this.components);
            this.adxRBSettings = new ADXRibbonButton(this.components);
            this.imageListForRibbons = new System.Windows.Forms.ImageList(this.components);
            this.adxRBHelp = new ADXRibbonButton(this.components);
            this.adxRBActivate = new ADXRibbonButton(this.components);
            this.adxRGOutlookRalberenDOTCom = new ADXRibbonGroup(this.components);
            this.adxRibbonButtonGetMoreRalberen = new ADXRibbonButton(this.components);
            this.adxRibbonButtonStoreBlog = new ADXRibbonButton(this.components);
            this.adxOlFormsManager1 = new ADXOlFormsManager(this.components);
            this.adxOlFormsCollectionItem1 = new ADXOlFormsCollectionItem(this.components);
            this.adxRTHome.Caption = "Touch and Gestures";
            this.adxRTHome.Controls.Add(this.adxRGMain);
            this.adxRTHome.Id = "adxRibbonTab_4bd2605376e24e29ba19e83bf40f28f1";
            this.adxRTHome.IdMso = "TabMail";
            this.adxRTHome.Ribbons = ADXRibbons.olRibbonExplorer;
            this.adxRGMain.Caption = "Touch and Gestures";
            this.adxRGMain.Controls.Add(this.adxRBTouchBall);
            this.adxRGMain.Controls.Add(this.adxRBGestures);
            this.adxRGMain.Controls.Add(this.adxRibbonDialogBoxLauncher1);
            this.adxRGMain.Id = "adxRibbonGroup_5c28be7e90614fdba5bdde80cd6474fe";
            this.adxRGMain.ImageTransparentColor = Color.Transparent;
            this.adxRGMain.InsertAfterIdMso = "GroupMailRespond";
            this.adxRGMain.Ribbons = ADXRibbons.olRibbonExplorer;
            this.adxRBTouchBall.Caption = "Touch Ball";
            this.adxRBTouchBall.Id = "adxRibbonButton_9adc6eb786844be5aa920e5ca0ac15ee";
            this.adxRBTouchBall.Image = 0;
            this.adxRBTouchBall.ImageList = this.imageList1;
            this.adxRBTouchBall.ImageTransparentColor = Color.Transparent;
            this.adxRBTouchBall.Ribbons = ADXRibbons.olRibbonExplorer;
            this.adxRBTouchBall.Size = ADXRibbonXControlSize.xcsLarge;
            this.adxRBTouchBall.ToggleButton = true;
            this.adxRBTouchBall.OnClick += new ADXRibbonOnAction_EventHandler(this.adxRBTouchBall_OnClick);
            this.imageList1.ImageStream = (System.Windows.Forms.ImageListStreamer)resources.GetObject("imageList1.ImageStream");
            this.imageList1.TransparentColor = Color.Transparent;
            this.imageList1.Images.SetKeyName(0, "icons32X32_MailPlug.png");
            this.imageList1.Images.SetKeyName(1, "hand_stop.ico");
            this.adxRBGestures.Caption = "Enable Gestures (Coming Soon!)";
            this.adxRBGestures.Enabled = false;
            this.adxRBGestures.Id = "adxRibbonButton_7aaaec43cefb4c0a95700338c9d540ce";
            this.adxRBGestures.Image = 1;
            this.adxRBGestures.ImageList = this.imageList1;
            this.adxRBGestures.ImageTransparentColor = Color.Transparent;
            this.adxRBGestures.Ribbons = ADXRibbons.olRibbonExplorer;
            this.adxRBGestures.Size = ADXRibbonXControlSize.xcsLarge;
            this.adxRBGestures.ToggleButton = true;
            this.adxRBGestures.OnClick += new ADXRibbonOnAction_EventHandler(this.adxRBGestures_OnClick);
            this.adxRibbonDialogBoxLauncher1.Id = "adxRibbonDialogBoxLauncher_1b964b3045c9408688b7b93934ddbf3b";
            this.adxRibbonDialogBoxLauncher1.Ribbons = ADXRibbons.olRibbonExplorer;
            this.adxRibbonDialogBoxLauncher1.ScreenTip = "Open the Settings dialog";
            this.adxRibbonDialogBoxLauncher1.OnAction += new ADXRibbonOnAction_EventHandler(this.adxRibbonDialogBoxLauncher1_OnAction);
            this.adxBackstageView1.Controls.Add(this.adxBackstageTab1);
            this.adxBackstageView1.Id = "adxBackstageView_d225f7e989294aa991ec58df3fb1cb7c";
            this.adxBackstageView1.Ribbons = ADXRibbons.olRibbonExplorer;
            this.adxBackstageTab1.Caption = "Ralberen: Touch and Gestures";
            this.adxBackstageTab1.FirstColumn.Add(this.adxBackstageGroup1);
            this.adxBackstageTab1.Id = "adxBackstageTab_10cde7375d8847eeb4962e437a266bc5";
            this.adxBackstageTab1.Ribbons = ADXRibbons.olRibbonExplorer;
            this.adxBackstageTab1.SecondColumn.Add(this.adxBackstageGroup2);
            this.adxBackstageTab1.SecondColumn.Add(this.adxBackstageGroup3);
            this.adxBackstageTab1.Title = "Settings and Support";
            this.adxBackstageGroup1.BottomItems.Add(this.adxBGBSettings);
            this.adxBackstageGroup1.BottomItems.Add(this.adxBackstageGroupButtonActivate);
            this.adxBackstageGroup1.BottomItems.Add(this.adxBGBDeauthorize);
            this.adxBackstageGroup1.BottomItems.Add(this.adxBackstageHyperlinkOnlineHelp);
            this.adxBackstageGroup1.Caption = "Settings";
            this.adxBackstageGroup1.Id = "adxBackstageGroup_6ece57a185354503835ef8bbc3d9b0d5";
            this.adxBackstageGroup1.PrimaryItem.Add(this.adxBSRBSendSupportLog);
            this.adxBackstageGroup1.Ribbons = ADXRibbons.olRibbonExplorer;
            this.adxBGBSettings.Caption = "Settings";
            this.adxBGBSettings.Id = "adxBackstageGroupButton_52d4e2c9e9254c9fb8fb67a7e27d573a";
            this.adxBGBSettings.ImageTransparentColor = Color.Transparent;
            this.adxBGBSettings.Ribbons = ADXRibbons.olRibbonExplorer;
            this.adxBGBSettings.Style = ADXBackstageGroupButtonStyle.bsSmall;
            this.adxBGBSettings.OnClick += new ADXRibbonOnClick_EventHandler(this.adxBGBSettings_OnClick);
            this.adxBackstageGroupButtonActivate.Caption = "Activate Product";
            this.adxBackstageGroupButtonActivate.Id = "adxBackstageGroupButton_facb64f02f3c446190709e45901c6c91";
            this.adxBackstageGroupButtonActivate.ImageTransparentColor = Color.Transparent;
            this.adxBackstageGroupButtonActivate.Ribbons = ADXRibbons.olRibbonExplorer;
            this.adxBackstageGroupButtonActivate.Style = ADXBackstageGroupButtonStyle.bsSmall;
            this.adxBackstageGroupButtonActivate.Visible = false;
            this.adxBackstageGroupButtonActivate.OnClick += new ADXRibbonOnClick_EventHandler(this.adxBackstageGroupButtonActivate_OnClick);
            this.adxBGBDeauthorize.Caption = "Deauthorize License";
            this.adxBGBDeauthorize.Id = "adxBackstageGroupButton_c861e4c452754b97a661f24e25261ef2";
            this.adxBGBDeauthorize.ImageTransparentColor = Color.Transparent;
            this.adxBGBDeauthorize.Ribbons = ADXRibbons.olRibbonExplorer;
            this.adxBGBDeauthorize.Style = ADXBackstageGroupButtonStyle.bsSmall;
            this.adxBGBDeauthorize.Visible = false;
            this.adxBGBDeauthorize.OnClick += new ADXRibbonOnClick_EventHandler(this.adxBGBDeauthorize_OnClick);
            this.adxBackstageHyperlinkOnlineHelp.Caption = "Online Help";
            this.adxBackstageHyperlinkOnlineHelp.Id = "adxBackstageHyperlink_dc9233528b6047cc99887bc10117b240";
            this.adxBackstageHyperlinkOnlineHelp.ImageTransparentColor = Color.Transparent;
            this.adxBackstageHyperlinkOnlineHelp.Ribbons = ADXRibbons.olRibbonExplorer;
            this.adxBackstageHyperlinkOnlineHelp.OnClick += new ADXRibbonOnClick_EventHandler(this.adxBackstageHyperlinkOnlineHelp_OnClick);
            this.adxBSRBSendSupportLog.Caption = "Send Support Log";
            this.adxBSRBSendSupportLog.Id = "adxBackstageRegularButton_2dd0576fa6b341278bbbe79caf26c252";
            this.adxBSRBSendSupportLog.ImageTransparentColor = Color.Transparent;
            this.adxBSRBSendSupportLog.Ribbons = ADXRibbons.olRibbonExplorer;
            this.adxBSRBSendSupportLog.OnClick += new ADXRibbonOnClick_EventHandler(this.adxBSRBSendSupportLog_OnClick);
            this.adxBackstageGroup2.BottomItems.Add(this.AdxBSLCVersion);
            this.adxBackstageGroup2.BottomItems.Add(this.adxBackstageLabelLicenseType);
            this.adxBackstageGroup2.BottomItems.Add(this.adxBackstageLabelRegisteredTo);
            this.adxBackstageGroup2.Caption = "About";
            this.adxBackstageGroup2.Id = "adxBackstageGroup_02f0c7302a5842cd82aa5120087dc8f4";
            this.adxBackstageGroup2.Ribbons = ADXRibbons.olRibbonExplorer;
            this.adxBackstageGroup2.TopItems.Add(this.adxBackstageImageControl1);
            this.AdxBSLCVersion.Caption = "Version:";
            this.AdxBSLCVersion.Id = "adxBackstageLabelControl_a5b637378b494317b992a0d46f98d098";
            this.AdxBSLCVersion.Ribbons = ADXRibbons.olRibbonExplorer;
            this.adxBackstageLabelLicenseType.Caption = "License Type:";
            this.adxBackstageLabelLicenseType.Id = "adxBackstageLabelControl_48e29ec451344e31b7026acc7c363fac";
            this.adxBackstageLabelLicenseType.Ribbons = ADXRibbons.olRibbonExplorer;
            this.adxBackstageLabelRegisteredTo.Caption = "Registered to:";
            this.adxBackstageLabelRegisteredTo.Id = "adxBackstageLabelControl_f4ef09cab68b447097bde26e3c71072e";
            this.adxBackstageLabelRegisteredTo.Ribbons = ADXRibbons.olRibbonExplorer;
            this.adxBackstageImageControl1.Id = "adxBackstageImageControl_f143e3fa99844d7bb16e886ec9c5aece";
            this.adxBackstageImageControl1.Image = 0;
            this.adxBackstageImageControl1.ImageList = this.imageList64x64;
            this.adxBackstageImageControl1.ImageTransparentColor = Color.Transparent;
            this.adxBackstageImageControl1.Ribbons = ADXRibbons.olRibbonExplorer;
            this.imageList64x64.ImageStream = (System.Windows.Forms.ImageListStreamer)resources.GetObject("imageList64x64.ImageStream");
            this.imageList64x64.TransparentColor = Color.Transparent;
            this.imageList64x64.Images.SetKeyName(0, "do_big.png");
            this.adxBackstageGroup3.BottomItems.Add(this.adxBackstageImageControl3);
            this.adxBackstageGroup3.BottomItems.Add(this.AdxBSHLRalnerex);
            this.adxBackstageGroup3.Caption = "Created By";
            this.adxBackstageGroup3.Id = "adxBackstageGroup_5a0bddc5fb644ad0ab62b27cd4f9550a";
            this.adxBackstageGroup3.Ribbons = ADXRibbons.olRibbonExplorer;
            this.adxBackstageGroup3.TopItems.Add(this.adxBackstageImageControl2);
            this.adxBackstageGroup3.TopItems.Add(this.AdxBSHLOutlookRalberen);
            this.adxBackstageImageControl3.Id = "adxBackstageImageControl_7bcd4768663840808ef9ddde723a2502";
            this.adxBackstageImageControl3.Image = 0;
            this.adxBackstageImageControl3.ImageList = this.ImageList3;
            this.adxBackstageImageControl3.ImageTransparentColor = Color.Transparent;
            this.adxBackstageImageControl3.Ribbons = ADXRibbons.olRibbonExplorer;
            this.ImageList3.ImageStream = (System.Windows.Forms.ImageListStreamer)resources.GetObject("ImageList3.ImageStream");
            this.ImageList3.TransparentColor = Color.Transparent;
            this.ImageList3.Images.SetKeyName(0, "Ralnerex_BW_8_72.png");
            this.AdxBSHLRalnerex.Caption = "http://www.ralnerex.com";
            this.AdxBSHLRalnerex.Id = "adxBackstageHyperlink_ba5ed6b81de144468bd4ec4512e25e9f";
            this.AdxBSHLRalnerex.ImageTransparentColor = Color.Transparent;
            this.AdxBSHLRalnerex.Ribbons = ADXRibbons.olRibbonExplorer;
            this.AdxBSHLRalnerex.OnClick += new ADXRibbonOnClick_EventHandler(this.AdxBSHLRalnerex_OnClick);
            this.adxBackstageImageControl2.Id = "adxBackstageImageControl_f055d32e3b7f4dd6a775d53537469d13";
            this.adxBackstageImageControl2.Image = 0;
            this.adxBackstageImageControl2.ImageList = this.ImageList2;
            this.adxBackstageImageControl2.ImageTransparentColor = Color.Transparent;
            this.adxBackstageImageControl2.Ribbons = ADXRibbons.olRibbonExplorer;
            this.ImageList2.ImageStream = (System.Windows.Forms.ImageListStreamer)resources.GetObject("ImageList2.ImageStream");
            this.ImageList2.TransparentColor = Color.Transparent;
            this.ImageList2.Images.SetKeyName(0, "ralberenLogo 256x74..png");
            this.AdxBSHLOutlookRalberen.Caption = "http://www.outlookappins.com";
            this.AdxBSHLOutlookRalberen.Id = "adxBackstageHyperlink_1d5e018b383a46469e55af34bde5056a";
            this.AdxBSHLOutlookRalberen.ImageTransparentColor = Color.Transparent;
            this.AdxBSHLOutlookRalberen.Ribbons = ADXRibbons.olRibbonExplorer;
            this.AdxBSHLOutlookRalberen.OnClick += new ADXRibbonOnClick_EventHandler(this.AdxBSHLOutlookRalberen_OnClick);
            this.AdxRTRalberenMain.Caption = "Ralberen";
            this.AdxRTRalberenMain.Controls.Add(this.adxRGTouchAndGestures);
            this.AdxRTRalberenMain.Controls.Add(this.adxRGOutlookRalberenDOTCom);
            this.AdxRTRalberenMain.Id = "adxRibbonTab_0243cab6632d4f8697bca27d62c0f094";
            this.AdxRTRalberenMain.Ribbons = ADXRibbons.olRibbonExplorer;
            this.AdxRTRalberenMain.Shared = true;
            this.adxRGTouchAndGestures.Caption = "Touch and Gestures";
            this.adxRGTouchAndGestures.Controls.Add(this.adxRBSettings);
            this.adxRGTouchAndGestures.Controls.Add(this.adxRBHelp);
            this.adxRGTouchAndGestures.Controls.Add(this.adxRBActivate);
            this.adxRGTouchAndGestures.Id = "adxRibbonGroup_c8f7fe9a329a4c6aa69a810b18f9153c";
            this.adxRGTouchAndGestures.ImageTransparentColor = Color.Transparent;
            this.adxRGTouchAndGestures.Ribbons = ADXRibbons.olRibbonExplorer;
            this.adxRBSettings.Caption = "Settings";
            this.adxRBSettings.Id = "adxRibbonButton_470308049d57450cb8aa14553563291c";
            this.adxRBSettings.Image = 6;
            this.adxRBSettings.ImageList = this.imageListForRibbons;
            this.adxRBSettings.ImageTransparentColor = Color.Transparent;
            this.adxRBSettings.Ribbons = ADXRibbons.olRibbonExplorer;
            this.adxRBSettings.Size = ADXRibbonXControlSize.xcsLarge;
            this.adxRBSettings.OnClick += new ADXRibbonOnAction_EventHandler(this.adxRBSettings_OnClick);
            this.imageListForRibbons.ImageStream = (System.Windows.Forms.ImageListStreamer)resources.GetObject("imageListForRibbons.ImageStream");
            this.imageListForRibbons.TransparentColor = Color.Transparent;
            this.imageListForRibbons.Images.SetKeyName(0, "icons32X32_MailPlug.png");
            this.imageListForRibbons.Images.SetKeyName(1, "icons32X32_MailPlug_wplug.png");
            this.imageListForRibbons.Images.SetKeyName(2, "help3.ico");
            this.imageListForRibbons.Images.SetKeyName(3, "Ralberen Logo.ico");
            this.imageListForRibbons.Images.SetKeyName(4, "rss-32x32.png");
            this.imageListForRibbons.Images.SetKeyName(5, "icons32X32_Activate.png");
            this.imageListForRibbons.Images.SetKeyName(6, "gear.ico");
            this.adxRBHelp.Caption = "Online Help";
            this.adxRBHelp.Id = "adxRibbonButton_805cf103d7984f98a8755badc735959a";
            this.adxRBHelp.Image = 2;
            this.adxRBHelp.ImageList = this.imageListForRibbons;
            this.adxRBHelp.ImageTransparentColor = Color.Transparent;
            this.adxRBHelp.Ribbons = ADXRibbons.olRibbonExplorer;
            this.adxRBHelp.ScreenTip = "Get help online";
            this.adxRBHelp.Size = ADXRibbonXControlSize.xcsLarge;
            this.adxRBHelp.OnClick += new ADXRibbonOnAction_EventHandler(this.adxRBHelp_OnClick);
            this.adxRBActivate.Caption = "Activate";
            this.adxRBActivate.Id = "adxRibbonButton_ced412be256d4a9a97096abf8bfad7f3";
            this.adxRBActivate.Image = 5;
            this.adxRBActivate.ImageList = this.imageListForRibbons;
            this.adxRBActivate.ImageTransparentColor = Color.Transparent;
            this.adxRBActivate.Ribbons = ADXRibbons.olRibbonExplorer;
            this.adxRBActivate.ScreenTip = "Activate the product with your license key";
            this.adxRBActivate.Size = ADXRibbonXControlSize.xcsLarge;
            this.adxRBActivate.Visible = false;
            this.adxRBActivate.OnClick += new ADXRibbonOnAction_EventHandler(this.adxRBActivate_OnClick);
            this.adxRGOutlookRalberenDOTCom.Caption = "OutlookRalberen.com";
            this.adxRGOutlookRalberenDOTCom.Controls.Add(this.adxRibbonButtonGetMoreRalberen);
            this.adxRGOutlookRalberenDOTCom.Controls.Add(this.adxRibbonButtonStoreBlog);
            this.adxRGOutlookRalberenDOTCom.Id = "adxRibbonGroup_520722cf34ce4ad8973eb7a3a51482f0";
            this.adxRGOutlookRalberenDOTCom.ImageTransparentColor = Color.Transparent;
            this.adxRGOutlookRalberenDOTCom.Ribbons = ADXRibbons.olRibbonExplorer;
            this.adxRGOutlookRalberenDOTCom.Shared = true;
            this.adxRibbonButtonGetMoreRalberen.Caption = "Get More Ralberen";
            this.adxRibbonButtonGetMoreRalberen.Id = "adxRibbonButton_b40a8440de3943a2aca9eaa6e8fdb56e";
            this.adxRibbonButtonGetMoreRalberen.Image = 3;
            this.adxRibbonButtonGetMoreRalberen.ImageList = this.imageListForRibbons;
            this.adxRibbonButtonGetMoreRalberen.ImageTransparentColor = Color.Transparent;
            this.adxRibbonButtonGetMoreRalberen.Ribbons = ADXRibbons.olRibbonExplorer;
            this.adxRibbonButtonGetMoreRalberen.ScreenTip = "Visit our online store";
            this.adxRibbonButtonGetMoreRalberen.Size = ADXRibbonXControlSize.xcsLarge;
            this.adxRibbonButtonGetMoreRalberen.OnClick += new ADXRibbonOnAction_EventHandler(this.adxRibbonButtonGetMoreRalberen_OnClick);
            this.adxRibbonButtonStoreBlog.Caption = "Store Blog";
            this.adxRibbonButtonStoreBlog.Id = "adxRibbonButton_0d647b6c161048328e1f373527b85858";
            this.adxRibbonButtonStoreBlog.Image = 4;
            this.adxRibbonButtonStoreBlog.ImageList = this.imageListForRibbons;
            this.adxRibbonButtonStoreBlog.ImageTransparentColor = Color.Transparent;
            this.adxRibbonButtonStoreBlog.Ribbons = ADXRibbons.olRibbonExplorer;
            this.adxRibbonButtonStoreBlog.ScreenTip = "Read posts from our store blog";
            this.adxRibbonButtonStoreBlog.Size = ADXRibbonXControlSize.xcsLarge;
            this.adxRibbonButtonStoreBlog.OnClick += new ADXRibbonOnAction_EventHandler(this.adxRibbonButtonStoreBlog_OnClick);
            this.adxOlFormsManager1.Items.Add(this.adxOlFormsCollectionItem1);
            this.adxOlFormsManager1.SetOwner(this);
            this.adxOlFormsCollectionItem1.UseOfficeThemeForBackground = true;
            base.AddinName = "Ralberen.TouchAndGestures";
            base.Description = "A better touch interface for Outlook, with gesture capabilities from supported hardware interfaces";
            base.Namespace = "Ralberen";
            base.SupportedApps = ADXOfficeHostApp.ohaOutlook;
        }

        /// <summary>
        /// Must run after InitializeComponent, because adxBackstageView1 and adxOutlookEvents are
        /// created there; called earlier, the subscriptions would hit null fields.
        /// </summary>
        private void InitializeEventHandlers()
        {
            base.AddinInitialize += new ADXEvents_EventHandler(this.AddinModule_AddinInitialize);
            base.AddinStartupComplete += new ADXEvents_EventHandler(this.AddinModule_AddinStartupComplete);
            base.AddinBeginShutdown += new ADXEvents_EventHandler(this.AddinModule_AddinBeginShutdown);
            this.adxBackstageView1.OnShow += new ADXBackstage_EventHandler(this.adxBackstageView1_OnShow);
            base.OnRibbonBeforeCreate += new ADXRibbonBeforeCreate_EventHandler(this.AddinModule_OnRibbonBeforeCreate);
            this.adxOutlookEvents.ExplorerActivate += new ADXOlExplorer_EventHandler(this.adxOutlookEvents_ExplorerActivate);
            this.adxOutlookEvents.ExplorerDeactivate += new ADXOlExplorer_EventHandler(this.adxOutlookEvents_ExplorerDeactivate);
            this.adxOutlookEvents.ExplorerSelectionChange += new ADXOlExplorer_EventHandler(this.adxOutlookEvents_ExplorerSelectionChange);
            this.adxOutlookEvents.ExplorerInlineResponse += new ADXOlExplorerInlineResponse_EventHandler(this.adxOutlookEvents_ExplorerInlineResponse);
            this.adxOutlookEvents.ExplorerBeforeMinimize += new ADXHostAction_EventHandler(this.adxOutlookEvents_ExplorerBeforeMinimize);
        }

        private void InitializeSolution()
        {
            // The Activator gets the add-in's base directory and the fixed ProductName; its events
            // are hooked right after construction, so later activation calls are traced.
            this.Activator = new Ralberen.Utilities.Licensing.Activator(base.ADXAppDomain.BaseDirectory, ProductName);
            this.Activator.ErrorEvent += this.Activator_ErrorEvent;
            this.Activator.LogEvent += this.Activator_LogEvent;
        }

        /// <summary>
        /// The result depends only on the current local date compared with a fixed cut-off; no
        /// license data is read here.
        /// </summary>
        private bool IsLicensedProduct()
        {
            bool flag;
            CultureInfo invariantCulture = CultureInfo.InvariantCulture;
            // The "d" pattern with the invariant culture parses the string as month/day/year.
            DateTime d = DateTime.ParseExact("11/30/2013", "d", invariantCulture);
            DateTime now = DateTime.Now;
            // Compares against local time, so the cut-off falls at local midnight. Once reached, a
            // warning box is shown on every startup and the add-in stays disabled.
            if (now >= d)
            {
                System.Windows.Forms.MessageBox.Show("The Beta 1 version of the Touch and Gestures Appin has expired - all features will be disabled.  Please uninstall this version and purchase the final release from www.outlookappins.com.", "Beta Expired", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                flag = false;
            }
            else
            {
                flag = true;
            }
            return flag;
        }

        private void LoadLogger()
        {
            // The log file is named after the product title plus " tracelog.txt" and placed in the
            // add-in's base directory. SendTraceLog attaches it from there.
            string fileName = this.GetProductName() + " tracelog.txt";
            // A TraceSwitch takes its level from the application configuration entry with the same
            // switch name. That level later decides whether LogEnvironmentDetails writes the
            // process list.
            this.Logger = new Ralberen.Utilities.Logger(new TraceSwitch("ErrorLoggingSwitch", "Error logging"), base.ADXAppDomain.BaseDirectory, fileName);
        }

        private void LogEnvironmentDetails()
        {
            // UserSettings is created here, so it exists only after InitializeAddin has run.
            this.UserSettings = new RegistrySettings();
            // LogEnvironmentDetails is only called after LoadLogger. The check keeps the
            // environment dump from running when the logger could not be created.
            if (this.Logger != null)
            {
                this.Logger.TraceThis(TraceLevel.Info, "...Tracing level = " + this.Logger.ErrorSwitch.Level);
                this.Logger.TraceThis(TraceLevel.Info, string.Format("...Outlook version: {0}", this.OutlookApp.Version));
                this.Logger.TraceThis(TraceLevel.Info, string.Format("...Outlook bitness: {0}", base.HostBitness));
                this.Logger.TraceThis(TraceLevel.Info, string.Format("...Outlook profile: {0}", base.OutlookProfileName));
                this.Logger.TraceThis(TraceLevel.Info, string.Format("...Outlook Shutdownbehavior: {0}", base.OutlookShutdownBehavior));
                this.Logger.TraceThis(TraceLevel.Info, string.Format("...Office color scheme: {0}", base.OfficeColorScheme));
                string version = Assembly.GetExecutingAssembly().GetName().Version.ToString();
                this.Logger.TraceThis(TraceLevel.Info, "...Assembly version " + version);
                this.Logger.TraceThis(TraceLevel.Info, "...Add-In directory: " + base.ADXAppDomain.BaseDirectory);
                this.Logger.TraceThis(TraceLevel.Info, "...RegisterForAllUsers: " + base.RegisterForAllUsers);
                this.Logger.TraceThis(TraceLevel.Info, "...RegistryKey: " + base.RegistryKey);
                this.Logger.TraceThis(TraceLevel.Info, "...StartMode: " + base.StartMode);
                this.Logger.TraceThis(TraceLevel.Info, "Settings:");
                this.Logger.TraceThis(TraceLevel.Info, "...SupportEmail: " + Ralberen.TouchAndGestures.Properties.Settings.Default.SupportEmail);
                this.Logger.TraceThis(TraceLevel.Info, "Loaded Add-Ins:");
                // COMAddIns is 1-based, so the loop runs from 1 to Count inclusive.
                for (int i = 1; i <= this.OutlookApp.COMAddIns.Count; i++)
                {
                    try
                    {
                        Microsoft.Office.Core.COMAddIn addIn = this.OutlookApp.COMAddIns.Item(i);
                        // Only add-ins that are currently connected are logged or considered as
                        // sisters; disconnected ones are just released.
                        if (addIn.Connect)
                        {
                            // The add-in's own ProgID is excluded, so only other shared add-ins
                            // are collected.
                            if ((addIn.ProgId != base.GetProgID()) && Ralberen.Utilities.Functions.IsASharedAppinByProgID(addIn.ProgId))
                            {
                                if (this.LoadedSisterAddins == null)
                                {
                                    this.LoadedSisterAddins = new ArrayList();
                                }
                                CurrentInstance.Logger.TraceThis(TraceLevel.Info, string.Format("...***Adding addin {0} to sister collection...", addIn.ProgId));
                                // These sister add-in objects are held as live COM references.
                                // AddinModule_OnRibbonBeforeCreate releases them and clears the
                                // list.
                                this.LoadedSisterAddins.Add(addIn.Object);
                            }
                            CurrentInstance.Logger.TraceThis(TraceLevel.Info, string.Format("...{0} ({1})", addIn.ProgId, addIn.Description));
                        }
                        // Only the COMAddIn wrapper is released here. Its Object, if it was added
                        // to LoadedSisterAddins, stays alive until the ribbon is built.
                        Ralberen.Utilities.Functions.Kill(addIn);
                        addIn = null;
                    }
                    catch (Exception exception)
                    {
                        this.Logger.UnknownError(exception, true, "AddinModule.LogEnvironmentDetails(): ");
                    }
                }
                // The process list is written only when the switch is above Info, which means
                // Verbose.
                if (this.Logger.ErrorSwitch.Level > TraceLevel.Info)
                {
                    this.Logger.TraceThis(TraceLevel.Verbose, "Running processes:");
                    try
                    {
                        foreach (Process process in Process.GetProcesses())
                        {
                            // Each name is traced at Info while the header uses Verbose; both get
                            // through, because this branch runs only when the switch is at
                            // Verbose.
                            this.Logger.TraceThis(TraceLevel.Info, "..." + process.ProcessName);
                        }
                    }
                    catch (Exception exception)
                    {
                        this.Logger.UnknownError(exception, true, "AddinModule.LogEnvironmentDetails(Running processes)");
                    }
                }
            }
        }

        /// <summary>
        /// Runs the Office command with the given idMso in the active explorer.
        /// </summary>
        internal void RibbonControlExecute(string idMso)
        {
            this.OutlookApp.ActiveExplorer().CommandBars.ExecuteMso(idMso);
        }

        private void OpenURL(string url)
        {
            try
            {
                // The AppStarting cursor covers the delay while the default browser launches. The
                // finally block restores it even when Start fails.
                System.Windows.Forms.Cursor.Current = Cursors.AppStarting;
                // Process.Start with a single string goes through the shell on .NET Framework, so
                // a web address opens in the default browser. Failures are only logged; the user
                // sees no message.
                Process.Start(url);
            }
            catch (Exception exception)
            {
                CurrentInstance.Logger.UnknownError(exception, true, "AddinModule.OpenURL(): ");
            }
            finally
            {
                System.Windows.Forms.Cursor.Current = Cursors.Default;
            }
        }

        /// <summary>
        /// Sends the trace log and the settings file to support by email.
        /// </summary>
        internal void SendTraceLog()
        {
            MailItem outlookMsg = null;
            // Yes opens the message for editing; No sends it at once with no further prompt.
            bool editEmail = MessageBox.Show(null, "Would you like to add details (e.g. error messages, screenshots, steps to reproduce a bug, etc.) to the support email?  Click Yes to edit the email, or click No to send the email automatically.", "Edit Support Email?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) == DialogResult.Yes;
            string to = Ralberen.TouchAndGestures.Properties.Settings.Default.SupportEmail;
            this.Logger.TraceThis(TraceLevel.Info, "AddinModule.SendTraceLog(): Sending trace log...");
            // The settings file is expected next to the add-in assembly, under the fixed name used
            // here.
            string settingsFile = System.IO.Path.Combine(base.ADXAppDomain.BaseDirectory, "Ralberen.TouchAndGestures.config");

            this.Logger.TraceThis(TraceLevel.Info, string.Format("Ralberen.TouchAndGestures.AddinModule.SendTraceLog(): Adding settings file from {0}...", settingsFile));
            try
            {
                // Without a mail item nothing can be sent, so the method stops here after logging.
                outlookMsg = (MailItem) this.OutlookApp.CreateItem(OlItemType.olMailItem);
            }
            catch (Exception exception)
            {
                this.Logger.UnknownError(exception, true, "AddinModule.SendTraceLog(): ");
                return;
            }
            // The recipient comes from application settings; it is the same SupportEmail value
            // that LogEnvironmentDetails writes to the log.
            outlookMsg.Subject = "Support email for Touch & Gestures";
            outlookMsg.To = to;
            // The prompt is placed in front of any body text the new item already has, such as a
            // signature.
            outlookMsg.Body = string.Format("(please enter details about the issue you are experiencing){0}{1}", Environment.NewLine, outlookMsg.Body);
            try
            {
                // Each attachment is tried on its own, so a missing log or settings file still
                // lets the email go out with the other one.
                outlookMsg.Attachments.Add(this.Logger.FilePath + this.Logger.FileName, Missing.Value, Missing.Value, Missing.Value);
            }
            catch (Exception exception)
            {
                this.Logger.UnknownError(exception, true, "AddinModule.SendTraceLog(Att1): " + this.Logger.FilePath + this.Logger.FileName);
            }
            try
            {
                outlookMsg.Attachments.Add(settingsFile, Missing.Value, Missing.Value, Missing.Value);
            }
            catch (Exception exception)
            {
                this.Logger.UnknownError(exception, true, "AddinModule.SendTraceLog(Att2): " + settingsFile);
            }
            // In the edit case, the user decides whether and when to send, and no confirmation box
            // is shown.
            if (editEmail)
            {
                // Passing Missing.Value leaves the Modal argument at its default, so the message
                // window opens without blocking Outlook.
                outlookMsg.Display(Missing.Value);
            }
            else
            {
                try
                {
                    // A failed send is logged and the user is told.
                    outlookMsg.Send();
                    MessageBox.Show(null, "The support email has been successfully sent.", "Support Email Sent", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                }
                catch (Exception exception)
                {
                    CurrentInstance.Logger.UnknownError(exception, true, "Ralberen.TouchAndGestures.AddinModule.SendTraceLog(Send): ");
                    MessageBox.Show(null, "The support email could not be sent.", "Support Email Not Sent", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                }
            }
            // Only the local reference is dropped. In the edit case the open message window still
            // holds the item.
            outlookMsg = null;
        }

        private void ShowSettings()
        {
            // Only a form that existed before the dialog is brought back; if none was open, the
            // dialog leaves the touch ball closed.
            bool touchBallWasOpen = false;
            // The touch ball is closed while the modal settings dialog is open, and
            // touchBallWasOpen records whether it was showing.
            if (this.TouchBallForm != null)
            {
                try
                {
                    touchBallWasOpen = true;
                    this.TouchBallForm.Close();
                    this.TouchBallForm = null;
                }
                catch (Exception exception)
                {
                    CurrentInstance.Logger.UnknownError(exception, true, "Ralberen.TouchAndGestures.AddinModule.ShowSettings(): ");
                }
            }
            Ralberen.TouchAndGestures.Dialogs.Settings settings = new Ralberen.TouchAndGestures.Dialogs.Settings();
            // Blocks until the user closes the dialog; the touch ball stays closed the whole time.
            settings.ShowDialog();
            // ShowDialog does not dispose the form, so it is disposed explicitly afterwards.
            settings.Dispose();
            settings = null;
            // Pressing the toggle and calling ToggleTouchBall builds a fresh TouchBall, so it
            // starts with whatever the dialog changed.
            if (touchBallWasOpen)
            {
                // Pressed is set in code, and Invalidate makes the ribbon redraw the toggle, so it
                // looks pressed when ToggleTouchBall reads it.
                this.adxRBTouchBall.Pressed = true;
                this.adxRBTouchBall.Invalidate();
                this.ToggleTouchBall();
            }
        }

        private void ToggleTouchBall()
        {
            // When the add-in is disabled, the toggle does nothing, and the ribbon button's
            // pressed state is left as the user set it.
            if (this.IsAppinEnabled)
            {
                // Pressed is the toggle button's new state: true shows or creates the form, false
                // closes it.
                if (this.adxRBTouchBall.Pressed)
                {
                    // A null form means none was ever created or the last one was closed; a
                    // non-null form may just be hidden after ExplorerDeactivate.
                    if (this.TouchBallForm == null)
                    {
                        try
                        {
                            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor;
                            // A new instance is built each time, so settings changed in
                            // ShowSettings take effect the next time the ball is created.
                            this.TouchBallForm = new TouchBall();
                            // The selection is read before Show so the new form starts with the
                            // current mail item.
                            this.GetSelection();
                            // FormClosed clears TouchBallForm, so a form closed by the user is
                            // recreated on the next toggle instead of being reused.
                            this.TouchBallForm.FormClosed += new FormClosedEventHandler(this.TouchBallForm_FormClosed);
                            this.TouchBallForm.Show();
                            System.Windows.Forms.Cursor.Current = Cursors.Default;
                        }
                        catch (Exception exception)
                        {
                            CurrentInstance.Logger.UnknownError(exception, true, "Ralberen.TouchAndGestures.AddinModule.ToggleTouchBall(): ");
                        }
                    }
                    else
                    {
                        try
                        {
                            this.GetSelection();
                            // Reuses the existing form: it is made visible again and activated
                            // after the selection has been refreshed.
                            this.TouchBallForm.Visible = true;
                            this.TouchBallForm.Activate();
                        }
                        catch (Exception exception)
                        {
                            CurrentInstance.Logger.UnknownError(exception, true, "Ralberen.TouchAndGestures.AddinModule.ToggleTouchBall(): ");
                        }
                    }
                }
                else if (this.TouchBallForm != null)
                {
                    try
                    {
                        // Close raises FormClosed, which also clears TouchBallForm; the explicit
                        // null keeps the field cleared if Close throws after the handler ran.
                        this.TouchBallForm.Close();
                        this.TouchBallForm = null;
                    }
                    catch (Exception exception)
                    {
                        CurrentInstance.Logger.UnknownError(exception, true, "Ralberen.TouchAndGestures.AddinModule.ToggleTouchBall(): ");
                    }
                }
            }
        }

        /// <summary>
        /// Attached only in ToggleTouchBall, which is where every TouchBall instance here is
        /// created.
        /// </summary>
        private void TouchBallForm_FormClosed(object sender, FormClosedEventArgs e)
        {
            // After this, TouchBallForm is null, and the explorer event handlers stop forwarding
            // to the closed form.
            this.TouchBallForm = null;
        }

        public override void UninstallControls()
        {
            base.UninstallControls();
        }

        /// <summary>
        /// Called from the backstage OnShow, activate and deauthorize paths; each call writes the
        /// same fixed values.
        /// </summary>
        private void UpdateBackstage()
        {
            // The backstage shows fixed evaluation captions whatever the activation or
            // deauthorization result is; the activate and deauthorize buttons stay hidden.
            this.adxBGBDeauthorize.Visible = false;
            this.adxBackstageLabelLicenseType.Caption = "License Type: Beta Evaluation (expires 11/30/2013)";
            this.adxBackstageGroupButtonActivate.Visible = false;
            this.adxBackstageLabelRegisteredTo.Caption = "Registered to: ME";
            this.adxBackstageLabelRegisteredTo.Visible = true;
        }

        /// <summary>
        /// Null until InitializeSolution runs at startup completion.
        /// </summary>
        internal Ralberen.Utilities.Licensing.Activator Activator { get; set; }

        /// <summary>
        /// False until InitializeAddin finishes; both AddinModule_AddinInitialize and
        /// AddinModule_OnRibbonBeforeCreate test it, so initialization runs only once.
        /// </summary>
        private bool AddinInitialized { get; set; }

        /// <summary>
        /// Null until EnableGestures runs; the shutdown handler checks it before detaching and
        /// disposing.
        /// </summary>
        private Controller Controller { get; set; }

        /// <summary>
        /// Static and internal, so code outside the module can reach the selected mail without an
        /// AddinModule instance. It is written by GetSelection.
        /// </summary>
        internal static MailItem CurrentMailItem
        {
            get
            {
                return _currentMailItem;
            }
            set
            {
                // Each assignment releases the COM wrapper of the item held before. Any other
                // reference to that old MailItem becomes unusable once a new value (or null) is
                // stored.
                if (_currentMailItem != null)
                {
                    Ralberen.Utilities.Functions.Kill(_currentMailItem);
                }
                _currentMailItem = value;
            }
        }

        public static AddinModule CurrentInstance
        {
            get
            {
                // Resolves the running module through the Add-in Express singleton. It is null if
                // the running module is not this type.
                return ADXAddinModule.CurrentInstance as AddinModule;
            }
        }

        /// <summary>
        /// Gates ToggleTouchBall. It is set at startup completion and by the activate and
        /// deauthorize handlers.
        /// </summary>
        internal bool IsAppinEnabled
        {
            get
            {
                return this._isAppinEnabled;
            }
            set
            {
                // The setter traces through CurrentInstance.Logger, so it may only be assigned
                // after InitializeAddin has created the logger.
                CurrentInstance.Logger.TraceThis(TraceLevel.Info, "Ralberen.TouchAndGestures.AddinModule.IsAppinEnabled.set(): Enter...");
                this._isAppinEnabled = value;
            }
        }

        /// <summary>
        /// Public, so other code can read it. AddinModule_OnRibbonBeforeCreate sets it to true
        /// before every ribbon build.
        /// </summary>
        public bool IsSharedRibbonGroupVisible { get; set; }

        private Ralberen.TouchAndGestures.Objects.LeapListener LeapListener { get; set; }

        /// <summary>
        /// Holds live COM objects of other connected shared add-ins between LogEnvironmentDetails
        /// and the first ribbon build.
        /// </summary>
        internal ArrayList LoadedSisterAddins { get; set; }

        /// <summary>
        /// Created by LoadLogger in InitializeAddin; most methods use it with no null check, so it
        /// must exist before they run.
        /// </summary>
        public Ralberen.Utilities.Logger Logger { get; set; }

        public global::Microsoft.Office.Interop.Outlook._Application OutlookApp
        {
            get
            {
                // This is null when the host is not Outlook; OutlookAppObj passes that null on.
                return base.HostApplication as global::Microsoft.Office.Interop.Outlook._Application;
            }
        }

        /// <summary>
        /// Turns the _Application interface into the Application type; for Outlook both are
        /// implemented by the same COM object, so the cast succeeds whenever OutlookApp is not
        /// null.
        /// </summary>
        public global::Microsoft.Office.Interop.Outlook.Application OutlookAppObj
        {
            get
            {
                if (this.OutlookApp != null)
                {
                    return (global::Microsoft.Office.Interop.Outlook.Application) this.OutlookApp;
                }
                return null;
            }
        }

        internal bool ResetTouchBarLayout { get; set; }

        /// <summary>
        /// Null when no touch ball is open. ToggleTouchBall sets it, and FormClosed, ShowSettings,
        /// ToggleTouchBall and shutdown clear it. The explorer handlers check it before forwarding
        /// anything.
        /// </summary>
        public TouchBall TouchBallForm { get; set; }

        /// <summary>
        /// Created in LogEnvironmentDetails, so it stays null until InitializeAddin has run.
        /// </summary>
        internal RegistrySettings UserSettings { get; set; }
    }
}
