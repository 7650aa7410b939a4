' Validates what the user types into the form's time, text and numeric boxes and copies accepted
' values into the working objects LclUscita, LclCanale, LclTastiera, LclLinea and LclArea. Times
' are typed as separate hour, minute and second cells and stored as total seconds. Out-of-range
' entries are clamped to a limit, and unusable text is replaced by the value already stored, with
' focus sent back to the box. Each handler returns at once while mInitialized is False, and
' assigning Text inside a handler raises TextChanged again for that box whenever the text actually
' changes.
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class frmDocument
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Cells 0, 1 and 2 hold hours, minutes and seconds of LclUscita.RitardoAttivazione, while
    ''' cells 5, 4 and 3 (in that order) hold hours, minutes and seconds of LclUscita.Durata. Each
    ''' accepted edit rebuilds the total in seconds from all three cells of its group, and both
    ''' totals are kept at or below 09:00:00, which is 32400 seconds.
    ''' </summary>
    Private Sub txtRitAtt_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRitAtt.TextChanged

        Dim Cella As Short

        ' Until mInitialized is set, text written into the cells is not copied into LclUscita.
        If Not mInitialized Then Exit Sub

        'UPGRADE_NOTE: L'oggetto eventSender può essere modificato per attivare l'evento Getindex. Fare clic qui per ulteriori informazioni. 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        Cella = txtRitAtt.GetIndex(eventSender)


        Select Case Cella

            Case 0 ' ore ritardo attivazione fascia

                If IsNumeric(txtRitAtt(Cella).Text) Then
                    ' Only the last two characters are read, so a digit typed after a two-digit
                    ' value replaces the older digit. For example, "05" followed by "7" gives
                    ' "057", which is read as 57.
                    If CShort(Microsoft.VisualBasic.Right(txtRitAtt(Cella).Text, 2)) > 0 And CShort(Microsoft.VisualBasic.Right(txtRitAtt(Cella).Text, 2)) < 9 Then
                        txtRitAtt(Cella).Text = VB6.Format(Microsoft.VisualBasic.Right(txtRitAtt(Cella).Text, 2), "00")
                        ' Worked example: cells 01, 30 and 15 give 3600 + 1800 + 15 = 5415
                        ' seconds.
                        LclUscita.RitardoAttivazione = CShort(txtRitAtt(0).Text) * 3600 + CShort(txtRitAtt(1).Text) * 60 + CShort(txtRitAtt(2).Text)
                        ' Moving the caret past the two digits makes the next keystroke append a
                        ' third character, which the Right(…, 2) read above then trims.
                        txtRitAtt(Cella).SelectionStart = 2
                        Exit Sub
                    ElseIf CShort(txtRitAtt(Cella).Text) >= 9 Then
                        txtRitAtt(0).Text = VB6.Format(9, "00") : txtRitAtt(1).Text = VB6.Format(0, "00") : txtRitAtt(2).Text = VB6.Format(0, "00")
                        LclUscita.RitardoAttivazione = CShort(txtRitAtt(0).Text) * 3600 + CShort(txtRitAtt(1).Text) * 60 + CShort(txtRitAtt(2).Text)
                        txtRitAtt(Cella).SelectionStart = 2
                        Exit Sub
                    ElseIf CShort(Microsoft.VisualBasic.Right(txtRitAtt(Cella).Text, 2)) <= 0 Then
                        ' A zero or negative entry resets only the hours cell, and minutes and
                        ' seconds keep their values.
                        txtRitAtt(0).Text = VB6.Format(0, "00")
                        LclUscita.RitardoAttivazione = CShort(txtRitAtt(0).Text) * 3600 + CShort(txtRitAtt(1).Text) * 60 + CShort(txtRitAtt(2).Text)
                        txtRitAtt(Cella).SelectionStart = 2
                        Exit Sub
                    End If
                End If

                ' Reached when the text is not numeric, for example empty after a deletion. The
                ' hours are rebuilt from the stored total, so 5415 \ 3600 = 1 shows "01".
                txtRitAtt(Cella).Text = VB6.Format(LclUscita.RitardoAttivazione \ 3600, "00") : txtRitAtt(Cella).Focus()

            Case 1, 2 ' minuti e secondi ritardo attivazione fascia

                If IsNumeric(txtRitAtt(Cella).Text) Then
                    ' Minutes and seconds share one rule: a value from 1 to 59 is accepted as
                    ' typed.
                    If CShort(Microsoft.VisualBasic.Right(txtRitAtt(Cella).Text, 2)) > 0 And CShort(Microsoft.VisualBasic.Right(txtRitAtt(Cella).Text, 2)) < 60 Then
                        txtRitAtt(Cella).Text = VB6.Format(Microsoft.VisualBasic.Right(txtRitAtt(Cella).Text, 2), "00")
                        ' Lowering the hours keeps the total under the cap. For example, 09:00:00
                        ' with 30 typed into the minutes becomes 08:30:00, which is 30600 seconds.
                        If CShort(txtRitAtt(0).Text) = 9 Then ''le ore non possono essere 9 e i minuti piu' di zero
                            txtRitAtt(0).Text = VB6.Format(8, "00")
                        End If
                        LclUscita.RitardoAttivazione = CShort(txtRitAtt(0).Text) * 3600 + CShort(txtRitAtt(1).Text) * 60 + CShort(txtRitAtt(2).Text)
                        txtRitAtt(Cella).SelectionStart = 2
                        Exit Sub
                    ElseIf CShort(Microsoft.VisualBasic.Right(txtRitAtt(Cella).Text, 2)) >= 60 Then
                        ' Any value from 60 up is clamped to 59, and hours of 9 are lowered to 8
                        ' for the same reason as above.
                        txtRitAtt(Cella).Text = VB6.Format(59, "00") ''i minuti o i secondi da 59 in poi erano 59
                        If CShort(txtRitAtt(0).Text) = 9 Then ''le ore non possono essere 9 zero
                            txtRitAtt(0).Text = VB6.Format(8, "00")
                        End If
                        LclUscita.RitardoAttivazione = CShort(txtRitAtt(0).Text) * 3600 + CShort(txtRitAtt(1).Text) * 60 + CShort(txtRitAtt(2).Text)
                        txtRitAtt(Cella).SelectionStart = 2
                        Exit Sub
                    ElseIf CShort(Microsoft.VisualBasic.Right(txtRitAtt(Cella).Text, 2)) <= 0 Then
                        ' A zero needs no hour adjustment, since 09:00:00 already lies within the
                        ' cap.
                        txtRitAtt(Cella).Text = VB6.Format(0, "00")
                        LclUscita.RitardoAttivazione = CShort(txtRitAtt(0).Text) * 3600 + CShort(txtRitAtt(1).Text) * 60 + CShort(txtRitAtt(2).Text)
                        txtRitAtt(Cella).SelectionStart = 2
                        Exit Sub
                    End If
                End If

                Select Case Cella
                    ' Restoring from 5415 gives minutes (5415 Mod 3600) \ 60 = 30 and seconds 5415
                    ' Mod 60 = 15.
                    Case 1 : txtRitAtt(Cella).Text = VB6.Format((LclUscita.RitardoAttivazione Mod 3600) \ 60, "00")
                    Case 2 : txtRitAtt(Cella).Text = VB6.Format(LclUscita.RitardoAttivazione Mod 60, "00")
                End Select

                txtRitAtt(Cella).Focus()

            ' The hours of Durata follow the same rules as cell 0, but they write to cells 5, 4
            ' and 3.
            Case 5 ' ore durata fascia

                If IsNumeric(txtRitAtt(Cella).Text) Then
                    If CShort(Microsoft.VisualBasic.Right(txtRitAtt(Cella).Text, 2)) > 0 And CShort(Microsoft.VisualBasic.Right(txtRitAtt(Cella).Text, 2)) < 9 Then
                        txtRitAtt(Cella).Text = VB6.Format(Microsoft.VisualBasic.Right(txtRitAtt(Cella).Text, 2), "00")
                        ' In the Durata group the cell index runs opposite to the delay group: 5
                        ' holds hours, 4 minutes and 3 seconds.
                        LclUscita.Durata = CShort(txtRitAtt(5).Text) * 3600 + CShort(txtRitAtt(4).Text) * 60 + CShort(txtRitAtt(3).Text)
                        txtRitAtt(Cella).SelectionStart = 2
                        Exit Sub
                    ElseIf CShort(txtRitAtt(Cella).Text) >= 9 Then
                        txtRitAtt(5).Text = VB6.Format(9, "00") : txtRitAtt(4).Text = VB6.Format(0, "00") : txtRitAtt(3).Text = VB6.Format(0, "00")
                        LclUscita.Durata = CShort(txtRitAtt(5).Text) * 3600 + CShort(txtRitAtt(4).Text) * 60 + CShort(txtRitAtt(3).Text)
                        txtRitAtt(Cella).SelectionStart = 2
                        Exit Sub
                    ElseIf CShort(Microsoft.VisualBasic.Right(txtRitAtt(Cella).Text, 2)) <= 0 Then
                        txtRitAtt(5).Text = VB6.Format(0, "00")
                        LclUscita.Durata = CShort(txtRitAtt(5).Text) * 3600 + CShort(txtRitAtt(4).Text) * 60 + CShort(txtRitAtt(3).Text)
                        ''se la durata precedentemente indicata è inferiore alla soglia
                        ''la si fa innalzare automaticamente fino alla soglia...
                        If LclUscita.Durata < 3 Then
                            ' Only the zero branches apply this 3-second floor. For example,
                            ' zeroing the hours of 00:00:02 gives 2, which becomes 3 and is shown
                            ' as 00, 00 and 03.
                            LclUscita.Durata = 3
                            txtRitAtt(5).Text = VB6.Format(LclUscita.Durata \ 3600, "00")
                            txtRitAtt(4).Text = VB6.Format((LclUscita.Durata Mod 3600) \ 60, "00")
                            txtRitAtt(3).Text = VB6.Format(LclUscita.Durata Mod 60, "00")
                        End If
                        txtRitAtt(Cella).SelectionStart = 2
                        Exit Sub
                    End If
                End If

                ' This puts back the stored hours when the text cannot be used, for example hours
                ' "02" for a Durata of 7322 seconds.
                txtRitAtt(Cella).Text = VB6.Format(LclUscita.Durata \ 3600, "00")
                txtRitAtt(Cella).Focus()

            ' Cell 3 holds the seconds and cell 4 the minutes of Durata, with the 1–59 rule and
            ' the hour lowering used for the delay.
            Case 3, 4 ' minuti e secondi durata fascia

                If IsNumeric(txtRitAtt(Cella).Text) Then
                    If CShort(Microsoft.VisualBasic.Right(txtRitAtt(Cella).Text, 2)) > 0 And CShort(Microsoft.VisualBasic.Right(txtRitAtt(Cella).Text, 2)) < 60 Then
                        Dim stringa As String
                        stringa = VB6.Format(Microsoft.VisualBasic.Right(txtRitAtt(Cella).Text, 2), "00")
                        txtRitAtt(Cella).Text = VB6.Format(Microsoft.VisualBasic.Right(txtRitAtt(Cella).Text, 2), "00")
                        stringa = txtRitAtt(Cella).Text
                        ' An hours cell of 9 is lowered to 8, so a nonzero minute or second cannot
                        ' push Durata past 32400.
                        If CShort(txtRitAtt(5).Text) = 9 Then
                            txtRitAtt(5).Text = VB6.Format(8, "00")
                        End If
                        LclUscita.Durata = CShort(txtRitAtt(5).Text) * 3600 + CShort(txtRitAtt(4).Text) * 60 + CShort(txtRitAtt(3).Text)
                        txtRitAtt(Cella).SelectionStart = 2
                        Exit Sub
                    ElseIf CShort(Microsoft.VisualBasic.Right(txtRitAtt(Cella).Text, 2)) >= 60 Then
                        txtRitAtt(Cella).Text = VB6.Format(59, "00")
                        If CShort(txtRitAtt(5).Text) = 9 Then
                            txtRitAtt(5).Text = VB6.Format(8, "00")
                        End If
                        LclUscita.Durata = CShort(txtRitAtt(5).Text) * 3600 + CShort(txtRitAtt(4).Text) * 60 + CShort(txtRitAtt(3).Text)
                        txtRitAtt(Cella).SelectionStart = 2
                        Exit Sub
                    ElseIf CShort(Microsoft.VisualBasic.Right(txtRitAtt(Cella).Text, 2)) <= 0 Then
                        txtRitAtt(Cella).Text = VB6.Format(0, "00")
                        LclUscita.Durata = CShort(txtRitAtt(5).Text) * 3600 + CShort(txtRitAtt(4).Text) * 60 + CShort(txtRitAtt(3).Text)
                        ''se la durata precedentemente indicata è inferiore alla soglia
                        ''la si fa innalzare automaticamente fino alla soglia...
                        If LclUscita.Durata < 3 Then
                            ' This is the same 3-second floor as in the hours branch, applied when
                            ' a minute or second cell is set to zero.
                            LclUscita.Durata = 3
                            txtRitAtt(5).Text = VB6.Format(LclUscita.Durata \ 3600, "00")
                            txtRitAtt(4).Text = VB6.Format((LclUscita.Durata Mod 3600) \ 60, "00")
                            txtRitAtt(3).Text = VB6.Format(LclUscita.Durata Mod 60, "00")
                        End If
                        txtRitAtt(Cella).SelectionStart = 2
                        Exit Sub
                    End If
                End If

                Select Case Cella
                    ' The restore follows the reversed cell order: cell 3 gets Durata Mod 60 and
                    ' cell 4 gets the minute part.
                    Case 3 : txtRitAtt(Cella).Text = VB6.Format(LclUscita.Durata Mod 60, "00")
                    Case 4 : txtRitAtt(Cella).Text = VB6.Format((LclUscita.Durata Mod 3600) \ 60, "00")
                End Select

                txtRitAtt(Cella).Focus()

        End Select

    End Sub
    ''' <summary>
    ''' Stores the message text and updates a counter of characters left out of 160.
    ''' </summary>
    Private Sub txtSMS_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSMS.TextChanged

        If Not mInitialized Then Exit Sub
        LclCanale.SMS = txtSMS.Text
        ' For example, 25 characters shows "135/160".
        txtSMSCONT.Text = VB6.Format(160 - Len(txtSMS.Text), "000") & "/160"

    End Sub
    ''' <summary>
    ''' Cells 1 and 2 of txtTastiera store the trimmed name and description of LclTastiera.
    ''' </summary>
    Private Sub txtTastiera_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTastiera.TextChanged

        If Not mInitialized Then Exit Sub

        Dim Cella As Short = txtTastiera.GetIndex(eventSender)
        Dim stringa As String = Trim(txtTastiera(Cella).Text)

        Select Case Cella
            ' Renaming also refreshes the current node's caption. Number 3 with the name
            ' "Ingresso" shows "T03: Ingresso".
            Case 1 : LclTastiera.Nome = stringa : NodoCorrente.Text = "T" & VB6.Format(LclTastiera.Numero, "00") & ": " & Trim(LclTastiera.Nome)
            Case 2 : LclTastiera.Descrizione = stringa
            ' Any other cell index is ignored.
            Case Else : Exit Sub
        End Select

    End Sub
    ''' <summary>
    ''' LclLinea.TAllarme is kept in seconds and edited as cell 0 (minutes) and cell 1 (seconds), up
    ''' to 899, which is 14:59.
    ''' </summary>
    Private Sub txtTempoAllarme_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTempoAllarme.TextChanged

        Dim Cella As Short

        If Not mInitialized Then Exit Sub

        'UPGRADE_NOTE: L'oggetto eventSender può essere modificato per attivare l'evento Getindex. Fare clic qui per ulteriori informazioni. 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        Cella = txtTempoAllarme.GetIndex(eventSender)

        Select Case Cella

            Case 0 ' minuti tempo allarme

                If IsNumeric(txtTempoAllarme(Cella).Text) Then
                    ''tempo indicato compreso tra 00:00 e 14:00
                    If CShort(txtTempoAllarme(Cella).Text) >= 0 And CShort(txtTempoAllarme(Cella).Text) <= 14 Then
                        ' Mod binds tighter than +, so the current seconds are kept. With 125
                        ' (2:05) and 7 typed, the result is 7 * 60 + 5 = 425.
                        LclLinea.TAllarme = CShort(txtTempoAllarme(Cella).Text) * 60 + LclLinea.TAllarme Mod 60
                        ' Writing back the integer drops leading zeros, so "07" becomes "7". The
                        ' event then runs again with the same value.
                        txtTempoAllarme(Cella).Text = LclLinea.TAllarme \ 60
                        Exit Sub
                        ''tempo indicato superiore a 14:59
                    ElseIf CShort(txtTempoAllarme(Cella).Text) > 14 Then
                        ' 899 = 14 * 60 + 59. Setting the seconds cell to 59 runs the seconds
                        ' handler, which recomputes (899 \ 60) * 60 + 59 = 899.
                        LclLinea.TAllarme = 899 : txtTempoAllarme(Cella).Text = 14
                        txtTempoAllarme(1).Text = 59
                        Exit Sub
                    End If
                End If

                ' Negative or non-numeric text falls through to here and shows the stored minutes
                ' again.
                txtTempoAllarme(Cella).Text = LclLinea.TAllarme \ 60
                txtTempoAllarme(Cella).Focus()

            Case 1 ' secondi tempo allarme

                If IsNumeric(txtTempoAllarme(Cella).Text) Then
                    ''tempo indicato compreso tra 00:00 e 00:59    
                    If CShort(txtTempoAllarme(Cella).Text) >= 0 And CShort(txtTempoAllarme(Cella).Text) <= 59 Then
                        ' The stored minutes are kept and the seconds replaced. With 425 and 30
                        ' typed, the result is 7 * 60 + 30 = 450.
                        LclLinea.TAllarme = (LclLinea.TAllarme \ 60) * 60 + CShort(txtTempoAllarme(Cella).Text)
                        txtTempoAllarme(Cella).Text = LclLinea.TAllarme Mod 60
                        Exit Sub
                        ''tempo indicato superiore a 00:59
                    ElseIf CShort(txtTempoAllarme(Cella).Text) > 59 Then
                        ' TAllarme is not set here. Writing 59 raises TextChanged again, and that
                        ' call stores 59 through the 0–59 branch.
                        txtTempoAllarme(Cella).Text = 59
                        Exit Sub
                    End If
                End If

                txtTempoAllarme(Cella).Text = LclLinea.TAllarme Mod 60
                txtTempoAllarme(Cella).Focus()

        End Select

    End Sub
    ''' <summary>
    ''' Cell 0 edits LclArea.TempoISF and cell 1 edits LclArea.TempoRSF, each limited by the Minimum
    ''' and Maximum of the UpDownTSF control with the same index.
    ''' </summary>
    Private Sub txtTSF_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTSF.TextChanged

        Dim Cella As Short

        If Not mInitialized Then Exit Sub

        'UPGRADE_NOTE: L'oggetto eventSender può essere modificato per attivare l'evento Getindex. Fare clic qui per ulteriori informazioni. 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        Cella = txtTSF.GetIndex(eventSender)

        Select Case Cella

            Case 0 ' tempi attivazione SF

                If IsNumeric(txtTSF(Cella).Text) Then
                    ' A value within the paired control's range is stored as typed.
                    If CShort(txtTSF(Cella).Text) >= UpDownTSF(Cella).Minimum And CShort(txtTSF(Cella).Text) <= UpDownTSF(Cella).Maximum Then
                        LclArea.TempoISF = CShort(txtTSF(Cella).Text)
                        Exit Sub
                    ElseIf CShort(txtTSF(Cella).Text) > UpDownTSF(Cella).Maximum Then
                        ' A value above the range is stored as the Maximum and written back into
                        ' the box.
                        LclArea.TempoISF = UpDownTSF(Cella).Maximum
                        txtTSF(Cella).Text = LclArea.TempoISF
                        Exit Sub
                    End If
                End If

                ' Text below the Minimum or not numeric is replaced by the stored value, and focus
                ' returns to the box.
                txtTSF(Cella).Text = LclArea.TempoISF
                txtTSF(Cella).Focus()

            ' This case uses the same rules as cell 0, applied to the restore time.
            Case 1 ' tempi rispristino SF

                If IsNumeric(txtTSF(Cella).Text) Then
                    If CShort(txtTSF(Cella).Text) >= UpDownTSF(Cella).Minimum And CShort(txtTSF(Cella).Text) <= UpDownTSF(Cella).Maximum Then
                        LclArea.TempoRSF = CShort(txtTSF(Cella).Text)
                        Exit Sub
                    ElseIf CShort(txtTSF(Cella).Text) > UpDownTSF(Cella).Maximum Then
                        LclArea.TempoRSF = UpDownTSF(Cella).Maximum
                        txtTSF(Cella).Text = LclArea.TempoRSF
                        Exit Sub
                    End If
                End If

                txtTSF(Cella).Text = LclArea.TempoRSF
                txtTSF(Cella).Focus()
        End Select

    End Sub

End Class
