' Builds the colour legend at the bottom of the monitor form for whichever page is active, and
' resizes the form so that the legend fits. Up to eight pairs of controls are used: a coloured
' shape from shpLegend and a caption from lblLegend at the same index. The method first hides
' every pair, then shows and places only the pairs the current page needs. It sets each fill
' colour from an OLE colour value and each caption from GetLocaleString using the current
' IDLingua. Finally it stacks the legend frame under fraStato(4) and sets the form height from the
' frame's bottom edge.
Imports Microsoft.VisualBasic.Compatibility

Partial Friend Class frmMonitor
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Reads two values to pick a layout: PaginaAttiva, and for page 1 also
	''' fmainform.FamigliaCentrale. It can be called again on every page change, because it starts
	''' by hiding everything. A page value outside 1 to 7, or page 1 with a family other than CE or
	''' ELITE26, leaves all eight pairs hidden and does not move the frame or resize the form.
	''' </summary>
	Private Sub VisualizzaLegenda()
		Dim i As Short
		
		' Requires shpLegend and lblLegend to both have indices 0 to 7. Hiding all pairs first
		' means entries left over from the previous page do not stay on screen when the new page
		' uses fewer of them.
		For i = 0 To 7
			shpLegend(i).Visible = False
			lblLegend(i).Visible = False
		Next 
		
		Select Case PaginaAttiva
			Case 1
				' On page 1 the legend's content depends on the panel family, not only on the page
				' number.
				Select Case fmainform.FamigliaCentrale
					Case Pelromex.Utils.PanelFamily.CE
						' Every position is written in twips and turned into pixels by
						' VB6.TwipsToPixelsX/Y, which uses the screen's resolution. At 96 DPI, 15
						' twips make one pixel, so 30 twips is 2 pixels.
						fraLegend.Left = VB6.TwipsToPixelsX(30)
						fraLegend.Visible = True
						
						' In the CE layout each caption sits below its shape at the same Left, 700
						' twips lower (100 to 800). The other layouts put the caption beside the
						' shape instead.
						shpLegend(0).Left = VB6.TwipsToPixelsX(100)
						lblLegend(0).Left = VB6.TwipsToPixelsX(100)
						shpLegend(0).Top = VB6.TwipsToPixelsY(100)
						lblLegend(0).Top = VB6.TwipsToPixelsY(800)
						shpLegend(0).FillColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
						' The resource key is made by joining "str" with the number, so this call
						' asks for "str1575" in the language chosen by IDLingua.
						lblLegend(0).Text = GetLocaleString(IDLingua, "str" & 1575)
						shpLegend(0).Visible = True
						lblLegend(0).Visible = True
						
						shpLegend(1).Left = VB6.TwipsToPixelsX(2000)
						lblLegend(1).Left = VB6.TwipsToPixelsX(2000)
						shpLegend(1).Top = VB6.TwipsToPixelsY(100)
						lblLegend(1).Top = VB6.TwipsToPixelsY(800)
						shpLegend(1).FillColor = System.Drawing.ColorTranslator.FromOle(&H80FF80)
						lblLegend(1).Text = GetLocaleString(IDLingua, "str" & 1576)
						shpLegend(1).Visible = True
						lblLegend(1).Visible = True
						
						shpLegend(2).Left = VB6.TwipsToPixelsX(4000)
						lblLegend(2).Left = VB6.TwipsToPixelsX(4000)
						shpLegend(2).Top = VB6.TwipsToPixelsY(100)
						lblLegend(2).Top = VB6.TwipsToPixelsY(800)
						shpLegend(2).FillColor = System.Drawing.ColorTranslator.FromOle(&H80FF)
						lblLegend(2).Text = GetLocaleString(IDLingua, "str" & 1578)
						shpLegend(2).Visible = True
						lblLegend(2).Visible = True
						
						shpLegend(3).Left = VB6.TwipsToPixelsX(6000)
						lblLegend(3).Left = VB6.TwipsToPixelsX(6000)
						shpLegend(3).Top = VB6.TwipsToPixelsY(100)
						lblLegend(3).Top = VB6.TwipsToPixelsY(800)
						shpLegend(3).FillColor = System.Drawing.ColorTranslator.FromOle(&HFFFF&)
						lblLegend(3).Text = GetLocaleString(IDLingua, "str" & 1577)
						shpLegend(3).Visible = True
						lblLegend(3).Visible = True
						
						shpLegend(4).Left = VB6.TwipsToPixelsX(7800)
						lblLegend(4).Left = VB6.TwipsToPixelsX(7800)
						shpLegend(4).Top = VB6.TwipsToPixelsY(100)
						lblLegend(4).Top = VB6.TwipsToPixelsY(800)
						shpLegend(4).FillColor = System.Drawing.ColorTranslator.FromOle(&H8000)
						lblLegend(4).Text = GetLocaleString(IDLingua, "str" & 1579)
						shpLegend(4).Visible = True
						lblLegend(4).Visible = True
						
						' These three pairs are already hidden by the opening loop, so the CE
						' legend shows exactly five entries.
						shpLegend(5).Visible = False
						lblLegend(5).Visible = False
						shpLegend(6).Visible = False
						lblLegend(6).Visible = False
						shpLegend(7).Visible = False
						lblLegend(7).Visible = False
						
						' Places the legend 50 twips below the bottom edge of fraStato(4). The
						' pixel values are converted to twips before the addition, so the gap is
						' measured in twips. For example, with Top 3000 and Height 2000 twips, the
						' frame's top is 5050 twips.
						fraLegend.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(fraStato(4).Top) + VB6.PixelsToTwipsY(fraStato(4).Height) + 50)
						' 1200 twips is tall enough for the caption row at Top 800. The one-row
						' layouts use 700 instead.
						fraLegend.Height = VB6.TwipsToPixelsY(1200)
						' The form's height becomes the frame's bottom edge plus 500 twips.
						' Continuing the example, 5050 + 1200 + 500 gives 6750 twips.
						Me.Height = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(fraLegend.Top) + VB6.PixelsToTwipsY(fraLegend.Height) + 500)
						
					' Single-row layout with four entries. Each caption starts 300 twips to the
					' right of its shape and 200 twips lower (100 to 300). The entries are spaced
					' about 2450 twips apart.
					Case Pelromex.Utils.PanelFamily.ELITE26
						fraLegend.Left = VB6.TwipsToPixelsX(30)
						fraLegend.Visible = True
						
						shpLegend(0).Left = VB6.TwipsToPixelsX(100)
						lblLegend(0).Left = VB6.TwipsToPixelsX(400)
						shpLegend(0).Top = VB6.TwipsToPixelsY(100)
						lblLegend(0).Top = VB6.TwipsToPixelsY(300)
						shpLegend(0).FillColor = System.Drawing.ColorTranslator.FromOle(&H80)
						lblLegend(0).Text = GetLocaleString(IDLingua, "str" & 1580)
						shpLegend(0).Visible = True
						lblLegend(0).Visible = True
						
						shpLegend(1).Left = VB6.TwipsToPixelsX(2450)
						lblLegend(1).Left = VB6.TwipsToPixelsX(2750)
						shpLegend(1).Top = VB6.TwipsToPixelsY(100)
						lblLegend(1).Top = VB6.TwipsToPixelsY(300)
						shpLegend(1).FillColor = System.Drawing.ColorTranslator.FromOle(&HFF&)
						lblLegend(1).Text = GetLocaleString(IDLingua, "str" & 1566)
						shpLegend(1).Visible = True
						lblLegend(1).Visible = True
						
						shpLegend(2).Left = VB6.TwipsToPixelsX(5000)
						lblLegend(2).Left = VB6.TwipsToPixelsX(5300)
						shpLegend(2).Top = VB6.TwipsToPixelsY(100)
						lblLegend(2).Top = VB6.TwipsToPixelsY(300)
						shpLegend(2).FillColor = System.Drawing.ColorTranslator.FromOle(&HFFFF&)
						lblLegend(2).Text = GetLocaleString(IDLingua, "str" & 1582)
						shpLegend(2).Visible = True
						lblLegend(2).Visible = True
						
						shpLegend(3).Left = VB6.TwipsToPixelsX(7450)
						lblLegend(3).Left = VB6.TwipsToPixelsX(7750)
						shpLegend(3).Top = VB6.TwipsToPixelsY(100)
						lblLegend(3).Top = VB6.TwipsToPixelsY(300)
						' Only this caption gets an explicit width. No branch resets it, so the
						' 1200-twip width stays in place after a later switch to another page.
						lblLegend(3).Width = VB6.TwipsToPixelsX(1200)
						shpLegend(3).FillColor = System.Drawing.ColorTranslator.FromOle(&H8000)
						lblLegend(3).Text = GetLocaleString(IDLingua, "str" & 1241)
						shpLegend(3).Visible = True
						lblLegend(3).Visible = True
						
						fraLegend.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(fraStato(4).Top) + VB6.PixelsToTwipsY(fraStato(4).Height) + 50)
						' With only one row (captions at Top 300), 700 twips of frame height is
						' enough.
						fraLegend.Height = VB6.TwipsToPixelsY(700)
						Me.Height = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(fraLegend.Top) + VB6.PixelsToTwipsY(fraLegend.Height) + 500)
				End Select
				
			' Page 2 uses all eight pairs in two rows of four. The second row reuses the first
			' row's column positions, shifted down by 500 twips.
			Case 2
				fraLegend.Left = VB6.TwipsToPixelsX(30)
				fraLegend.Visible = True
				
				shpLegend(0).Left = VB6.TwipsToPixelsX(100)
				lblLegend(0).Left = VB6.TwipsToPixelsX(400)
				shpLegend(0).Top = VB6.TwipsToPixelsY(100)
				lblLegend(0).Top = VB6.TwipsToPixelsY(300)
				shpLegend(0).FillColor = System.Drawing.ColorTranslator.FromOle(&HFF&)
				lblLegend(0).Text = GetLocaleString(IDLingua, "str" & 1240)
				shpLegend(0).Visible = True
				lblLegend(0).Visible = True
				
				shpLegend(1).Left = VB6.TwipsToPixelsX(2450)
				lblLegend(1).Left = VB6.TwipsToPixelsX(2750)
				shpLegend(1).Top = VB6.TwipsToPixelsY(100)
				lblLegend(1).Top = VB6.TwipsToPixelsY(300)
				shpLegend(1).FillColor = System.Drawing.ColorTranslator.FromOle(&H80&)
				lblLegend(1).Text = GetLocaleString(IDLingua, "str" & 1580)
				shpLegend(1).Visible = True
				lblLegend(1).Visible = True
				
				shpLegend(2).Left = VB6.TwipsToPixelsX(5000)
				lblLegend(2).Left = VB6.TwipsToPixelsX(5300)
				shpLegend(2).Top = VB6.TwipsToPixelsY(100)
				lblLegend(2).Top = VB6.TwipsToPixelsY(300)
				shpLegend(2).FillColor = System.Drawing.ColorTranslator.FromOle(&H808080)
				lblLegend(2).Text = GetLocaleString(IDLingua, "str" & 1583)
				shpLegend(2).Visible = True
				lblLegend(2).Visible = True
				
				shpLegend(3).Left = VB6.TwipsToPixelsX(7550)
				lblLegend(3).Left = VB6.TwipsToPixelsX(7850)
				shpLegend(3).Top = VB6.TwipsToPixelsY(100)
				lblLegend(3).Top = VB6.TwipsToPixelsY(300)
				shpLegend(3).FillColor = System.Drawing.ColorTranslator.FromOle(&HFF00&)
				lblLegend(3).Text = GetLocaleString(IDLingua, "str" & 1584)
				shpLegend(3).Visible = True
				lblLegend(3).Visible = True
				
				' Second row: shapes at Top 600 and captions at Top 800, using the same Left
				' offsets as the first row.
				shpLegend(4).Left = VB6.TwipsToPixelsX(100)
				lblLegend(4).Left = VB6.TwipsToPixelsX(400)
				shpLegend(4).Top = VB6.TwipsToPixelsY(600)
				lblLegend(4).Top = VB6.TwipsToPixelsY(800)
				shpLegend(4).FillColor = System.Drawing.ColorTranslator.FromOle(&H8000)
				lblLegend(4).Text = GetLocaleString(IDLingua, "str" & 3540)
				shpLegend(4).Visible = True
				lblLegend(4).Visible = True
				
				shpLegend(5).Left = VB6.TwipsToPixelsX(2450)
				lblLegend(5).Left = VB6.TwipsToPixelsX(2750)
				shpLegend(5).Top = VB6.TwipsToPixelsY(600)
				lblLegend(5).Top = VB6.TwipsToPixelsY(800)
				shpLegend(5).FillColor = System.Drawing.ColorTranslator.FromOle(&HFF0000)
				lblLegend(5).Text = GetLocaleString(IDLingua, "str" & 3541)
				shpLegend(5).Visible = True
				lblLegend(5).Visible = True
				
				shpLegend(6).Left = VB6.TwipsToPixelsX(5000)
				lblLegend(6).Left = VB6.TwipsToPixelsX(5300)
				shpLegend(6).Top = VB6.TwipsToPixelsY(600)
				lblLegend(6).Top = VB6.TwipsToPixelsY(800)
				' This entry and the last one reuse keys 1578 and 1577 with the same colour values
				' that the CE branch of page 1 gives to those keys.
				shpLegend(6).FillColor = System.Drawing.ColorTranslator.FromOle(&H80FF)
				lblLegend(6).Text = GetLocaleString(IDLingua, "str" & 1578)
				shpLegend(6).Visible = True
				lblLegend(6).Visible = True
				
				shpLegend(7).Left = VB6.TwipsToPixelsX(7550)
				lblLegend(7).Left = VB6.TwipsToPixelsX(7850)
				shpLegend(7).Top = VB6.TwipsToPixelsY(600)
				lblLegend(7).Top = VB6.TwipsToPixelsY(800)
				shpLegend(7).FillColor = System.Drawing.ColorTranslator.FromOle(&HFFFF&)
				lblLegend(7).Text = GetLocaleString(IDLingua, "str" & 1577)
				shpLegend(7).Visible = True
				lblLegend(7).Visible = True
				
				' Here the frame height is 1200 twips because of the second row. The same 50-twip
				' gap and 500-twip bottom margin as the other branches decide the form height.
				fraLegend.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(fraStato(4).Top) + VB6.PixelsToTwipsY(fraStato(4).Height) + 50)
				fraLegend.Height = VB6.TwipsToPixelsY(1200)
				Me.Height = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(fraLegend.Top) + VB6.PixelsToTwipsY(fraLegend.Height) + 500)
				
			' Page 3 shows only the first three pairs in a single row. Pairs 3 to 7 stay hidden
			' from the opening loop.
			Case 3
				fraLegend.Left = VB6.TwipsToPixelsX(30)
				fraLegend.Visible = True
				
				shpLegend(0).Left = VB6.TwipsToPixelsX(100)
				lblLegend(0).Left = VB6.TwipsToPixelsX(400)
				shpLegend(0).Top = VB6.TwipsToPixelsY(100)
				lblLegend(0).Top = VB6.TwipsToPixelsY(300)
				shpLegend(0).FillColor = System.Drawing.ColorTranslator.FromOle(&HFF&)
				lblLegend(0).Text = GetLocaleString(IDLingua, "str" & 1585)
				shpLegend(0).Visible = True
				lblLegend(0).Visible = True
				
				shpLegend(1).Left = VB6.TwipsToPixelsX(2450)
				lblLegend(1).Left = VB6.TwipsToPixelsX(2750)
				shpLegend(1).Top = VB6.TwipsToPixelsY(100)
				lblLegend(1).Top = VB6.TwipsToPixelsY(300)
				shpLegend(1).FillColor = System.Drawing.ColorTranslator.FromOle(&H8000)
				lblLegend(1).Text = GetLocaleString(IDLingua, "str" & 3540)
				shpLegend(1).Visible = True
				lblLegend(1).Visible = True
				
				shpLegend(2).Left = VB6.TwipsToPixelsX(5000)
				lblLegend(2).Left = VB6.TwipsToPixelsX(5300)
				shpLegend(2).Top = VB6.TwipsToPixelsY(100)
				lblLegend(2).Top = VB6.TwipsToPixelsY(300)
				shpLegend(2).FillColor = System.Drawing.ColorTranslator.FromOle(&HFFFF&)
				lblLegend(2).Text = GetLocaleString(IDLingua, "str" & 1586)
				shpLegend(2).Visible = True
				lblLegend(2).Visible = True
				
				fraLegend.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(fraStato(4).Top) + VB6.PixelsToTwipsY(fraStato(4).Height) + 50)
				' One row, so the frame uses the shorter 700-twip height like the other single-row
				' layouts.
				fraLegend.Height = VB6.TwipsToPixelsY(700)
				Me.Height = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(fraLegend.Top) + VB6.PixelsToTwipsY(fraLegend.Height) + 500)
				
			' Pages 4 to 7 share one layout whose positions, colours and keys match the ELITE26
			' branch of page 1 entry for entry. A change to one of these two blocks usually needs
			' the same change in the other.
			Case 4, 5, 6, 7
				fraLegend.Left = VB6.TwipsToPixelsX(30)
				fraLegend.Visible = True
				
				shpLegend(0).Left = VB6.TwipsToPixelsX(100)
				lblLegend(0).Left = VB6.TwipsToPixelsX(400)
				shpLegend(0).Top = VB6.TwipsToPixelsY(100)
				lblLegend(0).Top = VB6.TwipsToPixelsY(300)
				shpLegend(0).FillColor = System.Drawing.ColorTranslator.FromOle(&H80)
				lblLegend(0).Text = GetLocaleString(IDLingua, "str" & 1580)
				shpLegend(0).Visible = True
				lblLegend(0).Visible = True
				
				shpLegend(1).Left = VB6.TwipsToPixelsX(2450)
				lblLegend(1).Left = VB6.TwipsToPixelsX(2750)
				shpLegend(1).Top = VB6.TwipsToPixelsY(100)
				lblLegend(1).Top = VB6.TwipsToPixelsY(300)
				shpLegend(1).FillColor = System.Drawing.ColorTranslator.FromOle(&HFF&)
				lblLegend(1).Text = GetLocaleString(IDLingua, "str" & 1566)
				shpLegend(1).Visible = True
				lblLegend(1).Visible = True
				
				shpLegend(2).Left = VB6.TwipsToPixelsX(5000)
				lblLegend(2).Left = VB6.TwipsToPixelsX(5300)
				shpLegend(2).Top = VB6.TwipsToPixelsY(100)
				lblLegend(2).Top = VB6.TwipsToPixelsY(300)
				shpLegend(2).FillColor = System.Drawing.ColorTranslator.FromOle(&HFFFF&)
				lblLegend(2).Text = GetLocaleString(IDLingua, "str" & 1582)
				shpLegend(2).Visible = True
				lblLegend(2).Visible = True
				
				shpLegend(3).Left = VB6.TwipsToPixelsX(7450)
				lblLegend(3).Left = VB6.TwipsToPixelsX(7750)
				shpLegend(3).Top = VB6.TwipsToPixelsY(100)
				lblLegend(3).Top = VB6.TwipsToPixelsY(300)
				' Same fixed caption width as in the ELITE26 branch. It also persists on later
				' calls.
				lblLegend(3).Width = VB6.TwipsToPixelsX(1200)
				shpLegend(3).FillColor = System.Drawing.ColorTranslator.FromOle(&H8000)
				lblLegend(3).Text = GetLocaleString(IDLingua, "str" & 1241)
				shpLegend(3).Visible = True
				lblLegend(3).Visible = True
				
				fraLegend.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(fraStato(4).Top) + VB6.PixelsToTwipsY(fraStato(4).Height) + 50)
				fraLegend.Height = VB6.TwipsToPixelsY(700)
				' Because the form height always follows from fraStato(4)'s position, moving or
				' resizing that frame elsewhere changes where this legend lands and how tall the
				' form becomes.
				Me.Height = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(fraLegend.Top) + VB6.PixelsToTwipsY(fraLegend.Height) + 500)
				
		End Select
		
	End Sub
	
End Class
