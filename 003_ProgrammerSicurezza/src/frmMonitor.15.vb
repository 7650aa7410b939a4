Imports Pelromex.Utils
Imports Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class frmMonitor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Refreshes the key, fault, overload and area indicators from the panel's monitor replies.
    ''' Each property is written only when it differs from the wanted value, so a refresh with
    ''' nothing changed leaves the controls untouched.
    ''' </summary>
    Public Sub AggiornaStatiGenerali()
        Dim Stato As Byte
        Dim i As Short
        Dim j As Short
        Dim z As Short
        Dim TestoSupportoB As String
        Dim TestoAree As String
        Dim ValoreTestoA As Integer
        Dim ValoreTestoGrezzo As Integer
        Dim Area As CArea

        ' The area LEDs are hidden only when the page changes. The area loop below makes visible
        ' again the ones the current model uses.
        If PaginaAttiva <> OldPaginaAttiva Then
            'Reset dello stato dei Led e dello stato delle aree

            For i = 0 To Costanti.NMAX_AREE_PROTOCOLLO - 1
                shpStatoA(i).Visible = False
            Next i

            OldPaginaAttiva = PaginaAttiva
        End If

        'Visualizza lo stato delle chiavi, dei guasti e degli overload
        'col modello selezionato dall'utente
        'Le chiavi sono visibili per tutte le centrali (anche 114 e 214, che per
        'quanto riguarda le aree storicamente si tratta dello stesso frame)

        ValoreTestoGrezzo = fmainform.MonitorCentraleAllarmeChiavi()

        ' Hides the key indicators beyond the number of areas the selected panel supports.
        If Costanti.NMAX_AREE <> Costanti.NMAX_AREE_PROTOCOLLO Then
            For i = Costanti.NMAX_AREE To Costanti.NMAX_AREE_PROTOCOLLO - 1
                shpAllChiave(i).Visible = False
                lblAllChiavi(i).Visible = False
            Next i
        End If

        ' Each of the 8 keys maps to one bit of the raw value: indicator z tests mask 2^z, so z =
        ' 3 tests 8. A set bit gives red (OLE 255), a clear bit gives the system control colour.
        For z = 0 To 7
            If z = 7 Then
                Stato = 128
            Else
                Stato = 2 ^ z
            End If

            If (ValoreTestoGrezzo And Stato) = Stato Then
                If ColorTranslator.ToOle(shpAllChiave(z).FillColor) <> 255 Then shpAllChiave(z).FillColor = ColorTranslator.FromOle(255)
            Else
                If shpAllChiave(z).FillColor.Equals(System.Drawing.SystemColors.Control) = False Then shpAllChiave(z).FillColor = System.Drawing.SystemColors.Control
            End If
        Next z

        ' This layout step must run before the fault bits are coloured, because on CE60 it hides
        ' faults 2 and 3 and moves faults 4 to 7 up. Positions are kept in twips and converted to
        ' pixels.
        Select Case fmainform.FamigliaCentrale
            Case PanelFamily.Zeta
                For i = 2 To 7
                    If shpGuasti(i).Visible = False Then
                        shpGuasti(i).Visible = True
                        lblGuasti(i).Visible = True
                    End If
                Next i
            Case PanelFamily.CE60
                For i = 2 To 7
                    If i < 4 Then
                        If shpGuasti(i).Visible = True Then
                            shpGuasti(i).Visible = False
                            lblGuasti(i).Visible = False
                        End If
                    ElseIf i = 4 Then
                        If shpGuasti(i).Visible = False Then
                            shpGuasti(i).Visible = True
                            lblGuasti(i).Visible = True
                        End If

                        If PixelsToTwipsY(shpGuasti(i).Top) <> 100 Then shpGuasti(i).Top = TwipsToPixelsY(100)
                        If PixelsToTwipsY(lblGuasti(i).Top) <> 300 Then lblGuasti(i).Top = TwipsToPixelsY(300)
                    ElseIf i = 5 Then
                        If shpGuasti(i).Visible = False Then
                            shpGuasti(i).Visible = True
                            lblGuasti(i).Visible = True
                        End If

                        If PixelsToTwipsY(shpGuasti(i).Top) <> 400 Then shpGuasti(i).Top = TwipsToPixelsY(400)
                        If PixelsToTwipsY(lblGuasti(i).Top) <> 600 Then lblGuasti(i).Top = TwipsToPixelsY(600)
                    ElseIf i = 6 Then
                        If shpGuasti(i).Visible = True Then
                            shpGuasti(i).Visible = True
                            lblGuasti(i).Visible = True
                        End If

                        If PixelsToTwipsY(lblGuasti(i).Top) <> 900 Then lblGuasti(i).Top = TwipsToPixelsY(900)
                        If PixelsToTwipsY(shpGuasti(i).Top) <> 700 Then shpGuasti(i).Top = TwipsToPixelsY(700)
                    ElseIf i = 7 Then
                        If shpGuasti(i).Visible = True Then
                            shpGuasti(i).Visible = True
                            lblGuasti(i).Visible = True
                        End If

                        If PixelsToTwipsY(shpGuasti(i).Top) <> 1000 Then shpGuasti(i).Top = TwipsToPixelsY(1000)
                        If PixelsToTwipsY(lblGuasti(i).Top) <> 1200 Then lblGuasti(i).Top = TwipsToPixelsY(1200)
                    End If
                Next i
        End Select

        ' Only bits 2 to 7 of the fault value are shown. Bits 0 and 1 have no indicator here.
        ValoreTestoGrezzo = fmainform.MonitorCentraleGuasti()

        For z = 2 To 7
            If z = 7 Then
                Stato = 128
            Else
                Stato = 2 ^ z
            End If

            If (ValoreTestoGrezzo And Stato) = Stato Then
                Select Case z
                    ' Faults 2, 4, 5 and 6 light red when set. Faults 3 and 7 light green.
                    Case 2, 4, 5, 6
                        If ColorTranslator.ToOle(shpGuasti(z).FillColor) <> 255 Then shpGuasti(z).FillColor = ColorTranslator.FromOle(255)
                    Case 3, 7
                        If ColorTranslator.ToOle(shpGuasti(z).FillColor) <> 65280 Then shpGuasti(z).FillColor = ColorTranslator.FromOle(65280)
                    Case Else
                        If shpGuasti(z).FillColor.Equals(System.Drawing.SystemColors.Control) = False Then shpGuasti(z).FillColor = System.Drawing.SystemColors.Control 'dovrebbe essere il default Sistema Operativo
                End Select
            Else
                If shpGuasti(z).FillColor.Equals(System.Drawing.SystemColors.Control) = False Then shpGuasti(z).FillColor = System.Drawing.SystemColors.Control 'dovrebbe essere il default Sistema Operativo
            End If
        Next z

        Select Case fmainform.FamigliaCentrale
            Case PanelFamily.Zeta
                For i = 0 To 7
                    If shpOverloads(i).Visible = False Then
                        shpOverloads(i).Visible = True
                        lblOverloads(i).Visible = True
                    End If
                Next i
            ' CE60 shows only overloads 0 to 2, and overload 2 takes its caption from locale
            ' string 1458.
            Case PanelFamily.CE60
                For i = 0 To 7
                    If i < 2 Then
                        If shpOverloads(i).Visible = False Then
                            shpOverloads(i).Visible = True
                            lblOverloads(i).Visible = True
                        End If
                    ElseIf i = 2 Then
                        If shpOverloads(i).Visible = False Then
                            shpOverloads(i).Visible = True
                            lblOverloads(i).Visible = True
                        End If

                        lblOverloads(i).Text = GetLocaleString(IDLingua, "str" & CStr(1458)) 'OVERLOAD ETH 
                    Else
                        If shpOverloads(i).Visible = True Then
                            shpOverloads(i).Visible = False
                            lblOverloads(i).Visible = False
                        End If
                    End If
                Next i
        End Select

        ValoreTestoGrezzo = fmainform.MonitorCentraleSovraccarico()

        For z = 0 To 7
            If z = 7 Then
                Stato = 128
            Else
                Stato = 2 ^ z
            End If

            If (ValoreTestoGrezzo And Stato) = Stato Then
                If ColorTranslator.ToOle(shpOverloads(z).FillColor) <> 255 Then shpOverloads(z).FillColor = ColorTranslator.FromOle(255)
            Else
                If shpOverloads(z).FillColor.Equals(System.Drawing.SystemColors.Control) = False Then shpOverloads(z).FillColor = System.Drawing.SystemColors.Control 'dovrebbe essere il default Sistema Operativo
            End If
        Next z

        'Visualizza lo stato delle aree con il modello selezionato
        'dall'utente nel combo corrispondente
        TestoAree = fmainform.MonitorCentraleStatoAree()
        ' An empty area reply leaves every area frame and LED as it was on the previous refresh.
        If Len(TestoAree) > 0 Then
            For j = 0 To 7
                ' The first character of the session user code must be a digit, because CByte
                ' throws on anything else, including an empty code. A 9 enables every defined free
                ' area. Any other digit enables only the area with that 1-based number, so j must
                ' equal Stato - 1. Stato is reassigned for every j, so the CE60 override below
                ' never carries over to the next area.
                Stato = CByte(Strings.Left(fmainform.CodiceUtenteSessione, 1))

                If Stato = 9 Then
                    ' Area keys run from "A01" to "A08", from j + 1 padded to two digits. An area
                    ' that is missing, undefined, or dependent on another area (Dipendenza <> 0)
                    ' is disabled.
                    Area = CentraleXMonitor.Aree("A" & Support.Format(j + 1, "00"))
                    If Area IsNot Nothing Then
                        If Area.Definita Then
                            If Area.Dipendenza = 0 Then
                                'area libera
                                ObjFrameA(j).Enabled = True
                            Else
                                'area aggregata
                                ObjFrameA(j).Enabled = False
                            End If
                        Else
                            ObjFrameA(j).Enabled = False
                        End If
                    Else
                        ObjFrameA(j).Enabled = False
                    End If
                Else
                    ' On CE60 only area 1 is ever enabled for a user code other than 9.
                    If GetFamigliaCentrale(fmainform.ModelloDaCentrale) = PanelFamily.CE60 Then
                        Stato = 1
                    End If
                    If j = (Stato - 1) Then
                        ObjFrameA(j).Enabled = True
                    Else
                        ObjFrameA(j).Enabled = False
                    End If
                End If
                ' This runs after the enable decision and can force Enabled to False for frames
                ' the model does not show. The LED block below reads Enabled only after this step,
                ' so swapping the two steps would light hidden areas.
                Select Case fmainform.Modello
                    Case PanelModel.Zeta_30, PanelModel.Zeta_60, PanelModel.CE114, PanelModel.CE214
                        If shpStatoA(j).Visible = False Then
                            shpStatoA(j).Width = TwipsToPixelsX(750)
                            shpStatoA(j).Visible = True
                            shpStatoA(j).BorderWidth = 2
                        End If
                    Case PanelModel.CE64_ETH, PanelModel.CE64_RS, PanelModel.CE64T, PanelModel.CE64Z, PanelModel.CE64TW
                        If j <= 1 Then
                            ' CE64 models show only areas 0 and 1, side by side 4010 twips apart:
                            ' area 0 at Left 1000, area 1 at Left 5010. Their frames are the same
                            ' size. All other areas are hidden and disabled.
                            If PixelsToTwipsX(ObjFrameA(j).Left) <> (1000 + j * 4010) Then ObjFrameA(j).Left = TwipsToPixelsX(1000 + j * 4010)
                            If PixelsToTwipsX(ObjFrameA(j).Width) <> 3005 Then ObjFrameA(j).Width = TwipsToPixelsX(3005)
                            If PixelsToTwipsX(shpStatoA(j).Width) <> 2755 Then shpStatoA(j).Width = TwipsToPixelsX(2755)
                            If PixelsToTwipsY(shpStatoA(j).Height) <> 200 Then shpStatoA(j).Height = TwipsToPixelsY(200)
                            If PixelsToTwipsY(shpStatoA(j).Top) <> 100 Then shpStatoA(j).Top = TwipsToPixelsY(100)
                            If shpStatoA(j).Visible = False Then shpStatoA(j).Visible = True
                            If shpStatoA(j).BorderWidth <> 2 Then shpStatoA(j).BorderWidth = 2
                        Else
                            ObjFrameA(j).Visible = False
                            ObjFrameA(j).Enabled = False
                        End If
                    Case Else
                        ' Any other model shows a single area frame, at Left 3005, with captions
                        ' from locale strings 1609 and 1969. The remaining areas are hidden and
                        ' disabled.
                        If j = 0 Then
                            If fraStato(5).Text <> GetLocaleString(IDLingua, "str" & CStr(1609)) Then fraStato(5).Text = GetLocaleString(IDLingua, "str" & CStr(1609)) 'Carica dal file di lingua
                            If PixelsToTwipsX(ObjFrameA(j).Left) <> 3005 Then ObjFrameA(j).Left = TwipsToPixelsX(3005)
                            If PixelsToTwipsX(ObjFrameA(j).Width) <> 3005 Then ObjFrameA(j).Width = TwipsToPixelsX(3005)
                            If ObjFrameA(j).Text <> GetLocaleString(IDLingua, "str" & CStr(1969)) Then ObjFrameA(j).Text = GetLocaleString(IDLingua, "str" & CStr(1969)) 'Abilitata(1969)
                            If PixelsToTwipsX(shpStatoA(j).Width) <> 2755 Then shpStatoA(j).Width = TwipsToPixelsX(2755)
                            If PixelsToTwipsY(shpStatoA(j).Height) <> 200 Then shpStatoA(j).Height = TwipsToPixelsY(200)
                            If PixelsToTwipsY(shpStatoA(j).Top) <> 100 Then shpStatoA(j).Top = TwipsToPixelsY(100)
                            If shpStatoA(j).Visible = False Then shpStatoA(j).Visible = True
                            If shpStatoA(j).BorderWidth <> 2 Then shpStatoA(j).BorderWidth = 2
                        Else
                            ObjFrameA(j).Visible = False
                            ObjFrameA(j).Enabled = False
                        End If
                End Select

                'Beeper - Sottosistemi - Arm/Disarm - Allarmi
                If ObjFrameA(j).Enabled Then
                    'Non resetto lo stato dei LED in quanto l'aggiornamento
                    'dello stato delle aree avviene in risposta, a differenza
                    'delle chiavi, dei guasti e degli overload che sono già
                    'elencati in dettaglio nella tabella degli stati e
                    'devono comunque essere resettati in precedenza per
                    'determinare quelli effettivamente attivi

                    'Beeper
                    TestoSupportoB = Mid$(TestoAree, 2 * j + 1, 2)

                    ' Each area takes two characters of TestoAree: area j uses positions 2j+1 and
                    ' 2j+2, so j = 3 reads characters 7 and 8. The text must hold two characters
                    ' for every enabled area, because Asc throws on an empty string. A first
                    ' character of 1 marks the area as armed.
                    If Asc(Strings.Left(TestoSupportoB, 1)) = 1 Then
                        ' The low 7 bits of the second character choose the beeper colour. Bit 7
                        ' is read separately below as the alarm flag.
                        ValoreTestoA = Asc(Strings.Right(TestoSupportoB, 1)) And 127

                        Select Case ValoreTestoA
                            Case 0, 128
                                If shpStatoA(j).FillColor.Equals(System.Drawing.SystemColors.Control) = False Then shpStatoA(j).FillColor = System.Drawing.SystemColors.Control
                            Case 1 To 32
                                ' OLE colours are stored as BGR. 8454016 = &H80FF80 is light
                                ' green, 65280 is green, 33023 = &H0080FF is orange, 65535 is
                                ' yellow and 32768 is dark green.
                                If ColorTranslator.ToOle(shpStatoA(j).FillColor) <> 8454016 Then shpStatoA(j).FillColor = ColorTranslator.FromOle(8454016)
                            Case 33
                                If ColorTranslator.ToOle(shpStatoA(j).FillColor) <> 65280 Then shpStatoA(j).FillColor = ColorTranslator.FromOle(65280)
                            Case 35
                                If ColorTranslator.ToOle(shpStatoA(j).FillColor) <> 33023 Then shpStatoA(j).FillColor = ColorTranslator.FromOle(33023)
                            Case 36
                                If ColorTranslator.ToOle(shpStatoA(j).FillColor) <> 65535 Then shpStatoA(j).FillColor = ColorTranslator.FromOle(65535)
                            Case 38
                                If ColorTranslator.ToOle(shpStatoA(j).FillColor) <> 32768 Then shpStatoA(j).FillColor = ColorTranslator.FromOle(32768)
                            Case Else
                                If shpStatoA(j).FillColor.Equals(System.Drawing.SystemColors.Control) = False Then shpStatoA(j).FillColor = System.Drawing.SystemColors.Control 'dovrebbe essere il default Sistema Operativo
                        End Select

                        Select Case fmainform.Modello
                            ' These models never show the alarm indicator from the area reply.
                            Case PanelModel.Zeta_30, PanelModel.Zeta_60, PanelModel.CE64_ETH
                                'Se il modello corrisponde ad una delle centrali su citate, non
                                'è contemplata la visualizzazione dell'allarme
                            Case Else
                                ' shpStatoAllarme is a single shape shared by all areas. Every
                                ' enabled area overwrites it, so the last enabled area in the loop
                                ' decides its colour.
                                Stato = Asc(Strings.Right(Mid$(TestoAree, 2 * j + 1, 2), 1)) And &H80
                                If Stato <> 0 Then
                                    If ColorTranslator.ToOle(shpStatoAllarme.FillColor) <> 33023 Then
                                        shpStatoAllarme.FillColor = ColorTranslator.FromOle(33023)
                                    End If
                                Else
                                    If shpStatoAllarme.FillColor.Equals(System.Drawing.SystemColors.Control) = False Then
                                        shpStatoAllarme.FillColor = System.Drawing.SystemColors.Control
                                    End If
                                End If
                        End Select
                    Else
                        'Lasciando lo stato del beeper acceso, anche
                        'in assenza di aree inserite, si determina
                        'la visualizzazione in contemporanea di
                        'parte dello stato della chiave D e dei led relativi ai
                        'primi due sottosistemi della centrale Zeta 30, che
                        'in realtà appartengono al primo percorso ad anello
                        'Applico il reset al default di sistema
                        'anche nel caso di assenza delle aree
                        'inserite e se le condizioni con cui è stato
                        'aggiornato il monitor precedentemente
                        'erano diverse (ad es. passaggio da più a meno aree)
                        If shpStatoA(j).FillColor.Equals(System.Drawing.SystemColors.Control) = False Then shpStatoA(j).FillColor = System.Drawing.SystemColors.Control  'dovrebbe essere il default Sistema Operativo
                        If fmainform.FamigliaCentrale = PanelFamily.CE60 Then
                            ' On CE60 an area that is not armed still drives the alarm indicator,
                            ' through bit 6 (&H40) of its first character.
                            If (Asc(Strings.Left(Mid$(TestoAree, 2 * j + 1, 2), 1)) And &H40) <> 0 Then
                                If ColorTranslator.ToOle(shpStatoAllarme.FillColor) <> 33023 Then
                                    shpStatoAllarme.FillColor = ColorTranslator.FromOle(33023)
                                End If
                            Else
                                If shpStatoAllarme.FillColor.Equals(System.Drawing.SystemColors.Control) = False Then
                                    shpStatoAllarme.FillColor = System.Drawing.SystemColors.Control
                                End If
                            End If
                        End If
                    End If
                Else
                    'Lasciando lo stato del beeper acceso, anche
                    'in assenza di aree abilitate, si determina
                    'la visualizzazione in contemporanea di
                    'parte dello stato della chiave D e dei led relativi ai
                    'primi due sottosistemi della centrale Zeta 30, che
                    'in realtà appartengono al primo percorso ad anello
                    'Applico il reset al default di sistema
                    'anche nel caso di assenza delle aree
                    'abilitate
                    'e se le codizioni con cui è stato
                    'aggiornato il monitor precedentemente
                    'erano diverse (ad es. passaggio da più a meno aree)
                    If shpStatoA(j).FillColor.Equals(System.Drawing.SystemColors.Control) = False Then shpStatoA(j).FillColor = System.Drawing.SystemColors.Control
                End If
            Next j
        End If
    End Sub

End Class
