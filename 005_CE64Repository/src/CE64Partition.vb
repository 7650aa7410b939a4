' Holds the settings of one partition (number, names, area, type, order and an option byte) and
' loads them from an XML element. The constructor applies Defaults. IsValidNode accepts only
' "PARTIZIONE" elements, and LoadFromXml copies the matching child values, returning True only
' when every conversion succeeds.
Option Strict On
Option Explicit On

Imports System
Imports Microsoft.VisualBasic
Imports System.Xml


Public Class CE64Partition

    ''' <summary>
    ''' Public tag for this kind of object, separate from the XML element name "PARTIZIONE".
    ''' </summary>
    Public Const ObjectType As String = "PARTITION"

    Private _IDChar As String
    Private _Numero As Integer
    Private _Nome As String
    Private _Descrizione As String
    Private _Area As Integer
    Private _Assegnata As Boolean
    ''' <summary>
    ''' Integer here, unlike the Byte Tipo of an output, so values above 255 load without overflow.
    ''' </summary>
    Private _Tipo As Integer
    Private _Ordine As Integer
    ''' <summary>
    ''' LoadFromXml has no case for this field, so it stays False from Defaults unless a caller sets
    ''' it.
    ''' </summary>
    Private _ToBeSend As Boolean
    Private _OptPart As Byte

    Sub New()

        Defaults()

    End Sub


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
    Public Property Area() As Integer
        Get
            Return _Area
        End Get
        Set(ByVal Value As Integer)
            _Area = Value
        End Set
    End Property
    Public Property Assegnata() As Boolean
        Get
            Return _Assegnata
        End Get
        Set(ByVal Value As Boolean)
            _Assegnata = Value
        End Set
    End Property
    Public Property Tipo() As Integer
        Get
            Return _Tipo
        End Get
        Set(ByVal Value As Integer)
            _Tipo = Value
        End Set
    End Property
    Public Property Ordine() As Integer
        Get
            Return _Ordine
        End Get
        Set(ByVal Value As Integer)
            _Ordine = Value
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
    Public Property OptPart() As Byte
        Get
            Return _OptPart
        End Get
        Set(ByVal Value As Byte)
            _OptPart = Value
        End Set
    End Property


    ''' <summary>
    ''' Assigns through the properties rather than the fields, so any logic added to a setter also
    ''' runs at construction.
    ''' </summary>
    Private Sub Defaults()

        IDChar = String.Empty
        Numero = 0
        Nome = String.Empty
        Descrizione = String.Empty
        Area = 0
        Assegnata = False
        Tipo = 0
        Ordine = 0
        ToBeSend = False
        OptPart = 0

    End Sub


    ''' <summary>
    ''' The comparison is case-sensitive; "Partizione" returns False.
    ''' </summary>
    Public Shared Function IsValidNode(ByVal node As XmlNode) As Boolean

        If node.Name = "PARTIZIONE" Then Return True
        Return False

    End Function

    Public Function LoadFromXml(ByVal root As XmlNode) As Object

        Dim Node As String = String.Empty
        Dim ok As Object = False

        Try
            ' Child nodes whose names match no case are ignored, and a repeated element overwrites
            ' the earlier value.
            For Each child As XmlNode In root.ChildNodes
                Node = child.Name
                'Setto
                Select Case child.Name

                    Case "IDChar"
                        Me.IDChar = (child.InnerText)
                    Case "Numero"
                        Me.Numero = Convert.ToInt32(child.InnerText)
                    Case "Nome"
                        Me.Nome = (child.InnerText)
                    Case "Descrizione"
                        Me.Descrizione = (child.InnerText)
                    Case "Area"
                        Me.Area = Convert.ToInt32(child.InnerText)
                    Case "Assegnata"
                        Me.Assegnata = Convert.ToBoolean(child.InnerText)
                    Case "Tipo"
                        Me.Tipo = Convert.ToInt32(child.InnerText)
                    Case "Ordine"
                        Me.Ordine = Convert.ToInt32(child.InnerText)
                    Case "OptPart"
                        ' Text outside 0..255 throws OverflowException, which makes the method
                        ' return False.
                        Me.OptPart = Convert.ToByte(child.InnerText)
                End Select
            Next


            ' Set only after the whole loop finishes without an exception.
            ok = True
        Catch ex As Exception
            ' Values already copied from earlier children stay on the object even though the
            ' result is False.
            Node = ex.Message
        End Try

        Return ok

    End Function



End Class
