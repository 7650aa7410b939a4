' Builds the monitor form's status page for the object kind chosen by PaginaAttiva: areas (or W
' modules on MPxx panels), lines, outputs, keyboards, inserters, input modules or output modules.
' AggiornaStato runs first unless First is set. Each slot k is then looked up in the
' CentraleXMonitor collections to get a short caption, a longer tooltip and a border colour taken
' from the object's area, and its frame is placed on an eight-column grid measured in twips. The
' same loop refreshes the separate area strip (ObjFrameA/shpStatoA). The container fraStato(4) is
' then resized, the legend shown and the remembered selection restored.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class frmMonitor
	Inherits System.Windows.Forms.Form
	
	'=========================================================
	' Routine che gestisce l' impostazione
	' grafica delle diverse pagine per gli
	' oggetti in stato
	'=========================================================
	Private Sub SubPagina(ByRef SubPagina As Short)
		
		' k and i are late-bound Object values, allowed by Option Strict Off. k is the 1-based
		' slot counter. i serves first as the range-button row counter and later holds the twip
		' offset where the first row of frames starts.
		Dim k As Object
		Dim i As Object
        Dim objArea As CArea
        Dim objLinea As CLinea
		Dim objUscita As CUscita
		Dim objTastiera As CTastiera
		Dim objInseritore As CInseritore
		Dim objModuloEsterno As CModuloEsterno
		Dim objModuloAusiliario As CModuloInOut
		Dim iColor As Integer
		Dim iColorArea As Integer
		Dim iMargine As Short
		Dim iNumCol As Short
		Dim iNumRow As Short
		Dim iOggetti As Short
		Dim iTotOggetti As Short
        ' k96 is the index within the page. It is k for areas, lines and outputs, and k - 1 for
        ' the other kinds. It builds the collection key on its own, and the visible label after
        ' adding SubPagina * iOggetti.
        Dim k96 As Object = Nothing
        ' Prefisso is the letter shown in each frame caption. nome_lungo_area collects the longer
        ' text used as that frame's tooltip.
        Dim Prefisso As String = ""
        Dim nome_lungo_area As String = ""
        ' Tooltip text for the area strip, built independently of the page being shown.
        Dim nome_lungo_areaA As String

        ' AggiornaStato is reached only when First is False. When First is True the count
        ' variables keep their zero defaults until the second Select Case below.
        If Not First Then

            Select Case PaginaAttiva

                Case 0  'Nessun oggetto visibile

                Case 1  'Aree
                    ' On the MPxx panel family the "areas" page lists external modules, so it is
                    ' sized with NMAX_MPE instead of NMAX_AREE.
                    Select Case modCE64.fmainform.FamigliaCentrale
                        Case Pelromex.Utils.PanelFamily.CE64
                            iOggetti = Costanti.NMAX_AREE
                            iMargine = 0
                            iNumCol = 0
                            iNumRow = 0
                            iTotOggetti = Costanti.NMAX_AREE
                        Case Pelromex.Utils.PanelFamily.MPxx
                            iOggetti = Costanti.NMAX_MPE
                            iMargine = 0
                            iNumCol = 0
                            iNumRow = 0
                            iTotOggetti = Costanti.NMAX_MPE
                    End Select
                    ' State is refreshed for the requested sub-page before any caption or colour
                    ' below is rebuilt.
                    AggiornaStato(SubPagina)

                Case 2  'Linee
                    iOggetti = Costanti.NMAX_LINEE
                    iMargine = 0
                    iNumCol = 0
                    iNumRow = 0
                    iTotOggetti = Costanti.NMAX_LINEE
                    AggiornaStato(SubPagina)

                Case 3  'Uscite
                    iOggetti = Costanti.NMAX_USCITE
                    iMargine = 0
                    iNumCol = 0
                    iNumRow = 0
                    iTotOggetti = Costanti.NMAX_USCITE
                    AggiornaStato(SubPagina)

                Case 4  'Tastiere
                    iOggetti = Costanti.NMAX_TASTIERE
                    iMargine = 0
                    iNumCol = 0
                    iNumRow = 0
                    iTotOggetti = Costanti.NMAX_TASTIERE
                    AggiornaStato(SubPagina)

                Case 5  'Inseritori
                    iOggetti = Costanti.NMAX_INSERITORI
                    iMargine = 0
                    iNumCol = 0
                    iNumRow = 0
                    iTotOggetti = Costanti.NMAX_INSERITORI
                    AggiornaStato(SubPagina)

                Case 6  'Moduli Input
                    iOggetti = Costanti.NMAX_MODULI_INPUT
                    iMargine = 0
                    iNumCol = 0
                    iNumRow = 0
                    iTotOggetti = Costanti.NMAX_MODULI_INPUT
                    AggiornaStato(SubPagina)

                Case 7  'Moduli Output
                    iOggetti = Costanti.NMAX_MODULI_OUTPUT
                    iMargine = 0
                    iNumCol = 0
                    iNumRow = 0
                    iTotOggetti = Costanti.NMAX_MODULI_OUTPUT
                    AggiornaStato(SubPagina)

            End Select

        End If

		' Lays out the sub-page range buttons as iMargine rows of iNumCol columns, using the
		' counts as they stand at this point. k96 numbers the buttons row by row across the grid.
		For i = 0 To iMargine - 1
			For k = 0 To iNumCol - 1
				k96 = (i * iNumCol) + k
                ' Only buttons whose index falls below iNumRow are configured. Higher grid cells
                ' are left untouched.
                If k96 <= (iNumRow - 1) Then
                    With ZoneRangeSSCommand(k96)
                        ' Each button spans one page of iOggetti objects. With iOggetti = 8,
                        ' button 2 reads "17 ÷ 24", and the last button stops at iTotOggetti
                        ' instead of a full page.
                        If k96 < (iNumRow - 1) Then
                            .Text = k96 * iOggetti + 1 & " ÷ " & (k96 + 1) * iOggetti
                        Else
                            .Text = k96 * iOggetti + 1 & " ÷ " & iTotOggetti
                        End If

                        ' Width splits the container into iNumCol columns with 100-twip gaps, the
                        ' outer margins included. A container of 8100 twips with 8 columns gives
                        ' (8100 - 900) / 8 = 900 twips per button.
                        .Width = VB6.TwipsToPixelsX((VB6.PixelsToTwipsX(fraStato(4).Width) - (iNumCol + 1) * 100) / iNumCol)
                        .Left = VB6.TwipsToPixelsX(100 + (k * (VB6.PixelsToTwipsX(CInt(.Width)) + 100)))
                        .Top = VB6.TwipsToPixelsY(250 + (i * (VB6.PixelsToTwipsY(CInt(.Height)) + 100)))
                        .Visible = True
                        ' The button for the sub-page already shown is disabled, so it cannot be
                        ' selected again.
                        If k96 = SubPagina Then
                            .Enabled = False
                        Else
                            .Enabled = True
                        End If
                    End With
                End If

            Next k
        Next i

        ' Sets the page grid: always 8 columns, with iOggetti slots per page. Cases 4 and 5 share
        ' NMAX_TASTIERE, so inserters use the keyboard count.
        Select Case PaginaAttiva
            Case 0  'Nessun oggetto visible

            Case 1  'Aree
                Select Case modCE64.fmainform.FamigliaCentrale
                    Case Pelromex.Utils.PanelFamily.CE64
                        iOggetti = Costanti.NMAX_AREE
                        iMargine = 1
                        iNumCol = 8
                        iTotOggetti = Costanti.NMAX_AREE
                    Case Pelromex.Utils.PanelFamily.MPxx
                        iOggetti = Costanti.NMAX_MPE
                        iMargine = 1
                        iNumCol = 8
                        iTotOggetti = Costanti.NMAX_MPE
                End Select

            Case 2  'Linee
                iOggetti = Costanti.NMAX_LINEE
                iMargine = 8
                iNumCol = 8
                iTotOggetti = Costanti.NMAX_LINEE
            Case 3  'Uscite
                iOggetti = Costanti.NMAX_USCITE
                iMargine = 5
                iNumCol = 8
                iTotOggetti = Costanti.NMAX_USCITE
            Case 4, 5 'Tastiere, inseritori
                iOggetti = Costanti.NMAX_TASTIERE
                iMargine = 2
                iNumCol = 8
                iTotOggetti = Costanti.NMAX_TASTIERE
            Case 6  'Moduli Input
                iOggetti = Costanti.NMAX_MODULI_INPUT
                iMargine = 3
                iNumCol = 8
                iTotOggetti = Costanti.NMAX_MODULI_INPUT
            Case 7  'Moduli Output
                iOggetti = Costanti.NMAX_MODULI_OUTPUT
                iMargine = 1
                iNumCol = 8
                iTotOggetti = Costanti.NMAX_MODULI_OUTPUT
        End Select

        ' One pass per slot on the page. Each pass fills the slot's caption, tooltip, visibility,
        ' colour and position, and refreshes area k of the area strip.
        For k = 1 To iOggetti

            If k <= iOggetti Then

                Select Case PaginaAttiva
                    Case 1  'Aree

                        Select Case modCE64.fmainform.FamigliaCentrale
                            Case Pelromex.Utils.PanelFamily.CE64
                                ' On CE64 panels areas are 1-based (keys "A01", "A02", …). The
                                ' colour depends on the slot number k, not on any data held by the
                                ' area.
                                Prefisso = "A. "
                                k96 = k
                                nome_lungo_area = Prefisso & VB6.Format(k96 + (SubPagina * iOggetti), "00")
                                objArea = CentraleXMonitor.Aree("A" & VB6.Format(k96, "00"))

                                If Not objArea Is Nothing Then
                                    nome_lungo_area = nome_lungo_area & " - " & objArea.Nome
                                    Select Case k
                                        ' The OLE colours are in 0x00BBGGRR order, so &HFF is pure
                                        ' red and &H800000 dark blue. The same eight-entry palette
                                        ' per area number is repeated for lines, inserters,
                                        ' outputs, keyboards and the area strip.
                                        Case 1 : iColor = &H800000
                                        Case 2 : iColor = &H808000
                                        Case 3 : iColor = &H8000
                                        Case 4 : iColor = &H8080
                                        Case 5 : iColor = &H80FF
                                        Case 6 : iColor = &HFF
                                        Case 7 : iColor = &H80
                                        Case 8 : iColor = &H800080
                                    End Select
                                Else
                                    ' A missing area shows only its number and uses the default
                                    ' text colour.
                                    iColor = System.Drawing.ColorTranslator.ToOle(System.Drawing.SystemColors.ControlText)
                                End If

                            ' External modules are 0-based (keys "W00", "W01", …). They always
                            ' keep the default text colour, since no area is read for them.
                            Case Pelromex.Utils.PanelFamily.MPxx
                                Prefisso = "W. "
                                nome_lungo_area = modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(5099)) & " "
                                k96 = k - 1
                                nome_lungo_area = Prefisso & VB6.Format(k96 + (SubPagina * iOggetti), "00")
                                iColor = System.Drawing.ColorTranslator.ToOle(System.Drawing.SystemColors.ControlText)
                                objModuloEsterno = CentraleXMonitor.ModuliEsterni("W" & VB6.Format(k96, "00"))
                                If Not objModuloEsterno Is Nothing Then
                                    nome_lungo_area = nome_lungo_area & " - " & objModuloEsterno.Nome
                                End If
                        End Select

                    Case 2  'Linee

                        Prefisso = "L. "
                        ' Lines are 1-based. The collection key uses k96 alone, so the page offset
                        ' only changes the displayed number.
                        k96 = k
                        nome_lungo_area = Prefisso & VB6.Format(k96 + (SubPagina * iOggetti), "00")

                        iColor = System.Drawing.ColorTranslator.ToOle(System.Drawing.SystemColors.ControlText)
                        objLinea = CentraleXMonitor.Linee("L" & VB6.Format(k96, "00"))

                        If Not objLinea Is Nothing Then
                            ' A line that is missing or not assigned keeps the default colour and
                            ' shows only its number. An assigned line is coloured by its Area (1
                            ' to 8).
                            If objLinea.Assegnata Then
                                Select Case objLinea.Area
                                    Case 1 : iColor = &H800000
                                    Case 2 : iColor = &H808000
                                    Case 3 : iColor = &H8000
                                    Case 4 : iColor = &H8080
                                    Case 5 : iColor = &H80FF
                                    Case 6 : iColor = &HFF
                                    Case 7 : iColor = &H80
                                    Case 8 : iColor = &H800080
                                End Select

                                nome_lungo_area = nome_lungo_area & " - " & objLinea.Nome
                                ' CE64/CE64T panels append the area as "(An)". CE16 appends
                                ' nothing. Every other model appends a localized description of
                                ' the line type.
                                Select Case modCE64.fmainform.Modello
                                    Case Pelromex.Utils.PanelModel.CE64, Pelromex.Utils.PanelModel.CE64T
                                        nome_lungo_area = nome_lungo_area & " - " & "(A" & VB6.Format(objLinea.Area, "0") & ")"
                                    Case Pelromex.Utils.PanelModel.CE16
                                    Case Else
                                        ' The description strings are picked by offset from Tipo,
                                        ' OptSens and TipoRFL. Types 0 to 2 also include the
                                        ' sensor option. A Tipo outside 0 to 10 adds no
                                        ' description.
                                        Select Case objLinea.Tipo
                                            Case 0, 1, 2
                                                ' Mid(..., 4) drops the first three characters of
                                                ' the type string before it is appended.
                                                nome_lungo_area = nome_lungo_area & " - " & modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(1150)) & Mid(modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(1180 + objLinea.Tipo)), 4) & " - " & modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(1218 + objLinea.OptSens)) & " - " & modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(1151)) & " " & modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(1131 + objLinea.TipoRFL))
                                            Case 3, 4, 5, 6, 7, 8
                                                nome_lungo_area = nome_lungo_area & " - " & modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(1150)) & Mid(modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(1180 + objLinea.Tipo)), 4) & " - " & modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(1151)) & " " & modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(1131 + objLinea.TipoRFL))
                                            ' Types 9 and 10 take fixed strings instead of the
                                            ' 1180 + Tipo offset.
                                            Case 9
                                                nome_lungo_area = nome_lungo_area & " - " & modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(1150)) & Mid(modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(5269)), 4) & " - " & modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(1151)) & " " & modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(1131 + objLinea.TipoRFL))
                                            Case 10
                                                nome_lungo_area = nome_lungo_area & " - " & modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(1150)) & Mid(modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(5095)), 4) & " - " & modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(1151)) & " " & modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(1131 + objLinea.TipoRFL))
                                        End Select
                                End Select
                            End If
                        End If

                    Case 3  'Uscite

                        Prefisso = "U. "
                        k96 = k
                        nome_lungo_area = Prefisso & VB6.Format(k96 + (SubPagina * iOggetti), "00")

                        iColor = System.Drawing.ColorTranslator.ToOle(System.Drawing.SystemColors.ControlText)
                        ' The key is built from k directly, which here equals k96.
                        objUscita = CentraleXMonitor.Uscite("U" & VB6.Format(k, "00"))

                        If Not objUscita Is Nothing Then
                            If objUscita.Assegnata Then

                                nome_lungo_area = nome_lungo_area & " - " & objUscita.Nome
                                ' Area 0 uses the form's background control colour, and area &HFF
                                ' gives white without an "(An)" suffix. Any other value outside 0
                                ' to 8 keeps the default colour and adds no suffix.
                                Select Case objUscita.Area

                                    Case 0
                                        iColor = System.Drawing.ColorTranslator.ToOle(System.Drawing.SystemColors.Control)
                                        nome_lungo_area = nome_lungo_area & " - " & "(A" & VB6.Format(objUscita.Area, "0") & ")"
                                    Case 1
                                        iColor = &H800000
                                        nome_lungo_area = nome_lungo_area & " - " & "(A" & VB6.Format(objUscita.Area, "0") & ")"
                                    Case 2
                                        iColor = &H808000
                                        nome_lungo_area = nome_lungo_area & " - " & "(A" & VB6.Format(objUscita.Area, "0") & ")"
                                    Case 3
                                        iColor = &H8000
                                        nome_lungo_area = nome_lungo_area & " - " & "(A" & VB6.Format(objUscita.Area, "0") & ")"
                                    Case 4
                                        iColor = &H8080
                                        nome_lungo_area = nome_lungo_area & " - " & "(A" & VB6.Format(objUscita.Area, "0") & ")"
                                    Case 5
                                        iColor = &H80FF
                                        nome_lungo_area = nome_lungo_area & " - " & "(A" & VB6.Format(objUscita.Area, "0") & ")"
                                    Case 6
                                        iColor = &HFF
                                        nome_lungo_area = nome_lungo_area & " - " & "(A" & VB6.Format(objUscita.Area, "0") & ")"
                                    Case 7
                                        iColor = &H80
                                        nome_lungo_area = nome_lungo_area & " - " & "(A" & VB6.Format(objUscita.Area, "0") & ")"
                                    Case 8
                                        iColor = &H800080
                                        nome_lungo_area = nome_lungo_area & " - " & "(A" & VB6.Format(objUscita.Area, "0") & ")"
                                    Case &HFF
                                        iColor = &HFFFFFF
                                End Select

                            End If

                        End If

                    Case 4  'Tastiere

                        Prefisso = "T. "
                        ' Keyboards are 0-based, so slot 1 maps to key "T00" and is labelled "T.
                        ' 00" on sub-page 0.
                        k96 = k - 1
                        nome_lungo_area = Prefisso & VB6.Format(k96 + (SubPagina * iOggetti), "00")

                        iColor = System.Drawing.ColorTranslator.ToOle(System.Drawing.SystemColors.ControlText)
                        objTastiera = CentraleXMonitor.Tastiere("T" & VB6.Format(k96, "00"))

                        If Not objTastiera Is Nothing Then

                            nome_lungo_area = nome_lungo_area & " - " & objTastiera.Nome

                            ' AreeTastiera is treated as a bit mask. A single bit 2^(n-1) selects
                            ' the colour of area n, e.g. 4 gives area 3's green. Zero or several
                            ' bits give white.
                            Select Case objTastiera.AreeTastiera
                                Case 1 : iColor = &H800000
                                Case 2 : iColor = &H808000
                                Case 4 : iColor = &H8000
                                Case 8 : iColor = &H8080
                                Case 16 : iColor = &H80FF
                                Case 32 : iColor = &HFF
                                Case 64 : iColor = &H80
                                Case 128 : iColor = &H800080
                                Case Else : iColor = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.White)
                            End Select
                        End If

                    Case 5  'Inseritori

                        Prefisso = "C. "
                        nome_lungo_area = modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(1073)) & " "
                        ' Inserters are 0-based (keys "C00", …) and are coloured by their Area, 1
                        ' to 8. Other values keep the default colour.
                        k96 = k - 1
                        nome_lungo_area = Prefisso & VB6.Format(k96 + (SubPagina * iOggetti), "00")

                        iColor = System.Drawing.ColorTranslator.ToOle(System.Drawing.SystemColors.ControlText)
                        objInseritore = CentraleXMonitor.Inseritori("C" & VB6.Format(k96, "00"))

                        If Not objInseritore Is Nothing Then
                            nome_lungo_area = nome_lungo_area & " - " & objInseritore.Nome
                            Select Case objInseritore.Area
                                Case 1 : iColor = &H800000
                                Case 2 : iColor = &H808000
                                Case 3 : iColor = &H8000
                                Case 4 : iColor = &H8080
                                Case 5 : iColor = &H80FF
                                Case 6 : iColor = &HFF
                                Case 7 : iColor = &H80
                                Case 8 : iColor = &H800080
                            End Select
                        End If

                    Case 6  'Moduli Input

                        Prefisso = "I. "
                        nome_lungo_area = modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(1058)) & " "
                        ' Input modules are 0-based (keys "I00", …), use the default colour, and
                        ' append their name when present.
                        k96 = k - 1
                        nome_lungo_area = Prefisso & VB6.Format(k96 + (SubPagina * iOggetti), "00")
                        iColor = System.Drawing.ColorTranslator.ToOle(System.Drawing.SystemColors.ControlText)
                        objModuloAusiliario = CentraleXMonitor.ModuliInput("I" & VB6.Format(k96, "00"))
                        If Not objModuloAusiliario Is Nothing Then
                            nome_lungo_area = nome_lungo_area & " - " & objModuloAusiliario.Nome
                        End If

                    Case 7  'Moduli Output

                        Prefisso = "O. "
                        nome_lungo_area = modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(1065)) & " "
                        ' Output modules follow the same 0-based scheme (keys "O00", …), read from
                        ' ModuliOutput.
                        k96 = k - 1
                        nome_lungo_area = Prefisso & VB6.Format(k96 + (SubPagina * iOggetti), "00")
                        iColor = System.Drawing.ColorTranslator.ToOle(System.Drawing.SystemColors.ControlText)
                        objModuloAusiliario = CentraleXMonitor.ModuliOutput("O" & VB6.Format(k96, "00"))
                        If Not objModuloAusiliario Is Nothing Then
                            nome_lungo_area = nome_lungo_area & " - " & objModuloAusiliario.Nome
                        End If
                End Select

                ' The caption carries only prefix and number. The object name reaches the user
                ' only through the tooltip set next.
                ObjFrame(k - 1).Text = Prefisso & VB6.Format(k96 + (SubPagina * iOggetti), "00")
                ToolTip1.SetToolTip(ObjFrame(k - 1), nome_lungo_area)

                ' Slots beyond the total are hidden. With iOggetti = 8 and a total of 20, sub-page
                ' 2 shows slots 1 to 4 (objects 17 to 20) and hides slots 5 to 8.
                If (k + (SubPagina * iOggetti)) <= iTotOggetti Then
                    ObjFrame(k - 1).Visible = True
                Else
                    ObjFrame(k - 1).Visible = False
                End If

                ' All ten status shapes of a slot share the same border colour.
                shpStato1(k - 1).BorderColor = System.Drawing.ColorTranslator.FromOle(iColor)

                shpStato2(k - 1).BorderColor = System.Drawing.ColorTranslator.FromOle(iColor)
                shpStato3(k - 1).BorderColor = System.Drawing.ColorTranslator.FromOle(iColor)
                shpStato4(k - 1).BorderColor = System.Drawing.ColorTranslator.FromOle(iColor)
                shpStato5(k - 1).BorderColor = System.Drawing.ColorTranslator.FromOle(iColor)
                shpStato6(k - 1).BorderColor = System.Drawing.ColorTranslator.FromOle(iColor)
                shpStato7(k - 1).BorderColor = System.Drawing.ColorTranslator.FromOle(iColor)
                shpStato8(k - 1).BorderColor = System.Drawing.ColorTranslator.FromOle(iColor)
                shpStato9(k - 1).BorderColor = System.Drawing.ColorTranslator.FromOle(iColor)
                shpStato10(k - 1).BorderColor = System.Drawing.ColorTranslator.FromOle(iColor)

                ' Frame width uses the same formula as the range buttons, so frames and buttons
                ' line up in columns.
                ObjFrame(k - 1).Width = VB6.TwipsToPixelsX((VB6.PixelsToTwipsX(fraStato(4).Width) - (iNumCol + 1) * 100) / iNumCol)
                ' Column is (k - 1) Mod iNumCol. For k = 11 with 8 columns that is column 2, so
                ' Left = 100 + 2 * (width + 100) twips.
                ObjFrame(k - 1).Left = VB6.TwipsToPixelsX(100 + (((k - 1) Mod iNumCol) * (VB6.PixelsToTwipsX(CInt(ObjFrame(k - 1).Width)) + 100)))

                ' Frames start 100 twips below the last range button when there are range rows,
                ' otherwise at a fixed 250 twips.
                If iNumRow > 0 Then
                    i = VB6.PixelsToTwipsY(CInt(ZoneRangeSSCommand(iNumRow - 1).Top)) + VB6.PixelsToTwipsY(CInt(ZoneRangeSSCommand(iNumRow - 1).Height)) + 100
                Else
                    i = 250
                End If

                ' Row is (k - 1) \ iNumCol, so k = 11 falls in row 1, one frame height plus 100
                ' twips below the first row.
                ObjFrame(k - 1).Top = VB6.TwipsToPixelsY(i + (((k - 1) \ iNumCol) * (VB6.PixelsToTwipsY(CInt(ObjFrame(k - 1).Height)) + 100)))
            End If

            'Aree grafica
            If k <= Costanti.NMAX_AREE Then
                ' Area strip: entry k is refreshed on every page type. Because it sits inside the
                ' slot loop, only areas up to iOggetti are updated when iOggetti is below
                ' NMAX_AREE.
                Prefisso = "A. "
                k96 = k
                nome_lungo_areaA = Prefisso & VB6.Format(k96, "00")
                objArea = CentraleXMonitor.Aree("A" & VB6.Format(k96, "00"))
                If Not objArea Is Nothing Then
                    ' CE64/CE64T models show "A. nn - name". Other models show the area name
                    ' alone. A missing area keeps "A. nn".
                    Select Case modCE64.fmainform.Modello
                        Case Pelromex.Utils.PanelModel.CE64, Pelromex.Utils.PanelModel.CE64T
                            nome_lungo_areaA = nome_lungo_areaA & " - " & objArea.Nome
                        Case Else
                            nome_lungo_areaA = objArea.Nome
                    End Select
                    Select Case k
                        Case 1 : iColorArea = &H800000
                        Case 2 : iColorArea = &H808000
                        Case 3 : iColorArea = &H8000
                        Case 4 : iColorArea = &H8080
                        Case 5 : iColorArea = &H80FF
                        Case 6 : iColorArea = &HFF
                        Case 7 : iColorArea = &H80
                        Case 8 : iColorArea = &H800080
                    End Select
                Else
                    ' Missing areas are drawn in the default text colour, as in the area page
                    ' above.
                    iColorArea = System.Drawing.ColorTranslator.ToOle(System.Drawing.SystemColors.ControlText)
                End If
                shpStatoA(k - 1).BorderColor = System.Drawing.ColorTranslator.FromOle(iColorArea)
                ToolTip1.SetToolTip(ObjFrameA(k - 1), nome_lungo_areaA)
            End If
        Next k

        ' The status container is placed 300 twips below fraStato(5).
        fraStato(4).Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(fraStato(5).Top) + VB6.PixelsToTwipsY(fraStato(5).Height) + 300)
        ' Its height reaches the bottom of the last frame plus a 100-twip margin. This relies on
        ' iOggetti being at least 1 so that ObjFrame(iOggetti - 1) exists.
        fraStato(4).Height = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(ObjFrame(iOggetti - 1).Top) + VB6.PixelsToTwipsY(ObjFrame(iOggetti - 1).Height) + 100)
        fraStato(4).Visible = True

        ' The legend is drawn only after the frames and colours have been set.
        VisualizzaLegenda()

        ' Restores the remembered selection. Areas, lines and outputs pass their stored value as
        ' is. The other kinds subtract one, matching their 0-based k96 numbering.
        Select Case PaginaAttiva  'Selezione iniziale
            Case 1  'Aree
                Select Case modCE64.fmainform.FamigliaCentrale
                    Case Pelromex.Utils.PanelFamily.CE64
                        SelezionaOggetto(AreaSelezionataAttiva)
                    Case Pelromex.Utils.PanelFamily.MPxx
                        ' On MPxx panels the external-module selection is stored one higher than
                        ' the slot index passed here.
                        SelezionaOggetto(CShort(ModuloAusiliareSelezionatoAttivo - 1))
                End Select
            Case 2  'Linee
                SelezionaOggetto(LineaSelezionataAttiva)
            Case 3  'Uscite
                SelezionaOggetto(UscitaSelezionataAttiva)
            Case 4  'Tastiere
                SelezionaOggetto(CShort(TastieraSelezionataAttiva - 1))
            Case 5  'Inseritori
                SelezionaOggetto(CShort(InseritoreSelezionatoAttivo - 1))
            Case 6  'Moduli Input
                SelezionaOggetto(CShort(ModuloLineeSelezionatoAttivo - 1))
            Case 7  'Moduli Output
                SelezionaOggetto(CShort(ModuloUsciteSelezionatoAttivo - 1))
        End Select

    End Sub
End Class
