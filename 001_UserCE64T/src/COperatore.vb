Imports Microsoft.VisualBasic.Compatibility
Imports Microsoft.VisualBasic.Compatibility.VB6

<System.Runtime.InteropServices.ProgId("COperatore_NET.COperatore")> Public Class COperatore
	'-------------------------------------------------------------------------------------------------
	' ATTENZIONE! ATTENZIONE! ATTENZIONE!
	' In caso di variazione dell'enumerato CE64TLivelli
	' verificare le modifiche sulla classe di gestione operatori cOperatori.cls
	' e tutte le variazioni sui VB_UserMemId delle proprietà
	' (funzionamento mediante VB_PredeclaredId = True perchè valore di default = CE64TNessuno)
	'
	' inoltre è assolutamente da verificare che tutte le combo in cui compare il livello operatore
	' contengano esattamente l'elenço dei valori dell'enumerato CE64TLivelli
	'-------------------------------------------------------------------------------------------------

	Private Structure rkOperatore

		Dim Nome As String
		Dim Livello As CE64TLivelli
		Dim Password As String
		Dim Opzioni As Byte

	End Structure

	Enum CE64TLivelli

		'-------------------------------------------------------------------------------------------------
		' ATTENZIONE! ATTENZIONE! ATTENZIONE a modificare valori e ordine di queste costanti!
		' dipendono dal dato presente in setings.ini e dal funzionamento dei controlli
		' quali controlla attivazione menu o blocca tasti e combo quando accessibili
		'-------------------------------------------------------------------------------------------------
		CE64TInstallatore = 0
		CE64TAmministratore = 1
		CE64TMaster = 2
		CE64TModificabile = 3
		CE64TGenerico = 4
		CE64TNessuno = 5
		' Levels the program (003, frmMain's menus) names that have no counterpart above: appended,
		' so no value above moves. No combo or setting holds them; nothing else fixes their values.
		CE64TLivelloTecnico = 6
		CE64TLivelloImpiantista = 7
		CE64TLivelloManutentore = 8
		CE64TLivelloCasaCostruttrice = 9
		CE64TLivelloProduzione = 10
		CE64TLivelloAssistenza = 11
		CE64TLivelloSupervisor = 12
		CE64TLivelloDG = 13
	End Enum

	Public NomeApp As String

	Dim mOperatore As rkOperatore
	'-------------------------------------------------------------------------------------------------
	' In Windws tutti i dati di sistema sono registrati nel database di sistema: la Registry.
	' Programmaticamente è possibile operare applicando funzioni e meotod:
	' con classe RegistryKey (di namespace Microsoft.win32 .Net)
	'
	' comunque in linea di massima in VB "standard" è possibile ottenere tutte le funzionalità di registro
	' senza l'applcazione di funzioni API mediante l'utilizzo delle funzioni VB:
	'
	' GetSetting
	' GetAllSettings
	' SaveSetting
	' DeleteSetting
	'
	' che operano sul ramo del registro:
	' HKCU\SOFTWARE\VB and VBA Program Settings\Nome_Applicazione\Section
	'-------------------------------------------------------------------------------------------------
	Dim LclSettings(,) As String

	' numero massimo di operatori
	Const NMAX_USERS As Short = 20S

	Private Sub Class_Initialize_Renamed()
		NomeApp = My.Application.Info.Title
		If String.IsNullOrEmpty(NomeApp) Then
			NomeApp = Me.GetType().FullName
		End If
	End Sub

	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub

	Public Property Password() As String
		Get
			Password = Trim(mOperatore.Password)
		End Get
		Set(ByVal Value As String)
			mOperatore.Password = Value
		End Set
	End Property

	Public Property Livello() As CE64TLivelli
		Get
			Livello = mOperatore.Livello
		End Get
		Set(ByVal Value As CE64TLivelli)
			mOperatore.Livello = Value
		End Set
	End Property

	Public Property Nome() As String
		Get
			Nome = Trim(mOperatore.Nome)
		End Get
		Set(ByVal Value As String)
			mOperatore.Nome = Value
		End Set
	End Property

	Public Property Opzioni() As Byte
		Get
			Opzioni = mOperatore.Opzioni
		End Get
		Set(ByVal Value As Byte)
			mOperatore.Opzioni = Value
		End Set
	End Property

	Sub Salva()
		'------------------------------------------------------------------------------
		' SALVA I DATI DELL'OPERATORE
		' NomeApp è l'identificativo come applcazione in registro:
		' corrispondenza in regedit HKCU\SOFTWARE\VB and VBA Program Settings\NomeApp
		' I dati salvati sono sempre tre e per ciascuna linea del registro sono

		'	operatore.Nome, "Livello", operatore.Livello
		'	operatore.Nome, "Password", operatore.Password
		'	operatore.Nome, "Opzioni", operatore.Opzioni
		'------------------------------------------------------------------------------

		SaveSetting(NomeApp, mOperatore.Nome,		   "Livello", mOperatore.Livello)
		SaveSetting(NomeApp, mOperatore.Nome,		  "Password", Trim(mOperatore.Password))
		SaveSetting(NomeApp, mOperatore.Nome,			 "Opzioni", mOperatore.Opzioni)

		' Ora procedura per creare l'elenco operatori anch'esso organizzato in REGISTRY del S.O
		LclSettings = GetAllSettings(NomeApp, "Elenco")

		Dim mUser As Short ' progressivo utenti presenti nell'elenco

		If Not IsNothing(LclSettings) Then
			For i As Short = LBound(LclSettings) To UBound(LclSettings)

				If mOperatore.Nome = LclSettings(i, 1) Then Exit Sub ' utente già registrato
				' the list may come back in any order (Mono's registry): the next number follows the highest
				mUser = Math.Max(mUser, CType(Microsoft.VisualBasic.Right(LclSettings(i, 0), 2), Short))
			Next
			mUser = mUser + 1
		Else ' nessun utente in elenco
			mUser = 1
		End If
		' uno o più utenti sono attualmente in elenco, mUser tiene conto del progressivo.
		SaveSetting(NomeApp, "Elenco", "OP" & Format(mUser, "00"), mOperatore.Nome)

	End Sub

	Sub Elimina()
		' cancello completamente dal registro secondo parametro obbligatorio della funzione SaveSetting
		' OP01 ... OPnn dati distinti dall'altra sezione creata per ciascun utente e contenente
		' relativamente...... i dati impostati dall'utente
		'	operatore.Nome,"Livello",operatore.Livello
		'	operatore.Nome,"Password",operatore.Password
		'	operatore.Nome,"Opzioni",operatore.Opzioni

		LclSettings = GetAllSettings(NomeApp, "Elenco")

		If Not IsNothing(LclSettings) Then
			For i As Short = LBound(LclSettings) To UBound(LclSettings)
				If mOperatore.Nome = LclSettings(i, 1) Then
					DeleteSetting(NomeApp, "Elenco", LclSettings(i, 0))
					DeleteSetting(NomeApp, mOperatore.Nome) ' elimina anche i dati dell'operatore nella sua sezione Section
				End If
			Next
		End If
	End Sub

	Function Verifica(ByRef CNome As String, ByRef Pwd As String, ByRef Res As Byte) As Boolean
		' Res=0 --> Utente esistente.
		' Res=1 --> Utente non esistente.
		mOperatore.Nome = CNome

		If Esiste() Then
			Res = 0
			Verifica = True
		Else
			Res = 1
			Verifica = False ' utente non esistente
		End If

	End Function

	Function Esiste() As Boolean
		' il prefisso per ciscun campo non è indispensabile, il vetttore viene solo ordinato dai dati immessi
		' OP01 ... OPnn
		' se non esiste il ramo GetAllSettings restituisce Nothing e il FOR non si attiva

		' Restituisce True se l'utente esiste False in caso contrario
		Esiste = False

		LclSettings = GetAllSettings(NomeApp, "Elenco")

		If Not IsNothing(LclSettings) Then
			For i As Short = LBound(LclSettings) To UBound(LclSettings)
				If mOperatore.Nome = LclSettings(i, 1) Then
					mOperatore.Livello = CShort(GetSetting(NomeApp, LclSettings(i, 1), "Livello", 5))
					mOperatore.Password = GetSetting(NomeApp, LclSettings(i, 1), "Password")
					mOperatore.Opzioni = GetSetting(NomeApp, LclSettings(i, 1), "Opzioni", 0)
					Esiste = True
					Exit For
				End If
			Next i
		End If
	End Function

	End Class
