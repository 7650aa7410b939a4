Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility
Imports Pelromex.Utils

Partial Friend Class frmDocument
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only index 3 asks for a code. It keeps prompting until the code passes VerificaCodice or the
    ''' operator cancels.
    ''' </summary>
    Private Sub txtUtenti_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txtUtenti.Enter
        Dim Index As Short = txtUtenti.GetIndex(eventSender)
        Dim TmpUtente As String
        Dim UsatoCode As String
        Dim i As Short
        Dim Risposta As Short
        Dim Titolo As String
        Dim Messaggio As String

        Titolo = modMain.GetLocaleString(modMain.IDLingua, "str" & 1858)
        Messaggio = modMain.GetLocaleString(modMain.IDLingua, "str" & 1863) & vbCrLf & modMain.GetLocaleString(modMain.IDLingua, "str" & 1866)
        ' Starting at 2 makes the loop run at least once. The loop ends through Exit Do on cancel
        ' or on a valid code.
        Risposta = 2
        i = 1
        'ripeti finchè viene inserito un codice differente
        If Index = 3 Then
            Do While Risposta <> 0
                ' Shows the attempt counter; the text is only rewritten when it changes.
                If fmainform.sbStatusBar.Items.Item(1).Text <> ("AAA-Ris = " & i) Then fmainform.sbStatusBar.Items.Item(1).Text = ("AAA-Ris = " & i)
                i = i + 1
                Do
                    Select Case fmainform.Modello
                        Case PanelModel.EvolutionR, PanelModel.Rivelatore
                            TmpUtente = InputBox(Messaggio, Titolo, IIf(LclUtente.Area = 255, 0, LclUtente.Area)) 'estrae la stringa codice
                            If TmpUtente <> "" Then
                                ' The code's first character should match the area number, with
                                ' 255 treated as 0. A mismatch only shows a warning, and the code
                                ' goes on to the length check.
                                If Strings.Left(TmpUtente, 1) <> Trim(IIf(LclUtente.Area = 255, 0, LclUtente.Area)) Then
                                    MsgBox(modMain.GetLocaleString(modMain.IDLingua, "str" & 8099) & vbCrLf & modMain.GetLocaleString(modMain.IDLingua, "str" & 8100), MsgBoxStyle.OkOnly, modMain.GetLocaleString(modMain.IDLingua, "str" & 1862))
                                End If
                            End If
                        Case Else
                            TmpUtente = InputBox(Messaggio, Titolo, "") 'estrae la stringa codice
                    End Select

                    ' Cancel returns "", which passes this check and leaves the loop at the test
                    ' below.
                    If Len(TmpUtente) > 7 Then 'se è stato inserito più di 7 caratteri chiede nuovamente
                        MsgBox(modMain.GetLocaleString(modMain.IDLingua, "str" & 8101) & vbCrLf & modMain.GetLocaleString(modMain.IDLingua, "str" & 8102), MsgBoxStyle.OkOnly, modMain.GetLocaleString(modMain.IDLingua, "str" & 1862)) 'solo a 7 caratteri
                    End If
                Loop While Len(TmpUtente) > 7

                'se viene premuto annulla esce dalle richieste del codice
                If TmpUtente = "" Then Exit Do
                'se presente, verifica che il codice inserito non ne abbia già uno
                If Not CentraleCorrente Is Nothing Then
                    Risposta = CentraleCorrente.VerificaCodice(LclUtente, TmpUtente)
                    'solo se si vuole inserire il codice per Aggiungi o Modifica
                    Select Case Risposta
                        Case 1 'errore codice già presente
                            ' The next prompt shows the error text followed by the original
                            ' request, so the operator can retry.
                            Messaggio = modMain.GetLocaleString(modMain.IDLingua, "str" & 1862) & vbCrLf & modMain.GetLocaleString(modMain.IDLingua, "str" & 1861) & vbCrLf & modMain.GetLocaleString(modMain.IDLingua, "str" & 1863)
                            TmpUtente = " "
                        Case 2 'errore codice duplicato utili sono KEY e LETTORE a PIANETA stessa cosa
                            Messaggio = modMain.GetLocaleString(modMain.IDLingua, "str" & 1862) & vbCrLf & modMain.GetLocaleString(modMain.IDLingua, "str" & 1860) & vbCrLf & modMain.GetLocaleString(modMain.IDLingua, "str" & 1863)
                            TmpUtente = " "
                        Case 0
                            UsatoCode = TmpUtente
                            ' Pads the accepted code with Chr(&HFF) up to 7 characters. For "123",
                            ' i starts at 4 and the loop adds four &HFF characters. A 7-character
                            ' code gets no padding.
                            i = Len(UsatoCode) + 1
                            'l'inserimento del codice è valido viene aggiunto con FF se è inferiore alla lunghezza richiesta
                            For i = i To 7
                                TmpUtente = TmpUtente & Chr(&HFF)
                            Next i
                            'aggiunge il codice che serve agli indici di UpDownCode e txtUtenti* nel form
                            txtUtenti(Index).Text = TmpUtente
                            ' A second entry is asked for only when the new code differs from the
                            ' stored one. It is padded the same way before it is compared.
                            If TmpUtente <> BytesArrayToString(LclUtente.Codice) Then
                                Messaggio = modMain.GetLocaleString(modMain.IDLingua, "str" & 1864)
                                TmpUtente = InputBox(Messaggio, Titolo, "") 'estrae la stringa codice
                                UsatoCode = TmpUtente
                                i = Len(UsatoCode) + 1
                                'l'inserimento del codice è valido viene aggiunto con FF se è inferiore alla lunghezza richiesta
                                For i = i To 7
                                    TmpUtente = TmpUtente & Chr(&HFF)
                                Next i
                                ' If the confirmation does not match, the stored code is put back,
                                ' so an unconfirmed code is never saved. Cancelling the
                                ' confirmation also counts as a mismatch.
                                If TmpUtente <> txtUtenti(Index).Text Then
                                    MsgBox(modMain.GetLocaleString(modMain.IDLingua, "str" & 1862) & vbCrLf & modMain.GetLocaleString(modMain.IDLingua, "str" & 1865), MsgBoxStyle.OkOnly, Titolo)
                                    txtUtenti(Index).Text = BytesArrayToString(LclUtente.Codice)
                                End If
                            End If
                            'aggiorna il capo oggetto dell'utente
                            LclUtente.Codice = StringToBytesArray("" & txtUtenti(Index).Text)
                            'esce dalla procedura
                            Exit Do
                    End Select
                End If
            Loop
        End If
    End Sub

    'UPGRADE_WARNING: Event UpDownArea.ValueChanged may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="DAEED7DB-C148-41B1-B27A-08D3FCDD28F6"'
    Private Sub UpDownArea_Change(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles UpDownArea.ValueChanged
        Dim Index As Short = UpDownArea.GetIndex(eventSender)

        Select Case Index
            Case 0
                LclArea.MaxAllarmiLinea = CShort(UpDownArea(Index).Value)
            Case 1
                LclArea.RitMancRete = CShort(UpDownArea(Index).Value)
            Case 2
                LclArea.TempoAttivazione = CShort(UpDownArea(Index).Value)
            Case 3
                ' Rounds up to the next multiple of 15: 20 becomes (20 \ 15 + 1) * 15 = 30.
                ' Setting Value raises ValueChanged again, and that pass stores the rounded value.
                If UpDownArea(Index).Value Mod 15 <> 0 Then UpDownArea(Index).Value = (CLng(UpDownArea(Index).Value) \ 15 + 1) * 15
                LclArea.MassimoStraordinario = CShort(UpDownArea(Index).Value)
            Case 4
                'Parametri dei Lettori per area
                LclArea.KeyNumTentativi = CShort(UpDownArea(Index).Value)
            Case 5
                'Parametri dei Lettori per area
                LclArea.KeyLockTime = CShort(UpDownArea(Index).Value)
            Case 6
                'Parametri dei Lettori per area
                LclArea.RemNumTentativi = CShort(UpDownArea(Index).Value)
            Case 7
                'Parametri dei Lettori per area
                LclArea.RemLockTime = CShort(UpDownArea(Index).Value)
        End Select

    End Sub

    Private Sub UpDownFineTempoUscita_Change(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpDownFineTempoUscita.ValueChanged
        ' CByte throws OverflowException above 255, so this control's maximum must stay within a
        ' byte.
        LclArea.FineTempoUscita = CByte(UpDownFineTempoUscita.Value)
    End Sub

    'UPGRADE_WARNING: Event UpDownLinea.ValueChanged may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="DAEED7DB-C148-41B1-B27A-08D3FCDD28F6"'
    Private Sub UpDownLinea_Change(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles UpDownLinea.ValueChanged
        Dim Index As Short = UpDownLinea.GetIndex(eventSender)
        Dim Temp As Byte
        ' ValueChanged can fire while the form initializes, before a line has been loaded.
        If LclLinea Is Nothing Then Exit Sub

        Select Case Index
            Case 0 'impulsi
                Select Case fmainform.FamigliaCentrale
                    Case PanelFamily.CE64
                        If LclLinea.Tipo = 9 Then 'tipo technical
                            ' On CE64 technical lines (Tipo 9) pulses are kept between 1 and 4. A
                            ' 0 becomes 1 and anything above 4 becomes 4. Writing Value back
                            ' raises ValueChanged again with the clamped value.
                            If UpDownLinea(Index).Value >= UpDownLinea(0).Minimum And UpDownLinea(Index).Value <= 4 Then
                                If UpDownLinea(Index).Value = 0 Then
                                    LclLinea.Impulsi = 1
                                    UpDownLinea(Index).Value = LclLinea.Impulsi
                                Else
                                    LclLinea.Impulsi = CShort(UpDownLinea(Index).Value)
                                End If
                            ElseIf UpDownLinea(Index).Value > 4 Then
                                LclLinea.Impulsi = 4
                                UpDownLinea(Index).Value = LclLinea.Impulsi
                            Else
                                LclLinea.Impulsi = CShort(UpDownLinea(Index).Value)
                            End If
                        Else
                            ' On all other CE64 lines and on a DEFENDER, 0 pulses becomes 1 with no
                            ' upper cap.
                            If UpDownLinea(Index).Value = 0 Then
                                LclLinea.Impulsi = 1
                                UpDownLinea(Index).Value = LclLinea.Impulsi
                            Else
                                LclLinea.Impulsi = CShort(UpDownLinea(Index).Value)
                            End If
                        End If
                    Case PanelFamily.DEFENDER
                        If UpDownLinea(Index).Value = 0 Then
                            LclLinea.Impulsi = 1
                            UpDownLinea(Index).Value = LclLinea.Impulsi
                        Else
                            LclLinea.Impulsi = CShort(UpDownLinea(Index).Value)
                        End If
                    Case Else
                        LclLinea.Impulsi = CShort(UpDownLinea(Index).Value)
                End Select
            Case 1 'tempo integrazione
                Select Case fmainform.FamigliaCentrale
                    Case PanelFamily.CE64
                        ' Integration time is capped at 60 for technical lines, otherwise at the
                        ' control's maximum.
                        If LclLinea.Tipo = 9 Then
                            Temp = 60
                        Else
                            Temp = UpDownLinea(1).Maximum
                        End If
                        If UpDownLinea(Index).Value <= Temp Then
                            LclLinea.TempoIntegrazione = CShort(UpDownLinea(Index).Value)
                        ElseIf UpDownLinea(Index).Value > Temp Then
                            LclLinea.TempoIntegrazione = Temp
                            UpDownLinea(Index).Value = LclLinea.TempoIntegrazione
                        End If
                    Case PanelFamily.DEFENDER
                        LclLinea.TempoIntegrazione = CShort(UpDownLinea(Index).Value)
                End Select
            Case 2 'tempo ingresso
                ' CByte throws OverflowException above 255, so these controls' maximum must stay
                ' within a byte.
                LclLinea.TIngresso = CByte(UpDownLinea(Index).Value)
            Case 3 'tempo uscita
                LclLinea.TUscita = CByte(UpDownLinea(Index).Value)
            Case 4 'tempo ritardo
                LclLinea.TRitardo = CByte(UpDownLinea(Index).Value)
            Case 5 'sensibilità
                Select Case fmainform.FamigliaCentrale
                    Case PanelFamily.CE64
                        ' For CE64 panels the sensitivity is at least 4 and is rounded down to a
                        ' multiple of 4: 11 becomes 8 and 2 becomes 4. Writing Value back
                        ' re-enters this handler with the adjusted value.
                        If UpDownLinea(Index).Value >= UpDownLinea(5).Minimum And UpDownLinea(Index).Value <= UpDownLinea(5).Maximum Then
                            If UpDownLinea(Index).Value < 4 Then UpDownLinea(Index).Value = 4
                            If UpDownLinea(Index).Value Mod 4 = 0 Then
                                LclLinea.Sensibilità = CShort(UpDownLinea(Index).Value)
                            Else
                                UpDownLinea(Index).Value = UpDownLinea(Index).Value - (UpDownLinea(Index).Value Mod 4)
                                LclLinea.Sensibilità = CShort(UpDownLinea(Index).Value)
                            End If
                        End If
                    Case PanelFamily.DEFENDER
                        LclLinea.Sensibilità = CShort(UpDownLinea(Index).Value)
                End Select
        End Select
    End Sub

    'UPGRADE_WARNING: Event UpDownNumMax.ValueChanged may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="DAEED7DB-C148-41B1-B27A-08D3FCDD28F6"'
    Private Sub UpDownNumMax_Change(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles UpDownNumMax.ValueChanged
        Dim Index As Short = UpDownNumMax.GetIndex(eventSender)

        'numero massimo allarmi
        Select Case Index
            Case 0
                ' These three values are stored as bytes, so the controls must stay within 0 to
                ' 255.
                LclLinea.MaxAllLinea = CByte(UpDownNumMax(Index).Value)
            Case 1
                LclLinea.ImpulsiConferma = CByte(UpDownNumMax(Index).Value)
            Case 2
                LclLinea.TempoConferma = CByte(UpDownNumMax(Index).Value)
        End Select
    End Sub

    Private Sub UpDownPartArea_DownClick(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles UpDownPartArea.DownClick
        Dim LclPartizione As CPartizione = Nothing
        Dim LclSelectedItem As String
        Dim LclNodo As TreeNode
        Dim TreeNodoSucc As TreeNode
        ' These locals shadow the form-level LclLinea and LclArea, so the loops below leave the
        ' objects edited by the other handlers unchanged.
        Dim LclLinea As CLinea
        Dim LclArea As CArea

        ' The first 3 characters of the list item are the key both for the tree search and for the
        ' Partizioni collection.
        LclSelectedItem = Strings.Left(Compatibility.VB6.Support.GetItemString(lstPartArea, lstPartArea.SelectedIndex), 3)

        'cerca il nodo della partizione selezionata
        LclNodo = modCE64.FindNode(trvwCentrale.Nodes, LclSelectedItem, True)
        If LclNodo Is Nothing Then Exit Sub
        'il nodo non può essere successivo all'ultimo
        TreeNodoSucc = LclNodo.NextNode
        ' The last partition cannot move down.
        If TreeNodoSucc Is Nothing Then Exit Sub
        ' Insert below makes a new node that keeps only the name, text and images. Its child nodes
        ' are lost, which is why they are rebuilt from the lines and areas afterwards.
        LclNodo.Remove()
        'disattiva l'ordinamento dei nodi al fine dell'inserimento
        Dim Ordinato As Boolean = trvwCentrale.Sorted
        trvwCentrale.Sorted = False
        ' Remove has already shifted the next node's Index down by one, so Index + 1 puts this
        ' node just after the node that followed it.
        LclNodo = TreeNodoSucc.Parent.Nodes.Insert(TreeNodoSucc.Index + 1, LclNodo.Name, LclNodo.Text, LclNodo.ImageIndex, LclNodo.SelectedImageIndex)
        ' Sorting is put back as it was (off, as the tree is built): turned on it would sort the moved node back.
        trvwCentrale.Sorted = Ordinato
        'se  non trova la centrale esce per sicurezza
        If CentraleCorrente Is Nothing Then Exit Sub
        'trova la partizione da salvare
        LclPartizione = CType(CentraleCorrente.Partizioni.Item(LclSelectedItem), CPartizione)
        If LclPartizione Is Nothing Then Exit Sub
        ' One bit per partition number: Numero 1 gives mask 1, Numero 3 gives 2^2 = 4. A line or
        ' area belongs to the partition when that bit is set.
        Dim mask As Long = CLng(2 ^ (LclPartizione.Numero - 1))
        For Each LclLinea In CentraleCorrente.Linee
            If LclLinea.Assegnata Then
                If (LclLinea.Partizione And mask) = mask Then
                    LclLinea.AggiungiNodo(trvwCentrale, LclNodo)
                End If
            End If
        Next LclLinea

        For Each LclArea In CentraleCorrente.Aree
            ' An area gets a node only when it is defined, has a nonzero Dipendenza and has this
            ' partition's bit in PartAreaCom.
            If LclArea.Definita And LclArea.Dipendenza <> 0 AndAlso (LclArea.PartAreaCom And mask) = mask Then
                ' Key is "A" followed by the partition number, the partition area and the area
                ' number, two digits each. Partition 3, area 1 and area number 5 give "A030105".
                LclNodo.Nodes.Add("A" & VB6.Format(LclPartizione.Numero, "00") & VB6.Format(LclPartizione.Area, "00") & VB6.Format(LclArea.Numero, "00"), "A" & VB6.Format(LclArea.Numero, "00") & ": " & LclArea.Nome, 26)
            End If
        Next LclArea
        ' Refreshes the fields for the node that is still current. Moving a partition does not
        ' change the selection.
        RiempiCampi(Strings.Left(NodoCorrente.Name, 1), 11)
    End Sub
    Private Sub UpDownPartArea_UpClick(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles UpDownPartArea.UpClick
        Dim LclPartizione As CPartizione = Nothing
        Dim LclSelectedItem As String
        Dim LclNodo As TreeNode
        Dim TreeNodoPrev As TreeNode
        Dim LclArea As CArea
        Dim LclLinea As CLinea

        LclSelectedItem = Strings.Left(Compatibility.VB6.Support.GetItemString(lstPartArea, lstPartArea.SelectedIndex), 3)

        'cerca il nodo della partizione selezionata
        LclNodo = modCE64.FindNode(trvwCentrale.Nodes, LclSelectedItem, True)
        If LclNodo Is Nothing Then Exit Sub
        'il nodo non può essere precedente a quello delle partizioni che è il primo
        TreeNodoPrev = LclNodo.PrevNode
        ' The first partition cannot move up.
        If TreeNodoPrev Is Nothing Then Exit Sub
        LclNodo.Remove()
        'disattiva l'ordinamento dei nodi al fine dell'inserimento
        Dim Ordinato As Boolean = trvwCentrale.Sorted
        trvwCentrale.Sorted = False
        ' After Remove the previous node keeps its Index, so inserting at that Index puts this
        ' node just before it.
        LclNodo = TreeNodoPrev.Parent.Nodes.Insert(TreeNodoPrev.Index, LclNodo.Name, LclNodo.Text, LclNodo.ImageIndex, LclNodo.SelectedImageIndex)
        ' Sorting is put back as it was (off, as the tree is built): turned on it would sort the moved node back.
        trvwCentrale.Sorted = Ordinato
        'se  non trova la centrale esce per sicurezza
        If CentraleCorrente Is Nothing Then Exit Sub
        'trova la partizione da salvare
        LclPartizione = CType(CentraleCorrente.Partizioni.Item(LclSelectedItem), CPartizione)
        If LclPartizione Is Nothing Then Exit Sub
        Dim mask As Long = CLng(2 ^ (LclPartizione.Numero - 1))
        For Each LclLinea In CentraleCorrente.Linee
            If LclLinea.Assegnata Then
                If (LclLinea.Partizione And mask) = mask Then
                    LclLinea.AggiungiNodo(trvwCentrale, LclNodo)
                End If
            End If
        Next LclLinea
        For Each LclArea In CentraleCorrente.Aree
            If LclArea.Definita And LclArea.Dipendenza <> 0 AndAlso (LclArea.PartAreaCom And mask) = mask Then
                LclNodo.Nodes.Add("A" & VB6.Format(LclPartizione.Numero, "00") & VB6.Format(LclPartizione.Area, "00") & VB6.Format(LclArea.Numero, "00"), "A" & VB6.Format(LclArea.Numero, "00") & ": " & LclArea.Nome, 26)
            End If
        Next LclArea
        RiempiCampi(Strings.Left(NodoCorrente.Name, 1), 11)
    End Sub

    Private Sub UpDownTempoAnd_Change(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpDownTempoAnd.ValueChanged
        LclArea.TempoAndLinea = CByte(UpDownTempoAnd.Value)
    End Sub

    'UPGRADE_WARNING: Event UpDownTSF.ValueChanged may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="DAEED7DB-C148-41B1-B27A-08D3FCDD28F6"'
    Private Sub UpDownTSF_Change(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles UpDownTSF.ValueChanged
        Dim Index As Short = UpDownTSF.GetIndex(eventSender)

        Select Case Index
            Case 0
                LclArea.TempoISF = CByte(UpDownTSF(Index).Value)
            Case 1
                LclArea.TempoRSF = CByte(UpDownTSF(Index).Value)
        End Select
    End Sub

End Class
