' Shows an error's message and source in a dialog and lets the user either dismiss it or send the
' error, with their own notes, to a web service. The service answers in XML, which is loaded,
' saved to a temporary file and read into a DataSet. The first ErrorInfo row's Fixed value decides
' which message box follows. The caller must set Message, Source and StackTrace before the form
' loads.
Option Explicit On 
Option Strict On
Imports System.Data
Imports System.Xml
Imports System.IO
Imports System.Diagnostics
Imports System.Net

Public Class ErrorManage

    ''' <summary>
    ''' Public fields the caller fills; Load displays Message and Source, and sending encodes all
    ''' three.
    ''' </summary>
    Public Message As String
    Public Source As String
    Public StackTrace As String
    Dim szCurrVersion As String = My.Application.Info.Version.ToString

    ''' <summary>
    ''' Dismissing returns OK, while a finished report returns Cancel.
    ''' </summary>
    Private Sub BTDontSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTDontSend.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub BTSendError_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTSendError.Click

        Dim wcRequested As New WebClient

        Dim ds As New DataSet
        Dim xd As New XmlDocument
        Dim sFileTemp As String

        Dim sMsg As String
        Dim sFixVer As String
        Dim rows() As DataRow
        Dim tblErrorInfo As DataTable
        Dim sFix As String
        Dim sLicType As String
        Dim xrs As XmlReaderSettings

        Dim xResult As String

        sLicType = "F"
        sLicType = "D"

        Me.Cursor = Cursors.WaitCursor
        BTSendError.Enabled = False

        Try
            ' Free-text fields are URL-encoded; the version, language, license code and OS string
            ' are appended unencoded. A failed download or an unparsable reply both fall into the
            ' Catch.
            xResult = wcRequested.DownloadString("http://www.webhost.example/reportorg/geterror.php?message=" + WebUtility.UrlEncode(Me.Message) + "&source=" + WebUtility.UrlEncode(Me.Source) + "&stacktrace=" + WebUtility.UrlEncode(Me.StackTrace) + "&details=" + WebUtility.UrlEncode(Me.TextBox1.Text) + "&version=" + Me.szCurrVersion + "&lang=" + Main.G_Lang + "&lic=" + sLicType + "&win=" + Environment.OSVersion.VersionString)
            xd.XmlResolver = Nothing
            xd.LoadXml(xResult)
        Catch excCommunicationError As Exception
            MsgBox("Problem accessing the internet or the www.softhouse.example website.", MsgBoxStyle.Information, "Report Organizer")
            Me.Cursor = Cursors.Default
            ' Restoring the cursor and button lets the user retry.
            BTSendError.Enabled = True
            Exit Sub
        End Try

        ' GetTempFileName creates a file, so it is deleted and its ".tmp" renamed to ".xml" before
        ' the reply is saved there.
        sFileTemp = System.IO.Path.GetTempFileName
        File.Delete(sFileTemp)
        sFileTemp = Replace(sFileTemp, ".tmp", ".xml")
        xd.Save(sFileTemp)
        xrs = New XmlReaderSettings
        xrs.DtdProcessing = DtdProcessing.Parse
        xrs.XmlResolver = Nothing
        Using xr As XmlReader = XmlReader.Create(sFileTemp, xrs)
            ds.ReadXml(xr)
        End Using

        File.Delete(sFileTemp)

        xResult = Nothing

        'search if error fixed
        tblErrorInfo = ds.Tables("ErrorInfo")

        rows = tblErrorInfo.Select()

        ' Only the first ErrorInfo row is used.
        sMsg = CStr(rows(0).Item("UserMessage"))
        sFixVer = CStr(rows(0).Item("FixedVersion"))
        sFix = CStr(rows(0).Item("Fixed"))

        ' "N" and "E" both show the server's message, "Y" offers the download page, and any other
        ' value shows nothing.
        Select Case sFix
            Case "N"
                MsgBox(sMsg, MsgBoxStyle.Information, "Report Organizer")
            Case "E"
                MsgBox(sMsg, MsgBoxStyle.Information, "Report Organizer")
            Case "Y"
                If MsgBox("This error is fixed since version " + sFixVer + "." + vbCrLf + vbCrLf + "Do you want to open the page to download the latest version ?", _
                       MsgBoxStyle.Information Or MsgBoxStyle.YesNo, "Problem solved !") = MsgBoxResult.Yes Then
                    Process.Start("http://reportorg.softhouse.example/update.php?lang=" + Main.G_Lang)
                End If
        End Select

        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub ErrorManage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LBErrDescription.Text = Message + vbCrLf + vbCrLf + Source
    End Sub
End Class
