Imports System.IO

''' <summary>
''' Appends trace lines to the file FilePath + FileName when ErrorSwitch allows their level.
''' </summary>
Public Class Logger
    Public Sub New(ByVal errorSwitch As TraceSwitch, ByVal filePath As String, ByVal fileName As String)
        Me.ErrorSwitch = errorSwitch
        ' Callers join FilePath and FileName by concatenation, so the folder ends with a separator.
        If Not filePath.EndsWith(Path.DirectorySeparatorChar) AndAlso Not filePath.EndsWith("\") Then filePath &= Path.DirectorySeparatorChar
        Me.FilePath = filePath
        Me.FileName = fileName
    End Sub

    Public Property ErrorSwitch As TraceSwitch
    Public Property FilePath As String
    Public Property FileName As String

    Public Sub TraceThis(ByVal level As TraceLevel, ByVal text As String)
        If level > ErrorSwitch.Level Then Exit Sub
        File.AppendAllText(FilePath & FileName, String.Format("{0:yyyy-MM-dd HH:mm:ss} {1}: {2}{3}", DateTime.Now, level, text, Environment.NewLine))
    End Sub

    ''' <summary>
    ''' Logs an error at level Error. Unless silent, the user also sees it in a message box.
    ''' </summary>
    Public Sub UnknownError(ByVal ex As Exception, ByVal silent As Boolean, ByVal where As String)
        TraceThis(TraceLevel.Error, where & ex.ToString())
        If Not silent Then MessageBox.Show(where & ex.Message, "Application Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub
End Class
