' Provides the module-level state and helpers shared by the application's forms. It holds an
' opcode name table and the ListStep step queue. It wraps INI-file access around one cached
' IniReader. It localizes forms by turning numeric tags into "str"+number keys looked up in a
' per-language dictionary. It also updates the status bar, buttons and menus of fmainform from the
' connection flag, session number and return codes it receives. Those update routines compare each
' new value with one cached in a module field, so a control is rewritten only when its value
' changes. InitLocaleDictionary must run before any localized text is requested, because LangDict
' is created only there.
Option Explicit On
Imports System.Runtime.CompilerServices
Imports System.Reflection
Imports ProgrammerSicurezza.Org.Mentalis.Files
Imports System.Text

Module modMain
    Public RitardoTimer As Single
    Dim OldConn As Boolean
    ''' <summary>
    ''' VB.NET applies the trailing As Short to every name in the list. OLDRC, OLDSessione and OLDSR
    ''' hold the last values the status routines acted on, and they start at 0.
    ''' </summary>
    Dim OLDRC, OLDSessione, OLDRA, OLDSR As Short
    Dim OLDCOnnessa As Boolean

    Public RichiestaDiVerifica As Boolean

    Public VerificaModuli As Boolean
    Public TempoTrascorso As Short
    Public DAINVIO As Boolean
    ''' <summary>
    ''' Rows 0 to 3 of each column hold an opcode and its three parameters. Each column is one step,
    ''' and AddListStep keeps the last column as a trailing entry whose opcode moves forward as
    ''' steps are added.
    ''' </summary>
    Public ListStep(,) As Short
    Public PrimoAccesso As Boolean

    Public Contatore As Short

    Public StringaOrario As String
    Public Ore As Byte
    Public Minuti As Byte
    Public Secondi As Byte

    ''' <summary>
    ''' Both arrays have indices 0 to 105, which makes 106 bytes each.
    ''' </summary>
    Public CRC(105), CodiceCRC(105) As Byte

    Public CONSENSI_ADMIN As Byte
    Public NOT_ENABLE_ADMIN As Byte


    Public IDLingua As Short
    ''' <summary>
    ''' While this is True, HandleMenuStripMenuItemStrings copies each menu item's designer Text
    ''' into its Tag before localizing it.
    ''' </summary>
    Public First As Boolean
    Public EventoLed As Byte
    Public PctFlagOn As Boolean
    Public BkgrndActivity As Boolean
    Public UpDownActivity As Boolean

    ''' <summary>
    ''' Pairs a symbolic opcode name with its numeric code. opnames is built from these pairs and
    ''' searched by value.
    ''' </summary>
    Public Structure OpCodeConsts
        Public opcode As String
        Public value As Integer
        Public Sub New(ByVal opcodeText As String, ByVal opcodeNumber As Integer)
            opcode = opcodeText
            value = opcodeNumber
        End Sub
    End Structure


    ''' <summary>
    ''' Its values 0, 1 and 2 are the TipoSess codes that AggiornaStatusBar turns into a
    ''' session-type suffix.
    ''' </summary>
    Public Enum TipoSessione
        CONFIGURAZIONE = 0
        TASTIERA_VIRTUALE = 1
        MONITORAGGIO = 2
    End Enum

    ''' <summary>
    ''' Assigned only in InitLocaleDictionary, so it is Nothing until that method runs.
    ''' </summary>
    Dim LangDict As FileIni

    ''' <summary>
    ''' The table is not ordered by value and has gaps, so lookups scan the whole array. For
    ''' example, value 113 maps to "O_COM_LIN_ALL", while 21 has no entry.
    ''' </summary>
    Public opnames() As OpCodeConsts = _
 New OpCodeConsts() {New OpCodeConsts("O_AREA_STRUCT", 1), _
                 New OpCodeConsts("O_LINEA_STRUCT", 2), _
                 New OpCodeConsts("O_USCITA_STRUCT", 3), _
                 New OpCodeConsts("O_PART_STRUCT", 4), _
                 New OpCodeConsts("O_USER_STRUCT", 5), _
                 New OpCodeConsts("O_PO_STRUCT", 6), _
                 New OpCodeConsts("O_ACTION_STRUCT", 7), _
                 New OpCodeConsts("O_FEST_STRUCT", 8), _
                 New OpCodeConsts("O_KEYB_STRUCT", 9), _
                 New OpCodeConsts("O_NOMI", 10), _
                 New OpCodeConsts("O_NOMI_SHORT", 11), _
                 New OpCodeConsts("O_MODULI_STRUCT", 12), _
                 New OpCodeConsts("O_MOD_IN_OUT_STRUCT", 13), _
                 New OpCodeConsts("O_ALIMENT_STRUCT", 14), _
                 New OpCodeConsts("O_ASC_AMB_STRUCT", 15), _
                 New OpCodeConsts("O_RUBRICA_STRUCT", 16), _
                 New OpCodeConsts("O_CANALE_STRUCT", 17), _
                 New OpCodeConsts("O_CANALE_AD_STRUCT", 18), _
                 New OpCodeConsts("O_COMB_OPT_STRUCT", 19), _
                 New OpCodeConsts("O_EEPROM", 20), _
                 New OpCodeConsts("O_MEM_EV_100", 22), _
                 New OpCodeConsts("O_ENABLE_ADMIN", 23), _
                 New OpCodeConsts("O_AREE_STRUCT_ALL", 24), _
                 New OpCodeConsts("O_LINEE_STRUCT_ALL", 25), _
                 New OpCodeConsts("O_PART_STRUCT_ALL", 26), _
                 New OpCodeConsts("O_ACTION_STRUCT_AREA", 27), _
                 New OpCodeConsts("O_KEYB_STRUCT_ALL", 28), _
                 New OpCodeConsts("O_MODULI_STRUCT_ALL", 29), _
                 New OpCodeConsts("O_MOD_IN_OUT_STRUCT_ALL", 30), _
                 New OpCodeConsts("O_CHIAVI_EL", 31), _
                 New OpCodeConsts("O_SERIALS_MOD", 112), _
                 New OpCodeConsts("O_COM_LIN_ALL", 113), _
                 New OpCodeConsts("O_CRC_REQ", 114), _
                 New OpCodeConsts("O_SW_VERSION", 115), _
                 New OpCodeConsts("O_STATO_KEYB", 49), _
                 New OpCodeConsts("O_KEY_PRESSED", 50), _
                 New OpCodeConsts("O_COM_AREA", 83), _
                 New OpCodeConsts("O_COM_USC_ALL", 84), _
                 New OpCodeConsts("O_END_SCARICO", 85), _
                 New OpCodeConsts("O_CENTRALE", 122), _
                 New OpCodeConsts("O_CRC_REQ_B", 140), _
                 New OpCodeConsts("O_SW_VERSION_B", 141), _
                 New OpCodeConsts("O_SERIALS_MOD_B", 138), _
                 New OpCodeConsts("O_MPE_STRUCT", 126), _
                 New OpCodeConsts("O_CHIAVI_EL_B", 137), _
                 New OpCodeConsts("O_AREA_STRUCT_B", 116), _
                 New OpCodeConsts("O_PART_STRUCT_B", 120), _
                 New OpCodeConsts("O_KEYB_STRUCT_B", 124), _
                 New OpCodeConsts("O_LINEA_STRUCT_B", 117), _
                 New OpCodeConsts("O_USCITA_STRUCT_B", 118), _
                 New OpCodeConsts("O_USER_STRUCT_B", 121), _
                 New OpCodeConsts("O_ACTION_STRUCT_AREA_B", 139), _
                 New OpCodeConsts("O_SUPERT_STRUCT", 125), _
                 New OpCodeConsts("O_EVENTI_STRUCT", 119), _
                 New OpCodeConsts("O_COMB_OPT_STRUCT_B", 133), _
                 New OpCodeConsts("O_COMB_OPT_STRUCT_AREA", 134), _
                 New OpCodeConsts("O_CANALE_STRUCT_B", 128), _
                 New OpCodeConsts("O_CANALE_AD1_STRUCT", 129), _
                 New OpCodeConsts("O_CANALE_AD2_STRUCT", 130), _
                 New OpCodeConsts("O_CANALE_SMS_STRUCT", 131), _
                 New OpCodeConsts("O_CANALE_TELE_STRUCT", 132), _
                 New OpCodeConsts("O_RUBRICA_STRUCT_B", 127), _
                 New OpCodeConsts("O_END_INVIO", 142), _
                 New OpCodeConsts("O_EEPROM_B", 135), _
                 New OpCodeConsts("O_MEM_EV", 136), _
                 New OpCodeConsts("O_ML_NETWORK_STRUCT", 143), _
                 New OpCodeConsts("O_IFR_COMMON_CFG", 144), _
                 New OpCodeConsts("O_IFR_DEV_NUM", 145), _
                 New OpCodeConsts("O_IFR_DEV_STRUCT", 146), _
                 New OpCodeConsts("O_IFR_KEY_STRUCT", 147), _
                 New OpCodeConsts("O_IFR_MOD_VIRT_STRUCT", 148), _
                 New OpCodeConsts("O_EMPTY", 0), _
                 New OpCodeConsts("O_MODULI_STRUCT_R", 4096), _
                 New OpCodeConsts("O_MPE_STRUCT_R", 4097)}

#Region "NETWORK LOCAL"

    ''' <summary>
    ''' A single reader is shared by all three profile wrappers and is replaced whenever a different
    ''' file name is requested.
    ''' </summary>
    Private m_IniReader As IniReader

    ''' <summary>
    ''' Creates the reader on first use and replaces it only when fileName differs from the cached
    ''' file name under an exact, case-sensitive String.Equals comparison. Repeated calls for the
    ''' same file therefore reuse one instance.
    ''' </summary>
    Private Sub InitReader(ByVal fileName As String)
        If (m_IniReader Is Nothing) Then
            m_IniReader = New IniReader(fileName)
        Else
            If Not m_IniReader.Filename.Equals(fileName) Then
                m_IniReader = New IniReader(fileName)
            End If
        End If
    End Sub

    ''' <summary>
    ''' ListStep must already be dimensioned, because UBound on an undimensioned array throws. The
    ''' new step goes in the current last column, and the former last opcode moves into a new column
    ''' after it. Example: with one column holding opcode E, AddListStep(5, 1, 2, 3) gives column 0
    ''' = (5, 1, 2, 3) and column 1 = (E, 0, 0, 0).
    ''' </summary>
    Public Sub AddListStep(ByVal opcode As Short, Optional ByVal parameter1 As Short = 0, Optional ByVal parameter2 As Short = 0, Optional ByVal parameter3 As Short = 0)
        Dim i As Byte

        ' i is a Byte, so once the upper bound passes 255 this assignment throws an
        ' OverflowException.
        i = UBound(ListStep, 2)
        ReDim Preserve ListStep(3, i + 1)
        ' Only row 0 is carried forward. Rows 1 to 3 of the new column keep the zeros that ReDim
        ' Preserve gives new elements.
        ListStep(0, i + 1) = ListStep(0, i)
        ListStep(0, i) = opcode
        ListStep(1, i) = parameter1
        ListStep(2, i) = parameter2
        ListStep(3, i) = parameter3
    End Sub

    ''' <summary>
    ''' Scans every entry without stopping at a match, so the last matching name wins. An opcode not
    ''' in opnames gives "".
    ''' </summary>
    Public Function GetOpCodeString(ByVal op As Integer) As String
        Dim str As String = ""
        Dim x As Integer
        For x = 0 To opnames.Length - 1
            If (opnames(x).value = op) Then
                str = opnames(x).opcode

            End If
        Next
        Return str
    End Function



    ''' <summary>
    ''' Walks every ListStep column, including the trailing one, and resolves its opcode name the
    ''' same way GetOpCodeString does.
    ''' </summary>
    Public Sub DumpListStep()
        Dim i As Integer
        Dim j As Byte
        Dim str As String
        j = UBound(ListStep, 2)
        For i = 0 To j
            str = ""
            Dim x As Integer
            For x = 0 To opnames.Length - 1
                If (opnames(x).value = ListStep(0, i)) Then
                    str = opnames(x).opcode


                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Mirrors the Win32 signature. lpDefault is handed to ReadString as the fallback value, and
    ''' the length of the returned text is the result. For example, a text of "COM1" returns 4.
    ''' </summary>
    Public Function GetPrivateProfileString(ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByRef lpReturnedString As String, _
     ByVal nSize As Integer, ByVal lpFileName As String) As Integer
        Dim ret As Integer
        InitReader(lpFileName)
        Dim s As String = m_IniReader.ReadString(lpApplicationName, lpKeyName, lpDefault)
        lpReturnedString = s
        ret = s.Length
        Return ret
    End Function

    ''' <summary>
    ''' Returns the value ReadInteger yields for the key, with nDefault passed as its fallback.
    ''' </summary>
    Public Function GetPrivateProfileInt(ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal nDefault As Integer, ByVal lpFileName As String) As Integer
        InitReader(lpFileName)
        Dim value As Integer = m_IniReader.ReadInteger(lpApplicationName, lpKeyName, nDefault)

        Return value
    End Function

    ''' <summary>
    ''' Returns lpString's length when Write reports success, and 0 otherwise. A successful write of
    ''' an empty string therefore also returns 0.
    ''' </summary>
    Public Function WritePrivateProfileString(ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
        InitReader(lpFileName)
        If m_IniReader.Write(lpApplicationName, lpKeyName, lpString) Then
            Return lpString.Length
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Reverses the order of two-character groups by recursion, taking the last two characters each
    ''' time. "A1B2C3" becomes "C3B2A1". With an odd length the single leading character ends up
    ''' last, so "ABCDE" becomes "DEBCA". Strings of length 2 or less come back unchanged.
    ''' </summary>
    Public Function InvertiStringa(ByRef LStringa As String) As String
        If Len(LStringa) <= 2 Then
            InvertiStringa = LStringa
        Else
            InvertiStringa = Right(LStringa, 2) & InvertiStringa(Left(LStringa, Len(LStringa) - 2))
        End If
    End Function

    Public Sub AggiornaStringhe(ByRef frm As Form)
        Dim ctl As Control
        ' CShort throws on a non-numeric form Tag. The exception is swallowed, so such a form
        ' keeps its caption and localization of its controls still runs.
        Try
            frm.Text = GetLocaleString(IDLingua, "str" & CShort(frm.Tag))
        Catch ex As Exception
        End Try
        For Each ctl In frm.Controls
            LocalizeControl(ctl)
        Next
    End Sub

    ''' <summary>
    ''' 0 selects the Italian file and 10000 the French one, and every other value falls back to
    ''' English. The file is read from the application directory, and Load fills LangDict for all
    ''' later GetLocaleString calls.
    ''' </summary>
    Public Sub InitLocaleDictionary(ByVal language As Integer)
        Dim dictFile As String = My.Application.Info.DirectoryPath
        Select Case language
            Case 0
                dictFile = dictFile & System.IO.Path.DirectorySeparatorChar & "resources_ita.ini"
            Case 10000
                dictFile = dictFile & System.IO.Path.DirectorySeparatorChar & "resources_fra.ini"

            Case Else
                dictFile = dictFile & System.IO.Path.DirectorySeparatorChar & "resources_eng.ini"
        End Select
        LangDict = New FileIni(dictFile)
        LangDict.Load()
    End Sub

    ''' <summary>
    ''' The lookup always goes to the "[strings]" group of the dictionary InitLocaleDictionary
    ''' loaded last. Keys have the form "str" followed by a number, for example "str1700".
    ''' </summary>
    Public Function GetLocaleString(ByVal language As Integer, ByRef resource As String) As String
        Dim value As String = LangDict.GetGroupByName("[strings]").GetValueByKey(resource)
        Return value
    End Function

    ''' <summary>
    ''' Chooses a text source by control type: Tag for labels, list columns and buttons, the column
    ''' ToolTipText for grids, and item tags for tool strips. Other controls use Tag and any
    ''' ToolTipText property only when its number is above 1000. After that it recurses into child
    ''' controls, so calling it on a container localizes everything under it.
    ''' </summary>
    Private Sub LocalizeControl(ByVal ctl As Control)
        Dim tmp As String = Nothing
        Dim ted As Object
        Dim i As Short = 0
        If TypeOf (ctl) Is Label Then
            ' This label is localized even when its Tag is empty. Every other label needs a
            ' non-empty Tag.
            If ctl.Name = "lblAllChiavi" Then
                ctl.Text = GetLocaleString(IDLingua, "str" & CShort(ctl.Tag))
            ElseIf ctl.Tag <> "" Then
                ctl.Text = GetLocaleString(IDLingua, "str" & CShort(ctl.Tag))
            End If
        ElseIf TypeOf (ctl) Is ListView Then
            ' Each column header must carry a numeric Tag, or CShort throws.
            For Each ted In CType(ctl, System.Windows.Forms.ListView).Columns
                ted.Text = GetLocaleString(IDLingua, "str" & CShort(ted.Tag))
            Next
        ElseIf TypeOf (ctl) Is Button Then
            Dim btn As Button
            btn = CType(ctl, Button)
            If btn.Tag IsNot Nothing Then
                ' Takes the text after the first "-" in the Tag. For Tag "3-1700" this gives
                ' "1700" and the key "str1700". Without a "-", InStr returns 0, so Mid starts at 1
                ' and uses the whole Tag.
                tmp = Mid(btn.Tag, InStr(1, btn.Tag, "-", CompareMethod.Binary) + 1)
            End If
            If tmp IsNot Nothing AndAlso tmp <> "" Then
                btn.Text = GetLocaleString(IDLingua, "str" & CShort(tmp))
            End If
        ElseIf TypeOf (ctl) Is ToolStrip Then

            Dim ts As ToolStrip
            ts = CType(ctl, ToolStrip)

            ' MenuStrip derives from ToolStrip, so it must be told apart inside this branch. Menu
            ' items go through the handler that can seed Tag from Text.
            If TypeOf ctl Is MenuStrip Then

                For Each tsi As ToolStripItem In ts.Items
                    HandleMenuStripMenuItemStrings(tsi)
                Next
            Else

                For Each tsi As ToolStripItem In ts.Items
                    HandleToolStripToolStripItemStrings(tsi)
                Next
            End If

        ElseIf TypeOf ctl Is ToolStripPanel Then
            ' Controls hosted in the panel's rows are localized one by one through the same
            ' dispatch.
            For Each row As ToolStripPanelRow In CType(ctl, ToolStripPanel).Rows
                For Each tctl As Control In row.Controls
                    LocalizeControl(tctl)
                Next
            Next
        ElseIf TypeOf (ctl) Is DataGridView Then
            Dim dg As DataGridView = CType(ctl, DataGridView)
            For Each dc As Windows.Forms.DataGridViewColumn In dg.Columns
                ' Val gives 0 for a non-numeric tooltip, so only columns whose ToolTipText holds a
                ' number above 1000 get a localized header.
                Dim res As Integer = Val(dc.ToolTipText)
                If res > 1000 Then
                    dc.HeaderText = GetLocaleString(IDLingua, "str" & CShort(res))
                End If
            Next

        Else
            ' Controllo effettuato per aggirare BUG del TXCTRL, se definito con ToolTip>1000, all'avvio 
            'considera questo valore come label, generando errore
            i = 0
            ' Val returns 0 for a non-numeric Tag, which leaves the control's text alone.
            ' Assigning a value above 32767 to the Short throws.
            i = Val(ctl.Tag)
            If i > 1000 AndAlso Not ctl.Name = "chkbx" And Not ctl.Name = "txctrl" Then
                ctl.Text = GetLocaleString(IDLingua, "str" & CType(i, String))
            End If
            i = 0

            ' Reflection reaches a ToolTipText property on any control type that has one. The
            ' property must accept a string.
            Dim pinfo As PropertyInfo = ctl.GetType().GetProperty("ToolTipText")
            If Not IsNothing(pinfo) Then
                i = Val(pinfo.GetValue(ctl, Nothing))
                If i > 1000 Then
                    pinfo.SetValue(ctl, GetLocaleString(IDLingua, "str" & CType(i, String)), Nothing)
                End If
            End If
        End If

        ' Recursion goes through ctl.Controls after the type-specific handling, so nested panels
        ' and group boxes are covered too.
        ctl.Refresh()
        Dim xctl As Control
        If ctl.Controls.Count > 0 Then
            For Each xctl In ctl.Controls
                LocalizeControl(xctl)
            Next
        End If
    End Sub
    ''' <summary>
    ''' The text stored as Tag must be numeric for CShort, since it becomes the "str" key. Drop-down
    ''' children are handled recursively with the same rules.
    ''' </summary>
    Private Sub HandleMenuStripMenuItemStrings(ByVal item As ToolStripItem)
        If First Then
            item.Tag = item.Text
        End If

        If item.Tag IsNot Nothing AndAlso item.Tag <> "" Then
            item.Text = GetLocaleString(IDLingua, "str" & CShort(item.Tag))
        End If

        If TypeOf item Is ToolStripDropDownItem Then
            Dim tsd As ToolStripDropDownItem = CType(item, ToolStripDropDownItem)
            If tsd.DropDownItems.Count > 0 Then

                For Each child As ToolStripItem In tsd.DropDownItems
                    HandleMenuStripMenuItemStrings(child)
                Next
            End If
        End If

    End Sub
    Private Sub HandleToolStripToolStripItemStrings(ByVal item As ToolStripItem)
        If item.Tag IsNot Nothing AndAlso item.Tag.ToString <> "" Then
            item.Text = GetLocaleString(IDLingua, "str" & CShort(item.Tag))
            ' The tooltip repeats the localized text with " ..." appended. For example, "Apri"
            ' gives "Apri ...".
            item.ToolTipText = GetLocaleString(IDLingua, "str" & CShort(item.Tag)) & " ..."
        End If

        If TypeOf item Is ToolStripDropDownItem Then
            Dim tsd As ToolStripDropDownItem = CType(item, ToolStripDropDownItem)
            If tsd.DropDownItems.Count > 0 Then

                For Each child As ToolStripItem In tsd.DropDownItems
                    HandleToolStripToolStripItemStrings(child)
                Next
            End If
        End If

    End Sub

#End Region

    ''' <summary>
    ''' Returns y only when x is strictly greater, so equal inputs return x.
    ''' </summary>
    Public Function Minimo(ByVal x As Single, ByVal y As Single) As Single
        Minimo = x
        If x > y Then Minimo = y

    End Function

    ''' <summary>
    ''' True becomes -1, which has every bit set in a Short, and False becomes 0.
    ''' </summary>
    Function BooleanToUInt16(ByVal b As Boolean) As Short
        If (b) Then
            BooleanToUInt16 = -1
        Else
            BooleanToUInt16 = 0
        End If
    End Function

    ''' <summary>
    ''' Any nonzero value is True, so -1 from BooleanToUInt16 converts back to True.
    ''' </summary>
    Function UInt16ToBoolean(ByVal v As Short) As Boolean
        Return v <> 0
    End Function

    ''' <summary>
    ''' windows-1252 is a single-byte code page, so each character becomes exactly one byte and
    ''' back.
    ''' </summary>
    Dim m_Encoding As Encoding = Encoding.GetEncoding("windows-1252")

    ''' <summary>
    ''' Treats the array as a zero-terminated string. {65, 66, 0, 67} decodes only the bytes before
    ''' the zero. An array with no zero byte is decoded whole, and Nothing or an empty array gives
    ''' "".
    ''' </summary>
    Function BytesArrayToString(ByVal bytes As Byte()) As String

        If bytes Is Nothing Then Return ""
        ' A leading zero is caught here, because the truncation below would need ReDim to upper
        ' bound -1.
        If bytes.Length > 0 AndAlso bytes(0) = 0 Then Return ""
        For i As Integer = 0 To UBound(bytes)
            If bytes(i) = 0 Then
                ' ReDim Preserve makes a new, shorter array and assigns it to the ByVal parameter,
                ' so the caller's array keeps its length.
                ReDim Preserve bytes(i - 1)
                Exit For
            End If
        Next
        Return m_Encoding.GetString(bytes)
    End Function

    ''' <summary>
    ''' Nothing is encoded as an empty array, and no terminating zero byte is appended.
    ''' </summary>
    Function StringToBytesArray(ByVal value As String) As Byte()
        If value Is Nothing Then value = ""

        Return m_Encoding.GetBytes(value)

    End Function

    ''' <summary>
    ''' Status bar item 3 shows the session state and item 1 shows the user role. Item 3 is rebuilt
    ''' only when the session or StatoRichiesta differs from the cached OLDSessione or OLDSR. Item 1
    ''' is assigned only when its text changes.
    ''' </summary>
    Public Sub AggiornaStatusBar(ByVal Connessione As Boolean, ByVal Sessione As Short, ByVal RA As Short, ByVal UtenteCorrente As Short, ByVal TipoSess As Short)
        Dim str1 As String = ""
        ' A negative session number is shown as an error with its code, for example "(-3)".
        ' Disconnect_needed is set once for each new negative value, because OLDSessione then
        ' equals it.
        If Sessione < 0 Then
            If OLDSessione <> Sessione Then
                If fmainform.sbStatusBar.Items(3).Text <> GetLocaleString(IDLingua, "str" & CType(1166, String)) & " : " & GetLocaleString(IDLingua, "str" & CType(1843, String)) & " (" & Sessione & ")" Then
                    fmainform.sbStatusBar.Items(3).Text = GetLocaleString(IDLingua, "str" & CType(1166, String)) & " : " & GetLocaleString(IDLingua, "str" & CType(1843, String)) & " (" & Sessione & ")"
                    fmainform.sbStatusBar.Items(3).Image = My.Resources.led_error

                End If
                fmainform.Disconnect_needed = True
                OLDSessione = Sessione
            End If
            ' In this branch the role comes from the logged operator's level rather than from
            ' UtenteCorrente.
            Select Case OperatoreCorrente.Livello
                Case UserCE64T.COperatore.CE64TLivelli.CE64TInstallatore
                    str1 = GetLocaleString(IDLingua, "str" & CType(1305, String))
                Case UserCE64T.COperatore.CE64TLivelli.CE64TAmministratore
                    str1 = GetLocaleString(IDLingua, "str" & CType(1306, String))
                Case UserCE64T.COperatore.CE64TLivelli.CE64TMaster
                    str1 = GetLocaleString(IDLingua, "str" & CType(1307, String))
                Case UserCE64T.COperatore.CE64TLivelli.CE64TModificabile, UserCE64T.COperatore.CE64TLivelli.CE64TGenerico
                    str1 = GetLocaleString(IDLingua, "str" & CType(1289, String))
                Case Else
                    str1 = ""
            End Select


        ElseIf Connessione = False Then
            ' When there is no connection, item 3 is cleared and the role text becomes empty.
            If fmainform.sbStatusBar.Items(3).Text <> "" Then
                fmainform.sbStatusBar.Items(3).Text = ""
                fmainform.sbStatusBar.Items(3).Image = Nothing
            End If
            str1 = ""
        Else
            ' The session label key is 1702 plus the session number, so session 7 reads "str1709".
            If (OLDSessione <> Sessione) Or (OLDSR <> StatoRichiesta) Then
                If fmainform.sbStatusBar.Items(3).Text <> GetLocaleString(IDLingua, "str" & CType(1166, String)) & " : " & GetLocaleString(IDLingua, "str" & CType(1702 + Sessione, String)) & " (SR: " & StatoRichiesta & ")" Then
                    fmainform.sbStatusBar.Items(3).Text = GetLocaleString(IDLingua, "str" & CType(1166, String)) & " : " & GetLocaleString(IDLingua, "str" & CType(1702 + Sessione, String)) & " (SR: " & StatoRichiesta & ")"
                    ' Sessions 7, 14 to 17 and 30 to 45 get the connected LED, and every other
                    ' session gets the not-connected one.
                    If (Sessione = 7) Or _
                          ((Sessione >= 14) And (Sessione <= 17)) Or _
                          ((Sessione >= 30) And (Sessione <= 45)) Then
                        fmainform.sbStatusBar.Items(3).Image = My.Resources.led_connected
                    Else
                        fmainform.sbStatusBar.Items(3).Image = My.Resources.led_notconnected
                    End If
                End If
                OLDSessione = Sessione
                OLDSR = StatoRichiesta
            End If
            ' Values outside 0 to 3 leave str1 empty, and the session-type suffix below is then
            ' appended to an empty role.
            Select Case UtenteCorrente
                Case 0
                    str1 = GetLocaleString(IDLingua, "str" & CType(1305, String))
                Case 1
                    str1 = GetLocaleString(IDLingua, "str" & CType(1306, String))
                Case 2
                    str1 = GetLocaleString(IDLingua, "str" & CType(1307, String))
                Case 3
                    str1 = GetLocaleString(IDLingua, "str" & CType(1289, String))
            End Select
            ' The TipoSess codes match TipoSessione: CONFIGURAZIONE, TASTIERA_VIRTUALE and
            ' MONITORAGGIO.
            Select Case TipoSess
                Case 0
                    str1 = str1 & " in " & GetLocaleString(IDLingua, "str" & CType(1881, String))
                Case 1
                    str1 = str1 & " in " & GetLocaleString(IDLingua, "str" & CType(1832, String))
                Case 2
                    str1 = str1 & " in " & GetLocaleString(IDLingua, "str" & CType(1882, String))
            End Select

        End If
        If fmainform.sbStatusBar.Items(1).Text <> str1 Then
            fmainform.sbStatusBar.Items(1).Text = str1
            fmainform.sbStatusBar.Items(1).Image = My.Resources.utente


        End If
    End Sub
    ''' <summary>
    ''' Sets which buttons and menus are usable from the connection flag, the session number and RA.
    ''' With a link open, the session decides: the listed sessions behave as no session, 30 to 37
    ''' only relabel the connect button, 2 and 18 to 19 lock the interface, and all others unlock it
    ''' unless an action is selected.
    ''' </summary>
    Public Sub AggiornaPulsantiEMenu(ByVal Connessione As Boolean, ByVal Sessione As Short, ByVal RA As Short)

        ' The options button is usable only with no connection and no valid LAN connection info.
        fmainform.cmdOption.Enabled = Not Connessione And Not LclLanConnectionInfo.Valid
        fmainform.cmbPort.Enabled = Not Connessione

        If Connessione = True Then
            Select Case Sessione
                ' These sessions are handled like having no active session. Communication is reset
                ' and the unit is marked not connected, except for session 0, which only restores
                ' the idle buttons and menus.
                Case 0, 1, 4, 6, 8, 11, 13, 21, 22, 25, 26
                    If (Sessione <> 0) Then
                        frmMain.ResetComunicazione()
                    End If
                    If (CentraleCorrente IsNot Nothing) And (Sessione <> 0) Then CentraleCorrente.Connessa = False

                    fmainform.cmdMainConnect.Enabled = True
                    fmainform.cmdMainConnect.Text = GetLocaleString(IDLingua, "str" & CType(1700, String))
                    fmainform.VisualizzaGaugeBar(False)
                    fmainform.SetAllMenu(True)
                    fmainform.AbilitaMenu()
                    fmainform.cmdChSessione.Enabled = False
                    If frmEventi.Disponibile() Then
                        frmEventi.cmdEventi.Enabled = False
                    End If
                    ' RA values 1 to 3 in session 4 are refusal codes shown to the user or
                    ' returned as the exit code.
                    If Sessione = 4 And RA > 0 And RA <= 3 Then

                        If Not LclOptions.AutoConnect Then
                            ' The message key depends on the model. For RA = 2, models 0 to 2 use
                            ' "str1941", and other models use "str1940".
                            Select Case fmainform.ModelloDaCentrale
                                Case 0, 1, 2
                                    MsgBox(GetLocaleString(IDLingua, "str" & CType(1939 + RA, String)), MsgBoxStyle.Critical)
                                    frmMain.Disconnect_needed = True

                                Case Else
                                    MsgBox(GetLocaleString(IDLingua, "str" & CType(1939 + RA - 1, String)), MsgBoxStyle.Critical)
                                    frmMain.Disconnect_needed = True

                            End Select
                            ' The driver stays in session 4, link open, after a refusal: the link is
                            ' closed here, so the message comes once and the next status, with no
                            ' session, ends it as Disconnetti does.
                            fmainform.LclCE64DRv.CE64TDrvChiudiConnessione()

                        Else
                            ' The process exit code encodes the refusal, for example 67 for RA =
                            ' 3, and the main form is closed.
                            LclOptions.ExitCode = 64 + RA
                            frmMain.Disconnect_needed = True
                            frmMain.Close()

                        End If

                    End If
                ' Only the connect button is relabeled and enabled here. Menu and session-button
                ' states stay as they were.
                Case 30, 31, 32, 33, 34, 35, 36, 37
                    fmainform.cmdMainConnect.Enabled = True
                    fmainform.cmdMainConnect.Text = GetLocaleString(IDLingua, "str" & CType(1701, String))

                ' In session 2 the connect and session-change buttons and every menu are disabled,
                ' together with the events button when that form is available.
                Case 2

                    fmainform.cmdMainConnect.Enabled = False
                    fmainform.cmdMainConnect.Text = GetLocaleString(IDLingua, "str" & CType(1701, String))
                    fmainform.cmdChSessione.Enabled = False
                    If frmEventi.Disponibile() Then
                        frmEventi.cmdEventi.Enabled = False
                    End If

                    fmainform.SetAllMenu(False)

                ' Same lock as session 2, except that the events button is left untouched.
                Case 18, 19
                    fmainform.cmdMainConnect.Enabled = False
                    fmainform.cmdMainConnect.Text = GetLocaleString(IDLingua, "str" & CType(1701, String))
                    fmainform.cmdChSessione.Enabled = False
                    fmainform.SetAllMenu(False)


                Case Else
                    fmainform.cmdMainConnect.Enabled = True
                    fmainform.cmdMainConnect.Text = GetLocaleString(IDLingua, "str" & CType(1701, String))
                    ' A selected action (AzioneSelezionata non-zero) keeps the session-change
                    ' button, menus and events button disabled until it is cleared.
                    If AzioneSelezionata = 0 Then
                        fmainform.cmdChSessione.Enabled = True
                        fmainform.SetAllMenu(True)
                        If frmEventi.Disponibile() Then
                            frmEventi.cmdEventi.Enabled = True
                        End If

                    Else
                        fmainform.cmdChSessione.Enabled = False
                        fmainform.SetAllMenu(False)
                        If frmEventi.Disponibile() Then
                            frmEventi.cmdEventi.Enabled = False
                        End If

                    End If

                    ' In session 7 the connected icon on item 0 follows CentraleCorrente.Connessa
                    ' and is changed only when it differs from the cached OLDCOnnessa.
                    If (Sessione = 7) Then
                        If (CentraleCorrente IsNot Nothing) AndAlso (CentraleCorrente.Connessa <> OLDCOnnessa) Then
                            If OLDCOnnessa = True Then
                                fmainform.sbStatusBar.Items(0).Image = Nothing
                            Else
                                fmainform.sbStatusBar.Items(0).Image = My.Resources.connected
                            End If
                            OLDCOnnessa = CentraleCorrente.Connessa
                        End If


                    End If

            End Select
        Else
            ' Losing the link resets communication whatever the session number was.
            frmMain.ResetComunicazione()
            ' A read or send whose link dropped leaves the plant's window as its end does: usable.
            If UpDownActivity Then BloccaChildForm(True)
            If CentraleCorrente IsNot Nothing Then CentraleCorrente.Connessa = False

            fmainform.cmdMainConnect.Enabled = True
            fmainform.cmdMainConnect.Text = GetLocaleString(IDLingua, "str" & CType(1700, String))
            fmainform.VisualizzaGaugeBar(False)
            fmainform.SetAllMenu(True)
            fmainform.AbilitaMenu()
            fmainform.cmdChSessione.Enabled = False
            If frmEventi.Disponibile() Then
                frmEventi.cmdEventi.Enabled = False
            End If

        End If
    End Sub

    ''' <summary>
    ''' Keeps status bar item 2 and the port controls in step with the link state. The ON or OFF
    ''' text carries the return code, for example "= ON (RC=4)". RC is cached in OLDRC, and its
    ''' error bits are acted on only when it changes while connected.
    ''' </summary>
    Public Sub VisualizzaStatoConnessione(ByVal Connessione As Boolean, ByVal RC As Short, ByRef lclForm As Form)

        If (Connessione = True) Then
            ' Each text is looked up and compared first, so it is reassigned only when the
            ' localized value differs.
            If fmainform.cmdChSessione.Text <> GetLocaleString(IDLingua, "str" & CType(8114, String)) Then
                fmainform.cmdChSessione.Text = GetLocaleString(IDLingua, "str" & CType(8114, String))
            End If

            If fmainform.cmdOption.Text <> GetLocaleString(IDLingua, "str" & CType(8115, String)) Then
                fmainform.cmdOption.Text = GetLocaleString(IDLingua, "str" & CType(8115, String))
            End If

            ' The LED and the ON text are set only when the connection state has changed since the
            ' last call.
            If Connessione <> OldConn Then
                If Not fmainform.sbStatusBar.Items(2).Image Is Nothing Then
                    fmainform.sbStatusBar.Items(2).Image = My.Resources.led_connected
                Else
                    fmainform.sbStatusBar.Items(2).Image = My.Resources.led_connected
                End If
                If fmainform.sbStatusBar.Items(2).Text <> GetLocaleString(IDLingua, "str" & CType(1025, String)) & " = ON" & " (RC=" & CType(RC, String) & ")" Then
                    fmainform.sbStatusBar.Items(2).Text = GetLocaleString(IDLingua, "str" & CType(1025, String)) & " = ON" & " (RC=" & CType(RC, String) & ")"
                End If
                OldConn = Connessione
            End If
            ' Bits 1 to 7 of RC are checked from the lowest up, and bit 0 is never checked. With
            ' RC = 6, bits 1 and 2 are set, and in manual mode only "str1889" is shown before the
            ' loop stops.
            If RC <> OLDRC Then
                If fmainform.sbStatusBar.Items(2).Text <> GetLocaleString(IDLingua, "str" & CType(1025, String)) & " = ON" & " (RC=" & CType(RC, String) & ")" Then
                    fmainform.sbStatusBar.Items(2).Text = GetLocaleString(IDLingua, "str" & CType(1025, String)) & " = ON" & " (RC=" & CType(RC, String) & ")"
                End If
                OLDRC = RC

                Dim i As Short = 1

                Do
                    If (RC And CType(2 ^ i, Long)) = 2 ^ i Then
                        ' In AutoConnect mode the loop keeps going, so every further set bit
                        ' repeats these exit steps with the same ExitCode.
                        If LclOptions.AutoConnect Then
                            LclOptions.ExitCode = RC
                            frmMain.Disconnect_needed = True
                            frmMain.Close()

                        Else
                            ' The message key is 1888 plus the bit index. The active operator code
                            ' flag is cleared, and the loop ends after the first message.
                            MsgBox(GetLocaleString(IDLingua, "str" & CType(1888 + i, String)), MsgBoxStyle.Critical)
                            CodiceOperatoreAttivo = False
                            Exit Do

                        End If

                    End If
                    i = i + 1
                Loop While i <= 7
            End If

            fmainform.cmdOption.Enabled = False
            fmainform.cmbPort.Enabled = False
            fmainform.cmbBps.Enabled = False


        Else
            If fmainform.cmdChSessione.Text <> GetLocaleString(IDLingua, "str" & CType(8114, String)) Then
                fmainform.cmdChSessione.Text = GetLocaleString(IDLingua, "str" & CType(8114, String))

            End If

            If fmainform.cmdOption.Text <> GetLocaleString(IDLingua, "str" & CType(8115, String)) Then
                fmainform.cmdOption.Text = GetLocaleString(IDLingua, "str" & CType(8115, String))
            End If

            ' Mirrors the connected branch: the LED and the OFF text change only on a state
            ' transition.
            If Connessione <> OldConn Then
                If Not fmainform.sbStatusBar.Items(2).Image Is Nothing Then
                    fmainform.sbStatusBar.Items(2).Image = My.Resources.led_notconnected
                Else
                    fmainform.sbStatusBar.Items(2).Image = My.Resources.led_notconnected
                End If
                If fmainform.sbStatusBar.Items(2).Text <> GetLocaleString(IDLingua, "str" & CType(1025, String)) & " = OFF" & " (RC=" & CType(RC, String) & ")" Then
                    fmainform.sbStatusBar.Items(2).Text = GetLocaleString(IDLingua, "str" & CType(1025, String)) & " = OFF" & " (RC=" & CType(RC, String) & ")"
                End If
                OldConn = Connessione
            End If
            ' With no link, the serial port and speed combos are usable again, and the options
            ' button is usable only when there is no valid LAN connection info.
            fmainform.cmdOption.Enabled = Not LclLanConnectionInfo.Valid
            fmainform.cmbPort.Enabled = True
            fmainform.cmbBps.Enabled = True


            If fmainform.cmdChSessione.Enabled = True Then
                fmainform.cmdChSessione.Enabled = False

            End If
            ' RC is recorded silently while disconnected, so an unchanged RC on the next
            ' connection raises no message.
            If RC <> OLDRC Then OLDRC = RC
        End If

    End Sub


End Module
