' Handles the document form's combo-box changes by writing the chosen value, either the item data
' or the selected index, into the object currently being edited: channel, connection, user,
' output, action, keypad, line, dialler or partition. Every handler returns at once while
' mInitialized is false, so filling the combos during setup does not write back into the objects.
' Area changes that move an item in the panel tree first store the node to reselect in Cnodo,
' rebuild or edit trvwCentrale, then reselect that node by name rather than by reference. Where
' storage differs by panel family, CrossWire and MPX take separate branches. A mouse-driven format
' change also starts a background thread through tr and methodDelegate.
Option Strict Off
Option Explicit On

Imports Pelromex.Utils

Partial Friend Class frmDocument
    Inherits System.Windows.Forms.Form

#Region "Variabili di Form Private"
	'Variabili che indicano l'oggetto che e' stato passato al Documento
	Private NumeroLed As Byte
	''' <summary>
	''' Partition being edited; cmbPartArea and cmbPartTipo write their selections into it.
	''' </summary>
	Private LclPartizione As CPartizione
	''' <summary>
	''' User being edited; cmbAreaUtente writes its area and reads its type.
	''' </summary>
	Private LclUtente As CUtente
	' oggetto temporaneo necessario per il drag and drop
	Private lclTarget As TreeNode
	' Variabili che indicano il nodo corrente ed il nodo precedente
	' nel controllo TreeView associato al Documento.
	Private Cnodo As TreeNode
#End Region

#Region "form virtuality"

    ''' <summary>
    ''' Thread started by cmbFormato_SelectedIndexChanged to run advanceQuestion. A new thread is
    ''' created on each mouse-driven format change, and the field keeps only the latest one.
    ''' </summary>
    Public tr As Threading.Thread

    ''' <summary>
    ''' Set to changeStateMethod immediately before tr is started, so it is already assigned when
    ''' advanceQuestion begins from that handler.
    ''' </summary>
    Public methodDelegate As changeState

#End Region

    ''' <summary>
    ''' Stores the channel's new area and refreshes the tree. Nothing changes if the selected item
    ''' data equals the current area.
    ''' </summary>
    Private Sub cmbAreaCanale_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbAreaCanale.SelectedIndexChanged
        If Not mInitialized Then Exit Sub
        If LclCanale.Area <> Microsoft.VisualBasic.Compatibility.VB6.GetItemData(cmbAreaCanale, cmbAreaCanale.SelectedIndex) Then
            LclCanale.Area = Microsoft.VisualBasic.Compatibility.VB6.GetItemData(cmbAreaCanale, cmbAreaCanale.SelectedIndex)
            ' Area 0 also marks the channel as not present, so an unassigned channel cannot stay
            ' active.
            If LclCanale.Area = 0 Then LclCanale.Presente = 0
            ' The parent is captured before AggiornaCanale and the tree rebuild, and its Name is
            ' then used to reselect the same position in the rebuilt tree.
            Cnodo = NodoCorrente.Parent
            AggiornaCanale()
            InitTreeCentrale("")
            trvwCentrale.SelectedNode = FindNode(trvwCentrale.Nodes, Cnodo.Name, True)
        End If
    End Sub

    ''' <summary>
    ''' Updates the connection's area and keeps the panel's per-connection enable bit in step: the
    ''' bit is cleared when the area becomes 0 and set otherwise.
    ''' </summary>
    Private Sub cmbAreaConnessione_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbAreaConnessione.SelectedIndexChanged
        If Not mInitialized Then Exit Sub

        Dim index_con As Short, index_bit As Short

        ' inizializzo le variabili
        index_con = (LclConnessione.Numero - 1) \ 8 + 1
        ' Connections are packed eight per byte, numbered from 1. For example, connection 10 gives
        ' index_con = 9 \ 8 + 1 = 2 and index_bit = 9 Mod 8 = 1, which is mask value 2 in byte 2.
        index_bit = (LclConnessione.Numero - 1) Mod 8

        If LclConnessione.Area <> Microsoft.VisualBasic.Compatibility.VB6.GetItemData(cmbAreaConnessione, cmbAreaConnessione.SelectedIndex) Then
            LclConnessione.Area = Microsoft.VisualBasic.Compatibility.VB6.GetItemData(cmbAreaConnessione, cmbAreaConnessione.SelectedIndex)
            ' With no area, all four area bytes of the connection are zeroed before its enable bit
            ' is cleared.
            If LclConnessione.Area = 0 Then
                'azzera l'area di inclusione della connessione
                LclConnessione(1) = 0
                LclConnessione(2) = 0
                LclConnessione(3) = 0
                LclConnessione(4) = 0
                ' Without a current panel, only the connection object changes and no dialler bit
                ' is touched.
                If CentraleCorrente Is Nothing = False Then
                    Select Case GetFamigliaCentrale(CentraleCorrente.ModelloCentrale)
                        Case PanelFamily.CrossWire
                            ' Not on the Byte mask clears just the one bit. For index_bit 1, the
                            ' mask 2 becomes 253, and the other seven connections keep their bits.
                            CentraleCorrente.Dialler.Connessioni(index_con) = CentraleCorrente.Dialler.Connessioni(index_con) And (Not CType((2 ^ index_bit), Byte))
                        Case PanelFamily.MPX
                            ' On MPX the connection bits live in the dialler of the external
                            ' module that owns the connection. If GetMPE returns Nothing, no bit
                            ' is changed.
                            Dim mpx As CModuloEsterno = CentraleCorrente.GetMPE(LclConnessione.ModuloEsterno)
                            If mpx Is Nothing = False Then
                                With CType(mpx, cctbus).Dialler
                                    .Connessioni(index_con) = .Connessioni(index_con) And (Not CType((2 ^ index_bit), Byte))
                                End With
                            End If
                    End Select
                End If
            Else
                If CentraleCorrente Is Nothing = False Then
                    Select Case GetFamigliaCentrale(CentraleCorrente.ModelloCentrale)
                        Case PanelFamily.CrossWire
                            ' Sets the enable bit. On CrossWire only, the panel then recalculates
                            ' the connection's area from its number.
                            CentraleCorrente.Dialler.Connessioni(index_con) = CentraleCorrente.Dialler.Connessioni(index_con) Or CType(2 ^ index_bit, Byte)
                            CentraleCorrente.CalcolaAreaConnessione(LclConnessione.Numero)
                        Case PanelFamily.MPX
                            Dim mpx As CModuloEsterno = CentraleCorrente.GetMPE(LclConnessione.ModuloEsterno)
                            If mpx Is Nothing = False Then
                                ' The MPX branch sets the bit in the module's dialler and does not
                                ' call CalcolaAreaConnessione.
                                With CType(mpx, cctbus).Dialler
                                    .Connessioni(index_con) = .Connessioni(index_con) Or CType(2 ^ index_bit, Byte)
                                End With
                            End If
                    End Select
                End If
            End If
            ' The parent is stored before the rebuild so it can be found again by name afterwards.
            Cnodo = NodoCorrente.Parent
            AggiornaConnessione()
            InitTreeCentrale("")
            trvwCentrale.SelectedNode = FindNode(trvwCentrale.Nodes, Cnodo.Name, True)
        End If
    End Sub
    ''' <summary>
    ''' No Handles clause is present, so this routine runs only when attached to the combo some
    ''' other way.
    ''' </summary>
    Private Sub cmbAreaUtente_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If Not mInitialized Then Exit Sub

        ' For user types 2 and 3, a changed selection other than index 0 brings up a warning and a
        ' tree refresh. Other types just take the item data as the area.
        If LclUtente.Tipo = 3 Or LclUtente.Tipo = 2 Then
            If Microsoft.VisualBasic.Compatibility.VB6.GetItemData(cmbAreaUtente, cmbAreaUtente.SelectedIndex) <> LclUtente.Area Then
                If cmbAreaUtente.SelectedIndex <> 0 Then
                    Dim sMsg As String
                    ' The message is built from three localized strings, one per line. Style 48 is
                    ' the exclamation icon.
                    sMsg = GetLocaleString(IDLingua, "str" & 1862) & vbCrLf & GetLocaleString(IDLingua, "str" & 1912) & vbCrLf & GetLocaleString(IDLingua, "str" & 1913)
                    MsgBox(sMsg, 48, GetLocaleString(IDLingua, "str" & 1914))
                    ' Under Option Strict Off, the numeric area is turned into text and only its
                    ' first character is kept. For example, area 12 gives "1".
                    txtUtenti.Item(3).Text = Microsoft.VisualBasic.Left(LclUtente.Area, 1)
                    txtUtenti.Item(3).Focus()
                End If
                Cnodo = NodoCorrente.Parent
                AggiornaUtente()
                ' In this branch Area takes the selected index, not the item data used in the Else
                ' branch, and it is assigned after AggiornaUtente.
                LclUtente.Area = cmbAreaUtente.SelectedIndex
                InitTreeCentrale("")
                trvwCentrale.SelectedNode = FindNode(trvwCentrale.Nodes, Cnodo.Name, True)
            End If
        Else
            LclUtente.Area = Microsoft.VisualBasic.Compatibility.VB6.GetItemData(cmbAreaUtente, cmbAreaUtente.SelectedIndex)
        End If
    End Sub

    ' Modifica dello stato attivazione sul controllo TreeView
    Private Sub cmbAreeUScita_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbAreeUScita.SelectedIndexChanged
        If Not mInitialized Then Exit Sub

        ' Changing an output's area moves its tree node from the old parent to the new one.
        If LclUscita.Area <> Microsoft.VisualBasic.Compatibility.VB6.GetItemData(cmbAreeUScita, cmbAreeUScita.SelectedIndex) Then
            LclUscita.Area = Microsoft.VisualBasic.Compatibility.VB6.GetItemData(cmbAreeUScita, cmbAreeUScita.SelectedIndex)

            ' Here the current node itself is stored, not its parent, and it is restored as
            ' NodoCorrente at the end.
            Cnodo = NodoCorrente
            ' The output node is found by a two-digit key. For example, output 7 gives "U07".
            LclUscita.EliminaNodo(trvwCentrale, FindNode(trvwCentrale.Nodes, "U" & Microsoft.VisualBasic.Compatibility.VB6.Format(LclUscita.Numero, "00"), True))

            ' Area 255 puts the output under the "UY" node. Any other nonzero area puts it under
            ' "OA" plus the area, so area 3 gives "OA03". Area 0 leaves it unassigned and does not
            ' add it back.
            If LclUscita.Area = 255 Then
                LclUscita.Assegnata = True
                LclUscita.AggiungiNodo(trvwCentrale, FindNode(trvwCentrale.Nodes, "UY", True))
            ElseIf LclUscita.Area <> 0 Then
                LclUscita.Assegnata = True
                LclUscita.AggiungiNodo(trvwCentrale, FindNode(trvwCentrale.Nodes, "OA" & Microsoft.VisualBasic.Compatibility.VB6.Format(LclUscita.Area, "00"), True))
            Else
                LclUscita.Assegnata = False
            End If
            ' The output's event tree is rebuilt so it matches the new assignment.
            InitTreeEventiUscita()


            NodoCorrente = Cnodo
            ' The stored node is reselected only if it still belongs to a TreeView.
            If NodoCorrente.TreeView Is Nothing = False Then
                NodoCorrente.TreeView.SelectedNode = NodoCorrente
            End If
        End If
    End Sub

    Private Sub cmbAzioneCMD_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbAzioneCMD.SelectedIndexChanged
        If Not mInitialized Then Exit Sub
        ' The action parameter takes the item data, not the list position.
        LclAzione.ParAzione = Microsoft.VisualBasic.Compatibility.VB6.GetItemData(cmbAzioneCMD, cmbAzioneCMD.SelectedIndex)
    End Sub


    Private Sub cmbcanaleSMS_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbcanaleSMS.SelectedIndexChanged
        If Not mInitialized Then Exit Sub
        ' The SMS activation setting takes the list position directly.
        LclCanale.UMT_Attivazione = cmbcanaleSMS.SelectedIndex

    End Sub

    Private Sub cmbCanaleUscita_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbCanaleUscita.SelectedIndexChanged
        If Not mInitialized Then Exit Sub
        ' The channel's output number comes from the item data of the selected entry.
        LclCanale.NumeroUscita = Microsoft.VisualBasic.Compatibility.VB6.GetItemData(cmbCanaleUscita, cmbCanaleUscita.SelectedIndex)
    End Sub

    Private Sub cmbCmdSuperTasto_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbCmdSuperTasto.SelectedIndexChanged
        ' cmbCmdSuperTasto is a control array. Index 0 sets the key's first output, and any other
        ' index sets its second output.
        Dim Index As Short = Me.cmbCmdSuperTasto.GetIndex(eventSender)
        If Not mInitialized Then Exit Sub

        If Index <> 0 Then
            ' The key to change is the one selected in lstSupertasto.
            LclTastiera.SecondaUscitaTasto(lstSupertasto.SelectedIndex) = Microsoft.VisualBasic.Compatibility.VB6.GetItemData(cmbCmdSuperTasto(Index), cmbCmdSuperTasto(Index).SelectedIndex)
        Else
            LclTastiera.UscitaTasto(lstSupertasto.SelectedIndex) = Microsoft.VisualBasic.Compatibility.VB6.GetItemData(cmbCmdSuperTasto(Index), cmbCmdSuperTasto(Index).SelectedIndex)
        End If
    End Sub

    ''' <summary>
    ''' Marks the next format change as coming from the mouse.
    ''' </summary>
    Private Sub cmbFormato_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmbFormato.MouseClick

        'la modifica avviene con il mouse
        isclicked2 = True

    End Sub

    Private Sub cmbFormato_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbFormato.SelectedIndexChanged

        Dim lngValore As Short

        If Not mInitialized Then Exit Sub


        ' The format occupies bits 1–2 of Opzioni. Mask 249 clears the values 2 and 4, and the
        ' selected index times 2 fills them. For example, index 3 gives 6.
        lngValore = cmbFormato.SelectedIndex * 2
        LclCanale.Opzioni = LclCanale.Opzioni And 249
        LclCanale.Opzioni = LclCanale.Opzioni Or lngValore

        ' Format 0 allows one character in txtCanale(9), and every other format allows three.
        If cmbFormato.SelectedIndex = 0 Then
            txtCanale(9).MaxLength = 1
        Else
            txtCanale(9).MaxLength = 3
        End If

        ' The AD channel event tree is rebuilt before its values are applied, because the set of
        ' events follows the format.
        InitTreeEvCanAD()
        ImpostaEvCanAD()

        ' Only a mouse-initiated change starts the thread. Resetting the flag afterwards keeps
        ' keyboard or programmatic changes from starting one.
        If isclicked2 Then
            methodDelegate = New changeState(AddressOf changeStateMethod)
            tr = New System.Threading.Thread(AddressOf advanceQuestion)
            tr.Start()
        End If
        isclicked2 = False

    End Sub


    ''' <summary>
    ''' Time-unit selections. Indices 0 and 1 apply to the current output, while 2 and 3 apply to
    ''' the output tied to a keypad LED.
    ''' </summary>
    Private Sub cmbHms_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbHms.SelectedIndexChanged
        Dim Index As Short = Me.cmbHms.GetIndex(eventSender)
        Dim lngIndexSelezionato As Short
        Dim uscita As CUscita
        If Not mInitialized Then Exit Sub

        lngIndexSelezionato = cmbHms(Index).SelectedIndex
        Select Case Index
            Case 0 ' Ritardo usc. terminata con ESC
                LclUscita.UMRitardoAttivazione = lngIndexSelezionato
            Case 1 ' Durata impulsi x uscite di allarme
                LclUscita.UMDurata = lngIndexSelezionato
            Case 2 ' Ritardo usc. led determinato con 2 dopo allarme
                If CentraleCorrente Is Nothing = False Then
                    ' Keypad LED outputs follow the regular outputs, four per keypad. For example,
                    ' keypad 2 with LED 1 uses key "U" plus NMAX_USCITE + 9, written with at least
                    ' two digits.
                    uscita = CentraleCorrente.Uscite("U" & Microsoft.VisualBasic.Compatibility.VB6.Format(NMAX_USCITE + LclTastiera.Numero * 4 + NumeroLed, "00"))
                    uscita.UMRitardoAttivazione = lngIndexSelezionato
                End If
            Case 3 ' Durata usc. led determinato con 2 dopo allarme
                If CentraleCorrente Is Nothing = False Then
                    uscita = CentraleCorrente.Uscite("U" & Microsoft.VisualBasic.Compatibility.VB6.Format(NMAX_USCITE + LclTastiera.Numero * 4 + NumeroLed, "00"))
                    uscita.UMDurata = lngIndexSelezionato
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Sets the line this line is AND-linked with. The number is taken from characters 2–3 of the
    ''' combo text, so a text beginning "L05" gives 5.
    ''' </summary>
    Private Sub cmbInAndCon_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbInAndCon.SelectedIndexChanged
        Dim tmpLinea As CLinea = Nothing

        If Not mInitialized Then Exit Sub
        With fmainform
            Select Case .FamigliaCentrale
                Case Pelromex.Utils.PanelFamily.CrossWire
                    Select Case cmbInAndCon.Text
                        Case ""
                            LclLinea.InAndCon = 0
                        Case Else
                            LclLinea.InAndCon = CType(CStr(Microsoft.VisualBasic.Strings.Right(Microsoft.VisualBasic.Strings.Left(cmbInAndCon.Text, 3), 2)), Short)
                    End Select
                ' On MPX the link goes both ways. The old partner's link is cleared before a new
                ' partner is set, and the new partner receives this line's number.
                Case Pelromex.Utils.PanelFamily.MPX
                    Select Case cmbInAndCon.Text
                        Case ""
                            ' Under Option Strict Off, any nonzero InAndCon counts as True.
                            If LclLinea.InAndCon Then
                                If CentraleCorrente Is Nothing = False Then
                                    Try
                                        ' A failed lookup by the "L" plus two-digit key is caught
                                        ' and treated as having no partner.
                                        tmpLinea = CentraleCorrente.Linee("L" & Microsoft.VisualBasic.Compatibility.VB6.Format(LclLinea.InAndCon, "00"))
                                    Catch ex As Exception
                                        tmpLinea = Nothing
                                    End Try
                                End If
                                If tmpLinea Is Nothing = False Then
                                    tmpLinea.InAndCon = 0
                                End If
                            End If
                            LclLinea.InAndCon = 0
                        Case Else
                            If LclLinea.InAndCon <> 0 Then
                                If CentraleCorrente Is Nothing = False Then
                                    Try
                                        tmpLinea = CentraleCorrente.Linee("L" & Microsoft.VisualBasic.Compatibility.VB6.Format(LclLinea.InAndCon, "00"))
                                    Catch ex As Exception
                                        tmpLinea = Nothing
                                    End Try
                                End If
                                If tmpLinea Is Nothing = False Then
                                    tmpLinea.InAndCon = 0
                                End If
                            End If
                            ' The new partner is looked up only after the new number has been
                            ' stored.
                            LclLinea.InAndCon = CType(CStr(Microsoft.VisualBasic.Strings.Right(Microsoft.VisualBasic.Strings.Left(cmbInAndCon.Text, 3), 2)), Short)
                            If CentraleCorrente Is Nothing = False Then
                                Try
                                    tmpLinea = CentraleCorrente.Linee("L" & Microsoft.VisualBasic.Compatibility.VB6.Format(LclLinea.InAndCon, "00"))
                                Catch ex As Exception
                                    tmpLinea = Nothing
                                End Try
                            End If
                            If tmpLinea Is Nothing = False Then
                                tmpLinea.InAndCon = LclLinea.Numero
                            End If
                    End Select
            End Select

        End With
    End Sub


    Private Sub cmbLineaArea_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbLineaArea.SelectedIndexChanged

        If Not mInitialized Then Exit Sub

        ' The item data is the area (0 for the leading "none"). Changing it clears the line's InAndCon link.
        If LclLinea.Area <> Microsoft.VisualBasic.Compatibility.VB6.GetItemData(cmbLineaArea, cmbLineaArea.SelectedIndex) Then
            LclLinea.Area = Microsoft.VisualBasic.Compatibility.VB6.GetItemData(cmbLineaArea, cmbLineaArea.SelectedIndex)
            ' Assegnata is set to True before the node is updated. Only lines up to NMAX_LINEE go
            ' back to unassigned when the area is 0, so higher lines stay assigned.
            LclLinea.Assegnata = True
            LclLinea.InAndCon = 0
            AggiornaNodoLinea(LclLinea)
            If LclLinea.Numero <= NMAX_LINEE Then
                If LclLinea.Area = 0 Then LclLinea.Assegnata = False
            End If
        End If
    End Sub

    Private Sub cmbMsgCanale_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbMsgCanale.SelectedIndexChanged
        If Not mInitialized Then Exit Sub

        ' The voice message setting takes the list position.
        LclCanale.VoiceMSG = cmbMsgCanale.SelectedIndex
    End Sub

    ''' <summary>
    ''' Packs dialler options into LclDialler(3), with a bit layout that depends on the panel
    ''' family.
    ''' </summary>
    Private Sub cmbOptDialler_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbOptDialler.SelectedIndexChanged
        Dim Index As Short = Me.cmbOptDialler.GetIndex(eventSender)
        Dim lngIndexSelezionato As Short

        If Not mInitialized Then Exit Sub

        'Prendo l'indice selezionato
        lngIndexSelezionato = cmbOptDialler(Index).SelectedIndex
        With fmainform
            Select Case .FamigliaCentrale
                Case Pelromex.Utils.PanelFamily.CrossWire
                    Select Case Index
                        ' Numbering options use bits 0–2. Mask 248 clears them, and the index is
                        ' then OR-ed in as it is.
                        Case 0 'Opzioni di Numerazione telefonica
                            LclDialler(3) = LclDialler(3) And 248
                        Case 1 'Meccanismo di Check della risposta alla telefonata
                            ' Answer check uses bits 4–6. Mask 143 clears them, and the index is
                            ' shifted by multiplying by 16, so selection 2 gives 32.
                            lngIndexSelezionato = lngIndexSelezionato * 16
                            LclDialler(3) = LclDialler(3) And 143
                    End Select
                    LclDialler(3) = LclDialler(3) Or lngIndexSelezionato
                Case Pelromex.Utils.PanelFamily.MPX
                    Select Case Index
                        Case 0 ' Abilitazione programmazione da remoto via dialler
                            ' On MPX the whole byte becomes the item data with bit 7 (&H80) always
                            ' set.
                            LclDialler(3) = CByte((Microsoft.VisualBasic.Compatibility.VB6.GetItemData(cmbOptDialler(Index), cmbOptDialler(Index).SelectedIndex) Or &H80S))
                        Case 1
                            'se sono nell'unico caso possibile e quindi in Controllo RTC = OFF
                        Case Else
                            ' Casi impossibili
                    End Select
            End Select
        End With

    End Sub

    Private Sub cmbOptTelegest_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbOptTelegest.SelectedIndexChanged
        Dim Index As Short = Me.cmbOptTelegest.GetIndex(eventSender)

        If Not mInitialized Then Exit Sub
        Select Case Index
            Case 0
                ' Index 0 uses bits 3–4 of OpzioniArea. -25S clears the values 8 and 16, and
                ' (selection And 3) times 8 fills them, so selection 2 gives 16.
                LclDialler.OpzioniArea = (LclDialler.OpzioniArea And -25S) Or ((cmbOptTelegest(Index).SelectedIndex And 3S) * 8S)
                Exit Sub
            Case 1
                ' il resto della funzione
            Case Else
                ' impossibile
                Exit Sub
        End Select
        ' Index 1 uses bits 13–14 (24576 = 8192 + 16384). With two choices both bits are cleared
        ' or set together, and with four choices the two-bit value times 8192 is stored. Any other
        ' item count changes nothing.
        Select Case cmbOptTelegest(Index).Items.Count
            Case 2
                Select Case CByte(cmbOptTelegest(Index).SelectedIndex)
                    Case 0
                        LclDialler.OpzioniArea = LclDialler.OpzioniArea And (Not 24576S)
                    Case 1
                        LclDialler.OpzioniArea = LclDialler.OpzioniArea Or 24576S
                End Select
            Case 4
                LclDialler.OpzioniArea = (LclDialler.OpzioniArea And Not 24576S) Or (((cmbOptTelegest(Index).SelectedIndex And 3S) * 8192S))
        End Select
    End Sub


    Private Sub cmbPartArea_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbPartArea.SelectedIndexChanged
        If Not mInitialized Then Exit Sub

        If LclPartizione.Area <> Microsoft.VisualBasic.Compatibility.VB6.GetItemData(cmbPartArea, cmbPartArea.SelectedIndex) Then
            ' The partition's node is removed and added again as a child of the "PA" node for the
            ' new area. Area 0 also marks the partition as unassigned.
            LclPartizione.Area = Microsoft.VisualBasic.Compatibility.VB6.GetItemData(cmbPartArea, cmbPartArea.SelectedIndex)
            If LclPartizione.Area = 0 Then LclPartizione.Assegnata = False
            ' The parent is stored before the node is removed and is restored as the current node
            ' before the tree rebuild.
            Cnodo = NodoCorrente.Parent
            LclPartizione.EliminaNodo(trvwCentrale, NodoCorrente)
            lclTarget = FindNode(trvwCentrale.Nodes, "PA" & Microsoft.VisualBasic.Compatibility.VB6.Format(LclPartizione.Area, "00"), True)
            LclPartizione.AggiungiNodo(trvwCentrale, lclTarget, CPartizione.Relationship.Child)
            NodoCorrente = Cnodo
            InitTreeCentrale("")
            trvwCentrale.SelectedNode = FindNode(trvwCentrale.Nodes, Cnodo.Name, True)
        End If
    End Sub

    Private Sub cmbPartTipo_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbPartTipo.SelectedIndexChanged

        If Not mInitialized Then Exit Sub
        ' The partition type is the list position.
        LclPartizione.Tipo = cmbPartTipo.SelectedIndex
    End Sub


End Class
