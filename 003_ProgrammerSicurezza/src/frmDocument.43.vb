' Keeps two tree views, trvwCentrale and trvwHardWare, in step with output (CUscita) and line
' (CLinea) objects by removing their nodes and re-adding them under parents found with FindNode
' through string keys built from zero-padded numbers. Several text boxes share one regex check
' that drops disallowed keystrokes. Up/down buttons reorder the user's output and partition lists,
' swapping both the shown strings and the matching 1-based arrays on LclUtente so that the two
' stay aligned. Nested helpers give a tree node comparer, a yes/no prompt that calls back into the
' form, and a list item that carries a hidden key.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Imports System.Security.Permissions
Imports System.Text.RegularExpressions
Imports CE64Repository.Utils


Partial Friend Class frmDocument
    Inherits System.Windows.Forms.Form

#Region "DICHIARAZIONE VARIABILI"


#End Region

    ''' <summary>
    ''' Rebuilds an output's nodes. Outputs numbered above NMAX_USCITE are ignored. In the central
    ''' tree an output's key is "U" plus its number in two digits, so number 7 gives "U07". It is
    ''' re-added under "UY" when Area is 255, under "OA" plus the two-digit area otherwise, and
    ''' under no parent when Area is 0.
    ''' </summary>
    Public Sub AggiornaNodoUscita(ByVal Uscita As CUscita)
        With Uscita
            If .Numero > NMAX_USCITE Then Exit Sub

            If .Assegnata = True Then
                ' The lookup is tested first so that EliminaNodo is only called here with a node
                ' that was found.
                If Not FindNode(trvwCentrale.Nodes, "U" & .Numero.ToString("00"), True) Is Nothing Then
                    .EliminaNodo(trvwCentrale, FindNode(trvwCentrale.Nodes, "U" & .Numero.ToString("00"), True))
                End If
                Uscita.EliminaNodo(trvwCentrale, FindNode(trvwCentrale.Nodes, "U" & .Numero.ToString("00"), True))
                If .Area = 255 Then
                    .AggiungiNodo(trvwCentrale, FindNode(trvwCentrale.Nodes, "UY", True))
                Else
                    If .Area <> 0 Then .AggiungiNodo(trvwCentrale, FindNode(trvwCentrale.Nodes, "OA" & .Area.ToString("00"), True))
                End If
            End If

            If .Definita = True Then
                ' The hardware key packs module and terminal as ModuloUscite*100+Morsetto in three
                ' digits: module 2, terminal 5 gives "U205", re-added under parent "O02".
                .EliminaNodo(trvwHardWare, FindNode(trvwHardWare.Nodes, "U" & (.ModuloUscite * 100 + .Morsetto).ToString("000"), True))
                .AggiungiNodo(trvwHardWare, FindNode(trvwHardWare.Nodes, "O" & .ModuloUscite.ToString("00"), True))
            End If
        End With
    End Sub

    ''' <summary>
    ''' Removes every tree node of a line: the main node, one copy per partition it belongs to, and
    ''' the hardware node. Unlike AggiornaNodoUscita, nothing is re-added.
    ''' </summary>
    Private Sub EliminaNodoLinea(ByVal lclLinea As CLinea)
        Dim I As Integer
        With lclLinea
            If lclLinea Is Nothing Then Exit Sub
            If .Assegnata = True Then
                .EliminaNodo(trvwCentrale, FindNode(trvwCentrale.Nodes, "L" & .Numero.ToString("00"), True))
                For I = 1 To NMAX_PARTIZIONI
                    If (.Partizione And 2 ^ (I - 1)) = 2 ^ (I - 1) Then
                        .EliminaNodo(trvwCentrale, FindNode(trvwCentrale.Nodes, "L" & VB6.Format(I, "00") & .Numero.ToString("00"), True))
                    End If
                Next
            End If

            If .Definita = True Then
                ' The hardware key is "L" plus ModuloIngressi*100+Ingresso in four digits, so
                ' module 1, input 12 gives "L0112".
                .EliminaNodo(trvwHardWare, FindNode(trvwHardWare.Nodes, "L" & (.ModuloIngressi * 100 + .Ingresso).ToString("0000"), True))
            End If
        End With
    End Sub

    ''' <summary>
    ''' Removal-only counterpart of AggiornaNodoUscita, using the same "U" keys in both trees. A
    ''' Nothing argument is ignored.
    ''' </summary>
    Private Sub EliminaNodoUscita(ByVal lclUscita As CUscita)
        If IsNothing(lclUscita) Then Exit Sub

        With lclUscita
            If .Assegnata = True Then
                .EliminaNodo(trvwCentrale, FindNode(trvwCentrale.Nodes, "U" & .Numero.ToString("00"), True))
            End If
            If .Definita = True Then
                .EliminaNodo(trvwHardWare, FindNode(trvwHardWare.Nodes, "U" & (.ModuloUscite * 100 + .Morsetto).ToString("000"), True))
            End If

        End With
    End Sub

    Private Class TreeNodeFirstLevelComparer
        Implements IComparer
        Private m_SortLevel As Integer

        Public Sub New()
            'no-op
        End Sub

        ''' <summary>
        ''' Objects that are not TreeNodes compare as equal, so they keep no defined order.
        ''' </summary>
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            If Not TypeOf x Is TreeNode Or Not TypeOf y Is TreeNode Then
                Return 0
            End If

            Dim tnx As TreeNode = DirectCast(x, TreeNode)
            Dim tny As TreeNode = DirectCast(y, TreeNode)

            'During sorting, do not sort anything deeper than 2nd level.
            If tnx.Level <> 1 And tny.Level <> 1 Then
                Return 0
            End If

            ' The text comparison runs whenever at least one of the two nodes is at level 1,
            ' because the test above returns 0 only when neither is.
            Return String.Compare(tnx.Text, tny.Text)
        End Function

    End Class

    ''' <summary>
    ''' Asks a localized yes/no question and, on Yes, runs the form's methodDelegate. It holds a
    ''' reference to the form so that it can marshal that call.
    ''' </summary>
    Class Question

        Private frm As frmDocument

        Sub New(ByRef form As frmDocument)
            frm = form
        End Sub

        Sub launchQuestion()
            ' Both texts come from GetLocaleString for the current IDLingua. DefaultDesktopOnly
            ' shows the box on the active desktop.
            If MessageBox.Show(GetLocaleString(IDLingua, "str" & 9042), GetLocaleString(IDLingua, "str" & 1862), MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                                    MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly, False) = DialogResult.Yes Then
                ' Invoke runs methodDelegate on the thread that owns the form's handle and blocks
                ' until it returns.
                frm.Invoke(frm.methodDelegate)
            End If

        End Sub
    End Class

    ''' <summary>
    ''' Pairs a display string s with a key k. ToString returns only s, so a list control shows the
    ''' text while k stays available on the item.
    ''' </summary>
    Private Class keyItem
        Public s As String
        Public k As String
        Public Sub New(ByVal ss As String, ByVal kk As String)
            s = ss
            k = kk
        End Sub
        Public Overrides Function ToString() As String
            Dim toret As String
            toret = s
            Return toret
        End Function
    End Class

    Public Delegate Sub EnableCallback(ByVal [bool] As Boolean)
    Public Delegate Sub SetTextCallback(ByVal [text] As String)
    Public Delegate Sub changeState()

    ''' <summary>
    ''' Returns True when s holds any character outside the allowed set: letters, digits, ? ! , .
    ''' &amp; ' / -, whitespace, and backspace (\b inside a character class). For example "@"
    ''' returns True and "a" returns False.
    ''' </summary>
    Private Function checkChars(ByVal s As String) As Boolean
        Dim ret As Boolean
        Dim regex As New Regex("[^a-zA-Z0-9?!,.&'/\-\s\b]")

        ' if s contains invalid characters --> matches
        If regex.IsMatch(s) Then
            ret = True
        Else
            ret = False
        End If
        Return ret
    End Function

    Private Sub _txtUscita_0_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _txtUscita_0.KeyPress
        ' Setting Handled to True discards the key, so only allowed characters and backspace reach
        ' the box. Every handler below follows the same pattern.
        e.Handled = checkChars(e.KeyChar.ToString)
    End Sub
    Private Sub _txtLinea_0_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _txtLinea_0.KeyPress
        e.Handled = checkChars(e.KeyChar.ToString)
    End Sub
    Private Sub _txtPartizione_1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _txtPartizione_1.KeyPress
        e.Handled = checkChars(e.KeyChar.ToString)
    End Sub
    Private Sub _txtTastiera_1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _txtTastiera_1.KeyPress
        e.Handled = checkChars(e.KeyChar.ToString)
    End Sub
    Private Sub _txtInseritore_1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _txtInseritore_1.KeyPress
        e.Handled = checkChars(e.KeyChar.ToString)
    End Sub
    Private Sub _txtUtenti_1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _txtUtenti_1.KeyPress
        e.Handled = checkChars(e.KeyChar.ToString)
    End Sub
    Private Sub _txtAzione_1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _txtAzione_1.KeyPress
        e.Handled = checkChars(e.KeyChar.ToString)
    End Sub
    Private Sub _txtMPE_0_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _txtMPE_0.KeyPress
        e.Handled = checkChars(e.KeyChar.ToString)
    End Sub
    Private Sub IFR_sen_Nome_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles IFR_sen_Nome.KeyPress
        e.Handled = checkChars(e.KeyChar.ToString)
    End Sub
    Private Sub IFR_Usc_nome_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles IFR_Usc_nome.KeyPress
        e.Handled = checkChars(e.KeyChar.ToString)
    End Sub
    Private Sub IFR_TC_Nome_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles IFR_TC_Nome.KeyPress
        e.Handled = checkChars(e.KeyChar.ToString)
    End Sub

    Private Sub lstLineeAssociabili_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub grdmoduloin_DblClick(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub UpUtenteUscita_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpUtenteUscita.Click
        Dim I As Short
        Dim stmp As String
        Dim iTemp As Short

        I = lstUtenteUscita.Item(1).SelectedIndex
        ' Index 0 (already at the top) and -1 (no selection) change nothing.
        If I > 0 Then
            stmp = Microsoft.VisualBasic.Compatibility.VB6.GetItemString(lstUtenteUscita.Item(1), I)
            iTemp = LclUtente.UsciteControllabili(I + 1)
            LclUtente.UsciteControllabili(I + 1) = LclUtente.UsciteControllabili(I)
            LclUtente.UsciteControllabili(I) = iTemp
            Microsoft.VisualBasic.Compatibility.VB6.SetItemString(lstUtenteUscita.Item(1), I, Microsoft.VisualBasic.Compatibility.VB6.GetItemString(lstUtenteUscita.Item(1), I - 1))
            Microsoft.VisualBasic.Compatibility.VB6.SetItemString(lstUtenteUscita.Item(1), I - 1, stmp)
            lstUtenteUscita.Item(1).SelectedIndex = I - 1
        End If

    End Sub

    ''' <summary>
    ''' Mirror of the up button: row I, which is element I+1, swaps with element I+2. With index 0,
    ''' elements 1 and 2 swap and the selection moves to 1.
    ''' </summary>
    Private Sub DownUtenteUscita_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownUtenteUscita.Click
        Dim I As Short
        Dim stmp As String
        Dim iTemp As Short

        I = lstUtenteUscita.Item(1).SelectedIndex
        ' The upper bound keeps the last row from moving past the end of the list.
        If I >= 0 And I < lstUtenteUscita.Item(1).Items.Count - 1 Then
            stmp = Microsoft.VisualBasic.Compatibility.VB6.GetItemString(lstUtenteUscita.Item(1), I)
            iTemp = LclUtente.UsciteControllabili(I + 1)
            LclUtente.UsciteControllabili(I + 1) = LclUtente.UsciteControllabili(I + 2)
            LclUtente.UsciteControllabili(I + 2) = iTemp
            Microsoft.VisualBasic.Compatibility.VB6.SetItemString(lstUtenteUscita.Item(1), I, Microsoft.VisualBasic.Compatibility.VB6.GetItemString(lstUtenteUscita.Item(1), I + 1))
            Microsoft.VisualBasic.Compatibility.VB6.SetItemString(lstUtenteUscita.Item(1), I + 1, stmp)
            lstUtenteUscita.Item(1).SelectedIndex = I + 1
        End If

    End Sub

    ''' <summary>
    ''' Same downward swap as for outputs, applied to list 0 and OrdinePartizioni, whose element I+1
    ''' matches row I.
    ''' </summary>
    Private Sub DownUtentePartizioneNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownUtentePartizioneNew.Click
        Dim I As Short
        Dim stmp As String
        Dim iTemp As Short

        I = lstUtentePartizioni.Item(0).SelectedIndex
        If I >= 0 And I < lstUtentePartizioni.Item(0).Items.Count - 1 Then
            stmp = Microsoft.VisualBasic.Compatibility.VB6.GetItemString(lstUtentePartizioni.Item(0), I)
            iTemp = LclUtente.OrdinePartizioni(I + 1)
            LclUtente.OrdinePartizioni(I + 1) = LclUtente.OrdinePartizioni(I + 2)
            LclUtente.OrdinePartizioni(I + 2) = iTemp
            Microsoft.VisualBasic.Compatibility.VB6.SetItemString(lstUtentePartizioni.Item(0), I, Microsoft.VisualBasic.Compatibility.VB6.GetItemString(lstUtentePartizioni.Item(0), I + 1))
            Microsoft.VisualBasic.Compatibility.VB6.SetItemString(lstUtentePartizioni.Item(0), I + 1, stmp)
            lstUtentePartizioni.Item(0).SelectedIndex = I + 1
        End If

    End Sub

    ''' <summary>
    ''' Upward partition swap. Index 2 swaps OrdinePartizioni(3) and (2), and the top row stays
    ''' fixed.
    ''' </summary>
    Private Sub UpUtentePartizioneNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpUtentePartizioneNew.Click
        Dim I As Short
        Dim stmp As String
        Dim iTemp As Short

        I = lstUtentePartizioni.Item(0).SelectedIndex
        If I > 0 Then
            stmp = Microsoft.VisualBasic.Compatibility.VB6.GetItemString(lstUtentePartizioni.Item(0), I)
            iTemp = LclUtente.OrdinePartizioni(I + 1)
            LclUtente.OrdinePartizioni(I + 1) = LclUtente.OrdinePartizioni(I)
            LclUtente.OrdinePartizioni(I) = iTemp
            Microsoft.VisualBasic.Compatibility.VB6.SetItemString(lstUtentePartizioni.Item(0), I, Microsoft.VisualBasic.Compatibility.VB6.GetItemString(lstUtentePartizioni.Item(0), I - 1))
            Microsoft.VisualBasic.Compatibility.VB6.SetItemString(lstUtentePartizioni.Item(0), I - 1, stmp)
            lstUtentePartizioni.Item(0).SelectedIndex = I - 1
        End If

    End Sub
End Class
