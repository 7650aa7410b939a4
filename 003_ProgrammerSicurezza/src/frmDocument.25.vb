' Copies each edit made in the document form's text-box arrays into the record being edited
' (LclAzione, LclCanale, LclConnessione, LclArea, LclDialler or CentraleCorrente), checking,
' clamping or bit-packing the value first, and relabels the matching TreeView node where a name
' changes. Most handlers read the box position with GetIndex and then branch on
' fmainform.FamigliaCentrale, because the F200 and DEFENDER families pack the same fields
' differently. Every handler first checks mInitialized. txtCanale_KeyPress sets enUpdate so that
' txtCanale_TextChanged can tell a typed change in box 9 apart from one made in code. When a
' handler writes a corrected value back to its own box, TextChanged is raised again, so the
' corrected text runs through the same checks.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Imports Pelromex.Utils
Partial Friend Class frmDocument
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Only the DEFENDER family takes the name from the box. Other families still relabel the node,
    ''' using the name already stored.
    ''' </summary>
    Private Sub txtAzione_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAzione.TextChanged
        ' viene eseguito il codice per edittare l'oggetto se lo stesso è stato inizializzato
        If Not mInitialized Then
            ' Until mInitialized is true, text changes leave LclAzione and both trees untouched.
            Exit Sub
        End If

        ' GetIndex gives the box's position in the txtAzione control array. Here it is used only
        ' to read that box's text.
        Dim Index As Short = txtAzione.GetIndex(eventSender)

        ' legge il nome dell'azione dall'elemento editato
        Dim Nome As String
        Dim NodoAzione As System.Windows.Forms.TreeNode

        If (fmainform.FamigliaCentrale = PanelFamily.DEFENDER) Then
            LclAzione.Nome = Trim(txtAzione(Index).Text)
        End If

        ' aggiorna l'elemento nella TreeView associata al documento corrente
        Nome = LclAzione.IDChar & VB6.Format(LclAzione.Area, "0") & VB6.Format(LclAzione.Numero, "00") & ": " & Trim(LclAzione.Nome)
        ' The node key is "Z" followed by a one-digit area and a two-digit number. For example,
        ' Area 2 and Numero 5 give "Z205", and the label becomes IDChar & "205: " & name.
        NodoAzione = FindNode(Me.trvwCentrale.Nodes, "Z" & VB6.Format(LclAzione.Area, "0") & VB6.Format(LclAzione.Numero, "00"), True)
        ' If no node has that key, only LclAzione is updated.
        If Not NodoAzione Is Nothing Then NodoAzione.Text = Nome
    End Sub

    ''' <summary>
    ''' KeyPress is raised for a typed key before the text changes, so enUpdate is already set when
    ''' the TextChanged that follows runs. Changes made in code do not raise KeyPress, so they leave
    ''' the flag as it is. The DEFENDER branch of case 9 reads the flag and clears it.
    ''' </summary>
    Private Sub txtCanale_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCanale.KeyPress
        If Not mInitialized Then Exit Sub

        Dim Index As Short = txtCanale.GetIndex(sender)
        ' Aggiunta possibilità di cambiare il numero del canale della centrale selezionata
        If Index = 9 Then
            enUpdate = True
        End If
    End Sub

    ''' <summary>
    ''' With Option Strict Off, a comparison such as Text &gt;= 0 converts the text to Double. Each
    ''' of these comparisons sits inside an IsNumeric check, so the conversion only runs on numeric
    ''' text. Assigning a number to Text stores its string form and raises this handler again for
    ''' the same box.
    ''' </summary>
    Private Sub txtCanale_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCanale.TextChanged
        Dim Index As Short
        Dim Appo As Integer

        ' viene eseguito il codice per edittare l'oggetto se lo stesso è stato inizializzato
        If Not mInitialized Then Exit Sub

        Index = txtCanale.GetIndex(eventSender)
        Select Case fmainform.FamigliaCentrale
            Case PanelFamily.F200
                Select Case Index
                    Case 1
                        ' The F200 label is "N" plus a two-digit channel number. For example,
                        ' Numero 7 and the name "Porta" give "N07: Porta".
                        LclCanale.Nome = Trim(txtCanale(Index).Text)
                        ' aggiorna l'elemento nella TreeView associata al documento corrente
                        NodoCorrente.Text = "N" & VB6.Format(LclCanale.Numero, "00") & ": " & Trim(LclCanale.Nome)
                    Case 3
                        If IsNumeric(txtCanale(Index).Text) Then
                            If txtCanale(Index).Text >= 0 And txtCanale(Index).Text <= 127 Then
                                ' CByte rounds fractional input to the nearest even whole number,
                                ' so "3.5" becomes 4. The delay goes into bits 1..7 (value*2), and
                                ' the And 1 keeps bit 0. For example, a stored 5 with a typed 10
                                ' gives 5 And 1 = 1, then 1 Or 20 = 21.
                                Appo = CByte(txtCanale(Index).Text)     ' legge il numero
                                Appo = Appo * 2
                                LclCanale.RitardoAttivazione = LclCanale.RitardoAttivazione And 1
                                LclCanale.RitardoAttivazione = LclCanale.RitardoAttivazione Or Appo
                            ElseIf txtCanale(Index).Text > 127 Then
                                ' Input above 127 is clamped to 127 and stored at once. The
                                ' re-raised event then stores the same value again.
                                txtCanale(Index).Text = 127
                                Appo = CByte(txtCanale(Index).Text)     ' legge il numero
                                Appo = Appo * 2
                                LclCanale.RitardoAttivazione = LclCanale.RitardoAttivazione And 1
                                LclCanale.RitardoAttivazione = LclCanale.RitardoAttivazione Or Appo
                            Else
                                ' Negative input resets the box to 0. The re-raised event then
                                ' stores 0 in bits 1..7 and keeps bit 0.
                                txtCanale(Index).Text = 0
                                txtCanale(Index).Focus()
                            End If
                        Else
                            txtCanale(Index).Text = 0
                            txtCanale(Index).Focus()
                        End If
                    Case 4
                        If IsNumeric(txtCanale(Index).Text) Then
                            If txtCanale(Index).Text >= 1 And txtCanale(Index).Text <= 7 Then   ' tipo di ritardo
                                ' A value from 1..7 is shifted into bits 5..7 (*32), and &H1F
                                ' keeps bits 0..4. For example, Opzioni &H0A with 3 typed gives
                                ' &H0A Or &H60 = &H6A. Input outside the range is replaced by 7,
                                ' which the re-raised event stores.
                                Appo = CByte(txtCanale(Index).Text)
                                Appo = Appo * 32
                                LclCanale.Opzioni = LclCanale.Opzioni And &H1FS
                                LclCanale.Opzioni = LclCanale.Opzioni Or Appo
                            Else
                                txtCanale(Index).Text = 7
                                txtCanale(Index).Focus()
                            End If
                        Else
                            txtCanale(Index).Text = 7
                            txtCanale(Index).Focus()
                        End If
                    Case 5
                        If IsNumeric(txtCanale(Index).Text) Then
                            If txtCanale(Index).Text >= 1 And txtCanale(Index).Text <= 4 Then   ' tipo di ritardo
                                ' A value from 1..4 times 4 lands in bits 2..4, which are the bits
                                ' &HE3 clears. For example, Opzioni &HFF with 2 typed gives &HE3
                                ' Or 8 = &HEB. Invalid input is replaced by 2.
                                Appo = CByte(txtCanale(Index).Text)
                                Appo = Appo * 4
                                LclCanale.Opzioni = LclCanale.Opzioni And &HE3S
                                LclCanale.Opzioni = LclCanale.Opzioni Or Appo
                            Else
                                txtCanale(Index).Text = 2
                                txtCanale(Index).Focus()
                            End If
                        Else
                            txtCanale(Index).Text = 2
                            txtCanale(Index).Focus()
                        End If
                    Case 7
                        If IsNumeric(txtCanale(Index).Text) Then
                            If txtCanale(Index).Text >= 0 And txtCanale(Index).Text <= 255 Then   ' intervallo di test canale
                                Appo = CByte(txtCanale(Index).Text)
                                ' F200 accepts the full byte 0..255 for the test interval. The
                                ' CByte call only runs after the range check has passed.
                                LclCanale.IntervalloTest = txtCanale(Index).Text
                            Else
                                txtCanale(Index).Text = 0
                                txtCanale(Index).Focus()
                            End If
                        Else
                            txtCanale(Index).Text = 0
                            txtCanale(Index).Focus()
                        End If
                    Case 9
                        If IsNumeric(txtCanale(Index).Text) Then   ' numero canale che attiva il rivelatore
                            Appo = txtCanale(Index).Text
                            ' In the F200 branch, every numeric change to this box calls
                            ' cmdAggEvento_Click, whether it was typed or set in code. The
                            ' enUpdate flag is not read here.
                            cmdAggEvento_Click(Nothing, Nothing)
                        Else
                            txtCanale(Index).Text = 0
                            txtCanale(Index).Focus()
                        End If
                    Case 11
                        If IsNumeric(txtCanale(Index).Text) Then
                            ' Any numeric text, including one with leading zeros, is stored as it
                            ' is.
                            LclCanale.CodiceImpianto = txtCanale(Index).Text
                        Else
                            ' "0000" is numeric, so the re-raised event stores it in
                            ' CodiceImpianto.
                            txtCanale(Index).Text = "0000"
                            txtCanale(Index).Focus()
                        End If
                    Case 13
                        If IsNumeric(txtCanale(Index).Text) Then
                            If txtCanale(Index).Text >= 1 And txtCanale(Index).Text <= 4 Then  ' tipo di ritardo
                                ' A value from 1..4 times 16 lands in bits 4..6, and &H8F clears
                                ' those bits while keeping bits 0..3 and 7. For example, 3 typed
                                ' gives 48 (&H30).
                                Appo = CByte(txtCanale(Index).Text) * 16
                                LclCanale.Opzioni = LclCanale.Opzioni And &H8FS
                                LclCanale.Opzioni = LclCanale.Opzioni Or Appo
                            ElseIf txtCanale(Index).Text < 1 Then
                                ' se minore di 1 allora assume 1
                                Appo = 1 * 16    ' 1
                                LclCanale.Opzioni = LclCanale.Opzioni And &H8FS
                                LclCanale.Opzioni = LclCanale.Opzioni Or Appo
                                txtCanale(Index).Text = VB6.Format(1, "0")
                            ElseIf txtCanale(Index).Text > 4 Then
                                ' se maggiore di 4 allora assume 4
                                Appo = 4 * 16    ' 4
                                LclCanale.Opzioni = LclCanale.Opzioni And &H8FS
                                LclCanale.Opzioni = LclCanale.Opzioni Or Appo
                                txtCanale(Index).Text = VB6.Format(4, "0")
                            Else
                                txtCanale(Index).Focus()
                            End If
                        Else
                            ' Non-numeric text is left in the box with focus returned to it, and
                            ' Opzioni keeps its old value.
                            txtCanale(Index).Focus()
                        End If
                End Select
            Case PanelFamily.DEFENDER
                Select Case Index
                    Case 1
                        ' The DEFENDER label adds the external module digit. For example, Numero 7
                        ' and ModuloEsterno 2 give "N07-2: " plus the name.
                        LclCanale.Nome = Trim(txtCanale(Index).Text)
                        ' aggiorna l'elemento nella TreeView associata al documento corrente
                        NodoCorrente.Text = "N" & VB6.Format(LclCanale.Numero, "00") & "-" & VB6.Format(LclCanale.ModuloEsterno, "0") & ": " & Trim(LclCanale.Nome)
                    Case 3
                        If IsNumeric(txtCanale(Index).Text) Then
                            ' For the DEFENDER the delay fills the whole byte with no bit packing,
                            ' unlike F200.
                            If txtCanale(Index).Text >= 0 And txtCanale(Index).Text <= 255 Then
                                Appo = CByte(txtCanale(Index).Text)     ' legge il numero
                                LclCanale.RitardoAttivazione = Appo
                            ElseIf txtCanale(Index).Text > 255 Then
                                txtCanale(Index).Text = 255
                                Appo = CByte(txtCanale(Index).Text)     ' legge il numero
                                LclCanale.RitardoAttivazione = Appo
                            Else
                                ' Negative input resets the box to 0, which the re-raised event
                                ' stores as the delay.
                                txtCanale(Index).Text = 0
                                txtCanale(Index).Focus()
                            End If
                        Else
                            txtCanale(Index).Text = 0
                            txtCanale(Index).Focus()
                        End If
                    Case 4
                        If IsNumeric(txtCanale(Index).Text) Then
                            If txtCanale(Index).Text >= 2 And txtCanale(Index).Text <= 9 Then
                                ' A value from 2..9 fills the low nibble of Opzioni, and &HF0
                                ' keeps the high nibble. For example, Opzioni &H25 with 8 typed
                                ' gives &H20 Or 8 = &H28.
                                Appo = CByte(txtCanale(Index).Text)     ' legge il numero
                                LclCanale.Opzioni = LclCanale.Opzioni And &HF0S
                                LclCanale.Opzioni = LclCanale.Opzioni Or Appo
                            Else
                                ' Invalid input puts the whole Opzioni byte back into the box as a
                                ' decimal number, not just its low nibble.
                                txtCanale(Index).Text = LclCanale.Opzioni
                                txtCanale(Index).Focus()
                            End If
                        Else
                            txtCanale(Index).Text = LclCanale.Opzioni
                            txtCanale(Index).Focus()
                        End If
                    Case 5
                        If IsNumeric(txtCanale(Index).Text) Then
                            If txtCanale(Index).Text >= 1 And txtCanale(Index).Text <= 4 Then   ' tipo di ritardo
                                ' A value from 1..4 times 32 lands in bits 5..7, and &H1F keeps
                                ' bits 0..4. Values below 1 or above 4 are clamped and written
                                ' back to the box.
                                Appo = CByte(txtCanale(Index).Text)
                                Appo = Appo * 32
                                LclCanale.Opzioni = LclCanale.Opzioni And &H1FS
                                LclCanale.Opzioni = LclCanale.Opzioni Or Appo
                            ElseIf txtCanale(Index).Text < 1 Then
                                ' se minore di 1 allora assume 1
                                Appo = 1 * 32    ' 1
                                LclCanale.Opzioni = LclCanale.Opzioni And &H1FS
                                LclCanale.Opzioni = LclCanale.Opzioni Or Appo
                                txtCanale(Index).Text = VB6.Format(1, "0")
                            ElseIf txtCanale(Index).Text > 4 Then
                                ' se maggiore di 4 allora assume 4
                                Appo = 4 * 32    ' 4
                                LclCanale.Opzioni = LclCanale.Opzioni And &H1FS
                                LclCanale.Opzioni = LclCanale.Opzioni Or Appo
                                txtCanale(Index).Text = VB6.Format(4, "0")
                            Else
                                txtCanale(Index).Focus()
                            End If
                        Else
                            txtCanale(Index).Focus()
                        End If
                    Case 7
                        If IsNumeric(txtCanale(Index).Text) Then
                            ' The DEFENDER accepts 0..127 here, while F200 accepts 0..255. Negative or
                            ' non-numeric input puts back the stored interval.
                            If txtCanale(Index).Text >= 0 And txtCanale(Index).Text <= 127 Then   ' intervallo di test
                                Appo = CByte(txtCanale(Index).Text)
                                LclCanale.IntervalloTest = txtCanale(Index).Text
                            ElseIf txtCanale(Index).Text > 127 Then
                                txtCanale(Index).Text = 127
                                LclCanale.IntervalloTest = txtCanale(Index).Text
                            Else
                                txtCanale(Index).Text = LclCanale.IntervalloTest
                                txtCanale(Index).Focus()
                            End If
                        Else
                            txtCanale(Index).Text = LclCanale.IntervalloTest
                            txtCanale(Index).Focus()
                        End If
                    Case 9
                        If IsNumeric(txtCanale(Index).Text) Then   ' canale che attiva il rivelatore
                            ' As an Integer, -250 is &HFFFFFF06, so this test passes only when
                            ' bits 1 and 2, and every bit from 8 up, are clear in Opzioni. For
                            ' example, &H28 And -250 = 0 takes this branch, while &H22 gives 2 and
                            ' goes to Else.
                            If (LclCanale.Opzioni And -250) = 0 Then
                                ' Together with the CByte rounding, the accepted channels are
                                ' 0..8. An input such as 8.6 rounds to 9 and is rejected.
                                If txtCanale(Index).Text >= 0 And txtCanale(Index).Text <= 255 AndAlso CByte(txtCanale(Index).Text) < 9 Then
                                    Appo = CByte(txtCanale(Index).Text)
                                    ' The event list is only updated after a typed change, because
                                    ' txtCanale_KeyPress sets enUpdate for this box. The flag is
                                    ' cleared so that later changes made in code do not repeat the
                                    ' update.
                                    If (enUpdate = True) Then
                                        cmdAggEvento_Click(Nothing, Nothing)
                                        enUpdate = False
                                    End If
                                Else
                                    ' Out-of-range input resets the box to 0 without returning
                                    ' focus. The re-raised event accepts 0.
                                    txtCanale(Index).Text = 0
                                End If
                            Else
                                ' canale di rideclanchatore: inserire il numero della centrale
                                Appo = txtCanale(Index).Text
                            End If
                        Else
                            txtCanale(Index).Text = 0
                            txtCanale(Index).Focus()
                        End If
                    Case 11
                        If IsNumeric(txtCanale(Index).Text) Then
                            LclCanale.CodiceImpianto = txtCanale(Index).Text
                        Else
                            txtCanale(Index).Text = "0000"
                            txtCanale(Index).Focus()
                        End If
                    Case 13
                        If IsNumeric(txtCanale(Index).Text) Then
                            If txtCanale(Index).Text >= 1 And txtCanale(Index).Text <= 4 Then  ' tipo di ritardo
                                ' This box writes the same bits 5..7 of Opzioni as box 5 in the
                                ' DEFENDER branch, with the same clamping to 1..4.
                                Appo = CByte(txtCanale(Index).Text) * 32
                                LclCanale.Opzioni = LclCanale.Opzioni And &H1FS
                                LclCanale.Opzioni = LclCanale.Opzioni Or Appo
                            ElseIf txtCanale(Index).Text < 1 Then
                                ' se minore di 1 allora assume 1
                                Appo = 1 * 32    ' 1
                                LclCanale.Opzioni = LclCanale.Opzioni And &H1FS
                                LclCanale.Opzioni = LclCanale.Opzioni Or Appo
                                txtCanale(Index).Text = VB6.Format(1, "0")
                            ElseIf txtCanale(Index).Text > 4 Then
                                ' se maggiore di 4 allora assume 4
                                Appo = 4 * 32    ' 4
                                LclCanale.Opzioni = LclCanale.Opzioni And &H1FS
                                LclCanale.Opzioni = LclCanale.Opzioni Or Appo
                                txtCanale(Index).Text = VB6.Format(4, "0")
                            Else
                                txtCanale(Index).Focus()
                            End If
                        Else
                            txtCanale(Index).Focus()
                        End If
                End Select
            ' Other panel families change no field from these boxes.
            Case Else
        End Select
    End Sub

    Private Sub txtCanaleSMS_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCanaleSMS.TextChanged
        ' viene eseguito il codice per edittare l'oggetto se lo stesso è stato inizializzato
        If Not mInitialized Then Exit Sub

        ' This box writes the same RitardoAttivazione field as txtCanale(3) does for the DEFENDER,
        ' over the full 0..255 range.
        If IsNumeric(txtCanaleSMS.Text) Then
            ' CShort rounds fractional input before the range check.
            If CShort(txtCanaleSMS.Text) >= 0 And CShort(txtCanaleSMS.Text) <= 255 Then
                LclCanale.RitardoAttivazione = CShort(txtCanaleSMS.Text)
            ElseIf CShort(txtCanaleSMS.Text) < 0 Then
                ' An out-of-range value only rewrites the box. The re-raised event then stores 0
                ' or 255.
                txtCanaleSMS.Text = VB6.Format(0)
            ElseIf CShort(txtCanaleSMS.Text) > 255 Then
                txtCanaleSMS.Text = VB6.Format(255)
            End If
        Else
            txtCanaleSMS.Text = 0
            txtCanaleSMS.Focus()
        End If
    End Sub


    ''' <summary>
    ''' Box indices 0..7 map to the central unit's fields in the order of the cases below. Whatever
    ''' the index, the current node's label is rebuilt from the model, name and description.
    ''' </summary>
    Private Sub txtCliente_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtcliente.TextChanged
        ' viene eseguito il codice per edittare l'oggetto se lo stesso è stato inizializzato
        If Not mInitialized Then
            Exit Sub
        End If

        Dim Index As Short = txtcliente.GetIndex(eventSender)
        ' Without a current central unit, the edit is ignored.
        If Not CentraleCorrente Is Nothing Then
            Select Case Index
                Case 0 '   indice 0 Nome Centrale
                    CentraleCorrente.Nome = txtcliente(Index).Text
                Case 1
                    CentraleCorrente.Indirizzo = txtcliente(Index).Text
                Case 2
                    CentraleCorrente.Città = txtcliente(Index).Text
                Case 3
                    CentraleCorrente.TelCliente = txtcliente(Index).Text
                Case 4
                    CentraleCorrente.Descrizione = txtcliente(Index).Text
                Case 5
                    CentraleCorrente.TelCentrale = txtcliente(Index).Text
                Case 6
                    CentraleCorrente.FirmWare = txtcliente(Index).Text
                Case 7
                    If IsDate(txtcliente(Index).Text) Then
                        CentraleCorrente.DataModifica = txtcliente(Index).Text
                    Else
                        ' While the text is not a valid date, for example part-way through typing
                        ' one, DataModifica is set to the current date and time on every change.
                        CentraleCorrente.DataModifica = Now()
                    End If
            End Select

            ' The label has the form model string & " : " & Nome & " : " & Descrizione. It is used
            ' for both the window title and the tree node.
            NodoCorrente.Text = GetModelloCentraleString(CentraleCorrente.ModelloCentrale) & " : " + CentraleCorrente.Nome & " : " & CentraleCorrente.Descrizione
            Me.Text = NodoCorrente.Text
            Dim NodoCentrale As System.Windows.Forms.TreeNode = Nothing
            ' Only the tree on the selected tab is searched, by NodoCorrente.Name. If neither tab
            ' is selected, only NodoCorrente and the window title change.
            If Me.IsTabCentraleTreeSelected() = True Then
                NodoCentrale = FindNode(Me.trvwCentrale.Nodes, NodoCorrente.Name, True)
            ElseIf Me.IsTabHardwareTreeSelected() = True Then
                NodoCentrale = FindNode(Me.trvwHardWare.Nodes, NodoCorrente.Name, True)
            End If

            If Not NodoCentrale Is Nothing Then
                NodoCentrale.Text = Me.Text
            End If

        End If
    End Sub

    Private Sub txtCodiceImp_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCodiceImp.TextChanged
        ' viene eseguito il codice per edittare l'oggetto se lo stesso è stato inizializzato
        If Not mInitialized Then
            Exit Sub
        End If

        ' CodiceImpianto della centrale
        If IsNumeric(txtCodiceImp.Text) Then
            ' The accepted values are 1..7. Values outside that range are clamped to the nearest
            ' end and written back to the box.
            If CShort(txtCodiceImp.Text) >= 1 And CShort(txtCodiceImp.Text) <= 7 Then
                LclArea.IndCentrale = CShort(txtCodiceImp.Text)
            ElseIf CShort(txtCodiceImp.Text) > 7 Then
                LclArea.IndCentrale = 7
                txtCodiceImp.Text = LclArea.IndCentrale
            ElseIf CShort(txtCodiceImp.Text) < 1 Then
                LclArea.IndCentrale = 1
                txtCodiceImp.Text = LclArea.IndCentrale
            End If
        Else
            ' Non-numeric text is replaced by the stored IndCentrale.
            txtCodiceImp.Text = LclArea.IndCentrale
            txtCodiceImp.Focus()
        End If
    End Sub

    Private Sub txtCR_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCR.TextChanged
        ' viene eseguito il codice per edittare l'oggetto se lo stesso è stato inizializzato
        If Not mInitialized Then
            Exit Sub
        End If

        Dim Index As Short = txtCR.GetIndex(eventSender)

        ' modifica il numero del contatto dall'elemento editato
        ' controlla che il nuovo numero compreso tra 0 e 9
        If IsNumeric(txtCR(Index).Text) Then
            If txtCR(Index).Text >= 0 And txtCR(Index).Text <= 9 Then
                ' Box Index maps to CodiceRapporto(Index + 1). For example, box 0 edits element 1.
                LclCanale.CodiceRapporto(Index + 1) = txtCR(Index).Text
            Else
                ' Values outside 0..9 are discarded, and the stored digit for that position is
                ' shown again.
                txtCR(Index).Text = LclCanale.CodiceRapporto(Index + 1)
                txtCR(Index).Focus()
            End If
        Else
            txtCR(Index).Text = LclCanale.CodiceRapporto(Index + 1)
            txtCR(Index).Focus()
        End If
    End Sub

    Private Sub txtCreditoSIM_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCreditoSIM.TextChanged
        ' viene eseguito il codice per edittare l'oggetto se lo stesso è stato inizializzato
        If Not mInitialized Then Exit Sub

        If IsNumeric(txtCreditoSIM.Text) Then
            ' The accepted values are 0..250. Above 250 the value is clamped to 250, but a
            ' negative value stores 1, not 0.
            If CShort(txtCreditoSIM.Text) >= 0 And CShort(txtCreditoSIM.Text) <= 250 Then
                LclDialler.SogliaSIM = CShort(txtCreditoSIM.Text)
            ElseIf CShort(txtCreditoSIM.Text) > 250 Then
                LclDialler.SogliaSIM = 250
                txtCreditoSIM.Text = LclDialler.SogliaSIM
            ElseIf CShort(txtCreditoSIM.Text) < 0 Then
                LclDialler.SogliaSIM = 1
                txtCreditoSIM.Text = LclDialler.SogliaSIM
            End If
        Else
            ' Non-numeric text is replaced by the stored SogliaSIM.
            txtCreditoSIM.Text = LclDialler.SogliaSIM
            txtCreditoSIM.Focus()
        End If
    End Sub

    Private Sub txtConnessione_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtConnessione.TextChanged
        ' viene eseguito il codice per edittare l'oggetto se lo stesso è stato inizializzato
        If Not mInitialized Then
            Exit Sub
        End If

        Dim Index As Short = txtConnessione.GetIndex(eventSender)

        ' The connection label and the accepted phone-number characters depend on the panel
        ' family.
        Select Case fmainform.FamigliaCentrale
            Case PanelFamily.F200
                Select Case Index
                    Case 1   ' nome
                        ' aggiorna il nome della connessione
                        LclConnessione.Nome = Trim(txtConnessione(Index).Text)
                        ' aggiorna l'elemento nella TreeView associata al documento corrente
                        NodoCorrente.Text = "R" & VB6.Format(LclConnessione.Numero, "00") & ": " & Trim(LclConnessione.Nome)
                    Case 3   ' numero telefonico
                        If IsNumeric(txtConnessione(Index).Text) Then
                            ' IsNumeric accepts digits with an optional sign, so a number such as
                            ' "0212345678" is stored as text.
                            LclConnessione.NumeroTelefonico = txtConnessione(Index).Text
                        Else
                            If txtConnessione(Index).Text = "" Then
                                LclConnessione.NumeroTelefonico = ""
                            Else
                                ' Clearing the box re-raises the event with "", which then empties
                                ' NumeroTelefonico.
                                txtConnessione(Index).Text = ""
                                txtConnessione(Index).Focus()
                            End If
                        End If
                End Select
            Case PanelFamily.DEFENDER
                Select Case Index
                    Case 1   ' nome
                        ' aggiorna il nome della connessione
                        LclConnessione.Nome = Trim(txtConnessione(Index).Text)
                        ' aggiorna l'elemento nella TreeView associata al documento corrente
                        NodoCorrente.Text = "R" & VB6.Format(LclConnessione.Numero, "00") & "-" & VB6.Format(LclConnessione.ModuloEsterno, "0") & ": " & Trim(LclConnessione.Nome)
                    Case 3   ' numero telefonico
                        ' A lone "+" fails IsNumeric, so it is accepted on its own to keep a
                        ' leading plus sign from being wiped before the digits that follow it are
                        ' typed.
                        If IsNumeric(txtConnessione(Index).Text) Or StrComp(txtConnessione(Index).Text, "+") = 0 Then
                            LclConnessione.NumeroTelefonico = txtConnessione(Index).Text
                        ElseIf txtConnessione(Index).Text = "" Then
                            LclConnessione.NumeroTelefonico = ""
                        Else
                            txtConnessione(Index).Text = ""
                            txtConnessione(Index).Focus()
                        End If
                End Select
            ' Other panel families ignore connection edits.
            Case Else
        End Select
    End Sub
End Class
