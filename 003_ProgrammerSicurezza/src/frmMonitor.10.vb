' Sets up a monitor page for the connected panel, choosing a layout from the panel family reported
' by fmainform. The shared page buttons are enabled first. Each family branch then hides the
' zone-range buttons and all 64 object frames, titles status frame 4 with the selected area or
' auxiliary module, sets up the per-page command buttons and stacks the status frames vertically.
' Both branches end by calling SubPagina with the remembered sub-page index, after all layout is
' applied. Families other than the two handled get only the button enabling.
Imports System.Threading
Imports Pelromex.CustomComponents
Imports Pelromex.GestioneRadio
Imports Pelromex.Utils
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class frmMonitor
    Inherits System.Windows.Forms.Form

#Region "Pagina corrente ad inizio monitor"

#End Region

    ''' <summary>
    ''' Works only through shared state: reads fmainform.FamigliaCentrale plus the form's selection,
    ''' FirstPagina and sub-page fields, and updates controls in place.
    ''' </summary>
    Private Sub PaginaB()

        ' Buttons 0 and 2 through 7 are enabled for every family; button 1 is left to each branch,
        ' hidden for CE64 and shown but disabled for FX.
        SSCmdPagine.Item(0).Enabled = True
        SSCmdPagine.Item(2).Enabled = True
        SSCmdPagine.Item(3).Enabled = True
        SSCmdPagine.Item(4).Enabled = True
        SSCmdPagine.Item(5).Enabled = True
        SSCmdPagine.Item(6).Enabled = True
        SSCmdPagine.Item(7).Enabled = True

        Select Case fmainform.FamigliaCentrale
            Case PanelFamily.CE64
                SSCmdPagine.Item(1).Visible = False

                ' Indexes 0 to 63 cover all 64 ObjFrame entries, hidden here whatever the previous
                ' page had shown.
                Dim i As Short
                For i = 0 To 1
                    ZoneRangeSSCommand.Item(i).Visible = False
                Next i
                For i = 0 To 63
                    ObjFrame.Item(i).Visible = False
                Next i

                ' Zero means no area is selected, so a generic title is shown; otherwise the title
                ' ends with the two-digit area number and its name.
                If AreaSelezionataAttiva = 0 Then
                    fraStato.Item(4).Text = GetLocaleString(IDLingua, "str" & CStr(1537))
                Else
                    ' Format with "00" pads the number, so area 3 gives "03" and the lookup key
                    ' "A03" into CentraleXMonitor.Aree.
                    fraStato.Item(4).Text = GetLocaleString(IDLingua, "str" & CStr(1538)) & Format(AreaSelezionataAttiva, "00") & " - " & CentraleXMonitor.Aree.Item("A" & Format(AreaSelezionataAttiva, "00")).Nome
                End If
                shpStatoAllarme.Visible = False
                lblshpStatoAllarme.Visible = False

                ' Only the first three per-page buttons are used in this layout; 3 and 4 are
                ' hidden.
                CmdPerPagina.Item(0).Visible = True
                CmdPerPagina.Item(1).Visible = True
                CmdPerPagina.Item(2).Visible = True
                CmdPerPagina.Item(3).Visible = False
                CmdPerPagina.Item(4).Visible = False
                CmdPerPagina(0).Text = GetLocaleString(IDLingua, "str" & CStr(1965))
                CmdPerPagina(1).Text = GetLocaleString(IDLingua, "str" & CStr(1966))
                CmdPerPagina(2).Text = GetLocaleString(IDLingua, "str" & CStr(1967))
                ' Only on the first visit is fmainform.ScaricaTutteAree called with the Aree.dat
                ' path under NEW_DRV_PATH, before the gauge bar is hidden; FirstPagina is cleared
                ' further down, so later visits skip this.
                If FirstPagina Then
                    fmainform.ScaricaTutteAree(NEW_DRV_PATH & "Aree.dat", GetLocaleString(IDLingua, "str" & CStr(8108)))
                    fmainform.VisualizzaGaugeBar(False)
                End If


                ' A Left of -20000 twips places frame 0 far outside the visible area instead of
                ' setting Visible.
                fraStato.Item(0).Left = VB6.TwipsToPixelsX(-20000)
                fraStato.Item(1).Top = VB6.TwipsToPixelsY(30)
                fraStato.Item(2).Left = VB6.TwipsToPixelsX(30)
                fraStato.Item(2).Visible = True
                ' Frame 2 goes 50 twips below frame 1: with frame 1 at 30 twips and 1000 twips
                ' tall, Top becomes 1080 twips, converted back to pixels.
                fraStato.Item(2).Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(fraStato.Item(1).Top) + VB6.PixelsToTwipsY(fraStato.Item(1).Height) + 50)

                fraStato.Item(3).Left = VB6.TwipsToPixelsX(-20000)
                fraStato.Item(3).Visible = False
                fraStato.Item(4).Left = VB6.TwipsToPixelsX(30)
                fraStato.Item(4).Visible = True
                fraStato.Item(5).Visible = False
                fraLegendA.Visible = False
                ' Only this branch clears FirstPagina; the FX branch leaves it unchanged.
                FirstPagina = False
                SubPagina(SubPaginaBAttiva)

            Case PanelFamily.FX
                ' Seven buttons form a row, 1000 twips wide at an 1100-twip step (150, 1250, 2350
                ' up to 6750), leaving 100 twips between them; button 1 is not placed in the row.
                SSCmdPagine.Item(0).Left = VB6.TwipsToPixelsX(150)
                SSCmdPagine.Item(0).Width = VB6.TwipsToPixelsX(1000)
                SSCmdPagine.Item(2).Left = VB6.TwipsToPixelsX(1250)
                SSCmdPagine.Item(2).Width = VB6.TwipsToPixelsX(1000)
                SSCmdPagine.Item(3).Left = VB6.TwipsToPixelsX(2350)
                SSCmdPagine.Item(3).Width = VB6.TwipsToPixelsX(1000)
                SSCmdPagine.Item(4).Left = VB6.TwipsToPixelsX(3450)
                SSCmdPagine.Item(4).Width = VB6.TwipsToPixelsX(1000)
                SSCmdPagine.Item(5).Left = VB6.TwipsToPixelsX(4550)
                SSCmdPagine.Item(5).Width = VB6.TwipsToPixelsX(1000)
                SSCmdPagine.Item(6).Left = VB6.TwipsToPixelsX(5650)
                SSCmdPagine.Item(6).Width = VB6.TwipsToPixelsX(1000)
                SSCmdPagine.Item(7).Left = VB6.TwipsToPixelsX(6750)
                SSCmdPagine.Item(7).Width = VB6.TwipsToPixelsX(1000)

                SSCmdPagine.Item(1).Visible = True
                SSCmdPagine.Item(1).Enabled = False
                ' For these two models button 7 is disabled as well, after being enabled at the
                ' top of the method.
                If fmainform.Modello = PanelModel.SFERA_LEGNO_20 Or _
                    fmainform.Modello = PanelModel.SFERA_20 Then
                    SSCmdPagine.Item(7).Enabled = False

                End If

                Dim i As Short
                For i = 0 To 1
                    ZoneRangeSSCommand.Item(i).Visible = False
                Next i
                For i = 0 To 63
                    ObjFrame.Item(i).Visible = False
                Next i

                'MODULI AUSILIARI**********************************************************

                If ModuloAusiliareSelezionatoAttivo = 0 Then
                    ' Zero means no auxiliary module is selected; otherwise module 5, for example,
                    ' is looked up in ModuliEsterni with key "W05" and its name appended.
                    fraStato.Item(4).Text = GetLocaleString(IDLingua, "str" & CStr(5100))
                Else
                    fraStato.Item(4).Text = GetLocaleString(IDLingua, "str" & CStr(5101)) & Format(ModuloAusiliareSelezionatoAttivo, "00") & " - " & CentraleXMonitor.ModuliEsterni.Item("W" & Format(ModuloAusiliareSelezionatoAttivo, "00")).Nome
                End If

                ' Button 1 is hidden, and buttons 0 and 2 are moved to 1900 and 5400 twips; texts
                ' are still set for all three.
                CmdPerPagina.Item(0).Visible = True
                CmdPerPagina.Item(0).Left = VB6.TwipsToPixelsX(1900)
                CmdPerPagina.Item(1).Visible = False
                CmdPerPagina.Item(2).Left = VB6.TwipsToPixelsX(5400)
                CmdPerPagina.Item(2).Visible = True
                CmdPerPagina.Item(3).Visible = False
                CmdPerPagina.Item(4).Visible = False
                ' Unlike the CE64 branch, the alarm-state shape and its label are shown.
                shpStatoAllarme.Visible = True
                lblshpStatoAllarme.Visible = True

                CmdPerPagina(0).Text = GetLocaleString(IDLingua, "str" & CStr(1965))
                CmdPerPagina(1).Text = GetLocaleString(IDLingua, "str" & CStr(1966))
                CmdPerPagina(2).Text = GetLocaleString(IDLingua, "str" & CStr(1967))

                ' Legend texts come from localized strings; the trailing notes list the state
                ' letters each entry covers.
                lblLegendA.Item(0).Text = GetLocaleString(IDLingua, "str" & CStr(1575)) 'A,I,S,C,T
                lblLegendA.Item(1).Text = GetLocaleString(IDLingua, "str" & CStr(1576)) '"Allarme Memorizzato" A,E
                lblLegendA.Item(2).Text = GetLocaleString(IDLingua, "str" & CStr(1578)) 'F
                lblLegendA.Item(3).Text = GetLocaleString(IDLingua, "str" & CStr(1577)) 'AM,EM
                lblLegendA.Item(4).Text = GetLocaleString(IDLingua, "str" & CStr(1579)) 'M,AS

                'RIPRISTINA COLORI PRECEDENTI
                shpStatoA(0).BorderColor = ColorTranslator.FromOle(&H800000)
                ' Border colours are OLE values converted with ColorTranslator.FromOle, setting
                ' all eight shpStatoA borders to fixed values each time this branch runs.
                shpStatoA(1).BorderColor = ColorTranslator.FromOle(&H808000)
                shpStatoA(2).BorderColor = ColorTranslator.FromOle(&H8000)
                shpStatoA(3).BorderColor = ColorTranslator.FromOle(&H8080)
                shpStatoA(4).BorderColor = ColorTranslator.FromOle(&H80FF)
                shpStatoA(5).BorderColor = ColorTranslator.FromOle(&HFF)
                shpStatoA(6).BorderColor = ColorTranslator.FromOle(&H80)
                shpStatoA(7).BorderColor = ColorTranslator.FromOle(&H800080)

                fraStato.Item(0).Left = VB6.TwipsToPixelsX(-20000)
                fraStato.Item(1).Top = VB6.TwipsToPixelsY(30)
                fraStato.Item(2).Left = VB6.TwipsToPixelsX(30)

                fraStato.Item(2).Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(fraStato.Item(1).Top) + VB6.PixelsToTwipsY(fraStato.Item(1).Height) + 50)
                fraStato.Item(2).Visible = True

                fraStato.Item(3).Left = VB6.TwipsToPixelsX(-20000)
                fraStato.Item(3).Visible = False
                fraStato.Item(4).Left = VB6.TwipsToPixelsX(30)
                fraStato.Item(4).Visible = True
                ' Frame 5 is stacked 50 twips under frame 2, which is itself placed from frame 1,
                ' so these assignments must stay in this order.
                fraStato.Item(5).Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(fraStato.Item(2).Top) + VB6.PixelsToTwipsY(fraStato.Item(2).Height) + 50)
                fraStato.Item(5).Left = VB6.TwipsToPixelsX(30)
                fraStato.Item(5).Visible = True
                ' The legend frame is shown here and hidden in the CE64 branch.
                fraLegendA.Visible = True

                ' Called after all layout, so SubPagina sees the final frame positions.
                SubPagina(SubPaginaBAttiva)

        End Select

    End Sub

End Class
