Public Class ScanFolders
    Dim nbfilesfound As Long = 0
    Dim bScanning As Boolean = False
    Dim bCancelling As Boolean = False

    ' Define font variables:

    Dim myFontRegular As New System.Drawing.Font("Microsoft Sans Serif", 8.25, System.Drawing.FontStyle.Regular, _
        System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Dim myFontBold As New System.Drawing.Font("Microsoft Sans Serif", 8.25, System.Drawing.FontStyle.Bold, _
        System.Drawing.GraphicsUnit.Point, CType(0, Byte))

    Private Sub BTPickFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles BTPickFolder.Click
        'Allow the user to pick a folder to hold the data.
        'Set the file's path in the text box.
        Try
            If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then
                TextBox1.Text = FolderBrowserDialog1.SelectedPath()

                ' Results from an earlier folder are dropped when a new folder is picked.
                TreeListView1.Nodes.Clear()

                Label2.Text = ""
                Label3.Text = ""
                ' The path is saved so the Load handler can restore it next time.
                My.Settings.ScanFoldersPath = TextBox1.Text

                ' Enable the start scan button:

                OK_Button.Enabled = True

            End If

            'Change the button's font back.
            BTPickFolder.Font = myFontRegular
            ' The bold font marks the button for the next step.
            OK_Button.Font = myFontBold
            bCancelling = False
        Catch ex As Exception
            Dim x As New ErrorManage
            x.Message = ex.Message
            x.Source = ex.Source
            x.StackTrace = ex.StackTrace
            x.ShowDialog()
        End Try
    End Sub


    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles OK_Button.Click

        ' Both buttons stay disabled during the scan because DoEvents could otherwise run their
        ' handlers again mid-scan.
        BTSelect.Enabled = False

        ' Clear the previous results:

        nbfilesfound = 0
        Label2.Text = ""
        TreeListView1.Nodes.Clear()
        OK_Button.Enabled = False

        ' Search the selected folder:

        Me.Cursor = Cursors.WaitCursor
        bScanning = True
        My.Settings.ScanFoldersPath = TextBox1.Text
        SearchFolder(TextBox1.Text)
        bScanning = False
        Me.Cursor = Cursors.Default
        OK_Button.Enabled = True

        ' Re-set the font for buttons:

        OK_Button.Font = myFontRegular
        BTSelect.Font = myFontBold
        BTSelect.Enabled = True

    End Sub

    Private Sub BTSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles BTSelect.Click

        ' This button is used to select all the checked reports from the treeview and then add them to the report's list.

        Dim NodeP As WinControls.ListView.TreeListNode
        Dim NodeC As WinControls.ListView.TreeListNode
        Dim bProblems As Boolean = False
        Dim szError As String = ""

        Dim nbProblems As Long = 0
        Dim NbAdded As Long = 0
        Dim NbSelected As Integer = 0    ' this the number of reports selected by the user.

        ' Checked files are counted before any are added, so the demo limit is tested against the
        ' whole selection at once.
        For Each NodeP In TreeListView1.Nodes
            'check for all the children's nodes:
            For Each NodeC In NodeP.Nodes
                If NodeC.Checked Then
                    NbSelected += 1
                End If
            Next NodeC
        Next NodeP

        ' Test if the demo's limit is exceeded before going any further.

        If NbSelected + Main.G_NbReports > 5 Then

            ' Example: with 3 reports already in the catalogue and 4 checked, this says 2 more are
            ' allowed and asks to unselect 2.
            MsgBox("You can only select " & (5 - Main.G_NbReports).ToString & " more reports." & vbNewLine & vbNewLine & _
            "The total of reports possible in the Demo version is 5." & vbNewLine & vbNewLine & _
            "Please, unselect " & (NbSelected - (5 - Main.G_NbReports)).ToString & " reports.", MsgBoxStyle.Critical, "Demo version limitation")

            Exit Sub
        End If

        BTSelect.Enabled = False

        Me.Cursor = Cursors.WaitCursor

        For Each NodeP In TreeListView1.Nodes
            'check for all the children's nodes:
            For Each NodeC In NodeP.Nodes
                If NodeC.Checked Then

                    ' The path is rebuilt from the folder node's text, which AddFolderFile sets to
                    ' the full folder path, and the file node's text, which is the bare file name.
                    If Not AddReportToList(NodeP.Text & "\" & NodeC.Text, szError) Then
                        bProblems = True
                        nbProblems += 1
                    Else
                        NbAdded += 1
                        ' Only reports that open count toward the limit. Failed files leave
                        ' G_NbReports unchanged.
                        Main.G_NbReports += 1

                    End If
                End If
            Next NodeC
        Next NodeP

        Me.Cursor = Cursors.Default


        If bProblems Then
            ' szError holds one line per failed report, so it is shown only while the list is
            ' short.
            If nbProblems < 10 Then
                MsgBox("Some files are not Crystal Report files:" & vbNewLine & vbNewLine & _
                szError & vbNewLine & _
                 "These files were not added to the list.", MsgBoxStyle.Exclamation)
            Else
                MsgBox(nbProblems.ToString & " files that you selected are not Crystal Report files." & vbNewLine & vbNewLine & _
                      "These files were not added to the list.", MsgBoxStyle.Exclamation)
            End If

        End If

        BTSelect.Enabled = True

        ' The dialog closes with OK whenever at least one checked file was tried, even if none
        ' were added.
        If NbAdded = 0 And nbProblems = 0 Then
            MsgBox("Please select at least one report to use this button.", MsgBoxStyle.Exclamation)
        Else
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles Cancel_Button.Click

        ' Before exiting this Form, stop the searching process if it's active.

        ' Stop the process but not close the Form UNLESS the Search process has been stopped.

        If bScanning Then
            ' SearchFolder reads this flag to stop the recursion.
            bCancelling = True
        End If

        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub SearchFolder(ByVal szSearchFldr As String)

        Dim bDone As Boolean = False
        Dim sFS As Object
        Dim sBaseFld As Object
        Dim sFld As Object

        ' Errors raised while reading directories do not leave this method. Execution continues at
        ' the next statement.
        On Error Resume Next

        sFS = New System.IO.DirectoryInfo(szSearchFldr)


        ' The scan runs on the UI thread, so these DoEvents calls are what let a Cancel click run
        ' and set bCancelling during the scan.
        Application.DoEvents()

        ' Cancel is seen only when a folder is entered. The files of the folder being listed are
        ' still added, and each recursion level then returns at its next check.
        If bCancelling Then Exit Sub

        'Search the folder.

        SearchRPTFiles(szSearchFldr, "")

        For Each sFld In sFS.GetDirectories()
            bDone = False
            If Not bDone Then
                'Search this subfolder's subfolder.
                SearchFolder(szSearchFldr & "\" & sFld.Name)
                Application.DoEvents()
            End If
        Next

        On Error GoTo 0

    End Sub


    Private Sub SearchRPTFiles(ByVal szSearchFldr As String, ByVal oFolder As String)

        Dim sFI As String
        Dim szFileF As String = ""
        Dim szSearchType As String = "*.rpt"
        Dim szOfsf As String = ""
        Dim aryf() As String

        Try

            ' If we are searching without a scope then adjust the "ofsf" field to
            ' handle the message built later on.

            If oFolder <> "" Then
                szOfsf = "\" & oFolder
            Else
                szOfsf = ""
            End If

            ' oFolder is empty here, so the pattern shown is, for example, C:\Reports\*.rpt.
            Label3.Text = szSearchFldr & szOfsf & "\" & szSearchType

            ' Get an array of all files in this directory based on the type 
            ' of file we are searching for.

            aryf = System.IO.Directory.GetFiles(szSearchFldr & szOfsf, szSearchType)

            For Each sFI In aryf

                'Add this file to the tree view.

                'Get the name of the file from its full path.

                szFileF = System.IO.Path.GetFileName(sFI)

                AddFolderFile(szSearchFldr & szOfsf, szFileF)

                'Increment the files found to report back to the user.

                nbfilesfound = nbfilesfound + 1
                Label2.Text = nbfilesfound.ToString
                Label3.Text = szSearchFldr & szOfsf & "\" & szFileF

                Application.DoEvents()

            Next

            ' This is set after every folder, so the next folder overwrites it, and only the last
            ' one leaves it on screen.
            Label3.Text = "Scan complete!"

        Catch ex As Exception
            Dim x As New ErrorManage
            x.Message = ex.Message
            x.Source = ex.Source
            x.StackTrace = ex.StackTrace
            x.ShowDialog()
        End Try
    End Sub


    Private Sub AddFolderFile(ByVal szFolder As String, ByVal szFile As String)

        Try
            Dim item As WinControls.ListView.TreeListNode, item2 As WinControls.ListView.TreeListNode
            Dim bFound As Boolean = False
            item = New WinControls.ListView.TreeListNode

            'Check the folder name:

            item2 = New WinControls.ListView.TreeListNode
            bFound = False


            'IMPORTANT: do not refer to nodes in the treeview as TreeView1.Nodes(something)
            'Always search the node collection of the treeview.

            If Me.TreeListView1.Nodes.Count = 0 Then
                ' The tree has two levels: folder nodes with the full path as their text, and file
                ' nodes beneath them. Files are grouped by exact text match on the folder path.
                item.Text = szFolder
                TreeListView1.Nodes.Add(item)
                item2 = item.Nodes.Add(szFile, -1, -1)
                ' Index 2 is the "report.png" image in ImageList1.
                item2.ImageIndex = 2
            Else

                'Check to see if we can find this node key(folder name).

                bFound = False
                For Each folderNode As WinControls.ListView.TreeListNode In TreeListView1.Nodes
                    If folderNode.Text = szFolder Then
                        bFound = True
                        item2 = folderNode.Nodes.Add(szFile, -1, -1)
                        item2.ImageIndex = 2
                        Exit For
                    End If
                Next

                'Explain the boolean variable:
                '
                'BFOUND contains the boolean variable that is set to True or False
                'depending if a matching node was found.
                '
                If bFound = False Then

                    'Didn't find anything, so add the node.

                    item.Text = szFolder
                    TreeListView1.Nodes.Add(item)

                    item2 = item.Nodes.Add(szFile, -1, -1)
                    item2.ImageIndex = 2

                End If

            End If

        Catch ex As Exception
            Dim x As New ErrorManage
            x.Message = ex.Message
            x.Source = ex.Source
            x.StackTrace = ex.StackTrace
            x.ShowDialog()
        End Try
    End Sub

    Private Sub TreeListView1_AfterCheckStateChanged(ByVal sender As System.Object, ByVal e As WinControls.ListView.EventArgClasses.ContainerListViewEventArgs) _
    Handles TreeListView1.AfterCheckStateChanged

        ' Add all children's nodes to this parent selection:

        Dim NodeC As WinControls.ListView.TreeListNode
        Dim NodeP As WinControls.ListView.TreeListNode

        NodeP = e.Item

        ' Only folder nodes pass their check state down. Checking a single file leaves its folder
        ' unchanged.
        If IsNothing(NodeP.ParentNode) Then
            For Each NodeC In NodeP.Nodes
                NodeC.Checked = NodeP.Checked
            Next NodeC
        End If


    End Sub

    Private Function AddReportToList(ByVal szFileName As String, ByRef szErr As String) As Boolean
        ' This function adds a report to the list of reports.
        ' szErr contains the message of problems if they occur.
        ' If True, no errors reported - if False, some errors reported
        ' szErr will have the line with the errors.
        CrystalReportViewer1.ReportSource = szFileName
        Application.DoEvents()
        ' A file the viewer could not load as a report has no LogOnInfo, and a report that reads no
        ' database has no connection to file it under, so either is reported as unopenable.
        If IsNothing(CrystalReportViewer1.LogOnInfo) OrElse CrystalReportViewer1.LogOnInfo.Count = 0 Then

            ' Add the file to the error message:

            szErr &= "This report (" & szFileName & ") cannot be open. " & CrystalReportViewer1.Tag & vbNewLine
            CrystalReportViewer1.Tag = ""
            Return False

        Else

            ' No errors:

            Dim myViewer As New CrystalDecisions.Windows.Forms.CrystalReportViewer

            myViewer.ReportSource = szFileName
            ' Only the server name of the first connection is passed on.
            Main.G_XMLDb.MajTreeView(myViewer.LogOnInfo.Item(0).ConnectionInfo.ServerName, szFileName, Main.TreeListView1)
            myViewer.Dispose()
            myViewer = Nothing
            Return True
        End If


    End Function

    Private Sub CrystalReportViewer1_Error(ByVal source As Object, ByVal e As CrystalDecisions.Windows.Forms.ExceptionEventArgs) Handles CrystalReportViewer1.Error
        ' Error return contains this error exception:
        e.Handled = True
        ' Setting Handled keeps the viewer from showing its own error.
        CrystalReportViewer1.Tag = e.Exception.Message
    End Sub

    Private Sub ScanFolders_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Set up the starting folder path:
        TextBox1.Text = My.Settings.ScanFoldersPath
    End Sub
End Class
