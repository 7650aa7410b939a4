Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class frmMonitor
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Refreshes the monitor in two passes. The first pass always redraws the strip of eight area
    ''' lamps (shpStatoA, ObjFrameA) from slot 9 of the status block, whatever page is active. The
    ''' second pass draws the grid of the active page, starting at the pair chosen by IdZona. IdZona
    ''' is only read here.
    ''' </summary>
    Private Sub AggiornaStato(ByRef IdZona As Short)
        ' Holds the session user's digit as a Byte. The digit is read again from
        ' CodiceUtenteSessione before each use: in every pass of the area strip, for every pair on
        ' the CE64T area grid, and for every installed item on the lines and outputs pages. A
        ' re-read is needed because the CE64TN and model rules below overwrite this local copy
        ' with 1.
        Dim UtenteAttivo As Byte
        ' The highest character position at which IndiceStato may start a pair, and so the upper
        ' bound of the grid loop. Together with PuntatoreByte it decides how many pairs of each
        ' drawn slot are read. A bound below PuntatoreByte makes the loop run zero times.
        Dim MaxLockColor As Short
        ' NumLineePerPagina feeds only the PuntatoreByte calculation. IndiceStato is a 1-based
        ' character position inside a status string. While PuntatoreByte is odd, as it is for
        ' IdZona = 0, every IndiceStato falls on the flag character of a pair.
        Dim NumLineePerPagina, IndiceStato As Short
        ' IndiceBloccoDati is the count of leading BloccoStato slots the grid draws. PuntatoreByte
        ' is the first character position read from each of those slots, and it is the same for
        ' every slot.
        Dim IndiceBloccoDati, PuntatoreByte As Short
        ' The line record for the item being drawn on the lines page, whose Area decides who may
        ' see that line. It is looked up again for every installed item before it is read, so no
        ' record from an earlier item is reused.
        Dim Linea As CLinea
        ' The output record looked up for each installed item on the outputs page. Only its Area
        ' is read, to decide visibility.
        Dim Uscita As CUscita
        ' An area state: the data byte of a pair with bit 7 removed, so it ranges from 0 to 127.
        ' It selects the area lamp colour in both the strip and the CE64T area grid.
        Dim Stato As Short
        ' IndiceMaschera has two roles. In the area strip it is the area frame index, 0 to 7. In
        ' the grid it is the first item index of the pair being drawn, or the area index on the
        ' CE64T area page. The grid assigns it for each pair before reading it, so no value
        ' carries over from the strip.
        Dim IndiceParagrafo, IndiceMaschera, IndiceLinea As Short
        ' Nodo first indexes lamps in the page-change hide loop. In the grid loop it indexes the
        ' BloccoStato slot, which in turn picks the shape array that slot is drawn on.
        Dim Nodo As Short
        ' The bit number, 0 to 7, inside a pair's data byte. Item IndiceMaschera + Mask owns bit
        ' Mask, in both the installed pair and the status pair.
        Dim Mask As Short
        Dim MaxMask As Short
        Dim MaxLinee As Short
        ' Ten status strings are filled again for each page on every call. The slot rules are laid
        ' out right after the ReDim.
        Dim BloccoStato() As String
        ' Holds one flag/data pair of a status string. BloccoDatiM below holds the matching pair
        ' of the installed list.
        Dim ByteStato As New VB6.FixedLengthString(2)
        ' The installed list of the active page. It is read at the same IndiceStato positions as
        ' the status slots, and a set bit there is the first condition for enabling an item's
        ' frame.
        Dim ElencoStatoA As String
        ' The single-bit mask 2 ^ Mask that is tested against a data byte. For example, Mask = 6
        ' gives 64, and Mask = 0 gives 1.
        Dim DatoDaSchermare As Short
        Dim BloccoDatiM As New VB6.FixedLengthString(2)
        ' An area record fetched from CentraleXMonitor.Aree with a key of "A" plus two digits. It
        ' is used for the user 9 visibility rule and for the Dipendenza test on the lines page.
        Dim objArea As CArea

        ' There are ten slots. Slot 9 holds the area status read by the area strip. Slots 0 to
        ' IndiceBloccoDati - 1 feed the page grid, one slot per shape array. Any slot at or past
        ' IndiceBloccoDati is loaded but never drawn.
        ReDim BloccoStato(9)
        ' Only the bitmap pages read ElencoStatoA. The CE64T area page never does.
        ElencoStatoA = ""
        ' Read once per call. Changing NUM_LINEE_PAGINA moves the PuntatoreByte start for every
        ' IdZona above 0, but not for IdZona = 0.
        NumLineePerPagina = Costanti.NUM_LINEE_PAGINA

        ' All lamps are hidden only when the page changes. The drawing code below relies on this:
        ' an invisible shape is sized and bordered on its first show for the new page.
        ' OldPaginaAttiva is updated last, so the hiding runs once per change.
        If PaginaAttiva <> OldPaginaAttiva Then
            ' Hides lamp Nodo in all ten arrays, including arrays the new page never draws. This
            ' way, lamps left from the previous page disappear even when the new page uses fewer
            ' columns.
            For Nodo = 0 To Costanti.NUM_LINEE_PAGINA - 1

                ' Each of the ten shape arrays must hold at least NUM_LINEE_PAGINA shapes.
                CType(Me.shpStato1.Item(Nodo), Microsoft.VisualBasic.PowerPacks.Shape).Visible = False
                ' shpStato2 is the column for slot 1 on every grid page that draws a bitmap.
                CType(Me.shpStato2.Item(Nodo), Microsoft.VisualBasic.PowerPacks.Shape).Visible = False
                CType(Me.shpStato3.Item(Nodo), Microsoft.VisualBasic.PowerPacks.Shape).Visible = False
                CType(Me.shpStato4.Item(Nodo), Microsoft.VisualBasic.PowerPacks.Shape).Visible = False
                ' No grid page fills shpStato5. It is only hidden here and in the outputs page's
                ' Case Else.
                CType(Me.shpStato5.Item(Nodo), Microsoft.VisualBasic.PowerPacks.Shape).Visible = False
                CType(Me.shpStato6.Item(Nodo), Microsoft.VisualBasic.PowerPacks.Shape).Visible = False
                CType(Me.shpStato7.Item(Nodo), Microsoft.VisualBasic.PowerPacks.Shape).Visible = False
                CType(Me.shpStato8.Item(Nodo), Microsoft.VisualBasic.PowerPacks.Shape).Visible = False
                CType(Me.shpStato9.Item(Nodo), Microsoft.VisualBasic.PowerPacks.Shape).Visible = False
                ' shpStato10 is never drawn by the grid. It is only ever hidden here.
                CType(Me.shpStato10.Item(Nodo), Microsoft.VisualBasic.PowerPacks.Shape).Visible = False

            Next Nodo
            ' shpStatoA must hold NMAX_AREE_PROTOCOLLO shapes. The area strip below touches only
            ' indices 0 to 7.
            For Nodo = 0 To Costanti.NMAX_AREE_PROTOCOLLO - 1
                ' The area strip lamps are hidden too. On the CE64 model, the strip reapplies
                ' their width and border on the next first show.
                CType(Me.shpStatoA.Item(Nodo), Microsoft.VisualBasic.PowerPacks.Shape).Visible = False
            Next Nodo
            ' Updated after hiding, so the hide loop runs once for each page change.
            OldPaginaAttiva = PaginaAttiva
        End If

        ' Each page sets IndiceBloccoDati, the number of slots drawn (one per shape array), and
        ' MaxLockColor, the last pair start position. An unmatched page, or an unmatched family on
        ' the area page, leaves both at 0, so the grid loop below does not run.
        Select Case PaginaAttiva
            ' On the area page, the slots come from the panel family. CE64T uses the area status
            ' as its single slot, while CE64TN shows the auxiliary module bitmaps.
            Case PAGINA_AREE


                'blocco zone allarme
                Select Case modCE64.fmainform.FamigliaCentrale

                    ' In the CE64T branch, slots 1 to 8 are not assigned. They are never read,
                    ' because IndiceBloccoDati = 1 keeps the grid on slot 0.
                    Case Pelromex.Utils.PanelFamily.CE64T
                        MaxLinee = 1
                        IndiceLinea = 2
                        IndiceParagrafo = 0
                        MaxMask = Costanti.NMAX_AREE
                        MaxLockColor = Costanti.NMAX_AREE * 2
                        IndiceBloccoDati = 1
                        ' CE64T draws a single slot, the area status itself, with one pair per
                        ' area rather than one bit per item. MaxLockColor = NMAX_AREE * 2 lets
                        ' IndiceStato reach 2 * NMAX_AREE - 1, which is the start of the last
                        ' area's pair.
                        BloccoStato(0) = modCE64.fmainform.MonitorCentraleStatoAree()
                        ' Slot 9 is filled by the same call as slot 0, so on CE64T the strip and
                        ' the grid read the same area pairs. The strip covers areas 0 to 7, and
                        ' the grid covers as many as MaxLockColor reaches.
                        BloccoStato(9) = modCE64.fmainform.MonitorCentraleStatoAree()

                    ' In the CE64TN branch, the grid draws bitmaps on shpStato1 to shpStato4, and
                    ' the installed list gates each item, as on the other module pages.
                    Case Pelromex.Utils.PanelFamily.CE64TN


                        MaxLinee = 1
                        IndiceLinea = 2
                        IndiceParagrafo = 0
                        MaxMask = Costanti.NMAX_MPE \ 8
                        ' The CE64TN area page shows the auxiliary modules as bitmaps.
                        ' MaxLockColor = 4 gives pairs at 1 and 3, which are items 0 to 15.
                        ' IndiceBloccoDati = 4 draws the Tamper, Sovraccarico, Anomalie and
                        ' Escluso slots, so the Supervisione and BatteryLow slots are loaded but
                        ' not drawn.
                        MaxLockColor = 4
                        IndiceBloccoDati = 4

                        '0 = byte di stato tamper

                        BloccoStato(0) = InvertiStringa(modCE64.fmainform.MonitorModuloAusiliariTamper())
                        ' The module status strings pass through InvertiStringa before use. The
                        ' installed list below goes through the same call, so both are prepared
                        ' the same way before IndiceStato indexes them.
                        BloccoStato(1) = InvertiStringa(modCE64.fmainform.MonitorModuloAusiliariSovraccarico())
                        BloccoStato(2) = InvertiStringa(modCE64.fmainform.MonitorModuloAusiliariAnomalie())
                        BloccoStato(3) = InvertiStringa(modCE64.fmainform.MonitorModuloAusiliariEscluso())
                        BloccoStato(4) = InvertiStringa(modCE64.fmainform.MonitorModuloAusiliariSupervisione())
                        BloccoStato(5) = InvertiStringa(modCE64.fmainform.MonitorModuloAusiliariBatteryLow())
                        ' Slots 6 to 8 stay empty. IndiceBloccoDati = 4 stops the grid before
                        ' them.
                        BloccoStato(6) = ""
                        BloccoStato(7) = ""
                        BloccoStato(8) = ""
                        ' Slot 9 is used as received, because the area strip reads it pair by pair
                        ' at fixed positions.
                        BloccoStato(9) = modCE64.fmainform.MonitorCentraleStatoAree()

                        ' This is the installed list. A set bit in it enables the frame of the
                        ' matching item, using the same character positions as the status strings.
                        ElencoStatoA = InvertiStringa(modCE64.fmainform.MonitorModuloAusiliariInstallato())

                End Select

                'linee
            Case PAGINA_LINEE
                MaxLinee = 1
                IndiceLinea = 2
                IndiceParagrafo = 2
                MaxMask = Costanti.NMAX_LINEE
                ' On the lines page, eight slots are drawn. MaxLockColor = 16 gives eight pairs of
                ' eight bits, which are items 0 to 63, so ObjFrame and each shape array used need
                ' 64 elements.
                MaxLockColor = 16
                IndiceBloccoDati = 8

                ' The slot order here must match the Nodo cases below. InAllarme goes to
                ' shpStato1, Tamper to shpStato2, Inserite to shpStato3, LineeAperte to shpStato4,
                ' Escluse to shpStato6, InTest to shpStato7, TempoUscita to shpStato8, and
                ' TempoIngresso to shpStato9. Swapping two slots moves their data to a different
                ' lamp column.
                BloccoStato(0) = modCE64.fmainform.MonitorLineeLineeInAllarme()
                BloccoStato(1) = modCE64.fmainform.MonitorLineeTamper()
                BloccoStato(2) = modCE64.fmainform.MonitorLineeInserite()
                BloccoStato(3) = modCE64.fmainform.MonitorLineeLineeAperte()
                BloccoStato(4) = modCE64.fmainform.MonitorLineeEscluse()
                BloccoStato(5) = modCE64.fmainform.MonitorLineeInTest()
                BloccoStato(6) = modCE64.fmainform.MonitorLineeTempoUscita()
                BloccoStato(7) = modCE64.fmainform.MonitorLineeTempoIngresso()
                ' Slot 8 is empty and lies at IndiceBloccoDati, so the grid never reads it.
                BloccoStato(8) = ""
                BloccoStato(9) = modCE64.fmainform.MonitorCentraleStatoAree()

                ' The line and output strings are used as received, while the module pages pass
                ' theirs through InvertiStringa first.
                ElencoStatoA = modCE64.fmainform.MonitorLineeInstallate()
                'uscite
            Case PAGINA_USCITE
                ' The outputs page draws three columns over six pairs. ObjFrame and shpStato1 to
                ' shpStato3 therefore need at least 48 elements.
                MaxLinee = 1
                IndiceLinea = 2
                IndiceParagrafo = 2
                MaxMask = Costanti.NMAX_USCITE \ 8
                ' On the outputs page, three slots are drawn (Attive, Escluse, AttiveM).
                ' MaxLockColor = 12 gives six pairs, which are items 0 to 47.
                MaxLockColor = 12
                IndiceBloccoDati = 3

                ' Slot order sets the column. Attive goes to shpStato1, Escluse to shpStato2 and
                ' AttiveM to shpStato3, and each column has its own fill colour in the grid.
                BloccoStato(0) = modCE64.fmainform.MonitorUsciteAttive()
                BloccoStato(1) = modCE64.fmainform.MonitorUsciteEscluse()
                BloccoStato(2) = modCE64.fmainform.MonitorUsciteAttiveM()
                BloccoStato(3) = ""
                BloccoStato(4) = ""
                BloccoStato(5) = ""
                BloccoStato(6) = ""
                BloccoStato(7) = ""
                BloccoStato(8) = ""
                BloccoStato(9) = modCE64.fmainform.MonitorCentraleStatoAree()

                ' Used as received, like this page's status strings. The grid reads it through the
                ' same swapped pair table as the status pairs.
                ElencoStatoA = modCE64.fmainform.MonitorUsciteInstallate()

                'tastiere
            Case PAGINA_TASTIERE
                ' On the keypads page, items 0 to 15 are drawn, so ObjFrame and shpStato1 to
                ' shpStato4 need at least 16 elements.
                MaxLinee = 1
                IndiceLinea = 2
                IndiceParagrafo = 1
                MaxMask = Costanti.NMAX_TASTIERE \ 8
                ' On the keypads page, MaxLockColor = 4 gives two pairs, which are items 0 to 15.
                ' Only the first four slots are drawn.
                MaxLockColor = 4
                IndiceBloccoDati = 4

                '0 = byte di stato tamper

                BloccoStato(0) = InvertiStringa(modCE64.fmainform.MonitorModuloTastiereTamper())
                ' Slot order sets the column and colour. Tamper goes to shpStato1, Sovraccarico to
                ' shpStato2, Anomalie to shpStato3 and Escluso to shpStato4. Supervisione and
                ' BatteryLow sit in slots 4 and 5, past IndiceBloccoDati.
                BloccoStato(1) = InvertiStringa(modCE64.fmainform.MonitorModuloTastiereSovraccarico())
                BloccoStato(2) = InvertiStringa(modCE64.fmainform.MonitorModuloTastiereAnomalie())
                BloccoStato(3) = InvertiStringa(modCE64.fmainform.MonitorModuloTastiereEscluso())
                BloccoStato(4) = InvertiStringa(modCE64.fmainform.MonitorModuloTastiereSupervisione())
                BloccoStato(5) = InvertiStringa(modCE64.fmainform.MonitorModuloTastiereBatteryLow())
                BloccoStato(6) = ""
                BloccoStato(7) = ""
                BloccoStato(8) = ""
                BloccoStato(9) = modCE64.fmainform.MonitorCentraleStatoAree()

                ' The installed list goes through InvertiStringa like the status slots, so the two
                ' share character positions.
                ElencoStatoA = InvertiStringa(modCE64.fmainform.MonitorModuloTastiereInstallato())

                'inseritori
            Case PAGINA_INSERITORI
                ' The inserters page shares the keypads layout: two pairs, items 0 to 15, and four
                ' columns, with enabling decided by the installed bit alone.
                MaxLinee = 1
                IndiceLinea = 2
                IndiceParagrafo = 1
                MaxMask = Costanti.NMAX_INSERITORI \ 8
                ' On the inserters page, MaxLockColor = 4 gives two pairs, which are items 0 to
                ' 15. Only the first four slots are drawn.
                MaxLockColor = 4
                IndiceBloccoDati = 4

                '0 = byte di stato tamper

                BloccoStato(0) = InvertiStringa(modCE64.fmainform.MonitorModuloInseritoriTamper())
                ' The slot-to-column mapping matches the keypads page: Tamper, Sovraccarico,
                ' Anomalie and Escluso are drawn, and the last two slots are loaded but never
                ' drawn.
                BloccoStato(1) = InvertiStringa(modCE64.fmainform.MonitorModuloInseritoriSovraccarico())
                BloccoStato(2) = InvertiStringa(modCE64.fmainform.MonitorModuloInseritoriAnomalie())
                BloccoStato(3) = InvertiStringa(modCE64.fmainform.MonitorModuloInseritoriEscluso())
                BloccoStato(4) = InvertiStringa(modCE64.fmainform.MonitorModuloInseritoriSupervisione())
                BloccoStato(5) = InvertiStringa(modCE64.fmainform.MonitorModuloInseritoriBatteryLow())
                BloccoStato(6) = ""
                BloccoStato(7) = ""
                BloccoStato(8) = ""
                BloccoStato(9) = modCE64.fmainform.MonitorCentraleStatoAree()

                ElencoStatoA = InvertiStringa(modCE64.fmainform.MonitorModuloInseritoriInstallato())

                'moduli linee
            Case PAGINA_MODULI_LINEE
                ' The input modules page draws four pairs, items 0 to 31, so ObjFrame and
                ' shpStato1 to shpStato4 need at least 32 elements.
                MaxLinee = 1
                IndiceLinea = 2
                IndiceParagrafo = 0
                MaxMask = (Costanti.NMAX_MODULI_INPUT \ 8) + 1
                ' On the input modules page, MaxLockColor = 8 gives IndiceStato 1, 3, 5 and 7,
                ' which are four pairs covering items 0 to 31.
                MaxLockColor = 8
                IndiceBloccoDati = 4

                '0 = byte di stato tamper

                BloccoStato(0) = InvertiStringa(modCE64.fmainform.MonitorModuloLineeTamper())
                ' The same four drawn slots and column mapping as the other module pages.
                BloccoStato(1) = InvertiStringa(modCE64.fmainform.MonitorModuloLineeSovraccarico())
                BloccoStato(2) = InvertiStringa(modCE64.fmainform.MonitorModuloLineeAnomalie())
                BloccoStato(3) = InvertiStringa(modCE64.fmainform.MonitorModuloLineeEscluso())
                BloccoStato(4) = InvertiStringa(modCE64.fmainform.MonitorModuloLineeSupervisione())
                BloccoStato(5) = InvertiStringa(modCE64.fmainform.MonitorModuloLineeBatteryLow())
                BloccoStato(6) = ""
                BloccoStato(7) = ""
                BloccoStato(8) = ""
                BloccoStato(9) = modCE64.fmainform.MonitorCentraleStatoAree()
                ' The installed list is prepared with the same call as the status slots, so one
                ' IndiceStato indexes both.
                ElencoStatoA = InvertiStringa(modCE64.fmainform.MonitorModuloLineeInstallato())

                'moduli uscite
            Case PAGINA_MODULI_USCITE
                ' The output modules page draws two pairs, items 0 to 15, in the same four columns
                ' as the other module pages.
                MaxLinee = 1
                IndiceLinea = 2
                IndiceParagrafo = 0
                MaxMask = Costanti.NMAX_MODULI_OUTPUT \ 8
                ' On the output modules page, MaxLockColor = 4 gives two pairs, which are items 0
                ' to 15.
                MaxLockColor = 4
                IndiceBloccoDati = 4

                '0 = byte di stato tamper

                BloccoStato(0) = InvertiStringa(modCE64.fmainform.MonitorModuloUsciteTamper())
                ' The same slot order and column mapping as the other module pages.
                BloccoStato(1) = InvertiStringa(modCE64.fmainform.MonitorModuloUsciteSovraccarico())
                BloccoStato(2) = InvertiStringa(modCE64.fmainform.MonitorModuloUsciteAnomalie())
                BloccoStato(3) = InvertiStringa(modCE64.fmainform.MonitorModuloUsciteEscluso())
                BloccoStato(4) = InvertiStringa(modCE64.fmainform.MonitorModuloUsciteSupervisione())
                BloccoStato(5) = InvertiStringa(modCE64.fmainform.MonitorModuloUsciteBatteryLow())
                BloccoStato(6) = ""
                BloccoStato(7) = ""
                BloccoStato(8) = ""
                BloccoStato(9) = modCE64.fmainform.MonitorCentraleStatoAree()
                ElencoStatoA = InvertiStringa(modCE64.fmainform.MonitorModuloUsciteInstallato())


        End Select

        'pulizia elenco oggetti ed area
        For IndiceMaschera = 0 To 7
            ' Precondition: CodiceUtenteSessione starts with a digit, because CByte converts that
            ' first character and a non-numeric one makes it throw. The digit selects what the
            ' user may see. A 9 sees every defined area whose Dipendenza is 0; any other digit n
            ' sees only area n.
            UtenteAttivo = CByte(VB.Left( _
                fmainform.CodiceUtenteSessione, 1))

            ' For user 9, an area frame is enabled only when the area comes back from
            ' CentraleXMonitor as an object, is defined, and has Dipendenza = 0. An area returned
            ' as Nothing, an undefined area, or a nonzero Dipendenza all disable the frame.
            If UtenteAttivo = 9 Then
                ' The key is "A" plus the 1-based area number on at least two digits, so frame 0
                ' looks up "A01" and frame 7 looks up "A08".
                objArea = CentraleXMonitor.Aree( _
                    "A" & VB6.Format(IndiceMaschera + 1, "00"))
                ' The checks nest so that Definita and Dipendenza are read only on a real area
                ' object. A Nothing result goes straight to the disabling branch.
                If Not objArea Is Nothing Then
                    If objArea.Definita Then
                        If objArea.Dipendenza = 0 Then
                            ' Enabled here for user 9. On models other than CE64, the layout step
                            ' below still disables the frames past the first one (or past the
                            ' first two on CE64T).
                            ObjFrameA(IndiceMaschera).Enabled = True
                        Else
                            ObjFrameA(IndiceMaschera).Enabled = False
                        End If
                    Else
                        ObjFrameA(IndiceMaschera).Enabled = False
                    End If
                Else
                    ObjFrameA(IndiceMaschera).Enabled = False
                End If
            Else

                ' On CE64TN every non-9 user is handled as user 1, so only the first area frame
                ' can be enabled, whatever digit the session code starts with.
                If fmainform.FamigliaCentrale = Pelromex.Utils.PanelFamily.CE64TN Then
                    ' This overwrite changes only the local copy. The next strip pass, and every
                    ' later check, reads the session digit again with CByte.
                    UtenteAttivo = 1
                End If
                ' User n enables only frame n - 1, so digit 3 enables frame 2. A digit 0 gives -1
                ' here and enables no frame.
                If IndiceMaschera = UtenteAttivo - 1 Then
                    ' For example, on a CE64 family with digit 3, only frame 2 is enabled here. On
                    ' CE64TN, any non-9 digit enables frame 0 only.
                    ObjFrameA(IndiceMaschera).Enabled = True
                Else
                    ObjFrameA(IndiceMaschera).Enabled = False
                End If
            End If

            ' This layout step runs after the enabling above, so the panel model can still hide
            ' and disable frames the user would otherwise see.
            Select Case fmainform.Modello
                ' 03/10/11
                Case Pelromex.Utils.PanelModel.CE64
                    ' On the CE64 model all eight area lamps stay visible. Each is sized to 750
                    ' twips with border 2 only on its first show after a page change.
                    If Not CType(Me.shpStatoA.Item(IndiceMaschera), Microsoft.VisualBasic.PowerPacks.Shape).Visible Then
                        ' Width is set before Visible, so the lamp appears at its final 750-twip
                        ' width. On this model, the frames themselves are never moved, resized or
                        ' hidden.
                        CType(Me.shpStatoA.Item(IndiceMaschera), Microsoft.VisualBasic.PowerPacks.SimpleShape).Width = VB6.TwipsToPixelsX(750)
                        CType(Me.shpStatoA.Item(IndiceMaschera), Microsoft.VisualBasic.PowerPacks.Shape).Visible = True
                        CType(Me.shpStatoA.Item(IndiceMaschera), Microsoft.VisualBasic.PowerPacks.SimpleShape).BorderWidth = 2
                    End If

                ' The CE64T model changes the frame layout as well, unlike the CE64 model, which
                ' touches only the lamp. The choice is made on Modello, not on the
                ' FamigliaCentrale used elsewhere.
                Case Pelromex.Utils.PanelModel.CE64T
                    ' CE64T keeps only the first two area frames. Frames 2 to 7 are hidden and
                    ' disabled on every pass, overriding the user check above.
                    If IndiceMaschera <= 1 Then
                        ' The frame's left edge is in twips: 1000 for frame 0 and 1000 + 4010 =
                        ' 5010 for frame 1. Every layout value is compared in twips before
                        ' writing, so an unchanged layout is not rewritten on each refresh.
                        If VB6.PixelsToTwipsX(ObjFrameA(IndiceMaschera).Left) <> (1000 + (IndiceMaschera * 4010)) Then
                            ObjFrameA(IndiceMaschera).Left = VB6.TwipsToPixelsX(1000 + (IndiceMaschera * 4010))
                        End If
                        ' Both kept frames are 3005 twips wide. Frame 1 starts at 5010 and
                        ' therefore ends at 8015.
                        If VB6.PixelsToTwipsX(ObjFrameA(IndiceMaschera).Width) <> (3005) Then
                            ObjFrameA(IndiceMaschera).Width = VB6.TwipsToPixelsX(3005)
                        End If

                        ' The lamp inside the frame is 2755 twips wide, 250 less than the frame,
                        ' so it sits within its frame.
                        If VB6.PixelsToTwipsX(CType(Me.shpStatoA.Item(IndiceMaschera), Microsoft.VisualBasic.PowerPacks.SimpleShape).Width) <> 2755 Then
                            CType(Me.shpStatoA.Item(IndiceMaschera), Microsoft.VisualBasic.PowerPacks.SimpleShape).Width = VB6.TwipsToPixelsX(2755)
                        End If

                        ' Lamp height is held at 200 twips and, just below, its top at 100 twips.
                        ' Both are compared before writing, like the width.
                        If VB6.PixelsToTwipsY(CType(Me.shpStatoA.Item(IndiceMaschera), Microsoft.VisualBasic.PowerPacks.SimpleShape).Height) <> 200 Then
                            CType(Me.shpStatoA.Item(IndiceMaschera), Microsoft.VisualBasic.PowerPacks.SimpleShape).Height = VB6.TwipsToPixelsY(200)
                        End If

                        If VB6.PixelsToTwipsY(CType(Me.shpStatoA.Item(IndiceMaschera), Microsoft.VisualBasic.PowerPacks.SimpleShape).Top) <> 100 Then
                            CType(Me.shpStatoA.Item(IndiceMaschera), Microsoft.VisualBasic.PowerPacks.SimpleShape).Top = VB6.TwipsToPixelsY(100)
                        End If

                        ' Visibility is restored whenever the lamp is found hidden. A lamp hidden
                        ' by the page-change loop therefore comes back on the same refresh.
                        If Not CType(Me.shpStatoA.Item(IndiceMaschera), Microsoft.VisualBasic.PowerPacks.Shape).Visible Then
                            CType(Me.shpStatoA.Item(IndiceMaschera), Microsoft.VisualBasic.PowerPacks.Shape).Visible = True
                        End If
                        ' Border 2 is reapplied whenever it differs, whereas the CE64 branch sets
                        ' it only on a lamp's first show.
                        If CType(Me.shpStatoA.Item(IndiceMaschera), Microsoft.VisualBasic.PowerPacks.SimpleShape).BorderWidth <> 2 Then
                            CType(Me.shpStatoA.Item(IndiceMaschera), Microsoft.VisualBasic.PowerPacks.SimpleShape).BorderWidth = 2
                        End If
                    Else
                        ' Hidden frames are disabled here as well, so the lamp code below paints
                        ' them Control.
                        ObjFrameA(IndiceMaschera).Visible = False
                        ObjFrameA(IndiceMaschera).Enabled = False
                    End If
                Case Else

                    ' Any other model shows only frame 0. It is placed at 3005 twips with width
                    ' 3005, and its caption and fraStato(5)'s caption come from the localized
                    ' strings. The other seven frames are hidden and disabled.
                    If IndiceMaschera = 0 Then

                        ' The fraStato(5) caption is compared with the localized str1609 before
                        ' writing, so unchanged text is not reassigned on each refresh. It is
                        ' checked only in the pass for frame 0.
                        If fraStato.Item(5).Text <> GetLocaleString(IDLingua, "str1609") Then fraStato.Item(5).Text = GetLocaleString(IDLingua, "str1609")

                        ' Frame 0 is placed at 3005 twips and is 3005 wide, so it spans 3005 to
                        ' 6010 twips.
                        If VB6.PixelsToTwipsX(ObjFrameA(IndiceMaschera).Left) <> 3005 Then ObjFrameA(IndiceMaschera).Left = VB6.TwipsToPixelsX(3005)
                        If VB6.PixelsToTwipsX(ObjFrameA(IndiceMaschera).Width) <> 3005 Then ObjFrameA(IndiceMaschera).Width = VB6.TwipsToPixelsX(3005)
                        ' The frame caption comes from str1969 in the language IDLingua and is
                        ' rewritten only when it differs.
                        If ObjFrameA(IndiceMaschera).Text <> GetLocaleString(IDLingua, "str1969") Then ObjFrameA(IndiceMaschera).Text = GetLocaleString(IDLingua, "str1969")

                        ' The lamp gets the same width, height, top and border as on the CE64T
                        ' model: 2755, 200, 100 and 2.
                        If VB6.PixelsToTwipsX(CType(Me.shpStatoA.Item(IndiceMaschera), Microsoft.VisualBasic.PowerPacks.SimpleShape).Width) <> 2755 Then CType(Me.shpStatoA.Item(IndiceMaschera), Microsoft.VisualBasic.PowerPacks.SimpleShape).Width = VB6.TwipsToPixelsX(2755)
                        If VB6.PixelsToTwipsY(CType(Me.shpStatoA.Item(IndiceMaschera), Microsoft.VisualBasic.PowerPacks.SimpleShape).Height) <> 200 Then CType(Me.shpStatoA.Item(IndiceMaschera), Microsoft.VisualBasic.PowerPacks.SimpleShape).Height = VB6.TwipsToPixelsY(200)
                        If VB6.PixelsToTwipsY(CType(Me.shpStatoA.Item(IndiceMaschera), Microsoft.VisualBasic.PowerPacks.SimpleShape).Top) <> 100 Then CType(Me.shpStatoA.Item(IndiceMaschera), Microsoft.VisualBasic.PowerPacks.SimpleShape).Top = VB6.TwipsToPixelsY(100)
                        If Not CType(Me.shpStatoA.Item(IndiceMaschera), Microsoft.VisualBasic.PowerPacks.Shape).Visible Then CType(Me.shpStatoA.Item(IndiceMaschera), Microsoft.VisualBasic.PowerPacks.Shape).Visible = True
                        If CType(Me.shpStatoA.Item(IndiceMaschera), Microsoft.VisualBasic.PowerPacks.SimpleShape).BorderWidth <> 2 Then CType(Me.shpStatoA.Item(IndiceMaschera), Microsoft.VisualBasic.PowerPacks.SimpleShape).BorderWidth = 2
                    Else
                        ' On this model, frames 1 to 7 are hidden and disabled on every pass.
                        ' Nothing in this method sets them visible again.
                        ObjFrameA(IndiceMaschera).Visible = False
                        ObjFrameA(IndiceMaschera).Enabled = False
                    End If
            End Select

            ' A disabled frame always shows the Control colour, whatever its status pair holds.
            If ObjFrameA(IndiceMaschera).Enabled Then
                ' Each area takes two characters of slot 9: a flag, then a data byte. The data
                ' byte is read only when the flag character is exactly Chr(1). For IndiceMaschera
                ' = 2 the pair is characters 5 and 6, so slot 9 needs at least 16 characters for
                ' the eight areas.
                If Asc(VB.Left(VB.Mid(BloccoStato(9), 2 * IndiceMaschera + 1, 2), 1)) = 1 Then

                    ' Bit 7 is masked off, so the states below compare on the low seven bits only.
                    ' On CE64TN, bit 7 of the first pair's data byte is read separately for the
                    ' alarm lamp further down.
                    Stato = (Asc(VB.Right(VB.Mid(BloccoStato(9), 2 * IndiceMaschera + 1, 2), 1)) And &H7F)
                    ' States 1 to 32 share one colour, while 33, 35, 36 and 38 each have their
                    ' own. States 34 and 37, and anything from 39 up, fall to Case Else and show
                    ' the neutral Control colour, the same as state 0.
                    Select Case Stato
                        ' State 0 shows the neutral Control colour, the same as a missing or
                        ' unknown state.
                        Case 0, 128

                            If Not CType(Me.shpStatoA.Item(IndiceMaschera), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor.Equals(System.Drawing.SystemColors.Control) Then CType(Me.shpStatoA.Item(IndiceMaschera), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = System.Drawing.SystemColors.Control
                        ' Example: a data byte of 5 stays 5 after the mask and falls into this
                        ' range, so the lamp takes the 8454016 colour.
                        Case 1 To 32
                            ' Colours are compared as OLE integers, the same form FromOle
                            ' receives, so the fill is rewritten only when it differs.
                            If ColorTranslator.ToOle(CType(Me.shpStatoA.Item(IndiceMaschera), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor) <> 8454016 Then CType(Me.shpStatoA.Item(IndiceMaschera), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = ColorTranslator.FromOle(8454016)
                        ' Example: a data byte of &HA1 is 161. Masking with &H7F leaves 33, so the
                        ' lamp turns vbGreen even though bit 7 was set.
                        Case 33
                            If ColorTranslator.ToOle(CType(Me.shpStatoA.Item(IndiceMaschera), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor) <> vbGreen Then CType(Me.shpStatoA.Item(IndiceMaschera), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = ColorTranslator.FromOle(vbGreen)
                        Case 35
                            If ColorTranslator.ToOle(CType(Me.shpStatoA.Item(IndiceMaschera), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor) <> 33023 Then CType(Me.shpStatoA.Item(IndiceMaschera), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = ColorTranslator.FromOle(33023)
                        ' Example: a data byte of &HA4 is 164, which is masked to 36 and shows
                        ' vbYellow.
                        Case 36
                            If ColorTranslator.ToOle(CType(Me.shpStatoA.Item(IndiceMaschera), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor) <> vbYellow Then CType(Me.shpStatoA.Item(IndiceMaschera), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = ColorTranslator.FromOle(vbYellow)
                        Case 38
                            If ColorTranslator.ToOle(CType(Me.shpStatoA.Item(IndiceMaschera), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor) <> 32768 Then CType(Me.shpStatoA.Item(IndiceMaschera), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = ColorTranslator.FromOle(32768)
                        Case Else
                            If Not CType(Me.shpStatoA.Item(IndiceMaschera), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor.Equals(System.Drawing.SystemColors.Control) Then CType(Me.shpStatoA.Item(IndiceMaschera), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = System.Drawing.SystemColors.Control
                    End Select

                    ' On CE64TN the common alarm lamp follows bit 7 of the first area pair's data
                    ' byte, not the current area's. The lamp is rewritten on every enabled area,
                    ' in this branch and in the one below, so the last enabled area from 0 to 7
                    ' decides its final colour.
                    If fmainform.FamigliaCentrale = Pelromex.Utils.PanelFamily.CE64TN Then
                        If (Asc(VB.Right(VB.Mid(BloccoStato(9), 1, 2), 1)) And &H80) Then
                            ' Example: a first-pair data byte of &H85 has bit 7 set. The alarm
                            ' lamp shows 33023 while area 0 itself shows the 1 To 32 colour for
                            ' state 5.
                            If ColorTranslator.ToOle(CType(Me.shpStatoAllarme, Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor) <> 33023 Then CType(Me.shpStatoAllarme, Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = ColorTranslator.FromOle(33023)
                        Else
                            ' The alarm lamp returns to Control whenever bit 7 of the first pair's
                            ' data byte is clear, even if another area is in a coloured state.
                            If Not CType(Me.shpStatoAllarme, Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor.Equals(System.Drawing.SystemColors.Control) Then CType(Me.shpStatoAllarme, Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = System.Drawing.SystemColors.Control
                        End If
                    End If

                Else
                    ' When the flag is not 1, the area state is unknown, so the lamp shows
                    ' Control.
                    If Not CType(Me.shpStatoA.Item(IndiceMaschera), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor.Equals(System.Drawing.SystemColors.Control) Then CType(Me.shpStatoA.Item(IndiceMaschera), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = System.Drawing.SystemColors.Control

                    ' On other families, neither branch touches the alarm lamp, so it keeps
                    ' whatever colour it already had.
                    If fmainform.FamigliaCentrale = Pelromex.Utils.PanelFamily.CE64TN Then
                        ' When the flag character is not exactly 1, bit 6 of that flag character
                        ' still drives the alarm lamp. For example, a flag of &H40 leaves the area
                        ' lamp at Control but colours the alarm lamp.
                        If (Asc(VB.Left(VB.Mid(BloccoStato(9), 2 * IndiceMaschera + 1, 2), 1)) And &H40) Then
                            If ColorTranslator.ToOle(CType(Me.shpStatoAllarme, Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor) <> 33023 Then CType(Me.shpStatoAllarme, Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = ColorTranslator.FromOle(33023)
                        Else
                            ' A flag of 0 has bit 6 clear, so the alarm lamp goes back to Control
                            ' for this area's pass.
                            If Not CType(Me.shpStatoAllarme, Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor.Equals(System.Drawing.SystemColors.Control) Then CType(Me.shpStatoAllarme, Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = System.Drawing.SystemColors.Control
                        End If
                    End If
                End If
            Else
                ' Disabled frames, including those the model layout hid, show Control without
                ' reading slot 9. Only enabled frames need their pair in slot 9; a short slot 9
                ' there would hand Asc an empty string, which raises an error.
                If Not CType(Me.shpStatoA.Item(IndiceMaschera), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor.Equals(System.Drawing.SystemColors.Control) Then CType(Me.shpStatoA.Item(IndiceMaschera), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = System.Drawing.SystemColors.Control
            End If

        Next IndiceMaschera


        ' This is the first character position read from each status string for this IdZona. Every
        ' item takes two characters, and one pair covers eight items, hence the division by 8.
        ' With IdZona = 0 it is always 1, so the grid starts at the first pair. For example,
        ' IdZona = 1 with 16 items per page gives 32 \ 8 + 1 = 5, which is the third pair.
        PuntatoreByte = (IdZona * NumLineePerPagina * 2) \ 8 + 1
        'Visualizzazione
        For Nodo = 0 To IndiceBloccoDati - 1
            ' IndiceStato walks the pairs. The flag character is at IndiceStato and the data byte
            ' at IndiceStato + 1, hence Step 2. MaxLockColor is the last start position allowed,
            ' so with PuntatoreByte = 1 and MaxLockColor = 16 the loop visits 1, 3, ..., 15, which
            ' is eight pairs. The whole pair walk repeats for every slot Nodo.
            For IndiceStato = PuntatoreByte To MaxLockColor Step 2
                'lettura e preparazione dato da visualizzare
                ByteStato.Value = VB.Mid(BloccoStato(Nodo), IndiceStato, 2)

                'aggiornamento
                Select Case PaginaAttiva
                    ' The area page grid handles only CE64T and CE64TN. For any other family,
                    ' IndiceBloccoDati stays 0 and this case is never reached.
                    Case PAGINA_AREE
                        Select Case modCE64.fmainform.FamigliaCentrale

                            ' CE64T treats each pair as one area, not as a bitmap. For example,
                            ' IndiceStato 5 gives area 2, key "A03", which is drawn on ObjFrame(2)
                            ' and shpStato1(2).
                            Case Pelromex.Utils.PanelFamily.CE64T

                                'abilita o meno il frame in base all'esclusione
                                IndiceMaschera = (IndiceStato - 1) \ 2
                                ' Read again for each pair, because the model rule below may have
                                ' set it to 1 while handling the previous pair.
                                UtenteAttivo = CByte(VB.Left( _
                                    fmainform.CodiceUtenteSessione, 1))
                                ' Same rule as the area strip: user 9 sees an area only when it is
                                ' defined and has Dipendenza = 0.
                                If UtenteAttivo = 9 Then
                                    ' This uses the same key format as the area strip, and the
                                    ' grid's ObjFrame enabling follows the same Definita and
                                    ' Dipendenza rules as ObjFrameA.
                                    objArea = CentraleXMonitor.Aree( _
                                        "A" & VB6.Format(IndiceMaschera + 1, "00"))
                                    If Not objArea Is Nothing Then
                                        If objArea.Definita Then
                                            If objArea.Dipendenza = 0 Then
                                                ObjFrame(IndiceMaschera).Enabled = True
                                            Else
                                                ObjFrame(IndiceMaschera).Enabled = False
                                            End If
                                        Else
                                            ObjFrame(IndiceMaschera).Enabled = False
                                        End If
                                    Else
                                        ObjFrame(IndiceMaschera).Enabled = False
                                    End If
                                Else
                                    ' Unlike the area strip above, which tests the family, here
                                    ' the model decides. CE64 and CE64ST keep the user's digit,
                                    ' and every other model is handled as user 1.
                                    Select Case modCE64.fmainform.Modello
                                        ' CE64 and CE64ST have empty cases, which keep the digit
                                        ' read above. Every other model, CE64T included, falls to
                                        ' Case Else.
                                        Case Pelromex.Utils.PanelModel.CE64
                                        Case Pelromex.Utils.PanelModel.CE64ST
                                        Case Else
                                            ' Example: on the CE64T model with digit 4, only area
                                            ' 0 is enabled, because the digit is replaced by 1.
                                            UtenteAttivo = 1
                                    End Select

                                    ' A digit of 0 gives -1, so no area is enabled for that user.
                                    If IndiceMaschera = UtenteAttivo - 1 Then
                                        ObjFrame(IndiceMaschera).Enabled = True
                                    Else
                                        ObjFrame(IndiceMaschera).Enabled = False
                                    End If
                                End If

                                ' CE64T area lamps get width 750 twips and border 2 on their first
                                ' show after a page change.
                                If Not CType(Me.shpStato1.Item(IndiceMaschera), Microsoft.VisualBasic.PowerPacks.Shape).Visible Then
                                    ' Area lamps are 750 twips wide, five times the 150-twip lamps
                                    ' of the bitmap pages.
                                    CType(Me.shpStato1.Item(IndiceMaschera), Microsoft.VisualBasic.PowerPacks.SimpleShape).Width = VB6.TwipsToPixelsX(750)
                                    CType(Me.shpStato1.Item(IndiceMaschera), Microsoft.VisualBasic.PowerPacks.Shape).Visible = True
                                    CType(Me.shpStato1.Item(IndiceMaschera), Microsoft.VisualBasic.PowerPacks.SimpleShape).BorderWidth = 2
                                End If


                                'aree
                                If ObjFrame(IndiceMaschera).Enabled Then
                                    ' Same flag/data layout and state-to-colour table as the area
                                    ' strip above.
                                    If Asc(VB.Left(ByteStato.Value, 1)) = 1 Then
                                        ' This uses the same mask and colour table as the strip.
                                        ' For example, a data byte of &HA3 (163) gives Stato 35
                                        ' and the 33023 colour.
                                        Stato = (Asc(VB.Right(ByteStato.Value, 1)) And &H7F)
                                        Select Case Stato
                                            Case 0, 128

                                                If Not CType(Me.shpStato1.Item(IndiceMaschera), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor.Equals(System.Drawing.SystemColors.Control) Then CType(Me.shpStato1.Item(IndiceMaschera), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = System.Drawing.SystemColors.Control
                                            Case 1 To 32
                                                If ColorTranslator.ToOle(CType(Me.shpStato1.Item(IndiceMaschera), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor) <> 8454016 Then CType(Me.shpStato1.Item(IndiceMaschera), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = ColorTranslator.FromOle(8454016)
                                            Case 33
                                                If ColorTranslator.ToOle(CType(Me.shpStato1.Item(IndiceMaschera), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor) <> vbGreen Then CType(Me.shpStato1.Item(IndiceMaschera), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = ColorTranslator.FromOle(vbGreen)
                                            Case 35
                                                If ColorTranslator.ToOle(CType(Me.shpStato1.Item(IndiceMaschera), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor) <> 33023 Then CType(Me.shpStato1.Item(IndiceMaschera), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = ColorTranslator.FromOle(33023)
                                            Case 36
                                                If ColorTranslator.ToOle(CType(Me.shpStato1.Item(IndiceMaschera), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor) <> vbYellow Then CType(Me.shpStato1.Item(IndiceMaschera), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = ColorTranslator.FromOle(vbYellow)
                                            Case 38
                                                If ColorTranslator.ToOle(CType(Me.shpStato1.Item(IndiceMaschera), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor) <> 32768 Then CType(Me.shpStato1.Item(IndiceMaschera), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = ColorTranslator.FromOle(32768)
                                            Case Else
                                                If Not CType(Me.shpStato1.Item(IndiceMaschera), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor.Equals(System.Drawing.SystemColors.Control) Then CType(Me.shpStato1.Item(IndiceMaschera), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = System.Drawing.SystemColors.Control
                                        End Select

                                        If fmainform.FamigliaCentrale = Pelromex.Utils.PanelFamily.CE64TN Then
                                            ' Here the alarm bit is bit 7 of the current pair's
                                            ' data byte in ByteStato, not of the first pair of
                                            ' slot 9 as in the area strip.
                                            If (Asc(VB.Right(ByteStato.Value, 1)) And &H80) Then
                                                If ColorTranslator.ToOle(CType(Me.shpStatoAllarme, Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor) <> 33023 Then CType(Me.shpStatoAllarme, Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = ColorTranslator.FromOle(33023)
                                            Else
                                                If Not CType(Me.shpStatoAllarme, Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor.Equals(System.Drawing.SystemColors.Control) Then CType(Me.shpStatoAllarme, Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = System.Drawing.SystemColors.Control
                                            End If
                                        End If

                                    Else
                                        ' A flag other than 1 leaves the area state unknown, so
                                        ' the area lamp shows Control.
                                        If Not CType(Me.shpStato1.Item(IndiceMaschera), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor.Equals(System.Drawing.SystemColors.Control) Then CType(Me.shpStato1.Item(IndiceMaschera), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = System.Drawing.SystemColors.Control

                                        If fmainform.FamigliaCentrale = Pelromex.Utils.PanelFamily.CE64TN Then
                                            ' This tests bit 6 of the current pair's flag
                                            ' character, mirroring the strip, which tests the
                                            ' current area's flag.
                                            If (Asc(VB.Left(ByteStato.Value, 1)) And &H40) Then
                                                If ColorTranslator.ToOle(CType(Me.shpStatoAllarme, Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor) <> 33023 Then CType(Me.shpStatoAllarme, Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = ColorTranslator.FromOle(33023)
                                            Else
                                                If Not CType(Me.shpStatoAllarme, Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor.Equals(System.Drawing.SystemColors.Control) Then CType(Me.shpStatoAllarme, Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = System.Drawing.SystemColors.Control
                                            End If
                                        End If
                                    End If

                                Else
                                    ' A disabled area lamp shows Control whatever its pair holds.
                                    If Not CType(Me.shpStato1.Item(IndiceMaschera), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor.Equals(System.Drawing.SystemColors.Control) Then CType(Me.shpStato1.Item(IndiceMaschera), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = System.Drawing.SystemColors.Control
                                End If


                            ' CE64TN uses the bitmap layout on the area page: the base item is the
                            ' pair number times 8, and the installed list gates each item.
                            Case Pelromex.Utils.PanelFamily.CE64TN

                                'aree

                                IndiceMaschera = ((IndiceStato - 1) \ 2) * 8

                                ' On the CE64TN area page, IndiceMaschera is the pair number times
                                ' 8. The installed list shares character positions with the status
                                ' strings, so one IndiceStato addresses both.
                                BloccoDatiM.Value = VB.Mid(ElencoStatoA, IndiceStato, 2)

                                ' Each pair covers eight items. With MaxLockColor = 4 the two
                                ' pairs cover items 0 to 15, drawn for slots 0 to 3.
                                For Mask = 0 To 7

                                    ' An item's frame is enabled only when the installed pair's
                                    ' flag is 1 and the item's bit is set. The enable state is
                                    ' rebuilt on every Nodo pass from the same inputs, so every
                                    ' pass gives the same result.
                                    If Asc(VB.Left(BloccoDatiM.Value, 1)) = 1 Then
                                        ' Bit Mask of the data byte belongs to item IndiceMaschera
                                        ' + Mask. 2 ^ Mask gives 1, 2, 4 and so on up to 128,
                                        ' which fits in a Short. For example, a data byte of 5
                                        ' enables only base + 0 and base + 2.
                                        DatoDaSchermare = 2 ^ Mask
                                        ' ^ yields a Double, and with Option Strict Off it narrows
                                        ' into the Short DatoDaSchermare implicitly. For a single
                                        ' bit, checking that the masked value equals the mask is
                                        ' the same as checking that it is nonzero.
                                        If (Asc(VB.Right(BloccoDatiM.Value, 1)) And DatoDaSchermare) = DatoDaSchermare Then

                                            ' Enabling depends only on the installed bit here. The
                                            ' session user is not consulted on the CE64TN area
                                            ' page.
                                            ObjFrame(IndiceMaschera + Mask).Enabled = True
                                        Else
                                            ObjFrame(IndiceMaschera + Mask).Enabled = False
                                        End If
                                    Else
                                        ' An installed pair whose flag is not 1 disables all eight
                                        ' items of that pair.
                                        ObjFrame(IndiceMaschera + Mask).Enabled = False
                                    End If

                                    ' Nodo chooses the shape array: slot 0 draws on shpStato1 and
                                    ' so on up to slot 3 on shpStato4. Each array uses its own
                                    ' fill colour when the item's bit is set.
                                    Select Case Nodo
                                        ' Slot 0 (Tamper) draws on shpStato1 with fill 128 when
                                        ' its bit is set.
                                        Case 0
                                            ' Width and border are applied only on the first show
                                            ' after a page change, since the page change hides
                                            ' every lamp.
                                            If Not CType(Me.shpStato1.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.Shape).Visible Then
                                                ' Border 1 is set together with the width on first
                                                ' show. This page never raises the border for
                                                ' enabled items, unlike the lines and outputs pages.
                                                CType(Me.shpStato1.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).Width = VB6.TwipsToPixelsX(150)
                                                CType(Me.shpStato1.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).BorderWidth = 1
                                                CType(Me.shpStato1.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.Shape).Visible = True
                                            End If

                                            ' The status pair is read only for enabled items. A
                                            ' disabled item shows Control whatever its status bit
                                            ' is.
                                            If ObjFrame(IndiceMaschera + Mask).Enabled Then
                                                If Asc(VB.Left(ByteStato.Value, 1)) = 1 Then
                                                    ' This is the same single-bit mask as the enable
                                                    ' test. ByteStato is the status pair and BloccoDatiM
                                                    ' the installed pair, so they share DatoDaSchermare
                                                    ' but test different bytes.
                                                    DatoDaSchermare = 2 ^ Mask
                                                    If (Asc(VB.Right(ByteStato.Value, 1)) And DatoDaSchermare) = DatoDaSchermare Then
                                                        ' The status bit is tested only when the pair's flag
                                                        ' character is 1. Otherwise, and for a disabled
                                                        ' frame, the lamp shows Control.
                                                        If ColorTranslator.ToOle(CType(Me.shpStato1.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor) <> 128 Then CType(Me.shpStato1.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = ColorTranslator.FromOle(128)
                                                    Else
                                                        ' The bit is clear, so the lamp returns to Control.
                                                        ' It is written only when it differs, like every
                                                        ' fill here.
                                                        If Not CType(Me.shpStato1.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor.Equals(System.Drawing.SystemColors.Control) Then CType(Me.shpStato1.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = System.Drawing.SystemColors.Control
                                                    End If
                                                Else
                                                    If Not CType(Me.shpStato1.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor.Equals(System.Drawing.SystemColors.Control) Then CType(Me.shpStato1.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = System.Drawing.SystemColors.Control
                                                End If
                                            Else
                                                If Not CType(Me.shpStato1.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor.Equals(System.Drawing.SystemColors.Control) Then CType(Me.shpStato1.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = System.Drawing.SystemColors.Control
                                            End If
                                        ' Slot 1 (Sovraccarico) draws on shpStato2 with vbRed when
                                        ' its bit is set.
                                        Case 1
                                            If Not CType(Me.shpStato2.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.Shape).Visible Then
                                                CType(Me.shpStato2.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).Width = VB6.TwipsToPixelsX(150)
                                                CType(Me.shpStato2.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).BorderWidth = 1
                                                CType(Me.shpStato2.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.Shape).Visible = True
                                            End If

                                            If ObjFrame(IndiceMaschera + Mask).Enabled Then
                                                If Asc(VB.Left(ByteStato.Value, 1)) = 1 Then
                                                    DatoDaSchermare = 2 ^ Mask
                                                    If (Asc(VB.Right(ByteStato.Value, 1)) And DatoDaSchermare) = DatoDaSchermare Then
                                                        If ColorTranslator.ToOle(CType(Me.shpStato2.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor) <> vbRed Then CType(Me.shpStato2.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = ColorTranslator.FromOle(vbRed)
                                                    Else
                                                        If Not CType(Me.shpStato2.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor.Equals(System.Drawing.SystemColors.Control) Then CType(Me.shpStato2.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = System.Drawing.SystemColors.Control
                                                    End If
                                                Else
                                                    If Not CType(Me.shpStato2.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor.Equals(System.Drawing.SystemColors.Control) Then CType(Me.shpStato2.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = System.Drawing.SystemColors.Control
                                                End If
                                            Else
                                                If Not CType(Me.shpStato2.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor.Equals(System.Drawing.SystemColors.Control) Then CType(Me.shpStato2.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = System.Drawing.SystemColors.Control
                                            End If
                                        ' Slot 2 (Anomalie) draws on shpStato3 with fill 65535
                                        ' when its bit is set.
                                        Case 2
                                            If Not CType(Me.shpStato3.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.Shape).Visible Then
                                                CType(Me.shpStato3.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).Width = VB6.TwipsToPixelsX(150)
                                                CType(Me.shpStato3.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).BorderWidth = 1
                                                CType(Me.shpStato3.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.Shape).Visible = True
                                            End If

                                            If ObjFrame(IndiceMaschera + Mask).Enabled Then
                                                If Asc(VB.Left(ByteStato.Value, 1)) = 1 Then
                                                    DatoDaSchermare = 2 ^ Mask
                                                    If (Asc(VB.Right(ByteStato.Value, 1)) And DatoDaSchermare) = DatoDaSchermare Then
                                                        If ColorTranslator.ToOle(CType(Me.shpStato3.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor) <> 65535 Then CType(Me.shpStato3.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = ColorTranslator.FromOle(65535)
                                                    Else
                                                        If Not CType(Me.shpStato3.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor.Equals(System.Drawing.SystemColors.Control) Then CType(Me.shpStato3.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = System.Drawing.SystemColors.Control
                                                    End If
                                                Else
                                                    If Not CType(Me.shpStato3.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor.Equals(System.Drawing.SystemColors.Control) Then CType(Me.shpStato3.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = System.Drawing.SystemColors.Control
                                                End If
                                            Else
                                                If Not CType(Me.shpStato3.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor.Equals(System.Drawing.SystemColors.Control) Then CType(Me.shpStato3.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = System.Drawing.SystemColors.Control

                                            End If
                                        ' Slot 3 (Escluso) draws on shpStato4 with fill 32768.
                                        ' Slots past 3 have no case here, so nothing would be
                                        ' drawn for them.
                                        Case 3
                                            If Not CType(Me.shpStato4.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.Shape).Visible Then
                                                CType(Me.shpStato4.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).Width = VB6.TwipsToPixelsX(150)
                                                CType(Me.shpStato4.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).BorderWidth = 1
                                                CType(Me.shpStato4.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.Shape).Visible = True
                                            End If

                                            If ObjFrame(IndiceMaschera + Mask).Enabled Then
                                                If Asc(VB.Left(ByteStato.Value, 1)) = 1 Then
                                                    DatoDaSchermare = 2 ^ Mask
                                                    If (Asc(VB.Right(ByteStato.Value, 1)) And DatoDaSchermare) = DatoDaSchermare Then
                                                        If ColorTranslator.ToOle(CType(Me.shpStato4.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor) <> 32768 Then CType(Me.shpStato4.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = ColorTranslator.FromOle(32768)
                                                    Else
                                                        If Not CType(Me.shpStato4.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor.Equals(System.Drawing.SystemColors.Control) Then CType(Me.shpStato4.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = System.Drawing.SystemColors.Control
                                                    End If
                                                Else
                                                    If Not CType(Me.shpStato4.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor.Equals(System.Drawing.SystemColors.Control) Then CType(Me.shpStato4.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = System.Drawing.SystemColors.Control
                                                End If
                                            Else
                                                If Not CType(Me.shpStato4.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor.Equals(System.Drawing.SystemColors.Control) Then CType(Me.shpStato4.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = System.Drawing.SystemColors.Control
                                            End If
                                    End Select

                                Next Mask

                        End Select

                        'linee
                    Case PAGINA_LINEE

                        ' The pairs map to items with the two halves of each 16-bit word swapped:
                        ' pair 1 holds items 8 to 15, pair 2 holds items 0 to 7, pair 3 holds
                        ' items 24 to 31, and so on. With PuntatoreByte = 1 and MaxLockColor = 16
                        ' only pairs 1 to 8 occur, and each has a case here. A pair number with no
                        ' case leaves IndiceMaschera as the previous pair set it.
                        Select Case (IndiceStato - 1) \ 2 + 1
                            ' With IdZona = 1 and 16 items per page, PuntatoreByte is 5.
                            ' IndiceStato then runs from 5 to 15, pairs 3 to 8, and pairs 1 and 2
                            ' are not drawn. On pages with MaxLockColor = 4, the same IdZona gives
                            ' an empty loop.
                            Case 1
                                IndiceMaschera = 8
                            ' Example: IndiceStato 3 is pair 2 with base 0, so bit 3 of that pair
                            ' is item 3 and looks up "L04".
                            Case 2
                                IndiceMaschera = 0
                            Case 3
                                IndiceMaschera = 24
                            Case 4
                                IndiceMaschera = 16
                            Case 5
                                IndiceMaschera = 40
                            Case 6
                                IndiceMaschera = 32
                            Case 7
                                IndiceMaschera = 56
                            ' Pair 7 holds items 56 to 63 and pair 8 holds items 48 to 55. Item 63
                            ' is the last one the 64-element arrays can hold.
                            Case 8
                                IndiceMaschera = 48
                        End Select

                        ' The installed pair is read at the same position, so it follows the same
                        ' swapped table as the status pairs.
                        BloccoDatiM.Value = VB.Mid(ElencoStatoA, IndiceStato, 2)

                        ' For each of the eight items of this pair, the frame is enabled first,
                        ' then drawn in the column chosen by Nodo.
                        For Mask = 0 To 7

                            ' A line's frame is enabled only when its installed bit is set and its
                            ' record exists with a nonzero Area. User 9 then always sees it. Any
                            ' other user sees it when Area equals their digit, or when that area's
                            ' Dipendenza has their bit set.
                            If Asc(VB.Left(BloccoDatiM.Value, 1)) = 1 Then
                                ' Bit Mask of the installed data byte. A clear bit disables the
                                ' frame without looking up the line record.
                                DatoDaSchermare = 2 ^ Mask
                                If (Asc(VB.Right(BloccoDatiM.Value, 1)) And DatoDaSchermare) = DatoDaSchermare Then
                                    ' With eight slots drawn, this read and the Linee lookup
                                    ' repeat eight times per installed item on each refresh, once
                                    ' per Nodo.
                                    UtenteAttivo = CByte(VB.Left( _
                                        fmainform.CodiceUtenteSessione, 1))
                                    ' The line number is 1-based on at least two digits, so item 8
                                    ' + 0 looks up "L09". A missing record disables the frame.
                                    Linea = CentraleXMonitor.Linee( _
                                        "L" & VB6.Format(IndiceMaschera + 1 + Mask, "00"))
                                    ' A missing line record disables the frame through the Else
                                    ' further down.
                                    If Not (Linea Is Nothing) Then
                                        ' Area 0 disables the frame before the user check, so even
                                        ' user 9 does not see a line whose Area is 0.
                                        If Linea.Area = 0 Then
                                            ObjFrame(IndiceMaschera + Mask).Enabled = False
                                        Else
                                            ' User 9 sees every line with a nonzero Area. The area
                                            ' record is not consulted for user 9 on this page.
                                            If UtenteAttivo = 9 Then
                                                ObjFrame(IndiceMaschera + Mask).Enabled = True
                                            Else

                                                ' On CE64TN every non-9 user is checked as user 1,
                                                ' both for the direct area match and for the
                                                ' Dipendenza bit.
                                                If fmainform.FamigliaCentrale = Pelromex.Utils.PanelFamily.CE64TN Then
                                                    ' The override affects only this item's check. The
                                                    ' next installed item reads the session digit again.
                                                    UtenteAttivo = 1
                                                End If

                                                ' Example: digit 2 and a line with Area 2 is enabled
                                                ' directly, without reading the area record.
                                                If UtenteAttivo = Linea.Area Then
                                                    ObjFrame(IndiceMaschera + Mask).Enabled = True
                                                Else
                                                    '23/02/11 inizio
                                                    objArea = CentraleXMonitor.Aree( _
                                                        "A" & VB6.Format(Linea.Area, "00"))
                                                    ' The key is built from the line's own Area; for
                                                    ' example, Area 3 gives "A03". A missing area record
                                                    ' disables the frame.
                                                    If Not (objArea Is Nothing) Then
                                                        ' Bit UtenteAttivo - 1 of the line's area Dipendenza
                                                        ' grants access. User 3 needs bit value 4, so an
                                                        ' area with Dipendenza = 5 lets users 1 and 3 see
                                                        ' its lines.
                                                        If (objArea.Dipendenza And ((2 ^ (UtenteAttivo - 1)))) = (2 ^ (UtenteAttivo - 1)) Then
                                                            ' Access is granted through the line area's
                                                            ' Dipendenza bit for this user, even though the Area
                                                            ' differs from the user's digit.
                                                            ObjFrame(IndiceMaschera + Mask).Enabled = True
                                                        Else
                                                            ObjFrame(IndiceMaschera + Mask).Enabled = False
                                                        End If
                                                    Else
                                                        ObjFrame(IndiceMaschera + Mask).Enabled = False
                                                    End If
                                                    '23/02/11 fine
                                                End If
                                            End If
                                        End If
                                    Else
                                        ' There is no line record for this installed item, so its
                                        ' frame is disabled.
                                        ObjFrame(IndiceMaschera + Mask).Enabled = False
                                    End If
                                Else
                                    ' The item's installed bit is clear, so its frame is disabled
                                    ' without a lookup.
                                    ObjFrame(IndiceMaschera + Mask).Enabled = False
                                End If
                            Else
                                ' The installed pair's flag is not 1, so all eight items of the
                                ' pair are disabled.
                                ObjFrame(IndiceMaschera + Mask).Enabled = False
                            End If

                            ' The column mapping on this page skips shpStato5 and shpStato10: Nodo
                            ' 0 to 3 draw on shpStato1 to shpStato4, and Nodo 4 to 7 draw on
                            ' shpStato6 to shpStato9.
                            Select Case Nodo
                                ' Slot 0 (InAllarme) draws vbRed on shpStato1. The module pages
                                ' fill the same array with 128, so a colour belongs to the page's
                                ' column, not to the array.
                                Case 0
                                    ' On first show, only the width is set. The border is set just
                                    ' below from the enable state and is checked on every refresh.
                                    If Not CType(Me.shpStato1.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.Shape).Visible Then
                                        CType(Me.shpStato1.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).Width = VB6.TwipsToPixelsX(150)
                                        CType(Me.shpStato1.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.Shape).Visible = True
                                    End If

                                    ' Enabled lines get border 2 first, then a fill that depends
                                    ' on the status pair's flag and bit.
                                    If ObjFrame(IndiceMaschera + Mask).Enabled Then
                                        ' Border 2 marks an enabled line and border 1 a disabled
                                        ' one, so the border shows enablement even when the fill
                                        ' is Control.
                                        If CType(Me.shpStato1.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).BorderWidth <> 2 Then CType(Me.shpStato1.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).BorderWidth = 2
                                        ' The status bit is tested only when the status pair's
                                        ' flag is 1. Otherwise the lamp shows Control.
                                        If Asc(VB.Left(ByteStato.Value, 1)) = 1 Then
                                            DatoDaSchermare = 2 ^ Mask
                                            If (Asc(VB.Right(ByteStato.Value, 1)) And DatoDaSchermare) = DatoDaSchermare Then
                                                If ColorTranslator.ToOle(CType(Me.shpStato1.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor) <> vbRed Then CType(Me.shpStato1.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = ColorTranslator.FromOle(vbRed)
                                            Else
                                                If Not CType(Me.shpStato1.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor.Equals(System.Drawing.SystemColors.Control) Then CType(Me.shpStato1.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = System.Drawing.SystemColors.Control
                                            End If
                                        Else
                                            If Not CType(Me.shpStato1.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor.Equals(System.Drawing.SystemColors.Control) Then CType(Me.shpStato1.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = System.Drawing.SystemColors.Control
                                        End If
                                    Else
                                        ' For a disabled line, the fill is reset to Control only
                                        ' in the same step that changes the border to 1.
                                        If CType(Me.shpStato1.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).BorderWidth <> 1 Then
                                            CType(Me.shpStato1.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).BorderWidth = 1
                                            CType(Me.shpStato1.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = System.Drawing.SystemColors.Control
                                        End If
                                    End If
                                ' Slot 1 (Tamper) draws on shpStato2 with fill 128 when its bit is
                                ' set.
                                Case 1
                                    If Not CType(Me.shpStato2.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.Shape).Visible Then
                                        CType(Me.shpStato2.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).Width = VB6.TwipsToPixelsX(150)
                                        CType(Me.shpStato2.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.Shape).Visible = True
                                    End If
                                    If ObjFrame(IndiceMaschera + Mask).Enabled Then
                                        If CType(Me.shpStato2.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).BorderWidth <> 2 Then CType(Me.shpStato2.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).BorderWidth = 2
                                        If Asc(VB.Left(ByteStato.Value, 1)) = 1 Then
                                            DatoDaSchermare = 2 ^ Mask
                                            If (Asc(VB.Right(ByteStato.Value, 1)) And DatoDaSchermare) = DatoDaSchermare Then
                                                If ColorTranslator.ToOle(CType(Me.shpStato2.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor) <> 128 Then CType(Me.shpStato2.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = ColorTranslator.FromOle(128)
                                            Else
                                                If Not CType(Me.shpStato2.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor.Equals(System.Drawing.SystemColors.Control) Then CType(Me.shpStato2.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = System.Drawing.SystemColors.Control
                                            End If
                                        Else
                                            If Not CType(Me.shpStato2.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor.Equals(System.Drawing.SystemColors.Control) Then CType(Me.shpStato2.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = System.Drawing.SystemColors.Control
                                        End If
                                    Else
                                        If CType(Me.shpStato2.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).BorderWidth <> 1 Then
                                            CType(Me.shpStato2.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).BorderWidth = 1
                                            CType(Me.shpStato2.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = System.Drawing.SystemColors.Control
                                        End If
                                    End If
                                ' Slot 2 (Inserite) draws on shpStato3 with fill 8421504 when its
                                ' bit is set.
                                Case 2
                                    If Not CType(Me.shpStato3.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.Shape).Visible Then
                                        CType(Me.shpStato3.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).Width = VB6.TwipsToPixelsX(150)
                                        CType(Me.shpStato3.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.Shape).Visible = True
                                    End If
                                    If ObjFrame(IndiceMaschera + Mask).Enabled Then
                                        If CType(Me.shpStato3.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).BorderWidth <> 2 Then CType(Me.shpStato3.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).BorderWidth = 2
                                        If Asc(VB.Left(ByteStato.Value, 1)) = 1 Then
                                            DatoDaSchermare = 2 ^ Mask
                                            If (Asc(VB.Right(ByteStato.Value, 1)) And DatoDaSchermare) = DatoDaSchermare Then
                                                If ColorTranslator.ToOle(CType(Me.shpStato3.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor) <> 8421504 Then CType(Me.shpStato3.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = ColorTranslator.FromOle(8421504)
                                            Else
                                                If Not CType(Me.shpStato3.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor.Equals(System.Drawing.SystemColors.Control) Then CType(Me.shpStato3.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = System.Drawing.SystemColors.Control
                                            End If
                                        Else
                                            If Not CType(Me.shpStato3.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor.Equals(System.Drawing.SystemColors.Control) Then CType(Me.shpStato3.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = System.Drawing.SystemColors.Control
                                        End If
                                    Else
                                        If CType(Me.shpStato3.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).BorderWidth <> 1 Then
                                            CType(Me.shpStato3.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).BorderWidth = 1
                                            CType(Me.shpStato3.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = System.Drawing.SystemColors.Control
                                        End If
                                    End If
                                ' Slot 3 (LineeAperte) draws vbGreen on shpStato4. For a disabled
                                ' lamp, this column checks border and fill separately, so its fill
                                ' returns to Control even when the border is already 1.
                                Case 3
                                    If Not CType(Me.shpStato4.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.Shape).Visible Then
                                        CType(Me.shpStato4.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).Width = VB6.TwipsToPixelsX(150)
                                        CType(Me.shpStato4.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.Shape).Visible = True
                                    End If
                                    If ObjFrame(IndiceMaschera + Mask).Enabled Then
                                        If CType(Me.shpStato4.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).BorderWidth <> 2 Then CType(Me.shpStato4.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).BorderWidth = 2
                                        If Asc(VB.Left(ByteStato.Value, 1)) = 1 Then
                                            DatoDaSchermare = 2 ^ Mask
                                            If (Asc(VB.Right(ByteStato.Value, 1)) And DatoDaSchermare) = DatoDaSchermare Then
                                                If ColorTranslator.ToOle(CType(Me.shpStato4.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor) <> vbGreen Then CType(Me.shpStato4.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = ColorTranslator.FromOle(vbGreen)
                                            Else
                                                If Not CType(Me.shpStato4.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor.Equals(System.Drawing.SystemColors.Control) Then CType(Me.shpStato4.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = System.Drawing.SystemColors.Control
                                            End If
                                        Else
                                            If Not CType(Me.shpStato4.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor.Equals(System.Drawing.SystemColors.Control) Then CType(Me.shpStato4.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = System.Drawing.SystemColors.Control
                                        End If
                                    Else
                                        If CType(Me.shpStato4.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).BorderWidth <> 1 Then CType(Me.shpStato4.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).BorderWidth = 1
                                        If Not CType(Me.shpStato4.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor.Equals(System.Drawing.SystemColors.Control) Then CType(Me.shpStato4.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = System.Drawing.SystemColors.Control
                                    End If
                                ' Slot 4 (Escluse) draws on shpStato6 with fill 32768. shpStato5
                                ' is skipped on this page.
                                Case 4
                                    If Not CType(Me.shpStato6.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.Shape).Visible Then
                                        CType(Me.shpStato6.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).Width = VB6.TwipsToPixelsX(150)
                                        CType(Me.shpStato6.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.Shape).Visible = True
                                    End If
                                    If ObjFrame(IndiceMaschera + Mask).Enabled Then
                                        If CType(Me.shpStato6.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).BorderWidth <> 2 Then CType(Me.shpStato6.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).BorderWidth = 2
                                        If Asc(VB.Left(ByteStato.Value, 1)) = 1 Then
                                            DatoDaSchermare = 2 ^ Mask
                                            If (Asc(VB.Right(ByteStato.Value, 1)) And DatoDaSchermare) = DatoDaSchermare Then
                                                If ColorTranslator.ToOle(CType(Me.shpStato6.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor) <> 32768 Then CType(Me.shpStato6.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = ColorTranslator.FromOle(32768)
                                            Else
                                                If Not CType(Me.shpStato6.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor.Equals(System.Drawing.SystemColors.Control) Then CType(Me.shpStato6.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = System.Drawing.SystemColors.Control
                                            End If
                                        Else
                                            If Not CType(Me.shpStato6.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor.Equals(System.Drawing.SystemColors.Control) Then CType(Me.shpStato6.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = System.Drawing.SystemColors.Control
                                        End If
                                    Else
                                        If CType(Me.shpStato6.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).BorderWidth <> 1 Then
                                            CType(Me.shpStato6.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).BorderWidth = 1
                                            CType(Me.shpStato6.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = System.Drawing.SystemColors.Control
                                        End If
                                    End If
                                ' Slot 5 (InTest) draws on shpStato7 with vbBlue when its bit is
                                ' set.
                                Case 5
                                    If Not CType(Me.shpStato7.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.Shape).Visible Then
                                        CType(Me.shpStato7.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).Width = VB6.TwipsToPixelsX(150)
                                        CType(Me.shpStato7.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.Shape).Visible = True
                                    End If
                                    If ObjFrame(IndiceMaschera + Mask).Enabled Then
                                        If CType(Me.shpStato7.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).BorderWidth <> 2 Then CType(Me.shpStato7.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).BorderWidth = 2
                                        If Asc(VB.Left(ByteStato.Value, 1)) = 1 Then
                                            DatoDaSchermare = 2 ^ Mask
                                            If (Asc(VB.Right(ByteStato.Value, 1)) And DatoDaSchermare) = DatoDaSchermare Then
                                                If ColorTranslator.ToOle(CType(Me.shpStato7.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor) <> vbBlue Then CType(Me.shpStato7.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = ColorTranslator.FromOle(vbBlue)
                                            Else
                                                If Not CType(Me.shpStato7.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor.Equals(System.Drawing.SystemColors.Control) Then CType(Me.shpStato7.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = System.Drawing.SystemColors.Control
                                            End If
                                        Else
                                            If Not CType(Me.shpStato7.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor.Equals(System.Drawing.SystemColors.Control) Then CType(Me.shpStato7.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = System.Drawing.SystemColors.Control
                                        End If
                                    Else
                                        If CType(Me.shpStato7.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).BorderWidth <> 1 Then
                                            CType(Me.shpStato7.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).BorderWidth = 1
                                            CType(Me.shpStato7.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = System.Drawing.SystemColors.Control
                                        End If
                                    End If
                                ' Slot 6 (TempoUscita) draws on shpStato8 with fill 33023 when its
                                ' bit is set.
                                Case 6
                                    If Not CType(Me.shpStato8.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.Shape).Visible Then
                                        CType(Me.shpStato8.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).Width = VB6.TwipsToPixelsX(150)
                                        CType(Me.shpStato8.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.Shape).Visible = True
                                    End If
                                    If ObjFrame(IndiceMaschera + Mask).Enabled Then
                                        If CType(Me.shpStato8.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).BorderWidth <> 2 Then CType(Me.shpStato8.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).BorderWidth = 2
                                        If Asc(VB.Left(ByteStato.Value, 1)) = 1 Then
                                            DatoDaSchermare = 2 ^ Mask
                                            If (Asc(VB.Right(ByteStato.Value, 1)) And DatoDaSchermare) = DatoDaSchermare Then
                                                If ColorTranslator.ToOle(CType(Me.shpStato8.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor) <> 33023 Then CType(Me.shpStato8.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = ColorTranslator.FromOle(33023)
                                            Else
                                                If Not CType(Me.shpStato8.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor.Equals(System.Drawing.SystemColors.Control) Then CType(Me.shpStato8.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = System.Drawing.SystemColors.Control
                                            End If
                                        Else
                                            If Not CType(Me.shpStato8.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor.Equals(System.Drawing.SystemColors.Control) Then CType(Me.shpStato8.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = System.Drawing.SystemColors.Control
                                        End If
                                    Else
                                        If CType(Me.shpStato8.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).BorderWidth <> 1 Then
                                            CType(Me.shpStato8.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).BorderWidth = 1
                                            CType(Me.shpStato8.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = System.Drawing.SystemColors.Control
                                        End If
                                    End If
                                ' Slot 7 (TempoIngresso) draws on shpStato9 with vbYellow. This is
                                ' the last column the lines page uses.
                                Case 7
                                    If Not CType(Me.shpStato9.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.Shape).Visible Then
                                        CType(Me.shpStato9.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).Width = VB6.TwipsToPixelsX(150)
                                        CType(Me.shpStato9.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.Shape).Visible = True
                                    End If
                                    If ObjFrame(IndiceMaschera + Mask).Enabled Then
                                        If CType(Me.shpStato9.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).BorderWidth <> 2 Then CType(Me.shpStato9.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).BorderWidth = 2
                                        If Asc(VB.Left(ByteStato.Value, 1)) = 1 Then
                                            DatoDaSchermare = 2 ^ Mask
                                            If (Asc(VB.Right(ByteStato.Value, 1)) And DatoDaSchermare) = DatoDaSchermare Then
                                                If ColorTranslator.ToOle(CType(Me.shpStato9.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor) <> vbYellow Then CType(Me.shpStato9.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = ColorTranslator.FromOle(vbYellow)
                                            Else
                                                If Not CType(Me.shpStato9.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor.Equals(System.Drawing.SystemColors.Control) Then CType(Me.shpStato9.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = System.Drawing.SystemColors.Control
                                            End If
                                        Else
                                            If Not CType(Me.shpStato9.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor.Equals(System.Drawing.SystemColors.Control) Then CType(Me.shpStato9.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = System.Drawing.SystemColors.Control
                                        End If
                                    Else
                                        If CType(Me.shpStato9.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).BorderWidth <> 1 Then
                                            CType(Me.shpStato9.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).BorderWidth = 1
                                            CType(Me.shpStato9.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = System.Drawing.SystemColors.Control
                                        End If
                                    End If
                            End Select

                        Next Mask

                        'uscite
                    Case PAGINA_USCITE
                        ' This page uses the same swapped-word mapping as the lines page. With
                        ' PuntatoreByte = 1 and MaxLockColor = 12 only pairs 1 to 6 occur,
                        ' covering items 0 to 47, and each has a case here.
                        Select Case (IndiceStato - 1) \ 2 + 1
                            ' Example: IndiceStato 1 is pair 1 with base 8, so bit 0 is item 8 and
                            ' looks up output "U09".
                            Case 1
                                IndiceMaschera = 8
                            Case 2
                                IndiceMaschera = 0
                            Case 3
                                IndiceMaschera = 24
                            Case 4
                                IndiceMaschera = 16
                            Case 5
                                IndiceMaschera = 40
                            Case 6
                                ' Pair 6 holds items 32 to 39, the last pair that MaxLockColor =
                                ' 12 reaches.
                                IndiceMaschera = 32
                        End Select

                        ' The installed pair is read at the same position, so installed bits
                        ' follow the same swapped table.
                        BloccoDatiM.Value = VB.Mid(ElencoStatoA, IndiceStato, 2)

                        For Mask = 0 To 7

                            ' The same installed-pair flag check as the lines page. A flag other
                            ' than 1 disables all eight items.
                            If Asc(VB.Left(BloccoDatiM.Value, 1)) = 1 Then
                                DatoDaSchermare = 2 ^ Mask
                                If (Asc(VB.Right(BloccoDatiM.Value, 1)) And DatoDaSchermare) = DatoDaSchermare Then
                                    ' Read again for each installed item, because the CE64TN
                                    ' override below changes only this local copy.
                                    UtenteAttivo = CByte(VB.Left( _
                                        fmainform.CodiceUtenteSessione, 1))
                                    ' The output number is 1-based on at least two digits, so item
                                    ' 8 + 0 looks up "U09". A missing record disables the frame.
                                    Uscita = CentraleXMonitor.Uscite( _
                                        "U" & VB6.Format(IndiceMaschera + 1 + Mask, "00"))

                                    ' A missing output record disables the frame through the Else
                                    ' further down.
                                    If Not Uscita Is Nothing Then
                                        ' Area 0 disables the output before the user check, so
                                        ' even user 9 does not see it.
                                        If Uscita.Area = 0 Then
                                            ObjFrame(IndiceMaschera + Mask).Enabled = False

                                        Else

                                            ' User 9 sees every output with a nonzero Area.
                                            If UtenteAttivo = 9 Then
                                                ObjFrame(IndiceMaschera + Mask).Enabled = True
                                            Else


                                                ' On CE64TN every non-9 user is checked as user 1
                                                ' against the output's Area.
                                                If fmainform.FamigliaCentrale = Pelromex.Utils.PanelFamily.CE64TN Then
                                                    ' The override affects only this item. The next
                                                    ' installed item reads the session digit again.
                                                    UtenteAttivo = 1
                                                End If


                                                ' A direct match between the user's digit and the
                                                ' output's Area enables the frame.
                                                If UtenteAttivo = Uscita.Area Then
                                                    ObjFrame(IndiceMaschera + Mask).Enabled = True
                                                ElseIf Uscita.Area = &HFF Then
                                                    ' Area &HFF (255) enables the output for any digit;
                                                    ' for example, digit 2 sees an output whose Area is
                                                    ' 255. This test runs only after the direct match
                                                    ' fails, and Area 0 has already been rejected.
                                                    ObjFrame(IndiceMaschera + Mask).Enabled = True
                                                Else
                                                    ' Any other Area disables the output. Unlike the
                                                    ' lines page, outputs have no Dipendenza check.
                                                    ObjFrame(IndiceMaschera + Mask).Enabled = False
                                                End If
                                            End If
                                        End If
                                    Else
                                        ObjFrame(IndiceMaschera + Mask).Enabled = False
                                    End If
                                Else
                                    ObjFrame(IndiceMaschera + Mask).Enabled = False
                                End If
                            Else
                                ObjFrame(IndiceMaschera + Mask).Enabled = False
                            End If

                            ' Outputs use three columns: Nodo 0 to 2 draw on shpStato1 to
                            ' shpStato3. Any other Nodo hides the matching shpStato5 lamp instead
                            ' of filling it.
                            Select Case Nodo
                                ' Slot 0 (Attive) draws vbRed on shpStato1, with border 2 when
                                ' enabled and border 1 when disabled, as on the lines page.
                                Case 0
                                    If Not CType(Me.shpStato1.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.Shape).Visible Then
                                        CType(Me.shpStato1.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).Width = VB6.TwipsToPixelsX(150)
                                        CType(Me.shpStato1.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.Shape).Visible = True
                                    End If

                                    If ObjFrame(IndiceMaschera + Mask).Enabled Then

                                        If CType(Me.shpStato1.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).BorderWidth <> 2 Then CType(Me.shpStato1.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).BorderWidth = 2
                                        If Asc(VB.Left(ByteStato.Value, 1)) = 1 Then
                                            DatoDaSchermare = 2 ^ Mask
                                            If (Asc(VB.Right(ByteStato.Value, 1)) And DatoDaSchermare) = DatoDaSchermare Then
                                                If ColorTranslator.ToOle(CType(Me.shpStato1.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor) <> vbRed Then CType(Me.shpStato1.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = ColorTranslator.FromOle(vbRed)
                                            Else
                                                If Not CType(Me.shpStato1.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor.Equals(System.Drawing.SystemColors.Control) Then CType(Me.shpStato1.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = System.Drawing.SystemColors.Control
                                            End If
                                        Else

                                            If Not CType(Me.shpStato1.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor.Equals(System.Drawing.SystemColors.Control) Then CType(Me.shpStato1.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = System.Drawing.SystemColors.Control

                                        End If
                                    Else
                                        If CType(Me.shpStato1.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).BorderWidth <> 1 Then
                                            CType(Me.shpStato1.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).BorderWidth = 1
                                            CType(Me.shpStato1.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = System.Drawing.SystemColors.Control
                                        End If
                                    End If
                                ' Slot 1 (Escluse) draws on shpStato2 with fill 32768 when its bit
                                ' is set.
                                Case 1
                                    If Not CType(Me.shpStato2.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.Shape).Visible Then
                                        CType(Me.shpStato2.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).Width = VB6.TwipsToPixelsX(150)
                                        CType(Me.shpStato2.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.Shape).Visible = True
                                    End If
                                    If ObjFrame(IndiceMaschera + Mask).Enabled Then
                                        If CType(Me.shpStato2.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).BorderWidth <> 2 Then CType(Me.shpStato2.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).BorderWidth = 2
                                        If Asc(VB.Left(ByteStato.Value, 1)) = 1 Then
                                            DatoDaSchermare = 2 ^ Mask
                                            If (Asc(VB.Right(ByteStato.Value, 1)) And DatoDaSchermare) = DatoDaSchermare Then
                                                If ColorTranslator.ToOle(CType(Me.shpStato2.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor) <> 32768 Then CType(Me.shpStato2.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = ColorTranslator.FromOle(32768)
                                            Else
                                                If Not CType(Me.shpStato2.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor.Equals(System.Drawing.SystemColors.Control) Then CType(Me.shpStato2.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = System.Drawing.SystemColors.Control
                                            End If
                                        Else
                                            If Not CType(Me.shpStato2.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor.Equals(System.Drawing.SystemColors.Control) Then CType(Me.shpStato2.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = System.Drawing.SystemColors.Control
                                        End If
                                    Else
                                        If CType(Me.shpStato2.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).BorderWidth <> 1 Then
                                            CType(Me.shpStato2.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).BorderWidth = 1
                                            CType(Me.shpStato2.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = System.Drawing.SystemColors.Control
                                        End If
                                    End If
                                ' Slot 2 (AttiveM) draws on shpStato3 with fill 65535 when its bit
                                ' is set.
                                Case 2
                                    If Not CType(Me.shpStato3.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.Shape).Visible Then
                                        CType(Me.shpStato3.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).Width = VB6.TwipsToPixelsX(150)
                                        CType(Me.shpStato3.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.Shape).Visible = True
                                    End If
                                    If ObjFrame(IndiceMaschera + Mask).Enabled Then
                                        If CType(Me.shpStato3.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).BorderWidth <> 2 Then CType(Me.shpStato3.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).BorderWidth = 2
                                        If Asc(VB.Left(ByteStato.Value, 1)) = 1 Then
                                            DatoDaSchermare = 2 ^ Mask
                                            If (Asc(VB.Right(ByteStato.Value, 1)) And DatoDaSchermare) = DatoDaSchermare Then
                                                If ColorTranslator.ToOle(CType(Me.shpStato3.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor) <> 65535 Then CType(Me.shpStato3.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = ColorTranslator.FromOle(65535)
                                            Else
                                                If Not CType(Me.shpStato3.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor.Equals(System.Drawing.SystemColors.Control) Then CType(Me.shpStato3.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = System.Drawing.SystemColors.Control
                                            End If
                                        Else
                                            If Not CType(Me.shpStato3.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor.Equals(System.Drawing.SystemColors.Control) Then CType(Me.shpStato3.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = System.Drawing.SystemColors.Control
                                        End If
                                    Else
                                        If CType(Me.shpStato3.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).BorderWidth <> 1 Then
                                            CType(Me.shpStato3.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).BorderWidth = 1
                                            CType(Me.shpStato3.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = System.Drawing.SystemColors.Control
                                        End If
                                    End If
                                Case Else
                                    ' Only a visible lamp is touched, and it is reset to border 1
                                    ' and a width of 150 twips as it is hidden.
                                    If CType(Me.shpStato5.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.Shape).Visible Then
                                        CType(Me.shpStato5.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.Shape).Visible = False
                                        CType(Me.shpStato5.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).BorderWidth = 1
                                        CType(Me.shpStato5.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).Width = VB6.TwipsToPixelsX(150)
                                    End If
                            End Select
                        Next Mask
                    ' These four pages share one layout: bitmap pairs, an installed list in
                    ' ElencoStatoA, and four columns, shpStato1 to shpStato4. Here a frame's
                    ' enable state depends only on the installed bit, never on the session user.
                    Case PAGINA_TASTIERE, PAGINA_INSERITORI, PAGINA_MODULI_LINEE, PAGINA_MODULI_USCITE
                        'abilita o meno il frame in base all'esclusione
                        IndiceMaschera = ((IndiceStato - 1) \ 2) * 8
                        ' Example: IndiceStato 3 gives base 8, so the pair covers items 8 to 15.
                        ' The mapping is linear, unlike the swapped table of the lines and outputs
                        ' pages.
                        BloccoDatiM.Value = VB.Mid(ElencoStatoA, IndiceStato, 2)

                        ' For each of the eight items of this pair, the frame is enabled, then
                        ' drawn in the column chosen by Nodo.
                        For Mask = 0 To 7

                            ' On these pages the frame follows the installed bit alone. The flag
                            ' must be 1 and the item's bit set, otherwise the frame is disabled.
                            If Asc(VB.Left(BloccoDatiM.Value, 1)) = 1 Then
                                ' A single-bit mask of the installed data byte. For example, a
                                ' byte of 3 enables only base + 0 and base + 1.
                                DatoDaSchermare = 2 ^ Mask
                                If (Asc(VB.Right(BloccoDatiM.Value, 1)) And DatoDaSchermare) = DatoDaSchermare Then
                                    ' An installed item is enabled whatever the session user or
                                    ' area, and no record is looked up.
                                    ObjFrame(IndiceMaschera + Mask).Enabled = True
                                Else
                                    ' The installed bit is clear, so the frame is disabled and the
                                    ' lamp below shows Control.
                                    ObjFrame(IndiceMaschera + Mask).Enabled = False
                                End If
                            Else
                                ' The installed pair's flag is not 1, so every item of the pair is
                                ' disabled.
                                ObjFrame(IndiceMaschera + Mask).Enabled = False
                            End If

                            ' Nodo 0 to 3 map to shpStato1 to shpStato4. Slots 4 and 5 have no
                            ' case and would draw nothing.
                            Select Case Nodo
                                ' Slot 0 (Tamper) draws on shpStato1 with fill 128 when its bit is
                                ' set.
                                Case 0
                                    ' Width and border are applied only on the first show after a
                                    ' page change, because the page change hides every lamp.
                                    If Not CType(Me.shpStato1.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.Shape).Visible Then
                                        CType(Me.shpStato1.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).Width = VB6.TwipsToPixelsX(150)
                                        CType(Me.shpStato1.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).BorderWidth = 1
                                        CType(Me.shpStato1.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.Shape).Visible = True
                                    End If

                                    ' A disabled item always shows Control. An enabled one shows
                                    ' its column colour only while its status bit is set.
                                    If ObjFrame(IndiceMaschera + Mask).Enabled Then
                                        ' The status bit is tested only when the status pair's
                                        ' flag is 1. Otherwise an enabled item shows Control.
                                        If Asc(VB.Left(ByteStato.Value, 1)) = 1 Then
                                            DatoDaSchermare = 2 ^ Mask
                                            If (Asc(VB.Right(ByteStato.Value, 1)) And DatoDaSchermare) = DatoDaSchermare Then
                                                If ColorTranslator.ToOle(CType(Me.shpStato1.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor) <> 128 Then CType(Me.shpStato1.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = ColorTranslator.FromOle(128)
                                            Else
                                                If Not CType(Me.shpStato1.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor.Equals(System.Drawing.SystemColors.Control) Then CType(Me.shpStato1.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = System.Drawing.SystemColors.Control
                                            End If
                                        Else
                                            If Not CType(Me.shpStato1.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor.Equals(System.Drawing.SystemColors.Control) Then CType(Me.shpStato1.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = System.Drawing.SystemColors.Control
                                        End If
                                    Else
                                        ' A disabled item shows Control. Its border stays at the 1
                                        ' set on first show, since these pages never set border 2.
                                        If Not CType(Me.shpStato1.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor.Equals(System.Drawing.SystemColors.Control) Then CType(Me.shpStato1.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = System.Drawing.SystemColors.Control
                                    End If
                                ' Slot 1 (Sovraccarico) draws on shpStato2 with vbRed when its bit
                                ' is set.
                                Case 1
                                    If Not CType(Me.shpStato2.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.Shape).Visible Then
                                        CType(Me.shpStato2.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).Width = VB6.TwipsToPixelsX(150)
                                        CType(Me.shpStato2.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).BorderWidth = 1
                                        CType(Me.shpStato2.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.Shape).Visible = True
                                    End If
                                    If ObjFrame(IndiceMaschera + Mask).Enabled Then
                                        If Asc(VB.Left(ByteStato.Value, 1)) = 1 Then
                                            DatoDaSchermare = 2 ^ Mask
                                            If (Asc(VB.Right(ByteStato.Value, 1)) And DatoDaSchermare) = DatoDaSchermare Then
                                                If ColorTranslator.ToOle(CType(Me.shpStato2.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor) <> vbRed Then CType(Me.shpStato2.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = ColorTranslator.FromOle(vbRed)
                                            Else
                                                If Not CType(Me.shpStato2.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor.Equals(System.Drawing.SystemColors.Control) Then CType(Me.shpStato2.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = System.Drawing.SystemColors.Control
                                            End If
                                        Else
                                            If Not CType(Me.shpStato2.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor.Equals(System.Drawing.SystemColors.Control) Then CType(Me.shpStato2.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = System.Drawing.SystemColors.Control
                                        End If
                                    Else
                                        If Not CType(Me.shpStato2.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor.Equals(System.Drawing.SystemColors.Control) Then CType(Me.shpStato2.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = System.Drawing.SystemColors.Control
                                    End If
                                ' Slot 2 (Anomalie) draws on shpStato3 with fill 65535 when its
                                ' bit is set.
                                Case 2
                                    If Not CType(Me.shpStato3.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.Shape).Visible Then
                                        CType(Me.shpStato3.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).Width = VB6.TwipsToPixelsX(150)
                                        CType(Me.shpStato3.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).BorderWidth = 1
                                        CType(Me.shpStato3.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.Shape).Visible = True
                                    End If
                                    If ObjFrame(IndiceMaschera + Mask).Enabled Then
                                        If Asc(VB.Left(ByteStato.Value, 1)) = 1 Then
                                            DatoDaSchermare = 2 ^ Mask
                                            If (Asc(VB.Right(ByteStato.Value, 1)) And DatoDaSchermare) = DatoDaSchermare Then
                                                If ColorTranslator.ToOle(CType(Me.shpStato3.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor) <> 65535 Then CType(Me.shpStato3.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = ColorTranslator.FromOle(65535)
                                            Else
                                                If Not CType(Me.shpStato3.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor.Equals(System.Drawing.SystemColors.Control) Then CType(Me.shpStato3.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = System.Drawing.SystemColors.Control
                                            End If
                                        Else
                                            If Not CType(Me.shpStato3.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor.Equals(System.Drawing.SystemColors.Control) Then CType(Me.shpStato3.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = System.Drawing.SystemColors.Control
                                        End If
                                    Else
                                        If Not CType(Me.shpStato3.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor.Equals(System.Drawing.SystemColors.Control) Then CType(Me.shpStato3.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = System.Drawing.SystemColors.Control
                                    End If
                                ' Slot 3 (Escluso) draws on shpStato4 with fill 32768, the last
                                ' column these pages draw.
                                Case 3
                                    If Not CType(Me.shpStato4.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.Shape).Visible Then
                                        CType(Me.shpStato4.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).Width = VB6.TwipsToPixelsX(150)
                                        CType(Me.shpStato4.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).BorderWidth = 1
                                        CType(Me.shpStato4.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.Shape).Visible = True
                                    End If
                                    If ObjFrame(IndiceMaschera + Mask).Enabled Then
                                        If Asc(VB.Left(ByteStato.Value, 1)) = 1 Then
                                            DatoDaSchermare = 2 ^ Mask
                                            If (Asc(VB.Right(ByteStato.Value, 1)) And DatoDaSchermare) = DatoDaSchermare Then
                                                If ColorTranslator.ToOle(CType(Me.shpStato4.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor) <> 32768 Then CType(Me.shpStato4.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = ColorTranslator.FromOle(32768)
                                            Else
                                                If Not CType(Me.shpStato4.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor.Equals(System.Drawing.SystemColors.Control) Then CType(Me.shpStato4.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = System.Drawing.SystemColors.Control
                                            End If
                                        Else
                                            If Not CType(Me.shpStato4.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor.Equals(System.Drawing.SystemColors.Control) Then CType(Me.shpStato4.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = System.Drawing.SystemColors.Control
                                        End If
                                    Else
                                        If Not CType(Me.shpStato4.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor.Equals(System.Drawing.SystemColors.Control) Then CType(Me.shpStato4.Item(IndiceMaschera + Mask), Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = System.Drawing.SystemColors.Control
                                    End If
                            End Select

                        Next Mask


                End Select
            Next IndiceStato
        Next Nodo

    End Sub

End Class
