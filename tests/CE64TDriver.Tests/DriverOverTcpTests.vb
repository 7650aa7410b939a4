Imports System.Windows.Forms
Imports CE64TDriver
Imports Xunit

''' <summary>
''' CE64TDrv driven as 003 drives it: its properties set, CE64TDrvApriConnessione, a session opened,
''' then requests queued with the Scarica/Invia calls and served by the driver's own timer, which
''' these tests let run by pumping the window messages of their thread. The panel is the stand-in,
''' reached over TCP through 011's ControlPanelSession.
''' </summary>
Public Class DriverOverTcpTests

    Private Const PanelCode As String = "246810"

    ''' <summary>Lets the driver's timer run until the condition holds; False after the time-out.</summary>
    Friend Shared Function PumpUntil(ByVal condition As Func(Of Boolean), Optional ByVal timeoutMs As Integer = 15000) As Boolean
        Dim sw As Stopwatch = Stopwatch.StartNew()
        While sw.ElapsedMilliseconds < timeoutMs
            Application.DoEvents()
            If condition() Then Return True
            Threading.Thread.Sleep(5)
        End While
        Return condition()
    End Function

    Friend Shared Function NewDriver(ByVal port As String, ByVal code As String) As CE64TDrv
        Dim drv As New CE64TDrv()
        drv.CE64TDrvPortaDiComunicazione = port
        drv.CE64TDrvCodiceUtenteSessione = code
        drv.CE64TDrvTipoUtenteSessione = 0
        drv.CE64TDrvTipoInterfacciaSessione = CE64TTipoInterfacciaSessione.CE64TSesRS232
        Return drv
    End Function

    Private Shared Function TcpDriver(ByVal panel As StandInPanel, ByVal code As String) As CE64TDrv
        Dim drv As CE64TDrv = NewDriver("IP", code)
        Dim ep As New CE64TDrv.LclIpEndPoint()
        ep.HostAddress = "127.0.0.1"
        ep.Port = panel.ConfigPort
        ep.AuthenticationCode = code
        ep.AuthenticationPort = panel.AuthPort
        drv.CE64TDrvIpEndPoint = ep
        Return drv
    End Function

    ''' <summary>Opens the programming session as 003's AttivaSessione does, and waits for the panel's yes.</summary>
    Friend Shared Sub OpenSession(ByVal drv As CE64TDrv)
        Assert.Equal(0S, drv.CE64TDrvAbilitaDisabilitaSessione())
        Assert.True(PumpUntil(Function() drv.CE64TDrvStatoConnessione <> CE64TStatoDrv.CE64TSesConnInCorso), "the session did not open")
        Assert.Equal(CShort(CE64TStatoDrv.CE64TSesConnOK), drv.CE64TDrvStatoConnessione)
        Assert.Equal(0S, drv.CE64TDrvRisultatoAutenticazione)
    End Sub

    Friend Shared Function TempFile(ByVal name As String) As String
        Return Path.Combine(Path.GetTempPath(), "ce64tdrv-" & Guid.NewGuid().ToString("N") & "-" & name)
    End Function

    ''' <summary>Writes an area and reads it back; then the event log tells of the session and of the write.</summary>
    Friend Shared Sub WriteAreaReadItBackAndReadEvents(ByVal drv As CE64TDrv)
        Dim areaNumber As Byte = 3
        ' Area.dat as 003 writes it: O_AREA_STRUCT, then the 74-byte record, whose first byte
        ' names the area.
        Dim record(CInt(CE64TDrv.LStructConst.L_AREA_STRUCT) - 1) As Byte
        record(0) = areaNumber
        For i As Integer = 1 To record.Length - 1
            record(i) = CByte((i * 7 + 11) Mod 256)
        Next
        Dim sent As String = TempFile("Area.dat")
        Dim answered As String = TempFile("AreaLetta.dat")
        Dim closing As String = TempFile("Chiusura.dat")
        Try
            Dim toSend As New List(Of Byte)
            toSend.Add(CByte(CE64TDrv.OpCodeConst.O_AREA_STRUCT))
            toSend.AddRange(record)
            File.WriteAllBytes(sent, toSend.ToArray())

            drv.CE64TDrvNomeFile = sent
            drv.CE64TDrvInviaArea(areaNumber)
            Assert.True(PumpUntil(Function() drv.CE64TDrvRichiestaPendenteDn = CE64TDrv.OpCodeConst.O_AREA_STRUCT AndAlso
                                              drv.CE64TDrvRisultatoRichiesta = 7), "the area was not sent")
            Assert.Equal(75, CInt(drv.CE64TDrvLenRisultato))
            Assert.Equal(areaNumber, drv.B1)
            ' The closing send: a file holding O_END_INVIO alone, as 003's Inviachiusura is given.
            File.WriteAllBytes(closing, New Byte() {CByte(CE64TDrv.OpCodeConst.O_END_INVIO)})
            drv.CE64TDrvNomeFile = closing
            drv.CE64TDrvInviachiusura()
            Assert.True(PumpUntil(Function() drv.CE64TDrvRichiestaPendenteDn = CE64TDrv.OpCodeConst.O_END_INVIO AndAlso
                                              drv.CE64TDrvRisultatoRichiesta = 7), "the end of the send was not taken")
            drv.CE64TDrvResetRisultatoRichiesta.ToString()

            drv.CE64TDrvNomeFile = answered
            drv.CE64TDrvScaricaArea(areaNumber)
            Assert.True(PumpUntil(Function() drv.CE64TDrvRichiestaPendenteUp = CE64TDrv.OpCodeConst.O_AREA_STRUCT AndAlso
                                              drv.CE64TDrvRisultatoRichiesta = 0), "the area was not read")
            ' 003 takes the file when it is the reply length + 3 bytes long, the data from byte 3.
            Dim got As Byte() = File.ReadAllBytes(answered)
            Assert.Equal(CInt(drv.CE64TDrvLenRisultato) + 3, got.Length)
            Assert.Equal(CByte(CE64TDrv.OpCodeConst.O_AREA_STRUCT), got(2))
            Assert.Equal(record, got.Skip(3).ToArray())
            drv.CE64TDrvResetRisultatoRichiesta.ToString()
        Finally
            File.Delete(sent)
            File.Delete(answered)
            File.Delete(closing)
        End Try

        ' The event log, as 003's RiempiGrigliaEventi reads it: a 2-byte length, the opcode, then
        ' 10 bytes an event (year from 2004, month, day, hour, minute, area, event...), newest first.
        Dim events As String = TempFile("EvA1.dat")
        Try
            drv.CE64TDrvNomeFile = events
            drv.CE64TDrvScaricaEventi(0)
            Assert.True(PumpUntil(Function() drv.CE64TDrvRichiestaPendenteUp = CE64TDrv.OpCodeConst.O_MEM_EV_100 AndAlso
                                              drv.CE64TDrvRisultatoRichiesta = 0), "the events were not read")
            Dim got As Byte() = File.ReadAllBytes(events)
            Assert.Equal(CInt(CE64TDrv.LStructConst.L_MEM_EV_100) + 3, got.Length)
            Assert.Equal(CByte(CE64TDrv.OpCodeConst.O_MEM_EV_100), got(2))
            Dim codes As New List(Of Byte)
            For p As Integer = 3 To got.Length - 10 Step 10
                If got(p + 5) = &HFF Then Exit For
                Assert.Equal(CByte(Now.Year - 2004), got(p))
                Assert.InRange(got(p + 1), CByte(1), CByte(12))
                codes.Add(got(p + 6))
            Next
            ' Newest first: the configuration written (4), then the session opened (5).
            Assert.True(codes.Count >= 2, "expected two events at least")
            Assert.Equal(CByte(4), codes(0))
            Assert.Contains(CByte(5), codes)
        Finally
            File.Delete(events)
        End Try
    End Sub

    <Fact>
    Public Sub ConnectsWritesAnAreaReadsItBackAndReadsTheEventLog()
        Using panel As New StandInPanel(PanelCode)
            Dim drv As CE64TDrv = TcpDriver(panel, PanelCode)
            Try
                Dim states As New List(Of Short)
                AddHandler drv.evCE64TDrvAggiornaStato, Sub(conn, sess, rc, ra, user, tipo, porta) states.Add(sess)

                Assert.True(drv.CE64TDrvApriConnessione() > 0, "not connected: " & drv.CE64TDevGetConnResult() & " " & panel.ErrorLog)
                Assert.True(drv.CE64TDrvConnessioneAbilitata)
                Assert.Equal(1S, drv.CE64TDrvRisultatoConnessione)
                OpenSession(drv)
                WriteAreaReadItBackAndReadEvents(drv)

                ' The status event of every tick carried the session states, up to connected (7).
                Assert.Contains(CShort(CE64TStatoDrv.CE64TSesConnOK), states)

                ' The written block is in the panel's memory file.
                Assert.Contains("1 3 : 03", File.ReadAllText(panel.MemoryFile))

                Assert.True(drv.CE64TDrvChiudiConnessione() > 0)
                Assert.False(drv.CE64TDrvConnessioneAbilitata)
            Finally
                drv.Dispose()
            End Try
        End Using
    End Sub

    ''' <summary>The keypad's two lines as 003's LeggiStatoTastiera reads them: the second character of each pair.</summary>
    Private Shared Function Lcd(ByVal line As String) As String
        Dim text As String = ""
        For i As Integer = 1 To Len(line) Step 2
            text &= Mid(line, i + 1, 1)
        Next
        Return text.TrimEnd()
    End Function

    <Fact>
    Public Sub KeysPressedOnTheRemoteKeypadArmTheAreaTheMonitorThenShows()
        Using panel As New StandInPanel(PanelCode)
            Dim drv As CE64TDrv = TcpDriver(panel, PanelCode)
            Dim keypadFile As String = TempFile("StatoKeyb.dat")
            Dim keysFile As String = TempFile("KeyPressed.dat")
            Try
                drv.CE64TDrvTipoInterfacciaSessione = CE64TTipoInterfacciaSessione.CE64TSesRS232Tast
                drv.CE64TDrvIndirizzoTastiera = 1
                Assert.True(drv.CE64TDrvApriConnessione() > 0, drv.CE64TDevGetConnResult())
                OpenSession(drv)
                Dim readKeypad As Func(Of String) =
                    Function()
                        drv.CE64TDrvNomeFile = keypadFile
                        drv.CE64TDrvStatoTastiera(CByte(drv.CE64TDrvIndirizzoTastiera))
                        Assert.True(PumpUntil(Function() drv.CE64TDrvRichiestaPendenteUp = CE64TDrv.OpCodeConst.O_STATO_KEYB AndAlso
                                                          drv.CE64TDrvRisultatoRichiesta = 0), "the keypad was not read")
                        drv.CE64TDrvResetRisultatoRichiesta.ToString()
                        drv.CE64TDrvRichiestaPendenteUp = CE64TDrv.OpCodeConst.O_EMPTY
                        Return Lcd(drv.CE64TDrvKeybLCD1()) & "|" & Lcd(drv.CE64TDrvKeybLCD2())
                    End Function
                Assert.Equal("A1 UNARMED|ENTER CODE", readKeypad())
                Assert.Equal(0, drv.CE64TDrvKeybLed() And 1)

                ' The code, then Enter (13), as 003's InviaTasto sends them.
                drv.CE64TDrvNomeFile = keysFile
                drv.CE64TDrvKeyPressed(CByte(drv.CE64TDrvIndirizzoTastiera), AscW("2"c), AscW("4"c), AscW("6"c), AscW("8"c))
                Assert.True(PumpUntil(Function() drv.CE64TDrvRichiestaPendenteDn = CE64TDrv.OpCodeConst.O_KEY_PRESSED AndAlso
                                                  drv.CE64TDrvRisultatoRichiesta = 7), "the keys were not sent")
                drv.CE64TDrvResetRisultatoRichiesta.ToString()
                Assert.Equal("A1 UNARMED|CODE ****", readKeypad())
                drv.CE64TDrvKeyPressed(CByte(drv.CE64TDrvIndirizzoTastiera), AscW("1"c), AscW("0"c), 13, 0)
                Assert.True(PumpUntil(Function() drv.CE64TDrvRisultatoRichiesta = 7), "the keys were not sent")
                drv.CE64TDrvResetRisultatoRichiesta.ToString()
                Assert.Equal("A1 TOTAL ARMED|ENTER CODE", readKeypad())
                Assert.Equal(1, drv.CE64TDrvKeybLed() And 1)

                ' Switched to the monitor, the driver polls the panel: area 1 armed (33).
                drv.CE64TDrvTipoInterfacciaSessione = CE64TTipoInterfacciaSessione.CE64TSesRS232Mon
                Assert.Equal(0S, drv.CE64TDrvCambiaSessione())
                Assert.True(PumpUntil(Function() drv.CE64TDrvTipoInterfacciaCentraleCorrente = CE64TDrv.CE64TDrvTipoSessione.S_Monitor AndAlso
                                                  drv.CE64DRVMonitorCentraleStatoAree.StartsWith(ChrW(1) & ChrW(33))),
                            "the monitor did not show the area armed: " & panel.ErrorLog)
            Finally
                drv.Dispose()
                File.Delete(keypadFile)
                File.Delete(keysFile)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' The panel gone under a monitor session: the connection is off, and its worker ends. Left
    ''' running, it went on polling on the next connection's link beside that one's own worker.
    ''' </summary>
    <Fact>
    Public Sub ALostLinkEndsTheConnectionAndItsWorker()
        Dim drv As CE64TDrv
        Using panel As New StandInPanel(PanelCode)
            drv = TcpDriver(panel, PanelCode)
            drv.CE64TDrvTipoInterfacciaSessione = CE64TTipoInterfacciaSessione.CE64TSesRS232Mon
            Assert.True(drv.CE64TDrvApriConnessione() > 0, drv.CE64TDevGetConnResult())
            OpenSession(drv)
        End Using
        Try
            Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
            Dim comm As Object = GetType(CE64TDrv).GetField("mCE64TDrv", flags).GetValue(drv)
            Dim worker As Threading.Thread = CType(comm.GetType().GetField("m_Worker", flags).GetValue(comm), Threading.Thread)
            Assert.True(PumpUntil(Function() Not drv.CE64TDrvConnessioneAbilitata), "the lost link was not seen")
            Assert.True(worker.Join(5000), "the worker of the lost link still runs")
        Finally
            drv.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub AWrongPanelCodeEndsInTheRefusedState()
        Using panel As New StandInPanel(PanelCode)
            Dim drv As CE64TDrv = TcpDriver(panel, "999999")
            Try
                Dim seen As New List(Of String)
                AddHandler drv.evCE64TDrvAggiornaStato, Sub(conn, sess, rc, ra, user, tipo, porta) seen.Add(conn & "/" & sess & "/" & ra)

                ' 003's Connetti: a result of 0 or less, then the panel's text in its message.
                Assert.True(drv.CE64TDrvApriConnessione() <= 0)
                Assert.Equal("Wrong panel code", drv.CE64TDevGetConnResult())
                Assert.False(drv.CE64TDrvConnessioneAbilitata)
                ' The authentication-refused state (4) with the panel's answer 1, and the wrong-code bit.
                Assert.Equal(CShort(CE64TStatoDrv.CE64TSesAutenticazioneFallita), drv.CE64TDrvStatoConnessione)
                Assert.Equal(1S, drv.CE64TDrvRisultatoAutenticazione)
                Assert.Equal(2S, drv.CE64TDrvRisultatoConnessione)
                Assert.True(PumpUntil(Function() seen.Count > 0))
                Assert.Equal("False/4/1", seen(0))
                ' Nothing is sent without a connection.
                Assert.Equal(-1S, drv.CE64TDrvAbilitaDisabilitaSessione())
            Finally
                drv.Dispose()
            End Try
        End Using
    End Sub

End Class
