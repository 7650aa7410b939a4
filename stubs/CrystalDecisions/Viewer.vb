' Stand-in for CrystalDecisions.Windows.Forms (Crystal Reports runtime): the report viewer control.
' It shows the rows of its report as a plain table, in a tab page inside a PageView.
Imports CrystalDecisions.CrystalReports.Engine

Namespace CrystalDecisions.Windows.Forms

    Public Class PageView
        Inherits Control
    End Class

    Public Class CrystalReportViewer
        Inherits UserControl

        Private ReadOnly mGrid As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False}
        Private mReportSource As Object

        Public Sub New()
            Dim page As New TabPage
            page.Controls.Add(mGrid)
            Dim tabs As New TabControl With {.Dock = DockStyle.Fill}
            tabs.TabPages.Add(page)
            Dim view As New PageView With {.Dock = DockStyle.Fill}
            view.Controls.Add(tabs)
            Controls.Add(view)
        End Sub

        Public Property ActiveViewIndex As Integer
        Public Property SelectionFormula As String
        Public Property ViewTimeSelectionFormula As String
        Public Property ShowExportButton As Boolean
        Public Property DisplayGroupTree As Boolean
        Public Property ShowGroupTreeButton As Boolean
        Public Property EnableDrillDown As Boolean

        ''' <summary>
        ''' A ReportDocument: its rows fill the table.
        ''' </summary>
        Public Property ReportSource As Object
            Get
                Return mReportSource
            End Get
            Set(ByVal value As Object)
                mReportSource = value
                Dim report As ReportDocument = TryCast(value, ReportDocument)
                mGrid.DataSource = If(report Is Nothing, Nothing, report.DataSource)
            End Set
        End Property
    End Class

End Namespace
