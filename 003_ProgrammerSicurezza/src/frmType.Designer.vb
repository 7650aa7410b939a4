<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmType
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
		Form_Initialize_Renamed()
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
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents MenuModello As System.Windows.Forms.ComboBox
    Public WithEvents _ComOk_1 As System.Windows.Forms.Button
    Public WithEvents _ComOk_0 As System.Windows.Forms.Button
    Public WithEvents Labeltype As System.Windows.Forms.Label
#End Region
    Public WithEvents ComOk As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmType))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MenuModello = New System.Windows.Forms.ComboBox
        Me._ComOk_1 = New System.Windows.Forms.Button
        Me._ComOk_0 = New System.Windows.Forms.Button
        Me.Labeltype = New System.Windows.Forms.Label
        Me.ComOk = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        CType(Me.ComOk, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuModello
        '
        Me.MenuModello.BackColor = System.Drawing.SystemColors.Window
        Me.MenuModello.Cursor = System.Windows.Forms.Cursors.Default
        Me.MenuModello.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MenuModello.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuModello.ForeColor = System.Drawing.SystemColors.WindowText
        Me.MenuModello.Location = New System.Drawing.Point(194, 6)
        Me.MenuModello.MaxDropDownItems = 10
        Me.MenuModello.Name = "MenuModello"
        Me.MenuModello.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MenuModello.Size = New System.Drawing.Size(146, 22)
        Me.MenuModello.TabIndex = 3
        '
        '_ComOk_1
        '
        Me._ComOk_1.BackColor = System.Drawing.SystemColors.Control
        Me._ComOk_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._ComOk_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ComOk_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ComOk.SetIndex(Me._ComOk_1, CType(1, Short))
        Me._ComOk_1.Location = New System.Drawing.Point(242, 34)
        Me._ComOk_1.Name = "_ComOk_1"
        Me._ComOk_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ComOk_1.Size = New System.Drawing.Size(84, 22)
        Me._ComOk_1.TabIndex = 1
        Me._ComOk_1.Tag = "1822"
        Me._ComOk_1.Text = "Anulla"
        Me._ComOk_1.UseVisualStyleBackColor = False
        '
        '_ComOk_0
        '
        Me._ComOk_0.BackColor = System.Drawing.SystemColors.Control
        Me._ComOk_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._ComOk_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ComOk_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ComOk.SetIndex(Me._ComOk_0, CType(0, Short))
        Me._ComOk_0.Location = New System.Drawing.Point(152, 34)
        Me._ComOk_0.Name = "_ComOk_0"
        Me._ComOk_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ComOk_0.Size = New System.Drawing.Size(84, 22)
        Me._ComOk_0.TabIndex = 0
        Me._ComOk_0.Tag = "1821"
        Me._ComOk_0.Text = "OK"
        Me._ComOk_0.UseVisualStyleBackColor = False
        '
        'Labeltype
        '
        Me.Labeltype.BackColor = System.Drawing.SystemColors.Control
        Me.Labeltype.Cursor = System.Windows.Forms.Cursors.Default
        Me.Labeltype.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labeltype.ForeColor = System.Drawing.SystemColors.MenuText
        Me.Labeltype.Location = New System.Drawing.Point(3, 9)
        Me.Labeltype.Name = "Labeltype"
        Me.Labeltype.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Labeltype.Size = New System.Drawing.Size(263, 19)
        Me.Labeltype.TabIndex = 2
        Me.Labeltype.Tag = "1816"
        Me.Labeltype.Text = "Selezionare il modello della centrale"
        '
        'frmType
        '
        Me.AcceptButton = Me._ComOk_0
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Text = "Modello Centrale :"
        Me.ClientSize = New System.Drawing.Size(352, 62)
        Me.ControlBox = False
        Me.Controls.Add(Me.MenuModello)
        Me.Controls.Add(Me._ComOk_1)
        Me.Controls.Add(Me._ComOk_0)
        Me.Controls.Add(Me.Labeltype)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 30)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmType"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "1968"
        CType(Me.ComOk, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
