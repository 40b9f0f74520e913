''' <summary>
''' Dient der Aufnahme und Veraltung der Einstellung
''' </summary>
Public Class Cls_settings
	'Allgemein
		Private _dateiformat As String = ""
		''' <summary>
		''' Fixed at 10 and only ever read as a field here. The UndoAnzahl property uses _UndoAnzahl
		''' instead, which stays 0 until UndoAnzahl is assigned (DefaultSettings_setzen(0) assigns
		''' 10).
		''' </summary>
		Private ReadOnly _undoAnz As Integer = 10 '(10 als Konstante, nicht veränderbar)
		Private _FKFarbe As Color = Color.Red
		Private _RahmenFarbe As Color = Color.Red
		''' <summary>
		''' This starts at the same floor the GitterProzent setter enforces, so no stored value is
		''' ever below 200.
		''' </summary>
		Private _gitterProz As Integer = 200
		Private _gitterFarbe As Color = Color.Gray
		''' <summary>
		''' The Magnetbereich setter keeps this between 1 and 50. The initial 10 is also what the
		''' setter uses when it receives 0.
		''' </summary>
		Private _magnBereich As Integer = 10
		'Allgemein-Programmdialog
		Private ReadOnly _extProg(2, 2) As String			'1.Zeile:Programme; 2.Zeile:Bezeichnung; 3.Zeile:Parameter
		'Allgemein-Symbolleiste
		Private ReadOnly _symbPos(4, 2) As Integer		'1.Zeile:Standard,Ansicht,Grafik,Rahmen; 2.Zeile:Psoition x,y (Absolut); 3.Zeile: untenbreit (Oben, Unten, Links, Rechts)
		'Allgemein-Hotkeys
		Private _aktualisierungsRate As Integer = 50
		''' <summary>
		''' There is no initializer, so this is 0 until CountDownZeit is set.
		''' DefaultSettings_setzen(99) sets it to 5.
		''' </summary>
		Private _EinstCountDownZeit As Integer
		''' <summary>
		''' This starts at 0, a value the CountDownAbblendzeit setter itself would never store,
		''' because it turns 0 into 0.5. DefaultSettings_setzen(99) sets it to 0.1.
		''' </summary>
		Private _EinstCountDownAbblendZeit As Single
		''' <summary>
		''' VB array bounds are upper indices, so this is 4 rows (0..3) by 5 columns (0..4). Each
		''' row holds one capture kind. Column 0 is the text "True" or "False" for active, columns
		''' 1-3 are the Alt/Strg/Umsch flags as text, and column 4 is a key label from HotKeyListe.
		''' </summary>
		Private ReadOnly _hotKey(3, 4) As String
		''' <summary>
		''' This is empty until HotKeyListe_initialisieren fills it. Its keys are the same display
		''' labels, such as "24 - A", that end up in column 4 of _hotKey.
		''' </summary>
		Public HotKeyListe As New Hashtable
		'Allgemein-Druck
		Private _drRandRechts As Integer = 15			'1/100 Zoll
		''' <summary>
		''' These initial margins differ from both the setter fallbacks and the reset values. The
		''' setters turn 0 into 150 (right, top) or 100 (left, bottom), and
		''' DefaultSettings_setzen(0) writes left 150, right 100, top 150, bottom 100.
		''' </summary>
		Private _drRandLinks As Integer = 10			'1/100 Zoll
		Private _drRandOben As Integer = 15			'1/100 Zoll
		Private _drRandUnten As Integer = 10			'1/100 Zoll
		''' <summary>
		''' The DruckAusrichtung setters compare against these exact spellings and map anything else
		''' to "Zentriert".
		''' </summary>
		Private _drAusrHori As String = "Zentriert"		'Optionen: Linksbündig, Zentriert, Rechtsbündig
		Private _drAusrVert As String = "Zentriert"		'Optionen: Oben, Zentriert, Unten
		'Speichern
		Private ReadOnly _saveVerz(4) As String
		''' <summary>
		''' The Speichern_JPG_Qualitaet setter keeps this within 0..100.
		''' </summary>
		Private _saveJPGQual As Integer = 75
		''' <summary>
		''' Both splitter setters raise values below 10 to 10. DefaultSettings_setzen(4) writes
		''' these same 240 and 425.
		''' </summary>
		Private _saveSplGrdDat As Single = 240				'Abstand des Listview vom linken Fensterrand
		Private _saveSplGrdVor As Single = 425				'Abstand des Pfadtextboxen vom linken Fensterrand
		'Standardfenster
		Private _fensterProgArt As String = "Standard" 		'1=Standard; 1=Maximiert, 2=zuletzt gespeicherte Größe und Position
		Private _fensterProgPosOben As Integer = 50
		Private _fensterProgPosLinks As Integer = 50
		Private _fensterProgBreite As Integer = 650
		Private _fensterProgHoehe As Integer = 540
		Private _fensterSavePosOben As Integer = 50
		Private _fensterSavePosLinks As Integer = 50
		Private _fensterSaveBreite As Integer = 750
		Private _fensterSaveHoehe As Integer = 600
		'Registervorschau
		Private _regVorschHoehe As Integer = 75
		Private _regVorschBreit As Integer = 75
		Private _regVorschFarbe As Color = Color.White
		'Riss
		Private ReadOnly _rissSpeichern As Boolean = False		'Einstellungen zum Riss speichern als schreibgeschütztes Feld, da nur im Riss-Speicherdialog zu verändern 
		Private ReadOnly _rissAuswahl As String = "Ohne Bereich"		'schwarz oder weiß ausfüllen, egal welche Farbe später eingestellt wird.
		Private _rissLinieDicke As Integer = 1			'Multiplikator
		Private _rissBereichGroesse As Integer = 10		'in Prozent der Strichbreite bezogen auf die Form
		Private _rissLinieFarbe As Color = Color.Black
		Private _rissLinieFuell As Color = Color.White
		'Final für Einstellungen Datei
		Private _StandardVerzeichnis As String = ""
		Private _StandardVerzeichnisSpeichern As Boolean = False
		Private _DateiformatSpeichern As Boolean = False
		Private _SettingsPfad As String = ""
		Private _SettingsPfad_Standard As Boolean = True
		Private _EinstellungenAutoSpeichern As Boolean = True
		Private _Abfrage_ungespeicherteGrafiken As Boolean = True
		Private _SpeicherOptionenAnzeigen As Boolean = False
		Private _SymbolleisteStandard As Boolean = True
		Private _SymbolleisteAnsicht As Boolean = True
		Private _SymbolleisteGrafik As Boolean = True
		Private _SymbolleisteRahmen As Boolean = True
		Private _ZoomOptimal As Boolean = True
		Private _ZoomOptimal_bis100 As Boolean = False
		Private _ZoomFensterVariabel As Boolean = False
		Private _Lupe As Boolean = False
		Private _CursorAnzeige As Boolean = False
		Private _RahmenTransparent As Boolean = True
		Private _RahmenAusschnittOhneLinien As Boolean = True
		Private _GitterAuto As Boolean = True
		Private _MagnetMax_2terPunkt As Boolean = True
		Private _RegVorschau As Boolean = False
		Private _RegVorschUnten As Boolean = False
		Private _RissEinstSpeichern As Boolean = False
		Private _RissLinieAuswahl As String = "Ohne Bereich)"
		Private _NurPrimaer As Boolean = False
		Private _ScreenshotArt As String = "Screen"
		Private _Anzeige_ElementScreenshot As Boolean = False
		Private _Anzeige_Minimieren As Boolean = False
		Private _CursorJaNein As Boolean = False
		Private _CountDownJaNein As Boolean = True
		Private _CountDownAnzeige As Boolean = True
		Private _Speichern_Ansicht_Filter As Boolean = True
		Private _Speichern_Ansicht_Details As Boolean = True
		Private _Speichern_Ansicht_AutoZoom As Boolean = True
		Private _Speichern_TIF_Komprimierung As Boolean = False
		Private _Speichern_IconAnzeige As Boolean = False
		Private _Speichern_MultiVorlage As String = ""
		Private _Speichern_Explorer_AutoOeffnen As Boolean = False
		Private _Speichern_Msg_AutoAnzeige As Boolean = False
		'Undo
		Private _UndoAnzahl As Integer
		'Screenshotoptionen
		Private _AutoKopie As Boolean = False
		Private _AutoRegister As Boolean = False
		Private _AutoSpeichernDialog As Boolean = False
		Private _AutoMinimierung As Boolean = False

		'#########################################################################################################################################################################
		'Property-Prozeduren###################################################################################################################################################################################
		'#########################################################################################################################################################################

		'Allgemein-Allgemein-------------------------------------------------------------------------
		Public Property StandardVerzeichnis() As String
			Get
				Return _StandardVerzeichnis
			End Get
			Set(ByVal Value As String)
				_StandardVerzeichnis = Value
			End Set
		End Property

		Public Property StandardVerzeichnisSpeichern() As Boolean
			Get
				Return _StandardVerzeichnisSpeichern
			End Get
			Set(ByVal Value As Boolean)
				_StandardVerzeichnisSpeichern = Value
			End Set
		End Property

		Public Property Dateiformat() As String
			Get
				Return _dateiformat
			End Get
			Set(ByVal Value As String)
				' In VB, comparing a string with Nothing is also true for an empty string, so both
				' Nothing and "" fall back to ".bmp".
				If Value = Nothing Then Value = ".bmp"

				' ArrayList.Contains uses Equals, which is an exact, case-sensitive match. For
				' example, ".PNG" or "png" is rejected. A rejected value throws before assignment,
				' so _dateiformat keeps its previous format.
				Dim tauglichesFormat As New ArrayList(New String() {".bmp", ".png", ".gif", ".jpg", ".tif", ".jpeg", ".tiff"})
				If tauglichesFormat.Contains(Value) Then
					_dateiformat = Value
				Else
					Throw New ArgumentException("Das angegebene Dateiformat '" & Value & "' ist nicht zulässig. Mögliche Dateiformate: '.bmp', '.png', ''.gif, '.jpg', '.jpeg', '.tif' und '.tiff'.", "Dateiformat")
				End If
			End Set
		End Property

		Public Property DateiformatSpeichern() As Boolean
			Get
				Return _DateiformatSpeichern
			End Get
			Set(ByVal Value As Boolean)
				_DateiformatSpeichern = Value
			End Set
		End Property

		Public Property SettingsPfad() As String
			Get
				Return _SettingsPfad
			End Get
			Set(ByVal Value As String)
				_SettingsPfad = Value
			End Set
		End Property

		Public Property SettingsPfad_Standard() As Boolean
			Get
				Return _SettingsPfad_Standard
			End Get
			Set(ByVal Value As Boolean)
				_SettingsPfad_Standard = Value
			End Set
		End Property

		Public Property EinstellungenAutoSpeichern() As Boolean
			Get
				Return _EinstellungenAutoSpeichern
			End Get
			Set(ByVal Value As Boolean)
				_EinstellungenAutoSpeichern = Value
			End Set
		End Property

		Public Property Abfrage_ungespeicherteGrafiken() As Boolean
			Get
				Return _Abfrage_ungespeicherteGrafiken
			End Get
			Set(ByVal Value As Boolean)
				_Abfrage_ungespeicherteGrafiken = Value
			End Set
		End Property

		Public Property SpeicherOptionenAnzeigen() As Boolean
			Get
				Return _SpeicherOptionenAnzeigen
			End Get
			Set(ByVal Value As Boolean)
				_SpeicherOptionenAnzeigen = Value
			End Set
		End Property

		''' <summary>
		''' Because this is the Default property, an instance can be indexed directly as
		''' settings(progNr, ind). The getter does no checks of its own, so indices outside 0..2
		''' surface as IndexOutOfRangeException from the array. The setter throws ArgumentException
		''' first instead.
		''' </summary>
		Default Public Property ExtProg(ByVal progNr As Integer, ByVal ind As Integer) As String
			Get
				Return _extProg(progNr, ind)
			End Get
			Set(ByVal Value As String)
				If progNr < 0 Or progNr > 2 Then Throw New ArgumentException("Die angegebene Zahl '" & progNr.ToString & "' ist als Index  fuer 'progNr' nicht zulässig. Mögliche Angaben: 0='Programm1', 1='Programm2', 2='Programm3'")
				If ind < 0 Or ind > 2 Then Throw New ArgumentException("Die angegebene Zahl '" & ind.ToString & "' ist als Index  fuer 'ind' nicht zulässig. Mögliche Angaben: 0='Programmpfad', 1='Bezeichnung', 2='Parameter'")
				' Nothing and "" are both stored as "", so the array never holds Nothing once a
				' slot has been written through this setter.
				If Value = Nothing Then Value = ""

				'Zeile
				'1.Zeile:Programme; 2.Zeile:Bezeichnung; 3.Zeile:Parameter
				_extProg(progNr, ind) = Value
			End Set
		End Property

		Public Property SymbolleisteStandard() As Boolean
			Get
				Return _SymbolleisteStandard
			End Get
			Set(ByVal Value As Boolean)
				_SymbolleisteStandard = Value
			End Set
		End Property

		Public Property SymbolleisteAnsicht() As Boolean
			Get
				Return _SymbolleisteAnsicht
			End Get
			Set(ByVal Value As Boolean)
				_SymbolleisteAnsicht = Value
			End Set
		End Property

		Public Property SymbolleisteGrafik() As Boolean
			Get
				Return _SymbolleisteGrafik
			End Get
			Set(ByVal Value As Boolean)
				_SymbolleisteGrafik = Value
			End Set
		End Property

		Public Property SymbolleisteRahmen() As Boolean
			Get
				Return _SymbolleisteRahmen
			End Get
			Set(ByVal Value As Boolean)
				_SymbolleisteRahmen = Value
			End Set
		End Property

		''' <summary>
		''' This reads and writes a 5 x 3 grid. Row akt 0..4 selects a toolbar (Standard, Ansicht,
		''' Grafik, Rahmen, Mini per the setter message). Column 0 is x, column 1 is y, and column 2
		''' is the docking area code.
		''' </summary>
		Public Property Symbolleiste_Position(ByVal akt As Integer, ByVal ind As Integer) As Integer
			Get
				' Assigning to the property name is how this getter returns its value. There is no
				' index check here, so bad indices raise IndexOutOfRangeException.
				Symbolleiste_Position = _symbPos(akt, ind)
			End Get
			Set(ByVal Value As Integer)
				' Both indices are validated before any write, so a failing call leaves _symbPos
				' untouched.
				If akt < 0 Or akt > 4 Then Throw New ArgumentException("Die angegebene Zahl '" & akt.ToString & "' ist als Index  fuer 'akt' nicht zulässig. Mögliche Angaben: 0='Standard', 1='Ansicht', 2='Grafik',3='Rahmen', 4='Mini'")
				If ind < 0 Or ind > 2 Then Throw New ArgumentException("Die angegebene Zahl '" & ind.ToString & "' ist als Index  fuer 'ind' nicht zulässig. Mögliche Angaben: 0='x-Koord.', 1='y-Koord.', 2=Bereich: 0=oben, 1=unten, 2=li, 3=re")
				If Value = Nothing Then Value = 0

				_symbPos(akt, ind) = Value
			End Set
		End Property

		Public Property ZoomOptimal() As Boolean
			Get
				Return _ZoomOptimal
			End Get
			Set(ByVal Value As Boolean)
				_ZoomOptimal = Value
			End Set
		End Property

		Public Property ZoomOptimal_bis100() As Boolean
			Get
				Return _ZoomOptimal_bis100
			End Get
			Set(ByVal Value As Boolean)
				_ZoomOptimal_bis100 = Value
			End Set
		End Property

		Public Property ZoomFensterVariabel() As Boolean
			Get
				Return _ZoomFensterVariabel
			End Get
			Set(ByVal Value As Boolean)
				_ZoomFensterVariabel = Value
			End Set
		End Property

		Public Property Lupe() As Boolean
			Get
				Return _Lupe
			End Get
			Set(ByVal Value As Boolean)
				_Lupe = Value
			End Set
		End Property

		Public Property CursorAnzeige() As Boolean
			Get
				Return _CursorAnzeige
			End Get
			Set(ByVal Value As Boolean)
				_CursorAnzeige = Value
			End Set
		End Property

		Public Property FadenkreuzFarbe() As Color
			Get
				Return _FKFarbe
			End Get
			Set(ByVal Value As Color)
				' Color is a structure, so comparing it with Nothing tests for the default, empty
				' Color. An unset colour therefore becomes Red instead of being stored as empty.
				If Value = Nothing Then Value = Color.Red

				_FKFarbe = Value
			End Set
		End Property
		Public Property RahmenFarbe() As Color 	'Fadenkreuz - Rahmenfarbe der Linien des Fadenkreuzes
			Get
				Return _RahmenFarbe
			End Get
			Set(ByVal Value As Color)
				If Value = Nothing Then Value = Color.Red

				_RahmenFarbe = Value 		'Einstellung im Dialog aus der Allgemeinen Sektion
			End Set
		End Property

		Public Property RahmenTransparent() As Boolean
			Get
				Return _RahmenTransparent
			End Get
			Set(ByVal Value As Boolean)
				_RahmenTransparent = Value
			End Set
		End Property

		Public Property RahmenAusschnittOhneLinien() As Boolean
			Get
				Return _RahmenAusschnittOhneLinien
			End Get
			Set(ByVal Value As Boolean)
				_RahmenAusschnittOhneLinien = Value
			End Set
		End Property

		Public Property GitterAuto() As Boolean
			Get
				Return _GitterAuto
			End Get
			Set(ByVal Value As Boolean)
				_GitterAuto = Value
			End Set

		End Property
		Public Property GitterProzent() As Integer
			Get
				Return _gitterProz
			End Get
			Set(ByVal Value As Integer)
				' An Integer compared with Nothing tests for 0, so 0 becomes 200. The check below
				' then lifts every smaller value: 150 becomes 200, while 500 (the value
				' DefaultSettings_setzen(3) uses) is kept.
				If Value = Nothing Then Value = 200

				If Value < 200 Then
					Value = 200
				End If

				_gitterProz = Value
			End Set
		End Property

		Public Property GitterFarbe() As Color
			Get
				Return _gitterFarbe
			End Get
			Set(ByVal Value As Color)
				If Value = Nothing Then Value = Color.Gray

				_gitterFarbe = Value 		'Einstellung im Dialog aus der Allgemeinen Sektion
			End Set

		End Property
		Public Property Magnetbereich() As Integer	' Fadenkreuz - Fang des Magnetbereichs
			Get
				Return _magnBereich
			End Get
			Set(ByVal Value As Integer)
				' A value of 0 first becomes 10; afterwards the range is 1..50. For example, -3
				' gives 1 and 80 gives 50. The default of 20 written in DefaultSettings_setzen(3)
				' is kept unchanged.
				If Value = Nothing Then Value = 10

				If Value < 1 Then Value = 1
				If Value > 50 Then Value = 50

				_magnBereich = Value
			End Set
		End Property

		Public Property MagnetMax_2terPunkt() As Boolean
			Get
				Return _MagnetMax_2terPunkt
			End Get
			Set(ByVal Value As Boolean)
				_MagnetMax_2terPunkt = Value
			End Set
		End Property

		Public Property RegVorschau() As Boolean	'Registervorschaue wird beim Form_Load auf der Registervorschau.vb gezeichnet.
			Get
				Return _RegVorschau
			End Get
			Set(ByVal Value As Boolean)
				_RegVorschau = Value
			End Set
		End Property
		Public Property RegVorschHoehe() As Integer
			Get
				Return _regVorschHoehe
			End Get
			Set(ByVal Value As Integer)
				' There is no Nothing check here, so 0 is simply raised to the floor of 50. A
				' request of 200 is stored as 150.
				If Value < 50 Then Value = 50
				If Value > 150 Then Value = 150
				_regVorschHoehe = Value
			End Set
		End Property
		Public Property RegVorschBreite() As Integer
			Get
				Return _regVorschBreit
			End Get
			Set(ByVal Value As Integer)
				If Value < 50 Then Value = 50
				If Value > 150 Then Value = 150
				_regVorschBreit = Value
			End Set
		End Property

		Public Property RegVorschFarbe() As Color
			Get
				Return _regVorschFarbe
			End Get
			Set(ByVal Value As Color)
				If Value = Nothing Then Value = Color.White
				_regVorschFarbe = Value 'Farbe im Dialog aus den Breich Allgemein wird beim Speichern übertragen.
			End Set
		End Property

		Public Property RegVorschUnten() As Boolean	
			Get
				Return _RegVorschUnten
			End Get
			Set(ByVal Value As Boolean)
				_RegVorschUnten = Value
			End Set
		End Property

		'Allgemein-Riss-------------------------------------------------------------------------------
		Public Property RissEinstSpeichern() As Boolean
			Get
				Return _RissEinstSpeichern
			End Get
			Set(ByVal Value As Boolean)
				_RissEinstSpeichern = Value
			End Set
		End Property

		Public Property RissLinieAuswahl() As String
			Get
				Return _RissLinieAuswahl
			End Get
			Set(ByVal Value As String)
				_RissLinieAuswahl = Value
			End Set
		End Property
		Public Property RissLinieDicke() As Integer
			Get
				Return _rissLinieDicke
			End Get
			Set(ByVal Value As Integer)
				' The thickness is a multiplier kept within 1..5. For example, 0 becomes 1 and 9
				' becomes 5.
				If Value < 1 Then Value = 1
				If Value > 5 Then Value = 5

				_rissLinieDicke = Value
			End Set
		End Property

		Public Property RissBereichGroesse() As Integer
			Get
				Return _rissBereichGroesse
			End Get
			Set(ByVal Value As Integer)

				' The fill area is kept within 5..50, so 3 becomes 5 and 60 becomes 50.
				If Value < 5 Then Value = 5
				If Value > 50 Then Value = 50

				_rissBereichGroesse = Value
			End Set
		End Property

		Public Property RissLinieFarbe() As Color
			Get
				Return _rissLinieFarbe
			End Get
			Set(ByVal Value As Color)
				If Value = Nothing Then Value = Color.Black
				_rissLinieFarbe = Value 		'Einstellung übertragen aus dem Speicherdialog
			End Set

		End Property
		Public Property RissLinieFuell() As Color
			Get
				Return _rissLinieFuell
			End Get
			Set(ByVal Value As Color)
				If Value = Nothing Then Value = Color.White
				_rissLinieFuell = Value
			End Set

		End Property
		'Allgemeine Einstellungen-Alle------------------------------------------------------------------------------
		Public Property NurPrimaer() As Boolean
			Get
				Return _NurPrimaer
			End Get
			Set(ByVal Value As Boolean)
				_NurPrimaer = Value
			End Set
		End Property

		Public Property ScreenshotArt() As String
			Get
				Return _ScreenshotArt
			End Get
			Set(ByVal Value As String)
				_ScreenshotArt = Value
			End Set
		End Property

		Public Property Anzeige_ElementScreenshot() As Boolean
			Get
				Return _Anzeige_ElementScreenshot
			End Get
			Set(ByVal Value As Boolean)
				_Anzeige_ElementScreenshot = Value
			End Set
		End Property

		Public Property Aktualisierungsrate() As Integer
			Get
				Return _aktualisierungsRate
			End Get
			Set(ByVal Value As Integer)
				' A value of 0 maps to 50. The range check afterwards does not clamp but resets:
				' -1 becomes 50 and 6000 becomes 50 (not 5000), while 5000 itself is kept. The 100
				' written by DefaultSettings_setzen(1) passes.
				If Value = Nothing Then Value = 50

				If Value < 0 Then
					Value = 50
				ElseIf Value > 5000 Then
					Value = 50
				End If

				_aktualisierungsRate = Value
			End Set
		End Property

		Public Property Anzeige_Minimieren() As Boolean
			Get
				Return _Anzeige_Minimieren
			End Get
			Set(ByVal Value As Boolean)
				_Anzeige_Minimieren = Value
			End Set
		End Property

		Public Property CursorJaNein() As Boolean
			Get
				Return _CursorJaNein
			End Get
			Set(ByVal Value As Boolean)
				_CursorJaNein = Value
			End Set
		End Property

		Public Property CountDownJaNein() As Boolean
			Get
				Return _CountDownJaNein
			End Get
			Set(ByVal Value As Boolean)
				_CountDownJaNein = Value
			End Set
		End Property

		Public Property CountDownZeit() As Integer
			Get
				Return _EinstCountDownZeit
			End Get
			Set(ByVal Value As Integer)
				' A value of 0 stays 0. Anything outside 0..100 is also reset to 0, so 150 becomes
				' 0 rather than 100.
				If Value = Nothing Then Value = 0

				If Value < 0 Or Value > 100 Then
					Value = 0
				End If

				_EinstCountDownZeit = Value
			End Set
		End Property

		Public Property CountDownAnzeige() As Boolean
			Get
				Return _CountDownAnzeige
			End Get
			Set(ByVal Value As Boolean)
				_CountDownAnzeige = Value
			End Set
		End Property

		Public Property CountDownAbblendzeit() As Single
			Get
				Return _EinstCountDownAbblendZeit
			End Get
			Set(ByVal Value As Single)
				' For a Single, the Nothing test matches 0, so 0 can never be stored and becomes
				' 0.5. Negative values or values above 100 also become 0.5. The 0.1 from
				' DefaultSettings_setzen(99) is kept.
				If Value = Nothing Then Value = 0.5

				If Value < 0 Or Value > 100 Then
					Value = 0.5
				End If

				_EinstCountDownAbblendZeit = Value
			End Set
		End Property

		Public Property HotKey(ByVal indArt As Integer, ByVal indHotKeyTeil As Integer) As String
			Get
				' The getter performs no index check; the setter checks both indices but stores
				' Value as given, including Nothing.
				Return _hotKey(indArt, indHotKeyTeil)
			End Get
			Set(ByVal Value As String)
				If indArt < 0 Or indArt > 3 Then Throw New ArgumentException("Die angegebene Zahl '" & indArt.ToString & "' ist als Index  fuer 'indArt' nicht zulässig. Mögliche Angaben: 0 fuer 'Screen', 1 fuer 'Window', 2 fuer 'Element' und 3 fuer 'Area'")
				' Column 0 is the active flag, columns 1-3 are the Alt, Strg and Umsch flags, and
				' column 4 holds the key label. HotKeysValidieren relies on this same layout.
				If indHotKeyTeil < 0 Or indHotKeyTeil > 4 Then Throw New ArgumentException("Die angegebene Zahl '" & indHotKeyTeil.ToString & "' ist als Index fuer 'indHotKeyTeil' nicht zulässig. Mögliche Angaben: 0 fuer Aktiv, 1 fuer 'Alt', 2 fuer 'Strg', 3 fuer 'Umsch' und 4 fuer 'HotKey'-Nr")

				_hotKey(indArt, indHotKeyTeil) = Value
			End Set
		End Property

		''' <summary>
		''' Checks a 4 x 5 grid laid out like _hotKey without reading or changing the stored hot
		''' keys. It returns True when the grid is usable. Otherwise it returns False and puts a
		''' German user message into mldg. On success mldg is left as the caller passed it.
		''' </summary>
		Public Function HotKeysValidieren(ByVal HKs(,) As String, ByRef mldg As String) As Boolean 'False = Fehler in den HotKeys
			Dim rc As Boolean = True

			'WENN ZeileCheck
			'1.Zeile=Screen; 2.ZeileWindow; 3.ZeileElement; 4.Zeile: Area
			'1.Spalte:"True"=Aktiv oder "False"=Nicht Aktiv; 2.Spalte:True=Alt; 3.Spalte:True=STRG; 4.Spalte:True=UMSCH; 5.Spalte: Hot Key
			Dim i As Integer			'Für Zeilen- Prüfung
			Dim j As Integer			'Für Spalten- Prüfung
			Dim strHotKey As String = ""	'Arbeitsstring, zum Erstellen der Overlapping der aktiven Zeilen
			Dim akt As Integer = 0		'Für die Anzahl der aktiven Zeilen

			'Schritt 1 Anzahl der aktiven Zeilen ermitteln
			For i = 0 To 3
				' Only the exact text "True" counts as active. Any other content, including
				' "False", empty text or Nothing, makes the row inactive and excludes it from
				' every later step.
				If HKs(i, 0) = "True" Then akt = akt + 1
			Next i

			' If no row is active, all checks are skipped and True is returned. The all-inactive
			' rows written by DefaultSettings_setzen(7) therefore always pass.
			If akt <> 0 Then 'Wenn keiner der 4 HotKeys aktiv ist, kann auch nichts falsch aktiv sein.

				'Schritt 2 Keine aktive Zeile() mit "00-KEINE" als HotKey
				For i = 0 To 3
					If HKs(i, 0) = "True" Then 'Inaktive Zeilen würde nicht aufgenommen und somit auch nicht überprüft
						' The first two characters of the label are its number prefix, and "00" is
						' the "00 - KEINE" entry of HotKeyListe. Substring(0, 2) needs at least
						' two characters, so an active row with a shorter or Nothing key raises an
						' exception instead of returning False.
						If HKs(i, 4).Substring(0, 2) = "00" Then
							mldg = "In jeder der aktiven Tastenkombinationen muss eine Taste definiert sein." & ChrW(13) & ChrW(10) & "Der Eintrag '00 - KEINE' ist für aktive Tastenkombinationen nicht zulässig." & ChrW(13) & ChrW(10) & ChrW(13) & ChrW(10) & "Korrigieren Sie bitte Ihre Eingabe(n)."
							Return False
						End If
					End If
				Next i

				'Schritt 3 Alle aktivierten Tastenkombinationen müssenm unterschiedlich sein
				Dim overlapping As New ArrayList() 'Erstellt eine ArrayList mit einem Eintrag je Zeile. Die ArrayList heißt Overlapping, da mittels IndexOf- und LastIndexOf-Methode überprüft wird, ob ein Wert mehr als einmal vorkommt
				' Each row is reduced to one string so that identical combinations compare equal.
				' For example, the row "True", "True", "False", "False", "24 - A" becomes
				' "TrueTrueFalseFalse24 - A". ALT+A and STRG+A give different strings, so they do
				' not clash.
				For i = 0 To 3
					strHotKey = ""												'In jeder Runde muss der Sring leer sein, da es keine Multiplikation bei + sondern anhängung bedeutet.

					If HKs(i, 0) = "True" Then										'Eine INAKTIVE Zeile wurde nicht als Artbezeichnung gespeichert und somit in diesem Schleifendurchlauf auch nicht ausgewertet.
						For j = 0 To 4											'Die AKTIVE Zeile wird in einer weiteren SChleife mit Spalten0-4 ausgewertet. D.h. ob Alt, STRG, usw. "True" ist bzw. welcher HotKey gedrückt wurde.
							strHotKey = strHotKey & HKs(i, j)								'Zwischenspeicher des Inhalts, der sonst in der ArrayList zu überschreiben wäre
						Next j
					Else															'Davon abhängig wird ein "KT" in der Liste aufgenommen, da eine Länge von 4 gefordert ist und im Prinzip nur aktive benötigt werden
						' Inactive rows still get an entry, so list index i keeps matching grid
						' row i. Step 4 relies on that when it reads HKs(i, ...) for the message.
						strHotKey = "KT"
					End If

					overlapping.Add(strHotKey)										'Aufnahme in der Liste 
				Next i

				'Schritt 4 Maximal drei mal kann eine Zeile, die aktiv ist, in der ArrayList vorkommen (AKTIV)
				For i = 0 To 2
					' Several inactive rows all hold "KT", so they are skipped here; otherwise
					' they would be reported as duplicates.
					If overlapping.Item(i) <> "KT" Then									'Wenn die Zeile INAKTIV ist, wird sie nicht verglichen, da es ja doppelt vorkommen kann
						If overlapping.IndexOf(overlapping.Item(i)) <> overlapping.LastIndexOf(overlapping.Item(i)) Then ' IndexOf muss gleich LastIndexOf sein, sonst muss es mehr als einmal vorkommen.
							mldg = "Alle aktiven Tastenkombinationen müssen sich voneinander unterscheiden." & ChrW(13) & ChrW(10) & "Die Tastenkombination '"
							' The modifiers are listed in the fixed order ALT, STRG, UMSCH,
							' followed by the key.
							If HKs(i, 1) = "True" Then mldg = mldg & "ALT+"
							If HKs(i, 2) = "True" Then mldg = mldg & "STRG+"
							If HKs(i, 3) = "True" Then mldg = mldg & "UMSCH+"
							' Substring(5) drops the five-character prefix "NN - ", so "42 - S" is
							' shown as "S".
							mldg = mldg & HKs(i, 4).Substring(5) & "' wurde mehrfach gefunden." & ChrW(13) & ChrW(10) & ChrW(13) & ChrW(10) & "Korrigieren Sie bitte Ihre Eingabe(n)."
							Return False
						End If
					End If
				Next i

			End If

				Return rc

		End Function

		'Allgemeine Einstellungen-Drucken------------------------------------------------------------------------------
		Public Property SeitenrandRechts() As Integer
			Get
				Return _drRandRechts
			End Get
			Set(ByVal Value As Integer)
				' A value of 0 becomes 150. There is no range check, so negative margins are
				' stored as given.
				If Value = Nothing Then Value = 150

				_drRandRechts = Value
			End Set
		End Property

		Public Property SeitenrandLinks() As Integer
			Get
				Return _drRandLinks
			End Get
			Set(ByVal Value As Integer)
				' A value of 0 becomes 100; like the other margin setters, this one has no range
				' limit.
				If Value = Nothing Then Value = 100
				_drRandLinks = Value
			End Set
		End Property

		Public Property SeitenrandOben() As Integer
			Get
				Return _drRandOben
			End Get
			Set(ByVal Value As Integer)
				If Value = Nothing Then Value = 150

				_drRandOben = Value
			End Set
		End Property

		Public Property SeitenrandUnten() As Integer
			Get
				Return _drRandUnten
			End Get
			Set(ByVal Value As Integer)
				If Value = Nothing Then Value = 100

				_drRandUnten = Value
			End Set
		End Property

		Public Property DruckAusrichtungHorizontal() As String
			Get
				Return _drAusrHori
			End Get
			Set(ByVal Value As String)
				' Nothing or "" first becomes "Zentriert". The next check then also maps every
				' text other than "Linksbündig" and "Rechtsbündig" to "Zentriert", so "links" is
				' stored as "Zentriert".
				If Value = Nothing Then Value = "Zentriert"

				'Optionen: Linksbündig, Zentriert, Rechtsbündig
				If Value <> "Linksbündig" And Value <> "Rechtsbündig" Then Value = "Zentriert"

				_drAusrHori = Value
			End Set
		End Property

		Public Property DruckAusrichtungVertikal() As String
			Get
				Return _drAusrVert
			End Get
			Set(ByVal Value As String)
				' The same normalisation applies here: only "Oben" and "Unten" survive, and
				' everything else, including Nothing, becomes "Zentriert".
				If Value = Nothing Then Value = "Zentriert"
				'Optionen: Oben, Zentriert, Unten
				If Value <> "Oben" And Value <> "Unten" Then Value = "Zentriert"

				_drAusrVert = Value
			End Set
		End Property

		'Allgemein Speicher===========================================================================================
		Public Property Speichern_Verzeichnis(ByVal index As Integer) As String
			Get
				' The getter has no range check. The setter allows indices 0..4, matching the five
				' slots of _saveVerz.
				Return _saveVerz(index)
			End Get
			Set(ByVal Value As String)
				If index < 0 Or index > 4 Then Throw New ArgumentOutOfRangeException("index", "Wert für Index muss zwischen 0 und 4 einschließlich liegen")

				' Both "" and Nothing are stored as the placeholder text.
				' DefaultSettings_setzen(99) writes that same text directly.
				If Value = "" Then Value = "Kein Verzeichnis zugewiesen"

				_saveVerz(index) = Value
			End Set
		End Property

		Public Property Speichern_Ansicht_Filter() As Boolean
			Get
				Return _Speichern_Ansicht_Filter
			End Get
			Set(ByVal Value As Boolean)
				_Speichern_Ansicht_Filter = Value
			End Set
		End Property

		Public Property Speichern_Ansicht_Details() As Boolean
			Get
				Return _Speichern_Ansicht_Details
			End Get
			Set(ByVal Value As Boolean)
				_Speichern_Ansicht_Details = Value
			End Set
		End Property

		Public Property Speichern_Ansicht_AutoZoom() As Boolean
			Get
				Return _Speichern_Ansicht_AutoZoom
			End Get
			Set(ByVal Value As Boolean)
				_Speichern_Ansicht_AutoZoom = Value
			End Set
		End Property

		Public Property Speichern_JPG_Qualitaet() As Integer
			Get
				Return _saveJPGQual
			End Get
			Set(ByVal Value As Integer)
				' Because 0 is turned into 75 first, quality 0 can never be stored even though the
				' lower clamp is 0. A value of -5 becomes 0 and 120 becomes 100.
				If Value = Nothing Then Value = 75

				If Value < 0 Then
					Value = 0
				ElseIf Value > 100 Then
					Value = 100
				End If

				_saveJPGQual = Value
			End Set
		End Property

		Public Property Speichern_TIF_Komprimierung() As Boolean
			Get
				Return _Speichern_TIF_Komprimierung
			End Get
			Set(ByVal Value As Boolean)
				_Speichern_TIF_Komprimierung = Value
			End Set
		End Property

		Public Property Speichern_SplitterPos_ListView() As Single
			Get
				Return _saveSplGrdDat
			End Get
			Set(ByVal Value As Single)

				' A value of 0 becomes 182, which is neither the initial 240 nor the reset value.
				' Anything below 10 is raised to 10, so 5 becomes 10.
				If Value = Nothing Then Value = 182

				If Value < 10 Then
					Value = 10
				End If

				_saveSplGrdDat = Value
			End Set
		End Property

		Public Property Speichern_SplitterPos_Vorschau() As Single
			Get
				Return _saveSplGrdVor
			End Get
			Set(ByVal Value As Single)

				' A value of 0 becomes 300; other values under 10 are raised to 10.
				If Value = Nothing Then Value = 300

				If Value < 10 Then
					Value = 10
				End If

				_saveSplGrdVor = Value
			End Set
		End Property


		Public Property Speichern_IconAnzeige() As Boolean
			Get
				Return _Speichern_IconAnzeige
			End Get
			Set(ByVal Value As Boolean)
				_Speichern_IconAnzeige = Value
			End Set
		End Property

		Public Property Speichern_MultiVorlage() As String
			Get
				Return _Speichern_MultiVorlage
			End Get
			Set(ByVal Value As String)
				_Speichern_MultiVorlage = Value
			End Set
		End Property

		Public Property Speichern_Explorer_AutoOeffnen() As Boolean
			Get
				Return _Speichern_Explorer_AutoOeffnen
			End Get
			Set(ByVal Value As Boolean)
				_Speichern_Explorer_AutoOeffnen = Value
			End Set
		End Property

		Public Property Speichern_Msg_AutoAnzeige() As Boolean
			Get
				Return _Speichern_Msg_AutoAnzeige
			End Get
			Set(ByVal Value As Boolean)
				_Speichern_Msg_AutoAnzeige = Value
			End Set
		End Property

		'Fenster - Position und Größe
		Public Property FensterProg_Art() As String
			Get
				Return _fensterProgArt
			End Get
			Set(ByVal Value As String)
				' Nothing or "" becomes "Standard". No other text is checked, so any string is
				' stored.
				If Value = Nothing Then Value = "Standard"

				_fensterProgArt = Value
			End Set
		End Property

		Public Property FensterProgPosition_Oben() As Integer
			Get
				Return _fensterProgPosOben
			End Get
			Set(ByVal Value As Integer)
				' Any integer, including a negative one, is stored as the top position.
				If Value = Nothing Then Value = 0

				_fensterProgPosOben = Value
			End Set
		End Property

		Public Property FensterProgPosition_Links() As Integer
			Get
				Return _fensterProgPosLinks
			End Get
			Set(ByVal Value As Integer)
				If Value = Nothing Then Value = 0

				_fensterProgPosLinks = Value
			End Set
		End Property

		Public Property FensterProg_Breite() As Integer
			Get
				Return _fensterProgBreite
			End Get
			Set(ByVal Value As Integer)
				' A value of 0 becomes 650. There is no lower or upper limit otherwise.
				If Value = Nothing Then Value = 650

				_fensterProgBreite = Value
			End Set
		End Property

		Public Property FensterProg_Hoehe() As Integer
			Get
				Return _fensterProgHoehe
			End Get
			Set(ByVal Value As Integer)
				' A value of 0 becomes 540; any other height is stored unchanged.
				If Value = Nothing Then Value = 540

				_fensterProgHoehe = Value
			End Set
		End Property

		Public Property FensterSavePosition_Oben() As Integer
			Get
				Return _fensterSavePosOben
			End Get
			Set(ByVal Value As Integer)
				If Value = Nothing Then Value = 0

				_fensterSavePosOben = Value
			End Set
		End Property

		Public Property FensterSavePosition_Links() As Integer
			Get
				Return _fensterSavePosLinks
			End Get
			Set(ByVal Value As Integer)
				If Value = Nothing Then Value = 0

				_fensterSavePosLinks = Value
			End Set
		End Property

		Public Property FensterSave_Breite() As Integer
			Get
				Return _fensterSaveBreite
			End Get
			Set(ByVal Value As Integer)
				' A value of 0 becomes 750 and any other width is kept as given.
				If Value = Nothing Then Value = 750

				_fensterSaveBreite = Value
			End Set
		End Property

		Public Property FensterSave_Hoehe() As Integer
			Get
				Return _fensterSaveHoehe
			End Get
			Set(ByVal Value As Integer)
				If Value = Nothing Then Value = 600

				_fensterSaveHoehe = Value
			End Set
		End Property

		'Undo
		Public Property UndoAnzahl() As Integer 
			Get
					Return _UndoAnzahl
			End Get
			Set(ByVal Value As Integer)
				' Unlike most numeric settings here, this one has no range check; any integer is
				' stored.
				_UndoAnzahl = Value
			End Set
		End Property

		'Screenshotoptionen
		Public Property AutoKopie() As Boolean
				Get
					Return _AutoKopie
				End Get
				Set(ByVal Value As Boolean)
					_AutoKopie = Value
				End Set
			End Property

			Public Property AutoRegister() As Boolean
				Get
					Return _AutoRegister
				End Get
				Set(ByVal Value As Boolean)
					_AutoRegister = Value
				End Set
			End Property

			Public Property AutoSpeichernDialog() As Boolean
				Get
					Return _AutoSpeichernDialog
				End Get
				Set(ByVal Value As Boolean)
					_AutoSpeichernDialog = Value
				End Set
			End Property

			Public Property AutoMinimierung() As Boolean 'Autoatische Minmierung von JaldaVo beim Start eines Screenshots
				Get
					Return _AutoMinimierung
				End Get
				Set(ByVal Value As Boolean)
					_AutoMinimierung = Value
				End Set
			End Property

		'##############################################################################################################################################################################################
		'Sub'S ##############################################################################################################################################################################################
		'##############################################################################################################################################################################################

		'AHK_spezial_Einstellungen Hot Key Liste mit Add-Befehlen füllen ---------------------------------------
		Public Sub HotKeyListe_initialisieren()
			' Hashtable.Add throws ArgumentException for an existing key, so this sub can only run
			' once on a given instance unless HotKeyListe is cleared first. Keys are unique but
			' values are not: "00 - KEINE" and "03 - Pause" both map to 19. HotKeysValidieren
			' reads the "NN - " prefix of these labels.
			HotKeyListe.Add("00 - KEINE", 19)
			HotKeyListe.Add("03 - Pause", 19)
			HotKeyListe.Add("51 - Escape", 27)
			HotKeyListe.Add("50 - Leertaste", 32)
			HotKeyListe.Add("08 - Bild Auf", 33)
			HotKeyListe.Add("09 - Bild Ab", 34)
			HotKeyListe.Add("07 - Ende", 35)
			HotKeyListe.Add("06 - Pos1", 36)
			HotKeyListe.Add("10 - Pfeil Links", 37)
			HotKeyListe.Add("11 - Pfeil Oben", 38)
			HotKeyListe.Add("12 - Pfeil Rechts", 39)
			HotKeyListe.Add("13 - Pfeil Unten", 40)
			HotKeyListe.Add("01 - Druck", 44)
			HotKeyListe.Add("04 - Einfg", 45)
			HotKeyListe.Add("05 - Entf", 46)
			HotKeyListe.Add("14 - 0", 48)
			HotKeyListe.Add("15 - 1", 49)
			HotKeyListe.Add("16 - 2", 50)
			HotKeyListe.Add("17 - 3", 51)
			HotKeyListe.Add("18 - 4", 52)
			HotKeyListe.Add("19 - 5", 53)
			HotKeyListe.Add("20 - 6", 54)
			HotKeyListe.Add("21 - 7", 55)
			HotKeyListe.Add("22 - 8", 56)
			HotKeyListe.Add("23 - 9", 57)
			HotKeyListe.Add("24 - A", 65)
			HotKeyListe.Add("25 - B", 66)
			HotKeyListe.Add("26 - C", 67)
			HotKeyListe.Add("27 - D", 68)
			HotKeyListe.Add("28 - E", 69)
			HotKeyListe.Add("29 - F", 70)
			HotKeyListe.Add("30 - G", 71)
			HotKeyListe.Add("31 - H", 72)
			HotKeyListe.Add("32 - I", 73)
			HotKeyListe.Add("33 - J", 74)
			HotKeyListe.Add("34 - K", 75)
			HotKeyListe.Add("35 - L", 76)
			HotKeyListe.Add("36 - M", 77)
			HotKeyListe.Add("37 - N", 78)
			HotKeyListe.Add("38 - O", 79)
			HotKeyListe.Add("39 - P", 80)
			HotKeyListe.Add("40 - Q", 81)
			HotKeyListe.Add("41 - R", 82)
			HotKeyListe.Add("42 - S", 83)
			HotKeyListe.Add("43 - T", 84)
			HotKeyListe.Add("44 - U", 85)
			HotKeyListe.Add("45 - V", 86)
			HotKeyListe.Add("46 - W", 87)
			HotKeyListe.Add("47 - X", 88)
			HotKeyListe.Add("48 - Y", 89)
			HotKeyListe.Add("49 - Z", 90)
			HotKeyListe.Add("52 - F1", 112)
			HotKeyListe.Add("53 - F2", 113)
			HotKeyListe.Add("54 - F3", 114)
			HotKeyListe.Add("55 - F4", 115)
			HotKeyListe.Add("56 - F5", 116)
			HotKeyListe.Add("57 - F6", 117)
			HotKeyListe.Add("58 - F7", 118)
			HotKeyListe.Add("59 - F8", 119)
			HotKeyListe.Add("60 - F9", 120)
			HotKeyListe.Add("61 - F10", 121)
			HotKeyListe.Add("62 - F11", 122)
			HotKeyListe.Add("63 - F12", 123)
			HotKeyListe.Add("02 - Rollen", 145)
		End Sub

		'Defaultsettings setzen -----------------------------------------------------------------------------------------------
		Public Sub DefaultSettings_setzen(ByVal ind As Integer)
			' Restores one group of settings per ind. Every assignment goes through the property
			' setters, so their fallbacks, clamps and the Dateiformat exception all apply. The
			' groups do not call each other, so a full reset means calling each case. An unknown
			' ind changes nothing.
			Select Case ind

				'Allgemein DefaultSettings-Allgemein =================================================================
				Case 0					'Überprüfung ja).	In der Form_Allgemein wurden alle positiven Werte eingegeben (Keine Festgelegten Ecken, etc.)
					AutoMinimierung = False
					EinstellungenAutoSpeichern = True
					NurPrimaer = False
					Abfrage_ungespeicherteGrafiken = True
					AutoKopie= False
					AutoRegister = True
					AutoSpeichernDialog = False
					SettingsPfad_Standard = True
					' This is the folder the running application was started from.
					SettingsPfad = My.Application.Info.DirectoryPath
					DruckAusrichtungHorizontal = "Zentriert"
					DruckAusrichtungVertikal = "Zentriert"
					' The left margin becomes 150 here, while the field initializer is 10 and the
					' setter's fallback for 0 is 100.
					SeitenrandLinks = 150
					SeitenrandRechts = 100
					SeitenrandOben = 150
					SeitenrandUnten = 100
					UndoAnzahl = 10

				'TimerLupe
				Case 1
					Anzeige_ElementScreenshot = False
					' A value of 100 lies inside 0..5000, so the setter keeps it.
					Aktualisierungsrate = 100

				'Speichern----------------------------------------------------------
				Case 2
					Speichern_JPG_Qualitaet = 75
					Speichern_TIF_Komprimierung = False
					' ".bmp" is in the setter's allowed list. Any value outside that list would
					' throw ArgumentException and stop this reset partway.
					Dateiformat = ".bmp"
					DateiformatSpeichern = False
					' Environment.SpecialFolder.Personal is the user's documents folder.
					' DefaultSettings_setzen(99) uses MyPictures for the same property instead.
					StandardVerzeichnis = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal)
					StandardVerzeichnisSpeichern = False
					Speichern_IconAnzeige = False

				'Zoom und Co
				Case 3
					ZoomOptimal = True
					ZoomOptimal_bis100 = False
					Lupe = False
					CursorAnzeige = True
					FadenkreuzFarbe = Color.Red
					RahmenFarbe = Color.Red
					RahmenTransparent = True
					RahmenAusschnittOhneLinien = True
					GitterAuto = True
					' 500 is above the floor of 200 and is kept; the Magnetbereich value of 20
					' also lies within 1..50.
					GitterProzent = 500
					GitterFarbe = Color.Gray
					Magnetbereich = 20
					MagnetMax_2terPunkt = True

					RissEinstSpeichern = False
					' The RissLinieAuswahl setter does no validation, so this text is stored
					' exactly as written.
					RissLinieAuswahl = "&Ohne Bereich und Linie"
					RissBereichGroesse = 10
					RissLinieDicke = 1
					RissLinieFarbe = Color.Black
					RissLinieFuell = Color.White

				'Fenster - Größe und Poisition
				Case 4
					'Allgemein
					Anzeige_Minimieren = False
					'Standard-Fenster
					FensterProg_Art = "Standard"
					FensterProgPosition_Oben = 50
					FensterProgPosition_Links = 50
					' 800 is stored as is; the setter substitutes 650 only for 0.
					FensterProg_Breite = 800
					FensterProg_Hoehe = 540

					'Speichern-Fenster
					FensterSavePosition_Oben = 50
					FensterSavePosition_Links = 50
					FensterSave_Breite = 750
					FensterSave_Hoehe = 600
					'Speicherfenster Einstellungen und Größe
					Speichern_SplitterPos_ListView = 240 		'Abstand des Listview vom linken Fensterrand
					Speichern_SplitterPos_Vorschau = 425 		'Abstand des Pfadtextboxen vom linken Fensterrand
					RegVorschau = True
					RegVorschHoehe = 75
					' 100 lies inside 50..150, so width and height (75) are kept unchanged.
					RegVorschBreite = 100
					RegVorschFarbe = Color.LightGray
					RegVorschUnten = False

				'Symbolleiste
				Case 5
					SymbolleisteStandard = True
					SymbolleisteAnsicht = True
					SymbolleisteGrafik = True
					SymbolleisteRahmen = True
					' Five toolbar rows, 0..4, each receive x, y and an area code. The setter's
					' message gives 0 as top and 1 as bottom.
					Symbolleiste_Position(0, 0) = 4
					Symbolleiste_Position(0, 1) = 24
					Symbolleiste_Position(0, 2) = 0
					Symbolleiste_Position(1, 0) = 270
					Symbolleiste_Position(1, 1) = 24
					Symbolleiste_Position(1, 2) = 0
					Symbolleiste_Position(2, 0) = 3
					Symbolleiste_Position(2, 1) = 0
					Symbolleiste_Position(2, 2) = 1
					Symbolleiste_Position(3, 0) = 84
					Symbolleiste_Position(3, 1) = 0
					Symbolleiste_Position(3, 2) = 1
					Symbolleiste_Position(4, 0) = 3
					Symbolleiste_Position(4, 1) = 25
					Symbolleiste_Position(4, 2) = 0

				'Screenshotoptionen - Programmdialog
				Case 6
					' All nine slots of the 3 x 3 external-program table are set to "".
					ExtProg(0, 0) = ""
					ExtProg(0, 1) = ""
					ExtProg(0, 2) = ""

					ExtProg(1, 0) = ""
					ExtProg(1, 1) = ""
					ExtProg(1, 2) = ""

					ExtProg(2, 0) = ""
					ExtProg(2, 1) = ""
					ExtProg(2, 2) = ""

				'Screenshotoptionen - Hotkeys
				Case 7
					' All four rows are made inactive with "00 - KEINE", which HotKeysValidieren
					' accepts because no row is active. Activating a row without choosing another
					' key makes step 2 of the validation fail.
					HotKey(0, 0) = "False"				'InitialwerteAHK_Einstellungen, sind die interen Variabeln. Die Anzeige im Dialog erfolgt anhand der ToString-Methode
					HotKey(0, 1) = "False"
					HotKey(0, 2) = "False"
					HotKey(0, 3) = "False"
					HotKey(0, 4) = "00 - KEINE"

					HotKey(1, 0) = "False"
					HotKey(1, 1) = "False"
					HotKey(1, 2) = "False"
					HotKey(1, 3) = "False"
					HotKey(1, 4) = "00 - KEINE"

					HotKey(2, 0) = "False"
					HotKey(2, 1) = "False"
					HotKey(2, 2) = "False"
					HotKey(2, 3) = "False"
					HotKey(2, 4) = "00 - KEINE"

					HotKey(3, 0) = "False"
					HotKey(3, 1) = "False"
					HotKey(3, 2) = "False"
					HotKey(3, 3) = "False"
					HotKey(3, 4) = "00 - KEINE"

				'Gesamte Einstellungen====================================================================================
				Case 99

					'Allgemein
					ScreenshotArt =  "Screen"		'Default=Screen
					' Case 99 resets only the settings listed here. Other groups keep their values
					' unless their own case is run.
					CursorJaNein = False
					CountDownJaNein = True
					CountDownZeit = 5
					CountDownAnzeige = True
					' ".bmp" passes the Dateiformat list check, so this line cannot throw.
					Dateiformat = ".bmp"
					StandardVerzeichnis = System.Environment.GetFolderPath(Environment.SpecialFolder.MyPictures)
					' Only save folders 0..2 are reset; slots 3 and 4 keep whatever they held.
					Speichern_Verzeichnis(0) = "Kein Verzeichnis zugewiesen"
					Speichern_Verzeichnis(1) = "Kein Verzeichnis zugewiesen"
					Speichern_Verzeichnis(2) = "Kein Verzeichnis zugewiesen"
					Speichern_Ansicht_Filter = True
					Speichern_Ansicht_AutoZoom = True
					Speichern_Ansicht_Details = True
					' 0.1 lies within 0..100 and is not 0, so the setter keeps it.
					CountDownAbblendzeit = 0.1

				Case Else
					' Any ind other than 0..7 or 99 leaves every setting unchanged.
					Exit Select
			End Select
		End Sub
	End Class
