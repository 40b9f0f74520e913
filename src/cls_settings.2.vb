' Holds the program's user settings in private fields behind public properties. Many setters
' normalise input instead of rejecting it: zero or empty values are replaced by fallbacks, numbers
' are clamped or reset, and some strings are checked against fixed lists. Several settings are
' indexed grids backed by fixed-size arrays whose setters check the indices: external programs,
' toolbar positions, hot keys and save directories. defaultSettings_setzen restores one group of
' settings per group number and writes through the same setters, so their rules apply. Hot-key
' rows hold "True"/"False" flags and a key label such as "26 - C"; HotKeysValidieren checks such a
' grid and HotKeyListe_initialisieren maps the labels to Windows Forms key codes.
Option Explicit On

Public Class cls_settings

    'Speichern
    Private _dateiformat As String = ""
    Private _undoAnz As Int32 = 10
    Private _FKFarbe As Color = Color.Red
    Private _RahmenFarbe As Color = Color.Red
    Private _gitterProz As Int32 = 200
    Private _gitterFarbe As Color = Color.Gray
    Private _magnBereich As Int32 = 10
    ''' <summary>
    ''' Three external programs by three parts each (0 path, 1 label, 2 parameters), because VB
    ''' array bounds are upper indices. Entries start as Nothing until ExtProg assigns them.
    ''' </summary>
    Private _extProg(2, 2) As String
    ''' <summary>
    ''' Five toolbars by three values each (0 x, 1 y, 2 docking area code). The values are read and
    ''' written through Symbolleiste_Position.
    ''' </summary>
    Private _symbPos(4, 2) As Int32

    'Sonstige  
    Private _aktualisierungsRate As Int32 = 50

    ''' <summary>
    ''' Has no initializer, so it starts at 0 until CountDownZeit is set. That setter keeps it
    ''' within 0 to 100.
    ''' </summary>
    Private _EinstCountDownZeit As Int32    'CountDownZeit
    Private _EinstCountDownAbblendZeit As Single    'Abblendzeit

    ''' <summary>
    ''' Four capture kinds by five parts each. Parts 0 to 3 hold the active, Alt, Ctrl and Shift
    ''' flags as the text "True" or "False", and part 4 holds a key label such as "26 - C".
    ''' HotKeysValidieren expects this same layout.
    ''' </summary>
    Private _hotKey(3, 4) As String
    ''' <summary>
    ''' Empty until HotKeyListe_initialisieren runs. Its keys are the same labels stored in part 4
    ''' of the hot-key grid, and its values are Windows Forms key codes.
    ''' </summary>
    Public HotKeyListe As New Hashtable
    '------------------------------------------------------------------

    'Drucken
    Private _drRandRechts As Int32 = 15
    Private _drRandLinks As Int32 = 10
    Private _drRandOben As Int32 = 15
    Private _drRandUnten As Int32 = 10
    Private _drAusrHori As String = "Zentriert"
    Private _drAusrVert As String = "Zentriert"

    '------------------------------------------------------------------

    'Speichern
    Private _saveVerz(4) As String
    Private _saveJPGQual As Int32 = 75
    Private _saveSplGrdDat As Single = 240
    Private _saveSplGrdVor As Single = 425

    '------------------------------------------------------------------

    'Settings-Fenster
    Private _fensterProgArt As String = "Standard"
    Private _fensterProgPosOben As Int32 = 50
    Private _fensterProgPosLinks As Int32 = 50
    Private _fensterProgBreite As Int32 = 650
    Private _fensterProgHoehe As Int32 = 540

    'SaveItems-Fenster
    Private _fensterSavePosOben As Int32 = 50
    Private _fensterSavePosLinks As Int32 = 50
    Private _fensterSaveBreite As Int32 = 750
    Private _fensterSaveHoehe As Int32 = 600

    'Programm-Fenster
    Private _regVorschHoehe As Int32 = 75
    Private _regVorschBreit As Int32 = 75
    Private _regVorschFarbe As Color = Color.White
    '------------------------------------------------------------------
    'Bereich und Linie

    Private _rissSpeichern As Boolean = False
    Private _rissAuswahl As String = "Ohne Bereich"

    Private _rissLinieDicke As Int32 = 1
    Private _rissBereichGroesse As Int32 = 10
    Private _rissLinieFarbe As Color = Color.Black
    Private _rissLinieFuell As Color = Color.White
    '------------------------------------------------------------------

    'Dateiverzeichnis
    Public Property StandardVerzeichnis() As String
        Get
            Return Me._StandardVerzeichnis
        End Get
        Set(ByVal value As String)
            Me._StandardVerzeichnis = value
        End Set
    End Property
    Public Property StandardVerzeichnisSpeichern() As Boolean
        Get
            Return Me._StandardVerzeichnisSpeichern
        End Get
        Set(ByVal value As Boolean)
            Me._StandardVerzeichnisSpeichern = value
        End Set
    End Property

    Private _StandardVerzeichnis As String = ""
    Private _StandardVerzeichnisSpeichern As Boolean = False
    '------------------------------------------------------------------
    'Dateiformat
    Public Property Dateiformat() As String
        Get
            Return _dateiformat
        End Get
        Set(ByVal value As String)
            ' In VB, comparing a String with Nothing is also true for the empty string, so both
            ' Nothing and "" become ".bmp" here.
            If value = Nothing Then value = ".bmp"
            ' ArrayList.Contains compares strings exactly, so ".BMP" or "png" without the dot is
            ' rejected. Only these seven spellings, including the leading dot, are accepted, and
            ' adding a format means extending this list.
            Dim DateiformatList As New ArrayList(New String() {".bmp", ".png", ".gif", ".jpg", ".tif", ".jpeg", ".tiff"})
            If DateiformatList.Contains(value) = True Then
                'OK
                _dateiformat = value
            Else
                ' A rejected value throws before any assignment, so the previously stored format
                ' stays in place.
                Throw New ArgumentException("Das angegebene Dateiformat '" & value & "' ist nicht zulässig. Mögliche Dateiformate: '.bmp', '.png', ''.gif, '.jpg', '.jpeg', '.tif' und '.tiff'.", "Dateiformat")
            End If
        End Set
    End Property
    Public Property DateiformatSpeichern() As Boolean
        Get
            Return Me._DateiformatSpeichern
        End Get
        Set(ByVal value As Boolean)
            Me._DateiformatSpeichern = value
        End Set
    End Property
    Private _DateiformatSpeichern As Boolean = False
    '------------------------------------------------------------------

    'Speicherort der Einstellungen
    Public Property SettingsPfad() As String
        Get
            Return Me._SettingsPfad
        End Get
        Set(ByVal value As String)
            Me._SettingsPfad = value
        End Set
    End Property
    Public Property SettingsPfad_Standard() As Boolean
        Get
            Return Me._SettingsPfad_Standard
        End Get
        Set(ByVal value As Boolean)
            Me._SettingsPfad_Standard = value
        End Set
    End Property

    Private _SettingsPfad As String = ""
    Private _SettingsPfad_Standard As Boolean = True


    Public Property EinstellungenAutoSpeichern() As Boolean
        Get
            Return Me._EinstellungenAutoSpeichern
        End Get
        Set(ByVal value As Boolean)
            Me._EinstellungenAutoSpeichern = value
        End Set
    End Property
    Private _EinstellungenAutoSpeichern As Boolean = True

    Public Property Abfrage_ungespeicherteGrafiken() As Boolean
        Get
            Return Me._Abfrage_ungespeicherteGrafiken
        End Get
        Set(ByVal value As Boolean)
            Me._Abfrage_ungespeicherteGrafiken = value
        End Set
    End Property
    Private _Abfrage_ungespeicherteGrafiken As Boolean = True

    Public Property SpeicherOptionenAnzeigen() As Boolean
        Get
            Return Me._SpeicherOptionenAnzeigen
        End Get
        Set(ByVal value As Boolean)
            _SpeicherOptionenAnzeigen = value
        End Set
    End Property
    Private _SpeicherOptionenAnzeigen As Boolean = False

    '------------------------------------------------------------------
    'Externe Programme
    Default Public Property ExtProg(ByVal progNr As Int32, ByVal ind As Int32) As String
        Get
            ' This is the class's default property, so an instance can be indexed directly as
            ' obj(progNr, ind). The getter does no range check and lets the array throw
            ' IndexOutOfRangeException, while the setter throws ArgumentException for the same
            ' indices before touching the array.
            Return _extProg(progNr, ind)
        End Get
        Set(ByVal value As String)
            ' Valid progNr and ind both run from 0 to 2, matching the bounds of _extProg. Or
            ' evaluates both sides, which makes no difference for these plain comparisons.
            If progNr < 0 Or progNr > 2 Then
                Throw New ArgumentException("Die angegebene Zahl '" & progNr.ToString & "' ist als Index  fuer 'progNr' nicht zulässig. Mögliche Angaben: 0='Programm1', 1='Programm2', 2='Programm3'")
            ElseIf ind < 0 Or ind > 2 Then
                Throw New ArgumentException("Die angegebene Zahl '" & ind.ToString & "' ist als Index  fuer 'ind' nicht zulässig. Mögliche Angaben: 0='Programmpfad', 1='Bezeichnung', 2='Parameter'")
            End If
            ' Nothing is stored as an empty string, so an entry written through this setter never
            ' reads back as Nothing. Entries never assigned still return Nothing.
            If value = Nothing Then value = ""
            Me._extProg(progNr, ind) = value
        End Set
    End Property
    '------------------------------------------------------------------
    'Symbolleisten
    Public Property SymbolleisteStandard() As Boolean
        Get
            Return Me._SymbolleisteStandard
        End Get
        Set(ByVal value As Boolean)
            Me._SymbolleisteStandard = value
        End Set
    End Property
    Public Property SymbolleisteAnsicht() As Boolean
        Get
            Return Me._SymbolleisteAnsicht
        End Get
        Set(ByVal value As Boolean)
            Me._SymbolleisteAnsicht = value
        End Set
    End Property
    Public Property SymbolleisteGrafik() As Boolean
        Get
            Return Me._SymbolleisteGrafik
        End Get
        Set(ByVal value As Boolean)
            Me._SymbolleisteGrafik = value
        End Set
    End Property
    Public Property SymbolleisteRahmen() As Boolean
        Get
            Return Me._SymbolleisteRahmen
        End Get
        Set(ByVal value As Boolean)
            Me._SymbolleisteRahmen = value
        End Set
    End Property

    Public Property Symbolleiste_Position(ByVal akt As Int32, ByVal ind As Int32) As Int32
        Get
            ' The first index picks the toolbar (0 to 4) and the second the value (0 x, 1 y, 2
            ' area code). The getter has no range check of its own, so bad indices surface as an
            ' array exception.
            Return Me._symbPos(akt, ind)
        End Get
        Set(ByVal value As Int32)
            If akt < 0 Or akt > 4 Then
                Throw New ArgumentException("Die angegebene Zahl '" & akt.ToString & "' ist als Index  fuer 'akt' nicht zulässig. Mögliche Angaben: 0='Standard', 1='Ansicht', 2='Grafik',3='Rahmen', 4='Mini'")
            ElseIf ind < 0 Or ind > 2 Then
                Throw New ArgumentException("Die angegebene Zahl '" & ind.ToString & "' ist als Index  fuer 'ind' nicht zulässig. Mögliche Angaben: 0='x-Koord.', 1='y-Koord.', 2=Bereich: 0=oben, 1=unten, 2=li, 3=re")
            ElseIf value = Nothing Then
                value = CInt(0)
            End If
            Me._symbPos(akt, ind) = value
        End Set
    End Property
    Private _SymbolleisteStandard As Boolean = True
    Private _SymbolleisteAnsicht As Boolean = True
    Private _SymbolleisteGrafik As Boolean = True
    Private _SymbolleisteRahmen As Boolean = True
    '------------------------------------------------------------------
    'Anzeige
    Public Property ZoomOptimal() As Boolean
        Get
            Return Me._ZoomOptimal
        End Get
        Set(ByVal value As Boolean)
            Me._ZoomOptimal = value
        End Set
    End Property
    Public Property ZoomOptimal_bis100() As Boolean
        Get
            Return Me._ZoomOptimal_bis100
        End Get
        Set(ByVal value As Boolean)
            Me._ZoomOptimal_bis100 = value
        End Set
    End Property
    Public Property Lupe() As Boolean
        Get
            Return Me._Lupe
        End Get
        Set(ByVal value As Boolean)
            Me._Lupe = value
        End Set
    End Property
    Public Property CursorAnzeige() As Boolean
        Get
            Return Me._CursorAnzeige
        End Get
        Set(ByVal value As Boolean)
            Me._CursorAnzeige = value
        End Set
    End Property
    Private _ZoomOptimal As Boolean = True
    Private _ZoomOptimal_bis100 As Boolean = False
    Private _Lupe As Boolean = False
    Private _CursorAnzeige As Boolean = False

    Public Property FadenkreuzFarbe() As Color
        Get
            Return Me._FKFarbe
        End Get
        Set(ByVal value As Color)
            ' A Color compared with Nothing matches the empty default Color, so an unset colour
            ' falls back to red. Any real colour, including black or transparent, is kept as
            ' given.
            If value = Nothing Then value = Color.Red
            Me._FKFarbe = value
        End Set
    End Property
    Public Property RahmenFarbe() As Color
        Get
            Return Me._RahmenFarbe
        End Get
        Set(ByVal value As Color)
            If value = Nothing Then value = Color.Red
            Me._RahmenFarbe = value
        End Set
    End Property

    Public Property RahmenTransparent() As Boolean
        Get
            Return Me._RahmenTransparent
        End Get
        Set(ByVal value As Boolean)
            Me._RahmenTransparent = value
        End Set
    End Property
    Public Property RahmenAusschnittOhneLinien() As Boolean
        Get
            Return Me._RahmenAusschnittOhneLinien
        End Get
        Set(ByVal value As Boolean)
            Me._RahmenAusschnittOhneLinien = value
        End Set
    End Property

    Public Property GitterAuto() As Boolean
        Get
            Return Me._GitterAuto
        End Get
        Set(ByVal value As Boolean)
            Me._GitterAuto = value
        End Set
    End Property

    Public Property GitterProzent() As Int32
        Get
            Return Me._gitterProz
        End Get
        Set(ByVal value As Int32)
            ' For Int32, Nothing equals 0, so 0 becomes 200. The next line also raises every value
            ' below 200 to 200, giving a floor of 200 and no upper limit. For example, 150 is
            ' stored as 200 and 500 stays 500.
            If value = Nothing Then value = 200
            If value < 200 Then value = 200
            Me._gitterProz = CInt(value)
        End Set
    End Property
    Public Property GitterFarbe() As Color
        Get
            Return Me._gitterFarbe
        End Get
        Set(ByVal value As Color)
            If value = Nothing Then value = Color.Gray
            Me._gitterFarbe = value
        End Set
    End Property

    Public Property Magnetbereich() As Int32
        Get
            Return Me._magnBereich
        End Get
        Set(ByVal value As Int32)
            ' 0 becomes 10 first, then negatives are raised to 1 and values above 50 are cut to
            ' 50, so the stored range is 1 to 50. For example, -3 gives 1, 0 gives 10 and 80 gives
            ' 50.
            If value = Nothing Then value = 10
            If value < 1 Then value = 1
            If value > 50 Then value = 50
            Me._magnBereich = CInt(value)
        End Set
    End Property

    Public Property MagnetMax_2terPunkt() As Boolean
        Get
            Return Me._MagnetMax_2terPunkt
        End Get
        Set(ByVal value As Boolean)
            Me._MagnetMax_2terPunkt = value
        End Set
    End Property

    Public Property RegVorschau() As Boolean
        Get
            Return Me._RegVorschau
        End Get
        Set(ByVal value As Boolean)
            Me._RegVorschau = value
        End Set
    End Property

    Public Property RegVorschHoehe() As Int32
        Get
            Return Me._regVorschHoehe
        End Get
        Set(ByVal value As Int32)
            ' Clamped into 50 to 150 in both directions with no separate zero case, so 0 is stored
            ' as 50 and 200 as 150.
            If value < 50 Then value = 50
            If value > 150 Then value = 150
            Me._regVorschHoehe = CInt(value)
        End Set
    End Property

    Public Property RegVorschBreite() As Int32
        Get
            Return Me._regVorschBreit
        End Get
        Set(ByVal value As Int32)
            ' Same 50 to 150 clamp as the preview height. The field starts at 75, and group 4 of
            ' defaultSettings_setzen writes 100.
            If value < 50 Then value = 50
            If value > 150 Then value = 150
            Me._regVorschBreit = CInt(value)
        End Set
    End Property

    Public Property RegVorschFarbe() As Color
        Get
            Return Me._regVorschFarbe
        End Get
        Set(ByVal value As Color)
            ' An empty Color becomes white. The field itself starts white, and group 4 of
            ' defaultSettings_setzen writes light gray.
            If value = Nothing Then value = Color.White
            Me._regVorschFarbe = value
        End Set
    End Property

    Public Property RegVorschUnten() As Boolean
        Get
            Return Me._RegVorschUnten
        End Get
        Set(ByVal value As Boolean)
            Me._RegVorschUnten = value
        End Set
    End Property

    'Bereich und Linie 
    Public Property RissEinstSpeichern() As Boolean
        Get
            Return Me._RissEinstSpeichern
        End Get
        Set(ByVal value As Boolean)
            Me._RissEinstSpeichern = value
        End Set
    End Property

    Public Property RissLinieAuswahl() As String
        Get
            Return Me._RissLinieAuswahl
        End Get
        Set(ByVal value As String)
            Me._RissLinieAuswahl = value
        End Set
    End Property

    Public Property RissLinieDicke() As Int32
        Get
            Return _rissLinieDicke
        End Get
        Set(ByVal value As Int32)
            ' Line thickness is kept between 1 and 5, so 0 is stored as 1 and 9 as 5.
            If value < 1 Then value = 1
            If value > 5 Then value = 5
            Me._rissLinieDicke = CInt(value)
        End Set
    End Property

    Public Property RissBereichGroesse() As Int32
        Get
            Return Me._rissBereichGroesse
        End Get
        Set(ByVal value As Int32)
            ' Area size is kept between 5 and 50, so 3 is stored as 5 and 60 as 50.
            If value < 5 Then value = 5
            If value > 50 Then value = 50
            Me._rissBereichGroesse = CInt(value)
        End Set
    End Property

    Public Property RissLinieFarbe() As Color
        Get
            Return Me._rissLinieFarbe
        End Get
        Set(ByVal value As Color)
            ' An empty Color becomes black, and an empty fill colour in RissLinieFuell becomes
            ' white in the same way.
            If value = Nothing Then value = Color.Black
            Me._rissLinieFarbe = value
        End Set
    End Property

    Public Property RissLinieFuell() As Color
        Get
            Return Me._rissLinieFuell
        End Get
        Set(ByVal value As Color)
            If value = Nothing Then value = Color.White
            Me._rissLinieFuell = value
        End Set
    End Property

    Public Property NurPrimaer() As Boolean
        Get
            Return Me._NurPrimaer
        End Get
        Set(ByVal value As Boolean)
            Me._NurPrimaer = value
        End Set
    End Property

    Public Property ScreenshotArt() As String
        Get
            Return Me._ScreenshotArt
        End Get
        Set(ByVal value As String)
            Me._ScreenshotArt = value
        End Set
    End Property

    Public Property Anzeige_ElementScreenshot() As Boolean
        Get
            Return Me._Anzeige_ElementScreenshot
        End Get
        Set(ByVal value As Boolean)
            Me._Anzeige_ElementScreenshot = value
        End Set
    End Property

    '------------------------------------------------------------------
    'Sonstige 
    Public Property Aktualisierungsrate() As Int32
        Get
            Return _aktualisierungsRate
        End Get
        Set(ByVal value As Int32)
            ' Unlike the clamping setters, every out-of-range value is reset to 50 rather than
            ' moved to the nearest bound. So 0, -5 and 6000 all store 50, while 5000 is stored as
            ' given.
            If value = Nothing Then value = 50
            If value < 0 Then value = 50
            If value > 5000 Then value = 50
            Me._aktualisierungsRate = CInt(value)
        End Set
    End Property
    Public Property Anzeige_Minimieren() As Boolean
        Get
            Return Me._Anzeige_Minimieren
        End Get
        Set(ByVal value As Boolean)
            Me._Anzeige_Minimieren = value
        End Set
    End Property
    '------------------------------------------------------------------
    'Extras
    Public Property CursorJaNein() As Boolean
        Get
            Return _CursorJaNein
        End Get
        Set(ByVal value As Boolean)
            _CursorJaNein = value
        End Set
    End Property

    Public Property CountDownJaNein() As Boolean
        Get
            Return _CountDownJaNein
        End Get
        Set(ByVal value As Boolean)
            _CountDownJaNein = value
        End Set
    End Property

    Public Property CountDownZeit() As Int32
        Get
            Return _EinstCountDownZeit
        End Get
        Set(ByVal value As Int32)
            ' 0 stays 0, because Nothing is 0 for Int32. Anything outside 0 to 100 is reset to 0
            ' rather than clamped, so 150 gives 0.
            If value = Nothing Then value = 0
            If value < 0 Or value > 100 Then value = 0
            _EinstCountDownZeit = value
        End Set
    End Property

    Public Property CountDownAnzeige() As Boolean
        Get
            Return Me._CountDownAnzeige
        End Get
        Set(ByVal value As Boolean)
            Me._CountDownAnzeige = value
        End Set
    End Property

    Public Property CountDownAbblendzeit() As Single
        Get
            Return _EinstCountDownAbblendZeit
        End Get
        Set(ByVal value As Single)
            ' For Single, Nothing equals 0, so 0 itself becomes 0.5 and cannot be stored. Values
            ' below 0 or above 100 also reset to 0.5, while 0.4 stays 0.4.
            If value = Nothing Then value = 0.5
            If value < 0 Or value > 100 Then value = 0.5
            _EinstCountDownAbblendZeit = value
        End Set
    End Property

    '-----------------------------------------------------------------------------------------
    'Tastenkürzel
    Public Property HotKey(ByVal indArt As Int32, ByVal indHotKeyTeil As Int32) As String
        Get
            ' The first index picks the capture kind (0 to 3) and the second the part (0 active, 1
            ' Alt, 2 Ctrl, 3 Shift, 4 key label). Flags are text, and HotKeysValidieren only
            ' counts the exact string "True" as set.
            Return Me._hotKey(indArt, indHotKeyTeil)
        End Get
        Set(ByVal value As String)
            If indArt < 0 Or indArt > 3 Then
                Throw New ArgumentException("Die angegebene Zahl '" & indArt.ToString & "' ist als Index  fuer 'indArt' nicht zulässig. Mögliche Angaben: 0 fuer 'Screen', 1 fuer 'Window', 2 fuer 'Element' und 3 fuer 'Area'")
            ElseIf indHotKeyTeil < 0 Or indHotKeyTeil > 4 Then
                Throw New ArgumentException("Die angegebene Zahl '" & indHotKeyTeil.ToString & "' ist als Index fuer 'indHotKeyTeil' nicht zulässig. Mögliche Angaben: 0 fuer Aktiv, 1 fuer 'Alt', 2 fuer 'Strg', 3 fuer 'Umsch' und 4 fuer 'HotKey'-Nr")
            End If
            ' The setter checks only the indices. It does not check the value, so labels and flags
            ' are stored as passed.
            Me._hotKey(indArt, indHotKeyTeil) = CStr(value)
        End Set
    End Property

    ''' <summary>
    ''' Checks a 4 by 5 hot-key grid laid out like _hotKey, using the grid passed in and not the
    ''' stored one, and returns True when it is usable. On False, mldg receives a German message for
    ''' the user; mldg is left untouched whenever the result is True.
    ''' </summary>
    Public Function HotKeysValidieren(ByVal HKs(,) As String, ByRef mldg As String) As Boolean
        Dim Ergebnis As Boolean = True
        Dim knapp As Int32
        Dim ind1 As Int32 = 0
        Dim ind2 As Int32 = 0
        Dim ce As String = ""
        Dim HKListe As ArrayList
        knapp = 0

        'Schauen ob alle inaktiv sind:
        For ind1 = 0 To 3
            ' Counts the active rows. Column 0 must hold exactly "True" for a row to count, so any
            ' other text, including "true", counts as inactive.
            If HKs(ind1, 0) = "True" Then knapp += 1
        Next
        ' With no active row, nothing else is checked and True is returned, so a fully inactive
        ' grid is always accepted.
        If knapp = 0 Then Return Ergebnis   'Keine HK aktiv -> return Ergebnis

        'Es gibt min. einen aktiven Steuerungscode mit dem Key "00 - KEINE" -> nicht zulässig
        For ind1 = 0 To 3
            If HKs(ind1, 0) = "True" Then
                ' Key labels begin with a two-digit number, so the prefix "00" marks the "00 -
                ' KEINE" entry. Substring(0, 2) needs an active row's label to have at least two
                ' characters, or it throws.
                If HKs(ind1, 4).Substring(0, 2) = "00" Then
                    mldg = "In jeder der aktiven Tastenkombinationen muss eine Taste definiert sein." & vbCrLf & _
                    "Der Eintrag '" & "00 - KEINE" & "' ist für aktive Tastenkombinationen nicht zulässig." _
                    & vbCrLf & vbCrLf & "Korrigieren Sie bitte Ihre Eingabe(n)."
                    ' Ergebnis is never changed after its declaration, so Not Ergebnis is always
                    ' False here.
                    Return Not Ergebnis
                End If
            End If
        Next

        'Controlles Gruppieren, wie sie in den Speicherort-Einstellungen sind
        ' wen innerhalb einer Gruppe zwei mahl der gleiche HK vorhanden ist, Meldung ausgeben
        HKListe = New ArrayList
        'Steuerungsgruppe zusammenstellen
        For ind1 = 0 To 3
            ' Each active row is reduced to one string of all five parts, so two rows compare
            ' equal only when flags and key all match. Inactive rows get the marker "KT", so they
            ' never match an active row. For example, an active row with only Alt and key "26 - C"
            ' becomes "TrueTrueFalseFalse26 - C".
            ce = ""
            If HKs(ind1, 0) = "True" Then
                For ind2 = 0 To 4
                    ce = ce & CType(HKs(ind1, ind2), String)
                Next
            Else
                ce = "KT"
            End If
            HKListe.Add(ce)
        Next

        'Überprüfung der Groupen:
        For ind1 = 0 To 2
            ' Only rows 0 to 2 are visited, but IndexOf and LastIndexOf search the whole list. A
            ' duplicate involving row 3 is therefore still found from its earlier partner.
            If HKListe.Item(ind1) <> "KT" Then
                ' The first and last positions of a string differ only when it occurs at least
                ' twice. For example, identical rows 0 and 2 give 0 and 2, and the check stops at
                ' row 0.
                If CType(HKListe.IndexOf(HKListe.Item(ind1)), Int32) <> CType(HKListe.LastIndexOf(HKListe.Item(ind1)), Int32) Then
                    mldg = "Alle aktiven Tastenkombinationen müssen sich voneinander unterscheiden." _
                    & vbCrLf & "Die Tastenkombination '"
                    ' The modifier names are prefixed in the fixed order Alt, Ctrl, Shift, taken
                    ' from the duplicated row's own flags.
                    If HKs(ind1, 1) = "True" Then mldg = mldg & "ALT+"
                    If HKs(ind1, 2) = "True" Then mldg = mldg & "STRG+"
                    If HKs(ind1, 3) = "True" Then mldg = mldg & "UMSCH+"
                    ' Substring(5) drops the "NN - " prefix of the label, so "26 - C" shows as "C"
                    ' and the message reads like "ALT+C". Labels shorter than five characters
                    ' would throw here.
                    mldg = mldg & HKs(ind1, 4).Substring(5) & "' wurde mehrfach gefunden." & vbCrLf _
                        & vbCrLf & "Korrigieren Sie bitte Ihre Eingabe(n)."
                    Return Not Ergebnis
                End If
            End If
        Next
        Return Ergebnis
    End Function


    '-----------------------------------------------------------------------------------------
    'Drucken
    Public Property SeitenrandRechts() As Int32
        Get
            Return Me._drRandRechts
        End Get
        Set(ByVal value As Int32)
            ' For Int32, Nothing is 0, so a right margin of 0 is replaced by 150. Every other
            ' value, including a negative one, is stored unchanged. The field starts at 15 until
            ' it is set.
            If value = Nothing Then value = 150
            Me._drRandRechts = value
        End Set
    End Property
    Public Property SeitenrandLinks() As Int32
        Get
            Return Me._drRandLinks
        End Get
        Set(ByVal value As Int32)
            ' A left margin of 0 becomes 100, and no other check applies.
            If value = Nothing Then value = 100
            Me._drRandLinks = value
        End Set
    End Property
    Public Property SeitenrandOben() As Int32
        Get
            Return Me._drRandOben
        End Get
        Set(ByVal value As Int32)
            ' A top margin of 0 becomes 150. Bottom margins fall back to 100 in the same way.
            If value = Nothing Then value = 150
            Me._drRandOben = value
        End Set
    End Property
    Public Property SeitenrandUnten() As Int32
        Get
            Return Me._drRandUnten
        End Get
        Set(ByVal value As Int32)
            If value = Nothing Then value = 100
            Me._drRandUnten = value
        End Set
    End Property

    Public Property DruckAusrichtungHorizontal() As String
        Get
            Return Me._drAusrHori
        End Get
        Set(ByVal value As String)
            If value = Nothing Then value = "Zentriert"
            ' Anything other than the two exact texts "Linksbündig" and "Rechtsbündig", including
            ' Nothing, "" and typos, is stored as "Zentriert".
            If value <> "Linksbündig" And value <> "Rechtsbündig" Then value = "Zentriert"
            Me._drAusrHori = value
        End Set
    End Property
    Public Property DruckAusrichtungVertikal() As String
        Get
            Return Me._drAusrVert
        End Get
        Set(ByVal value As String)
            If value = Nothing Then value = "Zentriert"
            ' Only "Oben" and "Unten" survive unchanged, and every other value becomes
            ' "Zentriert".
            If value <> "Oben" And value <> "Unten" Then value = "Zentriert"
            Me._drAusrVert = value
        End Set
    End Property


    '------------------------------------------------------------------
    'Speichern
    Public Property Speichern_Verzeichnis(ByVal index As Int32) As String
        Get
            ' No range check on reading: an index outside 0 to 4 makes the array throw, and
            ' unassigned entries return Nothing.
            Return Me._saveVerz(index)
        End Get
        Set(ByVal value As String)
            If index < 0 Or index > 4 Then Throw New System.ArgumentOutOfRangeException("Wert für Index muss zwischen 0 und 4 einschließlich liegen")
            ' VB treats Nothing as equal to "", so both become the placeholder text that
            ' defaultSettings_setzen also writes for reset directories.
            If value = "" Then value = "Kein Verzeichnis zugewiesen"
            Me._saveVerz(index) = value
        End Set
    End Property
    Public Property Speichern_Ansicht_Filter() As Boolean
        Get
            Return Me._Speichern_Ansicht_Filter
        End Get
        Set(ByVal value As Boolean)
            Me._Speichern_Ansicht_Filter = value
        End Set
    End Property
    Public Property Speichern_Ansicht_Details() As Boolean
        Get
            Return Me._Speichern_Ansicht_Details
        End Get
        Set(ByVal value As Boolean)
            Me._Speichern_Ansicht_Details = value
        End Set
    End Property
    Public Property Speichern_Ansicht_AutoZoom() As Boolean
        Get
            Return Me._Speichern_Ansicht_AutoZoom
        End Get
        Set(ByVal value As Boolean)
            Me._Speichern_Ansicht_AutoZoom = value
        End Set
    End Property
    Public Property Speichern_JPG_Qualitaet() As Int32
        Get
            Return Me._saveJPGQual
        End Get
        Set(ByVal value As Int32)
            ' 0 becomes 75 before clamping, so a quality of 0 cannot be stored. Other values are
            ' clamped to 0 to 100, so 120 gives 100 and -5 gives 0.
            If value = Nothing Then value = 75
            If value < 0 Then value = 0
            If value > 100 Then value = 100
            Me._saveJPGQual = CInt(value)
        End Set
    End Property
    Public Property Speichern_TIF_Komprimierung() As Boolean
        Get
            Return Me._Speichern_TIF_Komprimierung
        End Get
        Set(ByVal value As Boolean)
            Me._Speichern_TIF_Komprimierung = value
        End Set
    End Property
    Public Property Speichern_SplitterPos_ListView() As Single
        Get
            Return Me._saveSplGrdDat
        End Get
        Set(ByVal value As Single)
            ' 0 becomes 182 while the field starts at 240. Any other value below 10 is raised to
            ' 10, so 5 gives 10 and 300 stays 300.
            If value = Nothing Then value = 182
            If value < 10 Then value = 10
            Me._saveSplGrdDat = value
        End Set
    End Property
    Public Property Speichern_SplitterPos_Vorschau() As Single
        Get
            Return Me._saveSplGrdVor
        End Get
        Set(ByVal value As Single)
            ' 0 becomes 300 while the field starts at 425, and values below 10 are raised to 10.
            If value = Nothing Then value = 300
            If value < 10 Then value = 10
            Me._saveSplGrdVor = value
        End Set
    End Property
    Public Property Speichern_IconAnzeige() As Boolean
        Get
            Return Me._Speichern_IconAnzeige
        End Get
        Set(ByVal value As Boolean)
            Me._Speichern_IconAnzeige = value
        End Set
    End Property
    Public Property Speichern_MultiVorlage() As String
        Get
            Return Me._Speichern_MultiVorlage
        End Get
        Set(ByVal value As String)
            Me._Speichern_MultiVorlage = value
        End Set
    End Property
    Public Property Speichern_Explorer_AutoOeffnen() As Boolean
        Get
            Return Me._Speichern_Explorer_AutoOeffnen
        End Get
        Set(ByVal value As Boolean)
            Me._Speichern_Explorer_AutoOeffnen = value
        End Set
    End Property
    Public Property Speichern_Msg_AutoAnzeige() As Boolean
        Get
            Return Me._Speichern_Msg_AutoAnzeige
        End Get
        Set(ByVal value As Boolean)
            Me._Speichern_Msg_AutoAnzeige = value
        End Set
    End Property


    '------------------------------------------------------------------
    'Settings-Fenster
    Public Property FensterProg_Art() As String
        Get
            Return Me._fensterProgArt
        End Get
        Set(ByVal value As String)
            ' Nothing and "" both become "Standard". Any other text is kept without checking.
            If value = Nothing Then
                value = "Standard"
            End If
            Me._fensterProgArt = value
        End Set
    End Property
    Public Property FensterProgPosition_Oben() As Int32
        Get
            Return Me._fensterProgPosOben
        End Get
        Set(ByVal value As Int32)
            ' For Int32, Nothing is 0, so this only maps 0 to 0 and leaves every value unchanged.
            ' Negative positions are accepted as given.
            If value = Nothing Then value = 0
            Me._fensterProgPosOben = CInt(value)
        End Set
    End Property
    Public Property FensterProgPosition_Links() As Int32
        Get
            Return Me._fensterProgPosLinks
        End Get
        Set(ByVal value As Int32)
            If value = Nothing Then value = 0
            Me._fensterProgPosLinks = CInt(value)
        End Set
    End Property
    Public Property FensterProg_Breite() As Int32
        Get
            Return Me._fensterProgBreite
        End Get
        Set(ByVal value As Int32)
            ' A width of 0 falls back to 650. There is no other limit.
            If value = Nothing Then value = 650
            Me._fensterProgBreite = CInt(value)
        End Set
    End Property
    Public Property FensterProg_Hoehe() As Int32
        Get
            Return Me._fensterProgHoehe
        End Get
        Set(ByVal value As Int32)
            ' A height of 0 falls back to 540. There is no other limit.
            If value = Nothing Then value = 540
            Me._fensterProgHoehe = CInt(value)
        End Set
    End Property
    Public Property FensterSavePosition_Oben() As Int32
        Get
            Return Me._fensterSavePosOben
        End Get
        Set(ByVal value As Int32)
            If value = Nothing Then value = 0
            Me._fensterSavePosOben = CInt(value)
        End Set
    End Property
    Public Property FensterSavePosition_Links() As Int32
        Get
            Return Me._fensterSavePosLinks
        End Get
        Set(ByVal value As Int32)
            If value = Nothing Then value = 0
            Me._fensterSavePosLinks = CInt(value)
        End Set
    End Property
    Public Property FensterSave_Breite() As Int32
        Get
            Return Me._fensterSaveBreite
        End Get
        Set(ByVal value As Int32)
            ' A width of 0 falls back to 750. The positions of this window accept any value, like
            ' those of the settings window.
            If value = Nothing Then value = 750
            Me._fensterSaveBreite = CInt(value)
        End Set
    End Property
    Public Property FensterSave_Hoehe() As Int32
        Get
            Return Me._fensterSaveHoehe
        End Get
        Set(ByVal value As Int32)
            ' A height of 0 falls back to 600.
            If value = Nothing Then value = 600
            Me._fensterSaveHoehe = CInt(value)
        End Set
    End Property
    '------------------------------------------------------------------
    Public Property UndoAnzahl() As Int32
        Get
            ' Stored without any check in _UndoAnzahl. That field starts at 0 until group 0 of
            ' defaultSettings_setzen writes 10.
            Return Me._UndoAnzahl
        End Get
        Set(ByVal value As Int32)
            Me._UndoAnzahl = value
        End Set
    End Property
    Private _UndoAnzahl As Int32

    Public Property AutoKopie() As Boolean
        Get
            Return Me._AutoKopie
        End Get
        Set(ByVal value As Boolean)
            Me._AutoKopie = value
        End Set
    End Property
    Private _AutoKopie As Boolean

    Public Property AutoRegister() As Boolean
        Get
            Return Me._AutoRegister
        End Get
        Set(ByVal value As Boolean)
            Me._AutoRegister = value
        End Set
    End Property
    Private _AutoRegister As Boolean

    Public Property AutoSpeichernDialog() As Boolean
        Get
            Return Me._AutoSpeichernDialog
        End Get
        Set(ByVal value As Boolean)
            Me._AutoSpeichernDialog = value
        End Set
    End Property
    Private _AutoSpeichernDialog As Boolean

    Public Property AutoMinimierung() As Boolean
        Get
            Return Me._AutoMinimierung
        End Get
        Set(ByVal value As Boolean)
            Me._AutoMinimierung = value
        End Set
    End Property
    Private _AutoMinimierung As Boolean

    Private _CursorJaNein As Boolean
    Private _CountDownJaNein As Boolean = True

    Private _RahmenTransparent As Boolean = True
    Private _RahmenAusschnittOhneLinien As Boolean = True
    Private _GitterAuto As Boolean = True
    Private _MagnetMax_2terPunkt As Boolean = True
    Private _RegVorschau As Boolean
    Private _RegVorschUnten As Boolean
    Private _RissEinstSpeichern As Boolean
    Private _RissLinieAuswahl As String = "Ohne Bereich)"
    Private _NurPrimaer As Boolean
    Private _ScreenshotArt As String = "Screen"
    Private _Anzeige_ElementScreenshot As Boolean
    Private _Anzeige_Minimieren As Boolean

    Private _CountDownAnzeige As Boolean = True
    Private _Speichern_Ansicht_Filter As Boolean = True
    Private _Speichern_Ansicht_Details As Boolean = True
    Private _Speichern_Ansicht_AutoZoom As Boolean = True
    Private _Speichern_TIF_Komprimierung As Boolean
    Private _Speichern_IconAnzeige As Boolean
    Private _Speichern_MultiVorlage As String = ""
    Private _Speichern_Explorer_AutoOeffnen As Boolean
    Private _Speichern_Msg_AutoAnzeige As Boolean

    ''' <summary>
    ''' Fills HotKeyListe with the labels offered as key choices and their key codes. Hashtable.Add
    ''' throws ArgumentException for a key that is already present, so this can run only once per
    ''' instance unless the table is cleared first. The two-digit prefixes are what
    ''' HotKeysValidieren reads.
    ''' </summary>
    Public Sub HotKeyListe_initialisieren()
        With HotKeyListe
            ' "00 - KEINE" maps to Keys.Pause, the same code as "03 - Pause". HotKeysValidieren
            ' rejects it in active rows by its "00" prefix, so an active row cannot keep it.
            .Add("00 - KEINE", System.Windows.Forms.Keys.Pause)
            .Add("03 - Pause", System.Windows.Forms.Keys.Pause)
            .Add("51 - Escape", System.Windows.Forms.Keys.Escape)
            .Add("50 - Leertaste", System.Windows.Forms.Keys.Space)
            .Add("08 - Bild Auf", System.Windows.Forms.Keys.PageUp)
            .Add("09 - Bild Ab", System.Windows.Forms.Keys.PageDown)
            .Add("07 - Ende", System.Windows.Forms.Keys.[End])
            .Add("06 - Pos1", System.Windows.Forms.Keys.Home)
            .Add("10 - Pfeil Links", System.Windows.Forms.Keys.Left)
            .Add("11 - Pfeil Oben", System.Windows.Forms.Keys.Up)
            .Add("12 - Pfeil Rechts", System.Windows.Forms.Keys.Right)
            .Add("13 - Pfeil Unten", System.Windows.Forms.Keys.Down)
            .Add("01 - Druck", System.Windows.Forms.Keys.PrintScreen)
            .Add("04 - Einfg", System.Windows.Forms.Keys.Insert)
            .Add("05 - Entf", System.Windows.Forms.Keys.Delete)
            .Add("14 - 0", System.Windows.Forms.Keys.D0)
            .Add("15 - 1", System.Windows.Forms.Keys.D1)
            .Add("16 - 2", System.Windows.Forms.Keys.D2)
            .Add("17 - 3", System.Windows.Forms.Keys.D3)
            .Add("18 - 4", System.Windows.Forms.Keys.D4)
            .Add("19 - 5", System.Windows.Forms.Keys.D5)
            .Add("20 - 6", System.Windows.Forms.Keys.D6)
            .Add("21 - 7", System.Windows.Forms.Keys.D7)
            .Add("22 - 8", System.Windows.Forms.Keys.D8)
            .Add("23 - 9", System.Windows.Forms.Keys.D9)
            .Add("24 - A", System.Windows.Forms.Keys.A)
            .Add("25 - B", System.Windows.Forms.Keys.B)
            .Add("26 - C", System.Windows.Forms.Keys.C)
            .Add("27 - D", System.Windows.Forms.Keys.D)
            .Add("28 - E", System.Windows.Forms.Keys.E)
            .Add("29 - F", System.Windows.Forms.Keys.F)
            .Add("30 - G", System.Windows.Forms.Keys.G)
            .Add("31 - H", System.Windows.Forms.Keys.H)
            .Add("32 - I", System.Windows.Forms.Keys.I)
            .Add("33 - J", System.Windows.Forms.Keys.J)
            .Add("34 - K", System.Windows.Forms.Keys.K)
            .Add("35 - L", System.Windows.Forms.Keys.L)
            .Add("36 - M", System.Windows.Forms.Keys.M)
            .Add("37 - N", System.Windows.Forms.Keys.N)
            .Add("38 - O", System.Windows.Forms.Keys.O)
            .Add("39 - P", System.Windows.Forms.Keys.P)
            .Add("40 - Q", System.Windows.Forms.Keys.Q)
            .Add("41 - R", System.Windows.Forms.Keys.R)
            .Add("42 - S", System.Windows.Forms.Keys.S)
            .Add("43 - T", System.Windows.Forms.Keys.T)
            .Add("44 - U", System.Windows.Forms.Keys.U)
            .Add("45 - V", System.Windows.Forms.Keys.V)
            .Add("46 - W", System.Windows.Forms.Keys.W)
            .Add("47 - X", System.Windows.Forms.Keys.X)
            .Add("48 - Y", System.Windows.Forms.Keys.Y)
            .Add("49 - Z", System.Windows.Forms.Keys.Z)
            .Add("52 - F1", System.Windows.Forms.Keys.F1)
            .Add("53 - F2", System.Windows.Forms.Keys.F2)
            .Add("54 - F3", System.Windows.Forms.Keys.F3)
            .Add("55 - F4", System.Windows.Forms.Keys.F4)
            .Add("56 - F5", System.Windows.Forms.Keys.F5)
            .Add("57 - F6", System.Windows.Forms.Keys.F6)
            .Add("58 - F7", System.Windows.Forms.Keys.F7)
            .Add("59 - F8", System.Windows.Forms.Keys.F8)
            .Add("60 - F9", System.Windows.Forms.Keys.F9)
            .Add("61 - F10", System.Windows.Forms.Keys.F10)
            .Add("62 - F11", System.Windows.Forms.Keys.F11)
            .Add("63 - F12", System.Windows.Forms.Keys.F12)
            .Add("02 - Rollen", System.Windows.Forms.Keys.Scroll)
        End With
    End Sub

    '------------------------------------------------------------------
    'Standardeinstellungen
    Public Sub defaultSettings_setzen(ByVal ind As Int32)
        ' Resets one group of settings chosen by ind. Numbers without a Case, such as 8, change
        ' nothing. Values go through the property setters, so their rules still apply: for
        ' example, GitterProzent = 500 passes the 200 floor and Magnetbereich = 20 stays inside 1
        ' to 50. Group 99 covers only the settings listed under it, not the other groups.
        Select Case ind
            Case 0  'Allgemein
                AutoMinimierung = False
                EinstellungenAutoSpeichern = True
                NurPrimaer = False
                Abfrage_ungespeicherteGrafiken = True

                AutoKopie = False
                AutoRegister = True
                AutoSpeichernDialog = False

                SettingsPfad_Standard = True
                ' Points the settings location at the application's own directory through the
                ' Visual Basic My namespace.
                SettingsPfad = My.Application.Info.DirectoryPath

                'Anzeigen, Druckbild, etc.
                DruckAusrichtungHorizontal = "Zentriert"
                DruckAusrichtungVertikal = "Zentriert"
                SeitenrandLinks = 150
                SeitenrandRechts = 100
                SeitenrandOben = 150
                SeitenrandUnten = 100


                UndoAnzahl = 10

            Case 1  'Zwischenspeicher / Sonstiges
                Anzeige_ElementScreenshot = False
                ' 100 lies within 0 to 5000, so Aktualisierungsrate stores it rather than
                ' resetting to 50.
                Aktualisierungsrate = 100

            Case 2  'Speichern
                '--------------------------------------------------------
                Speichern_JPG_Qualitaet = 75
                Speichern_TIF_Komprimierung = False
                Dateiformat = ".bmp"
                DateiformatSpeichern = False
                ' Group 2 writes the user's documents folder, while group 99 writes the pictures
                ' folder to the same setting.
                StandardVerzeichnis = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
                StandardVerzeichnisSpeichern = False
                Speichern_IconAnzeige = False

            Case 3  'Fadenkreuz / Rahmen / Bereich / Linie

                ZoomOptimal = True
                ZoomOptimal_bis100 = False
                Lupe = False
                CursorAnzeige = True

                FadenkreuzFarbe = Color.Red

                RahmenFarbe = Color.Red
                RahmenTransparent = True
                RahmenAusschnittOhneLinien = True

                GitterAuto = True
                GitterProzent = 500
                GitterFarbe = Color.Gray

                Magnetbereich = 20
                MagnetMax_2terPunkt = True

                RissEinstSpeichern = False
                RissLinieAuswahl = "&Ohne Bereich und Linie"
                RissBereichGroesse = 10
                RissLinieDicke = 1
                RissLinieFarbe = Color.Black
                RissLinieFuell = Color.White

            Case 4  'Buttons / Fenster

                Anzeige_Minimieren = False

                'Programmfenster
                FensterProg_Art = "Standard"
                FensterProgPosition_Oben = 50
                FensterProgPosition_Links = 50
                ' Width 800 is written here, while the field starts at 650 and the setter's zero
                ' fallback is also 650.
                FensterProg_Breite = 800
                FensterProg_Hoehe = 540

                'ScreenShot-Fenster
                FensterSavePosition_Oben = 50
                FensterSavePosition_Links = 50
                FensterSave_Breite = 750
                FensterSave_Hoehe = 600

                'SpeicherFenster
                Speichern_SplitterPos_ListView = 240
                Speichern_SplitterPos_Vorschau = 425

                RegVorschau = True
                RegVorschHoehe = 75
                ' 100 lies inside the 50 to 150 range of RegVorschBreite, so it is stored as
                ' given, as is the height of 75.
                RegVorschBreite = 100
                RegVorschFarbe = Color.LightGray
                RegVorschUnten = False

            Case 5  'Symbolleisten
                SymbolleisteStandard = True
                SymbolleisteAnsicht = True
                SymbolleisteGrafik = True
                SymbolleisteRahmen = True
                ' Each toolbar gets an x, a y and an area code. Toolbars 2 and 3 use area 1, and
                ' toolbars 0, 1 and 4 use area 0.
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

            Case 6  'Ext-Programme
                ' All nine entries are blanked. The ExtProg setter stores "" as is, so every entry
                ' reads back as an empty string afterwards.
                ExtProg(0, 0) = ""
                ExtProg(0, 1) = ""
                ExtProg(0, 2) = ""
                ExtProg(1, 0) = ""
                ExtProg(1, 1) = ""
                ExtProg(1, 2) = ""
                ExtProg(2, 0) = ""
                ExtProg(2, 1) = ""
                ExtProg(2, 2) = ""
            Case 7
                ' Every capture kind ends up inactive, with no modifiers and the "00 - KEINE"
                ' label. HotKeysValidieren accepts this state because no row is active.
                HotKey(0, 0) = "False"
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
            Case 99  'Alle
                ScreenshotArt = "Screen"

                CursorJaNein = False
                CountDownJaNein = True
                ' 5 lies within the 0 to 100 range of CountDownZeit and 0.4 within that of
                ' CountDownAbblendzeit, so both are stored unchanged.
                CountDownZeit = 5
                CountDownAnzeige = True
                CountDownAbblendzeit = 0.4

                Dateiformat = ".bmp"
                StandardVerzeichnis = Environment.GetFolderPath(Environment.SpecialFolder.MyPictures)

                ' Only directories 0 to 2 are reset, and entries 3 and 4 keep whatever they held.
                Speichern_Verzeichnis(0) = "Kein Verzeichnis zugewiesen"
                Speichern_Verzeichnis(1) = "Kein Verzeichnis zugewiesen"
                Speichern_Verzeichnis(2) = "Kein Verzeichnis zugewiesen"

                Speichern_Ansicht_Filter = True
                Speichern_Ansicht_AutoZoom = True
                Speichern_Ansicht_Details = True


        End Select
    End Sub

End Class
