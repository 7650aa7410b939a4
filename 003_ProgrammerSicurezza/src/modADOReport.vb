Option Strict On
Option Explicit On

''' <summary>
''' The report database as the elements' CreaDBReport methods write it: each rk table is the
''' recordset of the same table in Recordsets, so both names reach one DbRecordset.
''' </summary>
Module modADOReport

    ''' <summary>
    ''' Readies the report database before CreaDBReport: 0 when it can be written, 1 when there is
    ''' no database beside the program, 2 when it cannot be opened. Every report table is emptied
    ''' first, so that rows of a plant printed earlier do not stay in the reports.
    ''' </summary>
    Public Function InitDBReport() As Integer
        ' Checked first, so a program with no database beside it reports 1 even though
        ' TestConnection would also fail; TestConnection is only reached once a Connection object
        ' exists.
        If DBConnection.Connection Is Nothing Then Return 1
        If Not DBConnection.TestConnection Then Return 2
        ' The list holds 27 recordsets: the 21 that have an rk property below, plus Centrale,
        ' Utenti, UtentiOggetti, Canali, CanaleEventi and Dialler, which are emptied as well. A
        ' table that CreaDBReport starts writing must be added here, or its rows from an earlier
        ' plant stay in the report.
        For Each rs As DbRecordset In New DbRecordset() {
            Recordsets.Aree, Recordsets.Centrale, Recordsets.Partizioni, Recordsets.Linee,
            Recordsets.LineePartizioni, Recordsets.Uscite, Recordsets.UsciteEventi,
            Recordsets.ModuliInput, Recordsets.ModuliOutput, Recordsets.Tastiere,
            Recordsets.Inseritori, Recordsets.Utenti, Recordsets.UtentiOggetti, Recordsets.Ascolto,
            Recordsets.ProgOrario, Recordsets.Festività, Recordsets.Azioni, Recordsets.Connessioni,
            Recordsets.Canali, Recordsets.CanaleEventi, Recordsets.Dialler, Recordsets.ModLan,
            Recordsets.ModAux, Recordsets.ModWL, Recordsets.WLDevices,
            Recordsets.WLTastiTelecomando, Recordsets.WLEventiUscita}
            ' Each table is cleared and then saved before the next one is touched. There is no Try
            ' here, so an exception from either call leaves the function at once: tables earlier
            ' in the list are already empty and the later ones still hold their old rows.
            rs.ClearAllData()
            rs.UpdateData()
        Next
        ' Reached only after all 27 tables have gone through both calls.
        Return 0
    End Function

    ''' <summary>
    ''' Each rk property returns the Recordsets member of the same table on every call, with no
    ''' check of its own. Rows added through rkAree are therefore the rows that InitDBReport empties
    ''' through Recordsets.Aree.
    ''' </summary>
    Public ReadOnly Property rkAree() As DbRecordset
        Get
            Return Recordsets.Aree
        End Get
    End Property

    Public ReadOnly Property rkPartizioni() As DbRecordset
        Get
            Return Recordsets.Partizioni
        End Get
    End Property

    Public ReadOnly Property rkLinee() As DbRecordset
        Get
            Return Recordsets.Linee
        End Get
    End Property

    Public ReadOnly Property rkLineePartizioni() As DbRecordset
        Get
            Return Recordsets.LineePartizioni
        End Get
    End Property

    Public ReadOnly Property rkUscite() As DbRecordset
        Get
            Return Recordsets.Uscite
        End Get
    End Property

    Public ReadOnly Property rkUsciteEventi() As DbRecordset
        Get
            Return Recordsets.UsciteEventi
        End Get
    End Property

    ''' <summary>
    ''' Nothing in these properties checks that InitDBReport returned 0, so the caller must test
    ''' that result before writing through them.
    ''' </summary>
    Public ReadOnly Property rkTastiere() As DbRecordset
        Get
            Return Recordsets.Tastiere
        End Get
    End Property

    Public ReadOnly Property rkInseritori() As DbRecordset
        Get
            Return Recordsets.Inseritori
        End Get
    End Property

    Public ReadOnly Property rkAscolto() As DbRecordset
        Get
            Return Recordsets.Ascolto
        End Get
    End Property

    Public ReadOnly Property rkProgOrario() As DbRecordset
        Get
            Return Recordsets.ProgOrario
        End Get
    End Property

    Public ReadOnly Property rkFestività() As DbRecordset
        Get
            Return Recordsets.Festività
        End Get
    End Property

    Public ReadOnly Property rkAzioni() As DbRecordset
        Get
            Return Recordsets.Azioni
        End Get
    End Property

    Public ReadOnly Property rkConnessioni() As DbRecordset
        Get
            Return Recordsets.Connessioni
        End Get
    End Property

    Public ReadOnly Property rkModLan() As DbRecordset
        Get
            Return Recordsets.ModLan
        End Get
    End Property

    Public ReadOnly Property rkModAux() As DbRecordset
        Get
            Return Recordsets.ModAux
        End Get
    End Property

    Public ReadOnly Property rkModWL() As DbRecordset
        Get
            Return Recordsets.ModWL
        End Get
    End Property

    ''' <summary>
    ''' The property name is singular, rkWLDevice, while the member it returns is WLDevices, so a
    ''' search for one name will not find the other.
    ''' </summary>
    Public ReadOnly Property rkWLDevice() As DbRecordset
        Get
            Return Recordsets.WLDevices
        End Get
    End Property

    Public ReadOnly Property rkWLEventiUscita() As DbRecordset
        Get
            Return Recordsets.WLEventiUscita
        End Get
    End Property

    Public ReadOnly Property rkWLTastiTelecomando() As DbRecordset
        Get
            Return Recordsets.WLTastiTelecomando
        End Get
    End Property

    ''' <summary>
    ''' ModuliInput and ModuliOutput come last here but sit between UsciteEventi and Tastiere in
    ''' InitDBReport's list; the two orders have no bearing on each other.
    ''' </summary>
    Public ReadOnly Property rkModuliInput() As DbRecordset
        Get
            Return Recordsets.ModuliInput
        End Get
    End Property

    Public ReadOnly Property rkModuliOutput() As DbRecordset
        Get
            Return Recordsets.ModuliOutput
        End Get
    End Property

End Module
