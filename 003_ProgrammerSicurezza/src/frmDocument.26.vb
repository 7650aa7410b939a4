' Copies what the user types into the form's edit boxes into the objects being edited, such as the
' dialler, the inserter, the current line, the input, output and audio modules, and an external
' module taken from CentraleCorrente. Numeric fields are checked against the ranges of the
' matching UpDownLinea spinners and against FamigliaCentrale, then clamped or restored, and the
' captions of the tree nodes showing the object are rebuilt. The handlers share mInitialized,
' which blocks copying until it is set, and InNameEditing, which KeyDown sets and TextChanged
' reads. Writing a corrected value back into a box raises TextChanged again, so each handler must
' accept its own output.
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class frmDocument
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles the dialler boxes: index 1 holds a one-digit prefix, index 2 a value from 0 to 16,
    ''' and index 3 a free-text number that is stored only for family 0.
    ''' </summary>
    Private Sub txtDialler_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDialler.TextChanged
        ' Until mInitialized is set, text placed in the boxes is not copied into LclDialler.
        If Not mInitialized Then
            Exit Sub
        End If
        ' GetIndex returns the sender's position in the control array, and that position chooses
        ' the field being edited.
        Dim Index As Short = txtDialler.GetIndex(eventSender)
        Dim Valore As String = txtDialler(Index).Text

        If Index = 1 Then
            If IsNumeric(Valore) Then
                Dim TmpV As Byte = CByte(Valore)
                If TmpV >= 0 And TmpV <= 9 Then
                    ' Prefisso stores the character code of the digit, not its value. For example,
                    ' "7" stores 55.
                    LclDialler.Prefisso = Asc(Valore)
                    Exit Sub
                End If
            Else
                ' Non-numeric text is cleared, and the prefix becomes the code of a space, which
                ' is 32.
                txtDialler(Index).Text = ""
                LclDialler.Prefisso = Asc(" ")
                Exit Sub
            End If
        End If
        If Index = 2 Then
            If IsNumeric(Valore) Then
                Dim TmpV As Double = CDbl(Valore)
                If TmpV >= 0 And TmpV <= 16 Then
                    ' The range is tested on the Double, and CByte then rounds the text when
                    ' storing it. For example, "3" stores 3.
                    LclDialler.IndCentrale = CByte(Valore)
                    Exit Sub

                End If
            End If
        End If
        If Index = 3 Then
            Select Case fmainform.FamigliaCentrale
                Case 0
                    LclDialler.NumeroSicurezza = Valore
                ' For family 1, the typed text is not stored anywhere.
                Case 1
            End Select

        Else
            ' The Else belongs to "If Index = 3". A numeric prefix above 9, an index 2 value that
            ' is non-numeric or outside 0..16, and any other index all arrive here. Writing "0"
            ' raises this event again, and "0" is then accepted: index 1 stores Asc("0") = 48, and
            ' index 2 stores IndCentrale = 0.
            txtDialler(Index).Text = 0
            txtDialler(Index).Focus()
        End If

    End Sub

    Private Sub txtInseritore_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtInseritore.TextChanged
        If Not mInitialized Then
            Exit Sub
        End If
        Dim Index As Short = txtInseritore.GetIndex(eventSender)
        ' Index 1 is the name and index 2 the description, both trimmed before they are stored.
        Dim Valore As String = Trim(txtInseritore(Index).Text)

        Select Case Index
            Case 1
                LclInseritore.Nome = Valore
                ' The node caption is IDChar, the number padded to two digits, and the name. For
                ' example, Numero 5 gives IDChar & "05: " & Nome.
                NodoCorrente.Text = LclInseritore.IDChar & VB6.Format(LclInseritore.Numero, "00") & ": " & Trim(LclInseritore.Nome)
            Case 2
                LclInseritore.Descrizione = Valore
        End Select
    End Sub

    ''' <summary>
    ''' Only box 0, the line name, sets the flag, so only a keystroke there marks the name as edited
    ''' by hand.
    ''' </summary>
    Private Sub txtLinea_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _txtLinea_0.KeyDown
        InNameEditing = True
    End Sub
    ''' <summary>
    ''' Handles the line boxes. Branches that accept or clamp a value leave through Exit Sub and
    ''' skip the tree refresh at the end. The tree captions are rebuilt only for the name and
    ''' description, for indices without a case, and for the paths that restore the old value.
    ''' </summary>
    Private Sub txtLinea_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLinea.TextChanged

        If Not mInitialized Then
            Exit Sub
        End If

        Dim Index As Short = txtLinea.GetIndex(eventSender)
        Dim Stringa As String
        Dim NodoRouting As TreeNode
        Dim I As Integer

        Select Case Index
            Case 0
                LclLinea.Nome = Trim(txtLinea(Index).Text)
                If InNameEditing Then
                    ' Text loaded by code raises TextChanged without KeyDown, so NomeModificato is
                    ' set only for typed edits. Clearing the flag afterwards keeps later
                    ' programmatic changes from counting.
                    LclLinea.NomeModificato = True
                End If
                InNameEditing = False
            Case 1
                LclLinea.Descrizione = Trim(txtLinea(Index).Text)
            Case 3
                Select Case fmainform.FamigliaCentrale
                    Case Is = 0
                        If IsNumeric(txtLinea(Index).Text) Then
                            If CShort(txtLinea(Index).Text) >= UpDownLinea(5).Minimum And CShort(txtLinea(Index).Text) <= UpDownLinea(5).Maximum Then
                                ' For values up to 25, the stored sensitivity is rounded down to a
                                ' multiple of 4, but the text is left as typed so entry can
                                ' continue. For example, typing "14" stores 12 while the box still
                                ' shows 14.
                                If CShort(txtLinea(Index).Text) <= 25 Then
                                    LclLinea.Sensibilità = CShort(CShort(txtLinea(Index).Text) - CShort(txtLinea(Index).Text) Mod 4)
                                    txtLinea(Index).Focus()
                                    Exit Sub
                                Else
                                    ' Above 25, the rounded value is also written back. For
                                    ' example, 30 stores 28 and shows "28", and the re-raised
                                    ' event then finds 28 already a multiple of 4.
                                    LclLinea.Sensibilità = CShort(CShort(txtLinea(Index).Text) - CShort(txtLinea(Index).Text) Mod 4)
                                    txtLinea(Index).Text = CInt(LclLinea.Sensibilità)
                                End If
                                Exit Sub
                            Else

                                ' Values above the spinner maximum are clamped to it. Values below
                                ' the minimum fall through to the restore.
                                If CShort(txtLinea(Index).Text) > UpDownLinea(5).Maximum Then
                                    LclLinea.Sensibilità = UpDownLinea(5).Maximum
                                    txtLinea(Index).Text = CInt(LclLinea.Sensibilità)
                                    Exit Sub
                                End If
                            End If
                        End If

                        ' Non-numeric or too-small text is replaced by the last stored
                        ' sensitivity, and focus stays on the box.
                        txtLinea(Index).Text = CInt(LclLinea.Sensibilità)
                        txtLinea(Index).Focus()

                    Case Is = 1
                        If IsNumeric(txtLinea(Index).Text) Then
                            If CShort(txtLinea(Index).Text) >= UpDownLinea(5).Minimum And CShort(txtLinea(Index).Text) <= UpDownLinea(5).Maximum Then
                                ' For family 1, an in-range value is stored exactly, but only up
                                ' to 25. An in-range value above 25 falls through, and the
                                ' previous sensitivity is restored.
                                If CShort(txtLinea(Index).Text) <= 25 Then
                                    LclLinea.Sensibilità = CShort(txtLinea(Index).Text)
                                    txtLinea(Index).Text = CInt(LclLinea.Sensibilità)
                                    Exit Sub
                                End If
                            Else

                                If CShort(txtLinea(Index).Text) > UpDownLinea(5).Maximum Then
                                    LclLinea.Sensibilità = UpDownLinea(5).Maximum
                                    txtLinea(Index).Text = CInt(LclLinea.Sensibilità)
                                    Exit Sub
                                End If
                            End If
                        End If
                        txtLinea(Index).Text = CInt(LclLinea.Sensibilità)
                        txtLinea(Index).Focus()
                End Select

            Case 4
                Select Case fmainform.FamigliaCentrale
                    Case Is = 0
                        If IsNumeric(txtLinea(Index).Text) Then
                            ' For line type 9 in family 0, the pulse count is capped at 4 instead
                            ' of at the spinner maximum. Values below the minimum are restored
                            ' from LclLinea.Impulsi.
                            If LclLinea.Tipo = 9 Then
                                If CShort(txtLinea(Index).Text) >= UpDownLinea(0).Minimum And CShort(txtLinea(Index).Text) <= 4 Then
                                    LclLinea.Impulsi = CShort(txtLinea(Index).Text)
                                    txtLinea(Index).Text = CInt(LclLinea.Impulsi)
                                    Exit Sub
                                ElseIf CShort(txtLinea(Index).Text) > 4 Then
                                    LclLinea.Impulsi = 4
                                    txtLinea(Index).Text = CInt(LclLinea.Impulsi)
                                    Exit Sub
                                End If
                            Else
                                If CShort(txtLinea(Index).Text) >= UpDownLinea(0).Minimum And CShort(txtLinea(Index).Text) <= UpDownLinea(0).Maximum Then
                                    LclLinea.Impulsi = CShort(txtLinea(Index).Text)
                                    txtLinea(Index).Text = CInt(LclLinea.Impulsi)
                                    Exit Sub
                                Else
                                    If CShort(txtLinea(Index).Text) > UpDownLinea(0).Maximum Then
                                        LclLinea.Impulsi = UpDownLinea(0).Maximum
                                        txtLinea(Index).Text = CInt(LclLinea.Impulsi)
                                        Exit Sub
                                    End If
                                End If
                            End If
                        End If
                        ' Restores the previous pulse count when the text is non-numeric or below
                        ' the allowed minimum.
                        txtLinea(Index).Text = CInt(LclLinea.Impulsi)
                        txtLinea(Index).Focus()
                    Case 1
                        If IsNumeric(txtLinea(Index).Text) Then
                            If CShort(txtLinea(Index).Text) >= UpDownLinea(0).Minimum And CShort(txtLinea(Index).Text) <= UpDownLinea(0).Maximum Then
                                LclLinea.Impulsi = CShort(txtLinea(Index).Text)
                                txtLinea(Index).Text = CInt(LclLinea.Impulsi)
                                Exit Sub
                            Else
                                If CShort(txtLinea(Index).Text) > UpDownLinea(0).Maximum Then
                                    LclLinea.Impulsi = UpDownLinea(0).Maximum
                                    txtLinea(Index).Text = CInt(LclLinea.Impulsi)
                                    Exit Sub
                                End If
                            End If
                        End If
                        txtLinea(Index).Text = CInt(LclLinea.Impulsi)
                        txtLinea(Index).Focus()

                End Select
            Case 5
                Select Case fmainform.FamigliaCentrale
                    Case Is = 0
                        Dim TmpMaxTempoinm As Byte

                        ' For line type 9, the integration time is capped at 60. Other types use
                        ' the UpDownLinea(1) maximum, and the minimum is the spinner's in both
                        ' cases.
                        If LclLinea.Tipo = 9 Then
                            TmpMaxTempoinm = 60
                        Else
                            TmpMaxTempoinm = UpDownLinea(1).Maximum
                        End If
                        If IsNumeric(txtLinea(Index).Text) Then
                            If CShort(txtLinea(Index).Text) >= UpDownLinea(1).Minimum And CShort(txtLinea(Index).Text) <= TmpMaxTempoinm Then
                                LclLinea.TempoIntegrazione = CShort(txtLinea(Index).Text)
                                txtLinea(Index).Text = CInt(LclLinea.TempoIntegrazione)
                                Exit Sub
                            Else
                                If CShort(txtLinea(Index).Text) > TmpMaxTempoinm Then
                                    LclLinea.TempoIntegrazione = TmpMaxTempoinm
                                    txtLinea(Index).Text = CInt(LclLinea.TempoIntegrazione)
                                    Exit Sub
                                End If
                            End If
                        End If
                        txtLinea(Index).Text = CInt(LclLinea.TempoIntegrazione)
                        txtLinea(Index).Focus()
                    ' Family 1 checks the integration time only against the UpDownLinea(1) range,
                    ' whatever the line type.
                    Case 1
                        If IsNumeric(txtLinea(Index).Text) Then
                            If CShort(txtLinea(Index).Text) >= UpDownLinea(1).Minimum And CShort(txtLinea(Index).Text) <= UpDownLinea(1).Maximum Then
                                LclLinea.TempoIntegrazione = CShort(txtLinea(Index).Text)
                                txtLinea(Index).Text = CInt(LclLinea.TempoIntegrazione)
                                Exit Sub
                            Else
                                If CShort(txtLinea(Index).Text) > UpDownLinea(1).Maximum Then
                                    LclLinea.TempoIntegrazione = UpDownLinea(1).Maximum
                                    txtLinea(Index).Text = CInt(LclLinea.TempoIntegrazione)
                                    Exit Sub
                                End If
                            End If
                        End If
                        txtLinea(Index).Text = CInt(LclLinea.TempoIntegrazione)
                        txtLinea(Index).Focus()
                End Select
            Case 6
                ' The entry, exit and delay times at indices 6 to 8 follow one rule for both
                ' families. An in-range value is stored, a value above the maximum is clamped to
                ' it, and anything else restores the stored value. Each uses spinners 2, 3 and 4
                ' in turn.
                If IsNumeric(txtLinea(Index).Text) Then
                    If CShort(txtLinea(Index).Text) >= UpDownLinea(2).Minimum And CShort(txtLinea(Index).Text) <= UpDownLinea(2).Maximum Then
                        LclLinea.TIngresso = CShort(txtLinea(Index).Text)
                        txtLinea(Index).Text = LclLinea.TIngresso
                        Exit Sub
                    Else
                        If CShort(txtLinea(Index).Text) > UpDownLinea(2).Maximum Then
                            LclLinea.TIngresso = UpDownLinea(2).Maximum
                            txtLinea(Index).Text = LclLinea.TIngresso
                            Exit Sub
                        End If
                    End If
                End If
                txtLinea(Index).Text = LclLinea.TIngresso
                txtLinea(Index).Focus()
            Case 7
                If IsNumeric(txtLinea(Index).Text) Then
                    If CShort(txtLinea(Index).Text) >= UpDownLinea(3).Minimum And CShort(txtLinea(Index).Text) <= UpDownLinea(3).Maximum Then
                        LclLinea.TUscita = CShort(txtLinea(Index).Text)
                        txtLinea(Index).Text = LclLinea.TUscita
                        Exit Sub
                    Else
                        If CShort(txtLinea(Index).Text) > UpDownLinea(3).Maximum Then
                            LclLinea.TUscita = UpDownLinea(3).Maximum
                            txtLinea(Index).Text = LclLinea.TUscita
                            Exit Sub
                        End If
                    End If
                End If
                txtLinea(Index).Text = LclLinea.TUscita
                txtLinea(Index).Focus()

            Case 8
                If IsNumeric(txtLinea(Index).Text) Then
                    If CShort(txtLinea(Index).Text) >= UpDownLinea(4).Minimum And CShort(txtLinea(Index).Text) <= UpDownLinea(4).Maximum Then
                        LclLinea.TRitardo = CShort(txtLinea(Index).Text)
                        txtLinea(Index).Text = LclLinea.TRitardo
                        Exit Sub
                    Else
                        If CShort(txtLinea(Index).Text) > UpDownLinea(4).Maximum Then
                            LclLinea.TRitardo = UpDownLinea(4).Maximum
                            txtLinea(Index).Text = LclLinea.TRitardo
                            Exit Sub
                        End If
                    End If
                End If
                txtLinea(Index).Text = LclLinea.TRitardo
                txtLinea(Index).Focus()

        End Select
        ' The caption repeats the code after the name. For example, Numero 7 gives IDChar & "07: "
        ' & Nome & " - " & IDChar & "07".
        Stringa = LclLinea.IDChar & VB6.Format(LclLinea.Numero, "00") & ": " & Trim(LclLinea.Nome) & " - " & LclLinea.IDChar & VB6.Format(LclLinea.Numero, "00")
        ' The line's own node in the central tree is keyed "L" plus its two-digit number, such as
        ' "L07".
        NodoRouting = FindNode(trvwCentrale.Nodes, "L" & VB6.Format(LclLinea.Numero, "00"), True)
        If Not NodoRouting Is Nothing Then
            NodoRouting.Text = Stringa
        End If

        If LclLinea.Partizione Then
            For I = 1 To 32
                NodoRouting = FindNode(trvwCentrale.Nodes, "L" & VB6.Format(I, "00") & VB6.Format(LclLinea.Numero, "00"), True)
                If Not NodoRouting Is Nothing Then
                    NodoRouting.Text = Stringa
                End If
            Next I
        End If
        ' The hardware tree caption starts with the localized string str1159 and the input number,
        ' and the node is keyed by input module and input. For example, module 2 and input 5 give
        ' "L0205".
        Stringa = GetLocaleString(IDLingua, "str1159") & " " & VB6.Format(LclLinea.Ingresso, "00") & ": " & Trim(LclLinea.Nome) & " - " & LclLinea.IDChar & VB6.Format(LclLinea.Numero, "00")
        NodoRouting = FindNode(trvwHardWare.Nodes, "L" & VB6.Format(LclLinea.ModuloIngressi, "00") & VB6.Format(LclLinea.Ingresso, "00"), True)
        If Not NodoRouting Is Nothing Then
            NodoRouting.Text = Stringa
        End If

    End Sub

    ''' <summary>
    ''' Runs when focus leaves a line box and finishes the sensitivity that TextChanged may have
    ''' left as typed. Unlike the other handlers, it does not check mInitialized.
    ''' </summary>
    Private Sub txtLinea_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLinea.Leave
        Dim Index As Short = txtLinea.GetIndex(eventSender)


        Select Case fmainform.FamigliaCentrale
            Case Is = 0
                Select Case Index
                    Case 3
                        If CShort(txtLinea(Index).Text) < UpDownLinea(5).Minimum Then
                            LclLinea.Sensibilità = UpDownLinea(5).Minimum
                            txtLinea(Index).Text = CInt(LclLinea.Sensibilità)
                        Else
                            ' For family 0, the shown value is rounded down to a multiple of 4
                            ' when the box loses focus. For example, "14" becomes "12", and the
                            ' same value is stored.
                            LclLinea.Sensibilità = CShort(CShort(txtLinea(Index).Text) - CShort(txtLinea(Index).Text) Mod 4)
                            txtLinea(Index).Text = CInt(LclLinea.Sensibilità)
                        End If
                End Select
            ' For family 1, the value is only clamped to the UpDownLinea(5) range. Values in range
            ' stay as they are.
            Case Is = 1
                Select Case Index
                    Case 3
                        If CShort(txtLinea(Index).Text) < UpDownLinea(5).Minimum Then
                            LclLinea.Sensibilità = UpDownLinea(5).Minimum
                            txtLinea(Index).Text = CInt(LclLinea.Sensibilità)
                        ElseIf CShort(txtLinea(Index).Text) > UpDownLinea(5).Maximum Then
                            LclLinea.Sensibilità = UpDownLinea(5).Maximum
                            txtLinea(Index).Text = CInt(LclLinea.Sensibilità)
                        End If
                End Select
        End Select

    End Sub
    Private Sub txtModAscolto_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtModAscolto.TextChanged
        If Not mInitialized Then
            Exit Sub
        End If
        Dim Index As Short = txtModAscolto.GetIndex(eventSender)

        Select Case Index
            Case 1
                LclModuloAudio.Nome = txtModAscolto(Index).Text
                ' The audio module caption uses "H" and the two-digit number, and the name is not
                ' trimmed here.
                NodoCorrente.Text = "H" & VB6.Format(LclModuloAudio.Numero, "00") & ": " & LclModuloAudio.Nome
        End Select
    End Sub

    Private Sub txtModuloIN_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtModuloIN.TextChanged
        If Not mInitialized Then
            Exit Sub
        End If
        LclModulo.Nome = Trim(txtModuloIN.Text)
        ' Modules numbered below NMAX_MODULI_INPUT get an "I" and two-digit prefix. The others
        ' show only their name.
        If LclModulo.Numero < Costanti.NMAX_MODULI_INPUT Then
            NodoCorrente.Text = "I" & VB6.Format(LclModulo.Numero, "00") & ": " & LclModulo.Nome
        Else
            NodoCorrente.Text = LclModulo.Nome
        End If

    End Sub

    Private Sub txtModuloOUT_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtModuloOUT.TextChanged
        If Not mInitialized Then
            Exit Sub
        End If
        LclModulo.Nome = Trim(txtModuloOUT.Text)
        ' Same rule as the input module, using "O" and NMAX_MODULI_OUTPUT.
        If LclModulo.Numero < Costanti.NMAX_MODULI_OUTPUT Then
            NodoCorrente.Text = "O" & VB6.Format(LclModulo.Numero, "00") & ": " & LclModulo.Nome
        Else
            NodoCorrente.Text = LclModulo.Nome
        End If

    End Sub

    Private Sub txtMPE_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMPE.TextChanged
        If Not mInitialized Then
            Exit Sub
        End If
        ' The external module is chosen by the last character of the current node's name read as
        ' an integer. For example, a name ending in "3" selects GetMPE(3). Only a single trailing
        ' digit is read.
        Dim Tmp As CModuloEsterno = CentraleCorrente.GetMPE(CInt(Microsoft.VisualBasic.Right(NodoCorrente.Name, 1)))
        Dim Index As Short = txtMPE.GetIndex(eventSender)

        Select Case Index
            Case 0
                Tmp.Nome = Trim(txtMPE(Index).Text)
                ' Modules numbered below NMAX_MPE get IDChar and a two-digit prefix in the
                ' caption. The others show only their name.
                If Tmp.Numero < Costanti.NMAX_MPE Then
                    NodoCorrente.Text = Tmp.IDChar & VB6.Format(Tmp.Numero, "00") & ": " & Tmp.Nome
                Else
                    NodoCorrente.Text = Tmp.Nome
                End If
            Case 1
                Tmp.Descrizione = Trim(txtMPE(Index).Text)
        End Select
    End Sub

End Class
