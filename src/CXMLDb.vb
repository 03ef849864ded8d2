''' <summary>
''' Keeps a tree of databases and their reports in a DataSet that is saved, with its schema, as an
''' XML file in the user's application-data folder. OpenXmlDb must run first: it loads the schema
''' and data, and builds a fresh three-table file when the schema can't be read. CloseXmlDb writes
''' the whole set back, so every edit made in between lives only in memory until then.
''' RetrieveEntireTree and MajTreeView mirror the DATABASES and REPORTS tables into a TreeListView,
''' where database nodes carry DB_ID in Tag and report nodes carry the report's full path. The
''' delete and lookup methods find rows by DB_ID and path, and report images are stored as Base64
''' PNG text in the Image column, while PNG files named DB_ID_REP_ID are removed on delete.
''' </summary>
Public Class CXMLDb
    ''' <summary>
    ''' Shared by every method; NewXmlDb replaces it, and OpenXmlDb clears it with Reset before
    ''' loading.
    ''' </summary>
    Public XMLDataSet As New DataSet
    ''' <summary>
    ''' Same folder that OpenXmlDb creates when absent and where the per-report PNG files are looked
    ''' for.
    ''' </summary>
    Public XMLfile As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\ReportOrganizer", "TreeView.xml")

    ''' <summary>
    ''' Builds the empty VERSION, DATABASES and REPORTS tables; REPORTS points to its database only
    ''' through the DB_ID value, since no DataRelation is declared.
    ''' </summary>
    Public Sub NewXmlDb()
        Dim NewDb As New DataSet


        Dim DT_Version As New DataTable("VERSION")
        DT_Version.Columns.Add(New DataColumn("VersionApp", GetType(String)))
        DT_Version.AcceptChanges()
        NewDb.Tables.Add(DT_Version)


        Dim DT_Databases As New DataTable("DATABASES")
        DT_Databases.Columns.Add(New DataColumn("DB_ID", GetType(Double)))
        DT_Databases.Columns.Add(New DataColumn("Description", GetType(String)))
        ' The key is the pair DB_ID plus Description, while MajTreeView finds databases by
        ' Description alone.
        DT_Databases.PrimaryKey = New DataColumn() {DT_Databases.Columns(0), DT_Databases.Columns(1)}
        DT_Databases.AcceptChanges()
        NewDb.Tables.Add(DT_Databases)


        Dim DT_Reports As New DataTable("REPORTS")
        DT_Reports.Columns.Add(New DataColumn("REP_ID", GetType(Double)))
        DT_Reports.Columns.Add(New DataColumn("DB_ID", GetType(Double)))
        DT_Reports.Columns.Add(New DataColumn("ReportName", GetType(String)))
        DT_Reports.Columns.Add(New DataColumn("FullFileName", GetType(String)))
        DT_Reports.Columns.Add(New DataColumn("Image", GetType(String)))
        ' REP_ID alone is the key over all databases, which is why new ids are taken from the
        ' maximum of the whole table.
        DT_Reports.PrimaryKey = New DataColumn() {DT_Reports.Columns(0)}
        DT_Reports.AcceptChanges()
        NewDb.Tables.Add(DT_Reports)


        ' WriteSchema embeds the schema, so a later ReadXmlSchema restores the Double id columns
        ' and the keys.
        NewDb.WriteXml(XMLfile, XmlWriteMode.WriteSchema)
        ' OpenXmlDb's following ReadXml then loads into this new set.
        XMLDataSet = NewDb
    End Sub

    Public Sub OpenXmlDb()
        Dim bErreur As Boolean = False
        ' Reset drops tables and schema so reading again does not merge with earlier content.
        XMLDataSet.Reset()

        If IO.Directory.Exists(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\ReportOrganizer") = False Then
            IO.Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\ReportOrganizer")
        End If

        ' Any failure to read the schema, such as a missing file, leads to a new empty file;
        ' bErreur marks that a version row must be added.
        On Error Resume Next
        XMLDataSet.ReadXmlSchema(XMLfile)
        If Err.Number <> 0 Then
            NewXmlDb()
            bErreur = True
        End If
        On Error GoTo 0

        ' Runs on both paths: after NewXmlDb the file holds only the schema, so no rows load.
        ' Errors here are no longer suppressed.
        XMLDataSet.ReadXml(XMLfile)

        ' The version row is added only for a fresh file and is saved at the next CloseXmlDb.
        If bErreur Then
            With XMLDataSet.Tables("VERSION")
                Dim dr As DataRow = .NewRow()
                dr("VersionApp") = My.Application.Info.Version.ToString()
                .Rows.Add(dr)
            End With
        End If

    End Sub

    Public Sub CloseXmlDb()
        XMLDataSet.WriteXml(XMLfile, XmlWriteMode.WriteSchema)
    End Sub

    ''' <summary>
    ''' Appends one top node per DATABASES row, with its reports as children, and returns True only
    ''' when DATABASES has no rows. Main.G_NbReports is only added to here, once per report node.
    ''' </summary>
    Public Function RetrieveEntireTree(ByVal TreeListView As WinControls.ListView.TreeListView) As Boolean
        Dim acreer As Boolean = True
        Dim n As New WinControls.ListView.TreeListNode
        Dim dt As DataTable = XMLDataSet.Tables("DATABASES")
        Dim dr() As DataRow = dt.Select()
        Dim N1 As WinControls.ListView.TreeListNode
        Dim xdr() As DataRow

        For i As Integer = 0 To dr.GetUpperBound(0)
            acreer = False
            N1 = New WinControls.ListView.TreeListNode
            N1.Text = CStr(dr(i).Item("Description"))
            N1.Font = New Font("Verdana", 8, FontStyle.Regular)
            N1.Tag = dr(i).Item("DB_ID")
            TreeListView.Nodes.Add(N1)

            dt = XMLDataSet.Tables("REPORTS")
            ' Reports are ordered by full path, not by displayed name; a DB_ID of 3 gives the
            ' filter "DB_ID=3".
            xdr = dt.Select("DB_ID=" & dr(i).Item("DB_ID"), "FullFileName")
            For j As Integer = 0 To xdr.GetUpperBound(0)
                n = N1.Nodes.Add(xdr(j)("ReportName"))
                ' Image index 2 is used for every report node, here and in MajTreeView.
                n.ImageIndex = 2
                n.SelectedImageIndex = 2
                n.Tag = xdr(j).Item("FullFileName")
                n.Font = New Font("Verdana", 8, FontStyle.Regular)
                Main.G_NbReports = Main.G_NbReports + 1
            Next
        Next
        Return acreer
    End Function

    ''' <summary>
    ''' Adds the report at CheminCompletReport under database NomBDD, in both the tables and the
    ''' tree. An unknown database gets a new row, a node and its first report; a known database with
    ''' a new path gets a report row and a node under the matching node; a known pair changes
    ''' nothing.
    ''' </summary>
    Public Sub MajTreeView(ByVal NomBDD As String, ByVal CheminCompletReport As String, ByVal TreeListView As WinControls.ListView.TreeListView)
        Dim DB_ID As Long = -1
        Dim NomBase As String
        Dim rep As DataRow = Nothing
        Dim NewDB_ID As Long = -1
        Dim Newrep As DataRow

        Dim n As New WinControls.ListView.TreeListNode
        Dim n1 As WinControls.ListView.TreeListNode
        Dim dt As DataTable
        Dim dr() As DataRow

        NomBase = NomBDD
        ' An .mdb path is cut to its file name, e.g. "C:\data\sales.MDB" gives "sales.MDB"; LCase
        ' makes the extension test case-insensitive, and other names are kept whole.
        If NomBase.Length > 4 Then
            If LCase(NomBase.Substring(NomBase.Length - 4)) = ".mdb" Then
                NomBase = IO.Path.GetFileName(NomBase)
            End If
        End If

        dt = XMLDataSet.Tables("DATABASES")
        ' Quotes are doubled for the filter expression, so O'Brien becomes O''Brien.
        dr = dt.Select("Description='" & Replace(NomBase, "'", "''") & "'")
        If dr.Length = 0 Then
            ' Compute gives DBNull on an empty table, so the first database gets 1; otherwise ids
            ' 1, 2 and 5 give 6.
            Dim objDB_Id = dt.Compute("max(DB_ID) + 1", "")
            rep = dt.NewRow()
            rep("DB_ID") = IIf(IsDBNull(objDB_Id), 1, objDB_Id)
            ' The first report row below goes under this new DB_ID.
            NewDB_ID = rep("DB_ID")
            ' Applies the same trimming to the parameter, so the stored Description equals the
            ' name looked up above.
            If NomBDD.Length > 4 Then
                If LCase(NomBDD.Substring(NomBDD.Length - 4)) = ".mdb" Then
                    NomBDD = IO.Path.GetFileName(NomBDD)
                End If
            End If
            rep("Description") = NomBDD
            dt.Rows.Add(rep)
            n1 = New WinControls.ListView.TreeListNode
            n1.Text = CStr(rep("Description"))

            n1.Font = New Font("Verdana", 8, FontStyle.Regular)
            n1.Tag = rep("DB_ID")
            TreeListView.Nodes.Add(n1)

            rep = Nothing
            dt = Nothing


            dt = XMLDataSet.Tables("REPORTS")
            ' Same rule as for DB_ID, taken over all reports in the table.
            Dim objRep_Id = dt.Compute("max(REP_ID) + 1", "")
            Newrep = dt.NewRow()
            Newrep("REP_ID") = IIf(IsDBNull(objRep_Id), 1, objRep_Id)
            Newrep("DB_ID") = NewDB_ID
            Newrep("FullFileName") = CheminCompletReport
            Newrep("ReportName") = IO.Path.GetFileNameWithoutExtension(CheminCompletReport)
            dt.Rows.Add(Newrep)
            n = n1.Nodes.Add(Newrep("ReportName"))
            n.ImageIndex = 2
            n.SelectedImageIndex = 2

            n.Tag = Newrep("FullFileName")
            n.Font = New Font("Verdana", 8, FontStyle.Regular)
        Else
            DB_ID = dr(0).Item("DB_ID")
            dt = XMLDataSet.Tables("REPORTS")
            dr = Nothing
            ' The duplicate check is per database, so one path can be listed under several
            ' databases.
            dr = dt.Select("DB_ID=" & DB_ID.ToString & " and fullfilename='" & Replace(CheminCompletReport, "'", "''") & "'")
            If dr.Length = 0 Then
                'le rapport n'existe pas, on l'insere dans la BDD
                Newrep = Nothing
                dt = Nothing
                dt = XMLDataSet.Tables("REPORTS")
                Dim objRep_Id = dt.Compute("max(REP_ID) + 1", "")
                Newrep = dt.NewRow()
                Newrep("REP_ID") = IIf(IsDBNull(objRep_Id), 1, objRep_Id)
                Newrep("DB_ID") = DB_ID
                Newrep("FullFileName") = CheminCompletReport
                Newrep("ReportName") = IO.Path.GetFileNameWithoutExtension(CheminCompletReport)
                dt.Rows.Add(Newrep)

                n1 = New WinControls.ListView.TreeListNode

                ' Finds the database node whose Tag holds this DB_ID; if none matches, the row is
                ' still added but no node is shown.
                For Each n1 In TreeListView.Nodes
                    If n1.Tag = DB_ID Then

                        n = n1.Nodes.Add(Newrep("ReportName"))
                        n.ImageIndex = 2
                        n.SelectedImageIndex = 2

                        n.Tag = Newrep("FullFileName")
                        n.Font = New Font("Verdana", 8, FontStyle.Regular)
                        ' Only this branch selects the new node and expands its database.
                        n.Selected = True
                        n1.ExpandAll()
                        Exit For
                    End If
                Next
            End If

        End If


        dt = Nothing
        dr = Nothing
    End Sub

    ''' <summary>
    ''' Deletes every report row of the database and its PNG file, then the database row; Delete
    ''' only marks rows until CloseXmlDb writes, and tree nodes are left to the caller.
    ''' </summary>
    Public Sub DeleteDB(ByVal DB_ID As Long)
        Dim rep As DataRow()
        Dim dt As DataTable
        Dim REP_ID As String = ""
        Dim DB_ID1 As String = ""


        dt = XMLDataSet.Tables("REPORTS")
        rep = dt.Select("DB_ID=" & DB_ID.ToString)

        Dim filename As String
        For i As Integer = 0 To rep.GetUpperBound(0)
            REP_ID = rep(i).Item("REP_ID")
            DB_ID1 = rep(i).Item("DB_ID")
            ' DB_ID 3 and REP_ID 12 give "3_12.png" in the application folder, the same naming as
            ' in DeleteReport.
            filename = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\ReportOrganizer", DB_ID1 & "_" & REP_ID & ".png")
            If IO.File.Exists(filename) Then IO.File.Delete(filename)
            rep(i).Delete()
            ' Lowers the count once per deleted report, matching the increments in
            ' RetrieveEntireTree.
            Main.G_NbReports = Main.G_NbReports - 1
        Next

        dt = Nothing
        rep = Nothing
        dt = XMLDataSet.Tables("DATABASES")
        ' Expects the database row to exist, since rep(0) is used without a check.
        rep = dt.Select("DB_ID=" & DB_ID.ToString)
        rep(0).Delete()
    End Sub

    Public Sub DeleteReport(ByVal DB_ID As Long, ByVal FullName As String)
        Dim REP_ID As String = ""
        Dim filename As String
        Dim rep As DataRow()
        Dim dt As DataTable

        dt = XMLDataSet.Tables("REPORTS")
        rep = dt.Select("DB_ID=" & DB_ID.ToString & " and FullFileName='" & Replace(FullName, "'", "''") & "'")
        ' FullName must be in REPORTS under this database, or rep(0) throws.
        REP_ID = rep(0)("REP_ID")
        DB_ID = rep(0)("DB_ID")
        rep(0).Delete()

        ' The file name is built from the row's own ids in the same DB_ID_REP_ID form as DeleteDB.
        filename = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\ReportOrganizer", DB_ID & "_" & REP_ID & ".png")
        If IO.File.Exists(filename) Then IO.File.Delete(filename)

    End Sub

    ''' <summary>
    ''' Returns the ids as strings through the ByRef parameters; DBName must exist in DATABASES or
    ''' rep(0) throws.
    ''' </summary>
    Public Sub GetIDs(ByVal DBName As String, ByVal FullName As String, ByRef db_id As String, ByRef rep_id As String)
        Dim rep As DataRow()
        Dim dt As DataTable

        dt = XMLDataSet.Tables("DATABASES")
        rep = dt.Select("Description='" & Replace(DBName, "'", "''") & "'")
        db_id = rep(0)("DB_ID")
        dt = Nothing
        rep = Nothing

        dt = XMLDataSet.Tables("REPORTS")
        ' The report is matched by path within this database, since several databases can list
        ' the same path.
        rep = dt.Select("DB_ID=" & db_id & " and FullFileName='" & Replace(FullName, "'", "''") & "'")
        rep_id = rep(0)("REP_ID")

        dt = Nothing
        rep = Nothing


    End Sub
    ''' <summary>
    ''' Matches by path alone over all databases and takes the first row, so a path listed under two
    ''' databases yields whichever Select returns first.
    ''' </summary>
    Public Sub GetIDs(ByVal FullName As String, ByRef db_id As String, ByRef rep_id As String)
        Dim rep As DataRow()
        Dim dt As DataTable

        dt = XMLDataSet.Tables("REPORTS")
        rep = dt.Select("FullFileName='" & Replace(FullName, "'", "''") & "'")
        rep_id = rep(0)("REP_ID")
        db_id = rep(0)("DB_ID")
        dt = Nothing
        rep = Nothing
    End Sub
    ''' <summary>
    ''' Returns the Base64 text stored by SaveImageXML, or an empty string when none was saved; the
    ''' ids go into the filter unquoted, so they must be numeric text such as GetIDs returns.
    ''' </summary>
    Public Function GetImageXML(ByVal Id_BDD As String, ByVal Id_Rep As String) As String

        Dim rep As DataRow()
        Dim dt As DataTable
        dt = XMLDataSet.Tables("REPORTS")
        rep = dt.Select("DB_ID=" & Id_BDD & " and REP_id = " & Id_Rep)

        If IsDBNull(rep(0).Item("Image")) Then
            Return ""
        Else
            Return rep(0).Item("Image")
        End If

    End Function
    ''' <summary>
    ''' Stores the image as Base64 PNG text in the report row; it reaches the file only at
    ''' CloseXmlDb.
    ''' </summary>
    Public Sub SaveImageXML(ByVal Id_BDD As String, ByVal Id_Rep As String, ByVal Image As System.Drawing.Image)
        Dim rep As DataRow()
        Dim dt As DataTable
        dt = XMLDataSet.Tables("REPORTS")
        rep = dt.Select("DB_ID=" & Id_BDD & " and REP_id = " & Id_Rep)
        rep(0).Item("Image") = ImageToBase64String(Image, System.Drawing.Imaging.ImageFormat.Png)

    End Sub

    ''' <summary>
    ''' Encodes the image into a memory stream in the given format, copies the bytes with ToArray,
    ''' then returns them as Base64.
    ''' </summary>
    Private Function ImageToBase64String(ByVal image As System.Drawing.Image, ByVal format As System.Drawing.Imaging.ImageFormat) As String
        Dim s As String
        Dim ms1 As New System.IO.MemoryStream
        image.Save(ms1, format)
        s = Convert.ToBase64String(ms1.ToArray)
        ms1.Close()
        Return s
    End Function

End Class
