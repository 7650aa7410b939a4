Partial Friend Class frmMain
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MainMenu = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNuovo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWizard = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuApri = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuChiudi = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSeparatore = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSalva = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSeparatore1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuImporta = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEsporta = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSeparatore2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuStampe = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrintSetup = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuStampa = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAnteprima = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSeparatore3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEsci = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuVisualizza = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuVisToolBar = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuToolBars_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuToolBars_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuToolBars_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuToolBars_4 = New System.Windows.Forms.ToolStripSeparator()
        Me._mnuToolBars_5 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuToolBars_6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSeparatore4 = New System.Windows.Forms.ToolStripSeparator()
        Me._mnuVisTipo_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuVisTipo_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuVisTipo_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuVisTipo_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuStrumenti = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLingua = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuSetLingua_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuSetLingua_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuSetLingua_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuSetLingua_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuSetLingua_4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSeparatore5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuOperatori = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSeparatore6 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuActivities = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSetReport = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSetConn = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuConnessioni = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTastieraRemota = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTelegestione = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSeparatore7 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuScaricoEventi = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSeparatore9 = New System.Windows.Forms.ToolStripSeparator()
        Me._mnuBackUp_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuBackUp_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuUpload = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDownLoad = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWindow = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWindowTileHorizontal = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWindowTileVertical = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWindowCascade = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWindowArrangeIcons = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPopUpTree = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuAddElement_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuAddElement_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuAddElement_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSeparatore8 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCopia = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuIncolla = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSeparatore12 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuDelElement = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuVisToolBarPopup = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToBeCompletedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TopToolStripPanel = New System.Windows.Forms.ToolStripPanel()
        Me.tlbStandard = New System.Windows.Forms.ToolStrip()
        Me._tlbStandard_Button1 = New System.Windows.Forms.ToolStripButton()
        Me._tlbStandard_Button2 = New System.Windows.Forms.ToolStripButton()
        Me._tlbStandard_Button3 = New System.Windows.Forms.ToolStripButton()
        Me._tlbStandard_Button4 = New System.Windows.Forms.ToolStripSeparator()
        Me._tlbStandard_Button5 = New System.Windows.Forms.ToolStripSplitButton()
        Me._tlbStandard_Button5_ButtonMenu1 = New System.Windows.Forms.ToolStripMenuItem()
        Me._tlbStandard_Button5_ButtonMenu2 = New System.Windows.Forms.ToolStripMenuItem()
        Me._tlbStandard_Button6 = New System.Windows.Forms.ToolStripSeparator()
        Me._tlbStandard_Button7 = New System.Windows.Forms.ToolStripSplitButton()
        Me._tlbStandard_Button7_ButtonMenu1 = New System.Windows.Forms.ToolStripMenuItem()
        Me._tlbStandard_Button7_ButtonMenu2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.tspRepository = New System.Windows.Forms.ToolStripButton()
        Me.tlbVisualizza = New System.Windows.Forms.ToolStrip()
        Me._tlbVisualizza_Button1 = New System.Windows.Forms.ToolStripButton()
        Me._tlbVisualizza_Button2 = New System.Windows.Forms.ToolStripButton()
        Me._tlbVisualizza_Button3 = New System.Windows.Forms.ToolStripButton()
        Me._tlbVisualizza_Button4 = New System.Windows.Forms.ToolStripButton()
        Me.tlbConnessione = New System.Windows.Forms.ToolStrip()
        Me.cmbPort = New System.Windows.Forms.ToolStripComboBox()
        Me.cmbBps = New System.Windows.Forms.ToolStripComboBox()
        Me.chkModem = New ToolStripCheckBox()
        Me.cmdOption = New System.Windows.Forms.ToolStripButton()
        Me.cmdMainConnect = New System.Windows.Forms.ToolStripButton()
        Me.cmdChSessione = New System.Windows.Forms.ToolStripButton()
        Me.cmdConnessione = New System.Windows.Forms.ToolStripButton()
        Me.cmdLogin = New System.Windows.Forms.ToolStripButton()
        Me.tlbGauge = New System.Windows.Forms.ToolStrip()
        Me.lblGauge1 = New System.Windows.Forms.ToolStripLabel()
        Me.prgBarGauge1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.sbStatusBar = New System.Windows.Forms.StatusStrip()
        Me._sbStatusBar_Panel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._sbStatusBar_Panel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._sbStatusBar_Panel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._sbStatusBar_Panel4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblGauge = New System.Windows.Forms.ToolStripStatusLabel()
        Me.prgBarGauge = New System.Windows.Forms.ToolStripProgressBar()
        Me._sbStatusBar_Panel6 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._sbStatusBar_Panel7 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.CicloLocale = New System.Windows.Forms.Timer(Me.components)
        Me.ImgStandard = New System.Windows.Forms.ImageList(Me.components)
        Me.dlgCommonDialogOpen = New System.Windows.Forms.OpenFileDialog()
        Me.dlgCommonDialogSave = New System.Windows.Forms.SaveFileDialog()
        Me.dlgCommonDialogPrint = New System.Windows.Forms.PrintDialog()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.mnuAddElement = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me.mnuBackUp = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me.mnuSetLingua = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me.mnuToolBars = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me.mnuVisTipo = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me.chkAree = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
        CType(Me.mnuAddElement, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnuBackUp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnuSetLingua, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnuToolBars, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnuVisTipo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkAree, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainMenu.SuspendLayout()
        Me.TopToolStripPanel.SuspendLayout()
        Me.tlbStandard.SuspendLayout()
        Me.tlbVisualizza.SuspendLayout()
        Me.tlbConnessione.SuspendLayout()
        Me.tlbGauge.SuspendLayout()
        Me.sbStatusBar.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu
        '
        Me.MainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuVisualizza, Me.mnuStrumenti, Me.mnuConnessioni, Me.mnuWindow, Me.mnuHelp, Me.mnuPopUpTree})
        Me.MainMenu.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu.MdiWindowListItem = Me.mnuWindow
        Me.MainMenu.Name = "MainMenu"
        Me.MainMenu.Size = New System.Drawing.Size(800, 24)
        Me.MainMenu.TabIndex = 0
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNuovo, Me.mnuWizard, Me.mnuApri, Me.mnuChiudi, Me.mnuSeparatore, Me.mnuSalva, Me.mnuSaveAs, Me.mnuSeparatore1, Me.mnuImporta, Me.mnuEsporta, Me.mnuSeparatore2, Me.mnuStampe, Me.mnuSeparatore3, Me.mnuEsci})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Text = "8300"
        '
        'mnuNuovo
        '
        Me.mnuNuovo.Name = "mnuNuovo"
        Me.mnuNuovo.Text = "8301"
        '
        'mnuWizard
        '
        Me.mnuWizard.Name = "mnuWizard"
        Me.mnuWizard.Text = "8313"
        Me.mnuWizard.Visible = False
        '
        'mnuApri
        '
        Me.mnuApri.Name = "mnuApri"
        Me.mnuApri.Text = "8302"
        '
        'mnuChiudi
        '
        Me.mnuChiudi.Name = "mnuChiudi"
        Me.mnuChiudi.Text = "8303"
        '
        'mnuSeparatore
        '
        Me.mnuSeparatore.Name = "mnuSeparatore"
        '
        'mnuSalva
        '
        Me.mnuSalva.Name = "mnuSalva"
        Me.mnuSalva.Text = "8304"
        '
        'mnuSaveAs
        '
        Me.mnuSaveAs.Name = "mnuSaveAs"
        Me.mnuSaveAs.Text = "8305"
        '
        'mnuSeparatore1
        '
        Me.mnuSeparatore1.Name = "mnuSeparatore1"
        '
        'mnuImporta
        '
        Me.mnuImporta.Name = "mnuImporta"
        Me.mnuImporta.Text = "8306"
        '
        'mnuEsporta
        '
        Me.mnuEsporta.Name = "mnuEsporta"
        Me.mnuEsporta.Text = "8307"
        '
        'mnuSeparatore2
        '
        Me.mnuSeparatore2.Name = "mnuSeparatore2"
        '
        'mnuStampe
        '
        Me.mnuStampe.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPrintSetup, Me.mnuStampa, Me.mnuAnteprima})
        Me.mnuStampe.Name = "mnuStampe"
        Me.mnuStampe.Text = "8308"
        '
        'mnuPrintSetup
        '
        Me.mnuPrintSetup.Name = "mnuPrintSetup"
        Me.mnuPrintSetup.Text = "8309"
        '
        'mnuStampa
        '
        Me.mnuStampa.Name = "mnuStampa"
        Me.mnuStampa.Text = "8310"
        '
        'mnuAnteprima
        '
        Me.mnuAnteprima.Name = "mnuAnteprima"
        Me.mnuAnteprima.Text = "8311"
        '
        'mnuSeparatore3
        '
        Me.mnuSeparatore3.Name = "mnuSeparatore3"
        '
        'mnuEsci
        '
        Me.mnuEsci.Name = "mnuEsci"
        Me.mnuEsci.Text = "8312"
        '
        'mnuVisualizza
        '
        Me.mnuVisualizza.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuVisToolBar, Me.mnuSeparatore4, Me._mnuVisTipo_0, Me._mnuVisTipo_1, Me._mnuVisTipo_2, Me._mnuVisTipo_3})
        Me.mnuVisualizza.Name = "mnuVisualizza"
        Me.mnuVisualizza.Text = "8314"
        '
        'mnuVisToolBar
        '
        Me.mnuVisToolBar.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mnuToolBars_1, Me._mnuToolBars_2, Me._mnuToolBars_3, Me._mnuToolBars_4, Me._mnuToolBars_5, Me._mnuToolBars_6})
        Me.mnuVisToolBar.Name = "mnuVisToolBar"
        Me.mnuVisToolBar.Text = "8315"
        '
        '_mnuToolBars_1
        '
        Me.mnuToolBars.SetIndex(Me._mnuToolBars_1, CType(1, Short))
        Me._mnuToolBars_1.Name = "_mnuToolBars_1"
        Me._mnuToolBars_1.Text = "8316"
        Me._mnuToolBars_1.Checked = True
        '
        '_mnuToolBars_2
        '
        Me.mnuToolBars.SetIndex(Me._mnuToolBars_2, CType(2, Short))
        Me._mnuToolBars_2.Name = "_mnuToolBars_2"
        Me._mnuToolBars_2.Text = "8317"
        Me._mnuToolBars_2.Checked = True
        '
        '_mnuToolBars_3
        '
        Me.mnuToolBars.SetIndex(Me._mnuToolBars_3, CType(3, Short))
        Me._mnuToolBars_3.Name = "_mnuToolBars_3"
        Me._mnuToolBars_3.Text = "8318"
        Me._mnuToolBars_3.Visible = False
        '
        '_mnuToolBars_4
        '
        Me._mnuToolBars_4.Name = "_mnuToolBars_4"
        '
        '_mnuToolBars_5
        '
        Me.mnuToolBars.SetIndex(Me._mnuToolBars_5, CType(5, Short))
        Me._mnuToolBars_5.Name = "_mnuToolBars_5"
        Me._mnuToolBars_5.Text = "8319"
        Me._mnuToolBars_5.Checked = True
        '
        '_mnuToolBars_6
        '
        Me.mnuToolBars.SetIndex(Me._mnuToolBars_6, CType(6, Short))
        Me._mnuToolBars_6.Name = "_mnuToolBars_6"
        Me._mnuToolBars_6.Text = "8320"
        Me._mnuToolBars_6.Visible = False
        '
        'mnuSeparatore4
        '
        Me.mnuSeparatore4.Name = "mnuSeparatore4"
        '
        '_mnuVisTipo_0
        '
        Me.mnuVisTipo.SetIndex(Me._mnuVisTipo_0, CType(0, Short))
        Me._mnuVisTipo_0.Name = "_mnuVisTipo_0"
        Me._mnuVisTipo_0.Text = "8321"
        '
        '_mnuVisTipo_1
        '
        Me.mnuVisTipo.SetIndex(Me._mnuVisTipo_1, CType(1, Short))
        Me._mnuVisTipo_1.Name = "_mnuVisTipo_1"
        Me._mnuVisTipo_1.Text = "8322"
        '
        '_mnuVisTipo_2
        '
        Me.mnuVisTipo.SetIndex(Me._mnuVisTipo_2, CType(2, Short))
        Me._mnuVisTipo_2.Name = "_mnuVisTipo_2"
        Me._mnuVisTipo_2.Text = "8323"
        '
        '_mnuVisTipo_3
        '
        Me.mnuVisTipo.SetIndex(Me._mnuVisTipo_3, CType(3, Short))
        Me._mnuVisTipo_3.Name = "_mnuVisTipo_3"
        Me._mnuVisTipo_3.Text = "8324"
        '
        'mnuStrumenti
        '
        Me.mnuStrumenti.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuLingua, Me.mnuSeparatore5, Me.mnuOperatori, Me.mnuSeparatore6, Me.mnuActivities, Me.mnuSetReport, Me.ToolStripMenuItem2, Me.mnuSeparator11, Me.mnuSetConn})
        Me.mnuStrumenti.Name = "mnuStrumenti"
        Me.mnuStrumenti.Text = "8331"
        '
        'mnuLingua
        '
        Me.mnuLingua.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mnuSetLingua_0, Me._mnuSetLingua_1, Me._mnuSetLingua_2, Me._mnuSetLingua_3, Me._mnuSetLingua_4})
        Me.mnuLingua.Name = "mnuLingua"
        Me.mnuLingua.Text = "8325"
        '
        '_mnuSetLingua_0
        '
        Me.mnuSetLingua.SetIndex(Me._mnuSetLingua_0, CType(0, Short))
        Me._mnuSetLingua_0.Name = "_mnuSetLingua_0"
        Me._mnuSetLingua_0.Text = "8326"
        '
        '_mnuSetLingua_1
        '
        Me.mnuSetLingua.SetIndex(Me._mnuSetLingua_1, CType(1, Short))
        Me._mnuSetLingua_1.Name = "_mnuSetLingua_1"
        Me._mnuSetLingua_1.Text = "8327"
        '
        '_mnuSetLingua_2
        '
        Me.mnuSetLingua.SetIndex(Me._mnuSetLingua_2, CType(2, Short))
        Me._mnuSetLingua_2.Name = "_mnuSetLingua_2"
        Me._mnuSetLingua_2.Text = "8328"
        '
        '_mnuSetLingua_3
        '
        Me.mnuSetLingua.SetIndex(Me._mnuSetLingua_3, CType(3, Short))
        Me._mnuSetLingua_3.Name = "_mnuSetLingua_3"
        Me._mnuSetLingua_3.Text = "8329"
        Me._mnuSetLingua_3.Visible = False
        '
        '_mnuSetLingua_4
        '
        Me.mnuSetLingua.SetIndex(Me._mnuSetLingua_4, CType(4, Short))
        Me._mnuSetLingua_4.Name = "_mnuSetLingua_4"
        Me._mnuSetLingua_4.Text = "8330"
        Me._mnuSetLingua_4.Visible = False
        '
        'mnuSeparatore5
        '
        Me.mnuSeparatore5.Name = "mnuSeparatore5"
        '
        'mnuOperatori
        '
        Me.mnuOperatori.Name = "mnuOperatori"
        Me.mnuOperatori.Text = "8332"
        '
        'mnuSeparatore6
        '
        Me.mnuSeparatore6.Name = "mnuSeparatore6"
        '
        'mnuActivities
        '
        Me.mnuActivities.Name = "mnuActivities"
        Me.mnuActivities.Text = "8333"
        '
        'mnuSetReport
        '
        Me.mnuSetReport.Name = "mnuSetReport"
        Me.mnuSetReport.Text = "8334"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Text = "8336"
        '
        'mnuSeparator11
        '
        Me.mnuSeparator11.Name = "mnuSeparator11"
        '
        'mnuSetConn
        '
        Me.mnuSetConn.Name = "mnuSetConn"
        Me.mnuSetConn.Text = "8335"
        '
        'mnuConnessioni
        '
        Me.mnuConnessioni.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTastieraRemota, Me.mnuTelegestione, Me.mnuSeparatore7, Me.mnuScaricoEventi, Me.mnuSeparatore9, Me._mnuBackUp_0, Me._mnuBackUp_1, Me.mnuSeparator10, Me.mnuUpload, Me.mnuDownLoad})
        Me.mnuConnessioni.Name = "mnuConnessioni"
        Me.mnuConnessioni.Text = "8337"
        '
        'mnuTastieraRemota
        '
        Me.mnuTastieraRemota.Name = "mnuTastieraRemota"
        Me.mnuTastieraRemota.Text = "8338"
        '
        'mnuTelegestione
        '
        Me.mnuTelegestione.Name = "mnuTelegestione"
        Me.mnuTelegestione.Text = "8339"
        '
        'mnuSeparatore7
        '
        Me.mnuSeparatore7.Name = "mnuSeparatore7"
        '
        'mnuScaricoEventi
        '
        Me.mnuScaricoEventi.Name = "mnuScaricoEventi"
        Me.mnuScaricoEventi.Text = "8340"
        '
        'mnuSeparatore9
        '
        Me.mnuSeparatore9.Name = "mnuSeparatore9"
        '
        '_mnuBackUp_0
        '
        Me.mnuBackUp.SetIndex(Me._mnuBackUp_0, CType(0, Short))
        Me._mnuBackUp_0.Name = "_mnuBackUp_0"
        Me._mnuBackUp_0.Text = "8341"
        '
        '_mnuBackUp_1
        '
        Me.mnuBackUp.SetIndex(Me._mnuBackUp_1, CType(1, Short))
        Me._mnuBackUp_1.Name = "_mnuBackUp_1"
        Me._mnuBackUp_1.Text = "8342"
        '
        'mnuSeparator10
        '
        Me.mnuSeparator10.Name = "mnuSeparator10"
        '
        'mnuUpload
        '
        Me.mnuUpload.Name = "mnuUpload"
        Me.mnuUpload.Text = "8343"
        '
        'mnuDownLoad
        '
        Me.mnuDownLoad.Name = "mnuDownLoad"
        Me.mnuDownLoad.Text = "8344"
        '
        'mnuWindow
        '
        Me.mnuWindow.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuWindowTileHorizontal, Me.mnuWindowTileVertical, Me.mnuWindowCascade, Me.mnuWindowArrangeIcons})
        Me.mnuWindow.Name = "mnuWindow"
        Me.mnuWindow.Text = "8345"
        '
        'mnuWindowTileHorizontal
        '
        Me.mnuWindowTileHorizontal.Name = "mnuWindowTileHorizontal"
        Me.mnuWindowTileHorizontal.Text = "8346"
        '
        'mnuWindowTileVertical
        '
        Me.mnuWindowTileVertical.Name = "mnuWindowTileVertical"
        Me.mnuWindowTileVertical.Text = "8347"
        '
        'mnuWindowCascade
        '
        Me.mnuWindowCascade.Name = "mnuWindowCascade"
        Me.mnuWindowCascade.Text = "8348"
        '
        'mnuWindowArrangeIcons
        '
        Me.mnuWindowArrangeIcons.Name = "mnuWindowArrangeIcons"
        Me.mnuWindowArrangeIcons.Text = "8349"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpAbout})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Text = "8350"
        '
        'mnuHelpAbout
        '
        Me.mnuHelpAbout.Name = "mnuHelpAbout"
        Me.mnuHelpAbout.Text = "8351"
        '
        'mnuPopUpTree
        '
        Me.mnuPopUpTree.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mnuAddElement_0, Me._mnuAddElement_1, Me._mnuAddElement_2, Me.mnuSeparatore8, Me.mnuCopia, Me.mnuIncolla, Me.mnuSeparatore12, Me.mnuDelElement})
        Me.mnuPopUpTree.Name = "mnuPopUpTree"
        Me.mnuPopUpTree.Text = "8352"
        Me.mnuPopUpTree.Visible = False
        '
        '_mnuAddElement_0
        '
        Me.mnuAddElement.SetIndex(Me._mnuAddElement_0, CType(0, Short))
        Me._mnuAddElement_0.Name = "_mnuAddElement_0"
        Me._mnuAddElement_0.Text = "8353"
        '
        '_mnuAddElement_1
        '
        Me.mnuAddElement.SetIndex(Me._mnuAddElement_1, CType(1, Short))
        Me._mnuAddElement_1.Name = "_mnuAddElement_1"
        Me._mnuAddElement_1.Text = "8353"
        '
        '_mnuAddElement_2
        '
        Me.mnuAddElement.SetIndex(Me._mnuAddElement_2, CType(2, Short))
        Me._mnuAddElement_2.Name = "_mnuAddElement_2"
        Me._mnuAddElement_2.Text = "8353"
        '
        'mnuSeparatore8
        '
        Me.mnuSeparatore8.Name = "mnuSeparatore8"
        '
        'mnuCopia
        '
        Me.mnuCopia.Name = "mnuCopia"
        Me.mnuCopia.Text = "8354"
        '
        'mnuIncolla
        '
        Me.mnuIncolla.Name = "mnuIncolla"
        Me.mnuIncolla.Text = "8355"
        '
        'mnuSeparatore12
        '
        Me.mnuSeparatore12.Name = "mnuSeparatore12"
        '
        'mnuDelElement
        '
        Me.mnuDelElement.Name = "mnuDelElement"
        Me.mnuDelElement.Text = "8356"
        '
        'mnuVisToolBarPopup
        '
        Me.mnuVisToolBarPopup.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToBeCompletedToolStripMenuItem})
        Me.mnuVisToolBarPopup.Name = "mnuVisToolBarPopup"
        '
        'ToBeCompletedToolStripMenuItem
        '
        Me.ToBeCompletedToolStripMenuItem.Name = "ToBeCompletedToolStripMenuItem"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        '
        'ImgStandard
        '
        Me.ImgStandard.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImgStandard.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImgStandard.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgStandard.Images.Add("Nuovo", New System.Drawing.Bitmap(16, 16))
        Me.ImgStandard.Images.Add("Apri", New System.Drawing.Bitmap(16, 16))
        Me.ImgStandard.Images.Add("Salva", New System.Drawing.Bitmap(16, 16))
        Me.ImgStandard.Images.Add("UpLoad", New System.Drawing.Bitmap(16, 16))
        Me.ImgStandard.Images.Add("DnLoad", New System.Drawing.Bitmap(16, 16))
        Me.ImgStandard.Images.Add("Stampa", New System.Drawing.Bitmap(16, 16))
        Me.ImgStandard.Images.Add("Anteprima", New System.Drawing.Bitmap(16, 16))
        Me.ImgStandard.Images.Add("IconeGrandi", New System.Drawing.Bitmap(16, 16))
        Me.ImgStandard.Images.Add("IconePiccole", New System.Drawing.Bitmap(16, 16))
        Me.ImgStandard.Images.Add("Elenco", New System.Drawing.Bitmap(16, 16))
        Me.ImgStandard.Images.Add("Dettagli", New System.Drawing.Bitmap(16, 16))
        Me.ImgStandard.Images.Add("Wizard", New System.Drawing.Bitmap(16, 16))
        Me.ImgStandard.Images.Add("Repository", New System.Drawing.Bitmap(16, 16))
        '
        'TopToolStripPanel
        '
        Me.TopToolStripPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.TopToolStripPanel.Name = "TopToolStripPanel"
        Me.TopToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.TopToolStripPanel.RowMargin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.TopToolStripPanel.Join(Me.tlbStandard, 0)
        Me.TopToolStripPanel.Join(Me.tlbVisualizza, 0)
        Me.TopToolStripPanel.Join(Me.tlbConnessione, 0)
        Me.TopToolStripPanel.Join(Me.tlbGauge, 0)
        '
        'tlbStandard
        '
        Me.tlbStandard.Dock = System.Windows.Forms.DockStyle.None
        Me.tlbStandard.Location = New System.Drawing.Point(3, 0)
        Me.tlbStandard.ImageList = Me.ImgStandard
        Me.tlbStandard.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._tlbStandard_Button1, Me._tlbStandard_Button2, Me._tlbStandard_Button3, Me._tlbStandard_Button4, Me._tlbStandard_Button5, Me._tlbStandard_Button6, Me._tlbStandard_Button7, Me.ToolStripButton1, Me.tspRepository})
        Me.tlbStandard.Name = "tlbStandard"
        '
        '_tlbStandard_Button1
        '
        Me._tlbStandard_Button1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._tlbStandard_Button1.ImageKey = "Nuovo"
        Me._tlbStandard_Button1.Tag = "8301"
        Me._tlbStandard_Button1.Name = "_tlbStandard_Button1"
        '
        '_tlbStandard_Button2
        '
        Me._tlbStandard_Button2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._tlbStandard_Button2.ImageKey = "Apri"
        Me._tlbStandard_Button2.Tag = "8302"
        Me._tlbStandard_Button2.Name = "_tlbStandard_Button2"
        '
        '_tlbStandard_Button3
        '
        Me._tlbStandard_Button3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._tlbStandard_Button3.ImageKey = "Salva"
        Me._tlbStandard_Button3.Tag = "8304"
        Me._tlbStandard_Button3.Name = "_tlbStandard_Button3"
        '
        '_tlbStandard_Button4
        '
        Me._tlbStandard_Button4.Name = "_tlbStandard_Button4"
        '
        '_tlbStandard_Button5
        '
        Me._tlbStandard_Button5.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._tlbStandard_Button5_ButtonMenu1, Me._tlbStandard_Button5_ButtonMenu2})
        Me._tlbStandard_Button5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._tlbStandard_Button5.ImageKey = "Stampa"
        Me._tlbStandard_Button5.Tag = "8308"
        Me._tlbStandard_Button5.Name = "_tlbStandard_Button5"
        '
        '_tlbStandard_Button5_ButtonMenu1
        '
        Me._tlbStandard_Button5_ButtonMenu1.Name = "_tlbStandard_Button5_ButtonMenu1"
        Me._tlbStandard_Button5_ButtonMenu1.Tag = "8310"
        '
        '_tlbStandard_Button5_ButtonMenu2
        '
        Me._tlbStandard_Button5_ButtonMenu2.Name = "_tlbStandard_Button5_ButtonMenu2"
        Me._tlbStandard_Button5_ButtonMenu2.Tag = "8311"
        '
        '_tlbStandard_Button6
        '
        Me._tlbStandard_Button6.Name = "_tlbStandard_Button6"
        '
        '_tlbStandard_Button7
        '
        Me._tlbStandard_Button7.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._tlbStandard_Button7_ButtonMenu1, Me._tlbStandard_Button7_ButtonMenu2})
        Me._tlbStandard_Button7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._tlbStandard_Button7.ImageKey = "DnLoad"
        Me._tlbStandard_Button7.Tag = "8344"
        Me._tlbStandard_Button7.Name = "_tlbStandard_Button7"
        '
        '_tlbStandard_Button7_ButtonMenu1
        '
        Me._tlbStandard_Button7_ButtonMenu1.Name = "_tlbStandard_Button7_ButtonMenu1"
        Me._tlbStandard_Button7_ButtonMenu1.Tag = "8343"
        '
        '_tlbStandard_Button7_ButtonMenu2
        '
        Me._tlbStandard_Button7_ButtonMenu2.Name = "_tlbStandard_Button7_ButtonMenu2"
        Me._tlbStandard_Button7_ButtonMenu2.Tag = "8344"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.ImageKey = "Wizard"
        Me.ToolStripButton1.Tag = "8313"
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Visible = False
        '
        'tspRepository
        '
        Me.tspRepository.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspRepository.ImageKey = "Repository"
        Me.tspRepository.Tag = "8336"
        Me.tspRepository.Name = "tspRepository"
        '
        'tlbVisualizza
        '
        Me.tlbVisualizza.Dock = System.Windows.Forms.DockStyle.None
        Me.tlbVisualizza.Location = New System.Drawing.Point(190, 0)
        Me.tlbVisualizza.ImageList = Me.ImgStandard
        Me.tlbVisualizza.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._tlbVisualizza_Button1, Me._tlbVisualizza_Button2, Me._tlbVisualizza_Button3, Me._tlbVisualizza_Button4})
        Me.tlbVisualizza.Name = "tlbVisualizza"
        '
        '_tlbVisualizza_Button1
        '
        Me._tlbVisualizza_Button1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._tlbVisualizza_Button1.ImageKey = "IconeGrandi"
        Me._tlbVisualizza_Button1.Name = "_tlbVisualizza_Button1"
        Me._tlbVisualizza_Button1.Tag = "8321"
        '
        '_tlbVisualizza_Button2
        '
        Me._tlbVisualizza_Button2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._tlbVisualizza_Button2.ImageKey = "IconePiccole"
        Me._tlbVisualizza_Button2.Name = "_tlbVisualizza_Button2"
        Me._tlbVisualizza_Button2.Tag = "8322"
        '
        '_tlbVisualizza_Button3
        '
        Me._tlbVisualizza_Button3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._tlbVisualizza_Button3.ImageKey = "Elenco"
        Me._tlbVisualizza_Button3.Name = "_tlbVisualizza_Button3"
        Me._tlbVisualizza_Button3.Tag = "8323"
        '
        '_tlbVisualizza_Button4
        '
        Me._tlbVisualizza_Button4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._tlbVisualizza_Button4.ImageKey = "Dettagli"
        Me._tlbVisualizza_Button4.Name = "_tlbVisualizza_Button4"
        Me._tlbVisualizza_Button4.Tag = "8324"
        '
        'tlbConnessione
        '
        Me.tlbConnessione.Dock = System.Windows.Forms.DockStyle.None
        Me.tlbConnessione.Location = New System.Drawing.Point(300, 0)
        Me.tlbConnessione.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmbPort, Me.cmbBps, Me.chkModem, Me.cmdOption, Me.cmdMainConnect, Me.cmdChSessione, Me.cmdConnessione, Me.cmdLogin})
        Me.tlbConnessione.Name = "tlbConnessione"
        '
        'cmbPort
        '
        Me.cmbPort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPort.Items.AddRange(New Object() {"COM1", "COM2", "COM3", "COM4", "IP"})
        Me.cmbPort.Name = "cmbPort"
        Me.cmbPort.Size = New System.Drawing.Size(80, 25)
        '
        'cmbBps
        '
        Me.cmbBps.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBps.Items.AddRange(New Object() {"1200", "2400", "4800", "9600", "19200", "38400", "57600"})
        Me.cmbBps.Name = "cmbBps"
        Me.cmbBps.Size = New System.Drawing.Size(70, 25)
        '
        'chkModem
        '
        Me.chkModem.Name = "chkModem"
        Me.chkModem.Tag = "8358"
        AddHandler Me.chkModem.CheckedChanged, AddressOf Me.chkModem_CheckStateChanged
        '
        'cmdOption
        '
        Me.cmdOption.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.cmdOption.Name = "cmdOption"
        Me.cmdOption.Tag = "8115"
        '
        'cmdMainConnect
        '
        Me.cmdMainConnect.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.cmdMainConnect.Name = "cmdMainConnect"
        Me.cmdMainConnect.Tag = "1700"
        '
        'cmdChSessione
        '
        Me.cmdChSessione.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.cmdChSessione.Name = "cmdChSessione"
        Me.cmdChSessione.Tag = "8114"
        Me.cmdChSessione.Enabled = False
        '
        'cmdConnessione
        '
        Me.cmdConnessione.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.cmdConnessione.Name = "cmdConnessione"
        Me.cmdConnessione.Visible = False
        '
        'cmdLogin
        '
        Me.cmdLogin.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.cmdLogin.Name = "cmdLogin"
        Me.cmdLogin.Visible = False
        '
        'tlbGauge
        '
        Me.tlbGauge.Dock = System.Windows.Forms.DockStyle.None
        Me.tlbGauge.Location = New System.Drawing.Point(760, 0)
        Me.tlbGauge.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblGauge1, Me.prgBarGauge1})
        Me.tlbGauge.Name = "tlbGauge"
        '
        'lblGauge1
        '
        Me.lblGauge1.Name = "lblGauge1"
        '
        'prgBarGauge1
        '
        Me.prgBarGauge1.Name = "prgBarGauge1"
        Me.prgBarGauge1.Size = New System.Drawing.Size(100, 22)
        '
        'sbStatusBar
        '
        Me.sbStatusBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._sbStatusBar_Panel1, Me._sbStatusBar_Panel2, Me._sbStatusBar_Panel3, Me._sbStatusBar_Panel4, Me.lblGauge, Me.prgBarGauge, Me._sbStatusBar_Panel6, Me._sbStatusBar_Panel7})
        Me.sbStatusBar.Name = "sbStatusBar"
        Me.sbStatusBar.ShowItemToolTips = True
        '
        '_sbStatusBar_Panel1
        '
        Me._sbStatusBar_Panel1.Name = "_sbStatusBar_Panel1"
        '
        '_sbStatusBar_Panel2
        '
        Me._sbStatusBar_Panel2.Name = "_sbStatusBar_Panel2"
        '
        '_sbStatusBar_Panel3
        '
        Me._sbStatusBar_Panel3.Name = "_sbStatusBar_Panel3"
        '
        '_sbStatusBar_Panel4
        '
        Me._sbStatusBar_Panel4.Name = "_sbStatusBar_Panel4"
        Me._sbStatusBar_Panel4.Spring = True
        Me._sbStatusBar_Panel4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblGauge
        '
        Me.lblGauge.Name = "lblGauge"
        Me.lblGauge.Visible = False
        '
        'prgBarGauge
        '
        Me.prgBarGauge.Name = "prgBarGauge"
        Me.prgBarGauge.Visible = False
        Me.prgBarGauge.Size = New System.Drawing.Size(150, 16)
        '
        '_sbStatusBar_Panel6
        '
        Me._sbStatusBar_Panel6.Name = "_sbStatusBar_Panel6"
        '
        '_sbStatusBar_Panel7
        '
        Me._sbStatusBar_Panel7.Name = "_sbStatusBar_Panel7"
        '
        'CicloLocale
        '
        Me.CicloLocale.Interval = 100
        '
        'dlgCommonDialogPrint
        '
        Me.dlgCommonDialogPrint.PrinterSettings = New System.Drawing.Printing.PrinterSettings()
        '
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerReportsProgress = True
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 560)
        Me.Controls.Add(Me.sbStatusBar)
        Me.Controls.Add(Me.TopToolStripPanel)
        Me.Controls.Add(Me.MainMenu)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MainMenu
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        CType(Me.mnuAddElement, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuBackUp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuSetLingua, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuToolBars, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuVisTipo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkAree, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainMenu.ResumeLayout(False)
        Me.MainMenu.PerformLayout()
        Me.tlbStandard.ResumeLayout(False)
        Me.tlbStandard.PerformLayout()
        Me.tlbVisualizza.ResumeLayout(False)
        Me.tlbVisualizza.PerformLayout()
        Me.tlbConnessione.ResumeLayout(False)
        Me.tlbConnessione.PerformLayout()
        Me.tlbGauge.ResumeLayout(False)
        Me.tlbGauge.PerformLayout()
        Me.sbStatusBar.ResumeLayout(False)
        Me.sbStatusBar.PerformLayout()
        Me.TopToolStripPanel.ResumeLayout(False)
        Me.TopToolStripPanel.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
