Partial Class frmDocument
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Friend WithEvents MainSplitContainer As System.Windows.Forms.SplitContainer
	Friend WithEvents TabControlTrees As System.Windows.Forms.TabControl
	Friend WithEvents TabPageCentale As System.Windows.Forms.TabPage
	Friend WithEvents TabPageHardware As System.Windows.Forms.TabPage
	Friend WithEvents SplitContainerContent As System.Windows.Forms.SplitContainer
	Friend WithEvents TabControlDocuments As ProgrammerSicurezza.CustomTabControl
	Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
	Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
	Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
	Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
	Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
	Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
	Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
	Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
	Friend WithEvents TabPage9 As System.Windows.Forms.TabPage
	Friend WithEvents TabPage10 As System.Windows.Forms.TabPage
	Friend WithEvents TabPage11 As System.Windows.Forms.TabPage
	Friend WithEvents TabPage12 As System.Windows.Forms.TabPage
	Friend WithEvents TabPage13 As System.Windows.Forms.TabPage
	Friend WithEvents TabPage14 As System.Windows.Forms.TabPage
	Friend WithEvents TabPage15 As System.Windows.Forms.TabPage
	Friend WithEvents TabPage16 As System.Windows.Forms.TabPage
	Friend WithEvents TabPage17 As System.Windows.Forms.TabPage
	Friend WithEvents TabPage18 As System.Windows.Forms.TabPage
	Friend WithEvents TabPage19 As System.Windows.Forms.TabPage
	Friend WithEvents TabPage20 As System.Windows.Forms.TabPage
	Friend WithEvents TabPage21 As System.Windows.Forms.TabPage
	Friend WithEvents imgsmallDocument As System.Windows.Forms.ImageList
	Friend WithEvents imglargeDocument As System.Windows.Forms.ImageList
	Protected WithEvents fraCanaleMsgVocale As System.Windows.Forms.GroupBox
	Friend WithEvents TabControlAreaCentrale As ProgrammerSicurezza.CustomTabControl
	Friend WithEvents TabPage25 As System.Windows.Forms.TabPage
	Friend WithEvents TabPage26 As System.Windows.Forms.TabPage
	Friend WithEvents TabControlChannelType As ProgrammerSicurezza.CustomTabControl
	Friend WithEvents TabPage27 As System.Windows.Forms.TabPage
	Friend WithEvents TabPage28 As System.Windows.Forms.TabPage
	Friend WithEvents TabPage29 As System.Windows.Forms.TabPage
	Friend WithEvents TabPage30 As System.Windows.Forms.TabPage
	Public WithEvents fraTrvwEvCanale As System.Windows.Forms.GroupBox
	Public WithEvents cmdAzzeraEvCanale As System.Windows.Forms.Button
	Friend WithEvents fraTrvwEvCanaleAD As System.Windows.Forms.GroupBox
	Friend WithEvents trvwEventiCentraleSMSContainer As System.Windows.Forms.Panel
	Friend WithEvents trvwEventiCentraleVocalContainer As System.Windows.Forms.Panel
	Friend WithEvents fraEventCodeMng As System.Windows.Forms.Panel
	Public WithEvents _txtPartizione_0 As System.Windows.Forms.TextBox
	'UPGRADE_NOTE: picDocument è stato aggiornato a picDocument_Renamed. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
	'UPGRADE_NOTE: Panel non è stato aggiornato. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="79C057B2-F5CE-4CA6-B82B-CFB4D4FF9AFC"'
	Public WithEvents _picDocument_2 As System.Windows.Forms.Panel
	Public WithEvents CheckBox1 As System.Windows.Forms.CheckBox
	Public WithEvents CheckBox2 As System.Windows.Forms.CheckBox
	Public WithEvents CheckBox3 As System.Windows.Forms.CheckBox
	Public WithEvents AxDTPicker1 As System.Windows.Forms.DateTimePicker
	Public WithEvents AxDTPicker2 As System.Windows.Forms.DateTimePicker
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents Label4 As System.Windows.Forms.Label
	'UPGRADE_NOTE: lsvwDocument è stato aggiornato a lsvwDocument_Renamed. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
	Public WithEvents _lsvwDocument_ColumnHeader_2 As System.Windows.Forms.ColumnHeader
	'UPGRADE_NOTE: lsvwDocument è stato aggiornato a lsvwDocument_Renamed. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
	Public WithEvents _lsvwDocument_ColumnHeader_3 As System.Windows.Forms.ColumnHeader
	'UPGRADE_NOTE: picDocument è stato aggiornato a picDocument_Renamed. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
	'UPGRADE_NOTE: Panel non è stato aggiornato. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="79C057B2-F5CE-4CA6-B82B-CFB4D4FF9AFC"'
	Public WithEvents _picDocument_3 As System.Windows.Forms.Panel
	'UPGRADE_NOTE: fralinea è stato aggiornato a fralinea_3. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
	Public WithEvents _fralinea_3 As System.Windows.Forms.GroupBox
	'UPGRADE_NOTE: UpDownNumMax è stato aggiornato a UpDownNumMax_1. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
	Public WithEvents _UpDownNumMax_1 As System.Windows.Forms.NumericUpDown
	'UPGRADE_NOTE: UpDownNumMax è stato aggiornato a UpDownNumMax_2. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
	Public WithEvents _UpDownNumMax_2 As System.Windows.Forms.NumericUpDown
	'UPGRADE_NOTE: lblNumMax è stato aggiornato a lblNumMax_3. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
	Public WithEvents _lblNumMax_3 As System.Windows.Forms.Label
	'UPGRADE_NOTE: lblNumMax è stato aggiornato a lblNumMax_2. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
	Public WithEvents _lblNumMax_2 As System.Windows.Forms.Label
	'UPGRADE_NOTE: lblNumMax è stato aggiornato a lblNumMax_1. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
	Public WithEvents _lblNumMax_1 As System.Windows.Forms.Label
	'UPGRADE_NOTE: fralinea è stato aggiornato a fralinea_1. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
	Public WithEvents _fralinea_1 As System.Windows.Forms.GroupBox
	'UPGRADE_NOTE: txtTempoAllarme è stato aggiornato a txtTempoAllarme_1. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
	Public WithEvents _txtTempoAllarme_1 As System.Windows.Forms.TextBox
	'UPGRADE_NOTE: chkOpzioniLinea è stato aggiornato a chkOpzioniLinea_5. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
	Public WithEvents _chkOpzioniLinea_5 As System.Windows.Forms.CheckBox
	Public WithEvents fraTempiLinea As System.Windows.Forms.GroupBox
	'UPGRADE_NOTE: UpDownLinea è stato aggiornato a UpDownLinea_2. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
	Public WithEvents _UpDownLinea_2 As System.Windows.Forms.NumericUpDown
	'UPGRADE_NOTE: UpDownLinea è stato aggiornato a UpDownLinea_4. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
	Public WithEvents _UpDownLinea_4 As System.Windows.Forms.NumericUpDown
	'UPGRADE_NOTE: lblTimeLinea è stato aggiornato a lblTimeLinea_2. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
	Public WithEvents _lblTimeLinea_2 As System.Windows.Forms.Label
	'UPGRADE_NOTE: lblTimeLinea è stato aggiornato a lblTimeLinea_1. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
	Public WithEvents _lblTimeLinea_1 As System.Windows.Forms.Label
	'UPGRADE_NOTE: lblTimeLinea è stato aggiornato a lblTimeLinea_0. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
	Public WithEvents _lblTimeLinea_0 As System.Windows.Forms.Label
	'UPGRADE_NOTE: lblLinea è stato aggiornato a lblLinea_12. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
	Public WithEvents _lblLinea_12 As System.Windows.Forms.Label
	'UPGRADE_NOTE: lblLinea è stato aggiornato a lblLinea_11. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
	Public WithEvents _lblLinea_11 As System.Windows.Forms.Label
	'UPGRADE_NOTE: lblLinea è stato aggiornato a lblLinea_10. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
	Public WithEvents _lblLinea_10 As System.Windows.Forms.Label
	Public WithEvents fraTipoComando As System.Windows.Forms.GroupBox
	'UPGRADE_NOTE: optTipoComando è stato aggiornato a optTipoComando_1. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
	Public WithEvents _optTipoComando_1 As System.Windows.Forms.RadioButton
	'UPGRADE_NOTE: UpDownLinea è stato aggiornato a UpDownLinea_3. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
	Public WithEvents _UpDownLinea_3 As System.Windows.Forms.NumericUpDown
	'UPGRADE_NOTE: optTipoComando è stato aggiornato a optTipoComando_0. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
	Public WithEvents _optTipoComando_0 As System.Windows.Forms.RadioButton
	'UPGRADE_NOTE: txtTempoAllarme è stato aggiornato a txtTempoAllarme_0. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
	Public WithEvents _txtTempoAllarme_0 As System.Windows.Forms.TextBox
	Public WithEvents cmbUtenteChiave As System.Windows.Forms.ComboBox
	'UPGRADE_NOTE: optOpzioniLinea è stato aggiornato a optOpzioniLinea_7. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
	Public WithEvents _optOpzioniLinea_7 As System.Windows.Forms.RadioButton
	'UPGRADE_NOTE: optOpzioniLinea è stato aggiornato a optOpzioniLinea_6. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
	Public WithEvents _optOpzioniLinea_6 As System.Windows.Forms.RadioButton
	'UPGRADE_NOTE: optOpzioniLinea è stato aggiornato a optOpzioniLinea_5. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
	Public WithEvents _optOpzioniLinea_5 As System.Windows.Forms.RadioButton
	'UPGRADE_NOTE: optOpzioniLinea è stato aggiornato a optOpzioniLinea_4. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
	Public WithEvents _optOpzioniLinea_4 As System.Windows.Forms.RadioButton
#End Region 
End Class
