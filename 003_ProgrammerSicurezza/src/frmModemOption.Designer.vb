<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmModemOption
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
    Public WithEvents txtModem As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdAnnulla As System.Windows.Forms.Button
#End Region
    ' Una riga (etichetta e casella) per stringa o tempo del modem, nell'ordine di Etichette
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim Etichette() As String = {"Init A", "Init B", "Telefono", "CallBack", "HangUp", "Max CallBack (s)", "Max connessione (s)", "Tempo operazione (s)"}
        Me.components = New System.ComponentModel.Container
        Me.txtModem = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdAnnulla = New System.Windows.Forms.Button
        CType(Me.txtModem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        For i As Short = 0 To 7
            Dim l As New System.Windows.Forms.Label
            l.Location = New System.Drawing.Point(12, 15 + 28 * i)
            l.Size = New System.Drawing.Size(130, 20)
            l.Text = Etichette(i)
            Me.Controls.Add(l)
            Dim t As New System.Windows.Forms.TextBox
            t.Location = New System.Drawing.Point(150, 12 + 28 * i)
            t.Name = "_txtModem_" & i
            t.Size = New System.Drawing.Size(200, 20)
            t.TabIndex = i
            Me.txtModem.SetIndex(t, i)
            Me.Controls.Add(t)
        Next
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(180, 240)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(80, 24)
        Me.cmdOK.TabIndex = 8
        Me.cmdOK.Text = "OK"
        '
        'cmdAnnulla
        '
        Me.cmdAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAnnulla.Location = New System.Drawing.Point(270, 240)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.Size = New System.Drawing.Size(80, 24)
        Me.cmdAnnulla.TabIndex = 9
        Me.cmdAnnulla.Text = "Annulla"
        '
        'frmModemOption
        '
        Me.AcceptButton = Me.cmdOK
        Me.CancelButton = Me.cmdAnnulla
        Me.ClientSize = New System.Drawing.Size(364, 276)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdAnnulla)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmModemOption"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Modem"
        CType(Me.txtModem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub
End Class
