<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class UtilitiesTests
    ''' <summary>
    ''' Has the public property that GetAddinProperty reads by reflection, so the sister-group check
    ''' can find a visible or hidden group on it.
    ''' </summary>
    Public Class Sister
        Public Property IsSharedRibbonGroupVisible As Boolean
    End Class

    Private Shared Function NewFolder() As String
        ' A random folder name gives each test its own empty folder, so no licence file from
        ' another run is found.
        Dim folder = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    ' Runs the code while a timer answers its dialogs: each step acts once on the newest shown form.
    Private Shared Function Answer(run As Action, ParamArray steps() As Action(Of Form)) As List(Of String)
        Dim captions As New List(Of String), acted As Form = Nothing
        Using t As New Timer With {.Interval = 200}
            AddHandler t.Tick, Sub()
                                   If captions.Count >= steps.Length OrElse Application.OpenForms.Count = 0 Then Exit Sub
                                   ' The last open form is taken as the newest one, such as a
                                   ' dialog opened over the activation window.
                                   Dim f = Application.OpenForms(Application.OpenForms.Count - 1)
                                   ' Skipping the form last acted on keeps one step per dialog,
                                   ' and skipping a hidden one waits until it is shown.
                                   If f Is acted OrElse Not f.Visible Then Exit Sub
                                   acted = f
                                   ' The caption list doubles as the step counter: after each add,
                                   ' its count minus one is the index of the step to run.
                                   captions.Add(f.Text)
                                   ' Posted, so that the tick ends before a step that opens a modal box.
                                   f.BeginInvoke(steps(captions.Count - 1), f)
                               End Sub
            t.Start()
            ' run blocks inside modal dialogs whose message loops keep this Windows Forms timer
            ' ticking; the timer is disposed once run returns.
            run()
        End Using
        Return captions
    End Function

    Private Shared Function Click(name As String) As Action(Of Form)
        Return Sub(f) DirectCast(f.Controls.Find(name, True)(0), Button).PerformClick()
    End Function

    Private Shared Function Reply(result As DialogResult) As Action(Of Form)
        ' Setting DialogResult on a modally shown form closes it with that result.
        Return Sub(f) f.DialogResult = result
    End Function

    <Fact>
    Public Sub FunctionsFindSharedAddinsAndSisterGroups()
        Assert.True(Functions.IsASharedAppinByProgID("DeleteDuplicateEmails.AddinModule"))
        Assert.False(Functions.IsASharedAppinByProgID("Other.AddinModule"))
        ' A sister whose property read fails counts as not showing the group.
        Assert.Null(Functions.GetAddinProperty(New Object(), "IsSharedRibbonGroupVisible"))
        ' The plain Object yields Nothing, read as False, and the scan goes on to the visible
        ' sister and returns True.
        Assert.True(Functions.IsSharedAppinGroupVisibleInASisterAddin(New ArrayList From {New Object(), New Sister With {.IsSharedRibbonGroupVisible = True}}))
        ' A new Sister has False, and the plain Object reads as False too, so no entry shows the
        ' group.
        Assert.False(Functions.IsSharedAppinGroupVisibleInASisterAddin(New ArrayList From {New Sister, New Object()}))
    End Sub

    <Fact>
    Public Sub ActivatorWithoutLicenceFileIsNotValid()
        Dim a As New Licensing.Activator(NewFolder(), "Test Product")
        ' The new folder holds no licence file, and the test expects that to mean a tampered,
        ' compromised licence with an empty key and email.
        Assert.False(a.IsValidLicenseFile())
        Assert.Equal(Licensing.Activator.ActivationStates.TamperedLicense, a.ActivationState)
        Assert.True(a.IsLicenseKeyCompromised())
        Assert.Equal("", a.GetLicenseKey())
        Assert.Equal("", a.GetClientEmail())
        ' With no licence information the trial days end in an error box and 0.
        Dim days As Long = -1
        ' days starts at -1, so the check for 0 shows the call really returned a value after the
        ' error box closed.
        Assert.Equal({"Application Error"}, Answer(Sub() days = a.GetDaysRemainingInTrial(), Reply(DialogResult.OK)))
        Assert.Equal(0, days)
    End Sub

    <Fact>
    Public Sub ActivateProductStopsAtTheKeyValidatorChecks()
        ' Checked first, because the expected error captions depend on whether the internet is
        ' reachable.
        Dim online = Functions.IsInternetConnectionAvailable()
        Dim a As New Licensing.Activator(NewFolder(), "Test Product")
        Dim result = True, warning = ""
        ' Five steps in order: read the warning and press Activate on the empty form, close the
        ' first error, type text into the key box and press Activate, close the second error, then
        ' close the activation form.
        Dim captions = Answer(Sub() result = a.ActivateProduct(),
                              Sub(f)
                                  warning = f.Controls.Find("lblWarning", True)(0).Text
                                  Click("cmdActivate")(f)
                              End Sub,
                              Reply(DialogResult.OK),
                              Sub(f)
                                  f.Controls.Find("txtLicenseKey", True)(0).Text = "not a key"
                                  Click("cmdActivate")(f)
                              End Sub,
                              Reply(DialogResult.OK), Click("cmdClose"))
        Assert.False(result)
        Assert.Equal("This copy of Test Product is not registered.", warning)
        ' Online, the empty key and then the typed key are expected to give two different error
        ' captions; offline both attempts give the same one.
        Dim expected = If(online, {"Invalid License Key", "Invalid Email"}, {"Activation Error", "Activation Error"})
        Assert.Equal({"Talrelin Activation", expected(0), "Talrelin Activation", expected(1), "Talrelin Activation"}, captions)
        ' A failed activation is expected to leave no licence file behind.
        Assert.False(a.DoesLicenseFileExist())
    End Sub

    <Fact>
    Public Sub DeauthorizeIsRefused()
        Dim a As New Licensing.Activator(NewFolder(), "Test Product")
        Dim result = True
        ' Offline, the connection box is ignored so that the licence service is still asked.
        Dim captions = Answer(Sub() result = a.Deauthorize(), Reply(DialogResult.Yes), Reply(DialogResult.Ignore))
        Assert.False(result)
        ' Only the first caption is checked, since how many dialogs follow depends on the
        ' connection.
        Assert.Equal("Deactivate License?", captions(0))
    End Sub

    <Fact>
    Public Sub LoggerWritesByLevel()
        Dim folder = NewFolder()
        ' With the switch at Warning, TraceThis writes Warning and Error lines and drops Info,
        ' because a level above the switch returns early.
        Dim log As New Logger(New TraceSwitch("ErrorLoggingSwitch", "Error logging") With {.Level = TraceLevel.Warning}, folder, "trace log.txt")
        log.TraceThis(TraceLevel.Warning, "kept")
        log.TraceThis(TraceLevel.Info, "dropped")
        ' silent is True, so no message box blocks the test; the where text is written directly
        ' before the exception's ToString.
        log.UnknownError(New InvalidOperationException("boom"), True, "Where(): ")
        ' Path.Combine gives the same path Logger built, because the constructor added a separator
        ' to the folder before FileName is appended.
        Dim text = File.ReadAllText(Path.Combine(folder, "trace log.txt"))
        Assert.Contains("kept", text)
        Assert.DoesNotContain("dropped", text)
        Assert.Contains("Where(): System.InvalidOperationException: boom", text)
    End Sub
End Class
