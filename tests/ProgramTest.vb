Imports System.Reflection
Imports System.Windows.Forms

' Each test gets its own application data folder (where the catalogue lives), settings that open
' no dialog at startup, and a fresh main window. A timer answers the message boxes and the modal
' dialogs that the program opens, as a user would, while a test waits on them.
Public MustInherit Class ProgramTest
    Implements IDisposable

    Protected ReadOnly Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
    Protected ReadOnly Messages As New List(Of String)
    Protected MessageAnswer As DialogResult = DialogResult.OK
    Protected ReadOnly Dialogs As New Dictionary(Of String, Action(Of Form))
    Private ReadOnly Answered As New HashSet(Of Form)
    Private WithEvents Watcher As New Timer With {.Interval = 50}

    Protected Sub New()
        IO.Directory.CreateDirectory(Folder)
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Folder)
        Settings.ShowTipsAtStartup = False
        Settings.UpdateAtStartUp = False
        Watcher.Start()
    End Sub

    Friend Shared ReadOnly Property Settings As Global.ReportOrganizer.My.MySettings
        Get
            Return Global.ReportOrganizer.My.MySettings.Default
        End Get
    End Property

    ' The default instance that the program's own code reaches as Main.
    Protected Shared ReadOnly Property MainForm As Global.ReportOrganizer.Main
        Get
            Return Global.ReportOrganizer.My.MyProject.Forms.Main
        End Get
    End Property

    Protected ReadOnly Property CatalogueFile As String
        Get
            Return IO.Path.Combine(Folder, "ReportOrganizer", "TreeView.xml")
        End Get
    End Property

    ' Writes a report in the form that the viewer stand-in reads and gives back its path.
    Protected Function Report(ByVal relativePath As String, ByVal server As String) As String
        Dim path As String = IO.Path.Combine(Folder, "reports", relativePath)
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(path))
        IO.File.WriteAllText(path, IO.Path.GetFileNameWithoutExtension(path) & vbCrLf & "ServerName=" & server & vbCrLf)
        Return path
    End Function

    Private Sub Watcher_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Watcher.Tick
        ' Closed forms are let go, so that the collector can finalize them.
        Answered.IntersectWith(Application.OpenForms.Cast(Of Form)())
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.Visible OrElse Answered.Contains(f) Then Continue For
            Dim name As String = f.GetType().Name
            If name = "MessageBoxForm" Then
                Answered.Add(f)
                Messages.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                f.DialogResult = MessageAnswer
            ElseIf Dialogs.ContainsKey(name) Then
                Answered.Add(f)
                ' Posted, so that this tick ends before the handler opens message boxes of its own.
                f.BeginInvoke(Dialogs(name), f)
                Dialogs.Remove(name)
            ElseIf f.Modal Then
                ' A dialog that the test did not expect is closed, and named among the messages.
                Answered.Add(f)
                Messages.Add(name)
                f.Close()
            End If
        Next
    End Sub

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        Watcher.Dispose()
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Dispose()
        Next
        Global.ReportOrganizer.My.MyProject.Forms.Main = Nothing
        IO.Directory.Delete(Folder, True)
    End Sub
End Class
