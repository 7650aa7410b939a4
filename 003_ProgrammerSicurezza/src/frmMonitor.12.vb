' Part of the monitor form. It holds one routine that highlights the selected object among the
' visible frames, and two routines that rebuild the form for the pages whose page buttons are
' index 2 and index 3. The two page routines follow the same sequence. Each enables every page
' button but its own, lays out the buttons by panel family, hides all 64 object frames and both
' range buttons, sets the captions and legend, and stacks the status frames. Only then does it
' call SubPagina with that page's stored sub-page index. SelezionaOggetto reads the shared
' PaginaAttiva and SubPagina*Attiva fields to turn a frame index into an absolute object number,
' so those fields must already describe the page on screen when it runs.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Imports Pelromex.Utils
Partial Friend Class frmMonitor
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Recolors the current page's frames so that only the one whose absolute object number equals
    ''' OggettoAttivo stands out. The counter range and sub-page field come from PaginaAttiva (and,
    ''' on page 1, the panel family), and the range size is also the number of objects per sub-page.
    ''' </summary>
    Private Sub SelezionaOggetto(ByRef OggettoAttivo As Short)
        Dim Oggetto As Short
        ' Declared as Object, so the loop and the arithmetic below are late-bound; this compiles
        ' only because Option Strict is Off.
        Dim Cont As Object
        Dim MinContatore As Short
        Dim MaxContatore As Short
        Dim SubPaginaAttiva As Short

        ' If PaginaAttiva is outside 1 to 7, or page 1 meets a family other than the two listed,
        ' all three locals stay 0. The loop then runs once with Cont = 0 and recolors only
        ' ObjFrame(0), against object 0.
        Select Case PaginaAttiva
            Case 1
                Select Case fmainform.FamigliaCentrale
                    Case PanelFamily.CE64BASE
                        MinContatore = 1
                        MaxContatore = Costanti.NMAX_AREE
                        SubPaginaAttiva = SubPaginaBAttiva
                    ' CE64PLUS counts from 0 while CE64BASE counts from 1; the loop subtracts
                    ' MinContatore so both start at ObjFrame(0).
                    Case PanelFamily.CE64PLUS
                        MinContatore = 0
                        MaxContatore = Costanti.NMAX_MPE - 1
                        SubPaginaAttiva = SubPaginaHAttiva
                End Select
            Case 2
                MinContatore = 1
                MaxContatore = 64
                SubPaginaAttiva = SubPaginaCAttiva
            Case 3
                MinContatore = 1
                MaxContatore = 64
                SubPaginaAttiva = SubPaginaDAttiva
            Case 4
                MinContatore = 0
                MaxContatore = Costanti.NMAX_TASTIERE - 1
                SubPaginaAttiva = SubPaginaEAttiva
            Case 5
                MinContatore = 0
                MaxContatore = Costanti.NMAX_INSERITORI - 1
                SubPaginaAttiva = SubPaginaFAttiva
            Case 6
                MinContatore = 0
                MaxContatore = Costanti.NMAX_MODULI_INPUT - 1
                SubPaginaAttiva = SubPaginaGAttiva
            Case 7
                MinContatore = 0
                MaxContatore = Costanti.NMAX_MODULI_OUTPUT - 1
                ' Page 7 reads the same SubPaginaHAttiva field as page 1 on a CE64PLUS panel, so
                ' both pages see the same sub-page value.
                SubPaginaAttiva = SubPaginaHAttiva
        End Select

        For Cont = MinContatore To MaxContatore
            ' Absolute object = sub-page × objects per sub-page + counter. Example on page 2: the
            ' range 1 to 64 gives 64 per sub-page, so with SubPaginaCAttiva = 1 and Cont = 5,
            ' Oggetto = 1 × 64 + 5 = 69, shown in ObjFrame(4).
            Oggetto = SubPaginaAttiva * (MaxContatore - MinContatore + 1) + Cont
            If Oggetto = OggettoAttivo Then
                ' FromOle reads the value as BGR, so &HE0E0E0 is a light grey for the selected
                ' frame. &H8000000F below is the system button-face colour, so unselected frames
                ' follow the Windows theme.
                Me.ObjFrame(Cont - MinContatore).BackColor = System.Drawing.ColorTranslator.FromOle(&HE0E0E0)
            Else
                Me.ObjFrame(Cont - MinContatore).BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)
            End If
        Next Cont
    End Sub
	
	''' <summary>
	''' Rebuilds the form for the page whose button is index 2, titles it from
	''' LineaSelezionataAttiva and the Linee collection, and ends by drawing that page's stored
	''' sub-page.
	''' </summary>
	Private Sub PaginaC()
		Dim ButtonIndex As Short
		
        ' Every page button except index 2 is enabled; button 1 is handled per family below.
        Me.SSCmdPagine(0).Enabled = True
        Me.SSCmdPagine(2).Enabled = False
        Me.SSCmdPagine(3).Enabled = True
        Me.SSCmdPagine(4).Enabled = True
        Me.SSCmdPagine(5).Enabled = True
        Me.SSCmdPagine(6).Enabled = True
        Me.SSCmdPagine(7).Enabled = True
        Select Case fmainform.FamigliaCentrale
            Case PanelFamily.CE64BASE
                Me.SSCmdPagine(1).Visible = False
            Case PanelFamily.CE64PLUS
                ' On CE64PLUS the seven buttons other than 1 are placed 1100 twips apart (1000
                ' wide plus a 100 gap) from 150, e.g. button 7 at 150 + 6 × 1100 = 6750. Button 1
                ' keeps its designed position, and on CE64BASE no position is touched.
                Me.SSCmdPagine(0).Left = VB6.TwipsToPixelsX(150)
                Me.SSCmdPagine(0).Width = VB6.TwipsToPixelsX(1000)
                Me.SSCmdPagine(2).Left = VB6.TwipsToPixelsX(1250)
                Me.SSCmdPagine(2).Width = VB6.TwipsToPixelsX(1000)
                Me.SSCmdPagine(3).Left = VB6.TwipsToPixelsX(2350)
                Me.SSCmdPagine(3).Width = VB6.TwipsToPixelsX(1000)
                Me.SSCmdPagine(4).Left = VB6.TwipsToPixelsX(3450)
                Me.SSCmdPagine(4).Width = VB6.TwipsToPixelsX(1000)
                Me.SSCmdPagine(5).Left = VB6.TwipsToPixelsX(4550)
                Me.SSCmdPagine(5).Width = VB6.TwipsToPixelsX(1000)
                Me.SSCmdPagine(6).Left = VB6.TwipsToPixelsX(5650)
                Me.SSCmdPagine(6).Width = VB6.TwipsToPixelsX(1000)
                Me.SSCmdPagine(7).Left = VB6.TwipsToPixelsX(6750)
                Me.SSCmdPagine(7).Width = VB6.TwipsToPixelsX(1000)
                Me.SSCmdPagine(1).Visible = True
                Me.SSCmdPagine(1).Enabled = True
                ' Or evaluates both comparisons; either model disables button 7 after the line
                ' above enabled it.
                If fmainform.Modello = PanelModel.ES_12 Or fmainform.Modello = PanelModel.ES_32000 Then
                    Me.SSCmdPagine(7).Enabled = False
                End If
        End Select

        ' Both range buttons and all 64 object frames are hidden here; nothing in this routine
        ' shows them again before SubPagina is called.
        For ButtonIndex = 0 To 1
            Me.ZoneRangeSSCommand(ButtonIndex).Visible = False
        Next ButtonIndex

        For ButtonIndex = 0 To 63
            Me.ObjFrame(ButtonIndex).Visible = False
        Next ButtonIndex

        ' 0 picks a generic caption. Otherwise the number is zero-padded to two digits and used
        ' both in the text and as the collection key, e.g. 7 gives "07" and key "L07".
        If LineaSelezionataAttiva = 0 Then
            Me.fraStato(4).Text = modMain.GetLocaleString(IDLingua, "str1539")
        Else
            Me.fraStato(4).Text = modMain.GetLocaleString(IDLingua, "str1540") & VB6.Format(LineaSelezionataAttiva, "00") & " - " & CentraleXMonitor.Linee.Item("L" & VB6.Format(LineaSelezionataAttiva, "00")).Nome
        End If

        Me.CmdPerPagina(0).Visible = True

        ' CE64PLUS drops CmdPerPagina(1), moves buttons 0 and 2, and shows the alarm-state shape
        ' and its label; CE64BASE keeps button 1 and hides the shape.
        Select Case fmainform.FamigliaCentrale
            Case PanelFamily.CE64BASE
                Me.CmdPerPagina(1).Visible = True
                Me.shpStatoAllarme.Visible = False
                Me.lblshpStatoAllarme.Visible = False
            Case PanelFamily.CE64PLUS
                Me.CmdPerPagina(0).Left = VB6.TwipsToPixelsX(1900)
                Me.CmdPerPagina(1).Visible = False
                Me.CmdPerPagina(2).Left = VB6.TwipsToPixelsX(5400)
                Me.shpStatoAllarme.Visible = True
                Me.lblshpStatoAllarme.Visible = True
        End Select

        Me.CmdPerPagina(2).Visible = True
        Me.CmdPerPagina(3).Visible = False
        Me.CmdPerPagina(4).Visible = False

        ' Button 1 still gets its caption on CE64PLUS, where it was just hidden.
        Me.CmdPerPagina(0).Text = modMain.GetLocaleString(IDLingua, "str1965")
        Me.CmdPerPagina(1).Text = modMain.GetLocaleString(IDLingua, "str1966")
        Me.CmdPerPagina(2).Text = modMain.GetLocaleString(IDLingua, "str1967")
        ' Labels 2 and 3 take their string ids out of numeric order; each label is paired with its
        ' string by index, not by id.
        Me.lblLegendA(0).Text = modMain.GetLocaleString(IDLingua, "str1575")
        Me.lblLegendA(1).Text = modMain.GetLocaleString(IDLingua, "str1576")
        Me.lblLegendA(2).Text = modMain.GetLocaleString(IDLingua, "str1578")
        Me.lblLegendA(3).Text = modMain.GetLocaleString(IDLingua, "str1577")
        Me.lblLegendA(4).Text = modMain.GetLocaleString(IDLingua, "str1579")
        ' Eight fixed border colours for the state legend shapes. FromOle treats each as BGR, so
        ' &HFF is pure red and &H800000 a dark blue.
        Me.shpStatoA(0).BorderColor = System.Drawing.ColorTranslator.FromOle(&H800000)
        Me.shpStatoA(1).BorderColor = System.Drawing.ColorTranslator.FromOle(&H808000)
        Me.shpStatoA(2).BorderColor = System.Drawing.ColorTranslator.FromOle(&H8000)
        Me.shpStatoA(3).BorderColor = System.Drawing.ColorTranslator.FromOle(&H8080)
        Me.shpStatoA(4).BorderColor = System.Drawing.ColorTranslator.FromOle(&H80FF)
        Me.shpStatoA(5).BorderColor = System.Drawing.ColorTranslator.FromOle(&HFF)
        Me.shpStatoA(6).BorderColor = System.Drawing.ColorTranslator.FromOle(&H80)
        Me.shpStatoA(7).BorderColor = System.Drawing.ColorTranslator.FromOle(&H800080)
        ' Frames 0 and 3 are moved 20000 twips left of the form; frame 3 is also hidden, while
        ' frame 0 is only moved.
        Me.fraStato(0).Left = VB6.TwipsToPixelsX(-20000)
        Me.fraStato(1).Top = VB6.TwipsToPixelsY(30)
        Me.fraStato(2).Left = VB6.TwipsToPixelsX(30)
        ' Places frame 2 50 twips below frame 1's bottom by converting pixels to twips, summing,
        ' and converting back. Frame 1 must be placed first, and frame 2 before frame 5, which is
        ' stacked below it the same way.
        Me.fraStato(2).Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY((Me.fraStato(1).Top)) + VB6.PixelsToTwipsY((Me.fraStato(1).Height)) + 50)
        Me.fraStato(2).Visible = True
        Me.fraStato(3).Left = VB6.TwipsToPixelsX(-20000)
        Me.fraStato(3).Visible = False
        ' Only frame 4's left edge is set; its top keeps its current value.
        Me.fraStato(4).Left = VB6.TwipsToPixelsX(30)
        Me.fraStato(4).Visible = True
        Me.fraStato(5).Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY((Me.fraStato(2).Top)) + VB6.PixelsToTwipsY((Me.fraStato(2).Height)) + 50)
        Me.fraStato(5).Left = VB6.TwipsToPixelsX(30)
        Me.fraStato(5).Visible = True
        Me.fraLegendA.Visible = True
        ' Called last, after all layout and hiding above. SelezionaOggetto reads the same
        ' SubPaginaCAttiva field when PaginaAttiva is 2.
        SubPagina(SubPaginaCAttiva)
    End Sub
	
	''' <summary>
	''' Same sequence as PaginaC, but for the page whose button is index 3. That button is disabled
	''' instead of index 2, and the caption comes from UscitaSelezionataAttiva and the Uscite
	''' collection. A layout change made in one routine has to be repeated in the other.
	''' </summary>
	Private Sub PaginaD()
		Dim ButtonIndex As Short
		
        Me.SSCmdPagine(0).Enabled = True
        Me.SSCmdPagine(2).Enabled = True
        Me.SSCmdPagine(3).Enabled = False
        Me.SSCmdPagine(4).Enabled = True
        Me.SSCmdPagine(5).Enabled = True
        Me.SSCmdPagine(6).Enabled = True
        Me.SSCmdPagine(7).Enabled = True
        Select Case fmainform.FamigliaCentrale
            Case PanelFamily.CE64BASE
                Me.SSCmdPagine(1).Visible = False
            Case PanelFamily.CE64PLUS
                Me.SSCmdPagine(0).Left = VB6.TwipsToPixelsX(150)
                Me.SSCmdPagine(0).Width = VB6.TwipsToPixelsX(1000)
                Me.SSCmdPagine(2).Left = VB6.TwipsToPixelsX(1250)
                Me.SSCmdPagine(2).Width = VB6.TwipsToPixelsX(1000)
                Me.SSCmdPagine(3).Left = VB6.TwipsToPixelsX(2350)
                Me.SSCmdPagine(3).Width = VB6.TwipsToPixelsX(1000)
                Me.SSCmdPagine(4).Left = VB6.TwipsToPixelsX(3450)
                Me.SSCmdPagine(4).Width = VB6.TwipsToPixelsX(1000)
                Me.SSCmdPagine(5).Left = VB6.TwipsToPixelsX(4550)
                Me.SSCmdPagine(5).Width = VB6.TwipsToPixelsX(1000)
                Me.SSCmdPagine(6).Left = VB6.TwipsToPixelsX(5650)
                Me.SSCmdPagine(6).Width = VB6.TwipsToPixelsX(1000)
                Me.SSCmdPagine(7).Left = VB6.TwipsToPixelsX(6750)
                Me.SSCmdPagine(7).Width = VB6.TwipsToPixelsX(1000)
                Me.SSCmdPagine(1).Visible = True
                Me.SSCmdPagine(1).Enabled = True
                If fmainform.Modello = PanelModel.ES_12 Or fmainform.Modello = PanelModel.ES_32000 Then
                    Me.SSCmdPagine(7).Enabled = False
                End If
        End Select

        For ButtonIndex = 0 To 1
            Me.ZoneRangeSSCommand(ButtonIndex).Visible = False
        Next ButtonIndex

        For ButtonIndex = 0 To 63
            Me.ObjFrame(ButtonIndex).Visible = False
        Next ButtonIndex

        ' As in PaginaC, 0 selects the generic caption; otherwise e.g. 12 builds the key "U12".
        If UscitaSelezionataAttiva = 0 Then
            Me.fraStato(4).Text = modMain.GetLocaleString(IDLingua, "str1541")
        Else
            Me.fraStato(4).Text = modMain.GetLocaleString(IDLingua, "str1542") & VB6.Format(UscitaSelezionataAttiva, "00") & " - " & CentraleXMonitor.Uscite.Item("U" & VB6.Format(UscitaSelezionataAttiva, "00")).Nome
        End If

        Me.CmdPerPagina(0).Visible = True

        Select Case fmainform.FamigliaCentrale
            Case PanelFamily.CE64BASE
                Me.CmdPerPagina(1).Visible = True
                Me.shpStatoAllarme.Visible = False
                Me.lblshpStatoAllarme.Visible = False
            Case PanelFamily.CE64PLUS
                Me.CmdPerPagina(0).Left = VB6.TwipsToPixelsX(1900)
                Me.CmdPerPagina(1).Visible = False
                Me.CmdPerPagina(2).Left = VB6.TwipsToPixelsX(5400)
                Me.shpStatoAllarme.Visible = True
                Me.lblshpStatoAllarme.Visible = True
        End Select

        Me.CmdPerPagina(2).Visible = True
        Me.CmdPerPagina(3).Visible = False
        Me.CmdPerPagina(4).Visible = False

        Me.CmdPerPagina(0).Text = modMain.GetLocaleString(IDLingua, "str1965")
        Me.CmdPerPagina(1).Text = modMain.GetLocaleString(IDLingua, "str1966")
        Me.CmdPerPagina(2).Text = modMain.GetLocaleString(IDLingua, "str1967")
        Me.lblLegendA(0).Text = modMain.GetLocaleString(IDLingua, "str1575")
        Me.lblLegendA(1).Text = modMain.GetLocaleString(IDLingua, "str1576")
        Me.lblLegendA(2).Text = modMain.GetLocaleString(IDLingua, "str1578")
        Me.lblLegendA(3).Text = modMain.GetLocaleString(IDLingua, "str1577")
        Me.lblLegendA(4).Text = modMain.GetLocaleString(IDLingua, "str1579")

        Me.shpStatoA(0).BorderColor = System.Drawing.ColorTranslator.FromOle(&H800000)
        Me.shpStatoA(1).BorderColor = System.Drawing.ColorTranslator.FromOle(&H808000)
        Me.shpStatoA(2).BorderColor = System.Drawing.ColorTranslator.FromOle(&H8000)
        Me.shpStatoA(3).BorderColor = System.Drawing.ColorTranslator.FromOle(&H8080)
        Me.shpStatoA(4).BorderColor = System.Drawing.ColorTranslator.FromOle(&H80FF)
        Me.shpStatoA(5).BorderColor = System.Drawing.ColorTranslator.FromOle(&HFF)
        Me.shpStatoA(6).BorderColor = System.Drawing.ColorTranslator.FromOle(&H80)
        Me.shpStatoA(7).BorderColor = System.Drawing.ColorTranslator.FromOle(&H800080)

        Me.fraStato(0).Left = VB6.TwipsToPixelsX(-20000)
        Me.fraStato(1).Top = VB6.TwipsToPixelsY(30)
        Me.fraStato(2).Left = VB6.TwipsToPixelsX(30)
        Me.fraStato(2).Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY((Me.fraStato(1).Top)) + VB6.PixelsToTwipsY((Me.fraStato(1).Height)) + 50)
        Me.fraStato(2).Visible = True
        Me.fraStato(3).Left = VB6.TwipsToPixelsX(-20000)
        Me.fraStato(3).Visible = False
        Me.fraStato(4).Left = VB6.TwipsToPixelsX(30)
        Me.fraStato(4).Visible = True
        Me.fraStato(5).Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY((Me.fraStato(2).Top)) + VB6.PixelsToTwipsY((Me.fraStato(2).Height)) + 50)
        Me.fraStato(5).Left = VB6.TwipsToPixelsX(30)
        Me.fraStato(5).Visible = True
        Me.fraLegendA.Visible = True
        ' Hands off with SubPaginaDAttiva, the same field SelezionaOggetto reads when PaginaAttiva
        ' is 3.
        SubPagina(SubPaginaDAttiva)
    End Sub
	
End Class
