' Holds the settings of one LINE item as properties and fills them from the child elements of an
' XML node. The constructor runs Defaults, so every string starts empty and every number and flag
' starts at zero or False. LoadFromXml converts each recognised element's text to the type of its
' property and overwrites only the values it finds. IsValidNode tests the name of the node before
' it is handed over. Tipo and MaxAllLinea have properties but no Case in LoadFromXml, so they stay
' 0 unless a caller assigns them.
Imports System.Xml
Public Class CE64Line

#Region " Constants "

    ''' <summary>
    ''' IsValidNode does not compare against this constant; it uses the literal "LINEA".
    ''' </summary>
    Public Const ObjectType As String = "LINE"

#End Region
#Region " Private Members "
    ''' <summary>
    ''' Field names carry a type prefix: s for String, i for Integer, l for Long, b for Boolean and
    ''' bt for Byte, matching the property each one backs.
    ''' </summary>
    Private sIDChar As String
    Private iModuloIngressi As Integer
    Private iIngresso As Integer
    Private iNumero As Integer
    Private sNome As String
    Private sDescrizione As String
    ''' <summary>
    ''' Partizione is the only Long, and it is read with Convert.ToInt64, so it takes values beyond
    ''' the Integer range that the other numeric fields would reject.
    ''' </summary>
    Private lPartizione As Long
    ''' <summary>
    ''' Area here is an Integer read with Convert.ToInt32, so values above 255 load for this class.
    ''' </summary>
    Private iArea As Integer
    ''' <summary>
    ''' Definita, Assegnata, InTest and Esclusa are Boolean flags, and each is read with
    ''' Convert.ToBoolean in the last group of Cases.
    ''' </summary>
    Private bDefinita As Boolean
    Private bAssegnata As Boolean
    Private iTipoRFL As Integer
    ''' <summary>
    ''' Tipo and TIngresso are separate fields: LoadFromXml fills TIngresso from its element but has
    ''' no Case for Tipo.
    ''' </summary>
    Private btTipo As Byte
    Private btTIngresso As Byte
    ''' <summary>
    ''' The name contains an accented character, and the XML element must carry the same
    ''' "Sensibilità" spelling to be read.
    ''' </summary>
    Private iSensibilità As Integer
    Private btMaxDurataViolazione As Byte
    Private btMaxDurataSupervisione As Byte
    Private btOpzioni As Byte
    Private btOptChiave As Byte
    Private btOptSens As Byte
    Private iImpulsi As Integer
    Private iTempoIntegrazione As Integer
    ''' <summary>
    ''' InAndCon, TUscita, TRitardo, UtenteChiave and UtenteCMD are Bytes, so each is read with
    ''' Convert.ToByte and limited to 0 to 255.
    ''' </summary>
    Private btInAndCon As Byte
    Private btTUscita As Byte
    Private btTRitardo As Byte
    Private btUtenteChiave As Byte
    Private btUtenteCMD As Byte
    Private bInTest As Boolean
    Private bEsclusa As Boolean
    Private bToBeSend As Boolean
    Private iTAllarme As Integer
    ''' <summary>
    ''' MaxAllLinea has no Case in LoadFromXml, so like Tipo it stays 0 unless a caller sets it.
    ''' </summary>
    Private btMaxAllLinea As Byte
    Private btUscitaChiave As Byte
    Private btImpulsiConferma As Byte
    Private btTempoConferma As Byte
#End Region
#Region " Constructor "

    ''' <summary>
    ''' Defaults runs before any load, so a field whose element is absent keeps a defined value.
    ''' </summary>
    Public Sub New()

        ' Set the defaults
        Me.Defaults()

    End Sub
#End Region

#Region " Public Properties "
    Public Property IDChar() As String
        Get
            Return sIDChar
        End Get
        Set(ByVal Value As String)
            sIDChar = Value
        End Set
    End Property
    Public Property ModuloIngressi() As Integer
        Get
            Return iModuloIngressi
        End Get
        Set(ByVal Value As Integer)
            iModuloIngressi = Value
        End Set
    End Property
    Public Property Ingresso() As Integer
        Get
            Return iIngresso
        End Get
        Set(ByVal Value As Integer)
            iIngresso = Value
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
    Public Property TipoRFL() As Integer
        Get
            Return iTipoRFL
        End Get
        Set(ByVal Value As Integer)
            iTipoRFL = Value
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
    Public Property TIngresso() As Byte
        Get
            Return btTIngresso
        End Get
        Set(ByVal Value As Byte)
            btTIngresso = Value
        End Set
    End Property
    Public Property Sensibilità() As Integer
        Get
            Return iSensibilità
        End Get
        Set(ByVal Value As Integer)
            iSensibilità = Value
        End Set
    End Property
    Public Property MaxDurataViolazione() As Byte
        Get
            Return btMaxDurataViolazione
        End Get
        Set(ByVal Value As Byte)
            btMaxDurataViolazione = Value
        End Set
    End Property
    Public Property MaxDurataSupervisione() As Byte
        Get
            Return btMaxDurataSupervisione
        End Get
        Set(ByVal Value As Byte)
            btMaxDurataSupervisione = Value
        End Set
    End Property
    Public Property Opzioni() As Byte
        Get
            Return btOpzioni
        End Get
        Set(ByVal Value As Byte)
            btOpzioni = Value
        End Set
    End Property
    Public Property OptChiave() As Byte
        Get
            Return btOptChiave
        End Get
        Set(ByVal Value As Byte)
            btOptChiave = Value
        End Set
    End Property
    Public Property OptSens() As Byte
        Get
            Return btOptSens
        End Get
        Set(ByVal Value As Byte)
            btOptSens = Value
        End Set
    End Property
    Public Property Impulsi() As Integer
        Get
            Return iImpulsi
        End Get
        Set(ByVal Value As Integer)
            iImpulsi = Value
        End Set
    End Property
    Public Property TempoIntegrazione() As Integer
        Get
            Return iTempoIntegrazione
        End Get
        Set(ByVal Value As Integer)
            iTempoIntegrazione = Value
        End Set
    End Property
    Public Property InAndCon() As Byte
        Get
            Return btInAndCon
        End Get
        Set(ByVal Value As Byte)
            btInAndCon = Value
        End Set
    End Property
    Public Property TUscita() As Byte
        Get
            Return btTUscita
        End Get
        Set(ByVal Value As Byte)
            btTUscita = Value
        End Set
    End Property
    Public Property TRitardo() As Byte
        Get
            Return btTRitardo
        End Get
        Set(ByVal Value As Byte)
            btTRitardo = Value
        End Set
    End Property
    Public Property UtenteChiave() As Byte
        Get
            Return btUtenteChiave
        End Get
        Set(ByVal Value As Byte)
            btUtenteChiave = Value
        End Set
    End Property
    Public Property UtenteCMD() As Byte
        Get
            Return btUtenteCMD
        End Get
        Set(ByVal Value As Byte)
            btUtenteCMD = Value
        End Set
    End Property
    Public Property InTest() As Boolean
        Get
            Return bInTest
        End Get
        Set(ByVal Value As Boolean)
            bInTest = Value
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
    Public Property TAllarme() As Integer
        Get
            Return iTAllarme
        End Get
        Set(ByVal Value As Integer)
            iTAllarme = Value
        End Set
    End Property
    Public Property MaxAllLinea() As Byte
        Get
            Return btMaxAllLinea
        End Get
        Set(ByVal Value As Byte)
            btMaxAllLinea = Value
        End Set
    End Property
    Public Property UscitaChiave() As Byte
        Get
            Return btUscitaChiave
        End Get
        Set(ByVal Value As Byte)
            btUscitaChiave = Value
        End Set
    End Property
    Public Property ImpulsiConferma() As Byte
        Get
            Return btImpulsiConferma
        End Get
        Set(ByVal Value As Byte)
            btImpulsiConferma = Value
        End Set
    End Property
    Public Property TempoConferma() As Byte
        Get
            Return btTempoConferma
        End Get
        Set(ByVal Value As Byte)
            btTempoConferma = Value
        End Set
    End Property
#End Region

#Region " Private Procedures "

    ''' <summary>
    ''' Assigns the fields directly. Strings get String.Empty so that none start as Nothing, and
    ''' numeric and Boolean fields are set to zero or False.
    ''' </summary>
    Private Sub Defaults()

        Me.sIDChar = String.Empty
        Me.iModuloIngressi = 0
        Me.iIngresso = 0
        Me.iNumero = 0
        Me.sNome = String.Empty
        Me.sDescrizione = String.Empty
        Me.lPartizione = 0
        Me.iArea = 0
        Me.bDefinita = False
        Me.bAssegnata = False
        Me.iTipoRFL = 0
        Me.btTipo = 0
        Me.btTIngresso = 0
        Me.iSensibilità = 0
        Me.btMaxDurataViolazione = 0
        Me.btMaxDurataSupervisione = 0
        Me.btOpzioni = 0
        Me.btOptChiave = 0
        Me.btOptSens = 0
        Me.iImpulsi = 0
        Me.iTempoIntegrazione = 0
        Me.btInAndCon = 0
        Me.btTUscita = 0
        Me.btTRitardo = 0
        Me.btUtenteChiave = 0
        Me.btUtenteCMD = 0
        Me.bInTest = False
        Me.bEsclusa = False
        Me.bToBeSend = False
        Me.iTAllarme = 0
        Me.btMaxAllLinea = 0
        Me.btUscitaChiave = 0
        Me.btImpulsiConferma = 0
        Me.btTempoConferma = 0




    End Sub

#End Region

#Region " Shared Procedures "

    ''' <summary>
    ''' Accepts only a node named "LINEA", and the ObjectType constant "LINE" is not consulted. A
    ''' Nothing node raises NullReferenceException rather than returning False.
    ''' </summary>
    Public Shared Function IsValidNode(ByVal node As XmlNode) As Boolean
        If node.Name = "LINEA" Then
            Return True
        Else
            Return False
        End If
    End Function

#End Region

#Region " Public Procedures "

    ''' <summary>
    ''' Walks the direct children of root once, in document order. Each known element name sets one
    ''' property, and a name seen twice keeps the later value. Unknown names, text and comment nodes
    ''' match no Case and are skipped. With no declared return type, the True or False result is
    ''' returned as Object.
    ''' </summary>
    Public Function LoadFromXml(ByVal root As XmlNode)
        Dim sTag As String = String.Empty


        Try
            ' ChildNodes covers direct children only, so values nested one level deeper are not
            ' visited; an element's InnerText joins all the text inside it.
            For Each Node As XmlNode In root.ChildNodes
                sTag = Node.Name


                ' The order of the Case clauses does not matter, since each name matches at most
                ' one clause, and the elements may arrive in any order.
                Select Case Node.Name
                    Case "IDChar"
                        Me.IDChar = Node.InnerText
                    Case "Nome"
                        Me.Nome = Node.InnerText
                    Case "Descrizione"
                        Me.Descrizione = Node.InnerText
                    Case "ModuloIngressi"
                        Me.ModuloIngressi = Convert.ToInt32(Node.InnerText)
                    Case "Ingresso"
                        Me.Ingresso = Convert.ToInt32(Node.InnerText)
                    Case "Numero"
                        Me.Numero = Convert.ToInt32(Node.InnerText)
                    Case "Partizione"
                        ' Convert.ToInt64 accepts up to 9223372036854775807, so a value such as
                        ' "3000000000" loads here but would overflow the Integer properties.
                        Me.Partizione = Convert.ToInt64(Node.InnerText)
                    Case "Area"
                        Me.Area = Convert.ToInt32(Node.InnerText)
                    Case "TipoRFL"
                        Me.TipoRFL = Convert.ToInt32(Node.InnerText)
                    Case "TIngresso"
                        ' Byte properties take 0 to 255; "256" or "-1" raise OverflowException and
                        ' stop the loop at this element.
                        Me.TIngresso = Convert.ToByte(Node.InnerText)
                    Case "Sensibilità"
                        Me.Sensibilità = Convert.ToInt32(Node.InnerText)
                    Case "MaxDurataViolazione"
                        Me.MaxDurataViolazione = Convert.ToByte(Node.InnerText)
                    Case "MaxDurataSupervisione"
                        Me.MaxDurataSupervisione = Convert.ToByte(Node.InnerText)
                    Case "Opzioni"
                        Me.Opzioni = Convert.ToByte(Node.InnerText)
                    Case "OptChiave"
                        Me.OptChiave = Convert.ToByte(Node.InnerText)
                    Case "OptSens"
                        Me.OptSens = Convert.ToByte(Node.InnerText)
                    Case "Impulsi"
                        ' Convert.ToInt32 raises FormatException on empty or non-numeric text, so
                        ' an empty element such as <Impulsi/> fails the whole load.
                        Me.Impulsi = Convert.ToInt32(Node.InnerText)
                    Case "TempoIntegrazione"
                        Me.TempoIntegrazione = Convert.ToInt32(Node.InnerText)
                    Case "InAndCon"
                        Me.InAndCon = Convert.ToByte(Node.InnerText)
                    Case "TUscita"
                        Me.TUscita = Convert.ToByte(Node.InnerText)
                    Case "TRitardo"
                        Me.TRitardo = Convert.ToByte(Node.InnerText)
                    Case "UtenteChiave"
                        Me.UtenteChiave = Convert.ToByte(Node.InnerText)
                    Case "UtenteCMD"
                        Me.UtenteCMD = Convert.ToByte(Node.InnerText)
                    Case "TAllarme"
                        Me.TAllarme = Convert.ToInt32(Node.InnerText)

                    Case "UscitaChiave"
                        Me.UscitaChiave = Convert.ToByte(Node.InnerText)
                    Case "ImpulsiConferma"
                        Me.ImpulsiConferma = Convert.ToByte(Node.InnerText)
                    Case "TempoConferma"
                        Me.TempoConferma = Convert.ToByte(Node.InnerText)

                    Case "Definita"
                        ' Convert.ToBoolean accepts "True" or "False" regardless of letter case;
                        ' "0" or "1" raise FormatException.
                        Me.Definita = Convert.ToBoolean(Node.InnerText)
                    Case "Assegnata"
                        Me.Assegnata = Convert.ToBoolean(Node.InnerText)
                    Case "InTest"
                        Me.InTest = Convert.ToBoolean(Node.InnerText)
                    Case "Esclusa"
                        Me.Esclusa = Convert.ToBoolean(Node.InnerText)


                End Select
            Next

            ' Reached only when every child converted without an exception.
            Return True
        Catch ex As Exception
            ' A failure leaves the properties assigned so far changed and the rest at their
            ' earlier values, so False may mean a partly loaded line. A Nothing root also ends up
            ' here, because ChildNodes is read inside the Try.
            sTag = ex.Message
            Return False
        End Try
    End Function

#End Region

End Class
