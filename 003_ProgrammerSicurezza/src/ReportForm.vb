' Shows a Crystal Reports ReportDocument as an MDI child window of frmMain. The full constructor
' stores the title, key, caller and report. Assigning the caller both sets the MDI parent and
' registers the form in the caller's RptChildren under the key, and FormClosed removes that entry
' again. ShowReport must be called after construction to size the window and bind the report to
' the viewer, while the Load handler docks the viewer to fill the form.
Imports System.Windows.Forms

Imports CrystalDecisions.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource

Friend Class ReportForm
    Inherits Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Public Sub New(ByVal title As String, ByVal report As ReportDocument, ByVal pCallerForm As frmMain, ByVal pReportKey As String)
        MyBase.New()
        InitializeComponent()
        Me.FormTitle = title
        ' The key must be stored before CallerForm is assigned, because that setter registers this
        ' form in RptChildren under myReportKey.
        Me.myReportKey = pReportKey
        Me.CallerForm = pCallerForm
        Me.ReportDocument = report
    End Sub

    Private _reportDocument As ReportDocument = Nothing
    Public Property ReportDocument() As ReportDocument
        Get
            Return Me._reportDocument
        End Get
        Set(ByVal value As ReportDocument)
            Me._reportDocument = value
        End Set
    End Property

    Private myFormTitle As String
    Public Property FormTitle() As String
        Get
            Return Me.myFormTitle
        End Get
        Set(ByVal value As System.String)
            Me.myFormTitle = value
        End Set
    End Property

    Private myCallerForm As frmMain
    Private Property CallerForm() As frmMain
        Get
            Return Me.myCallerForm
        End Get
        Set(ByVal value As frmMain)
            Me.myCallerForm = value
            ' WinForms accepts an MdiParent only if that form is an MDI container, and throws
            ' ArgumentException otherwise. A value of Nothing fails on the RptChildren call below
            ' with NullReferenceException.
            Me.MdiParent = Me.myCallerForm

            Me.myCallerForm.RptChildren.Add(Me.myReportKey, Me)

        End Set
    End Property

    Private myReportKey As String

    Public Sub ShowReport(ByVal showReportGroupTree As Boolean)
        Const HEADER_HEIGHT As Integer = 10
        Me.Text = Me.FormTitle
        ' Needs CallerForm, so a form built with the parameterless constructor fails here. For
        ' example, a ClientAreaHeight of 600 gives an 800 by 590 window at the top left of the MDI
        ' area.
        Me.Size = New Size(800, Me.CallerForm.ClientAreaHeight - HEADER_HEIGHT)
        Me.Location = New Point(0, 0)

        Me.crptViewer.ShowExportButton = False
        Me.crptViewer.DisplayGroupTree = showReportGroupTree
        Me.crptViewer.ShowGroupTreeButton = showReportGroupTree
        Me.crptViewer.EnableDrillDown = False

        Me.crptViewer.ReportSource = ReportDocument

        HideViewerTabs(crptViewer)
    End Sub

    Private Sub InitializeUI()
        Me.crptViewer.Dock = DockStyle.Fill
    End Sub

    Private Sub HideViewerTabs(ByVal viewer As CrystalReportViewer)

        ' Only the first PageView child is handled, because the loop exits after it whether or not
        ' it holds a TabControl.
        For Each c As Control In viewer.Controls
            If TypeOf (c) Is PageView Then
                Dim pg As PageView = CType(c, PageView)

                ' Fixed 0 by 1 pixel tab headers drawn as buttons make the viewer's page tab strip
                ' disappear while the pages themselves stay.
                If pg.Controls.Count > 0 AndAlso TypeOf (pg.Controls(0)) Is TabControl Then
                    Dim t As TabControl = CType(pg.Controls(0), TabControl)
                    t.ItemSize = New Size(0, 1)
                    t.SizeMode = TabSizeMode.Fixed
                    t.Appearance = TabAppearance.Buttons
                End If

                Exit For
            End If
        Next
    End Sub

    Private Sub ReportForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitializeUI()
    End Sub

    Private Sub ReportForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' A form with no MDI parent was never registered, so there is nothing to remove. Any
        ' exception from Remove is ignored so the close still completes.
        If Not Me.MdiParent Is Nothing Then
            Try
                CallerForm.RptChildren.Remove(Me.myReportKey)
            Catch ex As Exception

            End Try
        End If
    End Sub

End Class
