' A user control that shows the low six bits of a byte as six two-state switches and keeps itself
' at a fixed size. Setting Indirizzo recolours each switch pair and stores the byte, which the
' getter returns unchanged.
Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices
Imports VB6Support = Microsoft.VisualBasic.Compatibility.VB6.Support

<ProgIdAttribute("CE64DipSW_NET.CE64DipSW"), _
 ToolboxBitmapAttribute(GetType(CE64DipSW), "CE64DipSW.ToolboxBitmap")> _
Public Class CE64DipSW

    Dim mIndirizzo As Byte
    Private Sub CE64DipSW_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
        ' Any resize is overridden: the position is kept, but the size snaps back to 2100 by 550
        ' twips, converted to pixels.
        Me.SetBounds(Me.Left, Me.Top, CInt(VB6Support.TwipsToPixelsX(2100)), CInt(VB6Support.TwipsToPixelsY(550)))
    End Sub

    Public Property Indirizzo() As Byte
        Get
            Indirizzo = mIndirizzo
        End Get
        Set(ByVal Value As Byte)
            Dim i As Byte

            For i = 0 To 5
                ' Each bit i lights one switch; for Value 5 (binary 101), switches 0 and 2 show on
                ' and the rest show off.
                If (Value And (2 ^ i)) = (2 ^ i) Then
                    shpDipOn.Item(i).FillColor = System.Drawing.ColorTranslator.FromOle(&HFFFFFF)
                    shpDipOff.Item(i).FillColor = System.Drawing.ColorTranslator.FromOle(&H0)
                Else
                    shpDipOn.Item(i).FillColor = System.Drawing.ColorTranslator.FromOle(&H0)
                    shpDipOff.Item(i).FillColor = System.Drawing.ColorTranslator.FromOle(&HFFFFFF)
                End If
            Next i
            ' The whole byte is kept, so bits 6 and 7 survive in the getter even though no switch
            ' shows them.
            mIndirizzo = Value
        End Set
    End Property
End Class
