Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Partial Friend Class frmMonitor
	Inherits System.Windows.Forms.Form
	'------------------------
	'Dichiarazione variabili locali
	'------------------------

    ''' <summary>
    ''' Lays out the keypad page in this order: page buttons, the frame caption, the per-page
    ''' buttons, legend texts and colours, the frame stack, then the sub page. The frames stack from
    ''' the top. Frame 1 sits at 30 twips, frame 2 sits 50 twips below the bottom of frame 1, and
    ''' frame 5 sits 50 twips below frame 2. With frame 1 at 1200 twips high, frame 2 starts at 30 +
    ''' 1200 + 50 = 1280. Frame 2 must be placed before frame 5, because frame 5 reads its Top and
    ''' Height. Frames 0 and 3 are moved to -20000 twips, out of the visible area. PaginaF builds
    ''' the same layout, so a change to the shared parts usually belongs in both.
    ''' </summary>
    Private Sub PaginaE()

        Dim X As Short


        'cmdpagine
        SSCmdPagine(0).Enabled = True
        ' Button 1 is not in this list. Its visibility and enabled state are set only per family
        ' below.
        SSCmdPagine(2).Enabled = True
        SSCmdPagine(3).Enabled = True
        ' Button 4 is the only page button disabled here. PaginaF disables button 5 instead and
        ' enables 4, so each page has its own disabled button.
        SSCmdPagine(4).Enabled = False
        SSCmdPagine(5).Enabled = True
        SSCmdPagine(6).Enabled = True
        SSCmdPagine(7).Enabled = True
        'UPGRADE_WARNING: Select sottostante da rivedere in : 
        Select Case fmainform.FamigliaCentrale
            ' Only button 1 is hidden for this family. The other page buttons keep their designed
            ' positions and widths. A family matching neither case leaves button 1 and all
            ' positions as they were before this call.
            Case frmMain.SICEJNr
                'UPGRADE_NOTE: Oggetto SSCmdPagine(1).Visible non è stato aggiornato. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
                'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
                SSCmdPagine(1).Visible = False
            ' Each of the eight page buttons gets a width of 1000 twips and a left edge every 1100
            ' twips, leaving 100 twips between neighbours. The edges run 150, 1250, 2350 and so on
            ' up to 6750, so button 7 ends at 7750. Button 1 is shown and enabled in this branch
            ' but keeps the position set in the form design.
            Case frmMain.SICEKSNrX


                'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
                SSCmdPagine(0).Left = VB6.TwipsToPixelsX(150)
                'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
                SSCmdPagine(0).Width = VB6.TwipsToPixelsX(1000)

                'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
                SSCmdPagine(2).Left = VB6.TwipsToPixelsX(1250)
                'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
                SSCmdPagine(2).Width = VB6.TwipsToPixelsX(1000)

                'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
                SSCmdPagine(3).Left = VB6.TwipsToPixelsX(2350)
                'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
                SSCmdPagine(3).Width = VB6.TwipsToPixelsX(1000)

                'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
                SSCmdPagine(4).Left = VB6.TwipsToPixelsX(3450)
                'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
                SSCmdPagine(4).Width = VB6.TwipsToPixelsX(1000)

                'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
                SSCmdPagine(5).Left = VB6.TwipsToPixelsX(4550)
                'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
                SSCmdPagine(5).Width = VB6.TwipsToPixelsX(1000)

                'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
                SSCmdPagine(6).Left = VB6.TwipsToPixelsX(5650)
                'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
                SSCmdPagine(6).Width = VB6.TwipsToPixelsX(1000)

                'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
                SSCmdPagine(7).Left = VB6.TwipsToPixelsX(6750)
                'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
                SSCmdPagine(7).Width = VB6.TwipsToPixelsX(1000)

                'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
                'UPGRADE_WARNING: Oggetto SSCmdPagine(1).Visible non è stato aggiornato. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
                SSCmdPagine(1).Visible = True
                'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
                'UPGRADE_WARNING: Oggetto SSCmdPagine(1).Enabled non è stato aggiornato. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="7C2F8D80-1F40-48EB-8EFD-BFF4A337BEE1"'
                SSCmdPagine(1).Enabled = True

                ' This runs after buttons 0 to 7 were enabled above, so for EXL20 and EXL100
                ' button 7 ends up disabled. If it were moved before those lines, the button would
                ' be enabled again.
                If (fmainform.Modello = frmMain.ModelliCentrale.EXL20 Or fmainform.Modello = frmMain.ModelliCentrale.EXL100) Then
                    'UPGRADE_WARNING: Oggetto SSCmdPagine(7).Enabled non è stato aggiornato. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="7C2F8D80-1F40-48EB-8EFD-BFF4A337BEE1"'
                    SSCmdPagine(7).Enabled = False
                End If

        End Select

        ' The zone range buttons 0 and 1 are hidden on this page whatever the family.
        For X = 0 To 1
            'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
            ZoneRangeSSCommand(X).Visible = False
        Next X
        'Spegne tutti i Frame che visualizzano Stato e Allarme
        For X = 0 To 63
            'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
            ObjFrame(X).Visible = False
        Next X
        ' A nonzero value must lead to a key that exists in CentraleXMonitor.Tastiere. The key is
        ' built from the value minus one, so 1 looks up "T00".
        If TastieraSelezionataAttiva = 0 Then
			'UPGRADE_WARNING: Couldn't resolve default property of object fraStato(4).Caption. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			fraStato(4).Text = GetLocaleString(IDLingua, "str1543") 'Tastiera
		Else
			'UPGRADE_WARNING: Couldn't resolve default property of object fraStato(4).Caption. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            fraStato(4).Text = GetLocaleString(IDLingua, "str1544") & VB6.Format(TastieraSelezionataAttiva - 1, "00") & " - " & CentraleXMonitor.Tastiere.Item("T" & VB6.Format(TastieraSelezionataAttiva - 1, "00")).Nome 'Nome Tastiera
		End If
		
		' Button 0 is shown for every family. Only its position depends on the family below.
		CmdPerPagina(0).Visible = True
		
		' Families other than these two leave button 1, the alarm state shape and its label as
		' they were before this call.
		Select Case fmainform.FamigliaCentrale
			Case frmMain.SICEJNr
				'Visualizza il comando per passare da A --> B
				'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
				CmdPerPagina(1).Visible = True
                ' The alarm state shape and its label are hidden for this family.
                shpStatoAllarme.Visible = False
                lblshpStatoAllarme.Visible = False
            ' Button 1 is hidden here, so button 0 moves to 1900 twips and button 2 to 5400 twips.
            ' The alarm state shape and its label are shown only for this family.
            Case frmMain.SICEKSNrX

                'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
                CmdPerPagina(0).Left = VB6.TwipsToPixelsX(1900)

                'Visualizza il comando per passare da A --> B
                'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
                CmdPerPagina(1).Visible = False
                'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
                CmdPerPagina(2).Left = VB6.TwipsToPixelsX(5400)

                'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
                shpStatoAllarme.Visible = True
                'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
                'UPGRADE_WARNING: Oggetto lblshpStatoAllarme non può essere risolto in modo univoco. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="86AAF4DD-8D02-4197-80F0-CD34E9C406B1"'
                lblshpStatoAllarme.Visible = True

        End Select

        'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        CmdPerPagina(2).Visible = True

        'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        CmdPerPagina(3).Visible = False

        'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        CmdPerPagina(4).Visible = False

        'UPGRADE_WARNING: Couldn't resolve default property of object CmdPerPagina(0).Caption. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        CmdPerPagina(0).Text = GetLocaleString(IDLingua, "str" & 1965)

        'UPGRADE_WARNING: Couldn't resolve default property of object CmdPerPagina(1).Caption. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        CmdPerPagina(1).Text = GetLocaleString(IDLingua, "str" & 1966)

        'UPGRADE_WARNING: Couldn't resolve default property of object CmdPerPagina(2).Caption. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        CmdPerPagina(2).Text = GetLocaleString(IDLingua, "str" & 1967)

        'Tastiera
        'UPGRADE_WARNING: Couldn't resolve default property of object lblLegendA(0).Caption. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        lblLegendA(0).Text = GetLocaleString(IDLingua, "str" & 1575) 'Dati Tastiera
        'Indisponibile
        'UPGRADE_WARNING: Couldn't resolve default property of object lblLegendA(1).Caption. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        lblLegendA(1).Text = GetLocaleString(IDLingua, "str" & 1576) ' Indisponibile
        'Fuori Servizio
        'UPGRADE_WARNING: Couldn't resolve default property of object lblLegendA(2).Caption. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        lblLegendA(2).Text = GetLocaleString(IDLingua, "str" & 1578) ' Fuori Servizio
        'Manomissione
        'UPGRADE_WARNING: Couldn't resolve default property of object lblLegendA(3).Caption. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        lblLegendA(3).Text = GetLocaleString(IDLingua, "str" & 1577) ' Manomissione
        'Memoria orologio
        'UPGRADE_WARNING: Couldn't resolve default property of object lblLegendA(4).Caption. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        lblLegendA(4).Text = GetLocaleString(IDLingua, "str" & 1579) ' Memoria Orologio

        'Colori della legenda comuni a tutte le pagine
        'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="7C2F8D80-1F40-48EB-8EFD-BFF4A337BEE1"'
        shpStatoA(0).BorderColor = System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 128))

        'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="7C2F8D80-1F40-48EB-8EFD-BFF4A337BEE1"'
        shpStatoA(1).BorderColor = System.Drawing.ColorTranslator.FromOle(RGB(0, 128, 128))

        'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="7C2F8D80-1F40-48EB-8EFD-BFF4A337BEE1"'
        shpStatoA(2).BorderColor = System.Drawing.ColorTranslator.FromOle(RGB(0, 128, 0))

        'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="7C2F8D80-1F40-48EB-8EFD-BFF4A337BEE1"'
        shpStatoA(3).BorderColor = System.Drawing.ColorTranslator.FromOle(RGB(128, 128, 0))

        'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="7C2F8D80-1F40-48EB-8EFD-BFF4A337BEE1"'
        shpStatoA(4).BorderColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 128, 0))

        'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="7C2F8D80-1F40-48EB-8EFD-BFF4A337BEE1"'
        shpStatoA(5).BorderColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0))

        'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="7C2F8D80-1F40-48EB-8EFD-BFF4A337BEE1"'
        shpStatoA(6).BorderColor = System.Drawing.ColorTranslator.FromOle(RGB(128, 0, 0))

        'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="7C2F8D80-1F40-48EB-8EFD-BFF4A337BEE1"'
        shpStatoA(7).BorderColor = System.Drawing.ColorTranslator.FromOle(RGB(128, 0, 128))

        'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        fraStato(0).Left = VB6.TwipsToPixelsX(-20000)
        'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        fraStato(1).Top = VB6.TwipsToPixelsY(30)
        'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        fraStato(2).Left = VB6.TwipsToPixelsX(30)
        'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        fraStato(2).Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(fraStato(1).Top) + VB6.PixelsToTwipsY(fraStato(1).Height) + 50)
        'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        fraStato(2).Visible = True
        'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        fraStato(3).Left = VB6.TwipsToPixelsX(-20000)
        'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        fraStato(3).Visible = False
        'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        fraStato(4).Left = VB6.TwipsToPixelsX(30)
        'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        fraStato(4).Visible = True
        'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        fraStato(5).Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(fraStato(2).Top) + VB6.PixelsToTwipsY(fraStato(2).Height) + 50)
        'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        fraStato(5).Left = VB6.TwipsToPixelsX(30)
        'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        fraStato(5).Visible = True
        'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        fraLegendA.Visible = True

        ' This is called after every frame, caption and colour above is set. SubPaginaEAttiva
        ' keeps its value between calls, so coming back to this page shows the sub page last used
        ' on it.
        SubPagina(SubPaginaEAttiva)


    End Sub
	''' <summary>
	''' Lays out the key reader page with the same steps and frame stack as PaginaE. It differs only
	''' in the disabled page button (5), the caption source (Inseritori with a "C" key) and the sub
	''' page index it restores.
	''' </summary>
	Private Sub PaginaF()

        Dim X As Short


        'cmdpagine
        SSCmdPagine(0).Enabled = True
        ' Button 1 is left out here and is set only per family below.
        SSCmdPagine(2).Enabled = True
        SSCmdPagine(3).Enabled = True
        SSCmdPagine(4).Enabled = True
        ' Button 5 is the only page button disabled here. PaginaE disables button 4 instead and
        ' enables 5.
        SSCmdPagine(5).Enabled = False
        SSCmdPagine(6).Enabled = True
        SSCmdPagine(7).Enabled = True
        'UPGRADE_WARNING: Select sottostante da rivedere in : 
        Select Case fmainform.FamigliaCentrale
            ' Only button 1 is hidden for this family. A family matching neither case leaves
            ' button 1 and the positions unchanged.
            Case frmMain.SICEJNr
                'UPGRADE_NOTE: Oggetto SSCmdPagine(1).Visible non è stato aggiornato. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
                'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
                SSCmdPagine(1).Visible = False
            ' Same button row as in PaginaE: width 1000 twips and a left edge every 1100 twips
            ' from 150 to 6750. Button 1 keeps its designed position.
            Case frmMain.SICEKSNrX


                'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
                SSCmdPagine(0).Left = VB6.TwipsToPixelsX(150)
                'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
                SSCmdPagine(0).Width = VB6.TwipsToPixelsX(1000)

                'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
                SSCmdPagine(2).Left = VB6.TwipsToPixelsX(1250)
                'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
                SSCmdPagine(2).Width = VB6.TwipsToPixelsX(1000)

                'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
                SSCmdPagine(3).Left = VB6.TwipsToPixelsX(2350)
                'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
                SSCmdPagine(3).Width = VB6.TwipsToPixelsX(1000)

                'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
                SSCmdPagine(4).Left = VB6.TwipsToPixelsX(3450)
                'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
                SSCmdPagine(4).Width = VB6.TwipsToPixelsX(1000)

                'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
                SSCmdPagine(5).Left = VB6.TwipsToPixelsX(4550)
                'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
                SSCmdPagine(5).Width = VB6.TwipsToPixelsX(1000)

                'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
                SSCmdPagine(6).Left = VB6.TwipsToPixelsX(5650)
                'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
                SSCmdPagine(6).Width = VB6.TwipsToPixelsX(1000)

                'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
                SSCmdPagine(7).Left = VB6.TwipsToPixelsX(6750)
                'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
                SSCmdPagine(7).Width = VB6.TwipsToPixelsX(1000)

                'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
                'UPGRADE_WARNING: Oggetto SSCmdPagine(1).Visible non è stato aggiornato. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
                SSCmdPagine(1).Visible = True
                'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
                'UPGRADE_WARNING: Oggetto SSCmdPagine(1).Enabled non è stato aggiornato. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="7C2F8D80-1F40-48EB-8EFD-BFF4A337BEE1"'
                SSCmdPagine(1).Enabled = True

                ' This runs after buttons 0 to 7 were enabled above, so for EXL20 and EXL100
                ' button 7 ends up disabled. If it were moved before those lines, the button would
                ' be enabled again.
                If (fmainform.Modello = frmMain.ModelliCentrale.EXL20 Or fmainform.Modello = frmMain.ModelliCentrale.EXL100) Then
                    'UPGRADE_WARNING: Oggetto SSCmdPagine(7).Enabled non è stato aggiornato. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="7C2F8D80-1F40-48EB-8EFD-BFF4A337BEE1"'
                    SSCmdPagine(7).Enabled = False
                End If

        End Select

        ' The zone range buttons 0 and 1 are hidden on this page whatever the family.
        For X = 0 To 1
            'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
            ZoneRangeSSCommand(X).Visible = False
        Next X
        'Spegne tutti i Frame che visualizzano Stato e Allarme
        For X = 0 To 63
            'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
            ObjFrame(X).Visible = False
        Next X
        ' A nonzero value must lead to a key that exists in CentraleXMonitor.Inseritori. The value
        ' is used as it is, so 1 looks up "C01", not "C00".
        If InseritoreSelezionatoAttivo = 0 Then
			'UPGRADE_WARNING: Couldn't resolve default property of object fraStato(4).Caption. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			fraStato(4).Text = GetLocaleString(IDLingua, "str1545") 'Inseritore
		Else
			'UPGRADE_WARNING: Couldn't resolve default property of object fraStato(4).Caption. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            fraStato(4).Text = GetLocaleString(IDLingua, "str1546") & VB6.Format(InseritoreSelezionatoAttivo, "00") & " - " & CentraleXMonitor.Inseritori.Item("C" & VB6.Format(InseritoreSelezionatoAttivo, "00")).Nome
        End If

        ' Button 0 is shown for every family. Only its position depends on the family below.
        CmdPerPagina(0).Visible = True

        'UPGRADE_WARNING: Select sottostante da rivedere in : 
        Select Case fmainform.FamigliaCentrale
            Case frmMain.SICEJNr
                'Visualizza il comando per passare da A --> B
                'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
                CmdPerPagina(1).Visible = True
                ' The alarm state shape and its label are hidden for this family.
                shpStatoAllarme.Visible = False
                lblshpStatoAllarme.Visible = False

            ' Button 1 is hidden here, so button 0 moves to 1900 twips and button 2 to 5400 twips.
            ' The alarm state shape and its label are shown only for this family.
            Case frmMain.SICEKSNrX

                'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
                CmdPerPagina(0).Left = VB6.TwipsToPixelsX(1900)

                'Visualizza il comando per passare da A --> B
                'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
                CmdPerPagina(1).Visible = False
                'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
                CmdPerPagina(2).Left = VB6.TwipsToPixelsX(5400)

                'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
                shpStatoAllarme.Visible = True
                'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
                'UPGRADE_WARNING: Oggetto lblshpStatoAllarme non può essere risolto in modo univoco. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="86AAF4DD-8D02-4197-80F0-CD34E9C406B1"'
                lblshpStatoAllarme.Visible = True
        End Select

        'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        CmdPerPagina(2).Visible = True

        'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        CmdPerPagina(3).Visible = False

        'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        CmdPerPagina(4).Visible = False

        'UPGRADE_WARNING: Couldn't resolve default property of object CmdPerPagina(0).Caption. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        CmdPerPagina(0).Text = GetLocaleString(IDLingua, "str" & 1965)

        'UPGRADE_WARNING: Couldn't resolve default property of object CmdPerPagina(1).Caption. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        CmdPerPagina(1).Text = GetLocaleString(IDLingua, "str" & 1966)

        'UPGRADE_WARNING: Couldn't resolve default property of object CmdPerPagina(2).Caption. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        CmdPerPagina(2).Text = GetLocaleString(IDLingua, "str" & 1967)

        'Inseritore
        'UPGRADE_WARNING: Couldn't resolve default property of object lblLegendA(0).Caption. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        lblLegendA(0).Text = GetLocaleString(IDLingua, "str" & 1575)
        'Indisponibile
        'UPGRADE_WARNING: Couldn't resolve default property of object lblLegendA(1).Caption. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        lblLegendA(1).Text = GetLocaleString(IDLingua, "str" & 1576) ' Indisponibile
        'Fuori Servizio
        'UPGRADE_WARNING: Couldn't resolve default property of object lblLegendA(2).Caption. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        lblLegendA(2).Text = GetLocaleString(IDLingua, "str" & 1578) ' Fuori Servizio
        'Manomissione
        'UPGRADE_WARNING: Couldn't resolve default property of object lblLegendA(3).Caption. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        lblLegendA(3).Text = GetLocaleString(IDLingua, "str" & 1577) ' Manomissione
        'Memoria orologio
        'UPGRADE_WARNING: Couldn't resolve default property of object lblLegendA(4).Caption. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        lblLegendA(4).Text = GetLocaleString(IDLingua, "str" & 1579) ' Memoria Orologio

        'Colori della legenda comuni a tutte le pagine
        'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="7C2F8D80-1F40-48EB-8EFD-BFF4A337BEE1"'
        shpStatoA(0).BorderColor = System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 128))

        'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="7C2F8D80-1F40-48EB-8EFD-BFF4A337BEE1"'
        shpStatoA(1).BorderColor = System.Drawing.ColorTranslator.FromOle(RGB(0, 128, 128))

        'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="7C2F8D80-1F40-48EB-8EFD-BFF4A337BEE1"'
        shpStatoA(2).BorderColor = System.Drawing.ColorTranslator.FromOle(RGB(0, 128, 0))

        'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="7C2F8D80-1F40-48EB-8EFD-BFF4A337BEE1"'
        shpStatoA(3).BorderColor = System.Drawing.ColorTranslator.FromOle(RGB(128, 128, 0))

        'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="7C2F8D80-1F40-48EB-8EFD-BFF4A337BEE1"'
        shpStatoA(4).BorderColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 128, 0))

        'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="7C2F8D80-1F40-48EB-8EFD-BFF4A337BEE1"'
        shpStatoA(5).BorderColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0))

        'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="7C2F8D80-1F40-48EB-8EFD-BFF4A337BEE1"'
        shpStatoA(6).BorderColor = System.Drawing.ColorTranslator.FromOle(RGB(128, 0, 0))

        'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="7C2F8D80-1F40-48EB-8EFD-BFF4A337BEE1"'
        shpStatoA(7).BorderColor = System.Drawing.ColorTranslator.FromOle(RGB(128, 0, 128))

        'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        fraStato(0).Left = VB6.TwipsToPixelsX(-20000)
        'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        fraStato(1).Top = VB6.TwipsToPixelsY(30)
        'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        fraStato(2).Left = VB6.TwipsToPixelsX(30)
        'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        fraStato(2).Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(fraStato(1).Top) + VB6.PixelsToTwipsY(fraStato(1).Height) + 50)
        'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        fraStato(2).Visible = True
        'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        fraStato(3).Left = VB6.TwipsToPixelsX(-20000)
        'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        fraStato(3).Visible = False
        'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        fraStato(4).Left = VB6.TwipsToPixelsX(30)
        'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        fraStato(4).Visible = True
        'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        fraStato(5).Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(fraStato(2).Top) + VB6.PixelsToTwipsY(fraStato(2).Height) + 50)
        'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        fraStato(5).Left = VB6.TwipsToPixelsX(30)
        'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        fraStato(5).Visible = True
        'UPGRADE_WARNING: Coupling could not be determined. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        fraLegendA.Visible = True

        ' This is called after every frame, caption and colour above is set. SubPaginaFAttiva
        ' keeps its value between calls, so the key reader page reopens on its last sub page.
        SubPagina(SubPaginaFAttiva)

    End Sub
End Class
