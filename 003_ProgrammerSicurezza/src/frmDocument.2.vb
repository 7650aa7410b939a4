' Declares, as part of the frmDocument form, the VB6-compatibility control arrays of group boxes,
' labels, list boxes and radio buttons, each of which lets one event handler serve a whole set of
' like controls and tell which member raised the event by its index.
#Region "Imports"

Imports CrystalDecisions
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.CrystalReports.Engine
Imports ProgrammerSicurezza.UserCE64T.Parameters

Imports ProgrammerSicurezza.ProtocolloTelegestione
Imports ProgrammerSicurezza.ProtocolloTelegestione.ClientDoDprotocolloTelegestione
Imports ProgrammerSicurezza.ProtocolloTelegestione.TelegestioneConnection
Imports ProgrammerSicurezza.ProtocolloTelegestione.TelegestioneConnection.TypeOfConnection
Imports ProgrammerSicurezza.UserCE64T
Imports ProgrammerSicurezza.CE64DipSwitch

#End Region

Partial Friend Class frmDocument
    Inherits System.Windows.Forms.Form

#Region "Private Declarations"

    ''' <summary>
    ''' Declared WithEvents, so any method in the form whose Handles clause names this array is
    ''' attached to every group box the array holds. While the field is Nothing, no such handler
    ''' runs, and assigning a new array instance moves the handlers to that instance.
    ''' </summary>
    Public WithEvents frmCanaleSMS As Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray

    Public WithEvents frmCanaleTele As Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray
    ''' <summary>
    ''' A handler tied to a label array receives the clicked Label as sender and calls GetIndex on
    ''' the array to learn its index. Code that adds labels must therefore give each one a distinct
    ''' index through SetIndex, or GetIndex cannot tell the labels apart.
    ''' </summary>
    Public WithEvents lblArea As Microsoft.VisualBasic.Compatibility.VB6.LabelArray

    Public WithEvents lblAzione As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents lblAzioneSuperTasto As Microsoft.VisualBasic.Compatibility.VB6.LabelArray

    Public WithEvents lblAzioneTipo As Microsoft.VisualBasic.Compatibility.VB6.LabelArray

    Public WithEvents lblCR As Microsoft.VisualBasic.Compatibility.VB6.LabelArray

    Public WithEvents lblCanaleVocabolo As Microsoft.VisualBasic.Compatibility.VB6.LabelArray

    Public WithEvents lblCliente As Microsoft.VisualBasic.Compatibility.VB6.LabelArray

    Public WithEvents lblConnessione As Microsoft.VisualBasic.Compatibility.VB6.LabelArray

    Public WithEvents lblCreditoSIM As Microsoft.VisualBasic.Compatibility.VB6.LabelArray

    Public WithEvents lblDialler As Microsoft.VisualBasic.Compatibility.VB6.LabelArray

    Public WithEvents lblFineTempoUscita As Microsoft.VisualBasic.Compatibility.VB6.LabelArray

    Public WithEvents lblInseritore As Microsoft.VisualBasic.Compatibility.VB6.LabelArray

    Public WithEvents lblLinea As Microsoft.VisualBasic.Compatibility.VB6.LabelArray

    Public WithEvents lblLineeAssociate As Microsoft.VisualBasic.Compatibility.VB6.LabelArray

    ''' <summary>
    ''' lblMPE and optMPE share a base name but are separate arrays with their own indexes. Index 2
    ''' in one says nothing about index 2 in the other unless the code that fills them keeps the
    ''' indexes matched.
    ''' </summary>
    Public WithEvents lblMPE As Microsoft.VisualBasic.Compatibility.VB6.LabelArray

    Public WithEvents lblModAscolto As Microsoft.VisualBasic.Compatibility.VB6.LabelArray

    Public WithEvents lblModulOUT As Microsoft.VisualBasic.Compatibility.VB6.LabelArray

    Public WithEvents lblModuloIN As Microsoft.VisualBasic.Compatibility.VB6.LabelArray

    Public WithEvents lblModuloOUT As Microsoft.VisualBasic.Compatibility.VB6.LabelArray

    Public WithEvents lblNumMax As Microsoft.VisualBasic.Compatibility.VB6.LabelArray

    Public WithEvents lblOptDialler As Microsoft.VisualBasic.Compatibility.VB6.LabelArray

    Public WithEvents lblOptTelegest As Microsoft.VisualBasic.Compatibility.VB6.LabelArray

    Public WithEvents lblPartArea As Microsoft.VisualBasic.Compatibility.VB6.LabelArray

    Public WithEvents lblPartizione As Microsoft.VisualBasic.Compatibility.VB6.LabelArray

    Public WithEvents lblProgOr As Microsoft.VisualBasic.Compatibility.VB6.LabelArray

    Public WithEvents lblRitAtt As Microsoft.VisualBasic.Compatibility.VB6.LabelArray

    Public WithEvents lblTSF As Microsoft.VisualBasic.Compatibility.VB6.LabelArray

    Public WithEvents lblTastiera As Microsoft.VisualBasic.Compatibility.VB6.LabelArray

    Public WithEvents lblTempoAllarme As Microsoft.VisualBasic.Compatibility.VB6.LabelArray

    Public WithEvents lblTempoAnd As Microsoft.VisualBasic.Compatibility.VB6.LabelArray

    Public WithEvents lblTimeLinea As Microsoft.VisualBasic.Compatibility.VB6.LabelArray

    Public WithEvents lblUscita As Microsoft.VisualBasic.Compatibility.VB6.LabelArray

    Public WithEvents lblUtenti As Microsoft.VisualBasic.Compatibility.VB6.LabelArray

    Public WithEvents lblcanale As Microsoft.VisualBasic.Compatibility.VB6.LabelArray

    ''' <summary>
    ''' Every list box in this array raises its own SelectedIndexChanged. A shared handler must call
    ''' GetIndex(sender) before reading SelectedItem, because the sender may be any list in the set.
    ''' </summary>
    Public WithEvents lstCanaliConn As Microsoft.VisualBasic.Compatibility.VB6.ListBoxArray

    Public WithEvents lstLineeAssociate As Microsoft.VisualBasic.Compatibility.VB6.ListBoxArray

    Public WithEvents lstUtentePartizioni As Microsoft.VisualBasic.Compatibility.VB6.ListBoxArray

    Public WithEvents lstUtenteUscita As Microsoft.VisualBasic.Compatibility.VB6.ListBoxArray

    ''' <summary>
    ''' Radio buttons that share a container are mutually exclusive, so moving the choice from one
    ''' button to another raises CheckedChanged twice: once for the button turning off and once for
    ''' the one turning on. For example, switching from index 0 to index 1 delivers an event for
    ''' index 0 with Checked False and one for index 1 with Checked True. Handlers on these arrays
    ''' should test Checked before acting.
    ''' </summary>
    Public WithEvents optAreeModAudio As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray

    Public WithEvents optAttUser As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray

    Public WithEvents optAzioni As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray

    Public WithEvents optBilanciamento As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray

    Public WithEvents optDisattUser As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray

    Public WithEvents optMPE As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray

    Public WithEvents optNUscite As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray

    Public WithEvents optNlinee As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray

    Public WithEvents optOpzioniLinea As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray

    Public WithEvents optRLLCD As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray

    Public WithEvents optRLLED As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray

    Public WithEvents optRLTastiera As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray

    Public WithEvents optRLTime As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray

    Public WithEvents optSensibilità As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray

    Public WithEvents optSicurezzaLed As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray

    Public WithEvents optSicurezzaUscita As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray

    Public WithEvents optStatoLed As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray

    Public WithEvents optStatoUscita As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray

    ''' <summary>
    ''' This is the last control array in the list. Any array added after it is also Nothing until
    ''' an instance is assigned, and its handlers fire only once its elements have been created and
    ''' given indexes.
    ''' </summary>
    Public WithEvents optTipoAzione As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray

#End Region


End Class
