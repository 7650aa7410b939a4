' Holds the designer-side half of the main form: the toolbar, menu, dialog and progress controls,
' together with the connection settings, timers, semaphores and child-window collections that the
' rest of the class shares. The constructor builds the controls first, then replaces the caption
' with the application title, and finally runs the form's own initialization routine, so that
' routine can rely on every control already existing. Dispose releases the designer's component
' container before handing off to the base form. Option Strict Off permits implicit narrowing
' conversions and late binding throughout the class.
Option Strict Off
Option Explicit On
Imports System.Windows.Forms
Imports System.ComponentModel
Imports Microsoft.VisualBasic
Imports System.IO.Directory
Imports ProgrammerSicurezza.Pelromex
Imports System.Threading
Imports System.Net.Sockets
Imports RepositoryBrowser

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    Dim m_Modello As Pelromex.Utils.PanelModel

    Dim semTmr As Semaphore

    Public strServer As String
    Public Disconnect_needed As Boolean = False
    Public DirectClose As Boolean = False
    Dim m_ProgressMonitor As ProgressMonitor

    Dim MainRequest As Short

    ''' <summary>
    ''' Private copies of the communication settings: the port, baud rate, modem use and its command
    ''' strings, timing limits and device addresses. The Short fields can hold values only up to
    ''' 32767.
    ''' </summary>
    Dim mPortaDiComunicazione As Short
    Dim mStandAloneMode As Boolean
    Dim mBaudeRate As Short
    Dim mLineaModem As Boolean
    Dim mStringaInitA As String
    Dim mStringaInitB As String
    Dim mStringaHangUp As String
    Dim mStringaCallBack As String
    Dim mStringaNumeroTel As String
    Dim mMaxTimeCallBack As Short
    Dim mMaxTimeConnection As Short
    Dim mModemOperationTime As Short
    Dim mReadIntervalTimeout As Integer
    Dim mReadTotalTimeoutConstant As Integer
    Dim mReadTotalTimeoutMultiplier As Integer
    Dim mIndirizzoCentrale As String
    Dim mIndirizzoModulo As String
    Dim mIndirizzoTastiera As Short
    Dim mKeyboardSet As Short

    Public bNoSavePar As Boolean

    Dim CCParam As LclCommPar

    Public mIpEndPoint As CE64TDriver.CE64TDrv.LclIpEndPoint

    Public Visualizzata As Boolean

    ''' <summary>
    ''' Untyped Visual Basic Collection of open child forms, so items come back as Object and must
    ''' be cast before form members are used.
    ''' </summary>
    Public frmChildren As New Collection

    ''' <summary>
    ''' Report forms looked up by a string key, where adding a key that is already present makes
    ''' Dictionary throw, so presence must be checked first.
    ''' </summary>
    Private _rptChildren As New Dictionary(Of String, Form)

    Public SemaforoTimer As Boolean
    Public SemaforoAggStato As Boolean
    Public SemAgg As Semaphore
    Public PlantsRepository As CE64Repository.CE64Repository


    ''' <summary>
    ''' Three distinct byte codes, 0, 1 and 2, for the semaphore operations.
    ''' </summary>
    Const SEM_QUERY As Byte = 0
    Const SEM_SET As Byte = 1
    Const SEM_RESET As Byte = 2

    ''' <summary>
    ''' Starts at -1, unlike oldsess, which starts at 0, so the two differ before any session value
    ''' is stored.
    ''' </summary>
    Dim lastSession As Short = -1
    Dim oldsess As Short = 0

    Dim lastCmd As Short = 0

    ''' <summary>
    ''' Windows Forms timers raise Tick on the UI thread, so their handlers may touch controls
    ''' directly without marshalling.
    ''' </summary>
    Dim tmr As New System.Windows.Forms.Timer
    Dim cnt As Short = 0

    Dim mAutoExitOnDisconnected As Boolean

    Dim tm As New System.Windows.Forms.Timer

    Dim m_ClientAreaHeight As Integer
    Dim m As RepositoryBrowser.MainForm

#Region " Windows Form Designer generated code "
    Public WithEvents mnuNuovo As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuApri As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuChiudi As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSeparatore As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuSalva As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSaveAs As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSeparatore1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuImporta As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuEsporta As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSeparatore2 As System.Windows.Forms.ToolStripSeparator
    Public dlgCommonDialogOpen As System.Windows.Forms.OpenFileDialog
    Public dlgCommonDialogSave As System.Windows.Forms.SaveFileDialog
    Public dlgCommonDialogPrint As System.Windows.Forms.PrintDialog
    Friend WithEvents mnuVisToolBarPopup As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToBeCompletedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlbGauge As System.Windows.Forms.ToolStrip
    Friend WithEvents prgBarGauge1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents lblGauge1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tlbConnessione As ToolStrip
    Friend WithEvents chkModem As ToolStripCheckBox
    Friend WithEvents cmbPort As ToolStripComboBox
    Friend WithEvents cmbBps As ToolStripComboBox
    Friend WithEvents cmdOption As ToolStripButton
    Friend WithEvents cmdConnessione As ToolStripButton
    Friend WithEvents cmdLogin As ToolStripButton
    Friend WithEvents cmdChSessione As ToolStripButton
    Friend WithEvents TopToolStripPanel As ToolStripPanel
    Friend WithEvents prgBarGauge As ToolStripProgressBar
    Friend WithEvents lblGauge As ToolStripStatusLabel
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents mnuWizard As ToolStripMenuItem
    Friend WithEvents ToolStripButton1 As ToolStripButton
    Friend WithEvents tspRepository As ToolStripButton
    Friend WithEvents ToolStripMenuItem2 As ToolStripMenuItem
    Friend WithEvents cmdMainConnect As ToolStripButton
    Friend WithEvents BackgroundWorker1 As BackgroundWorker
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Set after InitializeComponent so it overrides any caption the designer assigned.
        Me.Text = My.Application.Info.Title
        'Add any initialization after the InitializeComponent() call
        MDIForm_Initialize_Renamed()
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' The component container is released only on an explicit Dispose, not during
        ' finalization, when managed objects may already be gone.
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        ' Called in every case so the base form frees its own window and resources.
        MyBase.Dispose(Disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
#End Region
End Class
