Partial Class frmDocument
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    Public WithEvents UpDownNumMax As NumericUpDownArray
    Public WithEvents UpDownTSF As NumericUpDownArray
    Public WithEvents UpDownUscita As NumericUpDownArray
    Public WithEvents UpDownUtentePartizioni As UpDownArray
    Public WithEvents chkArea As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
    Public WithEvents chkAreaSuoni As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
    Public WithEvents chkAreeInseritore As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
    Public WithEvents chkAreeTastiera As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
    Public WithEvents chkAzioneWeek As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
    Public WithEvents chkBZTastiera As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
    Public WithEvents chkCanaleTele As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
    Public WithEvents chkCanaliAd As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
    Public WithEvents chkEscluso As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
    Public WithEvents chkOptArea As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
    Public WithEvents chkOptDialler As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
    Public WithEvents chkOptTelefono As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
    Public WithEvents chkOptTelegest As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
    Public WithEvents chkOpzioniLinea As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
    Public WithEvents chkParOpz As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
    Public WithEvents chkTastieraSuoni As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
    Public WithEvents chkUtentiAbiSet As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
    Public WithEvents chkoptUtente As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
    Public WithEvents chkoptcentrale As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
    Public WithEvents chkoptlineachiave As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
    Public WithEvents cmbAzioneSuperTasto As Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray
    Public WithEvents cmbCmdSuperTasto As Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray
    Public WithEvents cmbHms As Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray
    Public WithEvents cmbOptDialler As Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray
    Public WithEvents cmbOptTelegest As Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray
    Public WithEvents cmdAddFesta As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Public WithEvents cmdAggEvento As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Public WithEvents cmdAggiorna As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Public WithEvents cmdCanaliConn As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Public WithEvents cmdLineeAssociate As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Public WithEvents cmdModifica As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Public WithEvents cmdUtentePartizioni As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Public WithEvents cmdUtenteUscita As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Public WithEvents cmdled As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Public WithEvents frAUtente As Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray
    Public WithEvents fraAttUser As Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray
    Public WithEvents fraAzioni As Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray
    Public WithEvents fraCanaliConn As Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray
    Public WithEvents fraOptArea As Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray
    Public WithEvents fraOptDialler As Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray
    Public WithEvents fraOpzioniTastiera As Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray
    Public WithEvents fraParCanale As Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray
    Public WithEvents fraUscita As Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray
    Public WithEvents fralinea As Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray
#End Region
End Class
