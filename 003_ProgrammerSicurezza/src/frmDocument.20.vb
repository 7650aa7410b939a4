' Handles ticking and unticking of output event nodes in the two trvwEvUscita tree views, and
' fills the auxiliary-module, LAN and wireless pages of the document form from the module picked
' in the tree. The click handler takes one path for CE64 panels and another for DEFENDER panels.
' It writes the chosen events into LclUscita and keeps each parent and grandparent node's icon in
' step with its children. The fill routines all get their module from CentraleCorrente.GetMPE,
' using a number cut from the end of NodoCorrente.Name, so NodoCorrente must be set before any of
' them is called. NoNodeClick blocks all edits in the click handler, and NodoClick keeps a click
' mirrored into the other tree from bouncing back.
Option Strict Off
Option Explicit On
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class frmDocument
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Counts events ticked in tree view 0 for CE64 panels; ticking stops at
    ''' Costanti.NMAX_EV_SELEZIONATI and unticking never takes it below 0.
    ''' </summary>
    Dim EvSelezionati As Short

    ''' <summary>
    ''' Created in code and attached to grpLan each time RiempiCampiModuloLAN runs; any earlier
    ''' instance is disposed first.
    ''' </summary>
    Private lanNote As System.Windows.Forms.Label
    ''' <summary>
    ''' Created in code inside fraPorts on every LAN fill, under the application port box; any
    ''' earlier instance is disposed first.
    ''' </summary>
    Private portNote As System.Windows.Forms.Label

    ''' <summary>
    ''' Ticked state is kept in ImageIndex: 1 means ticked and -1 means clear. A parent shows 1
    ''' while at least one of its children does. When NoNodeClick is set, no icon or LclUscita data
    ''' changes, but the selected-icon sync at the end still runs.
    ''' </summary>
    Private Sub trvwEvUscita_NodeClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles trvwEvUscita.NodeMouseClick
        'gestisce l'elenco degli eventi associati a un'uscita (relè) quando si modifica ed eventualmente recupera la descrizione dell'evento da associare all'uscita
        'IN : trvwEvUscita(0) : identifica che stiamo lavorando sull'elenco degli eventi associati alle uscite
        'IN : trvwEvUscita(1) : identifica che stiamo lavorando sulle "best suited"


        'ho la possibilità di gestire sia le centrali CSA, sia le CIAS
        'CSA:
        'nell'enum degli eventi dell'uscita esiste "fineregolare"
        '
        'CIAS:
        'alcuni eventi devono avere sia l'informazione della linea di partenza (non nel top level) e l'informazione della linea a cui appartengono(top level)


        Dim LclI As Short
        Dim LclJ As Short
        Dim LclMask As Short
        Dim LclNodo As TreeNode
        Dim I As Integer
        Dim LclIndex As Short

        'prendo il tree view che ha scatenato l'evento
        Dim ThisNode As TreeNode = eventArgs.Node
        'determino anche l'indice dell'oggetto controllo
        LclIndex = Me.trvwEvUscita.GetIndex(eventSender)

        ' Only CE64 and DEFENDER families do anything here; for any other family only the
        ' SelectedImageIndex sync after the Select runs.
        Select Case modCE64.fmainform.FamigliaCentrale
            Case Pelromex.Utils.PanelFamily.CE64
                ' Exit Select jumps to the SelectedImageIndex sync, so icons are only re-synced,
                ' not changed.
                If NoNodeClick Then Exit Select

                ' A missing node skips everything, including the final sync, which would otherwise
                ' dereference it.
                If ThisNode Is Nothing Then
                    GoTo AltraUscita
                End If

                'aggiorna i nodi superiori del treeview
                If Not ThisNode.Parent Is Nothing Then

                    ' Index 0 keeps a list of event codes in LclUscita's 16 slots. The other tree
                    ' keeps line events as bits in LclUscita.EvLinee instead.
                    If LclIndex = 0 Then

                        If ThisNode.ImageIndex = -1 Then
                            'tento di verificare che non ho già selezionato una determinata uscita
                            'conto quante uscite risultano essere selezionate da voi a ogni click
                            'a causa del fatto che la variazione di stato linea collega tutte le uscite avrei un numero
                            'max di uscite pari a "8" anche se alcune risultano selezionate da voi
                            'quindi andrei a modificare questo per fare il match della logica di funzionamente sancita
                            If Me.EvSelezionati < Costanti.NMAX_EV_SELEZIONATI Then

                                ThisNode.ImageIndex = 1
                                ThisNode.Parent.ImageIndex = 1
                                EvSelezionati = EvSelezionati + 1

                                'aggiorniamo le variabili locali di selezione
                                For I = 0 To 15
                                    ' A slot holding 0 counts as free, and the first free one gets
                                    ' the code. The code is the node name from its fourth
                                    ' character on, so "Ev3513" stores 513.
                                    If LclUscita(I) = 0 Then
                                        LclUscita(I) = CShort(Mid$(ThisNode.Name, 4))
                                        Exit For
                                    End If
                                Next

                                ' The node named "Ev3513" exists in both trees and is kept ticked
                                ' in both. NodoClick is raised before the call into the other
                                ' tree, so the nested call sees it True and does not call back.
                                ' The flag is cleared again when the nested call finishes.
                                If NodoClick = False Then
                                    If ThisNode.Name = "Ev" & 3513 Then
                                        LclNodo = FindNode(trvwEvUscita(1).Nodes, ThisNode.Name, True)
                                        NodoClick = True
                                        trvwEvUscita_NodeClick(Me.trvwEvUscita(1), New System.Windows.Forms.TreeNodeMouseClickEventArgs(LclNodo, MouseButtons.None, 0, 0, 0))
                                    End If
                                End If
                            End If

                        Else

                            ThisNode.ImageIndex = -1
                            'trovo il codice del'uscita selezionata
                            'e lo rimuovo dalla lista di quelli associati al relè
                            For LclJ = 0 To 15
                                ' Every slot holding this code is cleared, and each match lowers
                                ' the counter by one. The floor below keeps the count from going
                                ' negative.
                                If LclUscita(LclJ) = CShort(Mid$(ThisNode.Name, 4)) Then
                                    LclUscita(LclJ) = 0
                                    EvSelezionati = EvSelezionati - 1
                                End If

                            Next

                            If EvSelezionati <= 0 Then
                                EvSelezionati = 0
                            End If

                            ThisNode.Parent.ImageIndex = -1

                            ' The parent is cleared first, then ticked again if any sibling still
                            ' shows icon 1. The scan starts at FirstNode, which exists because
                            ' this node is itself a child.
                            LclNodo = ThisNode.Parent.FirstNode
                            Do
                                If LclNodo.ImageIndex = 1 Then
                                    ThisNode.Parent.ImageIndex = 1
                                    Exit Do
                                End If
                                LclNodo = LclNodo.NextNode
                            Loop Until LclNodo Is Nothing

                            If NodoClick = False Then
                                If ThisNode.Name = "Ev" & 3513 Then
                                    LclNodo = FindNode(trvwEvUscita(1).Nodes, ThisNode.Name, True)
                                    NodoClick = True
                                    trvwEvUscita_NodeClick(Me.trvwEvUscita(1), New System.Windows.Forms.TreeNodeMouseClickEventArgs(LclNodo, MouseButtons.None, 0, 0, 0))
                                End If
                            End If
                        End If

                    Else

                        'calcoliamo la maschera dei bit
                        'qui ho anche la possibilità di selezionare multimode perchè la struttura è differente
                        LclI = 0
                        LclMask = 0
                        Dim bOk As Boolean = False
                        ' Nodes whose name does not start with "Ev" only change their icons; no
                        ' bit in EvLinee is touched.
                        If Microsoft.VisualBasic.Left(ThisNode.Name, 2) <> "Ev" Then
                            bOk = True
                        End If

                        If Not bOk Then
                            ' The last two characters of the name give a 1-based line number,
                            ' turned into a byte index and a bit mask. For example, a name ending
                            ' "11" gives LclI 10, so LclJ is 1 and LclMask is 4, which is bit 2 of
                            ' EvLinee(1).
                            LclI = CShort(Microsoft.VisualBasic.Right(ThisNode.Name, 2)) - 1
                            LclJ = LclI \ 8
                            LclMask = 2 ^ (LclI Mod 8)
                        End If

                        If ThisNode.ImageIndex = -1 Then
                            ThisNode.ImageIndex = 1
                            ThisNode.Parent.ImageIndex = 1

                            If Not bOk Then
                                ' The OR sets only this line's bit and leaves the other seven
                                ' lines in that byte as they were.
                                LclUscita.EvLinee(LclJ) = CByte(LclUscita.EvLinee(LclJ) Or LclMask)
                            End If

                            If NodoClick = False Then
                                If ThisNode.Name = "Ev" & 3513 Then
                                    LclNodo = FindNode(trvwEvUscita(0).Nodes, ThisNode.Name, True)
                                    NodoClick = True
                                    trvwEvUscita_NodeClick(Me.trvwEvUscita(0), New System.Windows.Forms.TreeNodeMouseClickEventArgs(LclNodo, MouseButtons.None, 0, 0, 0))
                                End If
                            End If

                        Else
                            ThisNode.ImageIndex = -1
                            If Not bOk Then
                                ' AND with the inverted mask clears only this line's bit. CByte
                                ' brings the Short result back to the byte stored in EvLinee.
                                LclUscita.EvLinee(LclJ) = CByte(LclUscita.EvLinee(LclJ) And (Not LclMask))
                            End If

                            ThisNode.Parent.ImageIndex = -1

                            ' As in the first tree, the parent stays ticked only while another
                            ' child is still ticked.
                            LclNodo = ThisNode.Parent.FirstNode
                            Do
                                If LclNodo.ImageIndex = 1 Then
                                    ThisNode.Parent.ImageIndex = 1
                                    Exit Do
                                End If
                                LclNodo = LclNodo.NextNode
                            Loop Until LclNodo Is Nothing

                            If NodoClick = False Then
                                If ThisNode.Name = "Ev" & 3513 Then
                                    LclNodo = FindNode(trvwEvUscita(0).Nodes, ThisNode.Name, True)
                                    NodoClick = True
                                    trvwEvUscita_NodeClick(Me.trvwEvUscita(0), New System.Windows.Forms.TreeNodeMouseClickEventArgs(LclNodo, MouseButtons.None, 0, 0, 0))
                                End If
                            End If
                        End If

                    End If

                    ' Cleared after every handled click, so the next user click may mirror
                    ' "Ev3513" again.
                    NodoClick = False

                End If

            ' On DEFENDER the tree can be three levels deep, so both parent and grandparent icons
            ' are managed. Events go through LetEventiUscita instead of slots or bits.
            Case Pelromex.Utils.PanelFamily.DEFENDER
                'Nessun altro evento puo' essere selezionato nel top level
                'posso annullare la selezione di ogni evento

                If Not NoNodeClick AndAlso ThisNode.Parent IsNot Nothing Then

                    ' The thirteen EAU_ names listed can be neither ticked nor unticked here;
                    ' clicking them changes nothing.
                    If (ThisNode.ImageIndex = -1) Then
                        'blocco la gestione se l'evento non è compatibile
                        If Not (StrComp(ThisNode.Name, "EAU_CENTRALE") = 0) And _
                           Not (StrComp(ThisNode.Name, "EAU_LINEA") = 0) And _
                           Not (StrComp(ThisNode.Name, "EAU_UTENTI") = 0) And _
                           Not (StrComp(ThisNode.Name, "EAU_PARTIZIONI_INSERITE") = 0) And _
                           Not (StrComp(ThisNode.Name, "EAU_PARTIZIONI_DISINSERITE") = 0) And _
                           Not (StrComp(ThisNode.Name, "EAU_LINEE_APERTE_ON") = 0) And _
                           Not (StrComp(ThisNode.Name, "EAU_LINEE_APERTE_OFF") = 0) And _
                           Not (StrComp(ThisNode.Name, "EAU_LINEE_TEMPO_USCITA") = 0) And _
                           Not (StrComp(ThisNode.Name, "EAU_LINEE_TEMPO_INGRESSO") = 0) And _
                           Not (StrComp(ThisNode.Name, "EAU_LINEE_ALLARME_ON") = 0) And _
                           Not (StrComp(ThisNode.Name, "EAU_LINEE_ALLARME_OFF") = 0) And _
                           Not (StrComp(ThisNode.Name, "EAU_LINEE_RITARDO_ALLARME") = 0) And _
                           Not (StrComp(ThisNode.Name, "EAU_UTENTE_ACCESSO") = 0) Then

                            ' Ticking marks the whole chain above the node, so a ticked event is
                            ' visible from its top-level branch.
                            ThisNode.ImageIndex = 1

                            If ThisNode.Parent IsNot Nothing Then
                                ThisNode.Parent.ImageIndex = 1
                            End If

                            If ThisNode.Parent.Parent IsNot Nothing Then
                                ThisNode.Parent.Parent.ImageIndex = 1
                            End If

                            ' Adds the event, by node name, to the output's event set.
                            LclUscita.LetEventiUscita(ThisNode.Name, True, 0)
                        End If

                    ElseIf Not (StrComp(ThisNode.Name, "EAU_CENTRALE") = 0) And _
                           Not (StrComp(ThisNode.Name, "EAU_LINEA") = 0) And _
                           Not (StrComp(ThisNode.Name, "EAU_UTENTI") = 0) And _
                           Not (StrComp(ThisNode.Name, "EAU_PARTIZIONI_INSERITE") = 0) And _
                           Not (StrComp(ThisNode.Name, "EAU_PARTIZIONI_DISINSERITE") = 0) And _
                           Not (StrComp(ThisNode.Name, "EAU_LINEE_APERTE_ON") = 0) And _
                           Not (StrComp(ThisNode.Name, "EAU_LINEE_APERTE_OFF") = 0) And _
                           Not (StrComp(ThisNode.Name, "EAU_LINEE_TEMPO_USCITA") = 0) And _
                           Not (StrComp(ThisNode.Name, "EAU_LINEE_TEMPO_INGRESSO") = 0) And _
                           Not (StrComp(ThisNode.Name, "EAU_LINEE_ALLARME_ON") = 0) And _
                           Not (StrComp(ThisNode.Name, "EAU_LINEE_ALLARME_OFF") = 0) And _
                           Not (StrComp(ThisNode.Name, "EAU_LINEE_RITARDO_ALLARME") = 0) And _
                           Not (StrComp(ThisNode.Name, "EAU_UTENTE_ACCESSO") = 0) Then

                        ThisNode.ImageIndex = -1
                        ' Removes the event, then checks whether the ancestors must stay ticked
                        ' because of events that are still assigned.
                        LclUscita.LetEventiUscita(ThisNode.Name, False, 0)

                        Dim Parent_Padre As Boolean = False
                        Dim Parent_Nonno As Boolean = False

                        ' The loop bound comes from EvAnomalie(0); each index is read back as an
                        ' event name and found in the same tree that was clicked.
                        For LclJ = 0 To LclUscita.EvAnomalie(0) - 1


                            LclNodo = FindNode(Me.trvwEvUscita(LclIndex).Nodes, LclUscita.GetEventiUscita(LclJ), True)
                            If LclNodo IsNot Nothing Then


                                ' Nodes are matched by Text, not by identity, so branches with the
                                ' same caption count as the same. Parent_Nonno becomes True when a
                                ' remaining event's parent or grandparent has the caption of this
                                ' node's parent.
                                Parent_Nonno = Parent_Nonno Or (LclNodo.Parent.Text = ThisNode.Parent.Text)

                                ' Parent_Padre becomes True when a remaining event's parent or
                                ' grandparent has the caption of this node's grandparent.
                                If (ThisNode.Parent.Parent IsNot Nothing) And (LclNodo.Parent.Parent IsNot Nothing) Then
                                    Parent_Padre = Parent_Padre Or (ThisNode.Parent.Parent.Text = LclNodo.Parent.Parent.Text)
                                End If

                                If LclNodo.Parent.Parent IsNot Nothing Then
                                    Parent_Nonno = Parent_Nonno Or (ThisNode.Parent.Text = LclNodo.Parent.Parent.Text)
                                End If

                                If ThisNode.Parent.Parent IsNot Nothing Then
                                    Parent_Padre = Parent_Padre Or (ThisNode.Parent.Parent.Text = LclNodo.Parent.Text)
                                End If

                            End If

                        Next

                        ' The parent is cleared only if no remaining event was found under a
                        ' branch with its caption.
                        If Not Parent_Nonno And ThisNode.Parent IsNot Nothing Then
                            ThisNode.Parent.ImageIndex = -1
                        End If

                        ' The grandparent is cleared only if no remaining event was found under a
                        ' branch with its caption.
                        If Not Parent_Padre And ThisNode.Parent.Parent IsNot Nothing Then
                            ThisNode.Parent.Parent.ImageIndex = -1
                        End If

                    End If

                    NodoClick = False

                End If

        End Select

        ' SelectedImageIndex is copied from ImageIndex for the node, its parent and its
        ' grandparent, so a selected node keeps its ticked or clear icon.
        ThisNode.SelectedImageIndex = ThisNode.ImageIndex
        If Not ThisNode.Parent Is Nothing Then
            ThisNode.Parent.SelectedImageIndex = ThisNode.Parent.ImageIndex
            If Not ThisNode.Parent.Parent Is Nothing Then
                ThisNode.Parent.Parent.SelectedImageIndex = ThisNode.Parent.Parent.ImageIndex
            End If
        End If
' Target of the early exit used when the clicked node is missing.
AltraUscita:
    End Sub

    ''' <summary>
    ''' The module number is the last two characters of NodoCorrente.Name, so a name ending "05"
    ''' loads module 5. A name whose ending is not numeric makes CByte throw.
    ''' </summary>
    Private Sub RiempiCampiModuloAusiliario()
        'riempi campi
        LclModuloEsterno = CentraleCorrente.GetMPE(CByte(Microsoft.VisualBasic.Right(NodoCorrente.Name, 2)))
        ' When no module exists for that number, every field keeps its previous contents.
        If Not LclModuloEsterno Is Nothing Then
            Me.txtMPE(0).Text = LclModuloEsterno.Nome
            Me.txtMPE(1).Text = LclModuloEsterno.Descrizione
            Me.txtMPE(2).Text = VB6.Format(LclModuloEsterno.Numero, "00")
            ' The exclusion checkbox is index 19 of the shared chkEscluso array.
            Me.chkEscluso(19).CheckState = IIf(LclModuloEsterno.Escluso = True, CheckState.Checked, CheckState.Unchecked)

            ' Serial and version are shown as the module gives them as strings.
            Me.Serial_MPE.Text = LclModuloEsterno.SerialString
            Me.Versione_MPE.Text = LclModuloEsterno.VersioneString

            Dim I As Integer

            ' Types with a matching radio button, except type 6, select a button and set the lock
            ' state. Any other type clears all buttons and makes them editable.
            If LclModuloEsterno.Tipo < Me.optMPE.Count And LclModuloEsterno.Tipo <> 6 Then
                'selezione radio button
                'modifica del 26/5/2005

                Select Case LclModuloEsterno.Tipo
                    ' For Tipo 2 the button depends on Modello: 1, and 2 (a hybrid's receiver,
                    ' inside the panel), pick button 4, the page's wireless button; 4 picks button
                    ' 7, any other model leaves the buttons as they are. Tipo 4 picks button 5,
                    ' Tipo 3 button 3, and any other Tipo the button with its own index.
                    Case 2
                        Dim LclMod As CModuloWL
                        LclMod = CType(LclModuloEsterno, CModuloWL)
                        Select Case LclMod.Modello
                            Case 1, 2
                                Me.optMPE(4).Checked = True
                            Case 4
                                Me.optMPE(7).Checked = True
                        End Select
                    Case 4
                        Me.optMPE(5).Checked = True
                    Case 3
                        Me.optMPE(3).Checked = True
                    Case Else
                        Me.optMPE(LclModuloEsterno.Tipo).Checked = True
                End Select


                ' Button 6 is skipped. All other buttons are locked once the module has been read,
                ' so its type can no longer be changed, and unlocked otherwise.
                For I = 0 To Me.optMPE.Count
                    If I <> 6 Then
                        If LclModuloEsterno.HasBeenRead = True Then
                            Me.optMPE(I).Enabled = False
                        Else
                            Me.optMPE(I).Enabled = True
                        End If
                    End If
                Next I

            Else
                ' Button 6 keeps its state while all the others are cleared and enabled.
                For I = 0 To Me.optMPE.Count
                    If I <> 6 Then
                        Me.optMPE(I).Checked = False
                        Me.optMPE(I).Enabled = True
                    End If
                Next I

            End If

        End If


    End Sub


    ''' <summary>
    ''' Lays out the LAN page in code, then loads the network settings of the selected LAN module.
    ''' Top to bottom it stacks infoLan, then fraNetSett and fraPorts side by side, then lanNote,
    ''' and grpLan's height is worked out from the controls above it.
    ''' </summary>
    Public Sub RiempiCampiModuloLAN()

        Dim LocQtaUscite As Integer
        Dim LocQtaIngressi As Integer
        Dim LclModuloLAN As CModuloLAN
        Dim frm1 As frmDocument

        LclModuloLAN = Nothing

        frm1 = Me

        ' The FTP server name comes from the main form; an empty name hides the upload controls
        ' below.
        frm1.ftp.strServer = My.Forms.frmMain.strServer

        ' The twip values are converted with the vertical factor for left and width as well, so
        ' the spacing follows that one factor.
        frm1.infoLan.Top = VB6.TwipsToPixelsY(100)
        frm1.infoLan.Left = VB6.TwipsToPixelsY(50)
        frm1.infoLan.Width = VB6.TwipsToPixelsY(10100)
        frm1.grpLan.Width = VB6.TwipsToPixelsY(10200)

        If (frm1.ftp.strServer = "") Then
            frm1.lblInfo(5).Visible = False
            frm1.lblInfo(2).Visible = False
            frm1.txtUpFile.Visible = False
            frm1.cmdUp.Visible = False
            frm1.cmdConnect.Visible = False
            ' With no server the info area shrinks to 40 pixels, and the frames below move up
            ' because they are placed from its bottom.
            frm1.infoLan.Height = 40

        Else
            frm1.lblInfo(2).Visible = True
            frm1.lblInfo(5).Visible = True
            frm1.txtUpFile.Visible = True
            frm1.cmdUp.Visible = True
            frm1.cmdConnect.Visible = True
            ' The info area ends 10 pixels under the upload file box.
            frm1.infoLan.Height = frm1.txtUpFile.Top + frm1.txtUpFile.Height + 10

        End If

        ' Both frames start at the bottom of infoLan; fraPorts is offset to the right of
        ' fraNetSett.
        frm1.fraNetSett.Left = VB6.TwipsToPixelsY(50)
        frm1.fraNetSett.Top = frm1.infoLan.Top + frm1.infoLan.Height
        frm1.fraNetSett.Width = VB6.TwipsToPixelsY(5000)

        frm1.fraPorts.Left = VB6.TwipsToPixelsY(5150)
        frm1.fraPorts.Top = frm1.infoLan.Top + frm1.infoLan.Height
        frm1.fraPorts.Width = VB6.TwipsToPixelsY(5000)


        ' The old label is disposed before a new one is made, so calling this routine again does
        ' not stack duplicate notes in the frame.
        If frm1.portNote IsNot Nothing Then frm1.portNote.Dispose()
        frm1.portNote = New Label
        frm1.fraPorts.Controls.Add(frm1.portNote)
        frm1.portNote.AutoSize = True
        frm1.portNote.Text = GetLocaleString(IDLingua, "str" & 9039)
        ' The width limit with AutoSize makes a long note wrap within the frame, up to 500 pixels
        ' high.
        frm1.portNote.MaximumSize = New Size(frm1.fraPorts.Width - 5, 500)
        frm1.portNote.Top = frm1.txtApp.Top + frm1.txtApp.Height + 2
        frm1.portNote.Left = frm1._lblPort_0.Left

        ' The frame is grown to hold the note, so its height depends on the localised text length.
        frm1.fraPorts.Height = frm1.portNote.Top + frm1.portNote.Height + 2

        frm1.fraNetSett.Height = frm1.chkDMCD.Top + frm1.chkDMCD.Height + 2

        ' This height is replaced a few steps below once lanNote has been placed.
        frm1.grpLan.Height = frm1.fraPorts.Top + frm1.fraPorts.Height + VB6.TwipsToPixelsY(100)

        ' The same dispose-and-recreate pattern as the port note, here inside grpLan under
        ' fraNetSett.
        If frm1.lanNote IsNot Nothing Then frm1.lanNote.Dispose()
        frm1.lanNote = New Label
        frm1.grpLan.Controls.Add(frm1.lanNote)
        frm1.lanNote.AutoSize = True
        frm1.lanNote.Text = GetLocaleString(IDLingua, "str" & 9040)
        frm1.lanNote.Top = frm1.fraNetSett.Top + frm1.fraNetSett.Height + 2
        frm1.lanNote.Left = frm1.fraNetSett.Left

        ' Final group height, taken from the bottom of lanNote.
        frm1.grpLan.Height = frm1.lanNote.Top + frm1.lanNote.Height + 2

        ' Any exception in the load, including a missing module or a non-numeric name ending, ends
        ' it quietly and leaves the fields as they were.
        Try
            ' Only the last character of the node name gives the module number here, so a name
            ' ending "3" loads module 3.
            LclModuloLAN = modCE64.CentraleCorrente.GetMPE(CInt(Microsoft.VisualBasic.Right(frm1.NodoCorrente.Name, 1)))

            ' Only type 3 modules fill the network fields; other types leave them untouched.
            If LclModuloLAN.Tipo = 3 Then
                frm1.chkDMCD.Checked = LclModuloLAN.DHCPEnabled

                ' With DHCP on, the static address, mask, gateway and DNS boxes are read-only.
                If frm1.chkDMCD.Checked Then
                    frm1.txtIP.Enabled = False
                    frm1.txtNet.Enabled = False
                    frm1.txtgate.Enabled = False
                    frm1.txtdns.Enabled = False
                Else
                    frm1.txtIP.Enabled = True
                    frm1.txtNet.Enabled = True
                    frm1.txtgate.Enabled = True
                    frm1.txtdns.Enabled = True
                End If

                ' loadIP is called before the four arrays below are read.
                LclModuloLAN.loadIP()

                frm1.txtIP.Text = CStr(LclModuloLAN.IPaddress(0)) & "." & CStr(LclModuloLAN.IPaddress(1)) & "." & CStr(LclModuloLAN.IPaddress(2)) & "." & CStr(LclModuloLAN.IPaddress(3))
                frm1.txtNet.Text = CStr(LclModuloLAN.netMask(0)) & "." & CStr(LclModuloLAN.netMask(1)) & "." & CStr(LclModuloLAN.netMask(2)) & "." & CStr(LclModuloLAN.netMask(3))
                frm1.txtgate.Text = CStr(LclModuloLAN.gateWay(0)) & "." & CStr(LclModuloLAN.gateWay(1)) & "." & CStr(LclModuloLAN.gateWay(2)) & "." & CStr(LclModuloLAN.gateWay(3))
                frm1.txtdns.Text = CStr(LclModuloLAN.dns(0)) & "." & CStr(LclModuloLAN.dns(1)) & "." & CStr(LclModuloLAN.dns(2)) & "." & CStr(LclModuloLAN.dns(3))

                ' The application port is shown as a plain number.
                frm1.txtApp.Text = CStr(LclModuloLAN.appPort)

            End If

        Catch ex As Exception

        End Try

    End Sub

#Region " WL Device Tree Node "
    ''' <summary>
    ''' Parte 1/2 per visualizzare la listview relativa al modulo selezionato dal radio button
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RiempiCampiModuloWireless()

        ' Only Mpe and P are used; the other locals are declared and left unused.
        Dim Mpe As CModuloEsterno
        Dim P As CModuloWL
        Dim I As ListViewItem
        Dim W As CWLDevice

        Dim QInd As String


        ' The module number is the last character of the node name, as on the other wireless
        ' pages.
        Mpe = modCE64.CentraleCorrente.GetMPE(CInt(Microsoft.VisualBasic.Right(Me.NodoCorrente.Name, 1)))
        'mi aspetto il modulo selezionato...
        If IsNothing(Mpe) Then Exit Sub
        ' Only type 2 modules are wireless and can be cast to CModuloWL.
        If Not Mpe.Tipo = 2 Then Exit Sub
        P = CType(Mpe, CModuloWL)

        'prende in carico i dacioni del modulo selezionato
        P.SetSupervisioneItems(Me.IFR_Supervisione)
        ' The module fills the supervision list first; the current value is then chosen by its
        ' text.
        Me.IFR_Supervisione.SelectedValue = P.Supervisione.ToString
        Me.IFR_HA.Text = P.HouseAddressString
    End Sub

    ''' <summary>
    ''' Covers only the columns the grid has when called; columns added afterwards keep their own
    ''' sort mode.
    ''' </summary>
    Public Sub DataGridView_NotSortable(ByRef dgv As DataGridView)
        For Each Colonna As DataGridViewColumn In dgv.Columns
            Colonna.SortMode = DataGridViewColumnSortMode.NotSortable
        Next
    End Sub

    ''' <summary>
    ''' Lists every defined device of the selected wireless module with its name, house address,
    ''' type text and associated line.
    ''' </summary>
    Private Sub RiempiCampiRiepilogoSensoriWireless()
        Dim InxNew As Integer
        Dim WLD As CWLDevice
        Dim Mpe As CModuloEsterno
        Dim Mod_WL As CModuloWL

        'Niente sorting sui listview parlanti vista la loro condizione...
        Mpe = modCE64.CentraleCorrente.GetMPE(CInt(Microsoft.VisualBasic.Right(Me.NodoCorrente.Name, 1)))
        'mi aspetto il modulo selezionato...
        If IsNothing(Mpe) Then Exit Sub
        ' This page also needs the module to be present, which the output and remote-control pages
        ' do not check.
        If Not Mpe.Presente Then Exit Sub

        If Mpe.Tipo = 2 Then

            Mod_WL = CType(Mpe, CModuloWL)

            ' Rows are cleared before refilling, so repeated calls do not duplicate entries.
            Me.ListaSensoriWL.Rows.Clear()
            Me.DataGridView_NotSortable(Me.ListaSensoriWL)
            ' The first character of NodoCorrente.Name is passed to GetDevices as the device
            ' filter; the last character picks the module.
            For Each WLD In Mod_WL.GetDevices(Microsoft.VisualBasic.Left(Me.NodoCorrente.Name, 1))

                ' Devices that are not defined get no row, so row numbers do not follow device
                ' slots.
                If WLD.Definito Then

                    InxNew = ListaSensoriWL.Rows.Add()
                    ListaSensoriWL.Rows(InxNew).Cells(0).Value = WLD.Nome
                    ListaSensoriWL.Rows(InxNew).Cells(1).Value = WLD.HouseAddressString
                    ListaSensoriWL.Rows(InxNew).Cells(2).Value = WLD.Tipo_Str
                    ListaSensoriWL.Rows(InxNew).Cells(3).Value = WLD.LineaAssociataName


                End If

            Next

        End If

    End Sub

    ''' <summary>
    ''' Same fill as the sensor summary, but the fourth column shows the associated output and the
    ''' module's Presente flag is not checked.
    ''' </summary>
    Private Sub RiempiCampiRiepilogoUsciteWireless()
        Dim Mpe As CModuloEsterno
        Dim Mod_WL As CModuloWL
        Dim WLD As CWLDevice
        Dim InxNew As Integer

        Mpe = modCE64.CentraleCorrente.GetMPE(CInt(Microsoft.VisualBasic.Right(Me.NodoCorrente.Name, 1)))
        'mi aspetto il modulo selezionato...
        If IsNothing(Mpe) Then Exit Sub

        If Mpe.Tipo = 2 Then

            Mod_WL = CType(Mpe, CModuloWL)

            ' Cleared first so each fill shows only the current module's devices.
            Me.ListaUsciteWL.Rows.Clear()
            Me.DataGridView_NotSortable(Me.ListaUsciteWL)
            For Each WLD In Mod_WL.GetDevices(Microsoft.VisualBasic.Left(Me.NodoCorrente.Name, 1))

                If WLD.Definito Then

                    InxNew = ListaUsciteWL.Rows.Add()
                    ListaUsciteWL.Rows(InxNew).Cells(0).Value = WLD.Nome
                    ListaUsciteWL.Rows(InxNew).Cells(1).Value = WLD.HouseAddressString
                    ListaUsciteWL.Rows(InxNew).Cells(2).Value = WLD.Tipo_Str
                    ' UscitaAssociataName fills the fourth column in place of the associated line.
                    ListaUsciteWL.Rows(InxNew).Cells(3).Value = WLD.UscitaAssociataName


                End If

            Next

        End If

    End Sub

    ''' <summary>
    ''' Same fill again with three columns only: name, house address and type text.
    ''' </summary>
    Private Sub RiempiCampiRiepilogoTelecomandiWireless()

        Dim Mpe As CModuloEsterno
        Dim Mod_WL As CModuloWL
        Dim WLD As CWLDevice
        Dim InxNew As Integer


        Mpe = modCE64.CentraleCorrente.GetMPE(CInt(Microsoft.VisualBasic.Right(Me.NodoCorrente.Name, 1)))
        'mi aspetto il modulo selezionato...
        If IsNothing(Mpe) Then Exit Sub

        If Mpe.Tipo = 2 Then

            Mod_WL = CType(Mpe, CModuloWL)

            Me.ListaTelecomandiWL.Rows.Clear()
            Me.DataGridView_NotSortable(Me.ListaTelecomandiWL)
            ' The device filter is the first character of the node name, as on the other
            ' summaries.
            For Each WLD In Mod_WL.GetDevices(Microsoft.VisualBasic.Left(Me.NodoCorrente.Name, 1))

                If WLD.Definito Then
                    InxNew = ListaTelecomandiWL.Rows.Add()
                    ListaTelecomandiWL.Rows(InxNew).Cells(0).Value = WLD.Nome
                    ListaTelecomandiWL.Rows(InxNew).Cells(1).Value = WLD.HouseAddressString
                    ListaTelecomandiWL.Rows(InxNew).Cells(2).Value = WLD.Tipo_Str
                End If

            Next

        End If
    End Sub

    Private Sub RiempiCampiRiepilogoTastiereWireless()

        Dim Mpe As CModuloEsterno

        Mpe = modCE64.CentraleCorrente.GetMPE(CInt(Microsoft.VisualBasic.Right(Me.NodoCorrente.Name, 1)))
        'mi aspetto il modulo selezionato...
        If IsNothing(Mpe) Then Exit Sub

        If Mpe.Tipo = 2 Then

        End If

    End Sub

#End Region
End Class
