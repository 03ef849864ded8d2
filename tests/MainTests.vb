Imports System.Windows.Forms
Imports WinControls.ListView
Imports Xunit

' The main window: the catalogue it opens and saves, the scan it starts on an empty catalogue,
' deleting from the tree and the report previews.
Public Class MainTests
    Inherits ProgramTest

    ' Files two reports under SALESSRV and one under Stock.mdb in a saved catalogue.
    Private Sub SaveCatalogue()
        ' A separate CXMLDb is used and closed, so the file is on disk before MainForm.Show, and a
        ' non-empty catalogue means Load opens no scan dialog.
        Dim db As New CXMLDb
        db.OpenXmlDb()
        Dim tree As New TreeListView
        db.MajTreeView("SALESSRV", Report("sales.rpt", "SALESSRV"), tree)
        db.MajTreeView("C:\Data\Stock.mdb", Report("stock.rpt", "C:\Data\Stock.mdb"), tree)
        db.MajTreeView("SALESSRV", Report("customers.rpt", "SALESSRV"), tree)
        db.CloseXmlDb()
    End Sub

    ''' <summary>
    ''' Nodes are found by their shown text: a database by name (the .mdb by its file name) and a
    ''' report by name without .rpt. A missing node throws.
    ''' </summary>
    Private Function Node(ByVal database As String, Optional ByVal report As String = Nothing) As TreeListNode
        Dim db As TreeListNode = MainForm.TreeListView1.Nodes.First(Function(n) n.Text = database)
        Return If(report Is Nothing, db, db.Nodes.First(Function(n) n.Text = report))
    End Function

    <Fact>
    Public Sub AnEmptyCatalogueOpensTheScanAndTheCheckedReportsAreFiledAndSaved()
        ' The handler is registered before Show because Load opens the scan at once when there is
        ' no catalogue. Of the four files, broken.rpt has no server line and blank.rpt reads no
        ' database; both are named in one message and neither is filed, which leaves two reports.
        Report("sales.rpt", "SALESSRV")
        Report("stock.rpt", "C:\Data\Stock.mdb")
        IO.File.WriteAllText(Report("sub/broken.rpt", "x"), "no server line")
        IO.File.WriteAllText(Report("sub/blank.rpt", "x"), "blank" & vbCrLf & "NoDatabase")
        Dialogs("ScanFolders") = Sub(f)
                                     Dim scan As ScanFolders = CType(f, ScanFolders)
                                     Try
                                         scan.TextBox1.Text = IO.Path.Combine(Folder, "reports")
                                         scan.OK_Button.PerformClick()
                                         ' Checking a folder node checks its files, so every
                                         ' report found is offered to Select.
                                         For Each folderNode As TreeListNode In scan.TreeListView1.Nodes
                                             folderNode.Checked = True
                                         Next
                                         scan.BTSelect.PerformClick()
                                     Finally
                                         ' Closing in Finally ends the modal dialog even if a step
                                         ' fails, so Load does not wait forever.
                                         scan.Close()
                                     End Try
                                 End Sub

        MainForm.Show()

        Assert.True(IO.File.Exists(CatalogueFile))
        Assert.Equal({"SALESSRV", "Stock.mdb"}, MainForm.TreeListView1.Nodes.Select(Function(n) n.Text).OrderBy(Function(t) t))
        Assert.Equal(2L, MainForm.G_NbReports)
        Assert.Single(Messages)
        Assert.Contains("broken.rpt) cannot be open.", Messages(0))
        Assert.Contains("blank.rpt) cannot be open.", Messages(0))
        MainForm.Close()
        Assert.Equal(2, XDocument.Load(CatalogueFile).Descendants("REPORTS").Count())
    End Sub

    ''' <summary>
    ''' Deleting the sales report lowers the count from 3 to 2, and deleting Stock.mdb, which holds
    ''' one report, lowers it to 1. Reopening gives a new default form whose count starts at 0, so
    ''' the final 1 comes from the saved catalogue.
    ''' </summary>
    <Fact>
    Public Sub DeletingFromTheTreeIsSavedOnClose()
        SaveCatalogue()
        MainForm.Show()
        Assert.Equal(3L, MainForm.G_NbReports)

        MainForm.TreeListView1.SelectedNode = Node("SALESSRV", "sales")
        MainForm.DeleteToolStripMenuItem.PerformClick()
        MainForm.TreeListView1.SelectedNode = Node("Stock.mdb")
        MainForm.DeleteToolStripMenuItem.PerformClick()

        Assert.Equal(1L, MainForm.G_NbReports)
        Assert.Equal({"SALESSRV"}, MainForm.TreeListView1.Nodes.Select(Function(n) n.Text))
        MainForm.Close()
        MainForm.Show()
        Assert.Equal({"customers"}, Node("SALESSRV").Nodes.Select(Function(n) n.Text))
        Assert.Equal(1L, MainForm.G_NbReports)
    End Sub

    ''' <summary>
    ''' Ids follow filing order: sales is report 1 and customers is report 3, both in database 1, so
    ''' customers, never selected, has no picture yet.
    ''' </summary>
    <Fact>
    Public Sub AReportsPreviewIsTakenOnceAndKeptInTheCatalogue()
        SaveCatalogue()
        MainForm.Show()

        MainForm.TreeListView1.SelectedNode = Node("SALESSRV", "sales")
        Assert.NotNull(MainForm.PictureBox1.Image)
        Dim db_id As String = "", rep_id As String = ""
        MainForm.G_XMLDb.GetIDs(Node("SALESSRV", "sales").Tag, db_id, rep_id)
        Dim stored As String = MainForm.G_XMLDb.GetImageXML(db_id, rep_id)
        Dim picture As New Drawing.Bitmap(New IO.MemoryStream(Convert.FromBase64String(stored)))
        Assert.Equal(MainForm.CrystalReportViewer1.Size, picture.Size)
        Assert.Equal("", MainForm.G_XMLDb.GetImageXML("1", "3"))

        ' With sales.rpt deleted, the picture can come only from the catalogue saved on close.
        IO.File.Delete(IO.Path.Combine(Folder, "reports", "sales.rpt"))
        MainForm.TreeListView1.SelectedNode = Node("SALESSRV")
        Assert.Null(MainForm.PictureBox1.Image)
        MainForm.Close()
        MainForm.Show()
        MainForm.TreeListView1.SelectedNode = Node("SALESSRV", "sales")
        Assert.NotNull(MainForm.PictureBox1.Image)
        Assert.Equal(stored, MainForm.G_XMLDb.GetImageXML(db_id, rep_id))

        ' A report listed under a second database gets a preview of its own there.
        MainForm.G_XMLDb.MajTreeView("OTHERSRV", Node("SALESSRV", "customers").Tag, MainForm.TreeListView1)
        MainForm.TreeListView1.SelectedNode = Node("OTHERSRV", "customers")
        Assert.Empty(Messages)
        ' Node("OTHERSRV").Tag holds its DB_ID, so the filter finds the row filed under it, whose
        ' Image was just stored.
        Assert.IsType(Of String)(MainForm.G_XMLDb.XMLDataSet.Tables("REPORTS").Select("DB_ID=" & Node("OTHERSRV").Tag)(0)("Image"))
    End Sub
End Class
