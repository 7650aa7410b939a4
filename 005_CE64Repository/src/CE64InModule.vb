Imports System.Xml
''' <summary>
''' Settings of one input module: number, name, line count and presence, exclusion and wireless
''' flags. It is filled from its MODULOIN element (003's CModuloInOut.SaveXml) by LoadFromXml.
''' </summary>
Public Class CE64InModule

#Region " Constants "

    Public Const ObjectType As String = "INMODULE"

#End Region
#Region " Private Members "
    Private _IDChar As String
    Private _Numero As Integer
    Private _Nome As String
    Private _Descrizione As String
    Private _NLinee As Integer
    Private _Presente As Boolean
    Private _Escluso As Boolean
    Private _Wireless As Boolean
    Private _ToBeSend As Boolean
#End Region

#Region " Constructor "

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
    Public Property Descrizione() As String
        Get
            Return _Descrizione
        End Get
        Set(ByVal Value As String)
            _Descrizione = Value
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
    Public Property Presente() As Boolean
        Get
            Return _Presente
        End Get
        Set(ByVal Value As Boolean)
            _Presente = Value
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
    Public Property Wireless() As Boolean
        Get
            Return _Wireless
        End Get
        Set(ByVal Value As Boolean)
            _Wireless = Value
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

    Private Sub Defaults()

        Me.IDChar = String.Empty
        Me.Numero = 0
        Me.Nome = String.Empty
        Me.Descrizione = String.Empty
        Me.NLinee = 0
        Me.Presente = False
        Me.Escluso = False
        Me.Wireless = False
        Me.ToBeSend = False

    End Sub

#End Region

#Region " Shared Procedures "

    ''' <summary>
    ''' The XML element is MODULOIN, as 003 writes it, not the ObjectType value INMODULE. The match
    ''' is case-sensitive, and a Nothing node gives False.
    ''' </summary>
    Public Shared Function IsValidNode(ByVal node As XmlNode) As Boolean
        Return node IsNot Nothing AndAlso node.Name = "MODULOIN"
    End Function

#End Region

#Region " Public Procedures "

    ''' <summary>
    ''' Returns True when all recognised children convert. Unknown children are ignored and absent
    ''' ones keep their value. On the first failure the rest are skipped, earlier values are kept,
    ''' and False is returned. A null root also gives False.
    ''' 003 writes the terminal count of an input module as NLinee; NUscite is read into the same
    ''' field, as 003's own reader does. ToBeSend is not written by 003 and stays False.
    ''' </summary>
    Public Function LoadFromXml(ByVal root As XmlNode) As Boolean
        Dim sTag As String = String.Empty

        Try
            For Each Node As XmlNode In root.ChildNodes
                sTag = Node.Name

                Select Case Node.Name
                    Case "IDChar"
                        Me.IDChar = Node.InnerText
                    Case "Numero"
                        Me.Numero = Convert.ToInt32(Node.InnerText)
                    Case "Nome"
                        Me.Nome = Node.InnerText
                    Case "Descrizione"
                        Me.Descrizione = Node.InnerText
                    Case "NLinee", "NUscite"
                        Me.NLinee = Convert.ToInt32(Node.InnerText)
                    Case "Presente"
                        Me.Presente = Convert.ToBoolean(Node.InnerText)
                    Case "Escluso"
                        Me.Escluso = Convert.ToBoolean(Node.InnerText)
                    Case "Wireless"
                        Me.Wireless = Convert.ToBoolean(Node.InnerText)
                End Select
            Next

            Return True
        Catch ex As Exception
            sTag = ex.Message
            Return False
        End Try
    End Function

#End Region

End Class
