' Holds the settings of one OUTMODULE item as properties and fills them from the child elements of
' an XML node. The constructor runs Defaults, leaving strings empty and numbers and flags at zero
' or False. LoadFromXml overwrites only the properties whose elements it finds. ToBeSend has no
' element there, so it keeps its default until a caller sets it.
Imports System.Xml
Public Class CE64OutModule

#Region " Constants "

    ''' <summary>
    ''' IsValidNode does not use this constant; it checks for the literal "MODULOOUT".
    ''' </summary>
    Public Const ObjectType As String = "OUTMODULE"

#End Region
#Region " Private Members "
    Private _IDChar As String
    Private _Numero As Integer
    Private _Nome As String
    Private _Presente As Boolean
    Private _NUscite As Integer
    Private _Descrizione As String
    Private _Escluso As Boolean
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
    Public Property Presente() As Boolean
        Get
            Return _Presente
        End Get
        Set(ByVal Value As Boolean)
            _Presente = Value
        End Set
    End Property
    Public Property NUscite() As Integer
        Get
            Return _NUscite
        End Get
        Set(ByVal Value As Integer)
            _NUscite = Value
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
    ''' Goes through the property setters, which only store the value, so the result equals writing
    ''' the fields directly.
    ''' </summary>
    Private Sub Defaults()

        Me.IDChar = String.Empty
        Me.Numero = 0
        Me.Nome = String.Empty
        Me.Presente = False
        Me.NUscite = 0
        Me.Descrizione = String.Empty
        Me.Escluso = False
        Me.ToBeSend = False


    End Sub

#End Region

#Region " Shared Procedures "

    ''' <summary>
    ''' A Nothing node raises NullReferenceException rather than returning False.
    ''' </summary>
    Public Shared Function IsValidNode(ByVal node As XmlNode) As Boolean
        If node.Name = "MODULOOUT" Then
            Return True
        Else
            Return False
        End If
    End Function

#End Region

#Region " Public Procedures "

    ''' <summary>
    ''' The result has no declared type and is returned as an Object holding True or False. Unknown
    ''' names, text and comment children match no Case and are skipped, and a repeated element keeps
    ''' its last value.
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
                    Case "NUscite"
                        ' Convert.ToInt32 raises FormatException on empty or non-numeric text and
                        ' OverflowException outside the Integer range, ending the load in the
                        ' Catch.
                        Me.NUscite = Convert.ToInt32(Node.InnerText)
                    Case "Descrizione"
                        Me.Descrizione = Node.InnerText
                    Case "Escluso"
                        Me.Escluso = Convert.ToBoolean(Node.InnerText)

                End Select
            Next

            Return True
        Catch ex As Exception
            ' Properties set before the failing element keep their new values, so False can leave
            ' a partly loaded module; a Nothing root lands here too.
            sTag = ex.Message
            Return False
        End Try
    End Function

#End Region

End Class
