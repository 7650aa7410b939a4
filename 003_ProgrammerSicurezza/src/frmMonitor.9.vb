' Configures frmMonitor to show the areas page, reading the panel family and model from fmainform
' and area data from CentraleXMonitor. PaginaA enables the page buttons, lays them out by panel
' family, fills one label and tooltip per area, localises the captions and legend, and stacks the
' status frames vertically before sizing the form to fit them. The frame positions are chained,
' each computed from the one above it, so the order of the layout steps matters.
Option Strict Off
Option Explicit On

Imports Telegestione
Imports Microsoft.VisualBasic.Compatibility

Partial Friend Class frmMonitor
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared tooltip provider, used by PaginaA to attach a per-area tooltip to each ObjFrameA
    ''' control.
    ''' </summary>
    Public ToolTip1 As System.Windows.Forms.ToolTip

    Private Sub PaginaA()
        ' Button 0 is disabled and buttons 2 to 7 are enabled here, while button 1 is shown or
        ' hidden by the family switch below.
        SSCmdPagine(0).Enabled = False

        SSCmdPagine(2).Enabled = True
        SSCmdPagine(3).Enabled = True
        SSCmdPagine(4).Enabled = True
        SSCmdPagine(5).Enabled = True
        SSCmdPagine(6).Enabled = True
        SSCmdPagine(7).Enabled = True

        Select Case fmainform.FamigliaCentrale
            Case Pelromex.Utils.PanelFamily.CE64
                SSCmdPagine(1).Visible = False
            Case Pelromex.Utils.PanelFamily.CP96

                ' For CP96 the buttons are 1000 twips wide and start 1100 twips apart, leaving a
                ' 100-twip gap. Button 7 sits at 6750, so button 1 goes last at 6750 + 1100 =
                ' 7850.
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

                SSCmdPagine(1).Left = VB6.TwipsToPixelsX(7850)
                SSCmdPagine(1).Width = VB6.TwipsToPixelsX(1000)
                SSCmdPagine(1).Visible = True
                SSCmdPagine(1).Enabled = True
                ' For these two models this reverses the earlier enabling of button 7, so it must
                ' stay after that line.
                If fmainform.Modello = Pelromex.Utils.PanelModel.BRAVO1_96 Or fmainform.Modello = Pelromex.Utils.PanelModel.ECHO_96 Then SSCmdPagine(7).Enabled = False

        End Select

        ' All five CmdPerPagina buttons are hidden first, and the family switch after the area
        ' loop then decides which ones reappear.
        CmdPerPagina(0).Visible = False
        CmdPerPagina(1).Visible = False
        CmdPerPagina(2).Visible = False
        CmdPerPagina(3).Visible = False
        CmdPerPagina(4).Visible = False

        Dim i As Short

        Dim objA As CArea
        For i = 1 To Costanti.NMAX_AREE
            ' Areas are keyed as "A" plus a two-digit number, so i = 3 looks up "A03" and fills
            ' label index 2. When the lookup yields Nothing, that area's label and tooltip are
            ' left unchanged.
            objA = CentraleXMonitor.Aree(("A" & VB6.Format(i, "00") & ""))
            If objA IsNot Nothing Then
                lblAllChiavi(i - 1).Text = "A" & VB6.Format(i, "00") & " - " & objA.Nome
                ' For the CE64 and CP96 models the tooltip carries the area name and the label
                ' shows a localised word plus the number. Every other model gets the same
                ' localised text in both places.
                Select Case fmainform.Modello
                    Case Pelromex.Utils.PanelModel.CE64, Pelromex.Utils.PanelModel.CP96
                        ToolTip1.SetToolTip(ObjFrameA(i - 1), "A. " & VB6.Format(i, "00") & " - " & objA.Nome)
                        lblAllChiavi(i - 1).Text = "A" & VB6.Format(i, "00") & " - " & GetLocaleString(IDLingua, "str" & CStr(1051)) & " " & VB6.Format(i, "00")
                    Case Else
                        ToolTip1.SetToolTip(ObjFrameA(i - 1), GetLocaleString(IDLingua, "str" & CStr(1552)))
                        lblAllChiavi(i - 1).Text = "A" & VB6.Format(i, "00") & " - " & GetLocaleString(IDLingua, "str" & CStr(1552))
                End Select

            End If
        Next i

        CmdPerPagina(0).Visible = True
        Select Case fmainform.FamigliaCentrale
            Case Pelromex.Utils.PanelFamily.CE64
                CmdPerPagina(1).Visible = True
                lblshpStatoAllarme.Visible = False
                shpStatoAllarme.Visible = False
            Case Pelromex.Utils.PanelFamily.CP96
                ' CP96 hides button 1, shifts buttons 0 and 2, and shows the alarm-state indicator
                ' that CE64 hides.
                CmdPerPagina(0).Left = VB6.TwipsToPixelsX(1900)
                CmdPerPagina(1).Visible = False
                CmdPerPagina(2).Left = VB6.TwipsToPixelsX(5400)
                lblshpStatoAllarme.Visible = True
                shpStatoAllarme.Visible = True
        End Select

        CmdPerPagina(2).Visible = True
        CmdPerPagina(3).Visible = False
        CmdPerPagina(4).Visible = False

        'NUOVA GESTIONE TRADUZIONI
        CmdPerPagina(0).Text = GetLocaleString(IDLingua, "str" & CStr(1965)) '"Visualizzazione"
        CmdPerPagina(1).Text = GetLocaleString(IDLingua, "str" & CStr(1966)) '"Memoria eventi"
        CmdPerPagina(2).Text = GetLocaleString(IDLingua, "str" & CStr(1967)) '"Storico eventi"

        'FINE NUOVA GESTIONE TRADUZIONI

        lblLegendA(0).Text = GetLocaleString(IDLingua, "str" & CStr(1575)) '"Integro"
        lblLegendA(1).Text = GetLocaleString(IDLingua, "str" & CStr(1576)) '"Anomalia tamper"
        lblLegendA(2).Text = GetLocaleString(IDLingua, "str" & CStr(1578)) '"Esclusa"
        lblLegendA(3).Text = GetLocaleString(IDLingua, "str" & CStr(1577)) '"Antirapina"
        lblLegendA(4).Text = GetLocaleString(IDLingua, "str" & CStr(1579)) '"Allarme"

        ' FromOle reads each integer as an OLE colour in 0x00BBGGRR byte order, giving each of the
        ' eight state shapes its own border colour.
        shpStatoA(0).BorderColor = System.Drawing.ColorTranslator.FromOle(&H800000)
        shpStatoA(1).BorderColor = System.Drawing.ColorTranslator.FromOle(&H808000)
        shpStatoA(2).BorderColor = System.Drawing.ColorTranslator.FromOle(&H8000)
        shpStatoA(3).BorderColor = System.Drawing.ColorTranslator.FromOle(&H8080)
        shpStatoA(4).BorderColor = System.Drawing.ColorTranslator.FromOle(&H80FF)
        shpStatoA(5).BorderColor = System.Drawing.ColorTranslator.FromOle(&HFF)
        shpStatoA(6).BorderColor = System.Drawing.ColorTranslator.FromOle(&H80)
        shpStatoA(7).BorderColor = System.Drawing.ColorTranslator.FromOle(&H800080)

        ' Moving the frame to -20000 twips places it outside the visible client area.
        fraStato(0).Left = VB6.TwipsToPixelsX(-20000)

        fraStato(0).Width = VB6.TwipsToPixelsY(9000)

        fraStato(1).Top = VB6.TwipsToPixelsY(30)
        fraStato(1).Width = VB6.TwipsToPixelsY(9000)

        fraStato(2).Left = VB6.TwipsToPixelsX(30)
        ' Frames are stacked top to bottom in the order 1, 2, 5, 3. Each top is the previous
        ' frame's top plus its height plus a gap, measured in twips, so frame 2 starts 50 twips
        ' below frame 1's bottom.
        fraStato(2).Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(fraStato(1).Top) + VB6.PixelsToTwipsY(fraStato(1).Height) + 50)
        fraStato(2).Width = VB6.TwipsToPixelsY(9000)
        fraStato(2).Visible = True

        fraStato(3).Left = VB6.TwipsToPixelsX(30)
        fraStato(3).Width = VB6.TwipsToPixelsY(9000)
        fraStato(3).Visible = True
        fraStato(4).Left = VB6.TwipsToPixelsX(-20000)
        fraStato(4).Width = VB6.TwipsToPixelsY(9000)
        fraStato(4).Visible = False

        fraStato(5).Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(fraStato(2).Top) + VB6.PixelsToTwipsY(fraStato(2).Height) + 50)
        fraStato(5).Left = VB6.TwipsToPixelsX(30)
        fraStato(5).Width = VB6.TwipsToPixelsY(9000)
        fraStato(5).Visible = True

        ' Centres the legend in pixels within frame 3's width. For example, a 600-pixel frame and
        ' a 400-pixel legend give a left edge of 100. Frame 3's width must already be set at this
        ' point.
        fraLegendA.Left = Math.Round((fraStato(3).Width - fraLegendA.Width) / 2)
        fraLegendA.Visible = True
        ' This depends on frame 5 having been positioned, which in turn depends on frame 2. The
        ' 300-twip gap here is wider than the 50 twips used above.
        fraStato(3).Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(fraStato(5).Top) + VB6.PixelsToTwipsY(fraStato(5).Height) + 300)
        fraLegend.Visible = False

        ' The form height ends 500 twips below the bottom of frame 3, the lowest frame in the
        ' stack.
        Me.Height = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(fraStato(3).Top) + VB6.PixelsToTwipsY(fraStato(3).Height) + 500)
        Me.Width = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(fraStato(1).Left) + VB6.PixelsToTwipsY(fraStato(1).Left) + VB6.PixelsToTwipsY(fraStato(1).Left) + VB6.PixelsToTwipsY(fraStato(1).Width) + 100)
    End Sub
End Class
