' Enumerations shared across the program, declared inside the Costanti module so they join its
' constants and can be used without qualification. Most are small choice or state sets counted
' from 0, where the default value 0 is the first member. Others pin explicit numbers, and several
' give two names the same value, so a stored number cannot always be turned back into one name.
' StringRes maps names to text numbers in separately numbered blocks, partly auto-incremented.
' Session lists connection phases: negative values for receive steps, 0 for waiting and positive
' values for session steps, many of them in request/wait pairs.
Partial Module Costanti
''' <summary>
''' Implicit values Totale 0, Niente 1, SoloPart 2; reordering the members would change what any
''' stored number means.
''' </summary>
Public Enum AttivaDisattiva
    Totale
    Niente
    SoloPart
End Enum

''' <summary>
''' OK is 0, the default of a Check variable, so a result that was never set reads as OK.
''' </summary>
Public Enum Check
    OK
    Modified
    Errore
End Enum

''' <summary>
''' The values are explicit, so the listing order has no effect; an unset SicurezzaUscita is 0,
''' Norm_Inattiva.
''' </summary>
Public Enum SicurezzaUscita
    Norm_Attiva = 1 'Uscita normalmente attiva
    Norm_Inattiva = 0 'Uscita normalmente inattiva
End Enum

Public Enum LineType
    Istantanea
    IstantaneaInterna
    Ritardata
    Antirapina
    Tecnologica
    _24_Ore
    Emergenza
    Telesoccorso
    Chiave
    All_Confermato
    ''' <summary>
    ''' Counting from Istantanea = 0, All_Confermato is already 9, so this name shares 9 with it;
    ''' equality tests treat the two alike, and in a Select Case the first matching Case wins.
    ''' Ingresso is pinned at 10.
    ''' </summary>
    _24_Ore_Ritardata = 9
    Ingresso = 10
End Enum

Public Enum LineTerm
    Normally_Closed = 0
    Single_Balance = 1
    Double_Balance = 2
    Normally_Open = 3
    Reserved = 4
    ''' <summary>
    ''' Wireless repeats Reserved's 4, so the two compare equal; 5 and 6 are listed out of order but
    ''' are explicit, so that order has no effect.
    ''' </summary>
    Wireless = 4
    Normally_Closed_Keypad = 6
    Wireless_Proto = 5
End Enum

Public Enum ModuleFamilies
    Tastiere
    Inseritori
    Mod_Ingresso
    Mod_Uscita
    ct5_gsm
    ct5_video
    PannelloSinottico
    Mod_Internet
    Mod_alimentatore
    Mod_microfono
    MPE
    ''' <summary>
    ''' MAX is 11, the number of families above it (Tastiere 0 to MPE 10), so it works as a count or
    ''' an exclusive bound; a new family placed before MAX keeps that true.
    ''' </summary>
    MAX
End Enum

Public Enum Report
    Tastiere
    Inseritori
    ModIn
    ModOut
    ModAudio
    Aree
    Partizioni
    AreeComuni
    UsciteComuni
    Uscite
    Utenti
    Combinatore
    ''' <summary>
    ''' Counting from Tastiere = 0, Combinatore is already 11, so MPE = 11 shares its value; Canali
    ''' = 12 then continues the run (Rubrica 13, ProgrOrario 14, Azioni 15).
    ''' </summary>
    MPE = 11
    Canali = 12
    Rubrica
    ProgrOrario
    Azioni
End Enum

''' <summary>
''' Nessuna is 0, the default, so an Azioni variable not yet set reads as Nessuna. The members
''' Report.Azioni (15) and Tipi_nomi.Azioni (18) have the same name but are unrelated values.
''' </summary>
Public Enum Azioni
    Nessuna 'Modulo non connesso
    Upload
    Download
    ScaricoEventi
    Backup
    Restore
    Monitoraggio
End Enum

''' <summary>
''' 0, 1 and 2 follow the same order as StringRes.RELE, IN_TENSIONE and OPEN_COLLECTOR (1223 to
''' 1225), so StringRes.RELE plus the value gives the matching number, e.g. OpenCollector: 1223 + 2
''' = 1225.
''' </summary>
Public Enum TipoUscita
    Relè = 0
    Tensione = 1
    OpenCollector = 2
End Enum

Public Enum UserType
    ' Tipi di utente definiti a livello cablare
    Installer = 0
    Administrator = 1
    User = 2
    ''' <summary>
    ''' ModUser repeats User's value 2, so a stored 2 is both.
    ''' </summary>
    ModUser = 2
    GenUser = 3
    Master = 4

    ' Stati derivati a cui può assumere un utente master
    MasterArea1 = 4
    ''' <summary>
    ''' Counting on from MasterArea1 = 4, MasterAreaN is N + 3 (MasterArea8 = 11); 4 is both Master
    ''' and MasterArea1.
    ''' </summary>
    MasterArea2
    MasterArea3
    MasterArea4
    MasterArea5
    MasterArea6
    MasterArea7
    MasterArea8
End Enum

Public Enum StringRes
    ''' <summary>
    ''' A member without a value takes the previous value plus 1, so each block runs on from the
    ''' last explicit number. From DA = 8000 the run reaches IMPOSTAZIONI = 8115 and then
    ''' ANOMALIE_COMBINATORE_TELEFONICO = 8116, one below SID_FALSO = 8117. A member added inside
    ''' this run pushes the tail onto 8117 and onward, into numbers already set explicitly.
    ''' </summary>
    DA = 8000
    TIPO_FILE_NON_CORRETTO
    ERRORE_NELLO_SCARICO_DELLA_CENTRALE
    VERSIONE_8_MODULI_INGRESSO
    IMPOSTAZIONI_MODULI_ECCEDENTI_UTILIZZABILI
    INVIA_EVENTI_ATTIVANTI_USCITA
    INVIA_EVENTI_ATTIVANTI_LED
    INVIA_EVENTI_ATTIVANTI_CANALE
    ESPORTAZIONE_PARAMETRI_CENTRALE
    ALLARME_CONFERMATO_NON_SUPPORTATO
    LA_LINEA_N
    IMPOSTATA_COME_ISTANTANEA
    ELETTROSERRATURA
    MEMORIA
    ''' <summary>
    ''' Jumping to 8015 leaves 8014 unnamed; LEGGI_EVENTI_ATTIVANTI_USCITA becomes 8016.
    ''' </summary>
    NON_PRESENTE = 8015
    LEGGI_EVENTI_ATTIVANTI_USCITA
    LEGGI_EVENTI_ATTIVANTI_LED
    LEGGI_EVENTI_ATTIVANTI_CANALE
    TASTIERA_CENTRALE
    ESPORTAZIONE_AREA
    ESPORTAZIONE_PARTIZIONE
    ESPORTAZIONE_LINEA
    ESPORTAZIONE_USCITA
    ESPORTAZIONE_MODULO_LINEE
    ESPORTAZIONE_MODULO_USCITE
    ESPORTAZIONE_TASTIERA
    ESPORTAZIONE_INSERITORE
    ESPORTAZIONE_MODULO_AUDIO
    ESPORTAZIONE_UTENTE
    ESPORTAZIONE_PROGRAMMATORE_ORARIO
    ESPORTAZIONE_FESTIVITA
    ESPORTAZIONE_AZIONE
    ESPORTAZIONE_CANALE
    ESPORTAZIONE_COMBINATORE_TELEFONICO
    ESPORTAZIONE_RUBRICA
    ESPORTAZIONE_MODULO_AUSILIARE
    ESPORTAZIONE_TAGS
    ESPORTAZIONE_SERIALS
    IMPORTAZIONE_PARAMETRI_CENTRALE
    IMPORTAZIONE_LINEA
    IMPORTAZIONE_USCITA
    IMPORTAZIONE_PARTIZIONE
    IMPORTAZIONE_AREA
    IMPORTAZIONE_MODULO_LINEE
    IMPORTAZIONE_MODULO_USCITE
    IMPORTAZIONE_TASTIERA
    IMPORTAZIONE_INSERITORE
    IMPORTAZIONE_MODULO_AUDIO
    IMPORTAZIONE_UTENTE
    IMPORTAZIONE_PROGRAMMATORE_ORARIO
    IMPORTAZIONE_FESTIVITA
    IMPORTAZIONE_AZIONE
    IMPORTAZIONE_CANALE
    IMPORTAZIONE_COMBINATORE_TELEFONICO
    IMPORTAZIONE_RUBRICA
    IMPORTAZIONE_MODULO_AUSILIARE
    IMPORTAZIONE_TAGS
    IMPORTAZIONE_SERIALS

    PARZIALI_MULTIPLI 'Parziali multipli

    EVENTO_MULTIPLO
    CHIAVE
    PROG_ORARIO
    SUPERTASTO
    FINE
    INIZIO

    DISATTIVAZIONE
    ATTIVAZIONE

    COMPLETO
    CANC_MODULI
    RESET_CONFIGURAZIONE

    TONO
    ALZATA
    OCCUPATO
    CONF_DTMF
    COMBINATORE_IN_CENTRALE
    COMBINATORE_CT5_GSM
    COMBINATORE_CT5_VIDEO
    MANCANZA
    ABILITAZIONE
    MANUALE
    WATCHDOG
    GUASTO_FUSIBILE_ALIMENTAZIONE
    TASTO
    MENU
    RIPRISTINO_ORA_RTC
    PERDITA_ORA_RTC
    ACQUISIZIONE
    CLONAZIONE
    CHIAMATA_TELELEFONICA
    TELECOMANDO_ATTIVATO
    NO
    INTRUSIONE
    TECNOLOGICO
    EMERGENZA
    SOCCORSO
    ANTIRAPINA
    EVENTO_SCONOSCIUTO
    INTERVALLO_CONSENTITO
    PRIMO_CARATTERE_CODICE
    NUMERO_DI_AREA
    LUNGHEZZA_MASSIMA_CODICE
    INFERIORE_A_7_CARATTERI
    SEC
    MIN
    ORE
    INTERVALLO_DEL_TIMER_DRIVER
    INTERVALLO_DEL_TIMER_PROGRAMMER
    LETTURA_STATO_AREE
    EDITA
    ELIMINA
    CHIAMATA_DI_SICUREZZA
    RESET_A_VALORI_DI_DEFAULT
    NON_ASSEGNATO
    CAMBIA_SESSIONE
    IMPOSTAZIONI

    ' Anno 1
    ANOMALIE_COMBINATORE_TELEFONICO
    ''' <summary>
    ''' Pinned at 8122, so FILE_CREATO_CON_VERSIONE_PIU_RECENTE is 8123; 8117 to 8119 and 8124 to
    ''' 8126 are set further down the list, and 8120 and 8121 have no name.
    ''' </summary>
    RILEVATO_MODULO_NON_RICONOSCIUTO = 8122
    FILE_CREATO_CON_VERSIONE_PIU_RECENTE

    'Wireless
    WL_IR = 9200
    ''' <summary>
    ''' Every member from here on carries an explicit value, so list order no longer matters;
    ''' WL_MEDAGLIONE (9207) is listed before WL_TELECOMANDONE (9206).
    ''' </summary>
    WL_MC = 9201
    WL_SIRENA = 9202
    WL_USCITA_GENERICA = 9203
    WL_TELECOMANDO = 9204
    WL_TELECOMANDO_5 = 9205
    WL_MEDAGLIONE = 9207
    WL_TELECOMANDONE = 9206
    WL_TelX = 9208
    WL_TelY = 9209
    WL_TASTIERA = 9210
    WL_IR_EXT = 9211
    WL_TEATRO = 9212
    WL_MC2_1CH = 9213
    WL_MC2_2CH = 9214

    ''' <summary>
    ''' LAN and MODLAN are both 9020. Other names share numbers too: IMPIANTO_DATAMODIFICA and
    ''' LAST_MOD_DATE (1118), MOD_IN_ESCLUSO and MOD_OUT_ESCLUSO (1241), MOD_IN_WIRELESS and
    ''' MOD_OUT_WIRELESS (1284), WL_NESSUNA and NESSUNA_AZIONE (1249), MOD_PRO and MODULI_AUSILIARI
    ''' (1767), DIALLER and RPT_DIALLER (1414), CONN_CH_ASS and CANALI_ATTIVANTI (1389). Names that
    ''' share a number always give the same text.
    ''' </summary>
    LAN = 9020
    SENSORI = 9120
    INVIO_CONF_MOD_LAN = 9037
    LETTURA_CONF_MOD_LAN = 9038
    TELECOMANDI = 9121
    MOD_WL = 9122
    DISPOSITIVI_WL = 9152
    SENSORE_SCARICO = 9155
    SENSORE_PERSO = 9156
    EVENTI_USCITE = 9157

    TAMPER_APERTI_ON = 9158
    TAMPER_APERTI_OFF = 9159
    TAMPER_USCITE = 9160
    LETTURA_CONF_MOD_WL = 9161
    INVIO_CONF_MOD_WL = 9162
    LETTURA_CONF_SENSORI_WL = 9163
    LETTURA_CONF_USCITE_WL = 9164
    LETTURA_CONF_TELECOMANDI_WL = 9165
    LETTURA_CONF_TASTIERE_WL = 9166
    INVIO_CONF_SENSORI_WL = 9167
    INVIO_CONF_USCITE_WL = 9168
    INVIO_CONF_TELECOMANDI_WL = 9169
    INVIO_CONF_TASTIERE_WL = 9170
    MODULI_AUSILIARI_CONNESSI = 9171
    NON_CORRISPONDONO_CONFIGURAZIONE = 9172
    SONO_ESCLUSI = 9173
    OPZIONI_CENTRALE_E_LINEE = 9174
    CONFIGURAZIONE_LED_TASTIERE = 9175

    MOD_WL16 = 9149
    MOD_WL24 = 9179
    MOD_WL40 = 9180

    PREFISSO_SENSORE = 9153
    PREFISSO_USCITA = 9154

    TASTIERA_WL = 9126
    SENSORE_WL = 9123
    TELECOMANDO_WL = 9125
    USCITA_WL = 9124

    ''' <summary>
    ''' These and WL_ATTIVA_USCITA, WL_DISATTIVA_USCITA and WL_TOGGLE_USCITA sit in 1249 to 1255,
    ''' apart from the other WL_ names at 9200 and up.
    ''' </summary>
    WL_NESSUNA = 1249
    WL_INSERIMENTO = 1254
    WL_DISINSERIMENTO = 1255

    MODULO_NON_COMPATIBILE = 9215
    AGGIORNARE_VERSIONE_MODLAN = 9216

    INS_TOTALE = 9220
    INS_PARZIALE = 9221
    DIS_TOTALE = 9222
    DIS_PARZIALE = 9223
    ERRORE_BUS = 9224
    WL_INTRUSIONE = 9225
    WL_TECNOLOGICO = 9226
    WL_EMERGENZA = 9227
    WL_TELESOCCORSO = 9228
    WL_ANTIRAPINA = 9229
    WL_COSTRIZIONE = 9230
    WL_ATTIVA_USCITA = 1250
    WL_DISATTIVA_USCITA = 1251
    WL_TOGGLE_USCITA = 1252
    WL_STATO_CENTRALE = 9231
    DISPOSITIVO_PERSO = 9242
    RIPR_DISPOSITIVO_PERSO = 9243
    DISPOSITIVO_SCARICO = 9244
    RIPRISTINO_DISPOSITIVO_SCARICO = 9245
    TELECOMANDO_RADIO = 9246
    DA_MASTER = 9247
    UTENTE_PARZIALE = 9248
    IL_DISPOSITIVO = 9249
    CORRETTAMENTE_CONFIGURATO = 9250
    ELIMINARLO_E_INVIO = 9251

    WL_TASTO_1 = 9141
    LINEA_FILARE = 9150
    USCITA_FILARE = 9151

    'Anno tre
    LETTURA_NOMI_PARTIZIONI_CANALI = 1644
    LETTURA_NOMI_CONNESSIONI = 1646
    SUPERTASTO_N = 1975
    MOD_GENERICO = 9021
    MODLAN = 9020
    ' Moduli radio
    CTBUS = 1769
    CTBUS_GSM = 1770
    CTBUS_GSM_ONLY = 1981
    STANDARD = 1022      'CHIUSO\APRERTO\MEM ALLARME
    MAGNETICO_NC = 9136  'MAGNETICO\PRESENZA MAGNETE\MEM ALLARME
    MAGNETICO_FILO = 9137 'MAGNETICO\PRESENZA MAGNETE\STRAPPATO\MEM ALLARME
    NESSUN_EVENTO = 1532
    IMPIANTO = 1050
    AREA = 1051
    PARTIZIONE = 1052
    LINEA = 1053
    DEFINITA = 1057
    MOD_IN = 1058
    STRUCT_LOG_IMP = 1059
    MOD_4_IN = 1061
    MOD_8_IN = 1062
    MOD_4_OUT = 1063
    MOD_8_OUT = 1064
    MOD_OUT = 1065
    IN_ONBOARD = 1066
    NUMERO = 1067
    ASSEGNATA = 1068
    PRESENTE = 1069
    DESCRIZIONE = 1070
    OUT_ONBOARD = 1071
    TASTIERA = 1072
    INSERITORE = 1073
    AREE = 1077
    PARTIZIONI = 1078
    LINEE = 1079
    TASTIERE = 1080
    INSERITORI = 1081
    INGRESSI = 1082
    USCITE = 1083
    ALIMENTATORI = 1084
    SINOTTICI = 1085
    INTERNET = 1086
    DIALLERS = 1087
    MOD_AUDIO = 1088
    APP_TITLE = 1101
    IMPIANTO_NOME = 1111
    IMPIANTO_INDIRIZZO = 1112
    IMPIANTO_CITTA = 1113
    IMPIANTO_TELCLIENTE = 1114
    IMPIANTO_DESCRIZIONE = 1115
    IMPIANTO_TELCENTRALE = 1116
    IMPIANTO_FIRMWARE = 1117
    IMPIANTO_DATAMODIFICA = 1118

    LAST_MOD_DATE = 1118

    MSGBOX_FILE_MOD_TEXT = 1123
    RELE = 1223
    IN_TENSIONE = 1224
    OPEN_COLLECTOR = 1225
    ALLARME = 1240
    USCITE_COMUNI = 1266
    UTENTI = 1288
    UTENTE = 1289
    CODICE = 1309
    PROG_OR = 1342
    AZIONE = 1343
    FESTE = 1344
    RUBRICA = 1345
    CANALE = 1346
    CANALI = 1388
    DIALLER = 1414
    CENTRALE = 1552
    MOD_PRO = 1767
    MOD_MPE = 1768
    SELECT_MODELLO = 1816
    MODELLO_CENTRALE = 1817
    MOD_2_IN = 1833
    AREE_COMUNI = 1835
    AREA_COMUNE = 1838
    ATTENZIONE = 1862
    TAG = 1867
    SERIALS = 1895
    OPZIONI_CENTRALE = 1970
    CALCOLO_CRC = 1613
    INVIO_MODULI_OUT_PRESENTI = 1669
    ERRORE_SCRITTURA_FILE = 1915
    VERIFICA_PROTETTO_SCRITTURA = 1916
    SALVATAGGIO_FILE = 1917
    USCITA = 1160
    ESCLUSA = 3540

    TIPO = 1384

    SELEZIONE = 1980

    GIORNO = 1354
    MESE = 1355
    ANNO = 1356

    AREA_NOME = 1055
    AREA_DESC = 1056
    AREA_DIPENDE_DA = 1074
    AREA_MAXALL = 1075
    AREA_RIT_RETE = 1076
    AREA_TEMPO_ATT = 1089
    AREA_MAX_EXTRA = 1090
    AREA_NUM_TENT = 1198
    AREA_LOCK_TIME = 1199
    AREA_COD_CONF = 1216
    AREA_OPT = 1217
    AREA_UM_RIT_RETE = 1270
    AREA_PART_COM = 1846
    AREA_HA_COM = 1963

    PARTIZIONE_NOME = 1144
    PARTIZIONE_DESC = 1145
    PARTIZIONE_AREA = 1146
    PARTIZIONE_TIPO = 1147
    PARTIZIONE_ORD = 1834

    LINEA_NOME = 1148
    LINEA_DESCRIZIONE = 1149
    LINEA_TIPO = 1150
    LINEA_TIPORFL = 1151
    LINEA_TINGRESSO = 1152
    LINEA_TUSCITA = 1276
    LINEA_TRITARDO = 1279
    LINEA_OPT_SENS = 1207
    LINEA_OPT_CHIAVE = 1275
    LINEA_INANDCON = 1208
    LINEA_SENSIBILITA = 1153
    LINEA_MVIOLAZIONE = 1154
    LINEA_MSUPERVISIONE = 1155
    LINEA_PARTIZIONE = 1156
    LINEA_OPZIONI = 1157
    LINEA_MODINGRESSI = 1158
    LINEA_NUMINGRESSO = 1159
    LINEA_IMPULSI = 1221
    LINEA_TINT = 1222
    LINEA_UTENTE = 1277
    LINEA_USRCMD = 1278
    LINEA_IN_TEST = 3541

    UTENTE_CODICE = 1290
    UTENTE_NOME = 1291
    UTENTE_DESCRIZIONE = 1292
    UTENTE_TIPO = 1293
    UTENTE_AREA = 1294
    UTENTE_OUT_CTR = 1295
    UTENTE_ABILITATO = 1296
    UTENTE_NATTPAR = 1297
    UTENTE_MASK_ATT = 1298
    UTENTE_MASK_DIS = 1299
    UTENTE_SCADENZA = 1300
    UTENTE_FINOAL = 1301
    UTENTE_FESTIVI = 1302
    UTENTE_VALIDITA = 1303
    UTENTE_DALLE_ALLE = 1304

    UTENTE_OPT = 1849
    UTENTE_ATT_AREA = 1850
    UTENTE_ATT_NIL = 1851
    UTENTE_ATT_PART = 1852
    UTENTE_PART_INS = 1853
    UTENTE_PART_DIS = 1854

    USCITA_NOME = 1161
    USCITA_DESCRIZIONE = 1162
    USCITA_TIPO = 1163
    USCITA_MODUSCITE = 1164
    USCITA_NUMMORSETTO = 1165
    USCITA_STATO = 1166
    USCITA_STATO_ST = 1167
    USCITA_STATO_IMP = 1168
    USCITA_SICUREZZA = 1169
    USCITA_SICUREZZA_P = 1170
    USCITA_SICUREZZA_N = 1171
    USCITA_RIT_ATT = 1172
    USCITA_DURATA = 1173
    USCITA_AREA = 1174
    USCITA_EVENTI = 1175

    USCITA_MANUALE = 1836
    USCITA_IGN_PSET = 1837
    USCITA_EV_LINEE = 1847
    USCITA_EV_ANOMALIE = 1848

    INSERITORE_NOME = 1271
    INSERITORE_DESCRIZIONE = 1272
    INSERITORE_AREE = 1273
    INSERITORE_ESCLUSO = 1274

    AZIONE_NOME = 1357
    AZIONE_TIPO = 1358
    AZIONE_PROG = 1359
    AZIONE_SETT = 1360
    AZIONE_A_IN = 1361
    AZIONE_M_IN = 1362
    AZIONE_G_IN = 1363
    AZIONE_A_FN = 1364
    AZIONE_M_FN = 1365
    AZIONE_G_FN = 1366
    AZIONE_ORA = 1367
    AZIONE_MIN = 1368
    AZIONE_PAR = 1369

    MOD_IN_NOME = 1281
    MOD_IN_DESCRIZIONE = 1282
    MOD_IN_NLINEE = 1283
    MOD_IN_WIRELESS = 1284
    MOD_IN_ESCLUSO = 1241

    MOD_OUT_NOME = 1285
    MOD_OUT_DESCRIZIONE = 1286
    MOD_OUT_NUSCITE = 1287
    MOD_OUT_ESCLUSO = 1241
    MOD_OUT_WIRELESS = 1284

    MIC_NOME = 1313
    MIC_DESC = 1314
    MIC_AREA = 1315
    MIC_MODALITA = 1316
    MIC_ESCLUSO = 1317
    MIC_VOLAUTO = 1318

    KEYPAD_NOME = 1319
    KEYPAD_NLINEE = 1320
    KEYPAD_DESC = 1321
    KEYPAD_ESCLUSO = 1322
    KEYPAD_MOD_IN = 1323
    KEYPAD_AREA = 1324
    KEYPAD_LITE_KEYS = 1325
    KEYPAD_LITE_LCD = 1326
    KEYPAD_LED = 1327
    KEYPAD_BUZZER = 1328
    KEYPAD_LITE_TIME = 1329
    KEYPAD_CONTRASTO = 1330
    KEYPAD_ACT_1 = 1331
    KEYPAD_ACT_2 = 1332
    KEYPAD_ACT_3 = 1333
    KEYPAD_EX_1 = 1334
    KEYPAD_EX_2 = 1335
    KEYPAD_EX_3 = 1336

    PROGOR_DATA_ORA_LEGALE = 1347
    PROGOR_DATA_ORA_SOLARE = 1348
    PROGOR_DATA_ORA_CENTRALE = 1349

    CONN_NOME = 1385
    CONN_CH = 1386
    CONN_NUMERO_TEL = 1387
    CONN_CH_ASS = 1389
    CONN_AREA = 1393

    CANALE_NOME = 1400
    CANALE_AREA = 1401
    CANALE_ATTIVO = 1402
    CANALE_RIT_ATT = 1403
    CANALE_OPT = 1404
    CANALE_INT_TEST = 1405
    CANALE_ORA_TEST = 1406
    CANALE_MIN_TEST = 1407
    CANALE_COD_RAPP = 1408
    CANALE_COD_IMP = 1409
    CANALE_VOC_MSG = 1410
    CANALE_EVT = 1411
    CANALE_TIPO_0 = 1412
    CANALE_TIPO_1 = 1413
    CANALE_FRMT = 1391
    CANALE_MSG = 3542

    CANALE_CICLI = 1439
    CANALE_RIPETIZIONI = 1438
    CANALE_NO_RIT_ATT = 1440

    DIAL_AD_ATTIVI = 1415
    DIAL_PRFX = 1416
    DIAL_PNL_ADDR = 1417
    DIAL_OPTS = 1418
    DIAL_SEC_NUM = 1419
    DIAL_CONS = 1420

    TIPO_FILE = 1500
    TIPO_FILE_EXP = 1501

    IMPORT_TITLE = 1502
    IMPORT_PANEL_LABEL = 1503
    IMPORT_LINE_LABEL = 1504
    IMPORT_PARTITION_LABEL = 1505
    IMPORT_AREA_LABEL = 1506
    IMPORT_MODIN_LABEL = 1507

    EXPORT_TITLE = 1508
    EXPORT_PANEL_LABEL = 1509
    EXPORT_LINE_LABEL = 1510
    EXPORT_PARTITION_LABEL = 1511
    EXPORT_AREA_LABEL = 1512
    EXPORT_MODIN_LABEL = 1513

    OPEN_TITLE = 1514
    OPEN_PANEL_LABEL = 1515
    OPEN_LINE_LABEL = 1516
    OPEN_PARTITION_LABEL = 1517
    OPEN_AREA_LABEL = 1518
    OPEN_MODIN_LABEL = 1519

    SAVE_TITLE = 1520
    SAVE_PANEL_LABEL = 1521
    SAVE_LINE_LABEL = 1522
    SAVE_PARTITION_LABEL = 1523
    SAVE_AREA_LABEL = 1524
    SAVE_MODIN_LABEL = 1525


    RPT_AREE_DEFINITE = 1526
    RPT_AREE_COMUNI = 1926
    RPT_AREE_OUT = 1927
    RPT_AREE_AZIONI = 1928
    RPT_AREE_CANALI = 1929

    RPT_USCITE = 1930
    RPT_MODULI_PRESENTI = 1920
    RPT_TASTIERE_PRESENTI = 1921
    RPT_DIALLER = 1414
    RPT_INSERITORI_PRESENTI = 1922
    RPT_MOD_IN_PRESENTI = 1923
    RPT_MOD_OUT_PRESENTI = 1924
    RPT_MOD_AUDIO_PRESENTI = 1925

    RPT_FESTE = 1932
    RPT_AREE_RUBRICA = 1934
    RPT_AREE_UTENTI = 1935
    RPT_AREE_LINEE = 1937
    TUTTE = 1265

    RPT_AREE_PART = 1938

    'Frasi nel codice
    MSG_UP_CENTRALE = 1792
    ''' <summary>
    ''' Many UP/DN pairs differ by 35 (AREA 1650/1685, TAGS 1649/1684, EVENTI 1664/1699), but others
    ''' do not (AREAS 1918/1919, MASTER 1897/1942, CENTRALE 1792/5066), so each direction must be
    ''' taken by its own name.
    ''' </summary>
    MSG_DN_CENTRALE = 5066
    MSG_UP_SERIALS = 1630
    MSG_UP_MOD_PRES = 1631

    MSG_UP_MPE_PRES = 1793
    MSG_DN_MPE_PRES = 5067

    MSG_UP_NOMI_SHORT = 1794
    MSG_DN_NOMI_SHORT = 5047

    MSG_UP_STATO_LINEE = 1641
    MSG_UP_NOMI = 1642
    MSG_UP_TAGS = 1649
    MSG_UP_AREA = 1650
    MSG_UP_PART = 1651
    MSG_UP_KEYB = 1652
    MSG_UP_MODIN = 1653
    MSG_UP_MODOUT = 1654
    MSG_UP_LINEA = 1655
    MSG_UP_USCITA = 1656
    MSG_UP_UTENTE = 1657
    MSG_UP_PROG_OR = 1658
    MSG_UP_FESTE = 1659
    MSG_UP_AZIONI_AREA = 1660
    MSG_UP_DIALLER = 1661
    MSG_UP_AREAS = 1918
    MSG_UP_MASTER = 1897
    MSG_UP_AMMINISTRATORE = 1898
    MSG_UP_INSTALLATORE = 1899
    MSG_UP_EN_ADMIN = 1764
    MSG_UP_CRC = 1740
    MSG_UP_VER = 1766

    MSG_UP_CANALE = 1662
    MSG_UP_CONN = 1663
    MSG_UP_EVENTI = 1664
    MSG_UP_EEPROM = 1902

    MSG_DN_SERIALS = 1665
    MSG_DN_MOD_PRES = 1666
    MSG_DN_STATO_LINEE = 1676
    MSG_DN_NOMI = 1677

    MSG_DN_TAGS = 1684
    MSG_DN_AREA = 1685
    MSG_DN_AREAS = 1919
    MSG_DN_PART = 1686
    MSG_DN_KEYB = 1687
    MSG_DN_MODIN = 1688
    MSG_DN_MODOUT = 1689
    MSG_DN_LINEA = 1690
    MSG_DN_USCITA = 1691
    MSG_DN_UTENTE = 1692
    MSG_DN_MASTER = 1942
    MSG_DN_AMMINISTRATORE = 1943
    MSG_DN_INSTALLATORE = 1944
    MSG_DN_PROG_OR = 1693
    MSG_DN_EN_ADMIN = 1765
    MSG_DN_FESTE = 1694
    MSG_DN_AZIONI_AREA = 1695
    MSG_DN_DIALLER = 1696

    MSG_DN_CANALE = 1697
    MSG_DN_CONN = 1698
    MSG_DN_EVENTI = 1699
    MSG_DN_EEPROM = 1903

    NESSUNA_STAMPA_SELEZIONATA = 1957
    IMPOSSIBILE_STAMPARE = 1958


    NESSUNA = 1444
    ''' <summary>
    ''' Not the same number as NESSUNA (1444); it shares 1249 with WL_NESSUNA.
    ''' </summary>
    NESSUNA_AZIONE = 1249
    NORMALMENTE_CHIUSO = 1131
    SINGOLO_BILANCIAMENTO = 1132
    DOPPIO_BILANCIAMENTO = 1133
    NORMALMENTE_APERTO = 1134
    WIRELESS = 1135
    IMPULSIVO = 1280
    STABILE = 1341
    INSTALLATORE = 1305
    AMINISTRATORE = 1306
    MASTER = 1307

    UTENTE_MODIFICABILE = 9176
    UTENTE_GENERICO = 9177

    MODULI_AUSILIARI = 1767
    VERSIONE_SW = 9118
    ESCLUSO = 9252
    SERIAL_NUMBER = 9253

    SUPERVISIONE = 5031

    N = 9254
    NOME = 1779
    HOUSE_ADDRESS = 9129
    LINEA_ASSOCIATA = 9132
    FILTRO = 9255
    CANALI_ATTIVANTI = 1389
    USCITA_UTENTE = 9257
    USCITA_ASSOCIATA = 9134
    CONFIGURAZIONE_TASTI = 9256
    SEGNALAZIONI = 9139
    PREPARAZIONE_REPORT = 9258
    AZIONI = 9259

    CODICE_ACCESSO = 5266
    SID_FALSO = 8117

    MOD_IN_DEFENDER = 8118
    MOD_OUT_DEFENDER = 8119

    AGGIORNAMENTO_SW = 8124
    AGGIORNAMENTO_SW_OK = 8125
    AGGIORNAMENTO_SW_FALLITO = 8126

End Enum

Public Enum Tipi_nomi
    Linee ' 0
    Uscite ' 1
    Partizioni ' 2
    Utenti_master_inst_amm ' 3
    Canali ' 4
    Connessioni ' 5
    Aree ' 6
    Tastiere ' 7
    Inseritori ' 8
    Mod_Ingresso ' 9
    Mod_Uscita ' 10
    Mod_Audio ' 11
    ''' <summary>
    ''' Utenti jumps to 16, leaving 12 to 15 unnamed; MPE, Azioni and MAX follow as 17, 18 and 19.
    ''' MAX is therefore 19, not the 15 kinds named, and an array sized by it also has slots for the
    ''' unnamed numbers.
    ''' </summary>
    Utenti = 16
    MPE
    Azioni
    MAX
End Enum

''' <summary>
''' Explicit values 0 to 3 keep stored channel types stable if members are reordered.
''' </summary>
Public Enum TipoCanaleEn
    Digitale = 0
    Vocale = 1
    SMS = 2
    Telecomando = 3
End Enum

''' <summary>
''' Time unit of an output's delay and duration: the index of cmbHms, whose items are "s", "m".
''' </summary>
Public Enum USCITA_UNITA_TEMPO
    SECONDI = 0
    MINUTI = 1
End Enum

''' <summary>
''' Page of frmDocument that RiempiCampi fills: EVENTI is the channel page (17), the page a
''' channel node ("N") opens in frmDocument.17, whose event tree frmDocument.16 refills.
''' </summary>
Public Enum FunzioneProgrammazione
    EVENTI = 17
End Enum

''' <summary>
''' The values 0, 1, 2 and 4 leave 3 unnamed; Memoria is a bit apart from 1 and 2, and Impulsiva is
''' 0, the default.
''' </summary>
Public Enum StatoUscita
    Impulsiva = 0
    Stabile = 1
    Elettroserratura = 2
    Memoria = 4
End Enum

''' <summary>
''' None is 0, so an unset ActionType means no action.
''' </summary>
Public Enum ActionType
    None 'Niente
    Arm  'Inserimento
    Unarm  'Disinserimento
    OutOn ' Attivazione uscita
    OutOff  'Disattivazione uscita
End Enum

''' <summary>
''' Explicit, uneven steps (0, 1000, 10000, 11000, 20000, 21000, 30000); these are not consecutive,
''' so walking the languages needs [Enum].GetValues rather than a counting loop.
''' </summary>
Public Enum Languages
    Italiano = 0
    Inglese = 1000
    Francese = 10000
    Tedesco = 11000
    Spagnolo = 20000
    Portoghese = 21000
    Greco = 30000
End Enum

''' <summary>
''' The sign sorts a phase into one of three ranges: negative for receive steps (-1 to -5 for the
''' first level, -6 to -15 for message fields, -16 to -19 for polling), 0 for waiting, positive for
''' session phases. No member has the value 9, between FASE_CONNECTION_FALLITA (8) and
''' FASE_DISCONNECTION (10).
''' </summary>
Public Enum Session
    ' Fasi della sessione

    ' Fase Sessione A ( ricezione al livello del driver ) -------------------
    FASE_A_TY_MESSAGE = -1
    FASE_A_LEN_CONN = -2
    FASE_A_LEN_POLL = -3
    FASE_A_LEN_RICH = -4
    FASE_ANALISI = -5

    ' Fase Sessione A ( Ricezione a cavallo tra livello mediano e profondo
    FASE_MSG_SYNC = -6
    ''' <summary>
    ''' Each message-field step is one below the previous, from FASE_MSG_SYNC = -6 down to
    ''' FASE_MESSAGGIO = -15.
    ''' </summary>
    FASE_MSG_SEQ = -7
    FASE_MSG_ADDR = -8
    FASE_MSG_TYPE = -9
    FASE_MSG_LEN_LO = -10
    FASE_MSG_LEN_HI = -11
    FASE_MSG_DATA = -12
    FASE_MSG_CRC_LOW = -13
    FASE_MSG_CRC_HIGH = -14
    FASE_MESSAGGIO = -15

    FASE_POLL_WRITE = -16
    FASE_POLL_WRITE_LEN = -17
    FASE_POLL_READ = -18


    FASE_POLLING = -19
    ' Fase Waiting
    FASE_WAITING = 0

    ' Fase di Risposta seconda del tempo di attesa della risposta.
    FASE_TIME_OUT = 1

    'Fasi dela sessione A; Autenticazione ( parte comune )
    FASE_AUTENTICAZIONE = 2

    'Fase di richiesta Serial solo in caso di connessione Diretta
    FASE_SERIAL = 3

    ' Autenticazione fallita( parte comune )
    FASE_AUTENTICAZIONE_FALLITA = 4

    'Fase sessione B; Connessione.
    ' Fase di connessione ( parte comune
    FASE_CONNECTION = 5

    ' Serial fallita
    FASE_SERIAL_FALLITA = 6

    'Fasi connessione uscente. ( parte comune )
    FASE_CONNECT = 7

    ' Fase di connessione Fallita ( parte comune )
    FASE_CONNECTION_FALLITA = 8

    'Fase connessione entrante : esitono due fasi separate . Una simultanea alla
    ' ricezione il cui codice è in comune con la connessione in uscita; un'altra
    'successiva in cui viene trasmesso il messaggio di "connessione accettata" .
    ' Non esistono fasi di connessione fallita in quanto in caso di fallimento di connessione entrante
    'non viene fatto nulla , compreso il pulisci del driver
    'Non si trasmette nessuna risposta e si lascia cadere la connessione .

    ' Disconnessione
    FASE_DISCONNECTION = 10

    ' Disconnessione fallita
    FASE_DISCONNECTION_FALLITA = 11

    ' Riconnessione
    FASE_RICONNECTION = 12

    ' Riconnessione fallita
    FASE_RICONNECTION_FALLITA = 13

    ' Fase Scarico dati dalla centrale (parte comune)
    FASE_SCARICO_DATI = 14  ' Richiesta dei dati alla centrale
    ''' <summary>
    ''' A request phase and its waiting phase are numbered as a pair, the waiting one a step higher:
    ''' 14/15 and 16/17 here, then 30/31, 32/33, 34/35, 36/37, 39/40, 41/42 and 43/44;
    ''' FASE_INIZIO_CLONE_KEYB (38) stands alone.
    ''' </summary>
    FASE_ATTESA_SCARICO_DATI = 15  ' Attesa risposta

    'Fase invio dati alla centrale ( parte comune )
    FASE_INVIO_DATI = 16 ' ;Trasmissione dei dati al master
    FASE_ATTESA_INVIO_DATI = 17   ' Attesa ricezione comando conclusione download

    'Fasi inizializzazione trasmissione con modem ( parte comune )
    FASE_MODEM_INIT_A = 18
    FASE_MODEM_INIT_B = 19
    FASE_MODEM_DIAL = 20

    'Fasi di inizializzazione modem fallita
    FASE_ERR_MODEM_CLRDTR = 21
    FASE_ERR_MODEM_CTSOFF = 22

    FASE_MODEM_HANG_UP = 23
    FASE_MODEM_WAIT_DIAL = 24
    FASE_ERR_MODEM_TIMEOUT = 25
    FASE_ERR_MODEM_DSROFF = 26
    FASE_ERR_MODEM_RLSDOFF = 27

    'fasi di callback
    FASE_MODEM_CALLBACK = 28
    FASE_MODEM_WAIT_CALLBACK = 29

    'Stato tastiere
    'Richiesta stato
    FASE_STATO_KEYB = 30
    'Attesa risposta
    FASE_ATTESA_STATO_KEYB = 31

    'Stato e tipo delle linee (porzione del file di download)
    FASE_STATO_LINEE = 32
    FASE_ATTESA_STATO_LINEE = 33
    
    'Stato della centrale
    FASE_STATO_CENTRALE = 34
    FASE_ATTESA_STATO_CENTRALE = 35

    'Installazione moduli di linee e uscite
    FASE_STATO_MODULI = 36
    FASE_ATTESA_STATO_MODULI = 37
    'Richiesta avvio clonazione impianto
    FASE_INIZIO_CLONE_KEYB = 38

    'Stato delle uscite
    FASE_STATO_USCITE = 39
    FASE_ATTESA_STATO_USCITE = 40

    'Secondo passo dello scarico dal modulo WL
    FASE_STATO_LINEE_B = 41
    FASE_ATTESA_STATO_LINEE_B = 42

    'Secondo passo per lo scarico dal modulo WL
    FASE_STATO_MODULI_B = 43
    FASE_ATTESA_STATO_MODULI_B = 44

    'Richiesta invio polling
    FASE_MANDA_POLLING = 45
End Enum

''' <summary>
''' Apart from ANSW_NOT_CONNECTED = 0, each value is a single bit (1, 2, 4, 8, 16, 32), so several
''' can be joined with Or without clashing, e.g. ANSW_WRONG_MODE Or ANSW_ARMED_SYSTEM = 20, and
''' picked apart with And. The enum has no Flags attribute, so ToString of a combination gives the
''' bare number.
''' </summary>
Public Enum ConnAnswE
    ANSW_NOT_CONNECTED = 0
    ANSW_OK = 1
    ANSW_WORNG_CODE = 2
    ANSW_WRONG_MODE = 4
    ANSW_USER_WORKING = 8
    ANSW_ARMED_SYSTEM = 16
    ANSW_CODE_NOT_ALLOWED = 32
End Enum

''' <summary>
''' Implicit values 0 to 7; RESULT_DATA_READY is 0, the default, so a variable never assigned reads
''' as ready.
''' </summary>
Public Enum StatoRichiestaE
    RESULT_DATA_READY
    RESULT_DATA_BUSY
    RESULT_DATA_NOWAIT
    RESULT_DATA_FAIL
    RESULT_DATA_FILERR
    RESULT_DATA_NOTRECEIVED
    RESULT_DATA_CONNECTION
    RESULT_DATA_ACK
End Enum
End Module
