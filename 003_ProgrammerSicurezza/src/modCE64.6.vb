' Drives a staged download from the panel and provides small tree-view, version and sizing
' helpers. ScaricaDatiXMonitor runs once per completed request, named by fmainform.ReqDaEvadereUp.
' It checks that the driver's output file exists and has the expected length LenFileAttesa, stores
' its contents, then issues the next request. The chain goes module presence files, then the name
' families, the firmware version, each present keyboard, and finally the area or areas, after
' which the monitor form is shown. Progress is carried between calls in N_Attempt,
' AzioneSelezionata, NumeroDaScaricare and fmainform.Parametro0.
Imports System.IO
Imports CE64TDriver
Imports ProgrammerSicurezza.Costanti
Imports Pelromex
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Module modCE64
#Region "AChiPresentazione"
    ''' <summary>
    ''' Each branch either starts the next request through an fmainform.Scarica* call or ends the
    ''' session. A missing file or a wrong length bumps N_Attempt and re-arms the same opcode; once
    ''' more than five tries have been counted, it gives up.
    ''' </summary>
    Public Sub ScaricaDatiXMonitor()
        Dim z As Byte
        Dim tmpTastiera As CTastiera
        Dim tmpNomeFileDrv As String
        Dim tmpStr As String = ""
        z = 0
        ' The opcode is the request whose reply is now on disk, so the case chosen decides which
        ' file to check and which step follows.
        Select Case fmainform.ReqDaEvadereUp
            Case CE64TDrv.OpCodeConst.O_MODULI_STRUCT
                tmpNomeFileDrv = fmainform.NomeFile
                If File.Exists(tmpNomeFileDrv) Then
                    ' A file of the wrong length counts like a missing one in this branch, so a
                    ' partial write is retried rather than parsed.
                    If FileLen(tmpNomeFileDrv) = LenFileAttesa Then
                        ' Parametro0 selects the next presence file to request, and z numbers that
                        ' step from 1 to 9; for example, Parametro0 = 3 gives GsmPres.dat with z =
                        ' 4. Any value above 8 gives z = 0, meaning the module list is finished.
                        Select Case fmainform.Parametro0
                            Case 0
                                tmpNomeFileDrv = NEW_DRV_PATH & "InsPres.dat"
                                z = 1
                            Case 1
                                tmpNomeFileDrv = NEW_DRV_PATH & "InPres.dat"
                                z = 2
                            Case 2
                                tmpNomeFileDrv = NEW_DRV_PATH & "OutPres.dat"
                                z = 3
                            Case 3
                                tmpNomeFileDrv = NEW_DRV_PATH & "GsmPres.dat"
                                z = 4
                            Case 4
                                tmpNomeFileDrv = NEW_DRV_PATH & "VideoPres.dat"
                                z = 5
                            Case 5
                                tmpNomeFileDrv = NEW_DRV_PATH & "SinPres.dat"
                                z = 6
                            Case 6
                                tmpNomeFileDrv = NEW_DRV_PATH & "IntPres.dat"
                                z = 7
                            Case 7
                                tmpNomeFileDrv = NEW_DRV_PATH & "AliPres.dat"
                                z = 8
                            Case 8
                                tmpNomeFileDrv = NEW_DRV_PATH & "AscPres.dat"
                                z = 9
                            Case Else
                                z = 0
                        End Select
                        If z > 0 Then
                            ' The caption key is offset by z, so z = 1 gives "str1632" and z = 9
                            ' gives "str1640".
                            tmpStr = GetLocaleString(IDLingua, "str" & (1631 + z))
                            fmainform.ScriviCaption(tmpStr)
                            fmainform.ScaricaInfoModuli(tmpNomeFileDrv, 0, z, 0)
                        Else
                            ' With every presence file read, the module info is loaded and the
                            ' names download starts with family 0 and the lines file.
                            CentraleXMonitor.LeggiInfoModuli()
                            tmpStr = GetLocaleString(IDLingua, "str1642")
                            fmainform.ScriviCaption(tmpStr)
                            fmainform.ScaricaNomi(0, NEW_DRV_PATH & "NomiLinee.dat", tmpStr)
                        End If
                    Else
                        ' AzioneSelezionata = 6 together with the re-armed opcode makes the same
                        ' request be issued again; the fifth failure is still retried and the
                        ' sixth gives up.
                        N_Attempt = N_Attempt + 1
                        If N_Attempt <= 5 Then
                            AzioneSelezionata = 6
                            fmainform.ReqDaEvadereUp = CE64TDrv.OpCodeConst.O_MODULI_STRUCT
                        Else
                            ' Giving up clears the pending opcode and shows the monitor with
                            ' whatever was loaded, with menus and the session button enabled
                            ' again.
                            AzioneSelezionata = 0
                            fmainform.ReqDaEvadereUp = CE64TDrv.OpCodeConst.O_EMPTY
                            fmainform.VisualizzaGaugeBar(False)
                            frmMonitor.Show()
                            fmainform.SetAllMenu(True)
                            fmainform.cmdChSessione.Enabled = True
                        End If
                    End If
                Else
                    'Attendo a manetta l'apparizione del file...
                    N_Attempt = N_Attempt + 1
                    ' The retry rule here is the same as for a wrong length: up to five re-arms of
                    ' O_MODULI_STRUCT, then the session is closed.
                    If N_Attempt <= 5 Then
                        AzioneSelezionata = 6
                        fmainform.ReqDaEvadereUp = CE64TDrv.OpCodeConst.O_MODULI_STRUCT
                    Else
                        AzioneSelezionata = 0
                        fmainform.ReqDaEvadereUp = CE64TDrv.OpCodeConst.O_EMPTY
                        fmainform.VisualizzaGaugeBar(False)
                        frmMonitor.Show()
                        fmainform.SetAllMenu(True)
                        fmainform.cmdChSessione.Enabled = True
                    End If
                End If
            Case CE64TDrv.OpCodeConst.O_NOMI
                tmpNomeFileDrv = fmainform.NomeFile
                If File.Exists(tmpNomeFileDrv) Then
                    If FileLen(tmpNomeFileDrv) = LenFileAttesa Then
                        ' Parametro0 is the family just read (b(1) of the names request).
                        Select Case fmainform.Parametro0
                            Case 0
                                tmpNomeFileDrv = NEW_DRV_PATH & "NomiUAT.dat"
                                z = 1
                            Case 1
                                tmpNomeFileDrv = NEW_DRV_PATH & "NomiParca.dat"
                                z = 2
                            Case 2
                                tmpNomeFileDrv = NEW_DRV_PATH & "NomiCoModIn.dat"
                                z = 3
                            Case 3
                                tmpNomeFileDrv = NEW_DRV_PATH & "NomiConn.dat"
                                z = 4
                            Case 4
                                tmpNomeFileDrv = NEW_DRV_PATH & "NomiAltro.dat"
                                z = 5
                            Case 5
                                tmpNomeFileDrv = NEW_DRV_PATH & "NomiGenUsr.dat"
                                z = 6
                            Case Else
                                z = 0
                        End Select
                        ' z runs 1 to 6 over the name families, so the caption key is "str1643" to
                        ' "str1648"; Parametro0 above 5 means every family is in.
                        If z > 0 Then
                            tmpStr = GetLocaleString(IDLingua, "str" & (1642 + z))
                            fmainform.ScriviCaption(tmpStr)
                            fmainform.ScaricaNomi(z, tmpNomeFileDrv, tmpStr)
                        Else
                            ' After the last family, the names are parsed with CRC and the
                            ' firmware version request starts.
                            CentraleXMonitor.LeggiNomi(CRC)
                            fmainform.ScaricaVersion(NEW_DRV_PATH & "Versione.dat")
                        End If
                    Else
                        N_Attempt = N_Attempt + 1
                        If N_Attempt <= 5 Then
                            AzioneSelezionata = 6
                            fmainform.ReqDaEvadereUp = CE64TDrv.OpCodeConst.O_NOMI
                        Else
                            AzioneSelezionata = 0
                            fmainform.ReqDaEvadereUp = CE64TDrv.OpCodeConst.O_EMPTY
                            fmainform.VisualizzaGaugeBar(False)
                            frmMonitor.Show()
                            fmainform.SetAllMenu(True)
                            fmainform.cmdChSessione.Enabled = True
                        End If
                    End If
                Else
                    'Attendo a manetta l'apparizione del file...
                    N_Attempt = N_Attempt + 1
                    If N_Attempt <= 5 Then
                        AzioneSelezionata = 6
                        fmainform.ReqDaEvadereUp = CE64TDrv.OpCodeConst.O_NOMI
                    Else
                        AzioneSelezionata = 0
                        fmainform.ReqDaEvadereUp = CE64TDrv.OpCodeConst.O_EMPTY
                        fmainform.VisualizzaGaugeBar(False)
                        frmMonitor.Show()
                        fmainform.SetAllMenu(True)
                        fmainform.cmdChSessione.Enabled = True
                    End If
                End If
            ' This branch reads the fixed Versione.dat rather than fmainform.NomeFile.
            Case CE64TDrv.OpCodeConst.O_SW_VERSION
                tmpNomeFileDrv = NEW_DRV_PATH & "Versione.dat"
                If File.Exists(tmpNomeFileDrv) Then
                    ' A valid version file resets NumeroDaScaricare to 0 and starts the keyboard
                    ' scan at keyboard 00.
                    If FileLen(tmpNomeFileDrv) = LenFileAttesa Then
                        CentraleXMonitor.LeggiVersioneFirmware()
                        NumeroDaScaricare = 0
                        tmpStr = GetLocaleString(IDLingua, "str" & 1652) & VB6.Format(NumeroDaScaricare, "00") & " ..."
                        fmainform.ScriviCaption(tmpStr)
                        fmainform.ScaricaTastiera(NumeroDaScaricare, NEW_DRV_PATH & "Tastiera.dat", tmpStr)
                    Else
                        ' With a wrong length there is no retry: keyboards are skipped and the
                        ' area step starts at once. A GSM panel asks for one area, numbered
                        ' NumeroDaScaricare + 1 in the caption; other models fetch all areas in a
                        ' single request.
                        If fmainform.Modello = Utils.PanelModel.CENTRALE_GSM Then
                            tmpStr = GetLocaleString(IDLingua, "str" & 1650) & VB6.Format(NumeroDaScaricare + 1, "00") & " ..."
                            fmainform.ScriviCaption(tmpStr)
                            fmainform.ScaricaArea(NumeroDaScaricare, NEW_DRV_PATH & "Area.dat", tmpStr)
                        Else
                            tmpStr = GetLocaleString(IDLingua, "str1918")
                            fmainform.ScriviCaption(tmpStr)
                            fmainform.ScaricaTutteAree(NEW_DRV_PATH & "Aree.dat", tmpStr)
                        End If
                    End If

                Else
                    ' A missing version file is re-armed without setting AzioneSelezionata. After
                    ' five tries, N_Attempt is reset and ApriScaricato(False) is called instead of
                    ' showing the monitor.
                    N_Attempt = N_Attempt + 1
                    If N_Attempt <= 5 Then
                        fmainform.ReqDaEvadereUp = CE64TDrv.OpCodeConst.O_SW_VERSION
                    Else
                        N_Attempt = 0
                        fmainform.VisualizzaGaugeBar(False)
                        fmainform.ApriScaricato(False)
                    End If
                End If
            ' Each keyboard reply is stored, then the loop looks for the next keyboard flagged
            ' present so that absent ones are never requested.
            Case CE64TDrv.OpCodeConst.O_KEYB_STRUCT
                tmpNomeFileDrv = NEW_DRV_PATH & "Tastiera.dat"
                If File.Exists(tmpNomeFileDrv) Then
                    If FileLen(tmpNomeFileDrv) = LenFileAttesa Then
                        z = 0
                        CentraleXMonitor.AggiornaTastieraDaCentrale()
                        ' The loop moves NumeroDaScaricare up before each lookup, so from keyboard
                        ' 03 it checks "T04", "T05" and so on, up to NMAX_TASTIERE - 1. It stops
                        ' at the first present keyboard with z = 1.
                        While NumeroDaScaricare < (NMAX_TASTIERE - 1)
                            NumeroDaScaricare = NumeroDaScaricare + 1
                            tmpStr = GetLocaleString(IDLingua, "str" & 1652) & VB6.Format(NumeroDaScaricare, "00") & " ..."
                            fmainform.ScriviCaption(tmpStr)
                            tmpTastiera = CentraleXMonitor.Tastiere("T" & VB6.Format(NumeroDaScaricare, "00"))
                            If tmpTastiera.Presente Then
                                fmainform.ScaricaTastiera(NumeroDaScaricare, tmpNomeFileDrv, tmpStr)
                                z = 1
                                Exit While
                            End If
                        End While
                        'Controllo se è uscito del while con le condizioni interne
                        If (NumeroDaScaricare = (NMAX_TASTIERE - 1)) And (z = 0) Then
                            ' This is reached only when the scan hits the last index without
                            ' finding a keyboard, or when the scan started there. The counter is
                            ' reset so it can serve as the area index.
                            NumeroDaScaricare = 0
                            If fmainform.Modello = Utils.PanelModel.CENTRALE_GSM Then
                                tmpStr = GetLocaleString(IDLingua, "str" & 1650) & VB6.Format(NumeroDaScaricare + 1, "00") & " ..."
                                fmainform.ScriviCaption(tmpStr)
                                fmainform.ScaricaArea(NumeroDaScaricare, NEW_DRV_PATH & "Area.dat", tmpStr)
                            Else
                                tmpStr = GetLocaleString(IDLingua, "str1918")
                                fmainform.ScriviCaption(tmpStr)
                                fmainform.ScaricaTutteAree(NEW_DRV_PATH & "Aree.dat", tmpStr)
                            End If
                        End If
                    Else
                        ' Retries here work like the version step: the opcode is re-armed up to
                        ' five times, then N_Attempt is cleared and ApriScaricato(False) closes
                        ' the download.
                        N_Attempt = N_Attempt + 1
                        If N_Attempt <= 5 Then
                            fmainform.ReqDaEvadereUp = CE64TDrv.OpCodeConst.O_KEYB_STRUCT
                        Else
                            N_Attempt = 0
                            fmainform.VisualizzaGaugeBar(False)
                            fmainform.ApriScaricato(False)
                        End If
                    End If
                Else
                    N_Attempt = N_Attempt + 1
                    If N_Attempt <= 5 Then
                        fmainform.ReqDaEvadereUp = CE64TDrv.OpCodeConst.O_KEYB_STRUCT
                    Else
                        N_Attempt = 0
                        fmainform.VisualizzaGaugeBar(False)
                        fmainform.ApriScaricato(False)
                    End If
                End If
            ' A single-area reply ends the chain. It is stored only when the file is valid, and
            ' the teardown below runs either way.
            Case CE64TDrv.OpCodeConst.O_AREA_STRUCT
                tmpNomeFileDrv = NEW_DRV_PATH & "Area.dat"
                If File.Exists(tmpNomeFileDrv) Then
                    If FileLen(tmpNomeFileDrv) = LenFileAttesa Then
                        CentraleXMonitor.AggiornaAreaDaCentrale()
                    End If
                End If
                ' Unlike the give-up paths in the module and name steps, this final step resets
                ' N_Attempt and calls SetAllMenu(False).
                AzioneSelezionata = 0
                fmainform.ReqDaEvadereUp = CE64TDrv.OpCodeConst.O_EMPTY
                N_Attempt = 0
                fmainform.VisualizzaGaugeBar(False)
                frmMonitor.Show()
                fmainform.SetAllMenu(False)
                fmainform.cmdChSessione.Enabled = True
            ' This is the all-areas counterpart of the single-area step, with the same teardown.
            Case CE64TDrv.OpCodeConst.O_AREE_STRUCT_ALL ' Leggo le Aree
                tmpNomeFileDrv = NEW_DRV_PATH & "Aree.dat"
                If File.Exists(tmpNomeFileDrv) Then
                    If FileLen(tmpNomeFileDrv) = LenFileAttesa Then
                        CentraleXMonitor.AggiornaAreeDaCentrale()
                    End If
                End If
                AzioneSelezionata = 0
                fmainform.ReqDaEvadereUp = CE64TDrv.OpCodeConst.O_EMPTY
                N_Attempt = 0
                fmainform.VisualizzaGaugeBar(False)
                frmMonitor.Show()
                fmainform.SetAllMenu(False)
                fmainform.cmdChSessione.Enabled = True
        End Select
    End Sub
#End Region
#Region "BloccaChildForm"
    ''' <summary>
    ''' OnOff = False locks editing on the current panel, if one is set, and disables every child
    ''' document. OnOff = True turns them back on.
    ''' </summary>
    Public Sub BloccaChildForm(ByVal OnOff As Boolean)
        If Not CentraleCorrente Is Nothing Then
            CentraleCorrente.EditEnabled = OnOff
        End If
        ' The activity flag is the inverse of OnOff and is set before AbilitaMenu runs.
        UpDownActivity = Not (OnOff)
        fmainform.AbilitaMenu()
        For Each f As frmDocument In fmainform.frmChildren
            f.Enabled = OnOff
            ' The two tree views are toggled only on children whose first picDocument item exists;
            ' the form itself is toggled in every case.
            If Not f.picDocument.Item(0) Is Nothing Then
                f.trvwCentrale.Enabled = OnOff
                f.trvwHardWare.Enabled = OnOff
            End If

        Next
    End Sub
#End Region
#Region "FindNode"
    ''' <summary>
    ''' TreeNodeCollection.Find matches nodes by Name, searching descendants when recurse is True.
    ''' The result is Nothing when no node matches.
    ''' </summary>
    Public Function FindNode(ByVal root As TreeNodeCollection, ByVal key As String, Optional ByVal recurse As Boolean = True) As TreeNode
        Dim foundNode As TreeNode = Nothing
        Dim resultNodes() As TreeNode = Nothing
        Dim i As Integer
        ' Search root-level and its descendants.
        resultNodes = root.Find(key, recurse)
        ' If the key was not found, return a null reference.
        If resultNodes IsNot Nothing And resultNodes.Length <> 0 Then
            ' A single hit is returned as found. With several hits, the loop keeps the last one
            ' whose Name compares equal to key through String.CompareTo. If no hit passes that
            ' check, Nothing is returned.
            If resultNodes.Length = 1 Then
                foundNode = resultNodes(0)
            Else
                For i = 0 To resultNodes.Length - 1
                    If resultNodes(i).Name.CompareTo(key) = 0 Then
                        foundNode = resultNodes(i)
                    End If
                Next i
            End If
        End If
        Return foundNode
    End Function
#End Region
#Region "IsVErsioneBelow"
    ''' <summary>
    ''' Compares only the first two dot-separated numbers and returns True when ver1 is lower. For
    ''' example, "2.5" against "2.10" compares 5 with 10 numerically and gives True, while "3.0"
    ''' against "2.9" gives False.
    ''' </summary>
    Public Function isVersionBelow(ByVal ver1 As String, ByVal ver2 As String) As Boolean
        Dim ora1() As String
        Dim ora2() As String
        Dim res As Boolean
        ora1 = ver1.Split(".")
        ora2 = ver2.Split(".")

        ' A ver2 of "0.0" or with major part "0" is taken as no minimum, so the result is False
        ' whatever ver1 is.
        If (ver2 = "0.0") Or (ora2(0) = "0") Then
            res = False
        Else
            ' Or and And evaluate every operand, so both strings need a minor part here even when
            ' the majors differ. The string parts are converted to numbers where they meet the Val
            ' results.
            If (Val(ora1(0)) < Val(ora2(0))) Or (((ora1(0) = Val(ora2(0))) And (ora1(1) < Val(ora2(1))))) Then
                res = True
            Else
                res = False
            End If
        End If
        Return res
    End Function
#End Region
#Region "RemoveNodeByKey"
    ''' <summary>
    ''' Uses the recursive search of FindNode, so the key can name a node at any depth. Nothing
    ''' happens when the key is absent.
    ''' </summary>
    Public Sub RemoveNodeByKey(ByVal tvwCorr As TreeView, ByVal key As String)
        Dim foundNode As TreeNode
        foundNode = FindNode(tvwCorr.Nodes, key)
        If Not (foundNode Is Nothing) Then
            foundNode.Remove()
        End If
    End Sub
#End Region
#Region "Bytes"
    Private Function SizeInBytes(ByVal size As Integer) As Integer
        ' Integer division plus 1 for any remainder rounds up to whole groups of eight: 16 gives
        ' 2, 17 gives 3 and 0 gives 0.
        SizeInBytes = size \ 8 + Math.Min(size Mod 8, 1)
    End Function
#End Region
End Module
