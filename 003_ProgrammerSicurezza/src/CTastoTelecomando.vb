' Holds a two-byte remote key record and converts it to and from a byte array, Action first.
Imports CE64T.USB

Public Structure CTastoTelecomando
    Public Action As Byte
    Public Param As Byte

    Public Function ToByteArray() As Byte()
        Dim Frame() As Byte = {Action, Param}
        Return Frame
    End Function

    ''' <summary>
    ''' Reads only indexes 0 and 1, so an array shorter than two bytes throws
    ''' IndexOutOfRangeException.
    ''' </summary>
    Public Sub FromByteArray(ByVal a() As Byte)
        Action = a(0)
        Param = a(1)
    End Sub

End Structure
