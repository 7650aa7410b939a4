<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ContainerPartizioni
    Inherits System.Windows.Forms.UserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim Visualizza2 As System.Windows.Forms.ListViewGroup
        Dim ListViewItem6 As System.Windows.Forms.ListViewItem
        ListViewItem6 = New System.Windows.Forms.ListViewItem(New String() {"", "linea 1"}, -1)
        Visualizza2 = New System.Windows.Forms.ListViewGroup("lvgPart", System.Windows.Forms.HorizontalAlignment.Left)
        Me.PanelPartizioni = New System.Windows.Forms.Panel
        Me.lvPartizione = New System.Windows.Forms.ListView
        Me.PanelPartizioni.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelPartizioni
        '
        Me.PanelPartizioni.AutoScroll = True
        Me.PanelPartizioni.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.PanelPartizioni.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelPartizioni.Controls.Add(Me.lvPartizione)
        Me.PanelPartizioni.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelPartizioni.Location = New System.Drawing.Point(0, 0)
        Me.PanelPartizioni.Name = "PanelPartizioni"
        Me.PanelPartizioni.Size = New System.Drawing.Size(245, 363)
        Me.PanelPartizioni.TabIndex = 0
        '
        'lvPartizione
        '
        Visualizza2.Header = "lvgPart"
        Visualizza2.Name = "Partizione 1"
        ListViewItem6.Group = Visualizza2
        Me.lvPartizione.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem6})
        Me.lvPartizione.Location = New System.Drawing.Point(0, 0)
        Me.lvPartizione.Name = "lvPartizione"
        Me.lvPartizione.Size = New System.Drawing.Size(225, 182)
        Me.lvPartizione.TabIndex = 0
        Me.lvPartizione.UseCompatibleStateImageBehavior = False
        Me.lvPartizione.Visible = False
        '
        'ContainerPartizioni
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PanelPartizioni)
        Me.Name = "ContainerPartizioni"
        Me.Size = New System.Drawing.Size(245, 363)
        Me.PanelPartizioni.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelPartizioni As System.Windows.Forms.Panel
    Friend WithEvents lvPartizione As System.Windows.Forms.ListView

End Class
