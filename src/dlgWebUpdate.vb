Imports System.Xml
Imports System.Data
Imports System.Net
Imports System.IO

Public Class dlgWebUpdate
    ''' <summary>
    ''' When set to True before the form loads, the load handler runs the update check at once;
    ''' Cancel resets it to False.
    ''' </summary>
    Public CheckNow As Boolean = False
    Dim szCurrVersion As String = My.Application.Info.Version.ToString

    Private Sub dlgWebUpdate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LBCurrVersion.Text = szCurrVersion
        CBUpdateAtStartUp.Checked = My.Settings.UpdateAtStartUp
        If CheckNow = True Then
            BTCheck_Click(sender, e)
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' The startup choice is stored before closing, and the closing handler then stores it
        ' again.
        My.Settings.UpdateAtStartUp = CBUpdateAtStartUp.Checked
        CheckNow = False
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub dlgWebUpdate_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Closing by the title bar keeps the startup choice too.
        My.Settings.UpdateAtStartUp = CBUpdateAtStartUp.Checked
    End Sub

    Private Sub BTCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTCheck.Click
        Dim wClient As New WebClient
        Dim ds As New DataSet
        Dim doc As New XmlDocument
        Dim sTempFile As String, shtml As String
        Dim UpdDtTable As DataTable
        Dim MySelect As DataRow()
        Dim MyReleaseDate As DateTime
        Dim svURL As String, MyVersion As String

        ' The button stays hidden while the check runs, so it cannot be clicked again. It
        ' reappears only on the download-failure path.
        BTCheck.Visible = False
        Me.Cursor = Cursors.WaitCursor

        Try
            shtml = wClient.DownloadString("http://www.cresusweb.com/reportorg/uprodate.xml")
            doc.LoadXml(shtml)
        Catch ex As Exception
            MsgBox("Problem accessing the internet or the www.galdalormedia.com website.", MsgBoxStyle.Information, "Report Organizer")
            Me.Cursor = Cursors.Default
            BTCheck.Visible = True
            Return
        End Try
        ' GetTempFileName creates an empty file. That file is deleted and the name is given a .xml
        ' ending, and the document is saved under the new name.
        sTempFile = IO.Path.GetTempFileName
        IO.File.Delete(sTempFile)
        sTempFile = Replace(sTempFile, ".tmp", ".xml", 1)
        doc.Save(sTempFile)
        ' ReadXml infers the tables from the element names, so the feed must have UPDATES elements
        ' with Lang, ReleaseDate, Version and URL children.
        ds.ReadXml(sTempFile)

        UpdDtTable = ds.Tables("UPDATES")
        ' Only the first row whose Lang equals G_Lang is used.
        MySelect = UpdDtTable.Select("Lang='" & Main.G_Lang & "'")
        MyReleaseDate = CDate(MySelect(0).Item("ReleaseDate"))
        LBReleaseDate.Text = Format(MyReleaseDate, My.Application.Culture.DateTimeFormat.ShortDatePattern)
        MyVersion = CStr(MySelect(0).Item("Version"))
        LBWebVersion.Text = MyVersion
        svURL = CStr(MySelect(0).Item("URL"))

        ' When the versions match, the page for G_Lang is shown. Otherwise the browser opens the
        ' URL from the feed.
        If MyVersion = szCurrVersion Then
            WebBrowser1.Navigate("http://www.cresusweb.com/reportorg/uptodate" & Main.G_Lang & ".php")
        Else
            WebBrowser1.Navigate(svURL)
        End If
        ' The group box moves to a fixed spot and becomes visible only after the visit count.
        GroupBox1.Location = New Point(21, 75)

        IO.File.Delete(sTempFile)

        'Count visite of web page
        ' The versions are already shown, so a failed count is let go.
        Try
            shtml = wClient.DownloadString("http://www.cresusweb.com/reportorg/statvisithwbo.php?version=" & szCurrVersion & "&lang=" & Main.G_Lang & "&lic=D&win=" & Environment.OSVersion.VersionString & "&check=M")
        Catch ex As Exception
        End Try
        shtml = Nothing

        GroupBox1.Visible = True
        Me.Cursor = Cursors.Default
    End Sub
End Class
