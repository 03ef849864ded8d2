' Stand-in for the Crystal Reports viewer runtime (CrystalDecisions.Windows.Forms), which can't be
' had here. A report for this stand-in is a text file holding a line ServerName=<server, or the
' path of an .mdb>: setting ReportSource to its path fills LogOnInfo with that server and paints
' the report's text on the viewer. A report that reads no database holds a line NoDatabase
' instead, and its LogOnInfo is empty. Any other file raises Error and leaves LogOnInfo Nothing.
Imports System.Drawing
Imports System.IO
Imports CrystalDecisions.Shared

Namespace CrystalDecisions.Windows.Forms

    Public Class CrystalReportViewer
        Inherits Global.System.Windows.Forms.UserControl

        Private source As Object
        Private reportText As String = ""

        Public Event [Error](ByVal source As Object, ByVal e As ExceptionEventArgs)

        Public Property ActiveViewIndex As Integer
        Public Property DisplayBackgroundEdge As Boolean
        Public Property DisplayGroupTree As Boolean
        Public Property DisplayStatusBar As Boolean
        Public Property DisplayToolbar As Boolean
        Public Property SelectionFormula As String
        Public Property ShowCloseButton As Boolean
        Public Property ShowExportButton As Boolean
        Public Property ShowGotoPageButton As Boolean
        Public Property ShowGroupTreeButton As Boolean
        Public Property ShowPageNavigateButtons As Boolean
        Public Property ShowPrintButton As Boolean
        Public Property ShowRefreshButton As Boolean
        Public Property ShowTextSearchButton As Boolean
        Public Property ShowZoomButton As Boolean
        Public Property ViewTimeSelectionFormula As String
        Public ReadOnly Property LogOnInfo As TableLogOnInfos

        Public Sub New()
            BackColor = Color.White
        End Sub

        Public Property ReportSource As Object
            Get
                Return source
            End Get
            Set(ByVal value As Object)
                source = value
                _LogOnInfo = Nothing
                reportText = ""
                Try
                    Dim text As String = File.ReadAllText(CStr(value))
                    For Each line As String In text.Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)
                        If line.StartsWith("ServerName=") Then
                            _LogOnInfo = New TableLogOnInfos
                            _LogOnInfo.Add(New TableLogOnInfo)
                            _LogOnInfo(0).ConnectionInfo.ServerName = line.Substring("ServerName=".Length)
                            reportText = text
                            Exit For
                        ElseIf line = "NoDatabase" Then
                            _LogOnInfo = New TableLogOnInfos
                            reportText = text
                            Exit For
                        End If
                    Next
                    If reportText = "" Then Throw New InvalidDataException(CStr(value) & " is not a report.")
                Catch ex As Exception
                    RaiseEvent [Error](Me, New ExceptionEventArgs(ex))
                End Try
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(ByVal e As Global.System.Windows.Forms.PaintEventArgs)
            MyBase.OnPaint(e)
            e.Graphics.DrawString(reportText, Font, Brushes.Black, ClientRectangle)
        End Sub
    End Class

    Public Class ExceptionEventArgs
        Inherits EventArgs

        Public Property Handled As Boolean
        Public ReadOnly Property Exception As Exception

        Public Sub New(ByVal exception As Exception)
            Me.Exception = exception
        End Sub
    End Class

End Namespace
