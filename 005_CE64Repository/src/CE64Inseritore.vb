' Holds the settings of one INSERITORE item as plain read-write properties and fills them from the
' child elements of an XML node. The constructor runs Defaults, so strings start empty and numbers
' and flags start at zero or False. A caller can check a node with IsValidNode and then pass it to
' LoadFromXml. LoadFromXml overwrites only the properties whose elements it finds.
Imports System.Xml
Public Class CE64Inseritore

#Region " Constants "

    Public Const ObjectType As String = "INSERITORE"

#End Region

#Region " Private Members "

    Private _IDChar As String
    Private _Numero As Integer
    Private _Nome As String
    Private _Presente As Boolean
    Private _Area As Byte
    Private _Descrizione As String
    Private _Escluso As Boolean

#End Region

#Region " Constructors "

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
    Public Property Area() As Byte
        Get
            Return _Area
        End Get
        Set(ByVal Value As Byte)
            _Area = Value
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
#End Region

#Region " Private Procedures "

    ''' <summary>
    ''' Gives every field a known start value, so any element missing from the XML leaves an empty
    ''' string, zero or False rather than Nothing.
    ''' </summary>
    Private Sub Defaults()

        Me.IDChar = String.Empty
        Me.Numero = 0
        Me.Nome = String.Empty
        Me.Presente = False
        Me.Area = 0
        Me.Descrizione = String.Empty
        Me.Escluso = False

    End Sub

#End Region

#Region " Shared Procedures "

    ''' <summary>
    ''' Only the node's own name is compared, not its children; a Nothing node raises
    ''' NullReferenceException instead of returning False.
    ''' </summary>
    Public Shared Function IsValidNode(ByVal node As XmlNode) As Boolean
        If node.Name = CE64Inseritore.ObjectType Then
            Return True
        Else
            Return False
        End If
    End Function

#End Region

#Region " Public Procedures "

    ''' <summary>
    ''' With no declared return type, the True or False result comes back as Object. Text or comment
    ''' children and unknown element names match no Case and are skipped, and a repeated element
    ''' keeps its last value.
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
                        Me.Numero = Convert.ToInt32(Node.InnerText)
                    Case "Nome"
                        Me.Nome = Node.InnerText
                    Case "Presente"
                        Me.Presente = Convert.ToBoolean(Node.InnerText)
                    Case "Area"
                        ' Area is a Byte, so "255" loads, while "256" or "-1" raise
                        ' OverflowException and end the load.
                        Me.Area = Convert.ToByte(Node.InnerText)
                    Case "Descrizione"
                        Me.Descrizione = Node.InnerText
                    Case "Escluso"
                        Me.Escluso = Convert.ToBoolean(Node.InnerText)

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
