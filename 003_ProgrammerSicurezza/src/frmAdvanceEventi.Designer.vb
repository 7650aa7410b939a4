<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdvanceEventi
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
    End Sub
    'Il form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer
    Public WithEvents fgrdAdvanceEventi As System.Windows.Forms.DataGridView
#End Region
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.fgrdAdvanceEventi = New System.Windows.Forms.DataGridView()
        CType(Me.fgrdAdvanceEventi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fgrdAdvanceEventi
        '
        Me.fgrdAdvanceEventi.AllowUserToAddRows = False
        Me.fgrdAdvanceEventi.AllowUserToDeleteRows = False
        Me.fgrdAdvanceEventi.AllowUserToResizeColumns = False
        Me.fgrdAdvanceEventi.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgrdAdvanceEventi.Name = "fgrdAdvanceEventi"
        Me.fgrdAdvanceEventi.ReadOnly = True
        Me.fgrdAdvanceEventi.RowHeadersVisible = False
        Me.fgrdAdvanceEventi.TabIndex = 0
        '
        'frmAdvanceEventi
        '
        Me.ClientSize = New System.Drawing.Size(520, 330)
        Me.Controls.Add(Me.fgrdAdvanceEventi)
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAdvanceEventi"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Eventi"
        CType(Me.fgrdAdvanceEventi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub
End Class
