' Stand-in for the Crystal Reports viewer runtime (CrystalDecisions.Shared), which can't be had
' here: the logon information that the viewer stand-in reads from a report.
Namespace CrystalDecisions.Shared

    Public Class TableLogOnInfos
        Inherits ObjectModel.Collection(Of TableLogOnInfo)
    End Class

    Public Class TableLogOnInfo
        Public ReadOnly Property ConnectionInfo As New ConnectionInfo
    End Class

    Public Class ConnectionInfo
        Public Property ServerName As String
    End Class

End Namespace
