Imports System.Windows.Forms
Imports Xunit

' The scan dialog: what a scan lists, how checks spread, and the rules of Select.
Public Class ScanFoldersTests
    Inherits ProgramTest

    ''' <summary>
    ''' The dialog is shown modeless, so the test drives it directly, and the timer, which closes
    ''' only modal forms it was not told about, leaves it open.
    ''' </summary>
    Private Function Scan(ByVal folderPath As String) As ScanFolders
        Dim dialog As New ScanFolders
        dialog.Show()
        dialog.TextBox1.Text = folderPath
        dialog.OK_Button.PerformClick()
        Return dialog
    End Function

    ''' <summary>
    ''' Three reports in two folders give two folder nodes and a count of 3. notes.txt is ignored,
    ''' and pressing OK twice lists nothing twice. A folder's check spreads to its own files only,
    ''' unchecking a file leaves the folder checked, and scanning an empty folder clears both the
    ''' tree and the count.
    ''' </summary>
    <Fact>
    Public Sub AScanGroupsFilesByFolderOnceAndAFolderCheckChecksItsFiles()
        Report("a.rpt", "S1")
        Report("b.rpt", "S1")
        Report("sub/c.rpt", "S2")
        IO.File.WriteAllText(IO.Path.Combine(Folder, "reports", "notes.txt"), "")
        Dim dialog As ScanFolders = Scan(IO.Path.Combine(Folder, "reports"))
        dialog.OK_Button.PerformClick()

        Assert.Equal("3", dialog.Label2.Text)
        Assert.Equal(2, dialog.TreeListView1.Nodes.Count)
        Dim root = dialog.TreeListView1.Nodes.First()
        Assert.Equal({"a.rpt", "b.rpt"}, root.Nodes.Select(Function(n) n.Text).OrderBy(Function(t) t))
        Assert.Equal({"c.rpt"}, dialog.TreeListView1.Nodes.Last().Nodes.Select(Function(n) n.Text))

        root.Checked = True
        Assert.All(root.Nodes, Sub(n) Assert.True(n.Checked))
        Assert.False(dialog.TreeListView1.Nodes.Last().Nodes.First().Checked)
        root.Nodes.First().Checked = False
        Assert.True(root.Checked)

        IO.Directory.CreateDirectory(IO.Path.Combine(Folder, "empty"))
        dialog.TextBox1.Text = IO.Path.Combine(Folder, "empty")
        dialog.OK_Button.PerformClick()
        Assert.Equal("", dialog.Label2.Text)
        Assert.Empty(dialog.TreeListView1.Nodes)
    End Sub

    ''' <summary>
    ''' The demo allows 5 reports and 3 are filed, so 2 more fit; checking the folder picks 3, one
    ''' too many. Neither press files anything, and the dialog stays open.
    ''' </summary>
    <Fact>
    Public Sub SelectKeepsToTheDemoLimitAndAsksForACheckedReport()
        For i As Integer = 1 To 3
            Report("r" & i & ".rpt", "S")
        Next
        MainForm.G_NbReports = 3
        Dim dialog As ScanFolders = Scan(IO.Path.Combine(Folder, "reports"))

        dialog.BTSelect.PerformClick()
        dialog.TreeListView1.Nodes.First().Checked = True
        dialog.BTSelect.PerformClick()

        Assert.Equal("Please select at least one report to use this button.", Messages(0))
        Assert.StartsWith("You can only select 2 more reports.", Messages(1))
        Assert.Contains("Please, unselect 1 reports.", Messages(1))
        Assert.Equal(3, MainForm.G_NbReports)
        Assert.Equal(0, MainForm.TreeListView1.Nodes.Count)
        Assert.False(dialog.IsDisposed)
    End Sub

    ''' <summary>
    ''' The scanned path is in the settings when Save runs. Changing it in memory and then reloading
    ''' shows that the new dialog takes it from the saved settings.
    ''' </summary>
    <Fact>
    Public Sub TheScannedFolderIsKeptForTheNextRun()
        Report("a.rpt", "S")
        Dim scanned As String = IO.Path.Combine(Folder, "reports")
        Scan(scanned).Close()
        Settings.Save()
        Settings.ScanFoldersPath = "elsewhere"
        Settings.Reload()

        Dim dialog As New ScanFolders
        dialog.Show()

        Assert.Equal(scanned, dialog.TextBox1.Text)
    End Sub
End Class
