' Holds the settings of one output as read from an XML element: identity and names, module and
' terminal, partition and area, type, state and security bytes, and activation delay and duration,
' each with a companion byte. The constructor runs Defaults, so every field starts at zero, False
' or empty and the two event arrays at fixed sizes. A caller checks an element with IsValidNode
' ("USCITA") and then passes it to LoadFromXml. LoadFromXml overwrites only the fields whose child
' elements it finds, so any other field keeps its default.
Option Strict On
Option Explicit On

Imports System
Imports Microsoft.VisualBasic
Imports System.Xml


Public Class CE64Output

    ''' <summary>
    ''' Public tag for this kind of object; it is not the XML element name, which IsValidNode checks
    ''' as "USCITA".
    ''' </summary>
    Public Const ObjectType As String = "OUTPUT"

    Private sIDChar As String
    Private iNumero As Integer
    Private sNome As String
    Private sDescrizione As String
    Private iModuloUscite As Integer 'concentratore
    Private iMorsetto As Integer 'sottil nodo
    ''' <summary>
    ''' Declared Long and filled with Convert.ToInt64, so values beyond the Int32 range load without
    ''' overflow.
    ''' </summary>
    Private lPartizione As Long
    Private iArea As Integer
    Private bDefinita As Boolean
    Private bAssegnata As Boolean
    ''' <summary>
    ''' Tipo, Stato and Sicurezza are parsed with Convert.ToByte, so XML text outside 0..255 throws
    ''' and makes LoadFromXml return False.
    ''' </summary>
    Private btTipo As Byte
    Private btStato As Byte
    Private btSicurezza As Byte
    ''' <summary>
    ''' Paired with btUMRitardoAttivazione; each is loaded from its own element, so one can change
    ''' while the other keeps its previous value.
    ''' </summary>
    Private iRitardoAttivazione As Integer
    Private btUMRitardoAttivazione As Byte
    Private iDurata As Integer
    Private btUMDurata As Byte

    'Solo per uscite speciali
    Private bManuale As Boolean
    ''' <summary>
    ''' LoadFromXml has no case for this field, so it changes only through its property.
    ''' </summary>
    Private bIgnoraTempoPartSet As Boolean
    ''' <summary>
    ''' Defaults gives this 8 zero bytes; the property returns this same array, so a caller writing
    ''' into it changes the object.
    ''' </summary>
    Private btEvLinee() As Byte
    ''' <summary>
    ''' Defaults gives this 16 zero integers; it is shared through the property in the same way as
    ''' btEvLinee.
    ''' </summary>
    Private iEvAnomalie() As Integer

    'nuova versione con 64 PART CON ESCLUSIONE
    Private bEsclusa As Boolean

    ''' <summary>
    ''' Running Defaults here means a freshly built object never holds Nothing in its strings or
    ''' event arrays.
    ''' </summary>
    Sub New()

        Defaults()

    End Sub


    Public Property IDChar() As String
        Get
            Return sIDChar
        End Get
        Set(ByVal Value As String)
            sIDChar = Value

        End Set
    End Property
    Public Property Numero() As Integer
        Get
            Return iNumero
        End Get
        Set(ByVal Value As Integer)
            iNumero = Value

        End Set
    End Property
    Public Property Nome() As String
        Get
            Return sNome
        End Get
        Set(ByVal Value As String)
            sNome = Value

        End Set
    End Property
    Public Property Descrizione() As String
        Get
            Return sDescrizione
        End Get
        Set(ByVal Value As String)
            sDescrizione = Value

        End Set
    End Property
    Public Property Partizione() As Long
        Get
            Return lPartizione
        End Get
        Set(ByVal Value As Long)
            lPartizione = Value

        End Set
    End Property
    Public Property Area() As Integer
        Get
            Return iArea
        End Get
        Set(ByVal Value As Integer)
            iArea = Value
        End Set
    End Property
    Public Property Definita() As Boolean
        Get
            Return bDefinita
        End Get
        Set(ByVal Value As Boolean)
            bDefinita = Value

        End Set
    End Property
    Public Property Assegnata() As Boolean
        Get
            Return bAssegnata
        End Get
        Set(ByVal Value As Boolean)
            bAssegnata = Value

        End Set
    End Property
    Public Property Tipo() As Byte
        Get
            Return btTipo
        End Get
        Set(ByVal Value As Byte)
            btTipo = Value

        End Set
    End Property
    Public Property Morsetto() As Integer
        Get
            Return iMorsetto
        End Get
        Set(ByVal Value As Integer)
            iMorsetto = Value
        End Set
    End Property
    Public Property ModuloUscite() As Integer
        Get
            Return iModuloUscite
        End Get
        Set(ByVal Value As Integer)
            iModuloUscite = Value
        End Set
    End Property
    Public Property Stato() As Byte
        Get
            Return btStato
        End Get
        Set(ByVal Value As Byte)
            btStato = Value
        End Set
    End Property
    Public Property Sicurezza() As Byte
        Get
            Return btSicurezza
        End Get
        Set(ByVal Value As Byte)
            btSicurezza = Value
        End Set
    End Property


    Public Property RitardoAttivazione() As Integer
        Get
            Return iRitardoAttivazione
        End Get
        Set(ByVal Value As Integer)
            iRitardoAttivazione = Value
        End Set
    End Property

    Public Property UMRitardoAttivazione() As Byte
        Get
            Return btUMRitardoAttivazione
        End Get
        Set(ByVal Value As Byte)
            btUMRitardoAttivazione = Value
        End Set
    End Property

    Public Property Durata() As Integer
        Get
            Return iDurata
        End Get
        Set(ByVal Value As Integer)
            iDurata = Value
        End Set
    End Property
    Public Property UMDurata() As Byte
        Get
            Return btUMDurata
        End Get
        Set(ByVal Value As Byte)
            btUMDurata = Value
        End Set
    End Property


    Public Property Manuale() As Boolean
        Get
            Return bManuale
        End Get
        Set(ByVal Value As Boolean)
            bManuale = Value
        End Set
    End Property
    Public Property IgnoraTempoPartSet() As Boolean
        Get
            Return bIgnoraTempoPartSet
        End Get
        Set(ByVal Value As Boolean)
            bIgnoraTempoPartSet = Value
        End Set
    End Property
    ''' <summary>
    ''' The setter accepts an array of any length, including Nothing, and replaces the 8-element
    ''' default.
    ''' </summary>
    Public Property EvLinee() As Byte()
        Get
            Return btEvLinee
        End Get
        Set(ByVal Value As Byte())
            btEvLinee = Value
        End Set
    End Property
    Public Property EvAnomalie() As Integer()
        Get
            Return iEvAnomalie
        End Get
        Set(ByVal Value As Integer())
            iEvAnomalie = Value
        End Set
    End Property


    Public Property Esclusa() As Boolean
        Get
            Return bEsclusa
        End Get
        Set(ByVal Value As Boolean)
            bEsclusa = Value
        End Set
    End Property


    ''' <summary>
    ''' Assigns the backing fields directly, except for the two arrays, which go through their
    ''' properties.
    ''' </summary>
    Private Sub Defaults()

        sIDChar = String.Empty
        iNumero = 0
        sNome = String.Empty
        sDescrizione = String.Empty
        iModuloUscite = 0
        iMorsetto = 0
        lPartizione = 0
        iArea = 0
        bDefinita = False
        bAssegnata = False
        btTipo = 0
        btStato = 0
        btSicurezza = 0
        iRitardoAttivazione = 0
        btUMRitardoAttivazione = 0
        iDurata = 0
        btUMDurata = 0

        bManuale = False
        bIgnoraTempoPartSet = False
        bEsclusa = False

        ' An upper bound of 7 gives 8 elements (0..7); in the same way a(15) gives 16 elements.
        Dim n(7) As Byte
        EvLinee = n
        Dim a(15) As Integer
        EvAnomalie = a

    End Sub


    ''' <summary>
    ''' Uses case-sensitive string equality, so an element named "Uscita" returns False.
    ''' </summary>
    Public Shared Function IsValidNode(ByVal node As XmlNode) As Boolean

        If node.Name = "USCITA" Then Return True
        Return False

    End Function

    Public Function LoadFromXml(ByVal root As XmlNode) As Object

        Dim Node As String = String.Empty
        Dim ok As Object = False

        Try
            ' Covers every child, including text and comment nodes; their names, such as "#text",
            ' match no case and are skipped. If an element repeats, the last one wins.
            For Each child As XmlNode In root.ChildNodes
                Node = child.Name
                'Setto
                Select Case child.Name

                    Case "IDChar"
                        Me.IDChar = (child.InnerText)
                    Case "Nome"
                        Me.Nome = (child.InnerText)
                    Case "Definita"
                        ' Convert.ToBoolean accepts only "True" or "False" text, in any case; "1"
                        ' or an empty element throws FormatException.
                        Me.Definita = Convert.ToBoolean(child.InnerText)
                    Case "Descrizione"
                        Me.Descrizione = (child.InnerText)
                    Case "ModuloUscite"
                        Me.ModuloUscite = Convert.ToInt32(child.InnerText)
                    Case "Numero"
                        Me.Numero = Convert.ToInt32(child.InnerText)
                    Case "Partizione"
                        Me.Partizione = Convert.ToInt64(child.InnerText)
                    Case "Area"
                        Me.Area = Convert.ToInt32(child.InnerText)
                    Case "Tipo"
                        ' For example, <Tipo>300</Tipo> throws OverflowException, which ends the
                        ' loop early.
                        Me.Tipo = Convert.ToByte(child.InnerText)
                    Case "Morsetto"
                        Me.Morsetto = Convert.ToInt32(child.InnerText)
                    Case "Stato"
                        Me.Stato = Convert.ToByte(child.InnerText)
                    Case "Sicurezza"
                        Me.Sicurezza = Convert.ToByte(child.InnerText)
                    Case "RitardoAttivazione"
                        Me.RitardoAttivazione = Convert.ToInt32(child.InnerText)
                    Case "UMRitardoAttivazione"
                        Me.UMRitardoAttivazione = Convert.ToByte(child.InnerText)
                    Case "Durata"
                        Me.Durata = Convert.ToInt32(child.InnerText)
                    Case "UMDurata"
                        Me.UMDurata = Convert.ToByte(child.InnerText)
                    Case "EvLinee"
                        'Array of byte
                    Case "EvAnomalie"
                        'Array of integer
                    Case "Esclusa"
                        Me.Esclusa = Convert.ToBoolean(child.InnerText)
                    Case "Manuale"
                        Me.Manuale = Convert.ToBoolean(child.InnerText)
                End Select
            Next
            ' Reached only when every child converted without throwing.
            ok = True
        Catch ex As Exception
            ' Any conversion error lands here. Children handled before the failing one keep their
            ' new values, because nothing is rolled back.
            Node = ex.Message
        End Try

        ' Returns a boxed Boolean typed as Object, so the caller must convert it before testing
        ' it.
        Return ok

    End Function

End Class
