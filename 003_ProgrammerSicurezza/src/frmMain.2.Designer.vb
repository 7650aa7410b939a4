Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form
#Region "Codice generato da Progettazione Windows Form "
    Public WithEvents _sbStatusBar_Panel7 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents sbStatusBar As System.Windows.Forms.StatusStrip

    Public WithEvents _tlbVisualizza_Button1 As System.Windows.Forms.ToolStripButton
    Public WithEvents _tlbVisualizza_Button2 As System.Windows.Forms.ToolStripButton
    Public WithEvents _tlbVisualizza_Button3 As System.Windows.Forms.ToolStripButton
    Public WithEvents _tlbVisualizza_Button4 As System.Windows.Forms.ToolStripButton
    Public WithEvents tlbVisualizza As System.Windows.Forms.ToolStrip
    Public WithEvents _tlbStandard_Button1 As System.Windows.Forms.ToolStripButton
    Public WithEvents _tlbStandard_Button2 As System.Windows.Forms.ToolStripButton
    Public WithEvents _tlbStandard_Button3 As System.Windows.Forms.ToolStripButton
    Public WithEvents _tlbStandard_Button4 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents _tlbStandard_Button5_ButtonMenu1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _tlbStandard_Button5_ButtonMenu2 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _tlbStandard_Button5 As System.Windows.Forms.ToolStripSplitButton
    Public WithEvents _tlbStandard_Button6 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents _tlbStandard_Button7_ButtonMenu1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _tlbStandard_Button7_ButtonMenu2 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _tlbStandard_Button7 As System.Windows.Forms.ToolStripSplitButton
    Public WithEvents tlbStandard As System.Windows.Forms.ToolStrip

    Public WithEvents chkAree As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
    Public WithEvents mnuAddElement As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
    Public WithEvents mnuBackUp As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
    Public WithEvents mnuSetLingua As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
    Public WithEvents mnuToolBars As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
    Public WithEvents mnuVisTipo As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
#End Region
End Class
