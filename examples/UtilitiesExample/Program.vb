Imports System.IO
Imports Ralberen.Utilities

' Opens the activation dialog for a product in a temporary folder and tells how it ended.
Module Program
    <STAThread>
    Sub Main()
        Dim folder = Path.Combine(Path.GetTempPath(), "UtilitiesExample")
        Directory.CreateDirectory(folder)
        Dim log As New Logger(New TraceSwitch("ErrorLoggingSwitch", "Error logging") With {.Level = TraceLevel.Verbose}, folder, "UtilitiesExample tracelog.txt")
        Dim activator As New Licensing.Activator(folder, "Utilities Example")
        AddHandler activator.LogEvent, Sub(e) log.TraceThis(TraceLevel.Info, e.Message)
        AddHandler activator.ErrorEvent, Sub(e) log.UnknownError(e.Exception, True, e.Message)

        Application.EnableVisualStyles()
        Dim activated = activator.ActivateProduct()
        ' The licence-file check sets ActivationState, so it runs before the state is read.
        Dim validLicenseFile = activator.IsValidLicenseFile()
        Dim report = String.Format("Activated: {0}{3}Activation state: {1}{3}Licence file valid: {2}{3}Trace log: {4}",
                                   activated, activator.ActivationState, validLicenseFile, Environment.NewLine, log.FilePath & log.FileName)
        Console.WriteLine(report)
        MessageBox.Show(report, "Utilities Example")
    End Sub
End Module
