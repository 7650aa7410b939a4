''' <summary>
''' The DataGridView class is overriding in order to work with PinCodes operations
''' </summary>
Public Class CDataPinsView
    Inherits DataGridView

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Reads or writes the first cell of the given row; an out-of-range row reads as an empty
    ''' string, and a write to it is ignored.
    ''' </summary>
    Default Public Property PinValue(ByVal row As Integer) As String
        Get
            Try
                PinValue = Rows(row).Cells(0).Value
            Catch ex As Exception
                PinValue = ""
            End Try
        End Get
        Set(ByVal Value As String)
            Try
                Rows(row).Cells(0).Value = Value
            Catch ex As Exception

            End Try
        End Set
    End Property
    ''' <summary>
    ''' With no current row the getter returns 0, so curValue then works on row 0; the setter moves
    ''' to column 0 of the given row and ignores an invalid index.
    ''' </summary>
    Public Property curPos() As Integer
        Get
            If IsNothing(CurrentRow) Then
                curPos = 0
            Else
                curPos = CurrentRow.Index
            End If
        End Get
        Set(ByVal Value As Integer)
            Try
                CurrentCell = Me.Item(0, Value)
            Catch ex As Exception

            End Try
        End Set
    End Property
    Public Property curValue() As String
        Get
            curValue = Me.PinValue(curPos)
        End Get
        Set(ByVal value As String)
            Me.PinValue(curPos) = value
        End Set
    End Property
End Class
