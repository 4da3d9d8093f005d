' Shared helpers for add-ins: a late-bound read of a named member on an add-in object, a fixed
' list of recognised add-in ProgIDs, an internet check done with one live HTTP request, and
' routines that release COM references. The helpers report failures by raising ErrorEvent and then
' return a fallback value such as Nothing or False, so failures only surface to code that handles
' that event. LogEvent carries trace messages, including the entry into some of the functions.
Option Strict On
Option Explicit On

Imports System.Math
Imports System.Reflection

Imports System.IO
Imports System.Net
Imports System.Runtime.InteropServices

Public Module Functions
#Region "Public Functions"
#Region "Error Handling"
    Friend Event ErrorEvent(ByVal e As Objects.CustomEventArgs)
    ''' <summary>
    ''' Friend, so other code in this assembly can raise ErrorEvent through the module without
    ''' holding the event itself.
    ''' </summary>
    Friend Sub OnErrorEvent(ByVal e As Objects.CustomEventArgs)
        RaiseEvent ErrorEvent(e)
    End Sub
#End Region

#Region "Logging"
    Friend Event LogEvent(ByVal e As Objects.CustomEventArgs)
    Friend Sub OnLogEvent(ByVal e As Objects.CustomEventArgs)
        RaiseEvent LogEvent(e)
    End Sub
#End Region

    ''' <summary>
    ''' Reads a public instance field or property by name with no arguments. InvokeMember throws a
    ''' SystemException subclass when no member matches, which is reported and turned into Nothing.
    ''' Exceptions outside SystemException still propagate to the caller. The argument is not
    ''' reassigned despite being ByRef.
    ''' </summary>
    Public Function GetAddinProperty(ByRef addin As Object, ByVal propName As String) As Object
        Try
            Dim aryParams(-1) As Object
            Dim addinType As Type = addin.GetType()

            Return addinType.InvokeMember(propName, BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.GetField Or BindingFlags.GetProperty, Nothing, addin, aryParams)
        Catch e As SystemException
            RaiseEvent ErrorEvent(New Objects.CustomEventArgs("Ralberen.Utilities.Functions.GetAddinProperty():", e))
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Matches the exact ProgID string. Several products also accept an older name without the
    ''' prefix. Any unlisted value, including Nothing, falls to Case Else and returns False.
    ''' </summary>
    Public Function IsASharedAppinByProgID(ByVal name As String) As Boolean
        RaiseEvent LogEvent(New Objects.CustomEventArgs("Ralberen.Utilities.Functions.IsASharedAppinByProgID(): Enter (name = " & name & ")..."))
        Select Case name
            Case "Ralberen.AccountandFolderReminders.AddinModule", "CurrentAccountReminder.AddinModule"
                Return True
            Case "Ralberen.AreaCodeUpdater.AddinModule"
                Return True
            Case "Ralberen.AttachmentsReminder.AddinModule"
                Return True
            Case "Ralberen.AttachmentsToFolders.AddinModule"
                Return True
            Case "Ralberen.BlankSubjectReminder.AddinModule"
                Return True
            Case "Ralberen.DeleteDuplicateAppointments.AddinModule", "DeleteDuplicateAppointments.AddinModule"
                Return True
            Case "Ralberen.DeleteDuplicateContacts.AddinModule", "DeleteDuplicateContacts.AddinModule"
                Return True
            Case "Ralberen.DeleteDuplicateEmails.AddinModule", "DeleteDuplicateEmails.AddinModule"
                Return True
            Case "Ralberen.EmailDisclaimer.AddinModule"
                Return True
            Case "Ralberen.HideBusinessFaxNumbers.AddinModule"
                Return True
            Case "Ralberen.PrintFolderMessages.AddinModule"
                Return True
            Case "Ralberen.RebuildBirthdaysAndAnniversaries.AddinModule"
                Return True
            Case "Ralberen.RemindersByEmail.AddinModule"
                Return True
            Case "Ralberen.RemindersForAnniversariesAndBirthdays.AddinModule"
                Return True
            Case "Ralberen.RemindersForBirthdaysAndAnniversaries.AddinModule"
                Return True
            Case "Ralberen.SocialContacts.AddinModule"
                Return True
            Case Else
                Return False
        End Select
    End Function

    Public Function IsInternetConnectionAvailable() As Boolean
        Dim bResult As Boolean = False

        RaiseEvent LogEvent(New Objects.CustomEventArgs("Ralberen.Utilities.Functions.IsInternetConnectionAvailable(): Enter..."))
        Try
            ' GetResponse throws a WebException for error statuses and for timeouts, so those
            ' cases reach the Catch and leave bResult False. Timeout is 10000 ms, that is 10
            ' seconds.
            Dim rqCheckInternetAvailability As HttpWebRequest = DirectCast(WebRequest.Create("http://www.microsoft.com/"), HttpWebRequest)
            rqCheckInternetAvailability.Timeout = 10000
            ' KeepAlive is off so that the check does not leave a pooled connection open.
            rqCheckInternetAvailability.KeepAlive = False
            Dim rsCheckInternetAvailability As HttpWebResponse = DirectCast(rqCheckInternetAvailability.GetResponse(), HttpWebResponse)
            ' Compares the enum name, so only status 200 (OK) sets the result; any other status
            ' that does not throw is only logged.
            If rsCheckInternetAvailability.StatusCode.ToString.Equals("OK") Then
                bResult = True
                RaiseEvent LogEvent(New Objects.CustomEventArgs("Ralberen.Utilities.Functions.IsInternetConnectionAvailable(): OK"))
            Else
                RaiseEvent LogEvent(New Objects.CustomEventArgs("Ralberen.Utilities.Functions.IsInternetConnectionAvailable(): StatusCode = " & rsCheckInternetAvailability.StatusCode.ToString()))
            End If
            rsCheckInternetAvailability.Close()
        Catch eX As Exception
            RaiseEvent ErrorEvent(New Objects.CustomEventArgs("Ralberen.Utilities.Functions.IsInternetConnectionAvailable():", eX))
        End Try

        Return bResult

    End Function

    ''' <summary>
    ''' Returns True at the first add-in whose IsSharedRibbonGroupVisible converts to True.
    ''' CBool(Nothing) is False, so an add-in whose read fails counts as not visible. An empty list,
    ''' or an exception, ends the function with its default value, False.
    ''' </summary>
    Public Function IsSharedAppinGroupVisibleInASisterAddin(ByVal LoadedRalberen As ArrayList) As Boolean
        Try
            For Each Appin As Object In LoadedRalberen
                Dim bIsSharedAppinGroupVisible As Boolean = CBool(GetAddinProperty(Appin, "IsSharedRibbonGroupVisible"))

                If bIsSharedAppinGroupVisible Then
                    Return True
                End If
            Next
        Catch ex As Exception
            RaiseEvent ErrorEvent(New Objects.CustomEventArgs("Ralberen.Utilities.Functions.IsSharedAppinGroupVisibleInASisterAddin():", ex))
        End Try
    End Function
#End Region

#Region "Memory Functions"
    ''' <summary>
    ''' Drops one reference on the object's COM wrapper. Nothing is ignored, and the
    ''' ArgumentException raised for a non-COM object is swallowed silently.
    ''' </summary>
    Public Sub Kill(ByVal This As Object)
        Try
            If Not This Is Nothing Then
                Marshal.ReleaseComObject(This)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Public Sub Kill(ByVal This As Object, ByVal GCCollect As Boolean)
        Try
            If Not This Is Nothing Then
                Marshal.ReleaseComObject(This)
            End If
            ' Forces a full collection only after the release succeeds, because a throwing release
            ' skips this line.
            If GCCollect Then GC.Collect()
        Catch ex As Exception

        End Try
    End Sub

#End Region

End Module
