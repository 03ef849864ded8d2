Imports System.Windows.Forms
Imports Xunit

' Tip of the Day and its tips file beside the program.
Public Class TipTests
    Inherits ProgramTest

    ''' <summary>
    ''' Each row is read through its ID, NextID and TipText columns, so the tips form a chain in
    ''' which every tip names the one after it.
    ''' </summary>
    Private ReadOnly Tips As DataTable

    Public Sub New()
        Dim ds As New DataSet
        ds.ReadXml(IO.Path.Combine(IO.Path.GetDirectoryName(Application.ExecutablePath), "toftdEN.xml"))
        Tips = ds.Tables("TIPS")
    End Sub

    Private Function Tip(ByVal id As Integer) As DataRow
        ' Indexing the result with (0) throws when no row has that ID, so a NextID that points
        ' nowhere fails the test here.
        Return Tips.Select("ID=" & id)(0)
    End Function

    <Fact>
    Public Sub TheTipsChainRunsRoundEveryTip()
        Dim seen As New List(Of Integer) From {CInt(Settings.Properties("LastShownTip").DefaultValue)}
        ' The walk stops once it returns to the start or has taken one step more than there are
        ' rows, so a loop that never comes back to the start cannot run forever.
        Do
            seen.Add(CInt(Tip(seen.Last())("NextID")))
        Loop Until seen.Last() = seen.First() OrElse seen.Count > Tips.Rows.Count + 1
        ' With 3 tips a full ring gives start, a, b, start: 4 entries and 3 distinct IDs; a
        ' smaller ring closes early and fails both counts.
        Assert.Equal(Tips.Rows.Count + 1, seen.Count)
        Assert.Equal(Tips.Rows.Count, seen.Distinct().Count())
    End Sub

    <Fact>
    Public Sub NextTipFollowsTheChainAndTheChoicesAreKept()
        ' Setting the tip whose NextID is 1 as last shown makes the dialog open on tip 1.
        Dim last As Integer = Tips.Select("", "").First(Function(r) CInt(r("NextID")) = 1)("ID")
        Settings.LastShownTip = last
        Settings.ShowTipsAtStartup = True
        Dim dialog As New TipOfTheDay
        dialog.Show()

        Assert.Equal(Tip(1)("TipText"), dialog.LBTip.Text)
        Assert.NotNull(dialog.PictureBox2.Image)
        dialog.OK_Button.PerformClick()
        Assert.Equal(Tip(CInt(Tip(1)("NextID")))("TipText"), dialog.LBTip.Text)
        Assert.Null(dialog.PictureBox2.Image)
        ' OK both moves to the next tip and stores its ID as the last one shown.
        Assert.Equal(CInt(Tip(1)("NextID")), Settings.LastShownTip)

        dialog.CBShowTipsAtStartup.Checked = False
        ' The unchecked box is expected to be saved when the dialog is cancelled.
        dialog.Cancel_Button.PerformClick()
        Assert.False(Settings.ShowTipsAtStartup)
    End Sub
End Class
