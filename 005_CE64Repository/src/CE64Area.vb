Imports System.Xml
''' <summary>
''' Settings of one area: name, timings, lock-outs, options and dialler options. It is filled from
''' its AREA element (003's CArea.SaveXml) by LoadFromXml.
''' </summary>
Public Class CE64Area

#Region " Constants "

    ''' <summary>
    ''' IsValidNode compares the node name with its own literal rather than with this constant, so
    ''' changing ObjectType does not change which elements are accepted.
    ''' </summary>
    Public Const ObjectType As String = "AREA"

#End Region
#Region " Private Members "
    ''' <summary>
    ''' Text fields take the element's InnerText as it stands, with surrounding spaces kept and no
    ''' length limit.
    ''' </summary>
    Private _IDChar As String
    Private _Numero As Integer
    Private _Nome As String
    Private _Descrizione As String
    Private _CodiceConferma As String
    ''' <summary>
    ''' Boolean fields are read with Convert.ToBoolean, which takes True or False in any letter
    ''' case, with spaces around them allowed. A value of 1 or 0, or an empty element, raises
    ''' FormatException and ends the load with False.
    ''' </summary>
    Private _Definita As Boolean
    Private _HaAreeComuni As Boolean
    ''' <summary>
    ''' Integer fields parse with the current culture: " 12 " gives 12, while "12.0", an empty
    ''' element or a value beyond Int32 stops the load.
    ''' </summary>
    Private _MaxAllarmiLinea As Integer
    Private _RitMancRete As Integer
    Private _TempoAttivazione As Integer
    Private _MassimoStraordinario As Integer
    Private _KeyNumTentativi As Integer
    Private _KeyLockTime As Integer
    Private _RemNumTentativi As Integer
    Private _RemLockTime As Integer
    Private _Opzioni As Integer
    ''' <summary>
    ''' Byte fields accept only 0 to 255. A value of "256" or "-1" raises OverflowException in
    ''' LoadFromXml, which then returns False with the fields read before it kept.
    ''' </summary>
    Private _Dipendenza As Byte
    Private _UMRitMancRete As Byte
    ''' <summary>
    ''' Declared Long, so values above Int32.MaxValue can be read; for example "4294967295" loads,
    ''' where Convert.ToInt32 would overflow.
    ''' </summary>
    Private _PartAreaComune As Long
    Private _Suoni As Integer
    Private _TempoAndLinea As Integer
    Private _FineTempoUscita As Integer
    Private _TempoISF As Byte
    Private _TempoRSF As Byte
    Private _IndCentrale As Byte
    Private _OpzioniDialler As Byte
    ''' <summary>
    ''' Neither LoadFromXml nor anything else in this class sets ToBeSend after Defaults, so its
    ''' value is left to the code that uses the object.
    ''' </summary>
    Private _ToBeSend As Boolean
#End Region

#Region " Constructor "

    ''' <summary>
    ''' Every field starts from Defaults, so a child missing from the XML leaves an empty string, 0
    ''' or False in its place, never Nothing.
    ''' </summary>
    Public Sub New()

        ' Set the defaults
        Me.Defaults()

    End Sub
#End Region

#Region " Public Properties "
    ''' <summary>
    ''' The properties store whatever they are given, with no range or Nothing check. Only
    ''' LoadFromXml's conversions limit the values, so a caller can still set Numero to -1 or Nome
    ''' to Nothing.
    ''' </summary>
    Public Property IDChar() As String
        Get
            Return _IDChar
        End Get
        Set(ByVal Value As String)
            _IDChar = Value
        End Set
    End Property
    ''' <summary>
    ''' Numero is not checked against any range here; LoadFromXml only requires that its text fit
    ''' Int32.
    ''' </summary>
    Public Property Numero() As Integer
        Get
            Return _Numero
        End Get
        Set(ByVal Value As Integer)
            _Numero = Value
        End Set
    End Property
    Public Property Nome() As String
        Get
            Return _Nome
        End Get
        Set(ByVal Value As String)
            _Nome = Value
        End Set
    End Property
    Public Property Descrizione() As String
        Get
            Return _Descrizione
        End Get
        Set(ByVal Value As String)
            _Descrizione = Value
        End Set
    End Property
    Public Property CodiceConferma() As String
        Get
            Return _CodiceConferma
        End Get
        Set(ByVal Value As String)
            _CodiceConferma = Value
        End Set
    End Property
    Public Property Definita() As Boolean
        Get
            Return _Definita
        End Get
        Set(ByVal Value As Boolean)
            _Definita = Value
        End Set
    End Property
    Public Property HaAreeComuni() As Boolean
        Get
            Return _HaAreeComuni
        End Get
        Set(ByVal Value As Boolean)
            _HaAreeComuni = Value
        End Set
    End Property
    Public Property MaxAllarmiLinea() As Integer
        Get
            Return _MaxAllarmiLinea
        End Get
        Set(ByVal Value As Integer)
            _MaxAllarmiLinea = Value
        End Set
    End Property
    Public Property RitMancRete() As Integer
        Get
            Return _RitMancRete
        End Get
        Set(ByVal Value As Integer)
            _RitMancRete = Value
        End Set
    End Property
    Public Property TempoAttivazione() As Integer
        Get
            Return _TempoAttivazione
        End Get
        Set(ByVal Value As Integer)
            _TempoAttivazione = Value
        End Set
    End Property
    Public Property MassimoStraordinario() As Integer
        Get
            Return _MassimoStraordinario
        End Get
        Set(ByVal Value As Integer)
            _MassimoStraordinario = Value
        End Set
    End Property
    Public Property KeyNumTentativi() As Integer
        Get
            Return _KeyNumTentativi
        End Get
        Set(ByVal Value As Integer)
            _KeyNumTentativi = Value
        End Set
    End Property
    Public Property KeyLockTime() As Integer
        Get
            Return _KeyLockTime
        End Get
        Set(ByVal Value As Integer)
            _KeyLockTime = Value
        End Set
    End Property
    Public Property RemNumTentativi() As Integer
        Get
            Return _RemNumTentativi
        End Get
        Set(ByVal Value As Integer)
            _RemNumTentativi = Value
        End Set
    End Property
    Public Property RemLockTime() As Integer
        Get
            Return _RemLockTime
        End Get
        Set(ByVal Value As Integer)
            _RemLockTime = Value
        End Set
    End Property
    Public Property Opzioni() As Integer
        Get
            Return _Opzioni
        End Get
        Set(ByVal Value As Integer)
            _Opzioni = Value
        End Set
    End Property
    Public Property Dipendenza() As Byte
        Get
            Return _Dipendenza
        End Get
        Set(ByVal Value As Byte)
            _Dipendenza = Value
        End Set
    End Property
    Public Property UMRitMancRete() As Byte
        Get
            Return _UMRitMancRete
        End Get
        Set(ByVal Value As Byte)
            _UMRitMancRete = Value
        End Set
    End Property
    Public Property PartAreaComune() As Long
        Get
            Return _PartAreaComune
        End Get
        Set(ByVal Value As Long)
            _PartAreaComune = Value
        End Set
    End Property
    Public Property Suoni() As Integer
        Get
            Return _Suoni
        End Get
        Set(ByVal Value As Integer)
            _Suoni = Value
        End Set
    End Property
    Public Property TempoAndLinea() As Integer
        Get
            Return _TempoAndLinea
        End Get
        Set(ByVal Value As Integer)
            _TempoAndLinea = Value
        End Set
    End Property
    Public Property FineTempoUscita() As Integer
        Get
            Return _FineTempoUscita
        End Get
        Set(ByVal Value As Integer)
            _FineTempoUscita = Value
        End Set
    End Property
    ''' <summary>
    ''' TempoISF and TempoRSF are Bytes, unlike Integer timings such as TempoAndLinea, so their XML
    ''' values must stay within 0 to 255.
    ''' </summary>
    Public Property TempoISF() As Byte
        Get
            Return _TempoISF
        End Get
        Set(ByVal Value As Byte)
            _TempoISF = Value
        End Set
    End Property
    Public Property TempoRSF() As Byte
        Get
            Return _TempoRSF
        End Get
        Set(ByVal Value As Byte)
            _TempoRSF = Value
        End Set
    End Property
    Public Property IndCentrale() As Byte
        Get
            Return _IndCentrale
        End Get
        Set(ByVal Value As Byte)
            _IndCentrale = Value
        End Set
    End Property
    Public Property OpzioniDialler() As Byte
        Get
            Return _OpzioniDialler
        End Get
        Set(ByVal Value As Byte)
            _OpzioniDialler = Value
        End Set
    End Property
    Public Property ToBeSend() As Boolean
        Get
            Return _ToBeSend
        End Get
        Set(ByVal Value As Boolean)
            _ToBeSend = Value
        End Set
    End Property
#End Region
#Region " Private Procedures "

    ''' <summary>
    ''' Defaults goes through the property setters, and since these only store the value, the result
    ''' is the same as writing the fields directly.
    ''' </summary>
    Private Sub Defaults()

        Me.IDChar = String.Empty
        Me.Numero = 0
        Me.Nome = String.Empty
        Me.Descrizione = String.Empty
        Me.CodiceConferma = String.Empty
        Me.Definita = False
        Me.HaAreeComuni = False
        Me.MaxAllarmiLinea = 0
        Me.RitMancRete = 0
        Me.TempoAttivazione = 0
        Me.MassimoStraordinario = 0
        Me.KeyNumTentativi = 0
        Me.KeyLockTime = 0
        Me.RemNumTentativi = 0
        Me.RemLockTime = 0
        Me.Opzioni = 0
        Me.Dipendenza = 0
        Me.UMRitMancRete = 0
        Me.PartAreaComune = 0
        Me.Suoni = 0
        Me.TempoAndLinea = 0
        Me.FineTempoUscita = 0
        Me.TempoISF = 0
        Me.TempoRSF = 0
        Me.IndCentrale = 0
        Me.OpzioniDialler = 0
        Me.ToBeSend = False

    End Sub

#End Region

#Region " Shared Procedures "

    ''' <summary>
    ''' The XML element is AREA, as 003 writes it, not the ObjectType value AREA. The match
    ''' is case-sensitive, and a Nothing node gives False.
    ''' </summary>
    Public Shared Function IsValidNode(ByVal node As XmlNode) As Boolean
        ' Name is the qualified name, so a prefixed element such as x:AREA does not match. AndAlso
        ' keeps node.Name from being read when node is Nothing.
        Return node IsNot Nothing AndAlso node.Name = "AREA"
    End Function

#End Region

#Region " Public Procedures "

    ''' <summary>
    ''' Returns True when all recognised children convert. Unknown children are ignored and absent
    ''' ones keep their value. On the first failure the rest are skipped, earlier values are kept,
    ''' and False is returned. A null root also gives False.
    ''' PartAreaComune is Long, as in 003's record, and is read with Convert.ToInt64. ToBeSend is not
    ''' written by 003, so it has no Case and stays False after loading.
    ''' </summary>
    Public Function LoadFromXml(ByVal root As XmlNode) As Boolean
        Dim sTag As String = String.Empty

        ' Calling root.ChildNodes on a Nothing root raises NullReferenceException inside this Try,
        ' and that is how a null root ends up returning False.
        Try
            ' ChildNodes also yields text and comment nodes. Their names, such as #text and
            ' #comment, match no Case and are skipped, so only element children change fields.
            For Each Node As XmlNode In root.ChildNodes
                sTag = Node.Name

                ' A tag that appears twice is read twice and the later value wins; for example,
                ' Nome A followed by Nome B leaves Nome = B.
                Select Case Node.Name
                    Case "IDChar"
                        ' InnerText joins the text of all descendants, so a Nome that holds nested
                        ' elements becomes their concatenated text.
                        Me.IDChar = Node.InnerText
                    Case "Numero"
                        ' Each numeric Case converts before it assigns, so a failed conversion
                        ' leaves that property at its previous value.
                        Me.Numero = Convert.ToInt32(Node.InnerText)
                    Case "Nome"
                        Me.Nome = Node.InnerText
                    Case "Descrizione"
                        Me.Descrizione = Node.InnerText
                    Case "CodiceConferma"
                        Me.CodiceConferma = Node.InnerText
                    Case "Definita"
                        Me.Definita = Convert.ToBoolean(Node.InnerText)
                    Case "HaAreeComuni"
                        Me.HaAreeComuni = Convert.ToBoolean(Node.InnerText)
                    Case "MaxAllarmiLinea"
                        Me.MaxAllarmiLinea = Convert.ToInt32(Node.InnerText)
                    Case "RitMancRete"
                        Me.RitMancRete = Convert.ToInt32(Node.InnerText)
                    Case "TempoAttivazione"
                        Me.TempoAttivazione = Convert.ToInt32(Node.InnerText)
                    Case "MassimoStraordinario"
                        Me.MassimoStraordinario = Convert.ToInt32(Node.InnerText)
                    Case "KeyNumTentativi"
                        Me.KeyNumTentativi = Convert.ToInt32(Node.InnerText)
                    Case "KeyLockTime"
                        Me.KeyLockTime = Convert.ToInt32(Node.InnerText)
                    Case "RemNumTentativi"
                        Me.RemNumTentativi = Convert.ToInt32(Node.InnerText)
                    Case "RemLockTime"
                        Me.RemLockTime = Convert.ToInt32(Node.InnerText)
                    Case "Opzioni"
                        Me.Opzioni = Convert.ToInt32(Node.InnerText)
                    Case "Dipendenza"
                        ' Example: a Dipendenza of 300 throws here, while IDChar, Numero and any
                        ' other child before it in document order are already set.
                        Me.Dipendenza = Convert.ToByte(Node.InnerText)
                    Case "UMRitMancRete"
                        Me.UMRitMancRete = Convert.ToByte(Node.InnerText)
                    Case "PartAreaComune"
                        ' PartAreaComune is the only 64-bit read; a value above
                        ' 9223372036854775807 still overflows and stops the load.
                        Me.PartAreaComune = Convert.ToInt64(Node.InnerText)
                    Case "Suoni"
                        Me.Suoni = Convert.ToInt32(Node.InnerText)
                    Case "TempoAndLinea"
                        Me.TempoAndLinea = Convert.ToInt32(Node.InnerText)
                    Case "FineTempoUscita"
                        Me.FineTempoUscita = Convert.ToInt32(Node.InnerText)
                    Case "TempoISF"
                        Me.TempoISF = Convert.ToByte(Node.InnerText)
                    Case "TempoRSF"
                        Me.TempoRSF = Convert.ToByte(Node.InnerText)
                    Case "IndCentrale"
                        Me.IndCentrale = Convert.ToByte(Node.InnerText)
                    Case "OpzioniDialler"
                        ' OpzioniDialler is the last recognised tag; any other element name falls
                        ' through with no effect.
                        Me.OpzioniDialler = Convert.ToByte(Node.InnerText)
                End Select
            Next

            ' True is also returned when root has no recognised child at all, and in that case
            ' every field keeps the value it had before the call.
            Return True
        Catch ex As Exception
            sTag = ex.Message
            Return False
        End Try
    End Function

#End Region

End Class
