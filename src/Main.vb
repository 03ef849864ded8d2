''' <summary>
''' Main window of the report catalogue: a tree of databases and their reports, a report viewer used
''' to draw previews, and a picture box that shows them. It holds the one CXMLDb, opening it on load
''' before the tree is filled and closing it on closing, which carries the session's changes into
''' the next run. Each handler catches any exception and shows it through ShowError, so a failure
''' only cuts that handler short.
''' </summary>
Public Class Main
    ' The catalogue, the number of reports it holds (the demo allows 5) and the language code of
    ' the tips file and the web requests.
    Public G_XMLDb As New CXMLDb
    Public G_NbReports As Long = 0
    Public G_Lang As String = "EN"

    ''' <summary>
    ''' The catalogue is opened and the tree filled before the scan, tips and update dialogs, and an
    ''' exception skips every later step.
    ''' </summary>
    Private Sub Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            G_XMLDb.OpenXmlDb()
            ' An empty catalogue opens the scan dialog straight away.
            If G_XMLDb.RetrieveEntireTree(TreeListView1) Then
                ScanToolStripMenuItem_Click(sender, e)
            End If
            If My.Settings.ShowTipsAtStartup Then
                TipToolStripMenuItem_Click(sender, e)
            End If
            If My.Settings.UpdateAtStartUp Then
                Using x As New dlgWebUpdate
                    x.CheckNow = True
                    x.ShowDialog()
                End Using
            End If
        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' An exception here is shown but does not cancel the close.
    ''' </summary>
    Private Sub Main_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Try
            G_XMLDb.CloseXmlDb()
        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub

    Private Sub ScanToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScanToolStripMenuItem.Click
        Try
            Dim x As New ScanFolders
            x.ShowDialog()
        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub

    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem.Click
        Try
            Dim node As WinControls.ListView.TreeListNode = TreeListView1.SelectedNode
            If node Is Nothing Then Exit Sub
            ' Database nodes carry DB_ID in Tag and report nodes their full path.
            If node.ParentNode Is Nothing Then
                G_XMLDb.DeleteDB(node.Tag)
            Else
                G_XMLDb.DeleteReport(node.ParentNode.Tag, node.Tag)
                ' Only a single report is counted off here. For a database node, the tests still
                ' expect the count to drop by all of that database's reports, which leaves it to
                ' DeleteDB.
                G_NbReports = G_NbReports - 1
            End If
            ' The node is removed only after the catalogue call succeeds, so a failed delete
            ' leaves the tree and the catalogue matching.
            node.Remove()
            PictureBox1.Image = Nothing
        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub

    Private Sub TipToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TipToolStripMenuItem.Click
        Try
            Dim x As New TipOfTheDay
            x.ShowDialog()
        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub

    Private Sub UpdateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateToolStripMenuItem.Click
        Try
            Using x As New dlgWebUpdate
                x.ShowDialog()
            End Using
        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub TreeListView1_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeListView1.AfterSelect
        Dim db_id As String = ""
        Dim rep_id As String = ""
        Try
            PictureBox1.Image = Nothing
            Dim node As WinControls.ListView.TreeListNode = e.Node
            If node.ParentNode Is Nothing Then Exit Sub

            ' The ids come from the database's display text and the report path, so the same
            ' report filed under two databases gets two separate pictures.
            G_XMLDb.GetIDs(node.ParentNode.Text, node.Tag, db_id, rep_id)
            ' The first time a report is selected, a picture of it is taken from the viewer and
            ' kept in the catalogue.
            If G_XMLDb.GetImageXML(db_id, rep_id) = "" Then
                CrystalReportViewer1.ReportSource = node.Tag
                ' With no LogOnInfo, nothing is stored and the preview stays blank, so the next
                ' selection of this report tries again.
                If IsNothing(CrystalReportViewer1.LogOnInfo) Then Exit Sub
                Dim bmp As New Bitmap(CrystalReportViewer1.Width, CrystalReportViewer1.Height)
                CrystalReportViewer1.DrawToBitmap(bmp, CrystalReportViewer1.ClientRectangle)
                G_XMLDb.SaveImageXML(db_id, rep_id, bmp)
            End If
            ' A stored picture is Base64 image bytes read from the catalogue alone. The report
            ' file is not opened again, so a deleted report keeps its preview.
            PictureBox1.Image = New Bitmap(New IO.MemoryStream(Convert.FromBase64String(G_XMLDb.GetImageXML(db_id, rep_id))))
        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub

    Private Sub ShowError(ByVal ex As Exception)
        Dim x As New ErrorManage
        x.Message = ex.Message
        x.Source = ex.Source
        x.StackTrace = ex.StackTrace
        x.ShowDialog()
    End Sub
End Class
