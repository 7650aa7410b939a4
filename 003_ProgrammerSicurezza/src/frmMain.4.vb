' Part of the main form: it saves, loads, exports and imports plants (CCentrale objects), switches
' the view mode of the child document windows, reapplies the interface language, and exposes the
' connection settings that feed the driver object LclCE64DRv. Several members share the same
' state. CentraleCorrente is the current plant, ElencoCentrali is the plant list, and frmChildren
' holds the document windows keyed by plant number. While a long operation runs, the gauge bar is
' shown, BkgrndActivity is True and setSemTmr/setSemAgg are set to 2; all three are reset to 1 and
' False afterwards. Saving writes the .dat file, then updates PlantsRepository, copies the .dat
' beside the repository XML, and can finally send the configuration to the device. Loading and
' importing add a new plant to the list before reading it, and remove it again if it is not a
' DEFENDER panel. Most connection properties keep a private field and write it into the driver on
' both Get and Set.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports System.Xml
Imports System.IO
Imports ProgrammerSicurezza.Common.XmlReportGenerator
Imports Pelromex
Imports Pelromex.Repository
Imports Pelromex.Repository.RepositoryBrowser
Imports Pelromex.Registry
Imports System.Net

Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form
	' Parametri lato PC per apertura LINK verso la centrale

    Function SalvaImpianto(ByVal DlgBox As Boolean, Optional ByVal isManual As Boolean = True, Optional ByVal RepositoryOnly As Boolean = False) As Boolean
        ' Returns False only when the user cancels the save dialog. Every other path returns True,
        ' including the case where no file name could be found and nothing was written.
        ADebug("SalvaImpianto inizio")
        ' In repository-only mode the dialog and the busy state are skipped. The closing block at
        ' 102 depends only on isManual, so with isManual True it still hides the gauge bar and
        ' sets the semaphores back to 1.
        If RepositoryOnly = False Then
            ' Se non esiste impongo il nome del file
            If CentraleCorrente.NomeFile = "" Then DlgBox = True
            ' E' stato dichiarato un nome file ?
            If DlgBox Then
                ' The dialog opens with an empty name in the program folder. Its default extension
                ' and filter are for .dat plant files, and overwriting an existing file needs
                ' confirmation.
                With dlgCommonDialogSave
                    .FileName = ""
                    .Title = GetLocaleString(IDLingua, "str" & 9024)
                    .InitialDirectory = My.Application.Info.DirectoryPath
                    .DefaultExt = "dat"
                    .Filter = GetLocaleString(IDLingua, "str" & 1500)
                    .FilterIndex = 0
                    .OverwritePrompt = True
                    ' Se l'utente preme cancel esco dalla funzione di salvataggio
                    If .ShowDialog = System.Windows.Forms.DialogResult.Cancel Then
                        SalvaImpianto = False
                        Exit Function
                    End If
                    ' OK carico il nome del file nell'oggetto
                    If Not CentraleCorrente Is Nothing Then
                        CentraleCorrente.NomeFile = .FileName
                    End If
                End With
            End If
            ' Visualizzo la Gauge Bar se richiesto
            If isManual Then
                ' BkgrndActivity True makes the toolbar handlers in this form ignore clicks and
                ' right-clicks until it is reset at 104.
                fmainform.VisualizzaGaugeBar((True))
                BkgrndActivity = True
                setSemTmr(2)
                setSemAgg(2)
            End If
        End If
        ' Lancio la funzione di salvataggio dei dati su disco
        If Not CentraleCorrente Is Nothing Then
            ' The plant record is looked up by the form's IpKey. A new record is built only for a
            ' non-empty key, so with an empty key and no stored record no repository step runs.
            Dim Key As String = Me.IpKey
            Dim Plant As CE64Repository.CE64Plant = PlantsRepository.GetPlant(Key)
            If Plant Is Nothing AndAlso Not Key = String.Empty Then
                Plant = New CE64Repository.CE64Plant(Key, CentraleCorrente.Nome)
            End If
            ' XNode is set before Salva is called. With no plant record it is cleared instead of
            ' keeping a frame from an earlier call.
            If Not Plant Is Nothing Then CentraleCorrente.XNode = Plant.CreateXmlFrame() Else CentraleCorrente.XNode = Nothing
            ' A plant can still have no name here in repository-only mode. In that case the name
            ' comes from the repository: folder F and file P give F\P.dat. If the lookup fails the
            ' name stays empty and nothing is written.
            If CentraleCorrente.NomeFile = "" Then
                Dim PlantFolder As String = ""
                Dim PlantFile As String = ""
                If CE64Repository.CE64Repository.GetPlantFolderAndFileNames(Me.IpKey, PlantFolder, PlantFile, True) Then
                    CentraleCorrente.NomeFile = PlantFolder + "\" + PlantFile + ".dat"
                End If
            End If
            If CentraleCorrente.NomeFile <> "" Then
                ' The target folder is created first, because a repository-derived folder may not
                ' exist yet.
                If Not Directory.Exists(Path.GetDirectoryName(CentraleCorrente.NomeFile)) Then
                    Directory.CreateDirectory(Path.GetDirectoryName(CentraleCorrente.NomeFile))
                End If
                ' Saves name to restore later if RepositoryOnly
                Dim sRealFileName As String = CentraleCorrente.NomeFile
                ' In repository-only mode the panel is written to a temporary file rather than its
                ' own file, so the user's file on disk is left untouched. The real name saved just
                ' above is put back after the copy into the repository, or with no repository entry
                ' after the save.
                If RepositoryOnly Then CentraleCorrente.NomeFile = Path.GetTempFileName()

                ' Write file to disk (Temp if RepositoryOnly)
                m_ProgressMonitor.UpdateUI = False
                ' The progress monitor does not update the interface during the write, and is
                ' switched back on right after. An empty second argument makes Salva use NomeFile,
                ' whereas EsportaImpianto passes an explicit path.
                CentraleCorrente.Salva(m_ProgressMonitor, "")
                m_ProgressMonitor.UpdateUI = True
                ' Saved under its name: the next Save writes there without asking.
                CentraleCorrente.Nuovo = False
                ' The record is added and the repository saved, then the written .dat is copied
                ' beside the record's latest XML. String.Replace is case-sensitive, so only an
                ' upper-case .XML becomes .DAT: P1.XML gives P1.DAT. The copy overwrites an
                ' existing file, and it is skipped when its target is the file just written,
                ' compared ignoring case.
                If Not Plant Is Nothing Then
                    ' Update repository
                    PlantsRepository.Add(Plant)
                    PlantsRepository.Save("", "")
                    Dim FileToCopy As String = IO.Path.Combine(Plant.LastFolderName, Plant.LastXmlFileName)
                    FileToCopy = FileToCopy.Replace(".XML", ".DAT")
                    If Not FileToCopy.Equals(CentraleCorrente.NomeFile, StringComparison.InvariantCultureIgnoreCase) Then IO.File.Copy(CentraleCorrente.NomeFile, FileToCopy, True)
                End If
                ' Only the temporary file is deleted; a copy already placed in the repository
                ' folder stays.
                If RepositoryOnly Then
                    File.Delete(CentraleCorrente.NomeFile)
                    CentraleCorrente.NomeFile = sRealFileName
                End If

            End If
        End If
        ' Spengo la GaugeBar se richiesto
        If isManual Then
            fmainform.VisualizzaGaugeBar((False))
            BkgrndActivity = False
            setSemTmr(1)
            setSemAgg(1)
        End If

        ' When the configuration is to be sent, the plant is marked modified and a connection is
        ' opened if there is none. AttivaSessione is used when the driver allows a direct
        ' connection; otherwise the Connect button is clicked. Sending starts only if the plant
        ' ends up connected; if it does not, nothing is sent and the function still returns True.
        If ShallSendConfigurationToDevice() Then
            CentraleCorrente.Modificato = True
            ' La ardiuno deve potere accettare la connessione oppure il reset su macchina a stati
            If Not CentraleCorrente.Connessa Then
                If LclCE64DRv.CE64TDrvConnessioneAbilitata Then
                    AttivaSessione(True)
                Else
                    cmdMainConnect.PerformClick()
                End If
            End If
            If CentraleCorrente.Connessa Then
                InviaPresente()
                StartSendingConfigurationToDevice()
            End If
        End If
        ADebug("SalvaImpianto fine")
        SalvaImpianto = True
    End Function

    Sub CaricaImpianto(ByVal Nuovo As Boolean, ByVal Model As Byte, Optional ByVal use_repository As Boolean = False, Optional ByVal exit_if_no_repository As Boolean = False)
        Dim New_Central As CCentrale
        New_Central = New CCentrale

        Dim I As Integer
        For I = 1 To 100000
            If Not frmChildren.Contains(CStr(I)) Then Exit For
        Next I

        New_Central.Numero = I
        New_Central.Nuovo = Nuovo

        ' A new plant is named from localized string 1050 plus its number, for example "<str1050>
        ' 3". Its description and name are the same.
        If Nuovo Then
            ' Nuova centrale
            New_Central.ModelloCentrale = Model
            ' Lascio vuoto il nome del file, tanto se la salvero` sara` tramite il profilo o dialog...
            New_Central.NomeFile = ""
            New_Central.Descrizione = Trim(GetLocaleString(IDLingua, "str" & 1050)) & " " & CStr(New_Central.Numero)
            New_Central.Nome = New_Central.Descrizione
            ' Aggiungi returns the entry stored in the list. If that entry is Nothing, no
            ' structure is built, but the code from 210 still runs.
            CentraleCorrente = ElencoCentrali.Aggiungi(New_Central)
            VisualizzaGaugeBar(True)
            If Not CentraleCorrente Is Nothing Then
                ' The model is applied before the structure and the on-board outputs are created.
                AggiornaModello(Model, "")
                CentraleCorrente.CreaStruttura()
                CentraleCorrente.ImpostaUsciteOnBoard()
                ' Area 1, which can never be deleted; the others are added from the plant's node.
                CentraleCorrente.Aree("A01").Definita = True
            End If
            VisualizzaGaugeBar(False)
        Else
            ' Vecchia centrale
            New_Central.NomeFile = ""
            ' A repository lookup by IpKey gives the file name. If the lookup fails and
            ' exit_if_no_repository is set, the method returns with nothing added. Otherwise it
            ' falls through to the open dialog.
            If use_repository Then
                Dim PlantFolder As String = ""
                Dim PlantFile As String = ""
                If CE64Repository.CE64Repository.GetPlantFolderAndFileNames(Me.IpKey, PlantFolder, PlantFile, False) Then
                    New_Central.NomeFile = PlantFolder + "\" + PlantFile + ".dat"
                Else
                    If exit_if_no_repository Then
                        Exit Sub
                    End If
                End If
            End If
            If New_Central.NomeFile = "" Then
                With dlgCommonDialogOpen
                    .Title = GetLocaleString(IDLingua, "str" & 9024)
                    .InitialDirectory = My.Application.Info.DirectoryPath
                    .DefaultExt = "dat"
                    .Filter = GetLocaleString(IDLingua, "str" & 1500)
                    .FilterIndex = 0
                    .ShowReadOnly = False
                    If .ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then
                        Exit Sub
                    End If
                    ' A chosen file whose last three characters are not "dat" is refused with
                    ' message 8001, and nothing is added to the list.
                    If Microsoft.VisualBasic.Right(.FileName, 3) <> "dat" Then
                        MsgBox(GetLocaleString(IDLingua, "str" & 8001), MsgBoxStyle.OkOnly, My.Application.Info.Title)
                        Exit Sub
                    End If
                    ' Memorizzo il nome file
                    New_Central.NomeFile = .FileName
                End With
            End If
            ' The previous current plant is kept so it can be restored if the loaded file is
            ' refused below.
            Dim Attiva As CCentrale = CentraleCorrente
            CentraleCorrente = ElencoCentrali.Aggiungi(New_Central)
            VisualizzaGaugeBar(True)
            If Not CentraleCorrente Is Nothing Then
                ' The file is read first and its data checked afterwards, and only then is the
                ' panel family tested.
                CentraleCorrente.Carica(m_ProgressMonitor)
                CentraleCorrente.VerificaDatiCaricati()
                ' Only DEFENDER family panels are accepted. Any other loaded file is removed from the
                ' panel list again after the message; the plant current before it, and its model, are
                ' then current again.
                If Utils.GetFamigliaCentrale(CentraleCorrente.ModelloCentrale) <> Utils.PanelFamily.DEFENDER Then
                    MsgBox(GetLocaleString(IDLingua, "str" & 1611), MsgBoxStyle.OkOnly, My.Application.Info.Title)
                    ElencoCentrali.Elimina(CentraleCorrente.Numero)
                    CentraleCorrente = Attiva
                    If Not Attiva Is Nothing Then AggiornaModello(Attiva.ModelloCentrale, Attiva.FirmWare)
                    VisualizzaGaugeBar(False)
                    Exit Sub
                End If
            End If
            VisualizzaGaugeBar(False)
        End If
        ' New and loaded plants both end here. The plant is flagged to be sent, set up as the new
        ' current plant, and opened for editing.
        SetToBeSend(True)
        New_Central = Nothing
        ImpostaNuovoImpianto()
        CentraleCorrente.EditEnabled = True
    End Sub

    ''' <summary>
    ''' Runs only while First is set. It reads the stored COM settings and copies them into the port
    ''' and speed combos and the modem checkbox. Each index is assigned only when it differs from
    ''' the one already shown.
    ''' </summary>
    Private Sub ImpostaCoolBars()
        If First Then
            LeggiParametriCom()
            If (cmbPort.SelectedIndex <> mPortaDiComunicazione) Then cmbPort.SelectedIndex = mPortaDiComunicazione
            If (cmbBps.SelectedIndex <> mBaudeRate) Then cmbBps.SelectedIndex = mBaudeRate
            chkModem.Checked = mLineaModem
        End If
    End Sub

    Private Sub tlbStandard_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles tlbStandard.MouseDown
        ' MouseButtons values are bit flags, so dividing by &H100000 gives 1 for the left button
        ' (&H100000) and 2 for the right button (&H200000).
        Dim Button As Short = CShort(eventArgs.Button \ &H100000)
        Dim Shift As Short = CShort(System.Windows.Forms.Control.ModifierKeys \ &H10000)
        Dim X As Single = VB6.PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = VB6.PixelsToTwipsY(eventArgs.Y)
        If CentraleCorrente Is Nothing Then Exit Sub

        If Not CentraleCorrente Is Nothing Then
            ' The view context menu opens only on a right click, and only while no background
            ' activity runs and the plant is not connected.
            If Not (BkgrndActivity Or CentraleCorrente.Connessa) Then
                If Button = 2 Then PopupMenu(mnuVisToolBar)
            End If
        End If
    End Sub

    Private Sub tlbVisualizza_ButtonClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _tlbVisualizza_Button1.Click, _tlbVisualizza_Button2.Click, _tlbVisualizza_Button3.Click, _tlbVisualizza_Button4.Click
        Dim Button As System.Windows.Forms.ToolStripButton = CType(eventSender, System.Windows.Forms.ToolStripButton)
        ' The button's position among its toolbar's items becomes the view index: the first button
        ' is 0.
        If Not BkgrndActivity Then SetVisMenu(Button.Owner.Items.IndexOf(Button))
    End Sub

    ''' <summary>
    ''' Applies a view mode to the current plant's document window, which is found in frmChildren by
    ''' the plant number. All menu items and toolbar buttons are unchecked first, so with no current
    ''' plant they are left all cleared.
    ''' </summary>
    Public Sub SetVisMenu(ByRef Index As Short)
        Dim frmDoc As frmDocument = Nothing
        Dim View As System.Windows.Forms.View
        Dim frmView As System.Windows.Forms.ToolStripMenuItem

        Dim Button As System.Windows.Forms.ToolStripButton
        For Each frmView In mnuVisTipo
            frmView.Checked = False
        Next frmView
        For Each Button In tlbVisualizza.Items
            Button.Checked = False
        Next
        If CentraleCorrente Is Nothing Then Exit Sub
        frmDoc = frmChildren.Item(CStr(CentraleCorrente.Numero))
        ' Index 0 selects large icons; every other index selects small icons.
        View = IIf(Index = 0, System.Windows.Forms.View.LargeIcon, System.Windows.Forms.View.SmallIcon)

        frmDoc.lsvwDocument.View = View
        frmDoc.SetupImages(View)
        mnuVisTipo.Item(Index).Checked = True
        CType(tlbVisualizza.Items(Index), System.Windows.Forms.ToolStripButton).Checked = True
        ' Large icons use 32-pixel tree rows with an indent of 12, and small icons use 16 and 6.
        ' Both trees and the picture are then rebuilt for the new size.
        If Index = 0 Then
            frmDoc.trvwCentrale.ItemHeight = 32
            frmDoc.trvwCentrale.Indent = 12
            frmDoc.trvwHardWare.ItemHeight = 32
            frmDoc.trvwHardWare.Indent = 12
        Else
            frmDoc.trvwCentrale.ItemHeight = 16
            frmDoc.trvwCentrale.Indent = 6
            frmDoc.trvwHardWare.ItemHeight = 16
            frmDoc.trvwHardWare.Indent = 6
        End If
        frmDoc.InitTreeCentrale("")
        frmDoc.InitTreeHardWare("")
        frmDoc.InitPicDocument()
    End Sub

    Private Sub tlbVisualizza_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles tlbVisualizza.MouseDown
        Dim Button As Short = CShort(eventArgs.Button \ &H100000)
        Dim Shift As Short = CShort(System.Windows.Forms.Control.ModifierKeys \ &H10000)
        Dim X As Single = VB6.PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = VB6.PixelsToTwipsY(eventArgs.Y)
        If (Not CentraleCorrente Is Nothing) Then
            If Not (BkgrndActivity Or CentraleCorrente.Connessa) Then
                ' The right-click menu follows the same rule as on the standard toolbar.
                If Button = 2 Then PopupMenu(mnuVisToolBar)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Exports the current plant to a file chosen by the user. A .xml target goes through the
    ''' repository code; any other extension uses the plant's own Esporta.
    ''' </summary>
    Sub EsportaImpianto()
        ' Imposto il nome file da esportare
        With dlgCommonDialogSave
            .Title = GetLocaleString(IDLingua, "str" & 9024)
            .FileName = ""
            .InitialDirectory = My.Application.Info.DirectoryPath
            .DefaultExt = "xml"
            .Filter = "xml file|*.xml|txt file|*.txt|All files|*.*"
            .FilterIndex = 0
            .OverwritePrompt = True
            ' Se l'utente preme cancel esco dalla funzione di salvataggio
            If .ShowDialog = System.Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
            ' OK carico il nome del file nell'oggetto
            If Not CentraleCorrente Is Nothing Then
                CentraleCorrente.NomeExpFile = .FileName
            End If
        End With
        ' E lo salvo
        ' Visualizzo la Gauge Bar
        fmainform.VisualizzaGaugeBar((True))
        BkgrndActivity = True
        setSemTmr(2)
        setSemAgg(2)
        ' Path.GetExtension returns the dot with the extension, such as ".xml", and the comparison
        ' is against exactly that string.
        If Path.GetExtension(dlgCommonDialogSave.FileName) = ".xml" Then
            ' Xml Export
            If Not CentraleCorrente Is Nothing Then
                Dim Key As String = Me.IpKey
                Dim addToRepository As Boolean = True
                Dim Plant As CE64Repository.CE64Plant
                ' Key is emptied just above, so this branch is always taken. The record is keyed
                ' by the export file name and, after saving, is removed from the repository again.
                Key = "" 'it is not standard
                Plant = PlantsRepository.GetPlant(Key)
                If Key = "" Then
                    addToRepository = False
                    Key = dlgCommonDialogSave.FileName 'alternative key, file name
                End If
                If Plant Is Nothing AndAlso Not Key = String.Empty Then
                    Plant = New CE64Repository.CE64Plant(Key, CentraleCorrente.Nome)
                End If
                If Not Plant Is Nothing Then CentraleCorrente.XNode = Plant.CreateXmlFrame() Else CentraleCorrente.XNode = Nothing
                ' The .dat file is written beside the export with the same base name: Plant.xml in
                ' folder D gives D\Plant.dat.
                Dim datFileSav As String = Path.GetDirectoryName(dlgCommonDialogSave.FileName) + "\" + Path.GetFileNameWithoutExtension(dlgCommonDialogSave.FileName) + ".dat"
                CentraleCorrente.Salva(m_ProgressMonitor, datFileSav)
                If Not Plant Is Nothing Then
                    ' Update repository
                    PlantsRepository.Add(Plant)
                    ' Here Save receives the export's folder and file name, whereas SalvaImpianto
                    ' passes empty strings.
                    PlantsRepository.Save(Path.GetDirectoryName(dlgCommonDialogSave.FileName), Path.GetFileName(dlgCommonDialogSave.FileName))
                    If Not addToRepository Then PlantsRepository.Remove(Plant)
                    'Also Saves DAT file in repository
                    Dim DatFileRep As String = IO.Path.Combine(Plant.LastFolderName, Plant.LastXmlFileName)
                    ' The export's name ends in a lower-case .xml, so the extension is changed whatever its
                    ' case; the .dat already written there is not copied onto itself.
                    DatFileRep = Path.ChangeExtension(DatFileRep, ".dat")
                    If File.Exists(datFileSav) And Not DatFileRep.Equals(Path.ChangeExtension(dlgCommonDialogSave.FileName, ".dat"), StringComparison.InvariantCultureIgnoreCase) Then File.Copy(datFileSav, DatFileRep, True)
                End If
                ' The busy state is reset only inside this block, after the repository work.
                fmainform.VisualizzaGaugeBar(False)
                BkgrndActivity = False
                setSemTmr(1)
                setSemAgg(1)
            End If
        Else
            ' Dat Export (old method)
            If (Not CentraleCorrente Is Nothing) Then CentraleCorrente.Esporta(m_ProgressMonitor)

            setSemTmr(1)
            setSemAgg(1)
            BkgrndActivity = False
            fmainform.VisualizzaGaugeBar(False)
        End If
    End Sub

    ''' <summary>
    ''' Imports a plant from a file picked in the dialog, numbered the same way as in
    ''' CaricaImpianto. It ends with ImpostaNuovoImpianto and RipristinaDaIcona. Unlike loading, it
    ''' does not flag the plant to be sent or enable editing.
    ''' </summary>
    Sub ImportaImpianto()
        Dim New_Central As CCentrale
        New_Central = New CCentrale
        Dim I As Integer
        For I = 1 To 100000
            If Not frmChildren.Contains(CStr(I)) Then Exit For
        Next I
        New_Central.Numero = I
        'seleziono il nome del file dat/xml da importare
        With dlgCommonDialogOpen
            .FileName = ""
            .Title = GetLocaleString(IDLingua, "str" & 9024)
            .InitialDirectory = My.Application.Info.DirectoryPath
            .DefaultExt = "xml"
            .Filter = GetLocaleString(IDLingua, "str" & 1501)
            .FilterIndex = 0
            If .ShowDialog = System.Windows.Forms.DialogResult.Cancel Then Exit Sub
            ' OK carico il nome del file nell'oggetto
            New_Central.NomeExpFile = .FileName
        End With
        ' The panel is added to the list before import so that Importa works on the list entry,
        ' which is removed again if the family check fails; the plant current before it, and its
        ' model, are then current again.
        Dim Attiva As CCentrale = CentraleCorrente
        CentraleCorrente = ElencoCentrali.Aggiungi(New_Central)
        setSemTmr(2)
        setSemAgg(2)
        ' Visualizzo la Gauge Bar
        fmainform.VisualizzaGaugeBar((True))
        BkgrndActivity = True
        If Not CentraleCorrente Is Nothing Then
            ' Importa reads from NomeExpFile, which was set from the dialog, and the family test
            ' comes only after the import.
            CentraleCorrente.Importa(m_ProgressMonitor)
            If Utils.GetFamigliaCentrale(CentraleCorrente.ModelloCentrale) <> Utils.PanelFamily.DEFENDER Then
                MsgBox(GetLocaleString(IDLingua, "str" & 1611), MsgBoxStyle.OkOnly, My.Application.Info.Title)
                ElencoCentrali.Elimina(CentraleCorrente.Numero)
                CentraleCorrente = Attiva
                If Not Attiva Is Nothing Then AggiornaModello(Attiva.ModelloCentrale, Attiva.FirmWare)
                fmainform.VisualizzaGaugeBar(False)
                BkgrndActivity = False
                setSemTmr(1)
                setSemAgg(1)
                Exit Sub
            End If
        End If
        fmainform.VisualizzaGaugeBar(False)
        BkgrndActivity = False
        setSemTmr(1)
        setSemAgg(1)
        New_Central = Nothing
        ImpostaNuovoImpianto()
        RipristinaDaIcona()
    End Sub

    ''' <summary>
    ''' The culture is set before AggiornaStringhe, so the main form's menus and texts come out in
    ''' the new language.
    ''' </summary>
    Sub ImpostaLingua()
        SetupCultureInfo(IDLingua)
        SetFlagMenu()
        ' Carica i menu dall'active language dll
        AggiornaStringhe(Me)
        Dim frmDoc As frmDocument
        Dim Attiva As CCentrale = CentraleCorrente
        ' Child windows are rebuilt after their strings are updated, so combos and trees show text
        ' in the new language; each from its own plant and model, under its plant's caption, as its
        ' Activated and Load take them.
        For Each frmDoc In frmChildren
            CentraleCorrente = ElencoCentrali.GetCentrale(frmDoc.frmKey)
            AggiornaModello(CentraleCorrente.ModelloCentrale, CentraleCorrente.FirmWare)
            AggiornaStringhe(frmDoc)
            With frmDoc
                .Text = Trim(CentraleCorrente.Nome) & " - " & Trim(CentraleCorrente.Descrizione)
                .InitComboBoxes()
                .InitTreeCentrale("")
                .InitTreeHardWare("")
                .InitPicDocument()
            End With
        Next frmDoc
        ' The loop leaves each window's plant as current in turn, so the plant that was current
        ' before is restored together with its model.
        CentraleCorrente = Attiva
        If Not Attiva Is Nothing Then AggiornaModello(Attiva.ModelloCentrale, Attiva.FirmWare)
    End Sub
#Region "Modifica delle proprieta'"


    ''' <summary>
    ''' Reading the property clears it, so each request is seen once. After setting 5, the first Get
    ''' returns 5 and the next returns 0.
    ''' </summary>
    Public Property RichiesteEsterne() As Short
        Get
            RichiesteEsterne = MainRequest
            MainRequest = 0
        End Get
        Set(ByVal Value As Short)
            MainRequest = Value
        End Set
    End Property

    ''' <summary>
    ''' This property and the ones up to Parametro2 keep no field of their own; Get and Set go
    ''' straight to the driver object.
    ''' </summary>
    Public Property TipoUtenteSessione() As Short
        Get
            TipoUtenteSessione = LclCE64DRv.CE64TDrvTipoUtenteSessione
        End Get
        Set(ByVal value As Short)
            LclCE64DRv.CE64TDrvTipoUtenteSessione = value
        End Set
    End Property

    Public Property TipoInterfacciaSessione() As Short
        Get
            TipoInterfacciaSessione = LclCE64DRv.CE64TDrvTipoInterfacciaSessione
        End Get
        Set(ByVal value As Short)
            LclCE64DRv.CE64TDrvTipoInterfacciaSessione = value
        End Set
    End Property

    Public Property InfoDaCentrale() As Short
        Get
            InfoDaCentrale = LclCE64DRv.CE64TDrvInfoDaCentrale
        End Get
        Set(ByVal Value As Short)
            LclCE64DRv.CE64TDrvInfoDaCentrale = Value
        End Set
    End Property
    Public ReadOnly Property ModelloDaCentrale() As Short
        Get
            ModelloDaCentrale = LclCE64DRv.CE64TDrvModello
        End Get
    End Property
    Public Property CodiceUtenteSessione() As String
        Get
            CodiceUtenteSessione = LclCE64DRv.CE64TDrvCodiceUtenteSessione
        End Get
        Set(ByVal Value As String)
            LclCE64DRv.CE64TDrvCodiceUtenteSessione = Value
        End Set
    End Property
    Public Property ReqDaEvadereUp() As CE64TDriver.CE64TDrv.OpCodeConst
        Get
            ReqDaEvadereUp = LclCE64DRv.CE64TDrvRichiestaPendenteUp
        End Get
        Set(ByVal Value As CE64TDriver.CE64TDrv.OpCodeConst)
            LclCE64DRv.CE64TDrvRichiestaPendenteUp = Value
        End Set
    End Property
    Public Property ReqDaEvadereDn() As CE64TDriver.CE64TDrv.OpCodeConst
        Get
            ReqDaEvadereDn = LclCE64DRv.CE64TDrvRichiestaPendenteDn
        End Get
        Set(ByVal Value As CE64TDriver.CE64TDrv.OpCodeConst)
            LclCE64DRv.CE64TDrvRichiestaPendenteDn = Value
        End Set
    End Property
    ''' <summary>
    ''' Parametro0, Parametro1 and Parametro2 map one-to-one to the driver's B0, B1 and B2.
    ''' </summary>
    Public Property Parametro0() As Byte
        Get
            Parametro0 = (LclCE64DRv.B0)
        End Get
        Set(ByVal Value As Byte)
            LclCE64DRv.B0 = Value
        End Set
    End Property
    Public Property Parametro1() As Byte
        Get
            Parametro1 = LclCE64DRv.B1
        End Get
        Set(ByVal Value As Byte)
            LclCE64DRv.B1 = Value
        End Set
    End Property
    Public Property Parametro2() As Byte
        Get
            Parametro2 = LclCE64DRv.B2
        End Get
        Set(ByVal Value As Byte)
            LclCE64DRv.B2 = Value
        End Set
    End Property
    ' Parametri lato PC per apertura LINK verso la centrale
    ' Linea Modem (TRUE=SI, FALSE=NO)
    Public Property LineaModem() As Boolean
        Get
            ' Get also writes the field into the driver, so a read brings the driver back in line
            ' with the field. Set updates the field, the driver and the modem checkbox.
            LclCE64DRv.CE64TDrvConnessioneModem = mLineaModem
            LineaModem = mLineaModem
        End Get
        Set(ByVal Value As Boolean)
            mLineaModem = Value
            LclCE64DRv.CE64TDrvConnessioneModem = mLineaModem
            chkModem.Checked = Value
        End Set
    End Property
    ' Porta di comunicazione verso la centrale ( COM1, COM2, ... )
    Public Property PortaDiComunicazione() As Short
        Get
            ' Get takes the index from the combo rather than from the field, and gives the driver
            ' the combo's text, for example a port name such as COM1.
            mPortaDiComunicazione = cmbPort.SelectedIndex
            LclCE64DRv.CE64TDrvPortaDiComunicazione = cmbPort.Text
            PortaDiComunicazione = mPortaDiComunicazione
        End Get
        Set(ByVal Value As Short)
            mPortaDiComunicazione = Value
            ' The driver is given cmbPort.Text before the index changes, so it receives the port
            ' shown until then; a later Get passes the new text.
            LclCE64DRv.CE64TDrvPortaDiComunicazione = cmbPort.Text
            cmbPort.SelectedIndex = mPortaDiComunicazione
        End Set
    End Property

    Public Property IpEndPoint() As CE64TDriver.CE64TDrv.LclIpEndPoint
        Get

            Return mIpEndPoint
        End Get
        Set(ByVal value As CE64TDriver.CE64TDrv.LclIpEndPoint)
            ' Set stores the endpoint both in CCParam and in the field, while Get returns only the
            ' field.
            CCParam.IpEndPoint = value
            mIpEndPoint = value
        End Set
    End Property
    ' Baud Rate verso la centrale
    Public Property BaudeRate() As Short
        Get
            mBaudeRate = cmbBps.SelectedIndex
            ' The selected speed's text is converted with CInt, so "9600" becomes 9600. Text that
            ' is not a number makes CInt throw.
            LclCE64DRv.CE64TDrvBaudeRate = CInt(cmbBps.Text)
            BaudeRate = mBaudeRate
        End Get
        Set(ByVal Value As Short)
            mBaudeRate = Value
            ' As with the port, the driver receives the text shown before SelectedIndex is
            ' changed.
            LclCE64DRv.CE64TDrvBaudeRate = CInt(cmbBps.Text)
            cmbBps.SelectedIndex = mBaudeRate
        End Set
    End Property
    ' Apertura LINK Hardware
    Public Property CommDelay() As Integer
        Get
            ' This timeout and the two below follow the field-then-driver pattern: every Get
            ' writes the field into the driver, and every Set updates both.
            LclCE64DRv.CE64TDrvReadIntervalTimeout = mReadIntervalTimeout
            CommDelay = mReadIntervalTimeout
        End Get
        Set(ByVal Value As Integer)
            mReadIntervalTimeout = Value
            LclCE64DRv.CE64TDrvReadIntervalTimeout = Value
        End Set
    End Property
    Public Property CommMult() As Integer
        Get
            LclCE64DRv.CE64TDrvReadTotalTimeoutMultiplier = mReadTotalTimeoutMultiplier
            CommMult = mReadTotalTimeoutMultiplier
        End Get
        Set(ByVal Value As Integer)
            LclCE64DRv.CE64TDrvReadTotalTimeoutMultiplier = Value
            mReadTotalTimeoutMultiplier = Value
        End Set
    End Property
    Public Property CommTotalConst() As Integer
        Get
            LclCE64DRv.CE64TDrvReadTotalTimeoutConstant = mReadTotalTimeoutConstant
            CommTotalConst = mReadTotalTimeoutConstant
        End Get
        Set(ByVal Value As Integer)
            LclCE64DRv.CE64TDrvReadTotalTimeoutConstant = Value
            mReadTotalTimeoutConstant = Value
        End Set
    End Property
    ' Inizializzazione del MODEM
    Public Property StringaInitA() As String
        Get
            ' The modem strings, phone number and time limits all follow the same pattern. No
            ' range is checked here, so the 0 to 990 seconds stated for the time limits is not
            ' enforced.
            LclCE64DRv.CE64TDrvStringaModemInitA = mStringaInitA
            StringaInitA = mStringaInitA
        End Get
        Set(ByVal Value As String)
            mStringaInitA = Value
            LclCE64DRv.CE64TDrvStringaModemInitA = mStringaInitA
        End Set
    End Property
    Public Property StringaInitB() As String
        Get
            LclCE64DRv.CE64TDrvStringaModemInitB = mStringaInitB
            StringaInitB = mStringaInitB
        End Get
        Set(ByVal Value As String)
            mStringaInitB = Value
            LclCE64DRv.CE64TDrvStringaModemInitB = mStringaInitB
        End Set
    End Property
    Public Property StringaHangUp() As String
        Get
            LclCE64DRv.CE64TDrvStringaModemHangUp = mStringaHangUp
            StringaHangUp = mStringaHangUp
        End Get
        Set(ByVal Value As String)
            mStringaHangUp = Value
            LclCE64DRv.CE64TDrvStringaModemHangUp = mStringaHangUp
        End Set
    End Property
    Public Property StringaCallBack() As String
        Get
            LclCE64DRv.CE64TDrvStringaModemCallBack = mStringaCallBack
            StringaCallBack = mStringaCallBack
        End Get
        Set(ByVal Value As String)
            mStringaCallBack = Value
            LclCE64DRv.CE64TDrvStringaModemCallBack = mStringaCallBack
        End Set
    End Property
    ' Parametri Applicativi
    Public Property StringaNumeroTel() As String
        Get
            LclCE64DRv.CE64TDrvStringaModemTelefono = mStringaNumeroTel
            StringaNumeroTel = mStringaNumeroTel
        End Get
        Set(ByVal Value As String)
            mStringaNumeroTel = Value
            LclCE64DRv.CE64TDrvStringaModemTelefono = mStringaNumeroTel
        End Set
    End Property
    ' Maximun time (sync) to wait for Callback signal (seconds, from 0 to 990)
    Public Property MaxTimeCallback() As Short
        Get
            LclCE64DRv.CE64TDrvModemMaxTimeCallBack = mMaxTimeCallBack
            MaxTimeCallback = mMaxTimeCallBack
        End Get
        Set(ByVal Value As Short)
            mMaxTimeCallBack = Value
            LclCE64DRv.CE64TDrvModemMaxTimeCallBack = mMaxTimeCallBack
        End Set
    End Property
    ' Maximun Connection Time to Server (seconds, from 0 to 990)
    Public Property MaxTimeConnection() As Short
        Get
            LclCE64DRv.CE64TDrvModemMaxTimeConnection = mMaxTimeConnection
            MaxTimeConnection = mMaxTimeConnection
        End Get
        Set(ByVal Value As Short)
            mMaxTimeConnection = Value
            LclCE64DRv.CE64TDrvModemMaxTimeConnection = mMaxTimeConnection
        End Set
    End Property
    ' Indirizzamento (stringa)
    ' relativamente all'indirizzo Centrale lo imposto a stringa nulla nelle opzioni
    ' in modo che non sia modificabile dall'operatore. Infatti l'indirizzo deve essere sempre
    ' riletto dall'hardware !!
    Public Property IndirizzoCentrale() As String
        Get
            LclCE64DRv.CE64TDrvIndirizzoCentrale = mIndirizzoCentrale
            IndirizzoCentrale = mIndirizzoCentrale
        End Get
        Set(ByVal Value As String)
            ' An empty string is ignored, so both the field and the driver keep the previous panel
            ' address.
            If Value = "" Then Exit Property
            mIndirizzoCentrale = Value
            LclCE64DRv.CE64TDrvIndirizzoCentrale = mIndirizzoCentrale
        End Set
    End Property
    Public Property IndirizzoModulo() As String
        Get
            LclCE64DRv.CE64TDrvIndirizzoModulo = mIndirizzoModulo
            IndirizzoModulo = mIndirizzoModulo
        End Get
        Set(ByVal Value As String)
            mIndirizzoModulo = Value
            LclCE64DRv.CE64TDrvIndirizzoModulo = mIndirizzoModulo
        End Set
    End Property
    ' MODIFICHE PER CONNESSIONE A SERVER APERTURA LINK TRAMITE SERVER
    Public Property IndirizzoTastiera() As Short
        Get
            LclCE64DRv.CE64TDrvIndirizzoTastiera = mIndirizzoTastiera
            IndirizzoTastiera = mIndirizzoTastiera
        End Get
        Set(ByVal Value As Short)
            mIndirizzoTastiera = Value
            LclCE64DRv.CE64TDrvIndirizzoTastiera = mIndirizzoTastiera
        End Set
    End Property
    ' Utilizzo Tastiera (TRUE=SI, FALSE=NO)
    Public Property KeybEnabled() As Boolean
        Get
            ' Only bit 0 of mKeyboardSet holds this flag. Get also writes the whole mask into the
            ' driver.
            If (mKeyboardSet And 1) = 1 Then
                KeybEnabled = True
            Else
                KeybEnabled = False
            End If
            LclCE64DRv.CE64TDRVKeybSet = mKeyboardSet
        End Get
        Set(ByVal Value As Boolean)
            ' Only bit 0 is changed and the other bits are kept: a mask of 6 becomes 7 when set,
            ' and 7 becomes 6 when cleared.
            If Value Then
                mKeyboardSet = mKeyboardSet Or 1
            Else
                mKeyboardSet = mKeyboardSet And Not (1)
            End If
            LclCE64DRv.CE64TDRVKeybSet = mKeyboardSet
        End Set
    End Property
#End Region

End Class
