' Holds the values shared across the program: names of the .dat files, one-character ids for
' object files, CRC selector bytes, layout coordinates for drawing and printing keypads, event
' codes and the byte codes of user-update events. Next to the constants it declares public limits
' and byte counts (NMAX_*, N_*, NBYTE_*). These start at 0, except NMAX_REPORT at 16, and must be
' assigned before any code sizes arrays or bounds loops with them. The *_PROTOCOLLO limits and the
' plain limits are separate variables, so filling one set leaves the other untouched.
' DRV_EVNT_FILE is the only function; it builds an event file name from a base string and an
' index.
Option Strict Off
Option Explicit On
''' <summary>
''' Declared without Partial, while Enumerate.vb declares Partial Module Costanti; VB merges the two
''' into one module, so the enums declared there are members of this module and, like these
''' constants, can be used without naming the module.
''' </summary>
Module Costanti
    '*** Costanti ***

    Public Const MIN_RESOLUTION As Integer = 800 'Risoluzione minima per navigare nell'applicazione

    'File e directory di default
    Public Function DRV_EVNT_FILE(ByVal base As String, ByVal val As Integer) As String
        ' Builds the name by plain concatenation, with no separator added, so when base is meant
        ' as a folder it must already end in one; with base "Dati\" and val 3 the result is
        ' "Dati\EvA3.dat".
        Dim nome As String
        nome = base
        ' DEV_EVNT_GEN_FILE has a single {0} slot, filled with val in its default text form;
        ' nothing checks the range, so val = -1 gives "EvA-1.dat".
        nome += String.Format(DEV_EVNT_GEN_FILE, val)
        Return nome
    End Function

    ''' <summary>
    ''' Bare file names with no directory part. Singular and plural pairs (Tastiera/Tastiere,
    ''' Area/Aree, Linea/Linee, Partizione/Partizioni) are distinct files with distinct names.
    ''' </summary>
    Public Const DRV_PARAM_FILE As String = "Param.dat"
    Public Const DEV_EVNT_GEN_FILE As String = "EvA{0}.dat"
    Public Const DRV_KEYB_FILE As String = "Tastiera.dat"
    Public Const DRV_KEYB_FILE_ALL As String = "Tastiere.dat"
    Public Const DRV_AREA_FILE As String = "Area.dat"
    Public Const DRV_AREE_FILE As String = "Aree.dat"
    Public Const DRV_PART_FILE As String = "Partizione.dat"
    Public Const DRV_PART_FILE_ALL As String = "Partizioni.dat"
    Public Const DRV_LINEA_FILE As String = "Linea.dat"
    Public Const DRV_LINEE_FILE As String = "Linee.dat"
    Public Const DRV_STATO_LINEE_FILE As String = "StatoLinee.dat"
    Public Const DRV_VERSION_FILE As String = "Versione.dat"
    Public Const DRV_MOD_LAN As String = "Lan.dat"
    Public Const DRV_MOD_WL As String = "IFR.dat"
    Public Const DRV_CENTRALE_FILE As String = "Centrale.dat"
    Public Const DRV_USCITA_FILE As String = "Uscita.dat"
    Public Const DRV_MOD_IO_FILE As String = "ModIO.dat"
    ''' <summary>
    ''' DRV_MOD_EST_FILE and DRV_SUPERT_FILE hold the same text, "ModPro.dat", so in the same folder
    ''' both constants point at one file on disk.
    ''' </summary>
    Public Const DRV_MOD_EST_FILE As String = "ModPro.dat"
    Public Const DRV_SUPERT_FILE As String = "ModPro.dat"
    Public Const DRV_MOD_IO_FILE_ALL As String = "ModIOAll.dat"
    Public Const DRV_MOD_ASC_FILE As String = "MAscAmb.dat"
    Public Const DRV_EN_ADMIN_FILE As String = "EnableAdmin.dat"
    Public Const DRV_PROG_OR_FILE As String = "ProgOr.dat"
    Public Const DRV_FESTA_FILE As String = "Festa.dat"
    Public Const DRV_AZIONE_FILE As String = "Azione.dat"
    Public Const DRV_AZIONI_AREA_FILE As String = "AzioniArea.dat"
    Public Const DRV_DIALLER_FILE As String = "Dialler.dat"
    Public Const DRV_CANALE_FILE As String = "Canale.dat"
    Public Const DRV_CONN_FILE As String = "Connessione.dat"
    Public Const DRV_USER_FILE As String = "Utente.dat"
    Public Const DRV_TAGS_FILE As String = "Tags.dat"
    Public Const DRV_CRC_FILE As String = "CRC.dat"
    Public Const DRV_SERIALS_FILE As String = "Serials.dat"
    Public Const DRV_STATO_KEYB_FILE As String = "StatoKeyb.dat"
    Public Const DRV_KEY_PRESSED_FILE As String = "KeyPressed.dat"
    Public Const DRV_COM_AREA_FILE As String = "ComArea.dat"
    Public Const DRV_COM_USC_FILE As String = "ComUscita.dat"
    ''' <summary>
    ''' The *Pres.dat names form one family with one file per kind; every name differs, so each kind
    ''' gets its own file.
    ''' </summary>
    Public Const DRV_MOD_PRES_FILE As String = "ModPres.dat"
    Public Const DRV_KEYB_PRES_FILE As String = "KeybPres.dat"
    Public Const DRV_INS_PRES_FILE As String = "InsPres.dat"
    Public Const DRV_OUT_PRES_FILE As String = "OutPres.dat"
    Public Const DRV_SIN_PRES_FILE As String = "SinPres.dat"
    Public Const DRV_INT_PRES_FILE As String = "IntPres.dat"
    Public Const DRV_ALI_PRES_FILE As String = "AliPres.dat"
    Public Const DRV_IN_PRES_FILE As String = "InPres.dat"
    Public Const DRV_MPE_PRES_FILE As String = "MPEPres.dat"
    Public Const DRV_GSM_PRES_FILE As String = "GsmPres.dat"
    Public Const DRV_VIDEO_PRES_FILE As String = "VideoPres.dat"
    Public Const DRV_ASC_PRES_FILE As String = "AscPres.dat"

    'File per nomi memorizzati
    Public Const DRV_NOMI_LINEE_FILE As String = "NomiLinee.dat"
    ''' <summary>
    ''' Each of the first six name files has a CRC_NOMI_* constant with the matching suffix further
    ''' down (LINEE, UAT, PARCA, COMODIN, CONNESSIONI, ALTRO).
    ''' </summary>
    Public Const DRV_NOMI_UAT_FILE As String = "NomiUAT.dat"
    Public Const DRV_NOMI_PARCA_FILE As String = "NomiParca.dat"
    Public Const DRV_NOMI_COMODIN_FILE As String = "NomiCoModIn.dat"
    Public Const DRV_NOMI_CONN_FILE As String = "NomiConn.dat"
    Public Const DRV_NOMI_ALTRO_FILE As String = "NomiAltro.dat"
    Public Const DRV_NOMI_GENUSR_FILE As String = "NomiGenUsr.dat"

    'Definizione dei tipi identificativi dei file oggetti macchina

    Public Const ID_PROGRAMMER As String = "J"
    ''' <summary>
    ''' One-character type tags. All of them differ, but the lower-case tags reuse letters of
    ''' upper-case ones (ID_EVENT "e" and ID_TAG "E", ID_MOD_LAN "l" and ID_LINEA "L",
    ''' ID_DEV_SENS_WL "s" and ID_MOD_SIN "S"). They stay distinct only under case-sensitive
    ''' comparison; Option Compare Text or a text-mode StrComp would make them collide. A new tag
    ''' needs a character not used in either case.
    ''' </summary>
    Public Const ID_CENTRALE As String = "Y"
    Public Const ID_AREA As String = "A"
    Public Const ID_PART As String = "P"
    Public Const ID_LINEA As String = "L"
    Public Const ID_USCITA As String = "U"
    Public Const ID_UTENTI As String = "X"
    Public Const ID_TASTIERA As String = "T"
    Public Const ID_CHIAVE As String = "C"
    Public Const ID_MOD_IN As String = "I"
    Public Const ID_MOD_OUT As String = "O"
    Public Const ID_MOD_ALI As String = "M"
    Public Const ID_MOD_SIN As String = "S"
    Public Const ID_MOD_BRW As String = "B"
    Public Const ID_DIALLER As String = "D"
    Public Const ID_GENERIC As String = "K"
    Public Const ID_MOD_ASC As String = "H"
    Public Const ID_FESTE As String = "F"
    Public Const ID_PROG_OR As String = "G"
    Public Const ID_AZIONE As String = "Z"
    Public Const ID_RUBRICA As String = "R"
    Public Const ID_CANALE As String = "N"
    Public Const ID_TAG As String = "E"
    Public Const ID_SERIALS As String = "Q"
    Public Const ID_MOD_AUX As String = "W"
    Public Const ID_EVENT As String = "e"
    Public Const ID_SMS As String = "m"
    Public Const ID_MOD_CTBUS As String = "d"
    Public Const ID_MOD_LAN As String = "l"
    Public Const ID_MOD_WL As String = "w"
    Public Const ID_MOD_VIRT As String = "v"
    Public Const ID_DEV_SENS_WL As String = "s"
    Public Const ID_DEV_USC_WL As String  ="u"
    Public Const ID_DEV_TC_WL As String = "t"
    Public Const ID_DEV_KEYB_WL As String = "k"

    'Costanti di stampe
    Public Const DOC_START_SPLIT_POS As Single = 5000
    ''' <summary>
    ''' Print layout values, all Single; the margins are not symmetric: left and top are 100, right
    ''' and bottom are 200.
    ''' </summary>
    Public Const DOC_SGL_SPLIT_LIMIT As Single = 500
    Public Const DOC_LEFT_MARGIN As Single = 100
    Public Const DOC_RIGHT_MARGIN As Single = 200
    Public Const DOC_TOP_MARGIN As Single = 100
    Public Const DOC_BOTTOM_MARGIN As Single = 200

    ''' <summary>
    ''' Size of the picture area placed on a printed page, 10200 by 6500, with a 2000-high band for
    ''' the list view.
    ''' </summary>
    Public Const DOC_PIC_WIDTH As Single = 10200
    Public Const DOC_PIC_HEIGHT As Single = 6500
    Public Const DOC_LSVW_HEIGHT As Single = 2000

    Public Const PIC_LEFT_MARGIN As Single = 100
    Public Const PIC_TOP_MARGIN As Single = 200

    ' Limiti del protocollo

    Public NMAX_AREE_PROTOCOLLO As Short
    ''' <summary>
    ''' Filled at run time; until then each is 0, so For i = 1 To NMAX_LINEE_PROTOCOLLO runs no
    ''' times and an array declared with such a bound gets one element. Being Short, each is capped
    ''' at 32767.
    ''' </summary>
    Public NMAX_PARTIZIONI_PROTOCOLLO As Short
    Public NMAX_LINEE_PROTOCOLLO As Short
    Public NMAX_UTENTI_PROTOCOLLO As Short
    Public NMAX_USCITE_PROTOCOLLO As Short
    Public NMAX_MODULI_INPUT_PROTOCOLLO As Short
    Public NMAX_MODULI_OUTPUT_PROTOCOLLO As Short
    Public NMAX_INPUT_MODULO_PROTOCOLLO As Short
    Public NMAX_TASTIERE_PROTOCOLLO As Short
    Public NMAX_INPUT_TASTIERA_PROTOCOLLO As Short
    Public NMAX_INSERITORI_PROTOCOLLO As Short
    Public NMAX_SENSIBILITA_PROTOCOLLO As Short
    Public NMAX_AUDIO_PROTOCOLLO As Short
    Public NMAX_EV_SELEZIONATI_PROTOCOLLO As Short
    Public NMAX_EV_CANALE_SEL_PROTOCOLLO As Short

    Public NMAX_FESTE_PROTOCOLLO As Short
    Public NMAX_AZIONI_PROTOCOLLO As Short
    Public NMAX_CANALI_PROTOCOLLO As Short
    Public NMAX_CANALI_AD_PROTOCOLLO As Short
    Public NMAX_VOICE_MSG_PROTOCOLLO As Short
    Public NMAX_CONN_PROTOCOLLO As Short
    Public NMAX_CHIAVI_EL_PROTOCOLLO As Short

    Public NMAX_SERIALS_PROTOCOLLO As Short
    Public NMAX_REPORT_PROTOCOLLO As Short
    Public N_LINEE_ONBOARD_PROTOCOLLO As Short
    Public N_TIPI_PARTIZIONI_PROTOCOLLO As Short
    Public N_TIPI_LINEA_PROTOCOLLO As Short
    Public N_TIPI_RFL_PROTOCOLLO As Short
    Public N_OPT_LINEA_PROTOCOLLO As Short
    Public N_OPT_CHIAVE_PROTOCOLLO As Short

    ' Limiti della centrale (dipendono dalla versione)
    Public NMAX_AREE As Short
    ''' <summary>
    ''' These start at 0 just like the *_PROTOCOLLO set, but they are separate variables, so
    ''' assigning the protocol limits does not set these, nor the reverse.
    ''' </summary>
    Public NMAX_PARTIZIONI As Short
    Public NMAX_LINEE As Short
    Public NMAX_UTENTI As Short
    Public NMAX_USCITE As Short
    Public NMAX_USCITE_MANUALI As Short
    Public NMAX_MODULI_INPUT As Short
    Public NMAX_MODULI_OUTPUT As Short
    Public NMAX_MODULI_OUTPUT_LIMIT As Short
    Public NMAX_INPUT_MODULO As Short
    Public NMAX_TASTIERE As Short
    Public NMAX_INPUT_TASTIERA As Short
    Public NMAX_INSERITORI As Short
    Public NMAX_SENSIBILITA As Short
    Public NMAX_AUDIO As Short
    Public NMAX_EV_SELEZIONATI As Short
    Public NMAX_EV_CANALE_SEL As Short

    Public NMAX_FESTE As Short
    Public NMAX_AZIONI As Short
    Public NMAX_CANALI As Short
    Public NMAX_CANALI_AD As Short
    Public NMAX_VOICE_MSG As Short
    Public NMAX_CONN As Short
    Public NMAX_CHIAVI_EL As Short

    Public NMAX_SERIALS As Short
    Public NMAX_SUPERTASTI As Short
    Public NMAX_LED_TASTIERE As Short
    ''' <summary>
    ''' Unlike their neighbours these two are Const, fixed at 32 and 512 whatever the other limits
    ''' receive; NMAX_EEPROM_DEFENDER is 16 times NMAX_EEPROM.
    ''' </summary>
    Public Const NMAX_EEPROM As Short = 32
    Public Const NMAX_EEPROM_DEFENDER As Short = 512

    ''' <summary>
    ''' The only limit with an initial value (16), so it holds a usable number before the others are
    ''' set; it is not Const, so code can still overwrite it.
    ''' </summary>
    Public NMAX_REPORT As Short = 16
    Public N_LINEE_ONBOARD As Short
    Public N_USCITE_ONBOARD As Short
    Public N_TIPI_PARTIZIONI As Short
    Public N_TIPI_LINEA As Short
    Public N_TIPI_RFL As Short
    Public N_OPT_LINEA As Short
    Public N_OPT_CHIAVE As Short
    Public NMAX_MPE As Short

    ''' <summary>
    ''' Byte selectors folded at compile time. Most follow 2*n+1 and so are odd, e.g.
    ''' CRC_MODULI_STRUCT = 2*&amp;H27+1 = 79 and CRC_AREA_STRUCT = 2*0+1 = 1; CRC_SERIALMOD is
    ''' 3*&amp;H23 = 105. A result above 255 makes CByte fail at compile time. Values repeat across
    ''' the list (CRC_PART_STRUCT = 23 and CRC_MODULI_STRUCT_CHBUS = 23), so a byte alone does not
    ''' say which constant produced it.
    ''' </summary>
    Public Const CRC_SERIALMOD As Byte = CByte(3 * &H23)
    Public Const CRC_MODULI_STRUCT As Byte = CByte(2 * &H27 + 1)
    Public Const CRC_NOMI_LINEE As Byte = CByte(2 * &H1B + 1)
    Public Const CRC_NOMI_UAT As Byte = CByte(2 * &H1C + 1)
    Public Const CRC_NOMI_PARCA As Byte = CByte(2 * &H1F + 1)
    Public Const CRC_NOMI_UTENTI As Byte = CByte(2 * &H21 + 1)
    Public Const CRC_NOMI_COMODIN As Byte = CByte(2 * &H22 + 1)
    Public Const CRC_NOMI_CONNESSIONI As Byte = CByte(2 * &H24 + 1)
    Public Const CRC_NOMI_ALTRO As Byte = CByte(2 * &H25 + 1)
    Public Const CRC_CHIAVI_EL As Byte = CByte(2 * &H33 + 1)

    Public Const CRC_AREA_STRUCT As Byte = CByte(2 * &H0 + 1)
    Public Const CRC_PART_STRUCT As Byte = CByte(2 * &HB + 1)
    Public Const CRC_KEYB_STRUCT As Byte = CByte(2 * &H1A + 1)
    Public Const CRC_MODINOUT_STRUCT As Byte = CByte(2 * &H28 + 1)
    Public Const CRC_LINEA_STRUCT As Byte = CByte(2 * &H8 + 1)
    Public Const CRC_USCITA_STRUCT As Byte = CByte(2 * &H9 + 1)
    Public Const CRC_UTENTI_STRUCT As Byte = CByte(2 * &HC + 1)
    Public Const CRC_ACTION_STRUCT As Byte = CByte(2 * &H11 + 1)
    Public Const CRC_FEST_STRUCT As Byte = CByte(2 * &H19 + 1)
    Public Const CRC_CANALE_STRUCT As Byte = CByte(2 * &H2F + 1)
    Public Const CRC_RUBRICA_STRUCT As Byte = CByte(2 * &H2B + 1)

    ''' <summary>
    ''' The serial-module selectors step by 4 (21, 25, 29, 33, 37), and each matching
    ''' CRC_MODULI_STRUCT_* value below sits 2 under it (19, 23, 27, 31, 35).
    ''' </summary>
    Public Const CRC_SERIALMOD_KEYB As Byte = CByte(21) '10*2+1
    Public Const CRC_SERIALMOD_CHBUS As Byte = CByte(25) '12*2+1
    Public Const CRC_SERIALMOD_INPUT As Byte = CByte(29) '14*2+1
    Public Const CRC_SERIALMOD_OUTPUT As Byte = CByte(33) '16*2+1

    Public Const CRC_SERIALMOD_MPE As Byte = CByte(37) '18*2+1


    Public Const CRC_MODULI_STRUCT_KEYB As Byte = CByte(19) '9*2+1
    Public Const CRC_MODULI_STRUCT_CHBUS As Byte = CByte(23) '11*2+1
    Public Const CRC_MODULI_STRUCT_INPUT As Byte = CByte(27) '13*2+1
    Public Const CRC_MODULI_STRUCT_OUTPUT As Byte = CByte(31) '15*2+1

    Public Const CRC_MODULI_STRUCT_MPE As Byte = CByte(35) '17*2+1

    Public Const CRC_NOMI_SHORT As Byte = CByte(2 * &H17 + 1)
  
    Public Const CRC_CHIAVI_EL_B As Byte = CByte(2 * &H13 + 1)

    ''' <summary>
    ''' The _B variants take their own n, so they differ from the plain ones: CRC_AREA_STRUCT_B =
    ''' 2*1+1 = 3 against CRC_AREA_STRUCT = 1.
    ''' </summary>
    Public Const CRC_AREA_STRUCT_B As Byte = CByte(2 * &H1 + 1)
    Public Const CRC_PART_STRUCT_B As Byte = CByte(2 * &H2 + 1)
    Public Const CRC_LINEA_STRUCT_B As Byte = CByte(2 * &H3 + 1)
    Public Const CRC_USCITA_STRUCT_B As Byte = CByte(2 * &H5 + 1)
    Public Const CRC_FEST_STRUCT_B As Byte = CByte(2 * &H15 + 1)
    Public Const CRC_ACTION_STRUCT_AREA_B As Byte = CByte(2 * &H14 + 1)
    Public Const CRC_UTENTI_STRUCT_B As Byte = CByte(0 * &H7 + 1)
    Public Const CRC_ACCESSO_UTENTI_B As Byte = CByte(2 * &H16 + 1)
    ''' <summary>
    ''' Written as plain numbers but still of the odd form: 9 = 2*4+1, 15 = 2*7+1.
    ''' </summary>
    Public Const CRC_SUONI As Byte = CByte(9)

    Public Const CRC_PROG_ORARIO As Byte = CByte(15)

    ' *** Costanti per L50 e H50 Wireless
    Public Const INTERNAL_WL_MODULE_ADDRESS As Byte = 0

    'Costanti della versione reports
    Public Const DB_RPT_NAME As String = "CE64TRPT.mdb"
    ''' <summary>
    ''' Extensions are kept without the leading dot, so a full name needs "." added between name and
    ''' extension.
    ''' </summary>
    Public Const STD_EXTENSION As String = "dat"
    Public Const EXP_EXTENSION As String = "xml"

    ' Costanti informazioni immagini
    Public Const IMG_LOGO As Short = 0
    ''' <summary>
    ''' Indexes into an image set; they are not contiguous (3 jumps to 14, and only IMG_LINEE = 6
    ''' below names a number in between), so the highest value is not a count of images.
    ''' </summary>
    Public Const IMG_AREA As Short = 1
    Public Const IMG_PARTIZIONE As Short = 2
    Public Const IMG_MODULO As Short = 3
    Public Const IMG_TASTIERA As Short = 14
    Public Const IMG_INSERITORE As Short = 15
    Public Const IMG_ALIMENTATORE As Short = 16
    Public Const IMG_SINOTTICO As Short = 17
    Public Const IMG_INTERNET As Short = 18
    Public Const IMG_AUDIO As Short = 19
    Public Const IMG_DIALLER As Short = 20
    Public Const IMG_UTENTE As Short = 21
    Public Const IMG_PROGRAMMATORE As Short = 22
    Public Const IMG_AZIONE As Short = 23
    Public Const IMG_RUBRICA As Short = 24
    Public Const IMG_CANALE As Short = 25
    Public Const IMG_AREA_COMUNE As Short = 26
    Public Const IMG_MASTER As Short = 27
    Public Const IMG_AMMINISTRATORE As Short = 28
    Public Const IMG_INSTALLATORE As Short = 29
    Public Const IMG_MODLAN As Short = 30
    Public Const IMG_SENSORE_WL As Short = 31
    Public Const IMG_USCITA_WL As Short = 32
    Public Const IMG_TELECOMANDO_WL As Short = 33
    Public Const IMG_TASTIERA_WL As Short = 34
    Public Const IMG_MOD_IFR_INTERNAL As Short = 35
    Public Const IMG_MOD_AUX As Short = 36
    Public Const IMG_MOD_IFR As Short = 37
    Public Const IMG_USCITE  As Short=38

    'Alias delle immagini
    Public Const IMG_CENTRALE As Short = 1
    ''' <summary>
    ''' Aliases share indexes with primary names: IMG_CENTRALE is 1 like IMG_AREA, IMG_MOD_IN and
    ''' IMG_MOD_OUT are IMG_MODULO (3), and IMG_USCITE_1 follows IMG_USCITE (38), so changing
    ''' IMG_USCITE moves the alias with it.
    ''' </summary>
    Public Const IMG_LINEE As Short = 6
    Public Const IMG_USCITE_1  As Short =IMG_USCITE

    Public Const IMG_MOD_IN As Short = IMG_MODULO
    Public Const IMG_MOD_OUT As Short = IMG_MODULO

    'Costanti degli eventi!
    Public Const EV_CODE_LOW_BATTERY_ON As Short = 3480
    Public Const EV_CODE_LOW_BATTERY_OFF As Short = 3489
    Public Const EV_CODE_PWR_FAULT_ON As Short = 3481
    Public Const EV_CODE_PWR_FAULT_OFF As Short = 3490
    Public Const EV_CODE_FAULT_ON As Short = 3482
    Public Const EV_CODE_FAULT_OFF As Short = 3491
    Public Const EV_CODE_PNL_TAMPER_ON As Short = 3484
    Public Const EV_CODE_PNL_TAMPER_OFF As Short = 3492
    Public Const EV_CODE_AREA_TAMPER_ON As Short = 3475
    Public Const EV_CODE_AREA_TAMPER_OFF As Short = 3477
    Public Const EV_CODE_TECH_AL_ON As Short = 3483
    Public Const EV_CODE_TECH_AL_OFF As Short = 3493
    Public Const EV_CODE_DET_LBATT_ON As Short = 3487
    Public Const EV_CODE_DET_LBATT_OFF As Short = 3496
    Public Const EV_CODE_DET_SPV_ON As Short = 3488
    Public Const EV_CODE_DET_SPV_OFF As Short = 3497
    Public Const EV_CODE_TEL_FAULT_ON As Short = 3485
    Public Const EV_CODE_TEL_FAULT_OFF As Short = 3494
    Public Const EV_CODE_KEY_WRONG As Short = 3479
    Public Const EV_CODE_BUS_FAULT As Short = 3474
    Public Const EV_CODE_ALL_FAULT_ON As Short = 3521
    Public Const EV_CODE_ALL_FAULT_OFF As Short = 3522
    Public Const EV_CODE_ALL_FAULT As Short = 3523
    Public Const EV_CODE_STATO_AREA As Short = 3510
    Public Const EV_CODE_ALLARME_AREA As Short = 3513
    Public Const EV_CODE_INS_AREA As Short = 3471
    Public Const EV_CODE_DISINS_AREA As Short = 3472
    Public Const EV_CODE_AUTOINS_AREA As Short = 3538
    Public Const EV_CODE_USR As Short = 3393
    Public Const EV_CODE_MST As Short = 3457
    Public Const EV_CODE_INST As Short = 3465
    Public Const EV_CODE_ADM As Short = 3466
    Public Const EV_CODE_ALL As Short = 3519
    Public Const EV_CODE_TIN_LINE As Short = 3265
    Public Const EV_CODE_TIN_ALL As Short = 3517
    Public Const EV_CODE_TIN_PSET As Short = 3511
    Public Const EV_CODE_TOUT_LINE As Short = 3329
    Public Const EV_CODE_TOUT_ALL As Short = 3518
    Public Const EV_CODE_OPEN_LINE As Short = 3137
    Public Const EV_CODE_OPEN_ALL_ON As Short = 3514
    Public Const EV_CODE_OPEN_ALL_OFF As Short = 3515
    Public Const EV_CODE_OPEN_ALL As Short = 3516
    Public Const EV_CODE_ALARM_LINE As Short = 3009
    ''' <summary>
    ''' Same number as EV_CODE_ALLARME_AREA (3513), so a test against either name matches the same
    ''' events.
    ''' </summary>
    Public Const EV_CODE_ALARM_ALL As Short = 3513

    'Coordinate sintetizzatore vocale e console virtuale
    Public Const DISPLAY_LEFT As Single = 1450
    ''' <summary>
    ''' Display rectangle of the drawn console; its right edge is DISPLAY_LEFT + DISPLAY_WIDTH =
    ''' 1450 + 3450 = 4900.
    ''' </summary>
    Public Const DISPLAY_TOP As Single = 1575
    Public Const DISPLAY_WIDTH As Single = 3450
    Public Const DISPLAY_HEIGHT As Single = 500

    'Opzioni stampa LED
    Public Const LEDS_WIDTH As Single = 180
    ''' <summary>
    ''' Each LED is a 180 by 180 square; the *_LEFT and *_TOP pairs give its corner.
    ''' </summary>
    Public Const LEDS_HEIGHT As Single = 180
    Public Const LED_ROSSO_LEFT As Single = 2625
    Public Const LED_ROSSO_TOP As Single = 4950
    Public Const LED_INSERIMENTO_LEFT As Single = 3165
    Public Const LED_INSERIMENTO_TOP As Single = 4040
    Public Const LED_RETE_LEFT As Single = 3625
    Public Const LED_RETE_TOP As Single = 3740

    'Opzioni stampa Pulsanti Generici
    Public Const COL1_LEFT As Single = 6675
    ''' <summary>
    ''' Three columns 850 apart (6675, 7525, 8375) and four rows 755 to 760 apart; with BTN_WIDTH
    ''' 600 a gap of 250 is left between neighbouring columns.
    ''' </summary>
    Public Const COL2_LEFT As Single = 7525
    Public Const COL3_LEFT As Single = 8375
    Public Const ROW1_TOP As Single = 2605
    Public Const ROW2_TOP As Single = 3360
    Public Const ROW3_TOP As Single = 4120
    Public Const ROW4_TOP As Single = 4879
    Public Const BTN_WIDTH As Single = 600
    Public Const BTN_HEIGHT As Single = 400

    'Opzioni stampa Pulsanti Comando
    Public Const BTN_OK_LEFT As Single = 5600
    Public Const BTN_OK_WIDTH As Single = 825
    Public Const BTN_OK_TOP As Single = 3125
    Public Const BTN_X_TOP As Single = 4350
    ''' <summary>
    ''' Both heights derive from the generic button size: BTN_OK_HEIGHT = BTN_WIDTH + 225 = 825,
    ''' equal to BTN_OK_WIDTH, and BTN_X_HEIGHT = BTN_HEIGHT + 300 = 700; changing BTN_WIDTH or
    ''' BTN_HEIGHT resizes these as well.
    ''' </summary>
    Public Const BTN_OK_HEIGHT As Single = (BTN_WIDTH + 225)
    Public Const BTN_X_HEIGHT As Single = (BTN_HEIGHT + 300)

    'Opzioni stampa console virtuale T8
    Public Const DISPLAY_LEFT_T8 As Single = 1706
    ''' <summary>
    ''' The T8 layout is a second full set of positions, not offsets from the one above; its display
    ''' ends at 1706 + 4030 = 5736.
    ''' </summary>
    Public Const DISPLAY_TOP_T8 As Single = 1660
    Public Const DISPLAY_WIDTH_T8 As Single = 4030
    Public Const DISPLAY_HEIGHT_T8 As Single = 500

    'Opzioni stampa LED T8
    Public Const LEDS_WIDTH_T8 As Single = 180
    Public Const LEDS_HEIGHT_T8 As Single = 180
    Public Const LED_ROSSO_LEFT_T8 As Single = 805
    Public Const LED_ROSSO_TOP_T8 As Single = 6640
    Public Const LED_INSERIMENTO_LEFT_T8 As Single = 790
    Public Const LED_INSERIMENTO_TOP_T8 As Single = 5700
    Public Const LED_RETE_LEFT_T8 As Single = 805
    Public Const LED_RETE_TOP_T8 As Single = 4720
    'Opzioni stampa LED tastiera estesa T8
    Public Const LEDF1_LEFT_T8 As Single = 2000
    ''' <summary>
    ''' The four LEDs share the top 3675, with uneven steps between their lefts (1065, 1120, 1065).
    ''' </summary>
    Public Const LEDF1_TOP_T8 As Single = 3675
    Public Const LEDF2_LEFT_T8 As Single = 3065
    Public Const LEDF2_TOP_T8 As Single = 3675
    Public Const LEDF3_LEFT_T8 As Single = 4185
    Public Const LEDF3_TOP_T8 As Single = 3675
    Public Const LEDF4_LEFT_T8 As Single = 5250
    Public Const LEDF4_TOP_T8 As Single = 3675

    'Opzioni stampa pulsanti generici T8
    Public Const COL1_LEFT_T8 As Single = 2165
    ''' <summary>
    ''' Columns 1115 and 1120 apart (2165, 3280, 4400) with buttons 880 wide; rows are 630 to 645
    ''' apart.
    ''' </summary>
    Public Const COL2_LEFT_T8 As Single = 3280
    Public Const COL3_LEFT_T8 As Single = 4400
    Public Const ROW1_TOP_T8 As Single = 4735
    Public Const ROW2_TOP_T8 As Single = 5380
    Public Const ROW3_TOP_T8 As Single = 6010
    Public Const ROW4_TOP_T8 As Single = 6650
    Public Const BTN_WIDTH_T8 As Single = 880
    Public Const BTN_HEIGHT_T8 As Single = 500

    'Opzioni stampa pulsanti comando T8
    Public Const BTN_OK_LEFT_T8 As Single = 2725
    Public Const BTN_F_WIDTH_T8 As Single = 825
    Public Const BTN_OK_TOP_T8 As Single = 7280
    Public Const BTN_X_LEFT_T8 As Single = 3850
    Public Const BTN_F_HEIGHT_T8 As Single = 325

    'Opzioni stampa pulsanti tastiera estesa T8
    Public Const BTN_F1_TOP_T8 As Single = 4080
    ''' <summary>
    ''' F1 to F4 share the top BTN_F1_TOP_T8; their lefts step by 1045, 1130 and 1070.
    ''' </summary>
    Public Const BTN_F1_LEFT_T8 As Single = 1705
    Public Const BTN_F2_LEFT_T8 As Single = 2750
    Public Const BTN_F3_LEFT_T8 As Single = 3880
    Public Const BTN_F4_LEFT_T8 As Single = 4950

    'Colori tasti aree
    Public Const CLR_AREA_1 As Single = &H800000
    ''' <summary>
    ''' One colour per area, 1 to 8. They are declared Single, but each is a whole number below 2^24
    ''' (the largest is &amp;H808000 = 8421376), so converting back to an integer returns the same
    ''' colour value exactly.
    ''' </summary>
    Public Const CLR_AREA_2 As Single = &H808000
    Public Const CLR_AREA_3 As Single = &H8000
    Public Const CLR_AREA_4 As Single = &H8080
    Public Const CLR_AREA_5 As Single = &H80FF
    Public Const CLR_AREA_6 As Single = &HFF
    Public Const CLR_AREA_7 As Single = &H80
    Public Const CLR_AREA_8 As Single = &H800080

    ''' <summary>
    ''' &amp;HFF = 255, the largest value a Byte holds, with its eight low bits set.
    ''' </summary>
    Public Const TUTTE_AREE As Integer = &HFF

    ''' <summary>
    ''' Byte counts filled at run time; each is 0 until assigned.
    ''' </summary>
    Public NBYTE_AREE As Byte
    Public NBYTE_LINEE As Byte
    Public NBYTE_PARTIZIONI As Byte
    Public NUM_ORD_PART As Byte
    Public NBYTE_AUDIO As Byte
    Public NBYTE_INSERITORI As Byte
    Public NBYTE_SINOTTICI As Byte
    Public NBYTE_INTERNET As Byte
    Public NBYTE_USCITE As Byte
    Public NBYTE_TASTIERE As Byte
    Public NBYTE_UTENTI As Byte

    'Costanti eventi aggiornamento utente
    Public Const EAU_CENTRALE_MEM_ALLARME_L As Byte = &H4B
    ''' <summary>
    ''' This _L set uses &amp;H4A to &amp;H6F, and the local set below uses &amp;H01 to &amp;H49
    ''' plus &amp;H70. No value appears in both sets or twice within one, so a received byte matches
    ''' at most one constant. &amp;H55 here, and &amp;H03 and &amp;H36 to &amp;H39 below, are taken
    ''' by no name.
    ''' </summary>
    Public Const EAU_CENTRALE_INSERITA_L As Byte = &H4C
    Public Const EAU_CENTRALE_AUTOINSERIMENTO_L As Byte = &H56
    Public Const EAU_PARTIZIONI_INSERITE_L As Byte = &H57
    Public Const EAU_CENTRALE_ANOMALIATUTTE_L As Byte = &H4A
    Public Const EAU_CENTRALE_TAMPER_CONT_L As Byte = &H4D
    Public Const EAU_CENTRALE_L24H_L As Byte = &H4E
    Public Const EAU_CENTRALE_RETE220ASSENTE_L As Byte = &H4F
    Public Const EAU_CENTRALE_RETE220PRESENTE_L As Byte = &H50
    Public Const EAU_CENTRALE_BATTERIA_PREALLARME_L As Byte = &H51
    Public Const EAU_CENTRALE_BATTERIA_ALLARME_L As Byte = &H52
    Public Const EAU_CENTRALE_GUASTO_L As Byte = &H53
    Public Const EAU_CENTRALE_BUS_ERROR_L As Byte = &H54
    Public Const EAU_CENTRALE_USCITA_L As Byte = &H6A
    Public Const EAU_LINEE_APERTE_L As Byte = &H58
    Public Const EAU_LINEE_APERTE_TUTTE_L As Byte = &H5A
    Public Const EAU_LINEE_TEMPO_USCITA_TUTTE_L As Byte = &H62
    Public Const EAU_LINEE_FINE_TEMPO_USCITA_TUTTE_L As Byte = &H69
    Public Const EAU_LINEE_TEMPO_INGRESSO_TUTTE_L As Byte = &H63
    Public Const EAU_LINEE_ALLARME_TUTTE_L As Byte = &H65
    Public Const EAU_LINEE_MEM_ALLARME_L As Byte = &H59
    Public Const EAU_LINEE_TAMPER_APERTI_L As Byte = &H5C
    Public Const EAU_LINEE_RITARDO_ALLARME_TUTTE_L As Byte = &H64
    Public Const EAU_LINEE_INTRUSIONE_L As Byte = &H5B
    Public Const EAU_LINEE_L24H_L As Byte = &H5D
    Public Const EAU_LINEE_ANTIRAPINA_L As Byte = &H5E
    Public Const EAU_LINEE_TECNOLOGICO_L As Byte = &H5F
    Public Const EAU_LINEE_EMERGENZA_L As Byte = &H60
    Public Const EAU_LINEE_SOCCORSO_L As Byte = &H61
    Public Const EAU_LINEE_ESCLUSE_L As Byte = &H67
    Public Const EAU_LINEE_TEST_L As Byte = &H68
    Public Const EAU_LINEE_RESET_TECNOLOGICO_L As Byte = &H66

    'Costanti degli eventi di aggiornamento utente locale
    Public Const EAU_CENTRALE_MEM_ALLARME_ON As Byte = &HF
    ''' <summary>
    ''' The _ON/_OFF codes of one condition are unrelated numbers (MEM_ALLARME &amp;HF/&amp;H2,
    ''' GUASTO &amp;H17/&amp;HA), so pairs must be matched by name, not by arithmetic.
    ''' </summary>
    Public Const EAU_CENTRALE_MEM_ALLARME_OFF As Byte = &H2
    Public Const EAU_CENTRALE_INSERITA As Byte = &H10
    Public Const EAU_CENTRALE_DISINSERITA As Byte = &HC
    Public Const EAU_CENTRALE_AUTOINSERIMENTO As Byte = &HD
    Public Const EAU_PARTIZIONI_INSERITE As Byte = &H1E
    Public Const EAU_PARTIZIONI_DISINSERITE As Byte = &H70
    Public Const EAU_CENTRALE_ANOMALIATUTTE_ON As Byte = &HE
    Public Const EAU_CENTRALE_ANOMALIATUTTE_OFF As Byte = &H1
    Public Const EAU_CENTRALE_TAMPER_CONT_ON As Byte = &H11
    Public Const EAU_CENTRALE_TAMPER_CONT_OFF As Byte = &H4
    Public Const EAU_CENTRALE_L24H_ON As Byte = &H12
    Public Const EAU_CENTRALE_L24H_OFF As Byte = &H5
    Public Const EAU_CENTRALE_RETE220PRESENTE_ON As Byte = &H14
    Public Const EAU_CENTRALE_RETE220PRESENTE_OFF As Byte = &H7
    Public Const EAU_CENTRALE_RETE220ASSENTE_ON As Byte = &H13
    Public Const EAU_CENTRALE_RETE220ASSENTE_OFF As Byte = &H6
    Public Const EAU_CENTRALE_BATTERIA_PREALLARME_ON As Byte = &H15
    Public Const EAU_CENTRALE_BATTERIA_PREALLARME_OFF As Byte = &H8
    Public Const EAU_CENTRALE_BATTERIA_ALLARME_ON As Byte = &H16
    Public Const EAU_CENTRALE_BATTERIA_ALLARME_OFF As Byte = &H9
    Public Const EAU_CENTRALE_GUASTO_ON As Byte = &H17
    Public Const EAU_CENTRALE_GUASTO_OFF As Byte = &HA
    Public Const EAU_CENTRALE_BUS_ERROR_ON As Byte = &H18
    Public Const EAU_CENTRALE_BUS_ERROR_OFF As Byte = &HB
    Public Const EAU_CENTRALE_ANTISCANCHBUS_ON As Byte = &H1B
    Public Const EAU_CENTRALE_ANTISCANCHBUS_OFF As Byte = &H19
    Public Const EAU_CENTRALE_LINEA_TELEFONICA_ON As Byte = &H1C
    Public Const EAU_CENTRALE_LINEA_TELEFONICA_OFF As Byte = &H1A
    Public Const EAU_LINEE_APERTE_ON As Byte = &H20
    Public Const EAU_LINEE_APERTE_TUTTE_ON As Byte = &H40
    Public Const EAU_LINEE_APERTE_OFF As Byte = &H1F
    Public Const EAU_LINEE_APERTE_TUTTE_OFF As Byte = &H26
    Public Const EAU_LINEE_TEMPO_USCITA As Byte = &H21
    Public Const EAU_LINEE_TEMPO_USCITA_TUTTE As Byte = &H2E
    Public Const EAU_LINEE_FINE_TEMPO_USCITA_TUTTE As Byte = &H3F
    Public Const EAU_LINEE_TEMPO_INGRESSO As Byte = &H24
    Public Const EAU_LINEE_TEMPO_INGRESSO_TUTTE As Byte = &H2F
    Public Const EAU_LINEE_ALLARME_ON As Byte = &H23
    Public Const EAU_LINEE_ALLARME_TUTTE_ON As Byte = &H48
    Public Const EAU_LINEE_ALLARME_OFF As Byte = &H22
    Public Const EAU_LINEE_ALLARME_TUTTE_OFF As Byte = &H3B
    Public Const EAU_LINEE_TAMPER_APERTI_ON As Byte = &H42
    Public Const EAU_LINEE_TAMPER_APERTI_OFF As Byte = &H28
    Public Const EAU_LINEE_RITARDO_ALLARME As Byte = &H25
    Public Const EAU_LINEE_RITARDO_ALLARME_TUTTE As Byte = &H3A
    Public Const EAU_LINEE_INTRUSIONE_ON As Byte = &H41
    Public Const EAU_LINEE_L24H_ON As Byte = &H43
    Public Const EAU_LINEE_L24H_OFF As Byte = &H29
    Public Const EAU_LINEE_ANTIRAPINA_ON As Byte = &H44
    Public Const EAU_LINEE_ANTIRAPINA_OFF As Byte = &H2A
    Public Const EAU_LINEE_TECNOLOGICO_ON As Byte = &H45
    Public Const EAU_LINEE_TECNOLOGICO_OFF As Byte = &H2B
    Public Const EAU_LINEE_EMERGENZA_ON As Byte = &H46
    Public Const EAU_LINEE_EMERGENZA_OFF As Byte = &H2C
    Public Const EAU_LINEE_SOCCORSO_ON As Byte = &H47
    Public Const EAU_LINEE_SOCCORSO_OFF As Byte = &H2D
    Public Const EAU_LINEE_RESET_TECNOLOGICO As Byte = &H3C
    Public Const EAU_LINEE_ESCLUSE As Byte = &H3D
    Public Const EAU_LINEE_TEST As Byte = &H3E
    Public Const EAU_LINEE_CAMPANELLO As Byte = &H49
    Public Const EAU_UTENTE_ACCESSO As Byte = &H27
    Public Const EAU_UTENTE_COSTRIZIONE As Byte = &H1D

    ''' <summary>
    ''' Conditions of wireless sensors and outputs take &amp;H30 to &amp;H35 here and &amp;H6B to
    ''' &amp;H6F in the _L set.
    ''' </summary>
    Public Const EAU_LINEE_SENSORE_SCARICO As Byte = &H30
    Public Const EAU_LINEE_SENSORE_PERSO As Byte = &H31
    Public Const EAU_USCITE_SENSORE_SCARICO As Byte = &H32
    Public Const EAU_USCITE_SENSORE_PERSO As Byte = &H33
    Public Const EAU_USCITE_TAMPER_APERTI_OFF As Byte = &H34
    Public Const EAU_USCITE_TAMPER_APERTI_ON As Byte = &H35

    Public Const EAU_LINEE_SENSORE_SCARICO_L As Byte = &H6B
    Public Const EAU_LINEE_SENSORE_PERSO_L As Byte = &H6C
    Public Const EAU_USCITE_SENSORE_SCARICO_L As Byte = &H6D
    Public Const EAU_USCITE_SENSORE_PERSO_L As Byte = &H6E
    Public Const EAU_USCITE_TAMPER_APERTI_L As Byte = &H6F

    ''' <summary>
    ''' A Byte, so at most 255; it is 0 until assigned.
    ''' </summary>
    Public NMAX_PAC_EV As Byte

    'Costanti per connessione
    Public Const INT_CONFIGURAZIONE As Byte = 0
    ''' <summary>
    ''' The codes run 0, 1, 2, while INTERNAL_DIALLER is 255, the Byte maximum, well apart from
    ''' them.
    ''' </summary>
    Public Const INT_TASTIERA_VIRTUALE As Byte = 1
    Public Const INT_MONITORAGGIO As Byte = 2
    Public Const INTERNAL_DIALLER As Byte = 255

    Public Const MAX_SERIAL_LEN As Byte = 4

    'Nome dialler interno
    Public Dialler_Nome As String

    ' Monitor pages (frmMonitor): PaginaAttiva 0 is the general page, 1 to 7 the pages below,
    ' in the order of frmMonitor.8's ObjFrame_Click (areas, lines, outputs, keypads, key readers,
    ' input modules, output modules).
    Public Const PAGINA_AREE As Short = 1
    Public Const PAGINA_LINEE As Short = 2
    Public Const PAGINA_USCITE As Short = 3
    Public Const PAGINA_TASTIERE As Short = 4
    Public Const PAGINA_INSERITORI As Short = 5
    Public Const PAGINA_MODULI_LINEE As Short = 6
    Public Const PAGINA_MODULI_USCITE As Short = 7
    ''' <summary>
    ''' Lamps in one monitor sub-page: each shpStato array holds 64 shapes (indices 0 to 63), and
    ''' frmMonitor.8 counts 64 lines per sub-page.
    ''' </summary>
    Public Const NUM_LINEE_PAGINA As Short = 64

    ' VB6 colour constants (OLE colours, &HBBGGRR), as frmMonitor compares them through
    ' ColorTranslator.ToOle.
    Public Const vbRed As Integer = &HFF
    ''' <summary>
    ''' vbYellow equals vbRed Or vbGreen (&amp;HFF Or &amp;HFF00 = &amp;HFFFF), since in this layout
    ''' red is the low byte and green the middle one.
    ''' </summary>
    Public Const vbGreen As Integer = &HFF00
    Public Const vbYellow As Integer = &HFFFF
    Public Const vbBlue As Integer = &HFF0000

End Module
