Partial Class frmMonitor
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart2()
        Me._shpStato5_59 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._shpStato4_59 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._shpStato3_59 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._shpStato2_59 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._shpStato1_59 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.ShapeContainer15 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me._shpStato6_60 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._shpStato7_60 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._shpStato8_60 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._shpStato9_60 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._shpStato10_60 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._shpStato5_60 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._shpStato4_60 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._shpStato3_60 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._shpStato2_60 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._shpStato1_60 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.ShapeContainer14 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me._shpStato6_61 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._shpStato7_61 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._shpStato8_61 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._shpStato9_61 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._shpStato10_61 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._shpStato5_61 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._shpStato4_61 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._shpStato3_61 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._shpStato2_61 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._shpStato1_61 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.ShapeContainer13 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me._shpStato6_62 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._shpStato7_62 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._shpStato8_62 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._shpStato9_62 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._shpStato10_62 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._shpStato5_62 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._shpStato4_62 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._shpStato3_62 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._shpStato2_62 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._shpStato1_62 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.ShapeContainer12 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me._shpStato1_63 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._shpStato2_63 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._shpStato3_63 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._shpStato4_63 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._shpStato5_63 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._shpStato10_63 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._shpStato9_63 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._shpStato8_63 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._shpStato7_63 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._shpStato6_63 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.ShapeContainer11 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me._shpLegend_7 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._shpLegend_6 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._shpLegend_5 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._shpLegend_4 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._shpLegend_3 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._shpLegend_2 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._shpLegend_1 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._shpLegend_0 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.ShapeContainer10 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me._shpStatoA_3 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.ShapeContainer9 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me._shpStatoA_7 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.ShapeContainer8 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me._shpStatoA_6 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.ShapeContainer7 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me._shpStatoA_5 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.ShapeContainer6 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me._shpStatoA_4 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.ShapeContainer5 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me._shpStatoA_2 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.ShapeContainer4 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me._shpStatoA_1 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.ShapeContainer3 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me._shpStatoA_0 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.ShapeContainer2 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me._shpLegendA_4 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._shpLegendA_3 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._shpLegendA_2 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._shpLegendA_1 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._shpLegendA_0 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.shpStatoAllarme = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me._fraStato_5 = New System.Windows.Forms.GroupBox()
        Me._ObjFrameA_2 = New System.Windows.Forms.GroupBox()
        Me._ObjFrameA_1 = New System.Windows.Forms.GroupBox()
        Me.fraLegendA = New System.Windows.Forms.GroupBox()
        Me._lblLegendA_3 = New System.Windows.Forms.Label()
        Me._lblLegendA_2 = New System.Windows.Forms.Label()
        Me._lblLegendA_1 = New System.Windows.Forms.Label()
        Me._lblLegendA_0 = New System.Windows.Forms.Label()
        Me._lblLegendA_4 = New System.Windows.Forms.Label()
        Me._ObjFrameA_0 = New System.Windows.Forms.GroupBox()
        Me._ObjFrameA_4 = New System.Windows.Forms.GroupBox()
        Me._ObjFrameA_5 = New System.Windows.Forms.GroupBox()
        Me._ObjFrameA_6 = New System.Windows.Forms.GroupBox()
        Me._ObjFrameA_7 = New System.Windows.Forms.GroupBox()
        Me._ObjFrameA_3 = New System.Windows.Forms.GroupBox()
        Me.lblshpStatoAllarme = New System.Windows.Forms.Label()
        Me.fraLegend = New System.Windows.Forms.GroupBox()
        Me._lblLegend_7 = New System.Windows.Forms.Label()
        Me._lblLegend_6 = New System.Windows.Forms.Label()
        Me._lblLegend_5 = New System.Windows.Forms.Label()
        Me._lblLegend_4 = New System.Windows.Forms.Label()
        Me._lblLegend_3 = New System.Windows.Forms.Label()
        Me._lblLegend_2 = New System.Windows.Forms.Label()
        Me._lblLegend_1 = New System.Windows.Forms.Label()
        Me._lblLegend_0 = New System.Windows.Forms.Label()
        Me._fraStato_4 = New System.Windows.Forms.GroupBox()
        Me._ZoneRangeSSCommand_1_ = New System.Windows.Forms.Button()
        Me._ObjFrame_63 = New System.Windows.Forms.GroupBox()
        Me._ZoneRangeSSCommand_0_ = New System.Windows.Forms.Button()
        Me._ObjFrame_62 = New System.Windows.Forms.GroupBox()
        Me._ObjFrame_61 = New System.Windows.Forms.GroupBox()
        Me._ObjFrame_60 = New System.Windows.Forms.GroupBox()
        Me._ObjFrame_59 = New System.Windows.Forms.GroupBox()
        Me._ObjFrame_58 = New System.Windows.Forms.GroupBox()
        Me._ObjFrame_57 = New System.Windows.Forms.GroupBox()
        Me._ObjFrame_56 = New System.Windows.Forms.GroupBox()
        Me._ObjFrame_55 = New System.Windows.Forms.GroupBox()
        Me._ObjFrame_54 = New System.Windows.Forms.GroupBox()
        Me._ObjFrame_53 = New System.Windows.Forms.GroupBox()
        Me._ObjFrame_52 = New System.Windows.Forms.GroupBox()
        Me._ObjFrame_51 = New System.Windows.Forms.GroupBox()
        Me._ObjFrame_50 = New System.Windows.Forms.GroupBox()
        Me._ObjFrame_49 = New System.Windows.Forms.GroupBox()
        Me._ObjFrame_48 = New System.Windows.Forms.GroupBox()
        Me._ObjFrame_47 = New System.Windows.Forms.GroupBox()
        Me._ObjFrame_46 = New System.Windows.Forms.GroupBox()
        Me._ObjFrame_45 = New System.Windows.Forms.GroupBox()
        Me._ObjFrame_44 = New System.Windows.Forms.GroupBox()
        Me._ObjFrame_43 = New System.Windows.Forms.GroupBox()
        Me._ObjFrame_42 = New System.Windows.Forms.GroupBox()
        Me._ObjFrame_41 = New System.Windows.Forms.GroupBox()
        Me._ObjFrame_40 = New System.Windows.Forms.GroupBox()
        Me._ObjFrame_39 = New System.Windows.Forms.GroupBox()
        Me._ObjFrame_38 = New System.Windows.Forms.GroupBox()
        Me._ObjFrame_37 = New System.Windows.Forms.GroupBox()
        Me._ObjFrame_36 = New System.Windows.Forms.GroupBox()
        Me._ObjFrame_35 = New System.Windows.Forms.GroupBox()
        Me._ObjFrame_34 = New System.Windows.Forms.GroupBox()
        Me._ObjFrame_33 = New System.Windows.Forms.GroupBox()
        Me._ObjFrame_32 = New System.Windows.Forms.GroupBox()
        Me._ObjFrame_31 = New System.Windows.Forms.GroupBox()
        Me._ObjFrame_30 = New System.Windows.Forms.GroupBox()
        Me._ObjFrame_29 = New System.Windows.Forms.GroupBox()
        Me._ObjFrame_28 = New System.Windows.Forms.GroupBox()
        Me._ObjFrame_27 = New System.Windows.Forms.GroupBox()
        Me._ObjFrame_26 = New System.Windows.Forms.GroupBox()
        Me._ObjFrame_25 = New System.Windows.Forms.GroupBox()
        Me._ObjFrame_24 = New System.Windows.Forms.GroupBox()
        Me._ObjFrame_23 = New System.Windows.Forms.GroupBox()
        Me._ObjFrame_22 = New System.Windows.Forms.GroupBox()
        Me._ObjFrame_21 = New System.Windows.Forms.GroupBox()
        Me._ObjFrame_20 = New System.Windows.Forms.GroupBox()
        Me._ObjFrame_19 = New System.Windows.Forms.GroupBox()
        Me._ObjFrame_18 = New System.Windows.Forms.GroupBox()
        Me._ObjFrame_17 = New System.Windows.Forms.GroupBox()
        Me._ObjFrame_16 = New System.Windows.Forms.GroupBox()
        Me._ObjFrame_15 = New System.Windows.Forms.GroupBox()
        Me._ObjFrame_14 = New System.Windows.Forms.GroupBox()
        Me._ObjFrame_13 = New System.Windows.Forms.GroupBox()
        Me._ObjFrame_12 = New System.Windows.Forms.GroupBox()
        Me._ObjFrame_11 = New System.Windows.Forms.GroupBox()
        Me._ObjFrame_10 = New System.Windows.Forms.GroupBox()
        Me._ObjFrame_9 = New System.Windows.Forms.GroupBox()
        Me._ObjFrame_8 = New System.Windows.Forms.GroupBox()
        Me._ObjFrame_7 = New System.Windows.Forms.GroupBox()
        Me._ObjFrame_6 = New System.Windows.Forms.GroupBox()
        Me._ObjFrame_5 = New System.Windows.Forms.GroupBox()
        Me._ObjFrame_4 = New System.Windows.Forms.GroupBox()
        Me._ObjFrame_3 = New System.Windows.Forms.GroupBox()
        Me._ObjFrame_2 = New System.Windows.Forms.GroupBox()
        Me._ObjFrame_1 = New System.Windows.Forms.GroupBox()
        Me._ObjFrame_0 = New System.Windows.Forms.GroupBox()
        Me._fraStato_3 = New System.Windows.Forms.GroupBox()
        Me._frmAllarmiCentrale_2 = New System.Windows.Forms.GroupBox()
        Me._lblOverloads_7 = New System.Windows.Forms.Label()
        Me._lblOverloads_6 = New System.Windows.Forms.Label()
        Me._lblOverloads_5 = New System.Windows.Forms.Label()
        Me._lblOverloads_4 = New System.Windows.Forms.Label()
        Me._lblOverloads_3 = New System.Windows.Forms.Label()
        Me._lblOverloads_2 = New System.Windows.Forms.Label()
        Me._lblOverloads_1 = New System.Windows.Forms.Label()
        Me._lblOverloads_0 = New System.Windows.Forms.Label()
        Me._frmAllarmiCentrale_1 = New System.Windows.Forms.GroupBox()
        Me._lblGuasti_7 = New System.Windows.Forms.Label()
        Me._lblGuasti_6 = New System.Windows.Forms.Label()
        Me._lblGuasti_5 = New System.Windows.Forms.Label()
        Me._lblGuasti_4 = New System.Windows.Forms.Label()
        Me._lblGuasti_3 = New System.Windows.Forms.Label()
        Me._lblGuasti_2 = New System.Windows.Forms.Label()
        Me._frmAllarmiCentrale_0 = New System.Windows.Forms.GroupBox()
        Me._lblAllChiavi_1 = New System.Windows.Forms.Label()
        Me._lblAllChiavi_0 = New System.Windows.Forms.Label()
        Me._lblAllChiavi_2 = New System.Windows.Forms.Label()
        Me._lblAllChiavi_3 = New System.Windows.Forms.Label()
        Me._lblAllChiavi_4 = New System.Windows.Forms.Label()
        Me._lblAllChiavi_5 = New System.Windows.Forms.Label()
        Me._lblAllChiavi_6 = New System.Windows.Forms.Label()
        Me._lblAllChiavi_7 = New System.Windows.Forms.Label()
        Me._fraStato_1 = New System.Windows.Forms.GroupBox()
        Me._SSCmdPagine_7_ = New System.Windows.Forms.Button()
        Me._SSCmdPagine_0_ = New System.Windows.Forms.Button()
        Me._SSCmdPagine_6_ = New System.Windows.Forms.Button()
        Me._SSCmdPagine_1_ = New System.Windows.Forms.Button()
        Me._SSCmdPagine_5_ = New System.Windows.Forms.Button()
        Me._SSCmdPagine_2_ = New System.Windows.Forms.Button()
        Me._SSCmdPagine_4_ = New System.Windows.Forms.Button()
        Me._SSCmdPagine_3_ = New System.Windows.Forms.Button()
        Me._fraStato_2 = New System.Windows.Forms.GroupBox()
        Me._CmdPerPagina_4_ = New System.Windows.Forms.Button()
        Me._CmdPerPagina_0_ = New System.Windows.Forms.Button()
        Me._CmdPerPagina_3_ = New System.Windows.Forms.Button()
        Me._CmdPerPagina_1_ = New System.Windows.Forms.Button()
        Me._CmdPerPagina_2_ = New System.Windows.Forms.Button()
        Me._fraStato_0 = New System.Windows.Forms.GroupBox()
        Me.sspComunic = New System.Windows.Forms.TextBox()
        Me.CmdPerPagina = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.ObjFrame = New Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray(Me.components)
        Me.ObjFrameA = New Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray(Me.components)
        Me.SSCmdPagine = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.ZoneRangeSSCommand = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.fraStato = New Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray(Me.components)
        Me.frmAllarmiCentrale = New Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray(Me.components)
        Me.lblAllChiavi = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblGuasti = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblLegend = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblLegendA = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblOverloads = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.shpAllChiave = New ProgrammerSicurezza.OvalShapeArray(Me.components)
        Me.shpGuasti = New ProgrammerSicurezza.OvalShapeArray(Me.components)
        Me.shpLegend = New ProgrammerSicurezza.RectangleShapeArray(Me.components)
        Me.shpLegendA = New ProgrammerSicurezza.RectangleShapeArray(Me.components)
        Me.shpOverloads = New ProgrammerSicurezza.OvalShapeArray(Me.components)
        Me.shpStato1 = New ProgrammerSicurezza.RectangleShapeArray(Me.components)
        Me.shpStato10 = New ProgrammerSicurezza.RectangleShapeArray(Me.components)
        Me.shpStato2 = New ProgrammerSicurezza.RectangleShapeArray(Me.components)
        Me.shpStato3 = New ProgrammerSicurezza.RectangleShapeArray(Me.components)
        Me.shpStato4 = New ProgrammerSicurezza.RectangleShapeArray(Me.components)
        Me.shpStato5 = New ProgrammerSicurezza.RectangleShapeArray(Me.components)
        Me.shpStato6 = New ProgrammerSicurezza.RectangleShapeArray(Me.components)
        Me.shpStato7 = New ProgrammerSicurezza.RectangleShapeArray(Me.components)
        Me.shpStato8 = New ProgrammerSicurezza.RectangleShapeArray(Me.components)
        Me.shpStato9 = New ProgrammerSicurezza.RectangleShapeArray(Me.components)
        Me.shpStatoA = New ProgrammerSicurezza.RectangleShapeArray(Me.components)
        Me._fraStato_5.SuspendLayout()
        Me._ObjFrameA_2.SuspendLayout()
        Me._ObjFrameA_1.SuspendLayout()
        Me.fraLegendA.SuspendLayout()
        Me._ObjFrameA_0.SuspendLayout()
        Me._ObjFrameA_4.SuspendLayout()
        Me._ObjFrameA_5.SuspendLayout()
        Me._ObjFrameA_6.SuspendLayout()
        Me._ObjFrameA_7.SuspendLayout()
        Me._ObjFrameA_3.SuspendLayout()
        Me.fraLegend.SuspendLayout()
        Me._fraStato_4.SuspendLayout()
        Me._ObjFrame_63.SuspendLayout()
        Me._ObjFrame_62.SuspendLayout()
        Me._ObjFrame_61.SuspendLayout()
        Me._ObjFrame_60.SuspendLayout()
        Me._ObjFrame_59.SuspendLayout()
        Me._ObjFrame_58.SuspendLayout()
        Me._ObjFrame_57.SuspendLayout()
        Me._ObjFrame_56.SuspendLayout()
        Me._ObjFrame_55.SuspendLayout()
        Me._ObjFrame_54.SuspendLayout()
        Me._ObjFrame_53.SuspendLayout()
        Me._ObjFrame_52.SuspendLayout()
        Me._ObjFrame_51.SuspendLayout()
        Me._ObjFrame_50.SuspendLayout()
        Me._ObjFrame_49.SuspendLayout()
        Me._ObjFrame_48.SuspendLayout()
        Me._ObjFrame_47.SuspendLayout()
        Me._ObjFrame_46.SuspendLayout()
        Me._ObjFrame_45.SuspendLayout()
        Me._ObjFrame_44.SuspendLayout()
        Me._ObjFrame_43.SuspendLayout()
        Me._ObjFrame_42.SuspendLayout()
        Me._ObjFrame_41.SuspendLayout()
        Me._ObjFrame_40.SuspendLayout()
        Me._ObjFrame_39.SuspendLayout()
        Me._ObjFrame_38.SuspendLayout()
        Me._ObjFrame_37.SuspendLayout()
        Me._ObjFrame_36.SuspendLayout()
        Me._ObjFrame_35.SuspendLayout()
        Me._ObjFrame_34.SuspendLayout()
        Me._ObjFrame_33.SuspendLayout()
        Me._ObjFrame_32.SuspendLayout()
        Me._ObjFrame_31.SuspendLayout()
        Me._ObjFrame_30.SuspendLayout()
        Me._ObjFrame_29.SuspendLayout()
        Me._ObjFrame_28.SuspendLayout()
        Me._ObjFrame_27.SuspendLayout()
        Me._ObjFrame_26.SuspendLayout()
        Me._ObjFrame_25.SuspendLayout()
        Me._ObjFrame_24.SuspendLayout()
        Me._ObjFrame_23.SuspendLayout()
        Me._ObjFrame_22.SuspendLayout()
        Me._ObjFrame_21.SuspendLayout()
        Me._ObjFrame_20.SuspendLayout()
        Me._ObjFrame_19.SuspendLayout()
        Me._ObjFrame_18.SuspendLayout()
        Me._ObjFrame_17.SuspendLayout()
        Me._ObjFrame_16.SuspendLayout()
        Me._ObjFrame_15.SuspendLayout()
        Me._ObjFrame_14.SuspendLayout()
        Me._ObjFrame_13.SuspendLayout()
        Me._ObjFrame_12.SuspendLayout()
        Me._ObjFrame_11.SuspendLayout()
        Me._ObjFrame_10.SuspendLayout()
        Me._ObjFrame_9.SuspendLayout()
        Me._ObjFrame_8.SuspendLayout()
        Me._ObjFrame_7.SuspendLayout()
        Me._ObjFrame_6.SuspendLayout()
        Me._ObjFrame_5.SuspendLayout()
        Me._ObjFrame_4.SuspendLayout()
        Me._ObjFrame_3.SuspendLayout()
        Me._ObjFrame_2.SuspendLayout()
        Me._ObjFrame_1.SuspendLayout()
        Me._ObjFrame_0.SuspendLayout()
        Me._fraStato_3.SuspendLayout()
        Me._frmAllarmiCentrale_2.SuspendLayout()
        Me._frmAllarmiCentrale_1.SuspendLayout()
        Me._frmAllarmiCentrale_0.SuspendLayout()
        Me._fraStato_1.SuspendLayout()
        Me._fraStato_2.SuspendLayout()
        Me._fraStato_0.SuspendLayout()
        CType(Me.CmdPerPagina, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ObjFrame, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ObjFrameA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SSCmdPagine, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ZoneRangeSSCommand, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fraStato, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.frmAllarmiCentrale, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblAllChiavi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblGuasti, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblLegend, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblLegendA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblOverloads, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.shpAllChiave, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.shpGuasti, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.shpLegend, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.shpLegendA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.shpOverloads, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.shpStato1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.shpStato10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.shpStato2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.shpStato3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.shpStato4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.shpStato5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.shpStato6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.shpStato7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.shpStato8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.shpStato9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.shpStatoA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ShapeContainer78
        '
        Me.ShapeContainer78.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer78.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer78.Name = "ShapeContainer78"
        Me.ShapeContainer78.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpOverloads_0, Me._shpOverloads_1, Me._shpOverloads_2, Me._shpOverloads_3, Me._shpOverloads_4, Me._shpOverloads_5, Me._shpOverloads_6, Me._shpOverloads_7})
        Me.ShapeContainer78.Size = New System.Drawing.Size(190, 167)
        Me.ShapeContainer78.TabIndex = 51
        Me.ShapeContainer78.TabStop = False
        '
        '_shpOverloads_0
        '
        Me._shpOverloads_0.BackColor = System.Drawing.SystemColors.Window
        Me._shpOverloads_0.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpOverloads_0.FillColor = System.Drawing.SystemColors.Control
        Me._shpOverloads_0.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpOverloads.SetIndex(Me._shpOverloads_0, CType(0, Short))
        Me._shpOverloads_0.Location = New System.Drawing.Point(10, 7)
        Me._shpOverloads_0.Name = "_shpOverloads_0"
        Me._shpOverloads_0.Size = New System.Drawing.Size(14, 14)
        '
        '_shpOverloads_1
        '
        Me._shpOverloads_1.BackColor = System.Drawing.SystemColors.Window
        Me._shpOverloads_1.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpOverloads_1.FillColor = System.Drawing.SystemColors.Control
        Me._shpOverloads_1.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpOverloads.SetIndex(Me._shpOverloads_1, CType(1, Short))
        Me._shpOverloads_1.Location = New System.Drawing.Point(10, 27)
        Me._shpOverloads_1.Name = "_shpOverloads_1"
        Me._shpOverloads_1.Size = New System.Drawing.Size(14, 14)
        '
        '_shpOverloads_2
        '
        Me._shpOverloads_2.BackColor = System.Drawing.SystemColors.Window
        Me._shpOverloads_2.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpOverloads_2.FillColor = System.Drawing.SystemColors.Control
        Me._shpOverloads_2.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpOverloads.SetIndex(Me._shpOverloads_2, CType(2, Short))
        Me._shpOverloads_2.Location = New System.Drawing.Point(10, 47)
        Me._shpOverloads_2.Name = "_shpOverloads_2"
        Me._shpOverloads_2.Size = New System.Drawing.Size(14, 14)
        '
        '_shpOverloads_3
        '
        Me._shpOverloads_3.BackColor = System.Drawing.SystemColors.Window
        Me._shpOverloads_3.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpOverloads_3.FillColor = System.Drawing.SystemColors.Control
        Me._shpOverloads_3.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpOverloads.SetIndex(Me._shpOverloads_3, CType(3, Short))
        Me._shpOverloads_3.Location = New System.Drawing.Point(10, 67)
        Me._shpOverloads_3.Name = "_shpOverloads_3"
        Me._shpOverloads_3.Size = New System.Drawing.Size(14, 14)
        '
        '_shpOverloads_4
        '
        Me._shpOverloads_4.BackColor = System.Drawing.SystemColors.Window
        Me._shpOverloads_4.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpOverloads_4.FillColor = System.Drawing.SystemColors.Control
        Me._shpOverloads_4.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpOverloads.SetIndex(Me._shpOverloads_4, CType(4, Short))
        Me._shpOverloads_4.Location = New System.Drawing.Point(10, 87)
        Me._shpOverloads_4.Name = "_shpOverloads_4"
        Me._shpOverloads_4.Size = New System.Drawing.Size(14, 14)
        '
        '_shpOverloads_5
        '
        Me._shpOverloads_5.BackColor = System.Drawing.SystemColors.Window
        Me._shpOverloads_5.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpOverloads_5.FillColor = System.Drawing.SystemColors.Control
        Me._shpOverloads_5.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpOverloads.SetIndex(Me._shpOverloads_5, CType(5, Short))
        Me._shpOverloads_5.Location = New System.Drawing.Point(10, 107)
        Me._shpOverloads_5.Name = "_shpOverloads_5"
        Me._shpOverloads_5.Size = New System.Drawing.Size(14, 14)
        '
        '_shpOverloads_6
        '
        Me._shpOverloads_6.BackColor = System.Drawing.SystemColors.Window
        Me._shpOverloads_6.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpOverloads_6.FillColor = System.Drawing.SystemColors.Control
        Me._shpOverloads_6.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpOverloads.SetIndex(Me._shpOverloads_6, CType(6, Short))
        Me._shpOverloads_6.Location = New System.Drawing.Point(10, 127)
        Me._shpOverloads_6.Name = "_shpOverloads_6"
        Me._shpOverloads_6.Size = New System.Drawing.Size(14, 14)
        '
        '_shpOverloads_7
        '
        Me._shpOverloads_7.BackColor = System.Drawing.SystemColors.Window
        Me._shpOverloads_7.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpOverloads_7.FillColor = System.Drawing.SystemColors.Control
        Me._shpOverloads_7.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpOverloads.SetIndex(Me._shpOverloads_7, CType(7, Short))
        Me._shpOverloads_7.Location = New System.Drawing.Point(10, 147)
        Me._shpOverloads_7.Name = "_shpOverloads_7"
        Me._shpOverloads_7.Size = New System.Drawing.Size(14, 14)
        '
        'ShapeContainer77
        '
        Me.ShapeContainer77.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer77.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer77.Name = "ShapeContainer77"
        Me.ShapeContainer77.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpGuasti_2, Me._shpGuasti_3, Me._shpGuasti_4, Me._shpGuasti_5, Me._shpGuasti_6, Me._shpGuasti_7})
        Me.ShapeContainer77.Size = New System.Drawing.Size(190, 167)
        Me.ShapeContainer77.TabIndex = 42
        Me.ShapeContainer77.TabStop = False
        '
        '_shpGuasti_2
        '
        Me._shpGuasti_2.BackColor = System.Drawing.SystemColors.Window
        Me._shpGuasti_2.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpGuasti_2.FillColor = System.Drawing.SystemColors.Control
        Me._shpGuasti_2.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpGuasti.SetIndex(Me._shpGuasti_2, CType(2, Short))
        Me._shpGuasti_2.Location = New System.Drawing.Point(10, 7)
        Me._shpGuasti_2.Name = "_shpGuasti_2"
        Me._shpGuasti_2.Size = New System.Drawing.Size(14, 14)
        '
        '_shpGuasti_3
        '
        Me._shpGuasti_3.BackColor = System.Drawing.SystemColors.Window
        Me._shpGuasti_3.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpGuasti_3.FillColor = System.Drawing.SystemColors.Control
        Me._shpGuasti_3.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpGuasti.SetIndex(Me._shpGuasti_3, CType(3, Short))
        Me._shpGuasti_3.Location = New System.Drawing.Point(10, 27)
        Me._shpGuasti_3.Name = "_shpGuasti_3"
        Me._shpGuasti_3.Size = New System.Drawing.Size(14, 14)
        '
        '_shpGuasti_4
        '
        Me._shpGuasti_4.BackColor = System.Drawing.SystemColors.Window
        Me._shpGuasti_4.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpGuasti_4.FillColor = System.Drawing.SystemColors.Control
        Me._shpGuasti_4.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpGuasti.SetIndex(Me._shpGuasti_4, CType(4, Short))
        Me._shpGuasti_4.Location = New System.Drawing.Point(10, 47)
        Me._shpGuasti_4.Name = "_shpGuasti_4"
        Me._shpGuasti_4.Size = New System.Drawing.Size(14, 14)
        '
        '_shpGuasti_5
        '
        Me._shpGuasti_5.BackColor = System.Drawing.SystemColors.Window
        Me._shpGuasti_5.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpGuasti_5.FillColor = System.Drawing.SystemColors.Control
        Me._shpGuasti_5.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpGuasti.SetIndex(Me._shpGuasti_5, CType(5, Short))
        Me._shpGuasti_5.Location = New System.Drawing.Point(10, 67)
        Me._shpGuasti_5.Name = "_shpGuasti_5"
        Me._shpGuasti_5.Size = New System.Drawing.Size(14, 14)
        '
        '_shpGuasti_6
        '
        Me._shpGuasti_6.BackColor = System.Drawing.SystemColors.Window
        Me._shpGuasti_6.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpGuasti_6.FillColor = System.Drawing.SystemColors.Control
        Me._shpGuasti_6.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpGuasti.SetIndex(Me._shpGuasti_6, CType(6, Short))
        Me._shpGuasti_6.Location = New System.Drawing.Point(10, 87)
        Me._shpGuasti_6.Name = "_shpGuasti_6"
        Me._shpGuasti_6.Size = New System.Drawing.Size(14, 14)
        '
        '_shpGuasti_7
        '
        Me._shpGuasti_7.BackColor = System.Drawing.SystemColors.Window
        Me._shpGuasti_7.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpGuasti_7.FillColor = System.Drawing.SystemColors.Control
        Me._shpGuasti_7.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpGuasti.SetIndex(Me._shpGuasti_7, CType(7, Short))
        Me._shpGuasti_7.Location = New System.Drawing.Point(10, 107)
        Me._shpGuasti_7.Name = "_shpGuasti_7"
        Me._shpGuasti_7.Size = New System.Drawing.Size(14, 14)
        '
        'ShapeContainer76
        '
        Me.ShapeContainer76.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer76.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer76.Name = "ShapeContainer76"
        Me.ShapeContainer76.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpAllChiave_0, Me._shpAllChiave_1, Me._shpAllChiave_2, Me._shpAllChiave_3, Me._shpAllChiave_4, Me._shpAllChiave_5, Me._shpAllChiave_6, Me._shpAllChiave_7})
        Me.ShapeContainer76.Size = New System.Drawing.Size(190, 167)
        Me.ShapeContainer76.TabIndex = 118
        Me.ShapeContainer76.TabStop = False
        '
        '_shpAllChiave_0
        '
        Me._shpAllChiave_0.BackColor = System.Drawing.SystemColors.Window
        Me._shpAllChiave_0.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpAllChiave_0.FillColor = System.Drawing.SystemColors.Control
        Me._shpAllChiave_0.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpAllChiave.SetIndex(Me._shpAllChiave_0, CType(0, Short))
        Me._shpAllChiave_0.Location = New System.Drawing.Point(10, 7)
        Me._shpAllChiave_0.Name = "_shpAllChiave_0"
        Me._shpAllChiave_0.Size = New System.Drawing.Size(14, 14)
        '
        '_shpAllChiave_1
        '
        Me._shpAllChiave_1.BackColor = System.Drawing.SystemColors.Window
        Me._shpAllChiave_1.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpAllChiave_1.FillColor = System.Drawing.SystemColors.Control
        Me._shpAllChiave_1.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpAllChiave.SetIndex(Me._shpAllChiave_1, CType(1, Short))
        Me._shpAllChiave_1.Location = New System.Drawing.Point(10, 27)
        Me._shpAllChiave_1.Name = "_shpAllChiave_1"
        Me._shpAllChiave_1.Size = New System.Drawing.Size(14, 14)
        '
        '_shpAllChiave_2
        '
        Me._shpAllChiave_2.BackColor = System.Drawing.SystemColors.Window
        Me._shpAllChiave_2.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpAllChiave_2.FillColor = System.Drawing.SystemColors.Control
        Me._shpAllChiave_2.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpAllChiave.SetIndex(Me._shpAllChiave_2, CType(2, Short))
        Me._shpAllChiave_2.Location = New System.Drawing.Point(10, 47)
        Me._shpAllChiave_2.Name = "_shpAllChiave_2"
        Me._shpAllChiave_2.Size = New System.Drawing.Size(14, 14)
        '
        '_shpAllChiave_3
        '
        Me._shpAllChiave_3.BackColor = System.Drawing.SystemColors.Window
        Me._shpAllChiave_3.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpAllChiave_3.FillColor = System.Drawing.SystemColors.Control
        Me._shpAllChiave_3.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpAllChiave.SetIndex(Me._shpAllChiave_3, CType(3, Short))
        Me._shpAllChiave_3.Location = New System.Drawing.Point(10, 67)
        Me._shpAllChiave_3.Name = "_shpAllChiave_3"
        Me._shpAllChiave_3.Size = New System.Drawing.Size(14, 14)
        '
        '_shpAllChiave_4
        '
        Me._shpAllChiave_4.BackColor = System.Drawing.SystemColors.Window
        Me._shpAllChiave_4.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpAllChiave_4.FillColor = System.Drawing.SystemColors.Control
        Me._shpAllChiave_4.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpAllChiave.SetIndex(Me._shpAllChiave_4, CType(4, Short))
        Me._shpAllChiave_4.Location = New System.Drawing.Point(10, 87)
        Me._shpAllChiave_4.Name = "_shpAllChiave_4"
        Me._shpAllChiave_4.Size = New System.Drawing.Size(14, 14)
        '
        '_shpAllChiave_5
        '
        Me._shpAllChiave_5.BackColor = System.Drawing.SystemColors.Window
        Me._shpAllChiave_5.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpAllChiave_5.FillColor = System.Drawing.SystemColors.Control
        Me._shpAllChiave_5.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpAllChiave.SetIndex(Me._shpAllChiave_5, CType(5, Short))
        Me._shpAllChiave_5.Location = New System.Drawing.Point(10, 107)
        Me._shpAllChiave_5.Name = "_shpAllChiave_5"
        Me._shpAllChiave_5.Size = New System.Drawing.Size(14, 14)
        '
        '_shpAllChiave_6
        '
        Me._shpAllChiave_6.BackColor = System.Drawing.SystemColors.Window
        Me._shpAllChiave_6.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpAllChiave_6.FillColor = System.Drawing.SystemColors.Control
        Me._shpAllChiave_6.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpAllChiave.SetIndex(Me._shpAllChiave_6, CType(6, Short))
        Me._shpAllChiave_6.Location = New System.Drawing.Point(10, 127)
        Me._shpAllChiave_6.Name = "_shpAllChiave_6"
        Me._shpAllChiave_6.Size = New System.Drawing.Size(14, 14)
        '
        '_shpAllChiave_7
        '
        Me._shpAllChiave_7.BackColor = System.Drawing.SystemColors.Window
        Me._shpAllChiave_7.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpAllChiave_7.FillColor = System.Drawing.SystemColors.Control
        Me._shpAllChiave_7.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpAllChiave.SetIndex(Me._shpAllChiave_7, CType(7, Short))
        Me._shpAllChiave_7.Location = New System.Drawing.Point(10, 147)
        Me._shpAllChiave_7.Name = "_shpAllChiave_7"
        Me._shpAllChiave_7.Size = New System.Drawing.Size(14, 14)
        '
        'ShapeContainer75
        '
        Me.ShapeContainer75.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer75.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer75.Name = "ShapeContainer75"
        Me.ShapeContainer75.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato6_0, Me._shpStato7_0, Me._shpStato8_0, Me._shpStato9_0, Me._shpStato10_0, Me._shpStato5_0, Me._shpStato4_0, Me._shpStato3_0, Me._shpStato2_0, Me._shpStato1_0})
        Me.ShapeContainer75.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer75.TabIndex = 0
        Me.ShapeContainer75.TabStop = False
        '
        '_shpStato6_0
        '
        Me._shpStato6_0.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_0.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_0.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_0.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato6.SetIndex(Me._shpStato6_0, CType(0, Short))
        Me._shpStato6_0.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_0.Name = "_shpStato6_0"
        Me._shpStato6_0.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato7_0
        '
        Me._shpStato7_0.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato7_0.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato7_0.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato7_0.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato7.SetIndex(Me._shpStato7_0, CType(0, Short))
        Me._shpStato7_0.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_0.Name = "_shpStato7_0"
        Me._shpStato7_0.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato8_0
        '
        Me._shpStato8_0.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_0.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_0.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_0.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato8.SetIndex(Me._shpStato8_0, CType(0, Short))
        Me._shpStato8_0.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_0.Name = "_shpStato8_0"
        Me._shpStato8_0.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato9_0
        '
        Me._shpStato9_0.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_0.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato9_0.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato9_0.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato9.SetIndex(Me._shpStato9_0, CType(0, Short))
        Me._shpStato9_0.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_0.Name = "_shpStato9_0"
        Me._shpStato9_0.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato10_0
        '
        Me._shpStato10_0.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato10_0.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato10_0.FillColor = System.Drawing.SystemColors.Control
    End Sub
#End Region
End Class
