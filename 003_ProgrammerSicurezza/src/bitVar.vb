''' <summary>
''' Keeps bits packed eight per byte, with bit pos stored in byte pos \ 8 at weight 2^(pos Mod 8).
''' Reads of positions past the allocated bytes return False, and writes to them do nothing.
''' </summary>
Public Class BitVar
    Private mSize As Integer
    Private mArray() As Byte

#Region " Init "
    Public Sub New(ByVal size As Integer)
        ' Rounds up to whole bytes: size 10 gives Ceiling(1.25) = 2 bytes.
        mSize = Math.Ceiling(size / 8)
        ReDim mArray(mSize - 1)
        Array.Clear(mArray, 0, mArray.Length)
    End Sub
#End Region

#Region " Publisher "
    Public Function IsBitSet(ByVal pos As Integer) As Boolean
        ' For example, pos 13 checks byte 1 with mask 2^5 = 32.
        If pos \ 8 >= mSize Then Return False
        Return (mArray(pos \ 8) And _
               Math.Pow(2, pos Mod 8)) <> 0
    End Function

    Public Sub ClearBit(ByVal pos As Integer)
        If pos \ 8 >= mSize Then Return
        mArray(pos \ 8) = mArray(pos \ 8) And _
           Not (Math.Pow(2, (pos Mod 8)))
    End Sub

    Public Sub SetBit(ByVal pos As Integer)
        If pos \ 8 >= mSize Then Return
        mArray(pos \ 8) = mArray(pos \ 8) Or _
           Math.Pow(2, pos Mod 8)
    End Sub

    Public Sub clear()
        Array.Clear(mArray, 0, mArray.Length)
    End Sub

    Public Property val() As Byte()
        Get
            ' Returns the internal array itself, so edits to it change the bits.
            Return mArray
        End Get
        Set(ByVal value As Byte())
            mArray = Nothing
            ' The setter copies the given bytes, and mSize becomes their byte count.
            mSize = value.Length
            ReDim mArray(mSize - 1)
            Array.Copy(value, mArray, mArray.Length)
        End Set
    End Property
#End Region

End Class
