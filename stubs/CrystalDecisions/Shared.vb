' Stand-in for CrystalDecisions.Shared (Crystal Reports runtime): the logon settings that 003
' hands to a report.
Namespace CrystalDecisions.Shared

    Public Class ConnectionInfo
        Public Property ServerName As String
        Public Property DatabaseName As String
        Public Property UserID As String
        Public Property Password As String
    End Class

    Public Class TableLogOnInfo
        Public Property ConnectionInfo As New ConnectionInfo
    End Class

    Public Class TableLogOnInfos
        Inherits List(Of TableLogOnInfo)
    End Class

    ''' <summary>
    ''' Named by the typed reports' toolbox attribute only.
    ''' </summary>
    Public Class ExportOptions
    End Class

End Namespace
