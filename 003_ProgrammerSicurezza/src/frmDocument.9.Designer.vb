Partial Class frmDocument
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDocument))
        Me._txtPartizione_0 = New System.Windows.Forms.TextBox
        Me.frmParOpz = New System.Windows.Forms.GroupBox
        Me.cmbPartTipo = New System.Windows.Forms.ComboBox
        Me._txtPartizione_1 = New System.Windows.Forms.TextBox
        Me.cmbPartArea = New System.Windows.Forms.ComboBox
        Me._txtPartizione_2 = New System.Windows.Forms.TextBox
        Me._picDocument_3 = New System.Windows.Forms.Panel
        Me.grpLin = New System.Windows.Forms.GroupBox
        Me.chkLineaInTest = New System.Windows.Forms.CheckBox
        Me.fraSensibilità = New System.Windows.Forms.GroupBox
        Me.ResetToDefaultLinee = New System.Windows.Forms.Button
        Me._UpDownLinea_0 = New System.Windows.Forms.NumericUpDown
        Me._UpDownLinea_1 = New System.Windows.Forms.NumericUpDown
        Me._UpDownLinea_5 = New System.Windows.Forms.NumericUpDown
        Me.fraBilanciamento = New System.Windows.Forms.GroupBox
        Me.Picture1 = New System.Windows.Forms.Panel
        Me._picDocument_18 = New System.Windows.Forms.Panel
        Me.grpdial = New System.Windows.Forms.GroupBox
        Me._txtDialler_3 = New System.Windows.Forms.TextBox
        Me._txtDialler_2 = New System.Windows.Forms.TextBox
        Me._txtDialler_1 = New System.Windows.Forms.TextBox
        Me._picDocument_9 = New System.Windows.Forms.Panel
        Me.grpUt = New System.Windows.Forms.GroupBox
        Me.tabControlUtente = New CustomTabControl
        Me.TabPage22 = New System.Windows.Forms.TabPage
        Me.TabPage32 = New System.Windows.Forms.TabPage
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.DownUtenteUscita = New System.Windows.Forms.Button
        Me.UpUtenteUscita = New System.Windows.Forms.Button
        Me.TableLayoutPanelMaster = New System.Windows.Forms.TableLayoutPanel
        Me.TabPage33 = New System.Windows.Forms.TabPage
        Me.fraTipoUtente = New System.Windows.Forms.GroupBox
        Me.fraCodiceUtente = New System.Windows.Forms.GroupBox
        Me._txtUtenti_3 = New System.Windows.Forms.TextBox
        Me.cmbAreaUtente = New System.Windows.Forms.ComboBox
        Me._txtUtenti_2 = New System.Windows.Forms.TextBox
        Me._txtUtenti_1 = New System.Windows.Forms.TextBox
        Me._picDocument_11 = New System.Windows.Forms.Panel
        Me.grpParea = New System.Windows.Forms.GroupBox
        Me.UpDownPartArea = New UpDown
        Me.lstPartArea = New System.Windows.Forms.ListBox
        Me._picDocument_17 = New System.Windows.Forms.Panel
        Me.grpCan = New System.Windows.Forms.GroupBox
        Me.TabControlChannelType = New CustomTabControl
        Me.TabPage28 = New System.Windows.Forms.TabPage
        Me.TabPage27 = New System.Windows.Forms.TabPage
        Me.TabPage29 = New System.Windows.Forms.TabPage
        Me.TabPage30 = New System.Windows.Forms.TabPage
        Me.fraTipoCanale = New System.Windows.Forms.GroupBox
        Me._txtCanale_1 = New System.Windows.Forms.TextBox
        Me.cmbAreaCanale = New System.Windows.Forms.ComboBox
        Me._picDocument_14 = New System.Windows.Forms.Panel
        Me.grpAz = New System.Windows.Forms.GroupBox
        Me._txtAzione_1 = New System.Windows.Forms.TextBox
        Me._picDocument_15 = New System.Windows.Forms.Panel
        Me.grdAzioni = New System.Windows.Forms.DataGridView
        Me._picDocument_13 = New System.Windows.Forms.Panel
        Me._dtpProgOr_0 = New System.Windows.Forms.DateTimePicker
        Me.fraProgOr = New System.Windows.Forms.GroupBox
        Me._dtpProgOr_1 = New System.Windows.Forms.DateTimePicker
        Me._dtpProgOr_2 = New System.Windows.Forms.DateTimePicker
        Me.grpProgOrCentrale = New System.Windows.Forms.GroupBox
        Me.grdFeste = New System.Windows.Forms.DataGridView
        Me.chkAnnoInCorso = New System.Windows.Forms.CheckBox
        Me.mvwProgOr = New MyCalendar
        Me._picDocument_7 = New System.Windows.Forms.Panel
        Me.grpIns = New System.Windows.Forms.GroupBox
        Me._txtInseritore_0 = New System.Windows.Forms.TextBox
        Me._txtInseritore_1 = New System.Windows.Forms.TextBox
        Me._txtInseritore_2 = New System.Windows.Forms.TextBox
        Me._picDocument_12 = New System.Windows.Forms.Panel
        Me.grpAscAmb = New System.Windows.Forms.GroupBox
        Me._txtModAscolto_0 = New System.Windows.Forms.TextBox
        Me._DipSwitch_12 = New CE64DipSwitch.CE64DipSW
        Me._txtModAscolto_1 = New System.Windows.Forms.TextBox
        Me._txtModAscolto_2 = New System.Windows.Forms.TextBox
        Me._picDocument_10 = New System.Windows.Forms.Panel
        Me._picDocument_0 = New System.Windows.Forms.Panel
        Me.groupInfo = New System.Windows.Forms.GroupBox
        Me._txtcliente_1 = New System.Windows.Forms.TextBox
        Me._txtcliente_7 = New System.Windows.Forms.TextBox
        Me._txtcliente_5 = New System.Windows.Forms.TextBox
        Me._txtcliente_4 = New System.Windows.Forms.TextBox
        Me._txtcliente_3 = New System.Windows.Forms.TextBox
        Me._txtcliente_0 = New System.Windows.Forms.TextBox
        Me._txtcliente_2 = New System.Windows.Forms.TextBox
        Me._lblCliente_9 = New System.Windows.Forms.Label
        Me._txtcliente_8 = New System.Windows.Forms.TextBox
        Me._txtcliente_6 = New System.Windows.Forms.TextBox
        Me.TabPage31 = New System.Windows.Forms.TabPage
        Me._picDocument_21 = New System.Windows.Forms.Panel
        Me.grpLan = New System.Windows.Forms.GroupBox
        Me.infoLan = New System.Windows.Forms.GroupBox
        Me._lblInfo_1 = New System.Windows.Forms.Label
        Me._lblInfo_5 = New System.Windows.Forms.Label
        Me.cmdConnect = New System.Windows.Forms.Button
        Me._lblInfo_7 = New System.Windows.Forms.Label
        Me._lblInfo_2 = New System.Windows.Forms.Label
        Me.cmdUp = New System.Windows.Forms.Button
        Me.txtUpFile = New System.Windows.Forms.TextBox
        Me.fraPorts = New System.Windows.Forms.GroupBox
        Me._lblPort_0 = New System.Windows.Forms.Label
        Me._lblPort_4 = New System.Windows.Forms.Label
        Me.txtApp = New System.Windows.Forms.TextBox
        Me.fraNetSett = New System.Windows.Forms.GroupBox
        Me.txtdns = New System.Windows.Forms.TextBox
        Me.txtgate = New System.Windows.Forms.TextBox
        Me.txtNet = New System.Windows.Forms.TextBox
        Me.txtIP = New System.Windows.Forms.TextBox
        Me.chkDMCD = New System.Windows.Forms.CheckBox
        Me._lblNet_3 = New System.Windows.Forms.Label
        Me._lblNet_2 = New System.Windows.Forms.Label
        Me._lblNet_1 = New System.Windows.Forms.Label
        Me._lblNet_0 = New System.Windows.Forms.Label
        Me._picDocument_22 = New System.Windows.Forms.Panel
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.IFR_HA = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.IFR_Supervisione = New System.Windows.Forms.ComboBox
        Me.Label13 = New System.Windows.Forms.Label
        Me._picDocument_23 = New System.Windows.Forms.Panel
        Me.Label15 = New System.Windows.Forms.Label
        Me.ListaSensoriWL = New System.Windows.Forms.DataGridView
        Me.SensorName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.SensorHA = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TipoSensore = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.SensoreWLLinea = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me._picDocument_24 = New System.Windows.Forms.Panel
        Me.Label16 = New System.Windows.Forms.Label
        Me.ListaUsciteWL = New System.Windows.Forms.DataGridView
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewComboBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me._picDocument_25 = New System.Windows.Forms.Panel
        Me.Label17 = New System.Windows.Forms.Label
        Me.ListaTelecomandiWL = New System.Windows.Forms.DataGridView
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewComboBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me._picDocument_26 = New System.Windows.Forms.Panel
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.IFR_Sen_HA = New System.Windows.Forms.MaskedTextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.IFR_sen_Nome = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.IFR_Sen_LineaAssociata = New System.Windows.Forms.ComboBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.IFR_Sen_grp_Filtro = New System.Windows.Forms.GroupBox
        Me.IFR_Sen_Filtro_impulsi = New System.Windows.Forms.TextBox
        Me.IFR_Sen_Filtro_label = New System.Windows.Forms.Label
        Me.IFR_Sen_Filtro_filo = New System.Windows.Forms.RadioButton
        Me.IFR_Sen_filtro_NC = New System.Windows.Forms.RadioButton
        Me.IFR_Sen_Filtro_standard = New System.Windows.Forms.RadioButton
        Me.IFR_Sen_Tipo = New System.Windows.Forms.ComboBox
        Me.Label20 = New System.Windows.Forms.Label
        Me._picDocument_27 = New System.Windows.Forms.Panel
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.IFR_Usc_HA = New System.Windows.Forms.MaskedTextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.IFR_Usc_nome = New System.Windows.Forms.TextBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.IFR_Usc_Eventi = New System.Windows.Forms.TreeView
        Me.Label24 = New System.Windows.Forms.Label
        Me.IFR_Usc_UscitaAssociata = New System.Windows.Forms.ComboBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.IFR_Usc_tipo = New System.Windows.Forms.ComboBox
        Me.Label25 = New System.Windows.Forms.Label
        Me._picDocument_28 = New System.Windows.Forms.Panel
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.IFR_TC_HA = New System.Windows.Forms.MaskedTextBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.IFR_TC_Nome = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.IFR_TC_Tipo = New System.Windows.Forms.ComboBox
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.IFR_TC_Option = New System.Windows.Forms.ComboBox
        Me.IFR_TC_Option_Label = New System.Windows.Forms.Label
        Me.IFR_TC_Azione = New System.Windows.Forms.ComboBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.IFR_TC_Tasto2 = New System.Windows.Forms.Button
        Me.IFR_TC_Tasto3 = New System.Windows.Forms.Button
        Me.IFR_TC_Tasto4 = New System.Windows.Forms.Button
        Me.IFR_TC_Tasto5 = New System.Windows.Forms.Button
        Me.IFR_TC_Tasto6 = New System.Windows.Forms.Button
        Me.IFR_TC_Tasto7 = New System.Windows.Forms.Button
        Me.IFR_TC_Tasto1 = New System.Windows.Forms.Button
        Me.IFR_TC_Tipo_Label = New System.Windows.Forms.Label
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.CustomTabControl1 = New CustomTabControl
        Me.TabPage24 = New System.Windows.Forms.TabPage
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.Label5 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.CheckBox4 = New System.Windows.Forms.CheckBox
        Me.CheckBox5 = New System.Windows.Forms.CheckBox
        Me.CheckBox6 = New System.Windows.Forms.CheckBox
        Me.CheckBox7 = New System.Windows.Forms.CheckBox
        Me.CheckBox8 = New System.Windows.Forms.CheckBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.CheckBox9 = New System.Windows.Forms.CheckBox
        Me.CheckBox10 = New System.Windows.Forms.CheckBox
        Me.CheckBox11 = New System.Windows.Forms.CheckBox
        Me.CheckBox12 = New System.Windows.Forms.CheckBox
        Me.CheckBox13 = New System.Windows.Forms.CheckBox
        Me.CheckBox14 = New System.Windows.Forms.CheckBox
        Me.CheckBox15 = New System.Windows.Forms.CheckBox
        Me.CheckBox16 = New System.Windows.Forms.CheckBox
        Me.CheckBox17 = New System.Windows.Forms.CheckBox
        Me.CheckBox18 = New System.Windows.Forms.CheckBox
        Me.CheckBox19 = New System.Windows.Forms.CheckBox
        Me.CheckBox20 = New System.Windows.Forms.CheckBox
        Me.AxDTPicker3 = New System.Windows.Forms.DateTimePicker
        Me.CheckBox21 = New System.Windows.Forms.CheckBox
        Me.CheckBox22 = New System.Windows.Forms.CheckBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.CheckBox23 = New System.Windows.Forms.CheckBox
        Me.CheckBox24 = New System.Windows.Forms.CheckBox
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.CheckBox25 = New System.Windows.Forms.CheckBox
        Me.CheckBox26 = New System.Windows.Forms.CheckBox
        Me.RadioButton4 = New System.Windows.Forms.RadioButton
        Me.RadioButton5 = New System.Windows.Forms.RadioButton
        Me.RadioButton6 = New System.Windows.Forms.RadioButton
        Me.AxDTPicker4 = New System.Windows.Forms.DateTimePicker
        Me.AxDTPicker5 = New System.Windows.Forms.DateTimePicker
        Me.AxDTPicker6 = New System.Windows.Forms.DateTimePicker
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.trvwEvUscita = New Microsoft.VisualBasic.Compatibility.VB6.TreeViewArray(Me.components)
        Me.txtArea = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.txtAzione = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.txtCR = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.txtCanale = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.txtConnessione = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.txtDialler = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.txtInseritore = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.txtLinea = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.txtMPE = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.txtModAscolto = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.txtNumMax = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.txtOptTelegest = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.txtPartizione = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.txtRitAtt = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.txtTSF = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.txtTastiera = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.txtTempoAllarme = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.txtUscita = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.txtUtenti = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.txtcliente = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.MainSplitContainer = New System.Windows.Forms.SplitContainer
        Me.TabControlTrees = New System.Windows.Forms.TabControl
        Me.TabPageCentale = New System.Windows.Forms.TabPage
        Me.TabPageHardware = New System.Windows.Forms.TabPage
        Me.SplitContainerContent = New System.Windows.Forms.SplitContainer
        Me.TabControlDocuments = New CustomTabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me.TabPage8 = New System.Windows.Forms.TabPage
        Me.TabPage9 = New System.Windows.Forms.TabPage
        Me.TabPage10 = New System.Windows.Forms.TabPage
        Me.TabPage11 = New System.Windows.Forms.TabPage
        Me.TabPage12 = New System.Windows.Forms.TabPage
        Me.TabPage13 = New System.Windows.Forms.TabPage
        Me.TabPage14 = New System.Windows.Forms.TabPage
        Me.TabPage15 = New System.Windows.Forms.TabPage
        Me.TabPage16 = New System.Windows.Forms.TabPage
        Me.TabPage17 = New System.Windows.Forms.TabPage
        Me.TabPage18 = New System.Windows.Forms.TabPage
        Me.TabPage19 = New System.Windows.Forms.TabPage
        Me.TabPage20 = New System.Windows.Forms.TabPage
        Me.TabPage21 = New System.Windows.Forms.TabPage
        Me.TabPage34 = New System.Windows.Forms.TabPage
        Me.TabPage35 = New System.Windows.Forms.TabPage
        Me.TabPage36 = New System.Windows.Forms.TabPage
        Me.TabPage37 = New System.Windows.Forms.TabPage
        Me.TabPage38 = New System.Windows.Forms.TabPage
        Me.TabPage39 = New System.Windows.Forms.TabPage
        Me.TabPage40 = New System.Windows.Forms.TabPage
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.AxDTPicker1 = New System.Windows.Forms.DateTimePicker
        Me.AxDTPicker2 = New System.Windows.Forms.DateTimePicker
        Me.lblInfo = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblNet = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblPort = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.TabPage23 = New System.Windows.Forms.TabPage
        Me.DipSwitch = New CE64DipSWArray(Me.components)
        Me.UpDnCanale = New NumericUpDownArray(Me.components)
        Me.UpDownArea = New NumericUpDownArray(Me.components)
        Me.UpDownLinea = New NumericUpDownArray(Me.components)
        Me.UpDownNumMax = New NumericUpDownArray(Me.components)
        Me.UpDownTSF = New NumericUpDownArray(Me.components)
        Me.UpDownUscita = New NumericUpDownArray(Me.components)
        Me.UpDownUtentePartizioni = New UpDownArray(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        CType(Me.CheckPar2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CmbCanaleVocabolario, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ListPart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkArea, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkAreaSuoni, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkAreeInseritore, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkAreeTastiera, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkAzioneWeek, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkBZTastiera, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkCanaleTele, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkCanaliAd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkEscluso, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkOptArea, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkOptDialler, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkOptTelefono, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkOptTelegest, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkOpzioniLinea, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkParOpz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkTastieraSuoni, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkUtentiAbiSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkoptUtente, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkoptcentrale, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkoptlineachiave, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbAzioneSuperTasto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbCmdSuperTasto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbHms, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbOptDialler, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbOptTelegest, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdAddFesta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdAggEvento, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdAggiorna, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdCanaliConn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdLineeAssociate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdModifica, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdUtentePartizioni, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdUtenteUscita, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdled, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.frAUtente, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._frAUtente_2.SuspendLayout()
        Me._frAUtente_0.SuspendLayout()
        Me.TableLayoutPanelUtente.SuspendLayout()
        Me._fraAttUser_1.SuspendLayout()
        Me._fraAttUser_0.SuspendLayout()
        CType(Me.fraAttUser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fraAzioni, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._fraAzioni_1.SuspendLayout()
        Me._fraAzioni_0.SuspendLayout()
        CType(Me.fraCanaliConn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._fraCanaliConn_1.SuspendLayout()
        Me._fraCanaliConn_0.SuspendLayout()
        CType(Me.fraOptArea, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._fraOptArea_4.SuspendLayout()
        Me._fraOptArea_2.SuspendLayout()
        CType(Me._UpDownArea_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._UpDownArea_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._UpDownArea_6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._UpDownArea_7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._fraOptArea_0.SuspendLayout()
        Me._fraOptArea_1.SuspendLayout()
        CType(Me.UpDownFineTempoUscita, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UpDownTempoAnd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._UpDownArea_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._UpDownArea_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._UpDownArea_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._UpDownArea_3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._fraOptArea_3.SuspendLayout()
        Me._fraOptArea_5.SuspendLayout()
        CType(Me.fraOptDialler, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._fraOptDialler_3.SuspendLayout()
        Me._fraOptDialler_2.SuspendLayout()
        Me._fraOptDialler_1.SuspendLayout()
        Me._fraOptDialler_0.SuspendLayout()
        CType(Me.fraOpzioniTastiera, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._fraOpzioniTastiera_4.SuspendLayout()
        Me._fraOpzioniTastiera_2.SuspendLayout()
        Me._fraUscita_7.SuspendLayout()
        CType(Me._UpDownUscita_2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._fraOpzioniTastiera_3.SuspendLayout()
        Me._fraOpzioniTastiera_1.SuspendLayout()
        Me._fraOpzioniTastiera_0.SuspendLayout()
        Me._fraUscita_5.SuspendLayout()
        Me._fraUscita_6.SuspendLayout()
        CType(Me.fraParCanale, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._fraParCanale_3.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me._frmCanaleTele_0.SuspendLayout()
        Me._frmCanaleTele_1.SuspendLayout()
        CType(Me._TabNumeri3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._fraParCanale_2.SuspendLayout()
        Me._frmCanaleSMS_2.SuspendLayout()
        CType(Me._TabNumeri2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._frmCanaleSMS_1.SuspendLayout()
        Me._frmCanaleSMS_0.SuspendLayout()
        Me._fraParCanale_1.SuspendLayout()
        Me.fraTrvwEvCanale.SuspendLayout()
        Me.trvwEventiCentraleVocalContainer.SuspendLayout()
        Me.fraCanaleMsgVocale.SuspendLayout()
        Me.Frame1.SuspendLayout()
        CType(Me._TabNumeri1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._UpDnCanale_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._UpDnCanale_5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._fraParCanale_0.SuspendLayout()
        Me.fraTrvwEvCanaleAD.SuspendLayout()
        Me.fraEventCodeMng.SuspendLayout()
        Me.Frame2.SuspendLayout()
        CType(Me._tabNumeri0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraCodRapporto.SuspendLayout()
        CType(Me.fraUscita, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._fraUscita_10.SuspendLayout()
        Me._fraUscita_9.SuspendLayout()
        Me._fraUscita_4.SuspendLayout()
        CType(Me._UpDownUscita_1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._fraUscita_3.SuspendLayout()
        CType(Me._UpDownUscita_0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._fraUscita_2.SuspendLayout()
        Me._fraUscita_1.SuspendLayout()
        Me._fraUscita_0.SuspendLayout()
        Me._fraUscita_8.SuspendLayout()
        CType(Me._UpDownUscita_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fralinea, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._fralinea_3.SuspendLayout()
        CType(Me._UpDownNumMax_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._UpDownNumMax_2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._fralinea_2.SuspendLayout()
        Me._fralinea_1.SuspendLayout()
        Me.fraTempiLinea.SuspendLayout()
        CType(Me._UpDownLinea_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._UpDownLinea_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._UpDownLinea_3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraTipoComando.SuspendLayout()
        CType(Me._UpDownNumMax_0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._fralinea_0.SuspendLayout()
        CType(Me.frmCanaleSMS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.frmCanaleTele, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblArea, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblAzione, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblAzioneSuperTasto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblAzioneTipo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCanaleVocabolo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCliente, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblConnessione, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCreditoSIM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblDialler, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblFineTempoUscita, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblInseritore, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblLinea, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblLineeAssociate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblMPE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblModAscolto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblModulOUT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblModuloIN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblModuloOUT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblNumMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblOptDialler, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblOptTelegest, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblPartArea, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblPartizione, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblProgOr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblRitAtt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblTSF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblTastiera, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblTempoAllarme, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblTempoAnd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblTimeLinea, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblUscita, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblUtenti, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblcanale, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lstCanaliConn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lstLineeAssociate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lstUtentePartizioni, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lstUtenteUscita, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optAreeModAudio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optAttUser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optAzioni, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optBilanciamento, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optDisattUser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optMPE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optNUscite, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optNlinee, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optOpzioniLinea, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optRLLCD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optRLLED, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optRLTastiera, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optRLTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optSensibilità, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optSicurezzaLed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optSicurezzaUscita, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optStatoLed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optStatoUscita, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optTipoAzione, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optTipoCanale, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optTipoComando, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optTipoUtente, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDocument, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._picDocument_20.SuspendLayout()
        Me.fraOptSuoniTastiera.SuspendLayout()
        Me._picDocument_19.SuspendLayout()
        Me.grpCom.SuspendLayout()
        Me.frmMPE.SuspendLayout()
        Me._picDocument_1.SuspendLayout()
        Me.TabControlAreaCentrale.SuspendLayout()
        Me.TabPage25.SuspendLayout()
        Me.grpArea.SuspendLayout()
        Me.TabPage26.SuspendLayout()
        Me.grpCen.SuspendLayout()
        Me.fraSF.SuspendLayout()
        CType(Me._UpDownTSF_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._UpDownTSF_1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraCodiceImp.SuspendLayout()
        Me._picDocument_16.SuspendLayout()
        Me.grpRub.SuspendLayout()
        Me._picDocument_5.SuspendLayout()
        Me.grpOut.SuspendLayout()
        Me.fraEventi.SuspendLayout()
        Me._picDocument_6.SuspendLayout()
        Me.grpTast.SuspendLayout()
        Me.fraTastiFunzione.SuspendLayout()
        Me.fraTastiLed.SuspendLayout()
        Me.FraEventiLed.SuspendLayout()
        CType(Me.UpDownTastiera, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._picDocument_4.SuspendLayout()
        Me.grpMod.SuspendLayout()
        CType(Me.grdModuloIN, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraNLinee.SuspendLayout()
        Me._picDocument_8.SuspendLayout()
        Me.grpModOut.SuspendLayout()
        CType(Me.grdModuloOUT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraNUscite.SuspendLayout()
        Me._picDocument_2.SuspendLayout()
        Me.grpPart.SuspendLayout()
        Me.frmParOpz.SuspendLayout()
        Me._picDocument_3.SuspendLayout()
        Me.grpLin.SuspendLayout()
        Me.fraSensibilità.SuspendLayout()
        CType(Me._UpDownLinea_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._UpDownLinea_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._UpDownLinea_5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraBilanciamento.SuspendLayout()
        Me.Picture1.SuspendLayout()
        Me._picDocument_18.SuspendLayout()
        Me.grpdial.SuspendLayout()
        Me._picDocument_9.SuspendLayout()
        Me.grpUt.SuspendLayout()
        Me.tabControlUtente.SuspendLayout()
        Me.TabPage22.SuspendLayout()
        Me.TabPage32.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TabPage33.SuspendLayout()
        Me.fraTipoUtente.SuspendLayout()
        Me.fraCodiceUtente.SuspendLayout()
        Me._picDocument_11.SuspendLayout()
        Me.grpParea.SuspendLayout()
        Me._picDocument_17.SuspendLayout()
        Me.grpCan.SuspendLayout()
        Me.TabControlChannelType.SuspendLayout()
        Me.TabPage28.SuspendLayout()
        Me.TabPage27.SuspendLayout()
        Me.TabPage29.SuspendLayout()
        Me.TabPage30.SuspendLayout()
        Me.fraTipoCanale.SuspendLayout()
        Me._picDocument_14.SuspendLayout()
        Me.grpAz.SuspendLayout()
        Me._picDocument_15.SuspendLayout()
        CType(Me.grdAzioni, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._picDocument_13.SuspendLayout()
        Me.fraProgOr.SuspendLayout()
        Me.grpProgOrCentrale.SuspendLayout()
        CType(Me.grdFeste, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._picDocument_7.SuspendLayout()
        Me.grpIns.SuspendLayout()
        Me._picDocument_12.SuspendLayout()
        Me.grpAscAmb.SuspendLayout()
        Me._picDocument_0.SuspendLayout()
        Me.groupInfo.SuspendLayout()
        Me.TabPage31.SuspendLayout()
        Me._picDocument_21.SuspendLayout()
        Me.grpLan.SuspendLayout()
        Me.infoLan.SuspendLayout()
        Me.fraPorts.SuspendLayout()
        Me.fraNetSett.SuspendLayout()
        Me._picDocument_22.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me._picDocument_23.SuspendLayout()
        CType(Me.ListaSensoriWL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._picDocument_24.SuspendLayout()
        CType(Me.ListaUsciteWL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._picDocument_25.SuspendLayout()
        CType(Me.ListaTelecomandiWL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._picDocument_26.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.IFR_Sen_grp_Filtro.SuspendLayout()
        Me._picDocument_27.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me._picDocument_28.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.CustomTabControl1.SuspendLayout()
        Me.TabPage24.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.trvwEvUscita, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtArea, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAzione, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCanale, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtConnessione, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDialler, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtInseritore, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLinea, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMPE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtModAscolto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNumMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOptTelegest, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPartizione, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRitAtt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTSF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTastiera, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTempoAllarme, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUscita, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUtenti, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtcliente, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainSplitContainer.Panel1.SuspendLayout()
        Me.MainSplitContainer.Panel2.SuspendLayout()
        Me.MainSplitContainer.SuspendLayout()
        Me.TabControlTrees.SuspendLayout()
        Me.TabPageCentale.SuspendLayout()
        Me.TabPageHardware.SuspendLayout()
        Me.SplitContainerContent.Panel1.SuspendLayout()
        Me.SplitContainerContent.Panel2.SuspendLayout()
        Me.SplitContainerContent.SuspendLayout()
        Me.TabControlDocuments.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.TabPage10.SuspendLayout()
        Me.TabPage11.SuspendLayout()
        Me.TabPage12.SuspendLayout()
        Me.TabPage13.SuspendLayout()
        Me.TabPage14.SuspendLayout()
        Me.TabPage15.SuspendLayout()
        Me.TabPage16.SuspendLayout()
        Me.TabPage17.SuspendLayout()
        Me.TabPage18.SuspendLayout()
        Me.TabPage19.SuspendLayout()
        Me.TabPage20.SuspendLayout()
        Me.TabPage21.SuspendLayout()
        Me.TabPage34.SuspendLayout()
        Me.TabPage35.SuspendLayout()
        Me.TabPage36.SuspendLayout()
        Me.TabPage37.SuspendLayout()
        Me.TabPage38.SuspendLayout()
        Me.TabPage39.SuspendLayout()
        Me.TabPage40.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.lblInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblNet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblPort, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DipSwitch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UpDnCanale, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UpDownArea, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UpDownLinea, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UpDownNumMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UpDownTSF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UpDownUscita, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UpDownUtentePartizioni, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ImgEventi
        '
        Me.ImgEventi.ImageStream = CType(resources.GetObject("ImgEventi.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgEventi.TransparentColor = System.Drawing.Color.Silver
        Me.ImgEventi.Images.SetKeyName(0, "NoSpunta")
        Me.ImgEventi.Images.SetKeyName(1, "Spunta")
        '
        'imglargeDocument
        '
        Me.imglargeDocument.ImageStream = CType(resources.GetObject("imglargeDocument.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imglargeDocument.TransparentColor = System.Drawing.Color.Empty
        Me.imglargeDocument.Images.SetKeyName(0, "Logo.png")
        Me.imglargeDocument.Images.SetKeyName(1, "AREA.png")
        Me.imglargeDocument.Images.SetKeyName(2, "Partizione.png")
        Me.imglargeDocument.Images.SetKeyName(3, "SchedaHW.png")
        Me.imglargeDocument.Images.SetKeyName(4, "UscitaNC.png")
        Me.imglargeDocument.Images.SetKeyName(5, "LineaBIL.png")
        Me.imglargeDocument.Images.SetKeyName(6, "LineaDBL.png")
        Me.imglargeDocument.Images.SetKeyName(7, "UscitaNO.png")
        Me.imglargeDocument.Images.SetKeyName(8, "LineaWRL.png")
        Me.imglargeDocument.Images.SetKeyName(9, "LineaNC.png")
        Me.imglargeDocument.Images.SetKeyName(10, "LineaNO.png")
        Me.imglargeDocument.Images.SetKeyName(11, "Uscita12V+.png")
        Me.imglargeDocument.Images.SetKeyName(12, "Uscita12V-.png")
        Me.imglargeDocument.Images.SetKeyName(13, "UscitaOC.png")
        Me.imglargeDocument.Images.SetKeyName(14, "Tastiera.png")
        Me.imglargeDocument.Images.SetKeyName(15, "Inseritore.png")
        Me.imglargeDocument.Images.SetKeyName(16, "Alimentatore.png")
        Me.imglargeDocument.Images.SetKeyName(17, "Sinottico.png")
        Me.imglargeDocument.Images.SetKeyName(18, "Internet.png")
        Me.imglargeDocument.Images.SetKeyName(19, "Ascolto.png")
        Me.imglargeDocument.Images.SetKeyName(20, "modem.ico")
        Me.imglargeDocument.Images.SetKeyName(21, "Utente.png")
        Me.imglargeDocument.Images.SetKeyName(22, "ProgOr.png")
        Me.imglargeDocument.Images.SetKeyName(23, "Feste.png")
        Me.imglargeDocument.Images.SetKeyName(24, "Rubrica.png")
        Me.imglargeDocument.Images.SetKeyName(25, "Canale.png")
        Me.imglargeDocument.Images.SetKeyName(26, "areacomune.png")
        Me.imglargeDocument.Images.SetKeyName(27, "Master.png")
        Me.imglargeDocument.Images.SetKeyName(28, "Amministratore.png")
        Me.imglargeDocument.Images.SetKeyName(29, "Installatore.png")
        Me.imglargeDocument.Images.SetKeyName(30, "conn_rj45_32.ico")
        Me.imglargeDocument.Images.SetKeyName(31, "rfid_sensor.ico")
        Me.imglargeDocument.Images.SetKeyName(32, "rfid_sensor.ico")
        Me.imglargeDocument.Images.SetKeyName(33, "remote_control.ico")
        Me.imglargeDocument.Images.SetKeyName(34, "Tastiera.ico")
        Me.imglargeDocument.Images.SetKeyName(35, "signal.ico")
        Me.imglargeDocument.Images.SetKeyName(36, "rete_casa.ico")
        Me.imglargeDocument.Images.SetKeyName(37, "wireless1.ico")
        Me.imglargeDocument.Images.SetKeyName(38, "siren.png")
        Me.imglargeDocument.Images.SetKeyName(39, "centrale.png")
        Me.imglargeDocument.Images.SetKeyName(40, "Rivelatore.png")
        Me.imglargeDocument.Images.SetKeyName(41, "Uscita.png")
        Me.imglargeDocument.Images.SetKeyName(42, "Modulo ingressi.png")
        Me.imglargeDocument.Images.SetKeyName(43, "Modulo uscite.png")
        '
        'lsvwDocument
        '
        Me.lsvwDocument.BackColor = System.Drawing.SystemColors.Window
        Me.lsvwDocument.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me._lsvwDocument_ColumnHeader_1, Me._lsvwDocument_ColumnHeader_2, Me._lsvwDocument_ColumnHeader_3})
        Me.lsvwDocument.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lsvwDocument.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lsvwDocument.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lsvwDocument.FullRowSelect = True
        Me.lsvwDocument.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lsvwDocument.HideSelection = False
        Me.lsvwDocument.LargeImageList = Me.imglargeDocument
        Me.lsvwDocument.Location = New System.Drawing.Point(0, 0)
        Me.lsvwDocument.Margin = New System.Windows.Forms.Padding(15, 3, 3, 3)
        Me.lsvwDocument.Name = "lsvwDocument"
        Me.lsvwDocument.Size = New System.Drawing.Size(784, 139)
        Me.lsvwDocument.SmallImageList = Me.imgsmallDocument
        Me.lsvwDocument.TabIndex = 10
        Me.lsvwDocument.UseCompatibleStateImageBehavior = False
        '
        '_lsvwDocument_ColumnHeader_1
        '
        Me._lsvwDocument_ColumnHeader_1.Tag = "1055"
        Me._lsvwDocument_ColumnHeader_1.Text = "Numero"
        Me._lsvwDocument_ColumnHeader_1.Width = 170
        '
        '_lsvwDocument_ColumnHeader_2
        '
        Me._lsvwDocument_ColumnHeader_2.Tag = "1056"
        Me._lsvwDocument_ColumnHeader_2.Text = "Descrizione"
        Me._lsvwDocument_ColumnHeader_2.Width = 170
        '
        '_lsvwDocument_ColumnHeader_3
        '
        Me._lsvwDocument_ColumnHeader_3.Tag = "1057"
        Me._lsvwDocument_ColumnHeader_3.Text = "Attiva"
        Me._lsvwDocument_ColumnHeader_3.Width = 170
        '
        'imgsmallDocument
        '
        Me.imgsmallDocument.ImageStream = CType(resources.GetObject("imgsmallDocument.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgsmallDocument.TransparentColor = System.Drawing.Color.Transparent
        Me.imgsmallDocument.Images.SetKeyName(0, "Logo.ico")
        Me.imgsmallDocument.Images.SetKeyName(1, "AREA.ICO")
        Me.imgsmallDocument.Images.SetKeyName(2, "Partizione.ico")
        Me.imgsmallDocument.Images.SetKeyName(3, "SchedaHW.ico")
        Me.imgsmallDocument.Images.SetKeyName(4, "LineaNC.ico")
        Me.imgsmallDocument.Images.SetKeyName(5, "LineaBIL.ico")
        Me.imgsmallDocument.Images.SetKeyName(6, "LineaDBL.ico")
        Me.imgsmallDocument.Images.SetKeyName(7, "LineaNO.ico")
        Me.imgsmallDocument.Images.SetKeyName(8, "LineaWRL.ico")
        Me.imgsmallDocument.Images.SetKeyName(9, "UscitaNC.ico")
        Me.imgsmallDocument.Images.SetKeyName(10, "UscitaNO.ico")
        Me.imgsmallDocument.Images.SetKeyName(11, "Uscita12V+.ico")
        Me.imgsmallDocument.Images.SetKeyName(12, "Uscita12V-.ico")
        Me.imgsmallDocument.Images.SetKeyName(13, "UscitaOC.ico")
        Me.imgsmallDocument.Images.SetKeyName(14, "Tastiera.ico")
        Me.imgsmallDocument.Images.SetKeyName(15, "Inseritore.ico")
        Me.imgsmallDocument.Images.SetKeyName(16, "Alimentatore.ico")
        Me.imgsmallDocument.Images.SetKeyName(17, "Sinottico.ico")
        Me.imgsmallDocument.Images.SetKeyName(18, "Internet.ico")
        Me.imgsmallDocument.Images.SetKeyName(19, "Ascolto.ico")
        Me.imgsmallDocument.Images.SetKeyName(20, "Dialler.ico")
        Me.imgsmallDocument.Images.SetKeyName(21, "Utente.ico")
        Me.imgsmallDocument.Images.SetKeyName(22, "ProgOr.ico")
        Me.imgsmallDocument.Images.SetKeyName(23, "Feste.ico")
        Me.imgsmallDocument.Images.SetKeyName(24, "Rubrica.ico")
        Me.imgsmallDocument.Images.SetKeyName(25, "Canale.ico")
        Me.imgsmallDocument.Images.SetKeyName(26, "areacomune.ico")
        Me.imgsmallDocument.Images.SetKeyName(27, "Master.ico")
        Me.imgsmallDocument.Images.SetKeyName(28, "Amministratore.ico")
        Me.imgsmallDocument.Images.SetKeyName(29, "Installatore.ico")
        Me.imgsmallDocument.Images.SetKeyName(30, "conn_rj45_32.ico")
        Me.imgsmallDocument.Images.SetKeyName(31, "rfid_sensor.ico")
        Me.imgsmallDocument.Images.SetKeyName(32, "rfid_sensor.ico")
        Me.imgsmallDocument.Images.SetKeyName(33, "remote_control.ico")
        Me.imgsmallDocument.Images.SetKeyName(34, "Tastiera.ico")
        Me.imgsmallDocument.Images.SetKeyName(35, "signal.ico")
        Me.imgsmallDocument.Images.SetKeyName(36, "rete_casa.ico")
        Me.imgsmallDocument.Images.SetKeyName(37, "wireless1.ico")
        Me.imgsmallDocument.Images.SetKeyName(38, "siren.png")
        Me.imgsmallDocument.Images.SetKeyName(39, "centrale.png")
        Me.imgsmallDocument.Images.SetKeyName(40, "Rivelatore.png")
        Me.imgsmallDocument.Images.SetKeyName(41, "Uscita.png")
        Me.imgsmallDocument.Images.SetKeyName(42, "Modulo ingressi.png")
        Me.imgsmallDocument.Images.SetKeyName(43, "Modulo uscite.png")
        '
        'trvwHardWare
        '
        Me.trvwHardWare.AllowDrop = True
        Me.trvwHardWare.CausesValidation = False
        Me.trvwHardWare.Dock = System.Windows.Forms.DockStyle.Fill
        Me.trvwHardWare.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.trvwHardWare.HideSelection = False
        Me.trvwHardWare.ImageIndex = 0
        Me.trvwHardWare.ImageList = Me.imglargeDocument
        Me.trvwHardWare.Indent = 12
        Me.trvwHardWare.Location = New System.Drawing.Point(0, 0)
        Me.trvwHardWare.Name = "trvwHardWare"
        Me.trvwHardWare.SelectedImageIndex = 0
        Me.trvwHardWare.Size = New System.Drawing.Size(322, 646)
        Me.trvwHardWare.TabIndex = 27
        '
        'trvwCentrale
        '
        Me.trvwCentrale.AllowDrop = True
        Me.trvwCentrale.CausesValidation = False
        Me.trvwCentrale.Dock = System.Windows.Forms.DockStyle.Fill
        Me.trvwCentrale.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.trvwCentrale.HideSelection = False
        Me.trvwCentrale.ImageIndex = 0
        Me.trvwCentrale.ImageList = Me.imgsmallDocument
        Me.trvwCentrale.Indent = 12
        Me.trvwCentrale.ItemHeight = 32
        Me.trvwCentrale.Location = New System.Drawing.Point(0, 0)
        Me.trvwCentrale.Margin = New System.Windows.Forms.Padding(0, 3, 1, 1)
        Me.trvwCentrale.Name = "trvwCentrale"
        Me.trvwCentrale.SelectedImageIndex = 0
        Me.trvwCentrale.Size = New System.Drawing.Size(322, 646)
        Me.trvwCentrale.TabIndex = 9
        '
        '_CheckPar2_8
        '
        Me._CheckPar2_8.BackColor = System.Drawing.SystemColors.Control
        Me._CheckPar2_8.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._CheckPar2_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._CheckPar2_8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._CheckPar2_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckPar2.SetIndex(Me._CheckPar2_8, CType(8, Short))
        Me._CheckPar2_8.Location = New System.Drawing.Point(389, 19)
        Me._CheckPar2_8.Name = "_CheckPar2_8"
        Me._CheckPar2_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CheckPar2_8.Size = New System.Drawing.Size(24, 17)
        Me._CheckPar2_8.TabIndex = 790
        Me._CheckPar2_8.Text = "T"
        Me._CheckPar2_8.UseVisualStyleBackColor = False
        Me._CheckPar2_8.Visible = False
        '
        '_CmbCanaleVocabolario_0
        '
        Me._CmbCanaleVocabolario_0.BackColor = System.Drawing.SystemColors.Window
        Me._CmbCanaleVocabolario_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmbCanaleVocabolario_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._CmbCanaleVocabolario_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._CmbCanaleVocabolario_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbCanaleVocabolario.SetIndex(Me._CmbCanaleVocabolario_0, CType(0, Short))
        Me._CmbCanaleVocabolario_0.Location = New System.Drawing.Point(79, 56)
        Me._CmbCanaleVocabolario_0.Name = "_CmbCanaleVocabolario_0"
        Me._CmbCanaleVocabolario_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmbCanaleVocabolario_0.Size = New System.Drawing.Size(124, 22)
        Me._CmbCanaleVocabolario_0.TabIndex = 627
        '
        '_CmbCanaleVocabolario_1
        '
        Me._CmbCanaleVocabolario_1.BackColor = System.Drawing.SystemColors.Window
        Me._CmbCanaleVocabolario_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmbCanaleVocabolario_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._CmbCanaleVocabolario_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._CmbCanaleVocabolario_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbCanaleVocabolario.SetIndex(Me._CmbCanaleVocabolario_1, CType(1, Short))
        Me._CmbCanaleVocabolario_1.Location = New System.Drawing.Point(209, 55)
        Me._CmbCanaleVocabolario_1.Name = "_CmbCanaleVocabolario_1"
        Me._CmbCanaleVocabolario_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmbCanaleVocabolario_1.Size = New System.Drawing.Size(124, 22)
        Me._CmbCanaleVocabolario_1.TabIndex = 626
        '
        '_CmbCanaleVocabolario_2
        '
        Me._CmbCanaleVocabolario_2.BackColor = System.Drawing.SystemColors.Window
        Me._CmbCanaleVocabolario_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmbCanaleVocabolario_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._CmbCanaleVocabolario_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._CmbCanaleVocabolario_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbCanaleVocabolario.SetIndex(Me._CmbCanaleVocabolario_2, CType(2, Short))
        Me._CmbCanaleVocabolario_2.Location = New System.Drawing.Point(339, 55)
        Me._CmbCanaleVocabolario_2.Name = "_CmbCanaleVocabolario_2"
        Me._CmbCanaleVocabolario_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmbCanaleVocabolario_2.Size = New System.Drawing.Size(124, 22)
        Me._CmbCanaleVocabolario_2.TabIndex = 625
        '
        '_CmbCanaleVocabolario_3
        '
        Me._CmbCanaleVocabolario_3.BackColor = System.Drawing.SystemColors.Window
        Me._CmbCanaleVocabolario_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmbCanaleVocabolario_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._CmbCanaleVocabolario_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._CmbCanaleVocabolario_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbCanaleVocabolario.SetIndex(Me._CmbCanaleVocabolario_3, CType(3, Short))
        Me._CmbCanaleVocabolario_3.Location = New System.Drawing.Point(469, 55)
        Me._CmbCanaleVocabolario_3.Name = "_CmbCanaleVocabolario_3"
        Me._CmbCanaleVocabolario_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmbCanaleVocabolario_3.Size = New System.Drawing.Size(124, 22)
        Me._CmbCanaleVocabolario_3.TabIndex = 624
        '
        '_ListPart_1
        '
        Me._ListPart_1.BackColor = System.Drawing.SystemColors.Window
        Me._ListPart_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._ListPart_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ListPart_1.ForeColor = System.Drawing.SystemColors.WindowText
    End Sub
#End Region
End Class
