' Stand-in for CrystalDecisions.CrystalReports.Engine (Crystal Reports runtime). It does not read
' report layouts (.rpt): a report is the rows given to SetDataSource, which the viewer shows as a
' plain table and PrintToPrinter prints through System.Drawing.Printing.
Imports System.Drawing.Printing
Imports CrystalDecisions.Shared

Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ReportDocument
        Inherits System.ComponentModel.Component

        Friend DataSource As DataTable

        ''' <summary>
        ''' A placeholder layout has no tables, subreports or sections: these stay empty.
        ''' </summary>
        Public ReadOnly Property Database As New Database
        Public ReadOnly Property Subreports As New List(Of ReportDocument)
        Public ReadOnly Property ReportDefinition As New ReportDefinition
        Public ReadOnly Property PrintOptions As New PrintOptions

        ''' <summary>
        ''' The layout file must exist; its contents are not read.
        ''' </summary>
        Public Sub Load(ByVal filename As String)
            If Not IO.File.Exists(filename) Then Throw New IO.FileNotFoundException(filename, filename)
        End Sub

        Public Sub SetDataSource(ByVal dataTable As DataTable)
            DataSource = dataTable
        End Sub

        ''' <summary>
        ''' Lets go of the bound rows; the document is not used again.
        ''' </summary>
        Public Sub Close()
            DataSource = Nothing
        End Sub

        ''' <summary>
        ''' Prints the column names, then one line per row. Page numbers of 0 print every page,
        ''' which is all 003 asks for; other numbers are not honoured.
        ''' </summary>
        Public Sub PrintToPrinter(ByVal nCopies As Integer, ByVal collated As Boolean, ByVal startPageN As Integer, ByVal endPageN As Integer)
            Dim lines As New List(Of String)
            If DataSource IsNot Nothing Then
                lines.Add(String.Join(" | ", (From c As DataColumn In DataSource.Columns Select c.ColumnName)))
                For Each row As DataRow In DataSource.Rows
                    lines.Add(String.Join(" | ", (From v In row.ItemArray Select Convert.ToString(v))))
                Next
            End If
            Dim nextLine As Integer = 0
            Using doc As New PrintDocument, font As New Font(FontFamily.GenericMonospace, 8)
                If Not String.IsNullOrEmpty(PrintOptions.PrinterName) Then doc.PrinterSettings.PrinterName = PrintOptions.PrinterName
                doc.PrinterSettings.Copies = CShort(nCopies)
                doc.PrinterSettings.Collate = collated
                AddHandler doc.PrintPage,
                    Sub(sender As Object, e As PrintPageEventArgs)
                        Dim y As Single = e.MarginBounds.Top
                        While nextLine < lines.Count AndAlso y + font.Height <= e.MarginBounds.Bottom
                            e.Graphics.DrawString(lines(nextLine), font, Brushes.Black, e.MarginBounds.Left, y)
                            y += font.Height
                            nextLine += 1
                        End While
                        e.HasMorePages = nextLine < lines.Count
                    End Sub
                doc.Print()
            End Using
        End Sub
    End Class

    ''' <summary>
    ''' Base of the typed reports (crpt*.vb); their resource names are not used.
    ''' </summary>
    Public Class ReportClass
        Inherits ReportDocument

        Public Overridable Property ResourceName As String
        Public Overridable Property NewGenerator As Boolean
        Public Overridable Property FullResourceName As String
    End Class

    Public Class ReportDefinition
        Public ReadOnly Property Sections As New List(Of Section)
    End Class

    Public Class Section
    End Class

    Public Class Database
        Public ReadOnly Property Tables As New List(Of Table)
    End Class

    Public Class Table
        Public ReadOnly Property LogOnInfo As New TableLogOnInfo

        Public Sub ApplyLogOnInfo(ByVal logOnInfo As TableLogOnInfo)
            Me.LogOnInfo.ConnectionInfo = logOnInfo.ConnectionInfo
        End Sub
    End Class

    Public Class PrintOptions
        Public Property PrinterName As String
    End Class

End Namespace
