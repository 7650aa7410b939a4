Partial Class frmMonitor
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()

        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        'Inserire le istruzioni di inizializzazione successive alla chiamata a InitializeComponent()
        Me.MdiParent = frmMain 'Implementa la maximized MDI Form
        frmMain.Show()
        Form_Initialize_Renamed()
    End Sub
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public WithEvents _shpLegendA_4 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _lblLegendA_3 As System.Windows.Forms.Label
    Public WithEvents _shpLegendA_3 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _lblLegendA_2 As System.Windows.Forms.Label
    Public WithEvents _shpLegendA_2 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _lblLegendA_1 As System.Windows.Forms.Label
    Public WithEvents _shpLegendA_1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _lblLegendA_0 As System.Windows.Forms.Label
    Public WithEvents _shpLegendA_0 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _lblLegendA_4 As System.Windows.Forms.Label
    Public WithEvents fraLegendA As System.Windows.Forms.GroupBox
    Public WithEvents _shpStatoA_0 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _ObjFrameA_0 As System.Windows.Forms.GroupBox
    Public WithEvents _shpStatoA_1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _ObjFrameA_1 As System.Windows.Forms.GroupBox
    Public WithEvents _shpStatoA_2 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _ObjFrameA_2 As System.Windows.Forms.GroupBox
    Public WithEvents _shpStatoA_4 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _ObjFrameA_4 As System.Windows.Forms.GroupBox
    Public WithEvents _shpStatoA_5 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _ObjFrameA_5 As System.Windows.Forms.GroupBox
    Public WithEvents _shpStatoA_6 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _ObjFrameA_6 As System.Windows.Forms.GroupBox
    Public WithEvents _shpStatoA_7 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _ObjFrameA_7 As System.Windows.Forms.GroupBox
    Public WithEvents _shpStatoA_3 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _ObjFrameA_3 As System.Windows.Forms.GroupBox
    Public WithEvents lblshpStatoAllarme As System.Windows.Forms.Label
    Public WithEvents shpStatoAllarme As Microsoft.VisualBasic.PowerPacks.OvalShape
    Public WithEvents _fraStato_5 As System.Windows.Forms.GroupBox
    Public WithEvents _shpLegend_7 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _lblLegend_7 As System.Windows.Forms.Label
    Public WithEvents _shpLegend_6 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _lblLegend_6 As System.Windows.Forms.Label
    Public WithEvents _shpLegend_5 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _lblLegend_5 As System.Windows.Forms.Label
    Public WithEvents _lblLegend_4 As System.Windows.Forms.Label
    Public WithEvents _shpLegend_4 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _lblLegend_3 As System.Windows.Forms.Label
    Public WithEvents _shpLegend_3 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _lblLegend_2 As System.Windows.Forms.Label
    Public WithEvents _shpLegend_2 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _lblLegend_1 As System.Windows.Forms.Label
    Public WithEvents _shpLegend_1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _lblLegend_0 As System.Windows.Forms.Label
    Public WithEvents _shpLegend_0 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents fraLegend As System.Windows.Forms.GroupBox
    Public WithEvents _shpStato1_63 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato2_63 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato3_63 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato4_63 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato5_63 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato10_63 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato9_63 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato8_63 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato7_63 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato6_63 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _ObjFrame_63 As System.Windows.Forms.GroupBox
    Public WithEvents _shpStato6_62 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato7_62 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato8_62 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato9_62 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato10_62 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato5_62 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato4_62 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato3_62 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato2_62 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato1_62 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _ObjFrame_62 As System.Windows.Forms.GroupBox
    Public WithEvents _shpStato6_61 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato7_61 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato8_61 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato9_61 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato10_61 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato5_61 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato4_61 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato3_61 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _shpStato2_61 As Microsoft.VisualBasic.PowerPacks.RectangleShape
End Class
