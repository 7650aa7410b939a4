' Two page-setup routines for the monitor form: PaginaG builds the page tied to the selected input
' module and PaginaH the page tied to the selected output module. Both reset the same shared
' controls: they enable the page tabs, lay them out for the CE64 or CE80 panel family, hide the
' cell controls and title status frame 4 with the selected module. They then restack the status
' frames, fill the legend and finally call SubPagina with the sub-page remembered for that page.
' Because they touch the same controls, a layout change in one routine usually has to be repeated
' in the other.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Win32
Imports Microsoft.VisualBasic.Compatibility
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports Pelromex.Utils
Partial Friend Class frmMonitor
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Sets up the input-module page; of tabs 0 and 2 to 7 it disables only tab 6, and it leaves
	''' tab 1 to the family switch below.
	''' </summary>
	Private Sub PaginaG()
		SSCmdPagine(0).Enabled = True
		SSCmdPagine(2).Enabled = True
		SSCmdPagine(3).Enabled = True
		SSCmdPagine(4).Enabled = True
		SSCmdPagine(5).Enabled = True
		SSCmdPagine(6).Enabled = False
		SSCmdPagine(7).Enabled = True
		
		' Families other than CE64 and CE80 fall through with no Case Else, so tab 1 and the tab
		' positions keep whatever state they already had.
		Select Case modCE64.fmainform.FamigliaCentrale
			Case PanelFamily.CE64
				SSCmdPagine(1).Visible = False
			Case PanelFamily.CE80
				
				' CE80 places the tabs on a fixed grid of 1000 twips width plus a 100-twip gap, so
				' each Left is 1100 more than the one before: 150, 1250, 2350 … 6750. Tab 1 is
				' only made visible here and is not moved.
				SSCmdPagine(0).Left = VB6.TwipsToPixelsX(150)
				SSCmdPagine(0).Width = VB6.TwipsToPixelsX(1000)
				SSCmdPagine(2).Left = VB6.TwipsToPixelsX(1250)
				SSCmdPagine(2).Width = VB6.TwipsToPixelsX(1000)
				SSCmdPagine(3).Left = VB6.TwipsToPixelsX(2350)
				SSCmdPagine(3).Width = VB6.TwipsToPixelsX(1000)
				SSCmdPagine(4).Left = VB6.TwipsToPixelsX(3450)
				SSCmdPagine(4).Width = VB6.TwipsToPixelsX(1000)
				SSCmdPagine(5).Left = VB6.TwipsToPixelsX(4550)
				SSCmdPagine(5).Width = VB6.TwipsToPixelsX(1000)
				SSCmdPagine(6).Left = VB6.TwipsToPixelsX(5650)
				SSCmdPagine(6).Width = VB6.TwipsToPixelsX(1000)
				SSCmdPagine(7).Left = VB6.TwipsToPixelsX(6750)
				SSCmdPagine(7).Width = VB6.TwipsToPixelsX(1000)
				SSCmdPagine(1).Visible = True
				SSCmdPagine(1).Enabled = True
				
				' On the CS80 and CS40W models tab 7 is disabled as well, which overrides the
				' Enabled = True set at the top.
				If modCE64.fmainform.Modello = PanelModel.CS80 Or modCE64.fmainform.Modello = PanelModel.CS40W Then
					SSCmdPagine(7).Enabled = False
				End If
		End Select
		Dim i As Short
		
		'gestione celle
		For i = 0 To 1
			ZoneRangeSSCommand(i).Visible = False
		Next i
		
		' All 64 object frames are hidden before SubPagina runs at the end, so each sub-page
		' starts from an empty cell area.
		For i = 0 To 63
			ObjFrame(i).Visible = False
		Next i
		
		' Zero means no input module is selected and a generic caption is shown. Otherwise the
		' number is padded to two digits to build the collection key, e.g. module 3 becomes "I03",
		' whose Nome is appended to the caption.
		If ModuloLineeSelezionatoAttivo = 0 Then
			fraStato(4).Text = GetLocaleString(IDLingua, "str1547")
		Else
			fraStato(4).Text = GetLocaleString(IDLingua, "str1548") & VB6.Format(ModuloLineeSelezionatoAttivo, "00") & " - " & (CentraleXMonitor.ModuliInput.Item("I" & VB6.Format(ModuloLineeSelezionatoAttivo, "00"))).Nome
		End If
		
		CmdPerPagina(0).Visible = True
		
		' CE80 shows only commands 0 and 2, moved to 1900 and 5400 twips, and shows the
		' alarm-state shape. CE64 keeps command 1 and hides that shape.
		Select Case modCE64.fmainform.FamigliaCentrale
			Case PanelFamily.CE64
				CmdPerPagina(1).Visible = True
				shpStatoAllarme.Visible = False
				lblshpStatoAllarme.Visible = False
			Case PanelFamily.CE80
				CmdPerPagina(0).Left = VB6.TwipsToPixelsX(1900)
				CmdPerPagina(1).Visible = False
				CmdPerPagina(2).Left = VB6.TwipsToPixelsX(5400)
				shpStatoAllarme.Visible = True
				lblshpStatoAllarme.Visible = True
		End Select
		
		CmdPerPagina(2).Visible = True
		CmdPerPagina(3).Visible = False
		CmdPerPagina(4).Visible = False
		
		CmdPerPagina(0).Text = GetLocaleString(IDLingua, "str1965")
		CmdPerPagina(1).Text = GetLocaleString(IDLingua, "str1966")
		CmdPerPagina(2).Text = GetLocaleString(IDLingua, "str1967")
		
		lblLegendA(0).Text = GetLocaleString(IDLingua, "str1575")
		lblLegendA(1).Text = GetLocaleString(IDLingua, "str1576")
		lblLegendA(2).Text = GetLocaleString(IDLingua, "str1578")
		lblLegendA(3).Text = GetLocaleString(IDLingua, "str1577")
		lblLegendA(4).Text = GetLocaleString(IDLingua, "str1579")
		
		' ColorTranslator.FromOle reads the value as 0x00BBGGRR, so &HFF is pure red and &H800000
		' is dark blue, as the trailing notes say.
		shpStatoA(0).BorderColor = ColorTranslator.FromOle(&H800000) 'Blu Scuro
		shpStatoA(1).BorderColor = ColorTranslator.FromOle(&H808000) 'Teal
		shpStatoA(2).BorderColor = ColorTranslator.FromOle(&H8000) 'Verde Scuro
		shpStatoA(3).BorderColor = ColorTranslator.FromOle(&H8080) 'Oliva
		shpStatoA(4).BorderColor = ColorTranslator.FromOle(&H80FF) 'arancione
		shpStatoA(5).BorderColor = ColorTranslator.FromOle(&HFF) 'Rosso
		shpStatoA(6).BorderColor = ColorTranslator.FromOle(&H80) 'Marrone
		shpStatoA(7).BorderColor = ColorTranslator.FromOle(&H800080) 'Viola
		
		'SPOSTO IL GRUPPO ALLARMI INDIETRO NEL TEMPO
		fraStato(0).Left = VB6.TwipsToPixelsX(-20000)
		
		' Frames are stacked top-down with a 50-twip gap: if frame 1 sits at 30 twips and is 2000
		' twips high, frame 2 starts at 30 + 2000 + 50 = 2080.
		fraStato(1).Top = VB6.TwipsToPixelsY(30)
		fraStato(2).Left = VB6.TwipsToPixelsX(30)
		fraStato(2).Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(fraStato(1).Top) + VB6.PixelsToTwipsY(fraStato(1).Height) + 50)
		fraStato(2).Visible = True
		' Frame 3 is pushed to -20000 twips, well off the form, and also hidden.
		fraStato(3).Left = VB6.TwipsToPixelsX(-20000)
		fraStato(3).Visible = False
		fraStato(4).Left = VB6.TwipsToPixelsX(30)
		fraStato(4).Visible = True
		
		' Frame 5 is placed from frame 2's Top, so it must come after frame 2 has been positioned,
		' or it would use a stale position.
		fraStato(5).Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(fraStato(2).Top) + VB6.PixelsToTwipsY(fraStato(2).Height) + 50)
		fraStato(5).Left = VB6.TwipsToPixelsX(30)
		fraStato(5).Visible = True
		'Leggenda
		fraLegendA.Visible = True
		
		' The active sub-page is applied last, so it works on the layout that was just reset.
		SubPagina(SubPaginaGAttiva)
		
	End Sub
	
	''' <summary>
	''' Output-module counterpart of PaginaG: it disables tab 7 instead of tab 6 and has no model
	''' check, so on every CE80 model tab 6 stays enabled.
	''' </summary>
	Private Sub PaginaH()
		SSCmdPagine(0).Enabled = True
		SSCmdPagine(2).Enabled = True
		SSCmdPagine(3).Enabled = True
		SSCmdPagine(4).Enabled = True
		SSCmdPagine(5).Enabled = True
		SSCmdPagine(6).Enabled = True
		SSCmdPagine(7).Enabled = False
		Select Case modCE64.fmainform.FamigliaCentrale
			Case PanelFamily.CE64
				SSCmdPagine(1).Visible = False
			Case PanelFamily.CE80
				SSCmdPagine(0).Left = VB6.TwipsToPixelsX(150)
				SSCmdPagine(0).Width = VB6.TwipsToPixelsX(1000)
				SSCmdPagine(2).Left = VB6.TwipsToPixelsX(1250)
				SSCmdPagine(2).Width = VB6.TwipsToPixelsX(1000)
				SSCmdPagine(3).Left = VB6.TwipsToPixelsX(2350)
				SSCmdPagine(3).Width = VB6.TwipsToPixelsX(1000)
				SSCmdPagine(4).Left = VB6.TwipsToPixelsX(3450)
				SSCmdPagine(4).Width = VB6.TwipsToPixelsX(1000)
				SSCmdPagine(5).Left = VB6.TwipsToPixelsX(4550)
				SSCmdPagine(5).Width = VB6.TwipsToPixelsX(1000)
				SSCmdPagine(6).Left = VB6.TwipsToPixelsX(5650)
				SSCmdPagine(6).Width = VB6.TwipsToPixelsX(1000)
				SSCmdPagine(7).Left = VB6.TwipsToPixelsX(6750)
				SSCmdPagine(7).Width = VB6.TwipsToPixelsX(1000)
				SSCmdPagine(1).Visible = True
				SSCmdPagine(1).Enabled = True
		End Select
		Dim i As Short
		
		'gestione celle
		For i = 0 To 1
			ZoneRangeSSCommand(i).Visible = False
		Next i
		
		For i = 0 To 63
			ObjFrame(i).Visible = False
		Next i
		
		' The same caption logic as for inputs, but with the output counter and the "O" key
		' prefix; for example module 12 gives "O12" in ModuliOutput.
		If ModuloUsciteSelezionatoAttivo = 0 Then
			fraStato(4).Text = GetLocaleString(IDLingua, "str1549")
		Else
			fraStato(4).Text = GetLocaleString(IDLingua, "str1550") & VB6.Format(ModuloUsciteSelezionatoAttivo, "00") & " - " & (CentraleXMonitor.ModuliOutput.Item("O" & VB6.Format(ModuloUsciteSelezionatoAttivo, "00"))).Nome
		End If

		CmdPerPagina(0).Visible = True
		
		Select Case modCE64.fmainform.FamigliaCentrale
			Case PanelFamily.CE64
				CmdPerPagina(1).Visible = True
				shpStatoAllarme.Visible = False
				lblshpStatoAllarme.Visible = False
			Case PanelFamily.CE80
				CmdPerPagina(0).Left = VB6.TwipsToPixelsX(1900)
				CmdPerPagina(1).Visible = False
				CmdPerPagina(2).Left = VB6.TwipsToPixelsX(5400)
				shpStatoAllarme.Visible = True
				lblshpStatoAllarme.Visible = True
		End Select
		
		CmdPerPagina(2).Visible = True
		CmdPerPagina(3).Visible = False
		CmdPerPagina(4).Visible = False
		
		CmdPerPagina(0).Text = GetLocaleString(IDLingua, "str1965")
		CmdPerPagina(1).Text = GetLocaleString(IDLingua, "str1966")
		CmdPerPagina(2).Text = GetLocaleString(IDLingua, "str1967")
		
		lblLegendA(0).Text = GetLocaleString(IDLingua, "str1575")
		lblLegendA(1).Text = GetLocaleString(IDLingua, "str1576")
		lblLegendA(2).Text = GetLocaleString(IDLingua, "str1578")
		lblLegendA(3).Text = GetLocaleString(IDLingua, "str1577")
		lblLegendA(4).Text = GetLocaleString(IDLingua, "str1579")
		
		shpStatoA(0).BorderColor = ColorTranslator.FromOle(&H800000) 'Blu Scuro
		shpStatoA(1).BorderColor = ColorTranslator.FromOle(&H808000) 'Teal
		shpStatoA(2).BorderColor = ColorTranslator.FromOle(&H8000) 'Verde Scuro
		shpStatoA(3).BorderColor = ColorTranslator.FromOle(&H8080) 'Oliva
		shpStatoA(4).BorderColor = ColorTranslator.FromOle(&H80FF) 'arancione
		shpStatoA(5).BorderColor = ColorTranslator.FromOle(&HFF) 'Rosso
		shpStatoA(6).BorderColor = ColorTranslator.FromOle(&H80) 'Marrone
		shpStatoA(7).BorderColor = ColorTranslator.FromOle(&H800080) 'Viola
		
		'SPOSTO IL GRUPPO ALLARMI INDIETRO NEL TEMPO
		fraStato(0).Left = VB6.TwipsToPixelsX(-20000)

		fraStato(1).Top = VB6.TwipsToPixelsY(30)
		fraStato(2).Left = VB6.TwipsToPixelsX(30)
		fraStato(2).Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(fraStato(1).Top) + VB6.PixelsToTwipsY(fraStato(1).Height) + 50)
		fraStato(2).Visible = True
		fraStato(3).Left = VB6.TwipsToPixelsX(-20000)
		fraStato(3).Visible = False
		fraStato(4).Left = VB6.TwipsToPixelsX(30)
		fraStato(4).Visible = True
		
		fraStato(5).Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(fraStato(2).Top) + VB6.PixelsToTwipsY(fraStato(2).Height) + 50)
		fraStato(5).Left = VB6.TwipsToPixelsX(30)
		fraStato(5).Visible = True
		
		'Leggenda
		fraLegendA.Visible = True
		' Uses the output page's own remembered sub-page, kept apart from SubPaginaGAttiva.
		SubPagina(SubPaginaHAttiva)
	End Sub
End Class
