' Gives the main form a set of thin wrappers over the shared CE64 driver object LclCE64DRv, one
' for each kind of panel data to download (Scarica) or send (Invia). Nearly every wrapper follows
' the same order. It may first update the progress bar through AggiornaGaugeBar. It then stores
' the file name in the driver's CE64TDrvNomeFile and only afterwards starts the matching driver
' call, so the name is in place when the transfer begins. Most NP variants take the file name
' first, and none of them updates the gauge. The keyboard flags live in the form field
' mKeyboardSet and are pushed to the driver on every property access, while a few methods also use
' CentraleCorrente or open a new document window.
Imports ProgrammerSicurezza.Costanti
Imports CE64DipSwitch.DS80H
Imports CE64TDriver.CE64TDrv

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Driver CE64"

    '-----------------------------------------------------

    '-----------------------------------------------------
    Property DisplayEnabled() As Boolean
        Get
            ' The flag is stored as bit value 2 of mKeyboardSet, and neither accessor changes the
            ' other bits. Example: mKeyboardSet = 6 gives 6 And 2 = 2, so the result is True;
            ' mKeyboardSet = 4 gives 0, so the result is False.
            If ((mKeyboardSet And 2) = 2) Then
                DisplayEnabled = True
            Else
                DisplayEnabled = False
            End If
            ' Reading the property also writes the whole mKeyboardSet to the driver, so even a
            ' plain read re-sends the current flags.
            LclCE64DRv.CE64TDRVKeybSet = mKeyboardSet
        End Get
        Set(ByVal value As Boolean)
            ' Setting True ORs in bit 2 and setting False clears it with And Not 2. Example: 5
            ' becomes 7 when set, and 7 becomes 5 when cleared.
            If (value) Then
                mKeyboardSet = (mKeyboardSet Or 2)
            Else
                mKeyboardSet = (mKeyboardSet And Not 2)
            End If
            ' The updated mask is pushed to the driver at once, so the driver and the form hold
            ' the same flags after every change.
            LclCE64DRv.CE64TDRVKeybSet = mKeyboardSet
        End Set
    End Property
    '-----------------------------------------------------
    Property Intervallo() As Integer
        Get
            ' The form keeps no copy of the interval; it is read from and written to the driver
            ' directly.
            Intervallo = LclCE64DRv.CE64TDrvIntervallo
        End Get
        Set(ByVal value As Integer)
            LclCE64DRv.CE64TDrvIntervallo = value
        End Set
    End Property
    '-----------------------------------------------------
    'Max lunghezza del datagram da inviare
    WriteOnly Property LenDatiInvio() As Byte
        Set(ByVal Value As Byte)
            ' This only passes the length on to the driver; InviaSupertasti and InviaAreaNP set it
            ' through fmainform before their transfers.
            LclCE64DRv.CE64DRVLenDatiInvio = Value
        End Set
    End Property
    '-----------------------------------------------------
    Public Sub ScaricaEventi(ByRef NomeFile As String)

        ' NAreaDati is a field, not a local, so the chosen area stays visible after the call. When
        ' frmEventi reports no data available, area 0 is used.
        If frmEventi.Disponibile Then
            NAreaDati = frmEventi.EvArea
        Else
            NAreaDati = 0
        End If

        ' The file name goes to the driver first and the transfer call second. The driver property
        ' holds one name at a time, so each wrapper assigns it just before starting its own
        ' transfer.
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvScaricaEventi(NAreaDati)

    End Sub
    '-----------------------------------------------------
    Public Sub ScaricaEventiMemoriaNP(ByVal Gruppo As Byte, ByRef NomeFile As String)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        ' Gruppo is passed straight through to the driver, and no gauge is shown for this variant.
        LclCE64DRv.CE64TDrvScaricaEventiMemoriaNP(Gruppo)
    End Sub
    '-----------------------------------------------------
    Public Sub AggiornaGaugeBar(ByVal Min As Long, ByVal Max As Long, ByVal Value As Long, ByVal Str As String)
        'abilito la visualizzazione della gauge bar
        VisualizzaGaugeBar(True)

        ' Minimum is set before Maximum. On a WinForms ProgressBar, a Minimum above the current
        ' Maximum also raises Maximum, so this order still ends with the requested range.
        prgBarGauge.Minimum = Min
        prgBarGauge.Maximum = Max

        ' A Value at or beyond Max is pinned to Maximum, so the last step of a sequence shows a
        ' full bar. Example: Min 0, Max 7 and Value 9 give 7, while Value 3 shows 3 of 7.
        If Value < Max Then
            prgBarGauge.Value = Value
        Else
            prgBarGauge.Value = prgBarGauge.Maximum
        End If

        lblGauge.Text = Str
    End Sub
    '-----------------------------------------------------
    Public Sub InviaTastiera(ByVal Numero As Byte, ByRef NomeFile As String, ByRef StrStato As String)

        ' The bar counts keyboards from one, so keyboard 0 shows 1 step of NMAX_TASTIERE + 1, and
        ' Numero = NMAX_TASTIERE fills it.
        AggiornaGaugeBar(0, NMAX_TASTIERE + 1, Numero + 1, StrStato)

        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaTastiera(Numero)

    End Sub
    '-----------------------------------------------------
    Public Sub InviaTastieraNP(ByRef NomeFile As String, ByVal Numero As Integer, ByVal par2 As Integer)

        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        ' Only Numero reaches the driver call.
        LclCE64DRv.CE64TDrvInviaTastieraNP(Numero)

    End Sub
    '-----------------------------------------------------
    Public Sub InviaTasto(ByVal KeyCode0 As Byte, ByVal KeyCode1 As Byte, ByVal KeyCode2 As Byte, ByVal KeyCode3 As Byte, ByRef NomeFile As String)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        ' The keyboard address is read from the driver itself, so the keys go to whatever keyboard
        ' address the driver currently holds. The four key codes are forwarded in their given
        ' order.
        LclCE64DRv.CE64TDrvKeyPressed(LclCE64DRv.CE64TDrvIndirizzoTastiera, KeyCode0, KeyCode1, KeyCode2, KeyCode3)
    End Sub
    '-----------------------------------------------------
    Public Sub InviaCmdArea(ByVal nArea As Byte, ByRef NomeFile As String)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        ' nArea is forwarded unchanged to the driver's area command.
        LclCE64DRv.CE64TDrvInviaComandoArea(nArea)
    End Sub
    '-----------------------------------------------------
    Public Function ScaricaSupertasti(ByRef NomeFile As String, ByVal NumeroTastiera As Integer, ByVal famiglia As Integer, _
                                      ByVal NumeroSupertasto As Integer) As Boolean
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        ' Only the keyboard number and the super-key number reach the driver. The result is True
        ' whatever the transfer does, because no outcome is checked here.
        LclCE64DRv.CE64TDrvScaricaSuperKey(NumeroTastiera, NumeroSupertasto)
        ScaricaSupertasti = True
    End Function
    '-----------------------------------------------------
    Public Sub InviaSupertasti(ByRef NomeFile As String, ByVal NumeroTastiera As Short, ByVal NumeroSupertasto As Byte)
        ' The send length is set from LenFileAttesa through fmainform before the transfer, so the
        ' driver's datagram limit already holds that value when this send starts.
        fmainform.LenDatiInvio = LenFileAttesa
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaSuperKey(NumeroTastiera, NumeroSupertasto)
    End Sub
    '-----------------------------------------------------
    Public Sub ScaricaTastiera(ByVal Numero As Short, ByRef NomeFile As String, ByRef StrStato As String)
        ' Unlike InviaTastiera, the bar value here is Numero itself. Keyboard 0 therefore shows an
        ' empty bar, and Numero = NMAX_TASTIERE + 1 would fill it.
        AggiornaGaugeBar(0, NMAX_TASTIERE + 1, Numero, StrStato)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvScaricaTastiera(Numero)
    End Sub
    '-----------------------------------------------------
    Public Function ScaricaTastieraNP(ByRef NomeFile As String, ByVal Numero As Short, ByVal family As Integer, ByVal group As Integer) As Integer
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvScaricaTastieraNP(Numero)
        ' -1 is the Integer value of True in Visual Basic, and it is returned without checking the
        ' driver.
        ScaricaTastieraNP = -1
    End Function
    '-----------------------------------------------------
    Public Sub ScaricaTutteTastiere(ByRef NomeFile As String, ByRef StrStato As String)
        ' A whole-set transfer is shown as one finished step: a range of 0 to 1 with value 1 fills
        ' the bar at once.
        AggiornaGaugeBar(0, 1, 1, StrStato)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvScaricaTastiere()
    End Sub
    '-----------------------------------------------------
    Public Sub ScaricaStatoKeyb(ByVal NumKeyb As Short)
        ' Only the keyboard number is given, and no file name is assigned for this request.
        LclCE64DRv.CE64TDrvStatoTastiera(NumKeyb)
    End Sub
    '-----------------------------------------------------
    Public Sub InviaInfoModuli(ByVal NFamily As Integer, ByRef NomeFile As String, ByRef StrStato As String)

        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        ' NFamily selects which module family is sent.
        LclCE64DRv.CE64TDrvInviaModuli(NFamily)

    End Sub
    '-----------------------------------------------------
    Public Function ScaricaInfoModuli(ByRef nomefile As String, ByVal index As Integer, ByVal family As Integer, ByVal group As Integer) As Boolean
        LclCE64DRv.CE64TDrvNomeFile = nomefile
        ' Only family is forwarded to the driver, and the result is always True.
        LclCE64DRv.CE64TDrvScaricaModuli(family)
        ScaricaInfoModuli = True
    End Function
    '-----------------------------------------------------
    Public Sub ScaricaInfoModuliALL(ByRef NomeFile As String, ByRef StrStato As String)
        ' This uses the same single-step gauge as the other whole-set transfers.
        AggiornaGaugeBar(0, 1, 1, StrStato)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvScaricaModuliALL()
    End Sub
    '-----------------------------------------------------
    Public Sub InviaModuliIO(ByRef NomeFile As String, ByVal Numero As Integer, ByVal Tipo As Integer)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        ' Example: Tipo 2 becomes driver type 0, and Tipo 3 becomes 1.
        LclCE64DRv.CE64TDrvInviaModuliIO(Numero, Tipo - 2) 'in Driver Offset (I2C = 2 -3)
    End Sub
    '-----------------------------------------------------
    Public Function ScaricaModuliIO(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Integer
        Dim offset As Byte
        ' Family 2 maps to driver offset 0 and family 3 maps to 1, matching the Tipo - 2 shift in
        ' InviaModuliIO. Any other family leaves offset at its default of 0.
        If Family = 2 Then offset = 0
        If Family = 3 Then offset = 1
        LclCE64DRv.CE64TDrvNomeFile = filename
        ' The offset comes before index in the driver call.
        LclCE64DRv.CE64TDrvScaricaModuloI0(offset, index)
        ScaricaModuliIO = -1
    End Function
    '-----------------------------------------------------
    Public Function ScaricaModuliEsterni(ByRef NomeFile As String) As Integer
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvScaricaModuloEsterni()
        ' The fixed -1 is True as an Integer; it is returned without waiting for any result.
        ScaricaModuliEsterni = -1
    End Function
    '-----------------------------------------------------
    Public Function ScaricaModuloIFR(ByRef NomeFile As String) As Integer
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        ' This takes no index or family and returns a fixed -1.
        LclCE64DRv.CE64TDrvScaricaCommonConfIFR()
        ScaricaModuloIFR = -1
    End Function
    '-----------------------------------------------------
    Public Sub ScaricaModuloLAN(ByRef NomeFile As String, ByRef StrStato As String)
        AggiornaGaugeBar(0, 1, 1, StrStato)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        ' This uses the same single-step gauge pattern as the other whole-set downloads, followed
        ' by the LAN module transfer.
        LclCE64DRv.CE64TDrvScaricaModuloLAN()
    End Sub
    '-----------------------------------------------------
    Public Sub ScaricaTuttiModuliIO(ByRef NomeFile As String, ByRef StrStato As String)
        AggiornaGaugeBar(0, 1, 1, StrStato)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvScaricaModuliI0()
    End Sub
    '-----------------------------------------------------
    Public Sub ScaricaNomi(ByVal NFamily As Byte, ByRef NomeFile As String, ByRef StrStato As String)
        ' The bar spans 7 steps: family 0 shows 1 of 7, and family 6 fills it.
        AggiornaGaugeBar(0, 7, NFamily + 1, StrStato)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvScaricaNomi(NFamily)
    End Sub
    '-----------------------------------------------------
    Public Sub InviaNomi(ByVal NFamily As Byte, ByRef NomeFile As String, ByRef StrStato As String)
        ' Sending names uses the same 7-step scale as ScaricaNomi, so both directions show the
        ' same position for a given family.
        AggiornaGaugeBar(0, 7, NFamily + 1, StrStato)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaNomi(NFamily)
    End Sub
    '-----------------------------------------------------
    Public Function ScaricaNomiShort(ByRef nomefile As String, ByVal index As Integer, ByVal family As Integer, ByVal group As Integer) As Boolean
        LclCE64DRv.CE64TDrvNomeFile = nomefile
        ' Both family and group go to the driver, but index is not part of the request.
        LclCE64DRv.CE64TDrvScaricaNomiBrevi(family, group)
        ScaricaNomiShort = True
    End Function
    '-----------------------------------------------------
    Public Sub InviaNomiShort(ByVal NFamily As Byte, ByVal nGruppo As Byte, ByRef NomeFile As String, ByRef StrStato As String)
        ' This gauge uses 14 steps, but only NFamily sets its position, so nGruppo does not move
        ' the bar. Family 0 shows 1 of 14.
        AggiornaGaugeBar(0, 14, NFamily + 1, StrStato)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaNomiBrevi(NFamily, nGruppo)
    End Sub
    '-----------------------------------------------------
    Public Sub InviaProgOrario(ByRef NomeFile As String, ByVal p1 As Integer, ByVal p2 As Integer)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        ' The timed-program send takes no argument; only the file name set above tells one call
        ' from another.
        LclCE64DRv.CE64TDrvInviaProgOrario()
    End Sub
    '-----------------------------------------------------
    Public Function ScaricaProgOrario(ByRef nomefile As String, ByVal index As Integer, ByVal family As Integer, ByVal group As Integer) As Boolean
        LclCE64DRv.CE64TDrvNomeFile = nomefile
        LclCE64DRv.CE64TDrvScaricaProgOrario()
        ScaricaProgOrario = True
    End Function

    Public Sub ScaricaEnAdmin(ByRef NomeFile As String, ByRef StrStato As String)
        ' The admin enable settings travel as a single block, so the gauge fills in one step.
        AggiornaGaugeBar(0, 1, 1, StrStato)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvScaricaAbilitazioneAdmin()
    End Sub
    '-----------------------------------------------------
    Public Sub InviaEnAdmin(ByRef NomeFile As String, ByRef StrStato As String)
        AggiornaGaugeBar(0, 1, 1, StrStato)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaAbilitazioneAdmin()
    End Sub
    '-----------------------------------------------------
    Public Sub ScaricaAzioni(ByVal nArea As Byte, ByRef NomeFile As String, ByRef StrStato As String)
        ' Area numbers count from zero: area 0 shows 1 of NMAX_AREE, and area NMAX_AREE - 1 fills
        ' the bar.
        AggiornaGaugeBar(0, NMAX_AREE, nArea + 1, StrStato)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvScaricaAzioniArea(nArea)
    End Sub
    '-----------------------------------------------------
    Public Function ScaricaAzioniNP(ByRef NomeFile As String, ByVal index As Integer, ByVal nArea As Integer, ByVal nGruppo As Integer) As Boolean
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        ' The arguments go in the order (nArea, index), with nArea taken from this method's third
        ' parameter; group is not forwarded.
        LclCE64DRv.CE64TDrvScaricaAzioniAreaNP(nArea, index)
        ScaricaAzioniNP = True
    End Function
    '-----------------------------------------------------
    Public Sub InviaAzioni(ByVal nArea As Byte, ByRef NomeFile As String, ByRef StrStato As String)
        AggiornaGaugeBar(0, NMAX_AREE, nArea + 1, StrStato)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaAzioniArea(nArea)
    End Sub
    '-----------------------------------------------------
    Public Sub InviaAzioniNP(ByVal nArea As Byte, ByVal nGruppo As Byte, ByRef NomeFile As String, ByRef StrStato As String)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        ' Both the area and the group are forwarded, and no gauge is updated for this variant.
        LclCE64DRv.CE64TDrvInviaAzioniAreaNP(nArea, nGruppo)
    End Sub
    '-----------------------------------------------------
    Public Sub ScaricaFeste(ByRef NomeFile As String)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        ' The holiday data is read as one block, with no argument and no gauge.
        LclCE64DRv.CE64TDrvScaricaFeste()
    End Sub
    '-----------------------------------------------------
    Public Sub InviaFeste(ByRef NomeFile As String, ByVal par1 As Integer, ByVal par2 As Integer)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaFeste()
    End Sub
    '-----------------------------------------------------
    Public Sub ScaricaDiallerNP(ByRef NomeFile As String)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        ' The NP dialler download takes no index, only the file name set above.
        LclCE64DRv.CE64TDrvScaricaDiallerNP()
    End Sub
    '-----------------------------------------------------
    Public Sub InviaDiallerNP(ByRef NomeFile As String, ByVal p1 As Integer, ByVal p2 As Integer)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaDiallerNP()
    End Sub
    '-----------------------------------------------------
    Public Sub ScaricaDiallerArea(ByRef NomeFile As String, ByVal NumArea As Byte)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        ' NumArea selects the area whose dialler settings are read.
        LclCE64DRv.CE64TDrvScaricaDiallerArea(NumArea)
    End Sub
    '-----------------------------------------------------
    Public Sub InviaDiallerArea(ByRef NomeFile As String, ByVal p1 As Integer, ByVal p2 As Integer)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaDiallerArea()
    End Sub

    '-----------------------------------------------------
    Public Sub ScaricaDialler(ByRef NomeFile As String, ByRef StrStato As String)
        ' The full dialler set is shown as one gauge step.
        AggiornaGaugeBar(0, 1, 1, StrStato)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvScaricaDialler()

    End Sub
    '-----------------------------------------------------
    Public Sub InviaDialler(ByRef NomeFile As String, ByRef StrStato As String)
        AggiornaGaugeBar(0, 1, 1, StrStato)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaDialler()
    End Sub
    '-----------------------------------------------------
    Public Sub InviaRubricaNP(ByRef NomeFile As String, ByVal NConn As Integer, ByVal p2 As Integer)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        ' Only NConn is sent to the driver to pick the directory entry.
        LclCE64DRv.CE64TDrvInviaRubricaNP(NConn)
    End Sub
    '-----------------------------------------------------
    Public Sub ScaricaRubricaNP(ByRef NomeFile As String, ByVal NConn As Byte)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvScaricaRubricaNP(NConn)
    End Sub
    '-----------------------------------------------------
    Public Sub ScaricaRubrica(ByVal NConn As Byte, ByRef NomeFile As String, ByRef StrStato As String)
        ' Connections count from zero, so entry 0 shows 1 of NMAX_CONN.
        AggiornaGaugeBar(0, NMAX_CONN, NConn + 1, StrStato)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvScaricaRubrica(NConn)
    End Sub
    '-----------------------------------------------------
    Public Sub InviaRubrica(ByVal NConn As Byte, ByRef NomeFile As String, ByRef StrStato As String)
        AggiornaGaugeBar(0, NMAX_CONN, NConn + 1, StrStato)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaRubrica(NConn)
    End Sub
    '-----------------------------------------------------
    Public Sub Inviachiusura(ByRef NomeFile As String, ByVal p1 As Integer, ByVal p2 As Integer)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviachiusura()
    End Sub
    '-----------------------------------------------------
    Public Sub InviaCanaleNP(ByVal NCanale As Byte, ByRef NomeFile As String)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        ' The channel wrappers from here on each take one channel number. They differ only in the
        ' driver call they make: NP, AD1, AD2, SMS or TELE.
        LclCE64DRv.CE64TDrvInviaCanaliNP(NCanale)
    End Sub
    '-----------------------------------------------------
    Public Sub ScaricaCanaleNP(ByRef NomeFile As String, ByVal NCanale As Byte)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvScaricaCanaliNP(NCanale)
    End Sub
    '-----------------------------------------------------
    Public Sub InviaCanaleAD1(ByVal NCanale As Byte, ByRef NomeFile As String)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaCanaliAD1(NCanale)
    End Sub
    '-----------------------------------------------------
    Public Sub ScaricaCanaleAD1(ByRef NomeFile As String, ByVal NCanale As Byte)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvScaricaCanaliAD1(NCanale)
    End Sub
    '-----------------------------------------------------
    Public Sub InviaCanaleAD2(ByVal NCanale As Byte, ByRef NomeFile As String)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaCanaliAD2(NCanale)
    End Sub
    '-----------------------------------------------------
    Public Sub ScaricaCanaleAD2(ByRef NomeFile As String, ByVal NCanale As Byte)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvScaricaCanaliAD2(NCanale)
    End Sub
    '-----------------------------------------------------
    Public Sub InviaCanaleSMS(ByVal NCanale As Byte, ByRef NomeFile As String)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaCanaliSMS(NCanale)
    End Sub
    '-----------------------------------------------------
    Public Sub ScaricaCanaleSMS(ByRef NomeFile As String, ByVal NCanale As Byte)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvScaricaCanaliSMS(NCanale)
    End Sub
    '-----------------------------------------------------
    Public Sub InviaCanaleTELE(ByVal NCanale As Byte, ByRef NomeFile As String)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaCanaliTELE(NCanale)
    End Sub
    '-----------------------------------------------------
    Public Sub ScaricaCanaleTELE(ByRef NomeFile As String, ByVal NCanale As Byte)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvScaricaCanaliTELE(NCanale)
    End Sub
    '-----------------------------------------------------
    Public Sub InviaCentrale(ByRef NomeFile As String, ByVal par1 As Integer, ByVal par2 As Integer)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        ' This sends the panel-level settings with no argument.
        LclCE64DRv.CE64TDrvInviaCentrale()
    End Sub
    '-----------------------------------------------------
    Public Sub ScaricaCanale(ByVal NCanale As Byte, ByRef NomeFile As String, ByRef StrStato As String)
        ' Channel progress is NCanale + 1 out of NMAX_CANALI, the same scale the AD channel
        ' methods below use.
        AggiornaGaugeBar(0, NMAX_CANALI, NCanale + 1, StrStato)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvScaricaCanali(NCanale)
    End Sub

    '-----------------------------------------------------
    Public Sub InviaCanale(ByVal NCanale As Byte, ByRef NomeFile As String, ByRef StrStato As String)
        AggiornaGaugeBar(0, NMAX_CANALI, NCanale + 1, StrStato)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaCanali(NCanale)
    End Sub
    '-----------------------------------------------------
    Public Sub ScaricaCanaleAD(ByVal NCanale As Byte, ByRef NomeFile As String, ByRef StrStato As String)
        AggiornaGaugeBar(0, NMAX_CANALI, NCanale + 1, StrStato)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvScaricaCanaliAD(NCanale)
    End Sub
    '-----------------------------------------------------
    Public Sub InviaCanaleAD(ByVal NCanale As Byte, ByRef NomeFile As String, ByRef StrStato As String)
        AggiornaGaugeBar(0, NMAX_CANALI, NCanale + 1, StrStato)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaCanaliAD(NCanale)
    End Sub
    '-----------------------------------------------------
    Public Sub ScaricaUtente(ByVal NUser As Short, ByRef NomeFile As String, ByRef StrStato As String)
        ' The bar maximum is NMAX_UTENTI + 10. User 0 shows 1 step, and user NMAX_UTENTI - 1
        ' reaches NMAX_UTENTI, ten steps short of full.
        AggiornaGaugeBar(0, NMAX_UTENTI + 10, NUser + 1, StrStato)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvScaricaUtente(NUser)
    End Sub
    '-----------------------------------------------------
    Public Sub ScaricaUtenteNP(ByRef NomeFile As String, ByVal NUser As Short)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvScaricaUtenteNP(NUser)
    End Sub
    '-----------------------------------------------------
    Public Sub InviaUtente(ByVal NUser As Byte, ByRef NomeFile As String, ByRef StrStato As String)
        ' NUser is a Byte here but a Short in ScaricaUtente, so this wrapper can only address
        ' users 0 to 255.
        AggiornaGaugeBar(0, NMAX_UTENTI + 10, NUser + 1, StrStato)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaUtente(NUser)
    End Sub
    '-----------------------------------------------------
    Public Sub InviaUtenteNP(ByRef NomeFile As String, ByVal NUser As Integer, ByVal p1 As Integer)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaUtenteNP(NUser)
    End Sub
    '-----------------------------------------------------
    Public Sub ScaricaEventiNP(ByVal filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer)
        Dim i As Short
        ' Family picks the selector and index pair. Family 0 passes index unchanged with selector
        ' 0, and family 1 also uses selector 0 but moves index past the first NMAX_USCITE entries.
        ' Family 2 uses selector 17. Example: family 1 with index 3 sends index 3 + NMAX_USCITE.
        Select Case Family
            Case 0 : i = 0
            Case 1 : index += NMAX_USCITE : i = 0
            ' Any other family keeps i at 0 and index unchanged, which is the same as family 0.
            Case 2 : i = 17
        End Select
        LclCE64DRv.CE64TDrvNomeFile = filename
        ' Group is forwarded as the third argument to the driver.
        LclCE64DRv.CE64TDrvScaricaEventiNP(i, index, Group)
    End Sub
    '-----------------------------------------------------
    Public Sub InviaImpiantoACentrale()
        ' Nothing is sent when there is no current panel object.
        If CentraleCorrente IsNot Nothing Then
            CentraleCorrente.ScriviSerialsMod()
        End If
    End Sub
    '-----------------------------------------------------
    Public Sub ImpostaNuovoImpianto()
        Dim Doc As frmDocument
        Dim tempKey As Integer

        ' The wait cursor is shown while the new document window is built.
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        Doc = New frmDocument

        tempKey = 0
        ' The loop tries keys "1", "2" and so on until it finds one not yet in frmChildren, and it
        ' gives up after 1000. Example: with "1" and "2" taken, it ends on "3".
        Do
            tempKey = tempKey + 1
            Doc.frmKey = CStr(tempKey)
        Loop While (frmChildren.Contains(Doc.frmKey) And (tempKey < 1000))

        ' The document is stored under its key, so later lookups in frmChildren find it by that
        ' same string.
        frmChildren.Add(Doc, Doc.frmKey)

        ' The menus are refreshed after the add so that they take the new child into account.
        AbilitaMenu()

        Doc.Show()

    End Sub
    '-----------------------------------------------------
    Public Sub InviaArea(ByVal Numero As Byte, ByRef NomeFile As String, ByRef StrStato As String)
        ' Areas use the zero-based Numero + 1 out of NMAX_AREE scale, like ScaricaArea and the
        ' action methods.
        AggiornaGaugeBar(0, NMAX_AREE, Numero + 1, StrStato)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaArea(Numero)
    End Sub
    '-----------------------------------------------------
    Public Sub InviaAreaNP(ByRef NomeFile As String, ByVal Numero As Integer, ByVal b2 As Integer)
        ' As in InviaSupertasti, the datagram length is set from LenFileAttesa before the NP area
        ' send.
        fmainform.LenDatiInvio = LenFileAttesa
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaAreaNP(Numero)
    End Sub
    '-----------------------------------------------------
    Public Sub ScaricaArea(ByVal Numero As Byte, ByRef NomeFile As String, ByRef StrStato As String)
        AggiornaGaugeBar(0, NMAX_AREE, Numero + 1, StrStato)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvScaricaArea(Numero)
    End Sub
    '-----------------------------------------------------
    Public Function ScaricaAreaNP(ByRef nomefile As String, ByVal index As Integer, ByVal family As Integer, ByVal group As Integer) As Boolean
        LclCE64DRv.CE64TDrvNomeFile = nomefile
        ' Only index identifies the area, and the result is True whatever the driver does.
        LclCE64DRv.CE64TDrvScaricaAreaNP(index)
        ScaricaAreaNP = True
    End Function

    '-----------------------------------------------------
    Public Sub ScaricaCRC(ByRef NomeFile As String)
        ' This runs only when the driver's connection state equals 7. In any other state it
        ' returns without touching the gauge, the caption or the driver.
        If LclCE64DRv.CE64TDrvStatoConnessione = 7 Then
            ' The same localized string str1740 is shown on both the gauge label and the main
            ' caption.
            AggiornaGaugeBar(0, 1, 1, GetLocaleString(IDLingua, "str1740"))
            fmainform.ScriviCaption(GetLocaleString(IDLingua, "str1740"))
            LclCE64DRv.CE64TDrvNomeFile = NomeFile
            LclCE64DRv.CE64TDrvScaricaCRC()
        End If
    End Sub
    '-----------------------------------------------------
    Public Sub ScaricaVersion(ByRef NomeFile As String)
        ' This uses the same connection-state guard as ScaricaCRC.
        If LclCE64DRv.CE64TDrvStatoConnessione = 7 Then
            AggiornaGaugeBar(0, 1, 1, GetLocaleString(IDLingua, "str1766"))
            fmainform.ScriviCaption(GetLocaleString(IDLingua, "str1766"))
            LclCE64DRv.CE64TDrvNomeFile = NomeFile
            LclCE64DRv.CE64TDrvScaricaVersione()
        End If
    End Sub
    '----------------------------------------------------------
    Public Function ScaricaVersione(ByRef nomefile As String, ByVal index As Integer, ByVal family As Integer, ByVal group As Integer) As Boolean
        ' Unlike ScaricaVersion, this NP version has no connection-state check and always reports
        ' True.
        AggiornaGaugeBar(0, 1, 1, GetLocaleString(IDLingua, "str1766"))
        fmainform.ScriviCaption(GetLocaleString(IDLingua, "str1766"))
        LclCE64DRv.CE64TDrvNomeFile = nomefile
        LclCE64DRv.CE64TDrvScaricaVersioneNP()
        ScaricaVersione = True
    End Function
    '----------------------------------------------------------
    Public Sub InviaVersione(ByRef NomeFile As String, ByVal b1 As Integer, ByVal b2 As Integer)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaVersioneNP()
    End Sub
    '-----------------------------------------------------
    Public Sub ScaricaTutteAree(ByRef NomeFile As String, ByRef StrStato As String)
        AggiornaGaugeBar(0, 1, 1, StrStato)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvScaricaAree()
    End Sub
    '-----------------------------------------------------
    Public Sub InviaPartizione(ByVal Numero As Byte, ByRef NomeFile As String, ByRef StrStato As String)
        ' Partitions use Numero + 1 out of NMAX_PARTIZIONI.
        AggiornaGaugeBar(0, NMAX_PARTIZIONI, Numero + 1, StrStato)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaPartizione(Numero)
    End Sub
    '-----------------------------------------------------
    Public Sub InviaPartizioneNP(ByRef NomeFile As String, ByVal Numero As Integer, ByVal par2 As Integer)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaPartizioneNP(Numero)
    End Sub
    '-----------------------------------------------------
    Public Sub ScaricaPartizione(ByVal Numero As Byte, ByRef NomeFile As String, ByRef StrStato As String)
        AggiornaGaugeBar(0, NMAX_PARTIZIONI, Numero + 1, StrStato)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvScaricaPartizione(Numero)
    End Sub
    '-----------------------------------------------------
    Public Function ScaricaPartizioneNP(ByRef nomefile As String, ByVal index As Integer, ByVal family As Integer, ByVal group As Integer) As Boolean
        LclCE64DRv.CE64TDrvNomeFile = nomefile
        LclCE64DRv.CE64TDrvScaricaPartizioneNP(index)
        ScaricaPartizioneNP = True
    End Function
    '-----------------------------------------------------
    Public Sub ScaricaTuttePartizioni(ByRef StrStato As String)
        ' Unlike most wrappers, this one takes no file name and assigns none before the driver
        ' call.
        AggiornaGaugeBar(0, 1, 1, StrStato)
        LclCE64DRv.CE64TDrvScaricaPartizioni()
    End Sub
    '-----------------------------------------------------
    Public Sub InviaLinea(ByVal Numero As Byte, ByRef NomeFile As String, ByRef StrStato As String)
        ' Lines use Numero + 1 out of NMAX_LINEE, in both directions.
        AggiornaGaugeBar(0, NMAX_LINEE, Numero + 1, StrStato)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaLinea(Numero)
    End Sub
    '-----------------------------------------------------
    Public Sub ScaricaLinea(ByVal Numero As Byte, ByRef NomeFile As String, ByRef StrStato As String)
        AggiornaGaugeBar(0, NMAX_LINEE, Numero + 1, StrStato)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvScaricaLinea(Numero)
    End Sub
    '-----------------------------------------------------
    Public Sub InviaLineaNP(ByRef NomeFile As String, ByVal Numero As Integer, ByVal par1 As Integer)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaLineaNP(Numero)
    End Sub
    '-----------------------------------------------------
    Public Function ScaricaLineaNP(ByRef nomefile As String, ByVal index As Integer, ByVal family As Integer, ByVal group As Integer) As Integer
        LclCE64DRv.CE64TDrvNomeFile = nomefile
        LclCE64DRv.CE64TDrvScaricaLineaNP(index)
        ScaricaLineaNP = -1
    End Function
    '-----------------------------------------------------
    Public Sub ScaricaTutteLinee()
        ' This has no gauge and no file name; it only starts the full line download.
        LclCE64DRv.CE64TDrvScaricaLinee()
    End Sub
    '-----------------------------------------------------
    Public Sub InviaStatoLinee(ByRef NomeFile As String, ByRef StrStato As String)
        AggiornaGaugeBar(0, 1, 1, StrStato)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile

        LclCE64DRv.CE64TDrvInviaStatoLinee()
    End Sub
    '-----------------------------------------------------
    Public Sub InviaStatoLineeNP(ByRef NomeFile As String, ByVal b1 As Integer, ByVal b2 As Integer)
        ' When a current panel exists, its line state is written through ScriviStatoLinee before
        ' the send. Without one, the send still goes ahead.
        If CentraleCorrente IsNot Nothing Then CentraleCorrente.ScriviStatoLinee()
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaStatoLinee()
    End Sub
    '-----------------------------------------------------
    Public Sub InviaConfLAN(ByRef NomeFile As String, ByVal p1 As Integer, ByVal p2 As Integer)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaConfLAN()
    End Sub
    '-----------------------------------------------------
    Public Function ScaricaStatoLinee(ByRef NomeFile As String, ByVal index As Integer, ByVal family As Integer, ByVal grupo As Integer) As Boolean
        ' This returns False and starts nothing unless the connection state equals 7. Otherwise it
        ' starts the download and returns True.
        If LclCE64DRv.CE64TDrvStatoConnessione = 7 Then
            LclCE64DRv.CE64TDrvNomeFile = NomeFile
            LclCE64DRv.CE64TDrvScaricaStatoLinee()
            ScaricaStatoLinee = True
        Else
            ScaricaStatoLinee = False
        End If
    End Function
    '-----------------------------------------------------
    Public Sub ScaricaConfLAN(ByRef NomeFile As String)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvScaricaConfLAN()
    End Sub
    '-----------------------------------------------------
    Public Sub InviaUscita(ByVal Numero As Byte, ByRef NomeFile As String, ByRef StrStato As String)
        ' Outputs use Numero + 1 out of NMAX_USCITE.
        AggiornaGaugeBar(0, NMAX_USCITE, Numero + 1, StrStato)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaUscita(Numero)
    End Sub
    '-----------------------------------------------------
    Public Sub InviaUscitaNP(ByRef NomeFile As String, ByVal Numero As Integer, ByVal par1 As Integer)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaUscitaNP(Numero)
    End Sub
    '-----------------------------------------------------
    Public Sub InviaEventiUscita(ByRef NomeFile As String, ByVal Numero As Byte, ByVal p1 As Integer)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        ' This sends the events of output Numero, with no gauge.
        LclCE64DRv.CE64TDrvInviaEventiUscita(Numero)
    End Sub
    '-----------------------------------------------------
    Public Sub InviaCmdUscita(ByVal Numero As Byte)
        ' This is a direct output command that takes no file name, so none is assigned.
        LclCE64DRv.CE64TDrvInviaComandoUscita(Numero)
    End Sub
    '-----------------------------------------------------
    Public Sub ScaricaUscita(ByVal Numero As Byte, ByRef NomeFile As String, ByRef StrStato As String)
        AggiornaGaugeBar(0, NMAX_USCITE, Numero + 1, StrStato)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvScaricaUscita(Numero)
    End Sub
    '-----------------------------------------------------
    Public Function ScaricaUscitaNP(ByRef NomeFile As String, ByVal Numero As Byte) As Boolean
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvScaricaUscitaNP(Numero)
        ' True is returned without checking the transfer.
        ScaricaUscitaNP = True
    End Function
    '-----------------------------------------------------
#End Region


End Class
