' Drives the link to the alarm panel through the LclCE64DRv driver object. Connetti opens or
' closes the connection, asking for a login first on an IP link in stand-alone mode, and
' CambiaSessione switches the session type. The keypad readers decode the driver's LCD and LED
' data for the virtual keypad. A read starts in ScaricaPresente or ApriMonitor, which build a
' fresh CCentrale whose structure follows the model the session reports; ApriScaricato then
' finishes the read by opening, saving and ending it. Form state such as AzioneSelezionata,
' CentraleCorrente, CentraleXScarico and BkgrndActivity ties these steps and the toolbar handlers
' together.
Option Strict Off
Option Explicit On

Imports CE64Repository
Imports CE64TDriver
Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the panel link when OnOff is True and tears the session down when False. On success it
    ''' goes on to Login. On failure it either closes the form (ExitOnCompletion, or AutoConnect
    ''' with an exit code set) or shows a message and leaves the form disconnected with
    ''' Disconnect_needed set.
    ''' </summary>
    Public Sub Connetti(ByVal OnOff As Boolean)
        If OnOff Then
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            ' Only an IP port in stand-alone mode needs an authentication code; other ports go
            ' straight to opening. The port test is a substring match, so any port name containing
            ' "IP" counts.
            If (LclCE64DRv.CE64TDrvPortaDiComunicazione.Contains("IP") And standAloneMode = True) Then
                ' The session code is compared with NUL characters stripped, so a code made only
                ' of Chr(0) padding counts as empty and the login dialog is shown.
                If Replace(CodiceUtenteSessione, Chr(0), "") = "" Then
                    ' Aborting the login restores the normal cursor and leaves without opening
                    ' anything.
                    If frmLogin.ShowDialog() = Windows.Forms.DialogResult.Abort Then
                        Me.Cursor = System.Windows.Forms.Cursors.Default
                        Exit Sub
                    End If
                End If
                ' The stripped code goes into the shared endpoint, and the endpoint is then
                ' assigned to the driver so the driver's open call carries it.
                CCParam.IpEndPoint.AuthenticationCode = Replace(CodiceUtenteSessione, Chr(0), "")
                LclCE64DRv.CE64TDrvIpEndPoint = CCParam.IpEndPoint
            End If
            ' A positive value from the driver's open call is success; zero or a negative value
            ' takes the failure path.
            If (LclCE64DRv.CE64TDrvApriConnessione() > 0) Then
                If (LclCE64DRv.CE64TDrvPortaDiComunicazione.Contains("IP")) Then
                    ' If reading the host address throws, strServer is left empty, so the
                    ' exception doesn't stop Connetti before Login.
                    Try
                        strServer = LclCE64DRv.CE64TDrvIpEndPoint.HostAddress
                    Catch CredsEx As System.Exception
                        strServer = ""
                    End Try
                End If
                Me.Cursor = System.Windows.Forms.Cursors.Default
                Login()
            Else
                If LclOptions.ExitOnCompletion = True Then
                    Me.Close()
                Else
                    ' Clearing the code means the next Connetti on an IP link in stand-alone mode
                    ' asks for a login again.
                    CodiceUtenteSessione = ""
                    If LclOptions.AutoConnect = False Then
                        If (Not LclCE64DRv.CE64TDrvPortaDiComunicazione.Contains("IP")) Then
                            ' A serial port gets a fixed localized message. An IP link also gets
                            ' the driver's connection result after a blank line made of two CR LF
                            ' pairs.
                            MsgBox(GetLocaleString(IDLingua, "str" & 1959), MsgBoxStyle.OkOnly, Me.Text)
                        Else
                            MsgBox(GetLocaleString(IDLingua, "str" & 8270) & Chr(13) & Chr(10) & Chr(13) & Chr(10) & LclCE64DRv.CE64TDevGetConnResult(), MsgBoxStyle.OkOnly, Me.Text)
                        End If
                    Else
                        'Quit program
                        LclOptions.ExitCode = 129
                        Me.Close()
                    End If
                    ' These resets run on both the message branch and the AutoConnect branch, in
                    ' the latter after Close has been called.
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                    CodiceOperatoreAttivo = False
                    Disconnect_needed = True
                    ' No link: the session asked next is configuration again, as ReallyDisconnect
                    ' leaves it (the login may have asked the keypad; the menus follow it).
                    TipoInterfacciaSessione = CE64TTipoInterfacciaSessione.CE64TSesRS232
                End If
            End If
        Else
            ' Disconnecting closes the session first, then clears the operator flag and drops the
            ' reference to the read object.
            AttivaSessione(False)
            CodiceOperatoreAttivo = False
            Disconnect_needed = True
            'Code to release the pointer CentraleXScarico 
            CentraleXScarico = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Fills the keypad view from the driver: the two LCD lines, three two-bit LED states, the
    ''' sound code and both cursor positions. The driver gives each display character as a pair of
    ''' characters, and each pair becomes one output character.
    ''' </summary>
    Public Sub LeggiStatoTastiera(ByRef LedRosso As Byte, ByRef LedInserimento As Byte, ByRef LedRete As Byte, ByRef Suono As Short, ByRef Stringa1 As String, ByRef Stringa2 As String, ByRef PosCur1 As Short, ByRef PosCur2 As Short)
        Dim I As Byte
        Dim TempStr As String
        Dim I1 As Byte
        Dim I2 As Byte
        Dim I3 As Byte
        Dim NewStr As String
        Dim StrDisplay(2) As String
        NewStr = ""
        StrDisplay(1) = LclCE64DRv.CE64TDrvKeybLCD1()
        StrDisplay(2) = LclCE64DRv.CE64TDrvKeybLCD2()

        ' Rules per pair: a first character of code 128 becomes a space. Otherwise, a second
        ' character of code 1, 2 or 3 is replaced by a fixed substitute, and any other pair yields
        ' its second character. Example: Chr(0) followed by "A" gives "A", so a 32-character line
        ' gives 16 display characters.
        For I = 1 To Len(StrDisplay(1)) Step 2
            TempStr = Mid(StrDisplay(1), I, 2)
            If Asc(Microsoft.VisualBasic.Left(TempStr, 1)) = 128 Then
                NewStr = NewStr & " "
            ElseIf Asc(Microsoft.VisualBasic.Right(TempStr, 1)) = 1 Then
                NewStr = NewStr & Chr(198)
            ElseIf Asc(Microsoft.VisualBasic.Right(TempStr, 1)) = 2 Then
                NewStr = NewStr & Chr(230)
            ElseIf Asc(Microsoft.VisualBasic.Right(TempStr, 1)) = 3 Then
                NewStr = NewStr & Chr(165)
            Else
                NewStr = NewStr & Microsoft.VisualBasic.Right(TempStr, 1)
            End If
        Next I
        Stringa1 = NewStr
        NewStr = ""
        ' Line two is decoded with exactly the same rules as line one.
        For I = 1 To Len(StrDisplay(2)) Step 2
            TempStr = Mid(StrDisplay(2), I, 2)
            If Asc(Microsoft.VisualBasic.Left(TempStr, 1)) = 128 Then
                NewStr = NewStr & " "
            ElseIf Asc(Microsoft.VisualBasic.Right(TempStr, 1)) = 1 Then
                NewStr = NewStr & Chr(198)
            ElseIf Asc(Microsoft.VisualBasic.Right(TempStr, 1)) = 2 Then
                NewStr = NewStr & Chr(230)
            ElseIf Asc(Microsoft.VisualBasic.Right(TempStr, 1)) = 3 Then
                NewStr = NewStr & Chr(165)
            Else
                NewStr = NewStr & Microsoft.VisualBasic.Right(TempStr, 1)
            End If
        Next I
        Stringa2 = NewStr

        ' The LED byte holds two-bit fields: bits 2-3 red, 4-5 insertion, 6-7 mains; bits 0-1
        ' aren't used here. Example: &HB4 gives (&H04)\4 = 1, (&H30)\16 = 3 and (&H80)\64 = 2. The
        ' driver property is read once per field.
        I1 = (LclCE64DRv.CE64TDrvKeybLed() And &HC) \ 4
        LedRosso = I1

        I2 = (LclCE64DRv.CE64TDrvKeybLed() And &H30) \ 16
        LedInserimento = I2

        I3 = (LclCE64DRv.CE64TDrvKeybLed() And &HC0) \ 64
        LedRete = I3


        Suono = LclCE64DRv.CE64TDrvKeybSound()
        PosCur1 = LclCE64DRv.CE64TDrvKeybCurPos1()
        PosCur2 = LclCE64DRv.CE64TDrvKeybCurPos2()
    End Sub

    ''' <summary>
    ''' Variant of LeggiStatoTastiera that also returns four function LEDs. Its LED fields sit two
    ''' bits lower, and line two has a special layout when its first pair carries code 10.
    ''' </summary>
    Public Sub LeggiStatoTastieraNP(ByRef LedRosso As Byte, ByRef LedInserimento As Byte, ByRef LedRete As Byte, ByRef Suono As Short, ByRef Stringa1 As String, ByRef Stringa2 As String, ByRef PosCur1 As Short, ByRef PosCur2 As Short, ByRef LedFunzione1 As Byte, ByRef LedFunzione2 As Byte, ByRef LedFunzione3 As Byte, ByRef LedFunzione4 As Byte)
        Dim I As Byte
        Dim TempStr As String

        Dim I1 As Byte
        Dim I2 As Byte
        Dim I3 As Byte

        Dim I4 As Byte
        Dim I5 As Byte
        Dim I6 As Byte
        Dim I7 As Byte

        Dim NewStr As String
        Dim StrDisplay(2) As String
        NewStr = ""
        StrDisplay(1) = LclCE64DRv.CE64TDrvKeybLCD1()
        StrDisplay(2) = LclCE64DRv.CE64TDrvKeybLCD2()

        ' Line one uses the same pair decoding as LeggiStatoTastiera.
        For I = 1 To Len(StrDisplay(1)) Step 2
            TempStr = Mid(StrDisplay(1), I, 2)
            If Asc(Microsoft.VisualBasic.Left(TempStr, 1)) = 128 Then
                NewStr = NewStr & " "
            ElseIf Asc(Microsoft.VisualBasic.Right(TempStr, 1)) = 1 Then
                NewStr = NewStr & Chr(198)
            ElseIf Asc(Microsoft.VisualBasic.Right(TempStr, 1)) = 2 Then
                NewStr = NewStr & Chr(230)
            ElseIf Asc(Microsoft.VisualBasic.Right(TempStr, 1)) = 3 Then
                NewStr = NewStr & Chr(165)
            Else
                NewStr = NewStr & Microsoft.VisualBasic.Right(TempStr, 1)
            End If
        Next I
        Stringa1 = NewStr
        NewStr = ""
        ' The length guard keeps Asc from being called on an empty Mid result when line two is
        ' empty; Stringa2 then stays "".
        If Len(StrDisplay(2)) <> 0 Then
            ' When the second character of line two is code 10, only the pairs starting at
            ' positions 1, 3, 5 and 7 keep their character. In those pairs code 128 maps to Chr(0)
            ' instead of a space and no substitutions are made; every later pair becomes a space.
            ' Example: 16 pairs give 4 characters followed by 12 spaces.
            If Asc(Mid(StrDisplay(2), 2, 1)) = 10 Then
                For I = 1 To Len(StrDisplay(2)) Step 2
                    TempStr = Mid(StrDisplay(2), I, 2)
                    'pwset
                    If I <= 8 Then
                        If Asc(Microsoft.VisualBasic.Left(TempStr, 1)) = 128 Then
                            NewStr = NewStr & Chr(0)
                        Else
                            NewStr = NewStr & Microsoft.VisualBasic.Right(TempStr, 1)
                        End If
                    Else
                        NewStr = NewStr & " "
                    End If
                Next I
            Else
                ' Otherwise line two is decoded like line one.
                For I = 1 To Len(StrDisplay(2)) Step 2
                    TempStr = Mid(StrDisplay(2), I, 2)
                    If Asc(Microsoft.VisualBasic.Left(TempStr, 1)) = 128 Then
                        NewStr = NewStr & " "
                    ElseIf Asc(Microsoft.VisualBasic.Right(TempStr, 1)) = 1 Then
                        NewStr = NewStr & Chr(198)
                    ElseIf Asc(Microsoft.VisualBasic.Right(TempStr, 1)) = 2 Then
                        NewStr = NewStr & Chr(230)
                    ElseIf Asc(Microsoft.VisualBasic.Right(TempStr, 1)) = 3 Then
                        NewStr = NewStr & Chr(165)
                    Else
                        NewStr = NewStr & Microsoft.VisualBasic.Right(TempStr, 1)
                    End If
                Next I
            End If
        End If
        Stringa2 = NewStr

        ' Red is in bits 0-1, insertion in 2-3 and mains in 4-5. Example with &HB4: red = &H00 =
        ' 0, insertion = (&H04)\4 = 1, mains = (&H30)\16 = 3.
        I1 = (LclCE64DRv.CE64TDrvKeybLed() And &H3)
        LedRosso = I1

        I2 = (LclCE64DRv.CE64TDrvKeybLed() And &HC) \ 4
        LedInserimento = I2

        I3 = (LclCE64DRv.CE64TDrvKeybLed() And &H30) \ 16
        LedRete = I3


        Suono = LclCE64DRv.CE64TDrvKeybSound()

        ' The function-LED byte packs four two-bit fields from the low bits up, function 1 in bits
        ' 0-1 through function 4 in bits 6-7. Example: &H1B gives 3, 2, 1, 0.
        I4 = LclCE64DRv.CE64TDrvKeybLedFunzione() And &H3
        LedFunzione1 = I4
        I5 = (LclCE64DRv.CE64TDrvKeybLedFunzione() And &HC) \ 4
        LedFunzione2 = I5
        I6 = (LclCE64DRv.CE64TDrvKeybLedFunzione() And &H30) \ 16
        LedFunzione3 = I6
        I7 = (LclCE64DRv.CE64TDrvKeybLedFunzione() And &HC0) \ 64
        LedFunzione4 = I7

        PosCur1 = LclCE64DRv.CE64TDrvKeybCurPos1()
        PosCur2 = LclCE64DRv.CE64TDrvKeybCurPos2()
    End Sub
    ''' <summary>
    ''' Each Monitor function from here to MonitorModuloAusiliariSovraccarico returns the driver
    ''' property with the matching CE64DRV name unchanged, with no caching or conversion. The first
    ''' three return Short values and the rest return strings.
    ''' </summary>
    Public Function MonitorCentraleAllarmeChiavi() As Short
        MonitorCentraleAllarmeChiavi = LclCE64DRv.CE64DRVMonitorCentraleAllarmeChiavi
    End Function
    Public Function MonitorCentraleGuasti() As Short
        MonitorCentraleGuasti = LclCE64DRv.CE64DRVMonitorCentraleGuasti
    End Function
    Public Function MonitorCentraleSovraccarico() As Short
        MonitorCentraleSovraccarico = LclCE64DRv.CE64DRVMonitorCentraleSovraccarico
    End Function
    Public Function MonitorCentraleStatoAree() As String
        MonitorCentraleStatoAree = LclCE64DRv.CE64DRVMonitorCentraleStatoAree
    End Function
    Public Function MonitorLineeAllarmeAntintrusione() As String
        MonitorLineeAllarmeAntintrusione = LclCE64DRv.CE64DRVMonitorLineeAllarmeAntintrusione
    End Function
    Public Function MonitorLineeAllarmeAntirapina() As String
        MonitorLineeAllarmeAntirapina = LclCE64DRv.CE64DRVMonitorLineeAllarmeAntirapina
    End Function
    Public Function MonitorLineeAllarmeEmergenza() As String
        MonitorLineeAllarmeEmergenza = LclCE64DRv.CE64DRVMonitorLineeAllarmeEmergenza
    End Function
    Public Function MonitorLineeAllarmeMedico() As String
        MonitorLineeAllarmeMedico = LclCE64DRv.CE64DRVMonitorLineeAllarmeMedico
    End Function
    Public Function MonitorLineeAllarmeTecnologico() As String
        MonitorLineeAllarmeTecnologico = LclCE64DRv.CE64DRVMonitorLineeAllarmeTecnologico
    End Function
    Public Function MonitorLineeLineeAperte() As String
        MonitorLineeLineeAperte = LclCE64DRv.CE64DRVMonitorLineeLineeAperte
    End Function
    Public Function MonitorLineeLineeInAllarme() As String
        MonitorLineeLineeInAllarme = LclCE64DRv.CE64DRVMonitorLineeLineeInAllarme
    End Function
    Public Function MonitorLineeTamper() As String
        MonitorLineeTamper = LclCE64DRv.CE64DRVMonitorLineeTamper
    End Function
    Public Function MonitorLineeTempoIngresso() As String
        MonitorLineeTempoIngresso = LclCE64DRv.CE64DRVMonitorLineeTempoIngresso
    End Function
    Public Function MonitorLineeTempoUscita() As String
        MonitorLineeTempoUscita = LclCE64DRv.CE64DRVMonitorLineeTempoUscita
    End Function
    Public Function MonitorLineeInstallate() As String
        MonitorLineeInstallate = LclCE64DRv.CE64DRVMonitorLineeInstallate
    End Function
    Public Function MonitorLineeInserite() As String
        MonitorLineeInserite = LclCE64DRv.CE64DRVMonitorLineeInserite
    End Function
    Public Function MonitorLineeEscluse() As String
        MonitorLineeEscluse = LclCE64DRv.CE64DRVMonitorLineeEscluse
    End Function
    Public Function MonitorLineeInTest() As String
        MonitorLineeInTest = LclCE64DRv.CE64DRVMonitorLineeInTest
    End Function
    Public Function MonitorModuloTastiereTamper() As String
        MonitorModuloTastiereTamper = LclCE64DRv.CE64DRVMonitorModuloTastiereTamper
    End Function
    Public Function MonitorModuloTastiereSovraccarico() As String
        MonitorModuloTastiereSovraccarico = LclCE64DRv.CE64DRVMonitorModuloTastiereSovraccarico
    End Function
    Public Function MonitorModuloTastiereAnomalie() As String
        MonitorModuloTastiereAnomalie = LclCE64DRv.CE64DRVMonitorModuloTastiereAnomalie
    End Function
    Public Function MonitorModuloTastiereInstallato() As String
        MonitorModuloTastiereInstallato = LclCE64DRv.CE64DRVMonitorModuloTastiereInstallato
    End Function
    Public Function MonitorModuloTastiereEscluso() As String
        MonitorModuloTastiereEscluso = LclCE64DRv.CE64DRVMonitorModuloTastiereEscluso
    End Function
    Public Function MonitorModuloTastiereSupervisione() As String
        MonitorModuloTastiereSupervisione = LclCE64DRv.CE64DRVMonitorModuloTastiereSupervisione
    End Function
    Public Function MonitorModuloTastiereBatteryLow() As String
        MonitorModuloTastiereBatteryLow = LclCE64DRv.CE64DRVMonitorModuloTastiereBatteryLow
    End Function
    Public Function MonitorModuloInseritoriTamper() As String
        MonitorModuloInseritoriTamper = LclCE64DRv.CE64DRVMonitorModuloInseritoriTamper
    End Function
    Public Function MonitorModuloInseritoriSovraccarico() As String
        MonitorModuloInseritoriSovraccarico = LclCE64DRv.CE64DRVMonitorModuloInseritoriSovraccarico
    End Function
    Public Function MonitorModuloInseritoriAnomalie() As String
        MonitorModuloInseritoriAnomalie = LclCE64DRv.CE64DRVMonitorModuloInseritoriAnomalie
    End Function
    Public Function MonitorModuloInseritoriInstallato() As String
        MonitorModuloInseritoriInstallato = LclCE64DRv.CE64DRVMonitorModuloInseritoriInstallato
    End Function
    Public Function MonitorModuloInseritoriEscluso() As String
        MonitorModuloInseritoriEscluso = LclCE64DRv.CE64DRVMonitorModuloInseritoriEscluso
    End Function
    Public Function MonitorModuloInseritoriSupervisione() As String
        MonitorModuloInseritoriSupervisione = LclCE64DRv.CE64DRVMonitorModuloInseritoriSupervisione
    End Function
    Public Function MonitorModuloInseritoriBatteryLow() As String
        MonitorModuloInseritoriBatteryLow = LclCE64DRv.CE64DRVMonitorModuloInseritoriBatteryLow
    End Function
    Public Function MonitorModuloLineeTamper() As String
        MonitorModuloLineeTamper = LclCE64DRv.CE64DRVMonitorModuloLineeTamper
    End Function
    Public Function MonitorModuloLineeSovraccarico() As String
        MonitorModuloLineeSovraccarico = LclCE64DRv.CE64DRVMonitorModuloLineeSovraccarico
    End Function
    Public Function MonitorModuloLineeAnomalie() As String
        MonitorModuloLineeAnomalie = LclCE64DRv.CE64DRVMonitorModuloLineeAnomalie
    End Function
    Public Function MonitorModuloLineeInstallato() As String
        MonitorModuloLineeInstallato = LclCE64DRv.CE64DRVMonitorModuloLineeInstallato
    End Function
    Public Function MonitorModuloLineeEscluso() As String
        MonitorModuloLineeEscluso = LclCE64DRv.CE64DRVMonitorModuloLineeEscluso
    End Function
    Public Function MonitorModuloLineeSupervisione() As String
        MonitorModuloLineeSupervisione = LclCE64DRv.CE64DRVMonitorModuloLineeSupervisione
    End Function
    Public Function MonitorModuloLineeBatteryLow() As String
        MonitorModuloLineeBatteryLow = LclCE64DRv.CE64DRVMonitorModuloLineeBatteryLow
    End Function
    Public Function MonitorModuloUsciteTamper() As String
        MonitorModuloUsciteTamper = LclCE64DRv.CE64DRVMonitorModuloUsciteTamper
    End Function
    Public Function MonitorModuloUsciteSovraccarico() As String
        MonitorModuloUsciteSovraccarico = LclCE64DRv.CE64DRVMonitorModuloUsciteSovraccarico
    End Function
    Public Function MonitorModuloUsciteAnomalie() As String
        MonitorModuloUsciteAnomalie = LclCE64DRv.CE64DRVMonitorModuloUsciteAnomalie
    End Function
    Public Function MonitorModuloUsciteInstallato() As String
        MonitorModuloUsciteInstallato = LclCE64DRv.CE64DRVMonitorModuloUsciteInstallato
    End Function
    Public Function MonitorModuloUsciteEscluso() As String
        MonitorModuloUsciteEscluso = LclCE64DRv.CE64DRVMonitorModuloUsciteEscluso
    End Function
    Public Function MonitorModuloUsciteSupervisione() As String
        MonitorModuloUsciteSupervisione = LclCE64DRv.CE64DRVMonitorModuloUsciteSupervisione
    End Function
    Public Function MonitorModuloUsciteBatteryLow() As String
        MonitorModuloUsciteBatteryLow = LclCE64DRv.CE64DRVMonitorModuloUsciteBatteryLow
    End Function
    Public Function MonitorUsciteInstallate() As String
        MonitorUsciteInstallate = LclCE64DRv.CE64DRVMonitorUsciteInstallate
    End Function
    Public Function MonitorUsciteAttive() As String
        MonitorUsciteAttive = LclCE64DRv.CE64DRVMonitorUsciteAttive
    End Function
    Public Function MonitorUsciteAttiveM() As String
        MonitorUsciteAttiveM = LclCE64DRv.CE64DRVMonitorUsciteAttiveM
    End Function
    Public Function MonitorUsciteEscluse() As String
        MonitorUsciteEscluse = LclCE64DRv.CE64DRVMonitorUsciteEscluse
    End Function
    Public Function MonitorUsciteManuali() As String
        MonitorUsciteManuali = LclCE64DRv.CE64DRVMonitorUsciteManuali
    End Function
    Public Function MonitorModuloAusiliariTamper() As String
        MonitorModuloAusiliariTamper = LclCE64DRv.CE64DRVMonitorModuloAusiliariTamper
    End Function
    Public Function MonitorModuloAusiliariAnomalie() As String
        MonitorModuloAusiliariAnomalie = LclCE64DRv.CE64DRVMonitorModuloAusiliariAnomalie
    End Function
    Public Function MonitorModuloAusiliariInstallato() As String
        MonitorModuloAusiliariInstallato = LclCE64DRv.CE64DRVMonitorModuloAusiliariInstallato
    End Function
    Public Function MonitorModuloAusiliariEscluso() As String
        MonitorModuloAusiliariEscluso = LclCE64DRv.CE64DRVMonitorModuloAusiliariEscluso
    End Function
    Public Function MonitorModuloAusiliariSupervisione() As String
        MonitorModuloAusiliariSupervisione = LclCE64DRv.CE64DRVMonitorModuloAusiliariSupervisione
    End Function
    Public Function MonitorModuloAusiliariBatteryLow() As String
        MonitorModuloAusiliariBatteryLow = LclCE64DRv.CE64DRVMonitorModuloAusiliariBatteryLow
    End Function
    Public Function MonitorModuloAusiliariSovraccarico() As String
        MonitorModuloAusiliariSovraccarico = LclCE64DRv.CE64DRVMonitorModuloAusiliariSovraccarico
    End Function
    ''' <summary>
    ''' Backs up one EEPROM block. The gauge moves to the block number on a 0-31 scale, then the
    ''' file name is handed to the driver before its read call for that block.
    ''' </summary>
    Public Sub ConfBackUp(ByVal NEEPROM As Byte, ByRef NomeFile As String, ByRef StrStato As String)
        AggiornaGaugeBar(0, 31, NEEPROM, StrStato)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvScaricaEEPROM(NEEPROM)
    End Sub
    ''' <summary>
    ''' Same as ConfBackUp on a 0-511 scale, with a Short block number and the driver's NP call.
    ''' </summary>
    Public Sub ConfBackUpNP(ByVal NEEPROM As Short, ByRef NomeFile As String, ByRef StrStato As String)
        AggiornaGaugeBar(0, 511, NEEPROM, StrStato)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvScaricaEEPROMNP(NEEPROM)
    End Sub
    ''' <summary>
    ''' Sends one block from the file to the panel, with the gauge updated as in ConfBackUp.
    ''' </summary>
    Public Sub ConfRestore(ByVal NEEPROM As Byte, ByRef NomeFile As String, ByRef StrStato As String)
        AggiornaGaugeBar(0, 31, NEEPROM, StrStato)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaEEPROM(NEEPROM)
    End Sub
    Public Sub ConfRestoreNP(ByVal NEEPROM As Short, ByRef NomeFile As String, ByRef StrStato As String)
        ' The gauge shows 511 minus the block number, so block 511 shows as 0 and block 0 as full;
        ' ConfBackUpNP shows the number itself.
        AggiornaGaugeBar(0, 511, 511 - NEEPROM, StrStato)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaEEPROMNP(NEEPROM)
    End Sub
    ''' <summary>
    ''' Takes the model the panel tells when the session opens: as AttivaSessione does for a
    ''' programming session, waits (30 s at most) while the driver is still opening it.
    ''' </summary>
    Private Sub AggiornaModelloDaSessione()
        ' t counts the milliseconds slept. The loop ends when the driver leaves the connecting
        ' state or after 150 sleeps of 200 ms, and the model is updated either way; the calling
        ' thread is blocked meanwhile.
        Dim t As Integer = 0
        While LclCE64DRv.CE64TDrvStatoConnessione = CE64TDriver.CE64TStatoDrv.CE64TSesConnInCorso And t < 30000
            System.Threading.Thread.Sleep(200)
            t = t + 200
        End While
        AggiornaModello(ModelloDaCentrale, "2.5")
    End Sub
    ''' <summary>
    ''' Builds a fresh CCentrale for monitoring and starts its read cycle; CentraleXMonitor is
    ''' replaced on every call.
    ''' </summary>
    Public Sub ApriMonitor()
        ' Stipula la Centrale XMonitor, con le stesse montature
        ' di quella presente (presunta connessa) nell'area di lavoro

        CentraleXMonitor = New CCentrale
        ' Lancia la creazione della struttura base della centrale

        AggiornaModelloDaSessione()
        ' The session model is taken before CreaStruttura runs, and the on-board lines are then
        ' removed from the new structure.
        CentraleXMonitor.CreaStruttura()
        CentraleXMonitor.EliminaLineeOnBoard()

        ' non è un refresh completo per cui setto le proprietà generali
        fmainform.SetAllMenu(False)

        ' 6 is the same action value CambiaSessione sets before it calls ApriMonitor for a monitor
        ' session over IP.
        AzioneSelezionata = 6
        ' La Verifica dell'uso delle uscite fatto direttamente dall'oggeto
        ' durante il ciclo di refresh
        IniziaScaricoCompletoSM()
    End Sub
    ' NOTA!!!
    ' Questa procedura viene lanciata esclusivamente dai menu figlio di setup, solo in caso
    ' in cui si deve fare solo uno "scarico" e non un download. Questo succede poiche' i menu
    ' sono attivi solo se la centrale è connessa (nItem=0). Per non duplicare i menu l'invio
    ' si effettua SOLO se la centrale è connessa e i menu scarico tastiera e invio tastiera
    ' vengono gestiti in modo differente dai menu figli nei quali ci sono le opzioni
    ' di scarico e invio.
    Public Sub ScaricaPresente()
        ' Menus, the session button and child forms stay locked for the whole read; ApriScaricato
        ' turns the menus back on.
        SetAllMenu(False)
        cmdChSessione.Enabled = False
        BloccaChildForm(False)
        CentraleXScarico = New CCentrale
        ' With no current panel, the read object gets no number; it gets its structure and
        ' on-board outputs either way (Salva writes its dialler and timetable).
        If Not CentraleCorrente Is Nothing Then
            CentraleXScarico.Numero = CentraleCorrente.Numero
            CentraleXScarico.Connessa = True
        End If
        ' The structure follows the panel's model, as the monitor's does.
        AggiornaModelloDaSessione()
        ' Unlike ApriMonitor, this also stores the session model on the object before
        ' CreaStruttura.
        CentraleXScarico.ModelloCentrale = ModelloDaCentrale
        CentraleXScarico.CreaStruttura()
        CentraleXScarico.ImpostaUsciteOnBoard()
        ' Area 1, which can never be deleted, as a new plant has it (CaricaImpianto).
        CentraleXScarico.Aree("A01").Definita = True
        StartReadingConfigurationFromDevice()

    End Sub

    ' NOTA!!!
    ' Questa procedura viene lanciata esclusivamente dai menu figlio di setup, solo in caso
    ' in cui si deve fare solo uno "scarico" e non un download. Questo succede poiche' i menu
    ' sono attivi solo se la centrale è connessa (nItem=0). Per non duplicare i menu l'invio
    ' si effettua SOLO se la centrale è connessa e i menu scarico tastiera e invio tastiera
    ' vengono gestiti in modo differente dai menu figli nei quali ci sono le opzioni
    ' di scarico e invio.
    Public Sub ScaricaPresenteModificata()
        ' No new object is built here: CentraleXScarico becomes the same object as
        ' CentraleCorrente, so the read fills the current panel in place. With no current panel
        ' nothing happens and the UI stays unlocked.
        If Not CentraleCorrente Is Nothing Then
            SetAllMenu(False)
            cmdChSessione.Enabled = False
            BloccaChildForm(False)
            CentraleXScarico = CentraleCorrente
            StartReadingConfigurationFromDevice()
        End If
    End Sub
    ''' <summary>
    ''' Locks the UI like ScaricaPresente but only sets the send state (action 2, counters at zero);
    ''' no driver call is made here.
    ''' </summary>
    Public Sub InviaPresente()
        SetAllMenu(False)
        cmdChSessione.Enabled = False
        BloccaChildForm(False)
        NumeroDaScaricare = 0
        AzioneSelezionata = 2
        ReqDaEvadereDn = 0
    End Sub

    ''' <summary>
    ''' Finishes a read: it marks the current panel connected, dumps its CRC, re-enables menus,
    ''' opens and saves the read plant, then ends the read. AllOk is passed to ApriImpiantoScaricato
    ''' and also decides whether ExitOnCompletion closes the form.
    ''' </summary>
    Public Sub ApriScaricato(ByVal AllOk As Boolean)
        Dim UsciteMapContent() As Byte
        Dim EreditaComm As Boolean
        EreditaComm = True
        ADebug("inizio")

        ' Action 0 and a zero upload counter clear the state set up for the read.
        AzioneSelezionata = 0
        fmainform.ReqDaEvadereUp = 0
        fmainform.sbStatusBar.Items(0).Image = Nothing
        If Not CentraleCorrente Is Nothing Then
            CentraleCorrente.Connessa = True
        End If
        ReDim UsciteMapContent(105)
        ' Controllo CRC
        ' if CRC not ok then customizzazione not ok
        If Not IsNothing(CentraleCorrente) Then
            ADebug("crc centrale")
            With CentraleCorrente
                DumpCRC(.CodiceCRC)
            End With
        End If
        fmainform.SetAllMenu(True)

        fmainform.ApriImpiantoScaricato(AllOk)

        ' Nuovo is read before SalvaImpianto and written back after, so the save can't change
        ' whether the plant counts as new. With no current panel, EreditaComm stays True and
        ' nothing is written back.
        If Not IsNothing(CentraleCorrente) Then
            EreditaComm = CentraleCorrente.Nuovo
        End If
        fmainform.SalvaImpianto(0, 0, 1)

        If Not IsNothing(CentraleCorrente) Then
            CentraleCorrente.Nuovo = EreditaComm
        End If

        ' Only outside stand-alone mode: virtual keyboard mode reopens the session, and
        ' ExitOnCompletion closes with exit code 0 only when AllOk is True.
        If fmainform.standAloneMode = False Then
            If LclOptions.VirtualKeyboardMode = True Then
                AttivaSessione(True)
            End If

            If LclOptions.ExitOnCompletion = True And AllOk = True Then
                LclOptions.ExitCode = 0
                Me.Close()
            End If
        End If

        ' This still runs on the exit path, because Me.Close returns to this method.
        EndReadingConfigurationFromDevice()
        ADebug("Fine")
    End Sub
    Public Sub CambiaSessione()
        ' A return value of 0 means the switch succeeded: the driver opens the new session. Login
        ' (whose AttivaSessione would close it again) runs only when it did not.
        If LclCE64DRv.CE64TDrvCambiaSessione() = 0 Then ' La commutazione è avvenuta correttamente
            ResetComunicazione()
            ' Nel caso di centrale connessa e sessione telefono testo
            ' se la comunicazione non va bene ritorno nella porta telefono
            ' e resto disconnesso
            ' Quindi il codice qui sotto viene eseguito solo nel caso 
            ' in cui la comunicazione sia OK
            ' (la sessione è stata chiusa)
            Select Case LclCE64DRv.CE64TDrvTipoInterfacciaSessione
                ' Telephone session: with no child forms open, the panel is read at once.
                ' Otherwise the current panel is only marked connected and the menus come back.
                Case CE64TDrv.LclPortType.letelefono
                    If frmChildren.Count = 0 Then
                        fmainform.cmdChSessione.Enabled = False
                        fmainform.ScaricaPresente()
                    Else
                        If Not CentraleCorrente Is Nothing Then
                            CentraleCorrente.Connessa = True
                        End If
                        fmainform.SetAllMenu(True)
                        fmainform.cmdChSessione.Enabled = True
                    End If
                ' Keypad over IP shows the keypad form. Monitor over IP sets action 6 and opens
                ' the monitor with the session button off.
                Case CE64TDrv.LclPortType.leLescIP
                    fmainform.cmdChSessione.Enabled = True
                    frmTastiera.Show()
                Case CE64TDrv.LclPortType.leMonIP
                    AzioneSelezionata = 6
                    fmainform.cmdChSessione.Enabled = False
                    fmainform.ApriMonitor()
            End Select
        Else
            Login()
        End If
    End Sub
    ''' <summary>
    ''' Returns the file name currently set on the driver, which the backup, restore and read
    ''' methods set.
    ''' </summary>
    Public Function NomeFile() As String
        NomeFile = LclCE64DRv.CE64TDrvNomeFile

    End Function
    ''' <summary>
    ''' Restores the title, maximizes the form and cascades the MDI children.
    ''' </summary>
    Public Sub RipristinaDaIcona()
        Me.Text = My.Application.Info.Title
        Me.WindowState = FormWindowState.Maximized
        Me.LayoutMdi(MdiLayout.Cascade) ' NB Maximized e ridisegno
    End Sub
    ''' <summary>
    ''' While the form is minimized, the title bar carries the status text, so progress shows in the
    ''' taskbar; otherwise the title goes back to the application title.
    ''' </summary>
    Public Sub ScriviCaption(ByRef StrStato As String)
        If fmainform.WindowState = System.Windows.Forms.FormWindowState.Minimized Then
            fmainform.Text = StrStato
        Else
            fmainform.Text = My.Application.Info.Title
        End If
    End Sub
    Public Sub AttesaCalcoloCRC(ByRef StrStato As String)
        ' A 0-1 gauge set to 1 shows full while the CRC is computed.
        AggiornaGaugeBar(0, 1, 1, StrStato)
    End Sub

    ''' <summary>
    ''' Sets the driver's file name, then starts the full read; True is returned whenever the driver
    ''' call returns.
    ''' </summary>
    Public Function ScaricaCentrale(ByRef nomefile As String, ByVal index As Integer, ByVal family As Integer, ByVal group As Integer) As Boolean
        LclCE64DRv.CE64TDrvNomeFile = nomefile
        LclCE64DRv.CE64TDrvScaricaCentrale()
        ScaricaCentrale = True
    End Function
    ''' <summary>
    ''' Same pattern as ScaricaCentrale, for the CRC read.
    ''' </summary>
    Public Function ScaricaCRC_B(ByRef nomefile As String, ByVal index As Integer, ByVal family As Integer, ByVal group As Integer) As Boolean
        LclCE64DRv.CE64TDrvNomeFile = nomefile
        LclCE64DRv.CE64TDrvScaricaCRC_B()
        ScaricaCRC_B = True
    End Function
    ''' <summary>
    ''' Rebuilds the toolbar popup as a copy of a menu's drop-down. Each separator becomes a new
    ''' separator. Each other item becomes a new item with the same text, image, enabled, checked
    ''' and available state, with the source kept in Tag. Non-separator items must be
    ''' ToolStripMenuItem for the Checked cast.
    ''' </summary>
    Private Sub PopupMenu(ByVal mnuStrip As System.Windows.Forms.ToolStripMenuItem)
        ' Visualizza il popup associato al menu come menu di toolbar
        mnuVisToolBarPopup.Hide()
        ' Clearing first drops the copies from the last call, so items don't pile up.
        mnuVisToolBarPopup.Items.Clear()
        For Each srcItem As System.Windows.Forms.ToolStripItem In mnuStrip.DropDownItems
            If TypeOf srcItem Is System.Windows.Forms.ToolStripSeparator Then
                mnuVisToolBarPopup.Items.Add(New System.Windows.Forms.ToolStripSeparator())
            Else
                Dim newItem As New System.Windows.Forms.ToolStripMenuItem(srcItem.Text, srcItem.Image)
                newItem.Tag = srcItem
                newItem.Enabled = srcItem.Enabled
                newItem.Checked = CType(srcItem, System.Windows.Forms.ToolStripMenuItem).Checked
                newItem.Available = srcItem.Available
                AddHandler newItem.Click, AddressOf PopupItem_Click
                mnuVisToolBarPopup.Items.Add(newItem)
            End If
        Next
        ' An empty drop-down shows nothing; otherwise the popup opens at the mouse position.
        If mnuStrip.DropDownItems.Count > 0 Then
            mnuVisToolBarPopup.Show(System.Windows.Forms.Cursor.Position)
        End If
    End Sub
    Private Sub PopupItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Forwards the click to the source item kept in Tag, so the real menu's handler runs.
        CType(CType(sender, System.Windows.Forms.ToolStripItem).Tag, System.Windows.Forms.ToolStripItem).PerformClick()
    End Sub
    Private Sub EnableDisableControls()
        If Not (cmbPort.SelectedItem Is Nothing) Then
            If cmbPort.SelectedItem.ToString.Contains("IP") Then
                chkModem.Visible = False
                cmbBps.Visible = False
            Else
                chkModem.Visible = False
                cmbBps.Visible = False
            End If
        Else
            chkModem.Visible = False
            cmbBps.Visible = False
        End If
    End Sub
    Private Sub mnuVisToolBarPopup_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles mnuVisToolBarPopup.Opening
        If Not CentraleCorrente Is Nothing Then
            ' The popup is cancelled while background work runs or while the current panel is
            ' connected; with no current panel it always opens.
            e.Cancel = (BkgrndActivity) Or (CentraleCorrente.Connessa = True)
        End If
    End Sub
    ReadOnly Property ClientAreaHeight() As Integer
        Get
            ClientAreaHeight = m_ClientAreaHeight
        End Get
    End Property
    Private Sub _tlbStandard_Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _tlbStandard_Button3.Click
        ' Ignored during background work or with no plant. Modificato is cleared only when
        ' SalvaImpianto reports success, and FromSaveBtn marks the save as coming from this
        ' button.
        If BkgrndActivity = True Then Exit Sub

        If Not CentraleCorrente Is Nothing Then
            LclOptions.FromSaveBtn = True
            If SalvaImpianto(CentraleCorrente.Nuovo, True, 0) Then
                CentraleCorrente.Modificato = False
            End If
        End If
    End Sub
    Private Sub _tlbStandard_Button5_ButtonMenu1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _tlbStandard_Button5_ButtonMenu1.Click
        If BkgrndActivity = True Then Exit Sub
        ' Prints (mode 0) and stores "Stampa" as the button image, so a later click on the main
        ' button prints again.
        StampaImpianto(0)
        _tlbStandard_Button5.ImageKey = "Stampa"
    End Sub
    Private Sub _tlbStandard_Button5_ButtonMenu2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _tlbStandard_Button5_ButtonMenu2.Click
        If BkgrndActivity = True Then Exit Sub
        ' Previews (mode 1) and stores "Anteprima", so a later click on the main button previews
        ' again.
        StampaImpianto(1)
        _tlbStandard_Button5.ImageKey = "Anteprima"
    End Sub
    Private Sub _tlbStandard_Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _tlbStandard_Button5.ButtonClick
        If BkgrndActivity = True Then Exit Sub
        ' Any key other than "Stampa" previews (mode 1).
        If _tlbStandard_Button5.ImageKey = "Stampa" Then
            StampaImpianto(0)
        Else
            StampaImpianto(1)
        End If
    End Sub
End Class
