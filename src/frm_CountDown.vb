Public Class Frm_CountDown
    'Vars
    Dim _cd As Integer = 0  '- Gesamtwert mit Millisekunden
    Dim _abbl As Single = 0 '- Abblendzeit Rückseite
    Dim _akt As Single = 0  '- Aktueller Wert zum Zählen
    Dim _sichtbar As Boolean = True 'CD im Sichtbaren Bereich
    Dim _pos As Point       '- Ort, an dem der Hide-Effekt läuft


    Public Sub New(ByVal CountDownZeit As Integer, ByVal Abblendzeit As Single, ByVal Sichtbar As Boolean, ByVal position As Point)
        ' This call is required by the designer.
        InitializeComponent()

        'Form soll unterschiedlich angezeigt werden, je nach dem, ob CD 
        'im Onscreen- oder im Offscreenbereich ausgeführt werden soll.
        _sichtbar = Sichtbar
        _pos = position
        ' With Opacity 0 the countdown still runs, but nothing is seen.
        If _sichtbar = False Then
            Me.AllowTransparency = True
            Me.Opacity = 0
        End If

        _cd = CountDownZeit
        If Abblendzeit = 0 Then
            _abbl = 0
        Else
            _abbl = Abblendzeit
        End If
        '.- Sekunden zu Millisekunden
        _abbl = Abblendzeit * 1000

        'Bereich der ProgressBar anpassen!
        prg_CD.Maximum = _cd
        prg_CD.Value = 0

        'Label mit der Zeit ausstatten!
        lbl_SekMax.Text = _cd.ToString("##0.0")

    End Sub

    'Anzeigen des sonst dezenten Eingabe-Labels
    Private Sub Frm_CountDown_GotFocus(sender As Object, e As EventArgs) Handles Me.GotFocus
        ' The key hint shows only while the form has focus.
        lbl_Tastatur.Visible = True
    End Sub
    Private Sub Frm_CountDown_LostFocus(sender As Object, e As EventArgs) Handles Me.LostFocus
        lbl_Tastatur.Visible = False
    End Sub

    Private Sub Frm_CountDown_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        Select Case e.KeyChar
            'Abbruch des Countdowns!
            Case " "
                Me.Tag = "0"
                Me.Hide()
                System.Threading.Thread.Sleep(_abbl)
                Me.Close()

            'Abbrechen von CountDown und Screenshot
            Case ChrW(Keys.Escape)
                ' Escape closes at once, without the fade wait.
                Me.Tag = "Esc"
                Me.Close()

        End Select


    End Sub

    Private Sub Frm_CountDown_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '.- Report: Countdown
        '.- Arbeitet ganz ohne Art von Triggern!
        '!!! Timer verwenden, um abzuwarten!
        '!!! ProgressBar auf die Zeitspanne einstellen > erledigt

        'Ort der Anzeige bestimmen und Countdown bei Anzeige des Forms starten!
        Me.Top = _pos.Y
        Me.Left = _pos.X
        '.- Benötigte Werte sind da => Los geht's!
        tm.Enabled = True
        tm.Start()

    End Sub

    Private Sub Tm_Tick(sender As Object, e As EventArgs) Handles tm.Tick
        'Zeit hochzählen, solange wie er unter Max ist!
        _akt += tm.Interval / 1000
        ' Each tick adds Interval/1000 seconds, so with the default 100 ms interval a
        ' CountDownZeit of 5 ends after 50 ticks; a CountDownZeit of 0 ends on the first tick.
        If _akt >= prg_CD.Maximum Then
            'ProgressBar ist voll ausgezählt!
            Me.Hide()
            ' The form is hidden before this blocking wait, so it is off screen during the fade
            ' time (_abbl, in milliseconds); the mouse check runs only after the wait.
            System.Threading.Thread.Sleep(_abbl)
            'Tag des Forms für Ergebnis auswerten:
            If System.Windows.Forms.Control.MouseButtons = 0 Then
                ' The caller reads Tag: "CD" means finished with no mouse button held.
                Me.Tag = "CD"
            Else
                'Problem mit den Mausklicks! > Screenshot darf NICHT automatisch angezeigt werden!
                '!!! .- Klickanzähler ist schon im Hauptprogramm vorhanden und überwacht die Klicks!
                Me.Tag = "ProblemMTasten"
            End If

            Me.Close()
        Else
            'ProgressBar-Wert noch höher setzen!
            prg_CD.Value = _akt
        End If

    End Sub
End Class
