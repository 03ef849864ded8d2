' Shows a tip-of-the-day dialog whose tips come from a per-language XML file next to the
' executable, in a TIPS table whose rows carry ID, NextID, TipText and an optional base64 image.
' Load restores the startup checkbox and calls DisplayNextTip with the saved LastShownTip. The OK
' button calls it again with the NextID field, so each click walks the chain of NextID links. Each
' display saves the shown ID to settings.
Imports CrystalDecisions.Shared
Imports System.IO

Public Class TipOfTheDay
    ''' <summary>
    ''' ID of the tip on screen, set by DisplayNextTip and passed back to it by the OK button.
    ''' </summary>
    Private NextID As Integer
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        DisplayNextTip(NextID)

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' The startup choice is stored here, through Cancel or Escape, and in FormClosing.
        My.Settings.ShowTipsAtStartup = CBShowTipsAtStartup.Checked
        DialogResult = DialogResult.Cancel
        Close()
    End Sub

    Private Sub TipOfTheDay_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Closing by the title bar keeps the startup choice too.
        My.Settings.ShowTipsAtStartup = CBShowTipsAtStartup.Checked
    End Sub

    Private Sub TipOfTheDay_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CBShowTipsAtStartup.Checked = My.Settings.ShowTipsAtStartup
        DisplayNextTip(My.Settings.LastShownTip)

    End Sub
    ''' <summary>
    ''' The ID passed in is not the one shown: its row is found, its NextID followed, and that row
    ''' displayed; with ID 3 whose NextID is 4, tip 4 appears and NextID becomes 4.
    ''' </summary>
    Private Sub DisplayNextTip(ByVal ID As Integer)
        Dim ds As New DataSet()
        Dim dt As DataTable
        Dim dr As DataRow()
        Dim FilePath As String
        Dim imageb64 As String

        ' The file is reread on every call, and Main.G_Lang picks which language's file is used.
        FilePath = IO.Path.GetDirectoryName(Application.ExecutablePath) & "\toftd" & Main.G_Lang & ".xml"
        imageb64 = ""

        ds.ReadXml(FilePath)

        dt = ds.Tables("TIPS")

        'Get Tip
        dr = dt.Select("ID=" + ID.ToString)
        'Set Next ID
        NextID = dr(0).Item("NextID")

        'Get next Tip
        dr = dt.Select("ID=" + (NextID).ToString)
        'Display it.
        LBTip.Text = dr(0).Item("TipText")
        If Not IsDBNull(dr(0).Item("image")) Then
            imageb64 = dr(0).Item("image")
        End If
        ' The old image is disposed before the new Bitmap takes its place.
        If Not IsNothing(PictureBox2.Image) Then PictureBox2.Image.Dispose()
        If imageb64 <> "" And Not IsNothing(imageb64) Then
            PictureBox2.Image = ImageFromBase64String(dr(0).Item("image"))
        Else
            PictureBox2.Image = Nothing
        End If
        ' Storing the shown ID makes the next start show the tip after it.
        My.Settings.LastShownTip = NextID

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Function ImageToBase64String(ByVal image As System.Drawing.Image, ByVal format As System.Drawing.Imaging.ImageFormat) As String
        Dim ms As New MemoryStream()
        Dim base64 As String

        base64 = Convert.ToBase64String(ms.ToArray)
        ms.Close()
        Return base64

    End Function

    ''' <summary>
    ''' Decodes the base64 text to bytes and reads an image from them.
    ''' </summary>
    Public Function ImageFromBase64String(ByVal base64 As String) As System.Drawing.Image
        Dim ms As New MemoryStream(Convert.FromBase64String(base64))
        ' A copy, since an image read from a stream needs that stream open for as long as it lives.
        Dim img As Image = New Bitmap(System.Drawing.Image.FromStream(ms))
        ms.Close()
        Return img
    End Function


    Private Sub TableLayoutPanel2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles TableLayoutPanel2.Paint

    End Sub
End Class
