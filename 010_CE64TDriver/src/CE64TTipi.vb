Option Strict Off
Option Explicit On

''' <summary>
''' States of the driver's connection cycle (CE64TDrvStatoConnessione), the session phases 003
''' names in its Session enum.
''' </summary>
Public Enum CE64TStatoDrv As Short
    ''' <summary>Link open with no session, or link closed.</summary>
    CE64TSesAttesa = 0
    ''' <summary>The panel did not answer in time.</summary>
    CE64TSesTimeOut = 1
    ''' <summary>The panel refused the code (CE64TDrvRisultatoAutenticazione tells why, 1 to 3).</summary>
    CE64TSesAutenticazioneFallita = 4
    ''' <summary>A session is being opened, switched or closed.</summary>
    CE64TSesConnInCorso = 5
    ''' <summary>A session is open.</summary>
    CE64TSesConnOK = 7
    ''' <summary>The link could not be opened, or it dropped.</summary>
    CE64TSesConnFallita = 8
    CE64TSesDisconnessione = 10
    CE64TSesScaricoDati = 14
    CE64TSesAttesaScaricoDati = 15
    CE64TSesInvioDati = 16
    CE64TSesAttesaInvioDati = 17
    CE64TSesStatoCentrale = 34
    CE64TSesAttesaStatoCentrale = 35
End Enum

''' <summary>
''' The kind of session asked of the panel (CE64TDrvTipoInterfacciaSessione): programming,
''' remote keypad or monitor. The same values as CE64TDrv.LclPortType and
''' CE64TDrv.CE64TDrvTipoSessione.
''' </summary>
Public Enum CE64TTipoInterfacciaSessione As Short
    CE64TSesRS232 = 0
    CE64TSesRS232Tast = 1
    CE64TSesRS232Mon = 2
End Enum

''' <summary>
''' The electronics a plant is built on (its Tipo). 0 is none, so a plant with no type set is
''' neither.
''' </summary>
Public Enum ElettronicaType As Byte
    Nessuna = 0
    AH = 1
    CE64 = 2
End Enum

''' <summary>
''' Constants of the panel's event log that the program reads with this driver.
''' </summary>
Public Module Costanti

    ''' <summary>Bytes of one event of the O_MEM_EV_100 reply: date, time, area, event, code, partition, extra.</summary>
    Public Const LEN_EVENTO As Integer = 10

    ''' <summary>Bytes of the fixed part of an O_MEM_EV event: year, month, day, hour, minute, area, code, subcode.</summary>
    Public Const LEN_EVENTO_NP As Integer = 8

    ''' <summary>Codes from this one up carry eight data bytes after the fixed part.</summary>
    Public Const EVENTO_CON_DATI As Byte = &H80

    ''' <summary>
    ''' Length in bytes of an O_MEM_EV event with this code: the fixed part, plus eight data bytes
    ''' for codes from EVENTO_CON_DATI up.
    ''' </summary>
    Public Function LunghezzaDatiEvento(ByVal Codice As Byte) As Integer
        If Codice >= EVENTO_CON_DATI Then
            Return LEN_EVENTO_NP + 8
        End If
        Return LEN_EVENTO_NP
    End Function

    ''' <summary>
    ''' A single space for an event that stands alone; "+" for one that carries data bytes (codes
    ''' from EVENTO_CON_DATI up), whose detail the program can open.
    ''' </summary>
    Public Function EventoMultiplo(ByVal Codice As Byte, ByVal SubCodice As Byte) As String
        If Codice >= EVENTO_CON_DATI Then
            Return "+"
        End If
        Return " "
    End Function

End Module

''' <summary>
''' The remote management (telegestione) link. The program imports it; it uses none of its
''' members yet, so it holds only the port name that picks the TCP link.
''' </summary>
Public Module mdlTelegestione

    ''' <summary>A port name holding this text opens the TCP link (see CE64TDrvApriConnessione).</summary>
    Public Const PORTA_IP As String = "IP"

End Module
