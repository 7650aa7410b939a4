Imports System.Xml
''' <summary>
''' Settings of one audio module (microphone): number, name, area, mode and presence and exclusion
''' flags. It is filled from its MODULOAUDIO element (003's CMicrofono.SaveXml) by LoadFromXml.
''' </summary>
Public Class CE64AudioModule

#Region " Constants "

    Public Const ObjectType As String = "AUDIOMODULE"

#End Region
#Region " Private Members "
    Private _IDChar As String
    Private _Numero As Integer
    Private _Nome As String
    Private _Descrizione As String
    Private _Area As Byte
    Private _Modalita As Byte
    Private _Presente As Boolean
    Private _Escluso As Boolean
    Private _VolumeAuto As Boolean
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
    Public Property Area() As Byte
        Get
            Return _Area
        End Get
        Set(ByVal Value As Byte)
            _Area = Value
        End Set
    End Property
    Public Property Modalita() As Byte
        Get
            Return _Modalita
        End Get
        Set(ByVal Value As Byte)
            _Modalita = Value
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
    Public Property VolumeAuto() As Boolean
        Get
            Return _VolumeAuto
        End Get
        Set(ByVal Value As Boolean)
            _VolumeAuto = Value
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
        Me.Area = 0
        Me.Modalita = 0
        Me.Presente = False
        Me.Escluso = False
        Me.VolumeAuto = False
        Me.ToBeSend = False

    End Sub

#End Region

#Region " Shared Procedures "

    ''' <summary>
    ''' The XML element is MODULOAUDIO, as 003 writes it, not the ObjectType value AUDIOMODULE. The match
    ''' is case-sensitive, and a Nothing node gives False.
    ''' </summary>
    Public Shared Function IsValidNode(ByVal node As XmlNode) As Boolean
        Return node IsNot Nothing AndAlso node.Name = "MODULOAUDIO"
    End Function

#End Region

#Region " Public Procedures "

    ''' <summary>
    ''' Returns True when all recognised children convert. Unknown children are ignored and absent
    ''' ones keep their value. On the first failure the rest are skipped, earlier values are kept,
    ''' and False is returned. A null root also gives False.
    ''' Area and Modalita are Bytes, as in 003's record. 003 does not write VolumeAuto today but its
    ''' reader accepts it, so it is read here too. ToBeSend is not written and stays False.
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
                    Case "Area"
                        Me.Area = Convert.ToByte(Node.InnerText)
                    Case "Modalita"
                        Me.Modalita = Convert.ToByte(Node.InnerText)
                    Case "Presente"
                        Me.Presente = Convert.ToBoolean(Node.InnerText)
                    Case "Escluso"
                        Me.Escluso = Convert.ToBoolean(Node.InnerText)
                    Case "VolumeAuto"
                        Me.VolumeAuto = Convert.ToBoolean(Node.InnerText)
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
