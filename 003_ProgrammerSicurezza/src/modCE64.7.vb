Partial Module modCE64

#Region "Custom Datatypes"

    Public Enum MPEType As Integer
        CT_BUS = 0
        CT_BUS_GSM = 1
        MOD_WL = 2
        MOD_LAN = 3
        CT_BUS_GSM_ONLY = 4
        Unknown = 255
    End Enum

	Public Structure TypeLclOptions
		Dim Connect As Boolean
        Dim ExitOnCompletion As Boolean
        Dim BackGround As Boolean
        Dim VirtualKeyboardMode As Boolean
        Dim CreatePlant As Pelromex.Utils.PanelModel
		Dim ExitCode As Integer
		Dim UploadExecuted As Boolean
		Dim UploadInProgress As Boolean
        Dim FromSaveBtn As Boolean
        Dim FromDownloadBtn As Boolean
        Dim DownloadInProgress As Boolean
        Dim DownloadFinished As Boolean
        Dim AutoConnect As Boolean
	End Structure

    Public Structure TypeLclLanConnectionInfo
        Dim LocalUser As String
        Dim LocalPassword As String
        Dim HostAddress As String
        Dim HostPort As Integer
        Dim AuthenticationPort As Integer
        Dim AccessCode As String
        Dim IpAddress1 As UInt16
        Dim IpAddress2 As UInt16
        Dim IpAddress3 As UInt16
        Dim IpAddress4 As UInt16
        Dim IpAddress5 As UInt16
        Dim IpAddress6 As UInt16
        Dim Valid As Boolean
    End Structure

	' LOCAL SELECT OBJECT TYPE
	Public Structure TypeLclSelectObj
		Dim Valid As Boolean
		Dim DatabaseName As String
		Dim TypeOfObject As String
		Dim ObjectId As String
		Dim ObjectKey As String
	End Structure

#End Region

#Region "Global Variables"


#End Region

#Region "Metodi Pubblici"

    ''' <summary>
    ''' Does nothing when no panel is loaded.
    ''' </summary>
    Public Sub SetToBeSend(ByVal True_False As Boolean)

        If (CentraleCorrente Is Nothing) Then Exit Sub

        CentraleCorrente.SetToBeSent(True_False)

    End Sub

    ''' <summary>
    ''' Keeps the "XTA" user and CONSENSI_ADMIN in step: afterwards the user is active exactly when
    ''' CONSENSI_ADMIN is 255.
    ''' </summary>
    Private Sub CheckAdmin()
        Dim Admin As CUtente = Nothing

        If CentraleCorrente IsNot Nothing Then
            Admin = DirectCast(CentraleCorrente.Utenti("XTA"), CUtente)
        End If

        If Admin Is Nothing Then
            Exit Sub
        End If

        If (Admin.Attivo) Then
            If (CONSENSI_ADMIN <> 255) Then
                CONSENSI_ADMIN = 255
                ' Flagged only when the value actually changes, so repeated calls queue nothing
                ' new.
                CentraleCorrente.ToBeSent_ENABLE_ADMIN = True
            End If
        End If

        If (CONSENSI_ADMIN = 255) Then
            If (Not Admin.Attivo) Then
                Admin.Attivo = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds ListStep from scratch and queues one step for each CRC pair in crc that differs
    ''' from CentraleXScarico.CodiceCRC. Steps are queued in call order, so moving a block changes
    ''' the step order.
    ''' </summary>
    Private Sub VerificaCRC(ByVal crc() As Byte)
        Dim i As Short

        ListStep = Nothing
        ' After clearing, this creates a fresh 2 x 1 table whose first entry is the fixed 85.
        ReDim Preserve ListStep(3, 0)

        ListStep(0, 0) = 85
        If (Not IsSameCRC(crc, CentraleXScarico.CodiceCRC, 105)) Then
            AddListStep(112, 0, 0, 0)
        End If


        If (Not IsSameCRC(crc, CentraleXScarico.CodiceCRC, 79)) Then
            AddListStep(12, 0, 0, 0)
        End If

        If (Not IsSameCRC(crc, CentraleXScarico.CodiceCRC, 55)) Then
            AddListStep(10, 0, 0, 0)
        End If

        If (Not IsSameCRC(crc, CentraleXScarico.CodiceCRC, 57)) Then
            AddListStep(10, 1, 0, 0)
        End If

        If (Not IsSameCRC(crc, CentraleXScarico.CodiceCRC, 63)) Then
            AddListStep(10, 2, 0, 0)
        End If

        If (Not IsSameCRC(crc, CentraleXScarico.CodiceCRC, 69)) Then
            AddListStep(10, 3, 0, 0)
        End If

        If (Not IsSameCRC(crc, CentraleXScarico.CodiceCRC, 73)) Then
            AddListStep(10, 4, 0, 0)
        End If

        If (Not IsSameCRC(crc, CentraleXScarico.CodiceCRC, 75)) Then
            AddListStep(10, 5, 0, 0)
        End If

        If (Not IsSameCRC(crc, CentraleXScarico.CodiceCRC, 67)) Then
            AddListStep(10, 6, 0, 0)
        End If

        If (Not IsSameCRC(crc, CentraleXScarico.CodiceCRC, 103)) Then
            AddListStep(31, 0, 0, 0)
        End If

        'Aree
        For i = 0 To Costanti.NMAX_AREE - 1
            ' Each area has its own pair at odd positions: area 0 uses 1, area 2 uses 5.
            If (Not IsSameCRC(crc, CentraleXScarico.CodiceCRC, 1 + (i * 2))) Then
                AddListStep(1, i, 0, 0)
            End If
        Next i

        If (Not IsSameCRC(crc, CentraleXScarico.CodiceCRC, 23)) Then
            AddListStep(4, 0, 0, 0)
        End If

        If (Not IsSameCRC(crc, CentraleXScarico.CodiceCRC, 53)) Then
            AddListStep(9, 0, 0, 0)
        End If

        If (Not IsSameCRC(crc, CentraleXScarico.CodiceCRC, 81)) Then
            AddListStep(13, 0, 0, 0)
        End If

        If (Not IsSameCRC(crc, CentraleXScarico.CodiceCRC, 17)) Then
            AddListStep(2, 0, 0, 0)
        End If

        'Uscite
        For i = 0 To Costanti.NMAX_USCITE - 1 Step 20
            ' One pair covers 20 outputs: i = 20 gives position 21.
            If (Not IsSameCRC(crc, CentraleXScarico.CodiceCRC, 19 + (i / 10))) Then
                AddListStep(3, i, 0, 0)
            End If
        Next i

        'Utenti
        For i = 0 To Costanti.NMAX_UTENTI Step 16
            If (Not IsSameCRC(crc, CentraleXScarico.CodiceCRC, 25 + (i / 8))) Then
                AddListStep(5, i, 0, 0)
            End If
        Next i

        If (Not IsSameCRC(crc, CentraleXScarico.CodiceCRC, 51)) Then
            AddListStep(8, 2, 0, 0)
        End If

        'Azioni
        For i = 0 To (Costanti.NMAX_AZIONI * Costanti.NMAX_AREE) - 1 Step 40
            ' One pair covers 40 actions, and the step index is the block number: i = 40 gives
            ' position 37 and step (27, 1).
            If (Not IsSameCRC(crc, CentraleXScarico.CodiceCRC, 35 + (i / 20))) Then
                AddListStep(27, CShort(i / 40), 0, 0)
            End If
        Next i

        For i = 0 To (Costanti.NMAX_CANALI_PROTOCOLLO / 4) - 1 Step 4
            ' i = 4 gives position 97.
            If (Not IsSameCRC(crc, CentraleXScarico.CodiceCRC, 95 + (i / 2))) Then
                AddListStep(17, i, 0, 0)
            End If
        Next i

        ' Only model 0 checks the remaining channels, 12 per pair from NMAX_CANALI / 4 upward; the
        ' second block uses position 101.
        If (CentraleXScarico.ModelloCentrale = 0) Then
            For i = Costanti.NMAX_CANALI / 4 To Costanti.NMAX_CANALI - 1 Step 12
                If (Not IsSameCRC(crc, CentraleXScarico.CodiceCRC, 99 + ((i - Costanti.NMAX_CANALI / 4) / 6))) Then
                    AddListStep(17, i, 0, 0)
                End If
            Next i
        End If

        For i = 0 To Costanti.NMAX_CONN - 1 Step 16
            ' i = 16 gives position 89.
            If (Not IsSameCRC(crc, CentraleXScarico.CodiceCRC, 87 + (i / 8))) Then
                AddListStep(16, i, 0, 0)
            End If
        Next i
    End Sub

    ''' <summary>
    '''   dumps the crc's into an 2 byte integer variable 
    ''' </summary>
    ''' <param name="crc"></param>
    ''' <remarks></remarks>
    Public Sub DumpCRC(ByRef crc() As Byte)
        Dim i As Integer
        Dim CRCValue As Integer
        Dim stmp As String = ""

        For i = 0 To (crc.Length / 2) - 1
            ' Pairs are big-endian: bytes 12h, 34h give 1234h. An even length is expected.
            CRCValue = (crc(2 * i) * 256 + crc(2 * i + 1))
            stmp = stmp & " " & CRCValue.ToString("X4")
            If (i + 1) Mod 16 = 0 Then
                stmp = ""
            End If
        Next
    End Sub

    ''' <summary>
    '''   Read the file dump 
    ''' </summary>
    ''' <param name="filename"></param>
    ''' <remarks></remarks> 
    Public Sub FileDump(ByRef filename As String)
        Dim ReadValue As Byte = 0
        Dim i As Integer
        Dim stmp As String = ""
        Dim filenum As Integer

        filenum = FreeFile()

        Microsoft.VisualBasic.FileOpen(filenum, filename, OpenMode.Binary)
        For i = 0 To CInt(Microsoft.VisualBasic.FileLen(filename) - 1)
            FileGet(filenum, ReadValue)
            stmp = stmp & " " & ReadValue.ToString("X2")

            If (i + 1) Mod 16 = 0 Then
                stmp = ""
            End If
        Next
        FileClose(filenum)
    End Sub
    Public Sub SetupCultureInfo(ByVal langId As Integer)
        ' Any language not listed falls back to Italian.
        Dim CultureString As String = "it-IT"
        Select Case CType(langId, Languages)
            Case Languages.Inglese : CultureString = "en-US"
            Case Languages.Francese : CultureString = "fr-FR"
            Case Languages.Tedesco : CultureString = "de-DE"
            Case Languages.Spagnolo : CultureString = "es-ES"
            Case Languages.Portoghese : CultureString = "pt-PT"
            Case Languages.Greco : CultureString = "el-GR"
        End Select
        Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(CultureString)
        ' Number and date formatting follow the same culture as the interface text.
        Threading.Thread.CurrentThread.CurrentCulture = Threading.Thread.CurrentThread.CurrentUICulture

        ' Runs after the culture is set, so the dictionary loads under the new culture.
        modMain.InitLocaleDictionary(langId)
    End Sub

    ''' <summary>
    '''   compares the two bytes of a crc at the given position
    ''' </summary>
    ''' <param name="crc1"></param>
    ''' <param name="crc2"></param>
    ''' <param name="pos"></param>
    ''' <remarks></remarks>
    Public Function IsSameCRC(ByRef crc1() As Byte, ByRef crc2() As Byte, ByVal pos As Integer) As Boolean
        ' Compares bytes pos-1 and pos, so pos is the index of the second byte; e.g. pos 105
        ' checks bytes 104 and 105. Both arrays need at least pos+1 bytes.
        Return (crc1(pos - 1) = crc2(pos - 1)) And (crc1(pos) = crc2(pos))
    End Function

#End Region

End Module
