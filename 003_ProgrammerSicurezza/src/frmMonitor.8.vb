' Handles clicks on the monitor form's object grid and on its sub-page buttons, for seven pages:
' areas or expander modules, lines, outputs, keypads, inserters, input modules and output modules.
' A sub-page button stores its index in that page's SubPagina field and redraws through SubPagina.
' An object click then turns that stored sub-page and the clicked index into an absolute 1-based
' number. Clicking the already selected object clears the selection to 0; otherwise it becomes the
' selection, its number and name are shown in fraStato(4), and SelezionaOggetto is told which
' object to highlight. The sub-page therefore has to be set before the object click, or the number
' lands on the wrong range.
Option Strict Off
Option Explicit On
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class frmMonitor
	Inherits System.Windows.Forms.Form
	
	Private Sub ObjFrame_Click(ByRef Index As Short)
        ' Holds how many objects fit on one sub-page, used as the stride when mapping the clicked
        ' index to an absolute number.
        Dim TastoPremuto As Short

        Select Case PaginaAttiva

            'Aree ------------------------------------------------------------------------------------ 
            Case 1
                Select Case fmainform.FamigliaCentrale
                    'XLINK
                    Case Pelromex.Utils.PanelFamily.Xlink
                        TastoPremuto = Costanti.NMAX_AREE

                        ' A repeated click on the selected area toggles it off; the same toggle
                        ' rule is used on every page.
                        If AreaSelezionataAttiva = ((SubPaginaBAttiva * TastoPremuto) + Index + 1) Then
                            AreaSelezionataAttiva = 0

                            fraStato(4).Text = modMain.GetLocaleString(IDLingua, "str" & 1537)
                        Else
                            AreaSelezionataAttiva = (SubPaginaBAttiva * TastoPremuto) + Index + 1

                            ' The collection key is a prefix letter plus the number padded by the
                            ' "00" format, e.g. area 7 gives key "A07"; numbers of 100 or more
                            ' come out with three digits.
                            fraStato(4).Text = modMain.GetLocaleString(IDLingua, "str" & 1538) & VB6.Format(AreaSelezionataAttiva, "00") & " - " & CentraleXMonitor.Aree.Item("A" & VB6.Format(AreaSelezionataAttiva, "00")).Nome
                        End If

                        ' After a deselect this passes 0, so SelezionaOggetto receives 0 when
                        ' nothing is selected on the 1-based pages.
                        Call SelezionaOggetto(AreaSelezionataAttiva)

                    ' The expander family reads its sub-page from SubPaginaBAttiva, the field
                    ' where the sub-page chosen on this page is stored.
                    Case Pelromex.Utils.PanelFamily.XLinkExpander
                        TastoPremuto = Costanti.NMAX_MPE

                        ' Expander modules use NMAX_MPE as the stride but keep their number
                        ' 1-based in ModuloAusiliareSelezionatoAttivo.
                        If ModuloAusiliareSelezionatoAttivo = ((SubPaginaBAttiva * TastoPremuto) + Index + 1) Then
                            ModuloAusiliareSelezionatoAttivo = 0

                            fraStato(4).Text = modMain.GetLocaleString(IDLingua, "str" & 5100)
                        Else
                            ModuloAusiliareSelezionatoAttivo = (SubPaginaBAttiva * TastoPremuto) + Index + 1

                            ' The displayed number and the "W" key are shifted down by one, so the
                            ' first button on sub-page 0 (stored 1) shows and looks up module 00.
                            fraStato(4).Text = modMain.GetLocaleString(IDLingua, "str" & 5101) & VB6.Format((ModuloAusiliareSelezionatoAttivo) - 1, "00") & " - " & CentraleXMonitor.ModuliEsterni.Item("W" & VB6.Format((ModuloAusiliareSelezionatoAttivo) - 1, "00")).Nome
                        End If

                        ' Passes the zero-based number, so a deselect (stored 0) sends -1.
                        Call SelezionaOggetto(ModuloAusiliareSelezionatoAttivo - 1)
                End Select
                'Linee ------------------------------------------------------------------------------------ 
            Case 2
                ' Lines use a fixed 64 per sub-page, e.g. sub-page 1, Index 5 gives 1*64+5+1 = 70
                ' and key "L70".
                TastoPremuto = 64

                If LineaSelezionataAttiva = ((SubPaginaCAttiva * TastoPremuto) + Index + 1) Then
                    LineaSelezionataAttiva = 0
                    fraStato(4).Text = modMain.GetLocaleString(IDLingua, "str" & 1539)
                Else
                    LineaSelezionataAttiva = (SubPaginaCAttiva * TastoPremuto) + Index + 1
                    fraStato(4).Text = modMain.GetLocaleString(IDLingua, "str" & 1540) & VB6.Format(LineaSelezionataAttiva, "00") & " - " & CentraleXMonitor.Linee.Item("L" & VB6.Format(LineaSelezionataAttiva, "00")).Nome
                End If

                Call SelezionaOggetto(LineaSelezionataAttiva)

                'Uscite ----------------------------------------------------------------------------------- 
            Case 3
                ' Outputs share the same fixed stride of 64 and, like lines, stay 1-based for
                ' display, key and highlight.
                TastoPremuto = 64

                If UscitaSelezionataAttiva = ((SubPaginaDAttiva * TastoPremuto) + Index + 1) Then
                    UscitaSelezionataAttiva = 0
                    fraStato(4).Text = modMain.GetLocaleString(IDLingua, "str" & 1541)
                Else
                    UscitaSelezionataAttiva = (SubPaginaDAttiva * TastoPremuto) + Index + 1
                    fraStato(4).Text = modMain.GetLocaleString(IDLingua, "str" & 1542) & VB6.Format(UscitaSelezionataAttiva, "00") & " - " & CentraleXMonitor.Uscite.Item("U" & VB6.Format(UscitaSelezionataAttiva, "00")).Nome
                End If

                Call SelezionaOggetto(UscitaSelezionataAttiva)

                'Tastiere --------------------------------------------------------------------------------- 
            Case 4
                ' Keypads are numbered from zero: the stored value minus one feeds the "T" key,
                ' the text and SelezionaOggetto.
                TastoPremuto = Costanti.NMAX_TASTIERE

                If TastieraSelezionataAttiva = ((SubPaginaEAttiva * TastoPremuto) + Index + 1) Then
                    TastieraSelezionataAttiva = 0

                    fraStato(4).Text = modMain.GetLocaleString(IDLingua, "str" & 1543)
                Else
                    TastieraSelezionataAttiva = (SubPaginaEAttiva * TastoPremuto) + Index + 1

                    fraStato(4).Text = modMain.GetLocaleString(IDLingua, "str" & 1544) & VB6.Format((TastieraSelezionataAttiva) - 1, "00") & " - " & CentraleXMonitor.Tastiere.Item("T" & VB6.Format((TastieraSelezionataAttiva) - 1, "00")).Nome
                End If

                Call SelezionaOggetto(((TastieraSelezionataAttiva) - 1))

                'Inseritori ------------------------------------------------------------------------------- 
            Case 5
                ' Inserters follow the keypad pattern, zero-based through the "C" key, with
                ' NMAX_INSERITORI per sub-page.
                TastoPremuto = Costanti.NMAX_INSERITORI

                If InseritoreSelezionatoAttivo = ((SubPaginaFAttiva * TastoPremuto) + Index + 1) Then
                    InseritoreSelezionatoAttivo = 0
                    fraStato(4).Text = modMain.GetLocaleString(IDLingua, "str" & 1545)
                Else
                    InseritoreSelezionatoAttivo = (SubPaginaFAttiva * TastoPremuto) + Index + 1
                    fraStato(4).Text = modMain.GetLocaleString(IDLingua, "str" & 1546) & VB6.Format((InseritoreSelezionatoAttivo) - 1, "00") & " - " & CentraleXMonitor.Inseritori.Item("C" & VB6.Format((InseritoreSelezionatoAttivo) - 1, "00")).Nome
                End If

                Call SelezionaOggetto(((InseritoreSelezionatoAttivo) - 1))

                'moduli espansione linee (ingressi) ---------------------------------------------- 
            Case 6
                ' Input expansion modules are zero-based through the "I" key, e.g. sub-page 0,
                ' Index 3 stores 4 and looks up "I03".
                TastoPremuto = Costanti.NMAX_MODULI_INPUT

                If ModuloLineeSelezionatoAttivo = ((SubPaginaGAttiva * TastoPremuto) + Index + 1) Then
                    ModuloLineeSelezionatoAttivo = 0

                    fraStato(4).Text = modMain.GetLocaleString(IDLingua, "str" & 1547)

                Else
                    ModuloLineeSelezionatoAttivo = (SubPaginaGAttiva * TastoPremuto) + Index + 1

                    fraStato(4).Text = modMain.GetLocaleString(IDLingua, "str" & 1548) & VB6.Format((ModuloLineeSelezionatoAttivo) - 1, "00") & " - " & CentraleXMonitor.ModuliInput.Item("I" & VB6.Format((ModuloLineeSelezionatoAttivo) - 1, "00")).Nome
                End If

                Call SelezionaOggetto(((ModuloLineeSelezionatoAttivo) - 1))

                'moduli espansione uscite ------------------------------------------------------------------------------- 
            Case 7
                ' Output expansion modules are zero-based through the "O" key, with
                ' NMAX_MODULI_OUTPUT per sub-page.
                TastoPremuto = Costanti.NMAX_MODULI_OUTPUT

                If ModuloUsciteSelezionatoAttivo = ((SubPaginaHAttiva * TastoPremuto) + Index + 1) Then
                    ModuloUsciteSelezionatoAttivo = 0

                    fraStato(4).Text = modMain.GetLocaleString(IDLingua, "str" & 1549)
                Else
                    ModuloUsciteSelezionatoAttivo = (SubPaginaHAttiva * TastoPremuto) + Index + 1

                    fraStato(4).Text = modMain.GetLocaleString(IDLingua, "str" & 1550) & VB6.Format((ModuloUsciteSelezionatoAttivo) - 1, "00") & " - " & CentraleXMonitor.ModuliOutput.Item("O" & VB6.Format((ModuloUsciteSelezionatoAttivo) - 1, "00")).Nome
                End If

                Call SelezionaOggetto(((ModuloUsciteSelezionatoAttivo) - 1))

        End Select
    End Sub
	
	''' <summary>
	''' The buttons form a control array, so the sender's position in it is the sub-page number to
	''' show.
	''' </summary>
	Private Sub ZoneRangeSSCommand_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ZoneRangeSSCommand.Click
		Dim Index As Short = ZoneRangeSSCommand.GetIndex(eventSender)
		
		' Each page keeps its own sub-page field, so switching pages and back keeps the range last
		' chosen on each page.
		Select Case PaginaAttiva
			
			Case 1
				' Stored before SubPagina runs so that later object clicks on this page compute
				' their numbers from this range.
				SubPaginaBAttiva = Index
				Call SubPagina(SubPaginaBAttiva)
				
			Case 2
				SubPaginaCAttiva = Index
				Call SubPagina(SubPaginaCAttiva)
				
			Case 3
				SubPaginaDAttiva = Index
				Call SubPagina(SubPaginaDAttiva)
				
			Case 4
				SubPaginaEAttiva = Index
				Call SubPagina(SubPaginaEAttiva)
				
			Case 5
				SubPaginaFAttiva = Index
				Call SubPagina(SubPaginaFAttiva)
				
			Case 6
				SubPaginaGAttiva = Index
				Call SubPagina(SubPaginaGAttiva)
				
			Case 7
				' Pages outside 1 to 7 fall through the Select with no change to any sub-page.
				SubPaginaHAttiva = Index
				Call SubPagina(SubPaginaHAttiva)
				
		End Select
	End Sub
	
	
End Class
