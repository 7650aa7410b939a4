<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTastiera
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
        ' Figlia MDI della finestra principale prima che la finestra nasca (in Load Mono la ricrea)
        Me.MdiParent = fmainform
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
    Public WithEvents TimerOrario As System.Windows.Forms.Timer
    Public WithEvents lblLCD1 As System.Windows.Forms.Label
    Public WithEvents lblLCD2 As System.Windows.Forms.Label
    Public WithEvents lblLed As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents cmdTasto As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
#End Region
    ' Tasti 0-9 (indici 0-9), CLR (10) ed ENT (11); quattro LED
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.TimerOrario = New System.Windows.Forms.Timer(Me.components)
        Me.lblLCD1 = New System.Windows.Forms.Label
        Me.lblLCD2 = New System.Windows.Forms.Label
        Me.lblLed = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.cmdTasto = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        CType(Me.lblLed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdTasto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TimerOrario
        '
        Me.TimerOrario.Interval = 1000
        '
        'lblLCD1, lblLCD2
        '
        For Each l As System.Windows.Forms.Label In New System.Windows.Forms.Label() {Me.lblLCD1, Me.lblLCD2}
            l.BackColor = System.Drawing.Color.DarkSeaGreen
            l.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            l.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            l.Size = New System.Drawing.Size(200, 24)
            Me.Controls.Add(l)
        Next
        Me.lblLCD1.Location = New System.Drawing.Point(12, 12)
        Me.lblLCD1.Name = "lblLCD1"
        Me.lblLCD2.Location = New System.Drawing.Point(12, 38)
        Me.lblLCD2.Name = "lblLCD2"
        '
        '_lblLed_0 .. _lblLed_3
        '
        For i As Short = 0 To 3
            Dim led As New System.Windows.Forms.Label
            led.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            led.Location = New System.Drawing.Point(12 + 54 * i, 70)
            led.Name = "_lblLed_" & i
            led.Size = New System.Drawing.Size(40, 10)
            Me.lblLed.SetIndex(led, i)
            Me.Controls.Add(led)
        Next
        '
        '_cmdTasto_0 .. _cmdTasto_11
        '
        For i As Short = 0 To 11
            Dim b As New System.Windows.Forms.Button
            b.Location = New System.Drawing.Point(32 + 56 * ((i + 2) Mod 3), 90 + 34 * ((i + 2) \ 3))
            b.Name = "_cmdTasto_" & i
            b.Size = New System.Drawing.Size(48, 28)
            b.TabIndex = i
            b.Text = IIf(i < 10, CStr(i), IIf(i = 10, "CLR", "ENT"))
            Me.cmdTasto.SetIndex(b, i)
            Me.Controls.Add(b)
        Next
        '
        'frmTastiera
        '
        Me.ClientSize = New System.Drawing.Size(226, 262)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmTastiera"
        Me.Text = "Tastiera"
        CType(Me.lblLed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdTasto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub
End Class
