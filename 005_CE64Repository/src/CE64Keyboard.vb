' Holds the configuration of one KEYBOARD item as properties and fills the scalar ones from the
' child elements of an XML node. The constructor runs Defaults, which zeroes every scalar and
' allocates the five key arrays with fixed lengths. LoadFromXml reads only scalar values and never
' touches the arrays or ToBeSend, so those keep their defaults until a caller sets them.
' IsValidNode decides which node is worth passing in, and it tests a literal element name rather
' than ObjectType.
Imports System.Xml
Public Class CE64Keyboard

#Region " Constants "

    ''' <summary>
    ''' IsValidNode in this class does not use this value and looks for "TASTIERA" instead, so
    ''' changing it does not change which nodes are accepted.
    ''' </summary>
    Public Const ObjectType As String = "KEYBOARD"

#End Region

#Region " Private Members "
    Private _IDChar As String
    Private _Numero As Integer
    Private _Nome As String
    Private _Presente As Boolean
    Private _NLinee As Integer
    Private _Descrizione As String
    Private _Escluso As Boolean
    Private _ModuloIngressi As Integer
    Private _AreeTastiera As Byte
    Private _IlluminazioneTasti As Byte
    Private _IlluminazioneLCD As Byte
    Private _LED As Byte
    Private _Buzzer As Byte
    Private _TempoIlluminazione As Integer
    Private _Contrasto As Integer
    ''' <summary>
    ''' The key arrays are sized in Defaults: AzioneTasto and UscitaTasto hold three entries each
    ''' (indexes 0 to 2), while the Seconda arrays and AbilitazioneSuperTasti hold four (0 to 3).
    ''' </summary>
    Private _AzioneTasto() As Byte
    Private _UscitaTasto() As Integer
    ''' <summary>
    ''' Defaults sets this to False and no element in LoadFromXml reads it, so only a caller's
    ''' assignment changes it.
    ''' </summary>
    Private _ToBeSend As Boolean
    ''' <summary>
    ''' These single values are kept apart from the arrays; LoadFromXml fills them from elements
    ''' named "AzioneTasto_3" and "UscitaTasto3".
    ''' </summary>
    Private _AzioneTasto_3 As Byte
    Private _UscitaTasto_3 As Integer
    Private _SecondaAzioneTasto() As Byte
    Private _SecondaUscitaTasto() As Integer
    Private _AbilitazioneSuperTasti() As Integer
    Private _ModelloTastiera As Byte
    Private _PartTotSuper As Byte
#End Region

#Region " Constructor "

    ''' <summary>
    ''' Defaults must run here, since without it the array fields would be Nothing and any indexing
    ''' by a caller would fail.
    ''' </summary>
    Public Sub New()

        ' Set the defaults
        Me.Defaults()

    End Sub
#End Region

#Region " Public Properties "
    Public Property IDChar() As String
        Get
            Return _IDChar
        End Get
        Set(ByVal Value As String)
            _IDChar = Value
        End Set
    End Property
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
    Public Property Presente() As Boolean
        Get
            Return _Presente
        End Get
        Set(ByVal Value As Boolean)
            _Presente = Value
        End Set
    End Property
    Public Property NLinee() As Integer
        Get
            Return _NLinee
        End Get
        Set(ByVal Value As Integer)
            _NLinee = Value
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
    Public Property Escluso() As Boolean
        Get
            Return _Escluso
        End Get
        Set(ByVal Value As Boolean)
            _Escluso = Value
        End Set
    End Property
    Public Property ModuloIngressi() As Integer
        Get
            Return _ModuloIngressi
        End Get
        Set(ByVal Value As Integer)
            _ModuloIngressi = Value
        End Set
    End Property
    Public Property AreeTastiera() As Byte
        Get
            Return _AreeTastiera
        End Get
        Set(ByVal Value As Byte)
            _AreeTastiera = Value
        End Set
    End Property
    Public Property IlluminazioneTasti() As Byte
        Get
            Return _IlluminazioneTasti
        End Get
        Set(ByVal Value As Byte)
            _IlluminazioneTasti = Value
        End Set
    End Property
    Public Property IlluminazioneLCD() As Byte
        Get
            Return _IlluminazioneLCD
        End Get
        Set(ByVal Value As Byte)
            _IlluminazioneLCD = Value
        End Set
    End Property
    Public Property LED() As Byte
        Get
            Return _LED
        End Get
        Set(ByVal Value As Byte)
            _LED = Value
        End Set
    End Property
    Public Property Buzzer() As Byte
        Get
            Return _Buzzer
        End Get
        Set(ByVal Value As Byte)
            _Buzzer = Value
        End Set
    End Property
    Public Property TempoIlluminazione() As Integer
        Get
            Return _TempoIlluminazione
        End Get
        Set(ByVal Value As Integer)
            _TempoIlluminazione = Value
        End Set
    End Property
    Public Property Contrasto() As Integer
        Get
            Return _Contrasto
        End Get
        Set(ByVal Value As Integer)
            _Contrasto = Value
        End Set
    End Property
    ''' <summary>
    ''' Get hands back the array itself, not a copy, so a caller writing one element changes this
    ''' object's data; Set may replace it with an array of any length or Nothing.
    ''' </summary>
    Public Property AzioneTasto() As Byte()
        Get
            Return _AzioneTasto
        End Get
        Set(ByVal Value As Byte())
            _AzioneTasto = Value
        End Set
    End Property
    Public Property UscitaTasto() As Integer()
        Get
            Return _UscitaTasto
        End Get
        Set(ByVal Value As Integer())
            _UscitaTasto = Value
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
    Public Property AzioneTasto3() As Byte
        Get
            Return _AzioneTasto_3
        End Get
        Set(ByVal Value As Byte)
            _AzioneTasto_3 = Value
        End Set
    End Property
    Public Property UscitaTasto3() As Integer
        Get
            Return _UscitaTasto_3
        End Get
        Set(ByVal Value As Integer)
            _UscitaTasto_3 = Value
        End Set
    End Property

    Public Property SecondaAzioneTasto() As Byte()
        Get
            Return _SecondaAzioneTasto
        End Get
        Set(ByVal Value As Byte())
            _SecondaAzioneTasto = Value
        End Set
    End Property
    Public Property SecondaUscitaTasto() As Integer()
        Get
            Return _SecondaUscitaTasto
        End Get
        Set(ByVal Value As Integer())
            _SecondaUscitaTasto = Value
        End Set
    End Property
    Public Property AbilitazioneSuperTasti() As Integer()
        Get
            Return _AbilitazioneSuperTasti
        End Get
        Set(ByVal Value As Integer())
            _AbilitazioneSuperTasti = Value
        End Set
    End Property
    Public Property ModelloTastiera() As Byte
        Get
            Return _ModelloTastiera
        End Get
        Set(ByVal Value As Byte)
            _ModelloTastiera = Value
        End Set
    End Property
    Public Property PartTotSuper() As Byte
        Get
            Return _PartTotSuper
        End Get
        Set(ByVal Value As Byte)
            _PartTotSuper = Value
        End Set
    End Property


#End Region
#Region " Private Procedures "
    ''' <summary>
    ''' Writes the fields directly rather than through the properties; the effect is the same
    ''' because the setters only store the value.
    ''' </summary>
    Private Sub Defaults()

        Me._IDChar = String.Empty
        Me._Numero = 0
        Me._Nome = String.Empty
        Me._Presente = False
        Me._NLinee = 0
        Me._Descrizione = String.Empty
        Me._Escluso = False
        Me._ModuloIngressi = 0
        Me._AreeTastiera = 0
        Me._IlluminazioneTasti = 0
        Me._IlluminazioneLCD = 0
        Me._LED = 0
        Me._Buzzer = 0
        Me._TempoIlluminazione = 0
        Me._Contrasto = 0
        Me._ToBeSend = False
        Me._AzioneTasto_3 = 0
        Me._UscitaTasto_3 = 0
        Me._ModelloTastiera = 0
        Me._PartTotSuper = 0
        Me._PartTotSuper = 0
        ' ReDim with an upper bound of 2 makes a three-element array of zeros; an upper bound of 3
        ' makes four.
        ReDim Me._AzioneTasto(2)
        ReDim Me._UscitaTasto(2)
        ReDim Me._SecondaAzioneTasto(3)
        ReDim Me._SecondaUscitaTasto(3)
        ReDim Me._AbilitazioneSuperTasti(3)

    End Sub

#End Region
#Region " Shared Procedures "

    ''' <summary>
    ''' Accepts only a node named "TASTIERA", the literal below, not the ObjectType constant; a
    ''' Nothing node raises NullReferenceException.
    ''' </summary>
    Public Shared Function IsValidNode(ByVal node As XmlNode) As Boolean
        If node.Name = "TASTIERA" Then
            Return True
        Else
            Return False
        End If
    End Function

#End Region
#Region " Public Procedures "

    ''' <summary>
    ''' Returns True when every child was read and False when a conversion or access failed; with no
    ''' declared type, the result comes back as Object. Missing elements leave the current value,
    ''' and unknown names, text and comment nodes fall through the Select untouched.
    ''' </summary>
    Public Function LoadFromXml(ByVal root As XmlNode)

        Dim sTag As String = String.Empty

        Try
            For Each Node As XmlNode In root.ChildNodes
                sTag = Node.Name
                Select Case Node.Name
                    Case "IDChar"
                        Me.IDChar = Node.InnerText
                    Case "Numero"
                        ' Convert.ToInt32 raises FormatException on empty or non-numeric text and
                        ' OverflowException outside the Integer range.
                        Me.Numero = Convert.ToInt32(Node.InnerText)
                    Case "Nome"
                        Me.Nome = Node.InnerText
                    Case "Presente"
                        ' Convert.ToBoolean accepts "True" or "False" in any letter case; other
                        ' text such as "1" throws.
                        Me.Presente = Convert.ToBoolean(Node.InnerText)
                    Case "NLinee"
                        Me.NLinee = Convert.ToInt32(Node.InnerText)

                    Case "Descrizione"
                        Me.Descrizione = Node.InnerText
                    Case "Escluso"
                        Me.Escluso = Convert.ToBoolean(Node.InnerText)


                    Case "ModuloIngressi"
                        Me.ModuloIngressi = Convert.ToInt32(Node.InnerText)


                    Case "AreeTastiera"
                        ' Byte targets take 0 to 255; "256" or "-5" raise OverflowException and
                        ' stop the loop.
                        Me.AreeTastiera = Convert.ToByte(Node.InnerText)
                    Case "IlluminazioneTasti"
                        Me.IlluminazioneTasti = Convert.ToByte(Node.InnerText)

                    Case "IlluminazioneLCD"
                        Me.IlluminazioneLCD = Convert.ToByte(Node.InnerText)

                    Case "lED"
                        Me.LED = Convert.ToByte(Node.InnerText)
                    Case "Buzzer"
                        Me.Buzzer = Convert.ToByte(Node.InnerText)
                    Case "TempoIlluminazione"
                        Me.TempoIlluminazione = Convert.ToInt32(Node.InnerText)
                    Case "Contrasto"
                        Me.Contrasto = Convert.ToInt32(Node.InnerText)
                    ' The XML must use these two names as spelled: one has an underscore before
                    ' the 3 and the other does not.
                    Case "AzioneTasto_3"
                        Me.AzioneTasto3 = Convert.ToByte(Node.InnerText)
                    Case "UscitaTasto3"
                        Me.UscitaTasto3 = Convert.ToInt32(Node.InnerText)


                    Case "ModelloTastiera"
                        Me.ModelloTastiera = Convert.ToByte(Node.InnerText)
                    Case "PartTotSuper"
                        Me.PartTotSuper = Convert.ToByte(Node.InnerText)


                End Select
            Next
            Return True
        Catch ex As Exception
            ' Properties assigned before the failing element keep their new values and later ones
            ' keep the old, so False can leave a partly loaded keyboard. A Nothing root also
            ' arrives here, because ChildNodes is read inside the Try.
            sTag = ex.Message
            Return False
        End Try
        
    End Function
#End Region
End Class
