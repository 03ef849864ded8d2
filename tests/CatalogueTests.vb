Imports WinControls.ListView
Imports Xunit

' The catalogue's own rules: where reports are filed, how ids are given, what deleting removes and
' how a damaged file is replaced.
Public Class CatalogueTests
    Inherits ProgramTest

    Private Function OpenCatalogue() As CXMLDb
        Dim db As New CXMLDb
        db.OpenXmlDb()
        Return db
    End Function

    ''' <summary>
    ''' Select with an empty filter and an empty sort returns every row in table order, so the
    ''' assertions below also check the order in which rows were added.
    ''' </summary>
    Private Function Rows(ByVal db As CXMLDb, ByVal table As String) As DataRow()
        Return db.XMLDataSet.Tables(table).Select("", "")
    End Function

    ''' <summary>
    ''' SALESSRV gets DB_ID 1 and the .mdb path gets DB_ID 2, shown by its file name alone. Reports
    ''' show without their extension, the repeated sales.rpt adds nothing, and REP_ID counts across
    ''' all databases, so customers is report 3 of database 1.
    ''' </summary>
    <Fact>
    Public Sub ReportsAreFiledUnderTheirDatabaseOnceWithNewIds()
        Dim db As CXMLDb = OpenCatalogue()
        Dim tree As New TreeListView
        db.MajTreeView("SALESSRV", "/r/sales.rpt", tree)
        db.MajTreeView("C:\Data\Stock.MDB", "/r/stock.rpt", tree)
        db.MajTreeView("SALESSRV", "/r/customers.rpt", tree)
        db.MajTreeView("SALESSRV", "/r/sales.rpt", tree)

        Assert.Equal({"SALESSRV", "Stock.MDB"}, tree.Nodes.Select(Function(n) n.Text))
        Assert.Equal({"sales", "customers"}, tree.Nodes.First().Nodes.Select(Function(n) n.Text))
        Assert.Equal({"/r/sales.rpt", "/r/customers.rpt"}, tree.Nodes.First().Nodes.Select(Function(n) CStr(n.Tag)))
        Assert.Equal({1.0, 2.0}, Rows(db, "DATABASES").Select(Function(r) CDbl(r("DB_ID"))))
        Assert.Equal({"1 1", "2 2", "3 1"}, Rows(db, "REPORTS").Select(Function(r) r("REP_ID") & " " & r("DB_ID")))
    End Sub

    ''' <summary>
    ''' Databases A, B and C get ids 1 to 3, and b1.rpt is filed under both B and C. After
    ''' reopening, DeleteDB(1) takes A with a1 and a2, DeleteReport(3, ...) takes C's b1 row but
    ''' leaves B's, and c1 then joins C; overall the count goes from 4 to 2.
    ''' </summary>
    <Fact>
    Public Sub DeletingADatabaseOrAReportTakesOnlyItsOwnRowsAndIsSaved()
        Dim db As CXMLDb = OpenCatalogue()
        Dim tree As New TreeListView
        db.MajTreeView("A", "/r/a1.rpt", tree)
        db.MajTreeView("B", "/r/b1.rpt", tree)
        db.MajTreeView("A", "/r/a2.rpt", tree)
        db.MajTreeView("C", "/r/b1.rpt", tree)
        db.CloseXmlDb()
        db = OpenCatalogue()
        MainForm.G_NbReports = 4

        db.DeleteDB(1)
        db.DeleteReport(3, "/r/b1.rpt")
        db.MajTreeView("C", "/r/c1.rpt", tree)
        db.CloseXmlDb()

        Assert.Equal(2, MainForm.G_NbReports)
        db = OpenCatalogue()
        Assert.Equal({"B", "C"}, Rows(db, "DATABASES").Select(Function(r) CStr(r("Description"))))
        Assert.Equal({"/r/b1.rpt 2", "/r/c1.rpt 3"}, Rows(db, "REPORTS").Select(Function(r) r("FullFileName") & " " & r("DB_ID")))
    End Sub

    ''' <summary>
    ''' A file that is not a catalogue is replaced by a fresh one with a single VERSION row, and
    ''' RetrieveEntireTree returns True as it does for any empty catalogue.
    ''' </summary>
    <Fact>
    Public Sub ADamagedCatalogueIsReplacedByAnEmptyOne()
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(CatalogueFile))
        IO.File.WriteAllText(CatalogueFile, "not a catalogue")

        Dim db As CXMLDb = OpenCatalogue()

        Assert.True(db.RetrieveEntireTree(New TreeListView))
        Assert.Single(Rows(db, "VERSION"))
        Assert.Empty(Rows(db, "REPORTS"))
    End Sub
End Class
