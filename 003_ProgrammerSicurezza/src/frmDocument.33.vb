' Repositions LclCanale in trvwCentrale by removing its node and re-adding it under its area node.
Option Strict Off
Option Explicit On

Imports UserCE64T.ElencoCanali
Imports System.Drawing
Imports UserCE64T.ElencoCentrali
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class frmDocument
    Inherits System.Windows.Forms.Form
#Region "Dichiarazione delle Classi e delle variabili"
#End Region

    Private Sub AggiornaCanale()
        ' Keys are zero-padded to two digits: Numero 7 gives "N07".
        LclCanale.EliminaNodo(trvwCentrale, modCE64.FindNode(trvwCentrale.Nodes, "N" & VB6.Format(LclCanale.Numero, "00"), True))
        ' Area 0 leaves the channel detached from the tree.
        If LclCanale.Area <> 0 Then
            LclCanale.AggiungiNodo(trvwCentrale, modCE64.FindNode(trvwCentrale.Nodes, "NA" & VB6.Format(LclCanale.Area, "00"), True))
        End If
    End Sub
End Class
