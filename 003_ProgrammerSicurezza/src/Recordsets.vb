' Gives the rest of the program one shared DbRecordset per database table. Each is created on the
' first read of its property and then cached in a Shared field for the life of the process.
' Creating one runs its SELECT and fills its table at once, so later reads cost nothing but show
' only what was loaded then, plus any unsaved edits. Every caller gets the same object, so changes
' pending on it are seen everywhere until UpdateData is called on it.
Option Strict On
Option Explicit On

Imports System.Data.oledb

Public Class Recordsets

    ''' <summary>
    ''' Every field stays Nothing until its property is first read, and nothing in this class resets
    ''' one, so each table is loaded only once.
    ''' </summary>
    Private Shared m_Aree As DbRecordset                 'recordset che punta alla tabella Aree
    Private Shared m_Centrale As DbRecordset             'recordset che punta alla tabella Centrale
    Private Shared m_Partizioni As DbRecordset           'recordset che punta alla tabella Partizioni
    Private Shared m_Linee As DbRecordset                'recordset che punta alla tabella Linee
    Private Shared m_LineePartizioni As DbRecordset      'recordset che punta alla tabella LineePartizioni
    Private Shared m_Uscite As DbRecordset               'recordset che punta alla tabella Uscite
    Private Shared m_UsciteEventi As DbRecordset         'recordset che punta alla tabella UsciteEventi
    Private Shared m_ModuliInput As DbRecordset          'recordset che punta alla tabella Moduli Input
    Private Shared m_ModuliOutput As DbRecordset         'recordset che punta alla tabella Moduli Output
    ''' <summary>
    ''' Backs Tastiere and follows the same lazy rule as the fields around it.
    ''' </summary>
    Private Shared m_Tastiere As DbRecordset
    Private Shared m_Inseritori As DbRecordset           'recordset che punta alla tabella Inseritori
    Private Shared m_Utenti As DbRecordset               'recordset che punta alla tabella Utenti
    Private Shared m_UtentiOggetti As DbRecordset        'recordset che punta alla tabella UtentiOggettiAssociati
    Private Shared m_Ascolto As DbRecordset              'recordset che punta alla tabella Ascolto
    Private Shared m_ProgOrario As DbRecordset           'recordset che punta alla tabella Programmatore Orario
    Private Shared m_Festività As DbRecordset            'recordset che punta alla tabella Festività
    Private Shared m_Azioni As DbRecordset               'recordset che punta alla tabella Azioni
    Private Shared m_Connessioni As DbRecordset          'recordset che punta alla tabella Rubrica
    ''' <summary>
    ''' The fields from here down back the properties of the same name (m_Canali for Canali,
    ''' m_CanaleEventi for CanaleEventi, and so on) and are filled the same lazy way.
    ''' </summary>
    Private Shared m_Canali As DbRecordset
    Private Shared m_CanaleEventi As DbRecordset
    Private Shared m_Dialler As DbRecordset
    Private Shared m_ModLan As DbRecordset
    Private Shared m_ModAux As DbRecordset
    Private Shared m_ModWL As DbRecordset
    Private Shared m_WLDevices As DbRecordset
    Private Shared m_WLTastiTelecomando As DbRecordset
    Private Shared m_WLEventiUscita As DbRecordset

    ''' <summary>
    ''' All members are Shared, so an instance carries no state and is not needed to reach the
    ''' recordsets.
    ''' </summary>
    Public Sub New()

    End Sub

    'recordset tabella Aree
    Public Shared ReadOnly Property Aree() As DbRecordset
        Get
            ' Worked example: the first read finds m_Aree Nothing, so the constructor queries Aree
            ' and fills the table. A second read returns that same object without touching the
            ' database.
            If m_Aree Is Nothing Then m_Aree = New DbRecordset("Select * from Aree")
            Return m_Aree
        End Get
    End Property
    Public Shared ReadOnly Property ModLan() As DbRecordset
        Get
            ' The property name differs from the table it reads: ModLan loads ModuloLan.
            If m_ModLan Is Nothing Then m_ModLan = New DbRecordset("Select * from ModuloLan")
            Return m_ModLan
        End Get
    End Property
    Public Shared ReadOnly Property ModAux() As DbRecordset
        Get
            ' The bracketed name makes DbRecordset copy the brackets into the generated insert,
            ' update and delete commands, turning each plain Moduli Ausiliari there into [Moduli
            ' Ausiliari].
            If m_ModAux Is Nothing Then m_ModAux = New DbRecordset("Select * from [Moduli Ausiliari]")
            Return m_ModAux
        End Get
    End Property
    Public Shared ReadOnly Property ModWL() As DbRecordset
        Get
            ' Although this name has no spaces, the brackets still trigger the same rewrite: each
            ' ModuloWL in the generated commands becomes [ModuloWL].
            If m_ModWL Is Nothing Then m_ModWL = New DbRecordset("Select * from [ModuloWL]")
            Return m_ModWL
        End Get
    End Property
    Public Shared ReadOnly Property WLDevices() As DbRecordset
        Get
            ' Loads DeviceWL, whose words run in the reverse order of the property name.
            If m_WLDevices Is Nothing Then m_WLDevices = New DbRecordset("Select * from [DeviceWL]")
            Return m_WLDevices
        End Get
    End Property
    Public Shared ReadOnly Property WLEventiUscita() As DbRecordset
        Get
            ' Loads EventiUscitaWL; it is also bracketed, so the generated commands get the same
            ' rewrite.
            If m_WLEventiUscita Is Nothing Then m_WLEventiUscita = New DbRecordset("Select * from [EventiUscitaWL]")
            Return m_WLEventiUscita
        End Get
    End Property
    Public Shared ReadOnly Property WLTastiTelecomando() As DbRecordset
        Get
            ' Loads TastiTelecomando, without the WL prefix the property carries.
            If m_WLTastiTelecomando Is Nothing Then m_WLTastiTelecomando = New DbRecordset("Select * from [TastiTelecomando]")
            Return m_WLTastiTelecomando
        End Get
    End Property
    'recordset tabella Centrale
    Public Shared ReadOnly Property Centrale() As DbRecordset
        Get
            ' Edits made to Centrale rows stay in memory until UpdateData is called on this shared
            ' instance.
            If m_Centrale Is Nothing Then m_Centrale = New DbRecordset("Select * from Centrale")
            Return m_Centrale
        End Get
    End Property
    'recordset tabella Partizioni
    Public Shared ReadOnly Property Partizioni() As DbRecordset
        Get
            ' The whole Partizioni table is loaded; any choice of rows is left to code working on
            ' Table.
            If m_Partizioni Is Nothing Then m_Partizioni = New DbRecordset("Select * from Partizioni")
            Return m_Partizioni
        End Get
    End Property
    'recordset tabella Linee
    Public Shared ReadOnly Property Linee() As DbRecordset
        Get
            ' As with every property here, the first reader pays for the query and fill, and later
            ' readers get the cached rows.
            If m_Linee Is Nothing Then m_Linee = New DbRecordset("Select * from Linee")
            Return m_Linee
        End Get
    End Property
    'recordset tabella Linee to Partizioni 
    Public Shared ReadOnly Property LineePartizioni() As DbRecordset
        Get
            ' Read as a whole table; any filtering by line or partition is done by the caller on
            ' Table.
            If m_LineePartizioni Is Nothing Then m_LineePartizioni = New DbRecordset("Select * from LineePartizioni")
            Return m_LineePartizioni
        End Get
    End Property
    'recordset tabella Uscite
    Public Shared ReadOnly Property Uscite() As DbRecordset
        Get
            ' Uscite is plain and unbracketed, so DbRecordset leaves its generated commands as
            ' built.
            If m_Uscite Is Nothing Then m_Uscite = New DbRecordset("Select * from Uscite")
            Return m_Uscite
        End Get
    End Property
    'recordset tabella UsciteEventi
    Public Shared ReadOnly Property UsciteEventi() As DbRecordset
        Get
            ' Loads UsciteEventi unfiltered, like the other plain table names.
            If m_UsciteEventi Is Nothing Then m_UsciteEventi = New DbRecordset("Select * from UsciteEventi")
            Return m_UsciteEventi
        End Get
    End Property
    'recordset tabella Moduli Input
    Public Shared ReadOnly Property ModuliInput() As DbRecordset
        Get
            ' The property says Input and the table says Ingressi; the brackets are there because
            ' the name has a space.
            If m_ModuliInput Is Nothing Then m_ModuliInput = New DbRecordset("Select * from [Moduli Ingressi]")
            Return m_ModuliInput
        End Get
    End Property
    'recordset tabella Moduli Output
    Public Shared ReadOnly Property ModuliOutput() As DbRecordset
        Get
            ' In the same way, ModuliOutput loads [Moduli Uscite].
            If m_ModuliOutput Is Nothing Then m_ModuliOutput = New DbRecordset("Select * from [Moduli Uscite]")
            Return m_ModuliOutput
        End Get
    End Property
    'recordset tabella Tastiere
    Public Shared ReadOnly Property Tastiere() As DbRecordset
        Get
            ' Tastiere has no comment on its field, but its cache works the same as the others.
            If m_Tastiere Is Nothing Then m_Tastiere = New DbRecordset("Select * from Tastiere")
            Return m_Tastiere
        End Get
    End Property
    'recordset tabella Inseritori
    Public Shared ReadOnly Property Inseritori() As DbRecordset
        Get
            ' Inseritori is loaded whole on first read and kept for later callers.
            If m_Inseritori Is Nothing Then m_Inseritori = New DbRecordset("Select * from Inseritori")
            Return m_Inseritori
        End Get
    End Property
    'recordset tabella Utenti
    Public Shared ReadOnly Property Utenti() As DbRecordset
        Get
            ' Utenti rows are shared in the same way; UtentiOggetti is a separate recordset with
            ' its own cache.
            If m_Utenti Is Nothing Then m_Utenti = New DbRecordset("Select * from Utenti")
            Return m_Utenti
        End Get
    End Property
    'recordset tabella Oggetti associati agli utenti
    Public Shared ReadOnly Property UtentiOggetti() As DbRecordset
        Get
            ' Loads UtentiOggettiAssociati, a longer name than the property.
            If m_UtentiOggetti Is Nothing Then m_UtentiOggetti = New DbRecordset("Select * from UtentiOggettiAssociati")
            Return m_UtentiOggetti
        End Get
    End Property
    'recordset tabella Ascolto
    Public Shared ReadOnly Property Ascolto() As DbRecordset
        Get
            ' Ascolto follows the same pattern: one query on first read, then the cached object.
            If m_Ascolto Is Nothing Then m_Ascolto = New DbRecordset("Select * from Ascolto")
            Return m_Ascolto
        End Get
    End Property
    'recordset tabella Programmatore Orario
    Public Shared ReadOnly Property ProgOrario() As DbRecordset
        Get
            ' Loads ProgrammatoreOrario under the shortened property name.
            If m_ProgOrario Is Nothing Then m_ProgOrario = New DbRecordset("Select * from ProgrammatoreOrario")
            Return m_ProgOrario
        End Get
    End Property
    'recordset tabella Festività
    Public Shared ReadOnly Property Festività() As DbRecordset
        Get
            ' The accented letter is part of both the property name and the table name in the
            ' query.
            If m_Festività Is Nothing Then m_Festività = New DbRecordset("Select * from Festività")
            Return m_Festività
        End Get
    End Property
    'recordset tabella Azioni
    Public Shared ReadOnly Property Azioni() As DbRecordset
        Get
            ' Azioni is loaded unfiltered and cached like the rest.
            If m_Azioni Is Nothing Then m_Azioni = New DbRecordset("Select * from Azioni")
            Return m_Azioni
        End Get
    End Property
    'recordset tabella Rubrica
    Public Shared ReadOnly Property Connessioni() As DbRecordset
        Get
            ' Connessioni reads the Rubrica table, not a table called Connessioni.
            If m_Connessioni Is Nothing Then m_Connessioni = New DbRecordset("Select * from Rubrica")
            Return m_Connessioni
        End Get
    End Property
    Public Shared ReadOnly Property Canali() As DbRecordset
        Get
            ' The table name Canali matches the property.
            If m_Canali Is Nothing Then m_Canali = New DbRecordset("Select * from Canali")
            Return m_Canali
        End Get
    End Property
    Public Shared ReadOnly Property CanaleEventi() As DbRecordset
        Get
            ' The singular property CanaleEventi loads the plural table CanaliEventi.
            If m_CanaleEventi Is Nothing Then m_CanaleEventi = New DbRecordset("Select * from CanaliEventi")
            Return m_CanaleEventi
        End Get
    End Property
    Public Shared ReadOnly Property Dialler() As DbRecordset
        Get
            ' Dialler is the last lazy recordset; its name matches the property and needs no
            ' brackets.
            If m_Dialler Is Nothing Then m_Dialler = New DbRecordset("Select * from Dialler")
            Return m_Dialler
        End Get
    End Property

End Class
