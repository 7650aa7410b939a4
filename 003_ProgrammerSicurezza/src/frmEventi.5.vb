' Declares two event record layouts with one byte per field: one holds date, time, area, codes and
' an eight-byte Tipo array, the other holds date, time and single-byte event, partition and other
' fields.
Partial Class frmEventi
    Inherits System.Windows.Forms.Form

  Public Structure MEM_EV_Struct
        Dim Anno_Offset As Byte
        Dim Mese As Byte
        Dim Giorno As Byte
        Dim Ora As Byte
        Dim Minuto As Byte
        Dim Area As Byte
        Dim Codice As Byte
        Dim SubCodice As Byte
        <VBFixedArray(7)> Dim Tipo() As Byte

        ''' <summary>
        ''' Call this before using Tipo, because the array field of a new structure is Nothing;
        ''' ReDim Tipo(7) creates indexes 0 through 7, which matches the VBFixedArray(7) bound.
        ''' </summary>
        Public Sub Initialize()
            ReDim Tipo(7)
        End Sub
    End Structure

    Private Structure EV_Struct
        Dim Anno_Offset As Byte
        Dim Mese As Byte
        Dim Giorno As Byte
        Dim Ora As Byte
        Dim Minuto As Byte
        Dim Area As Byte
        Dim Evento As Byte
        Dim Codice As Byte
        Dim Partizione As Byte
        Dim Varie As Byte
    End Structure


End Class
