''' <summary>
''' Shows a countdown with a progress bar, optionally fully transparent, at a given screen position,
''' and reports its outcome through Tag. The constructor stores the countdown in seconds and turns
''' the fade time from seconds into milliseconds. Load places the form and starts the timer. Each
''' tick adds the timer interval in seconds, e.g. 100 ms adds 0.1, until the maximum is reached. The
''' form then hides, waits the fade time, and sets Tag to "CD", or to "ProblemMTasten" if a mouse
''' button is held. Space sets Tag to "0" after the same wait, Esc sets "Esc" at once, and both
''' close the form.
''' </summary>
Public Class frm_CountDown

    Public Sub New(ByVal CountDownZeit As Integer, ByVal Abblendzeit As Single, ByVal Sichtbar As Boolean, ByVal position As System.Drawing.Point)

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        _sichtbar = Sichtbar
        _pos = position
        If _sichtbar = False Then
            Me.AllowTransparency = True
            Me.Opacity = 0
        End If

        ' CountDownzeit und Abblendzeit zuweisen
        _cd = CountDownZeit
        If Abblendzeit = 0 Then
            _abbl = 0
        Else
            _abbl = Abblendzeit
        End If
        _abbl = Abblendzeit * 1000

        'ProgressBar parametrisieren
        prg_CD.Maximum = _cd
        prg_CD.Value = 0

        'Lablel konfigurieren
        lbl_SekMax.Text = _cd.ToString("##0.0")

    End Sub
    Private _cd As Integer = 0
    Private _abbl As Single = 0
    Private _akt As Single = 0
    Private _sichtbar As Boolean = True
    Private _pos As System.Drawing.Point


    Private Sub frm_CountDown_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        lbl_Tastatur.Visible = True
    End Sub

    Private Sub frm_CountDown_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus
        lbl_Tastatur.Visible = False
    End Sub


    Private Sub frm_CountDown_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ChrW(Keys.Space) Then 'Space = CountDown abbrechen
            Me.Tag = "0"
            Me.Hide()
            System.Threading.Thread.Sleep(CInt(_abbl)) 'Zeit geben, damit das Screenshotfenster wieder sichtbar werden kann.
            Me.Close()
        ElseIf e.KeyChar = ChrW(Keys.Escape) Then 'ESC = ScreenShot abbrechen
            Me.Tag = "Esc"
            Me.Close()
        End If

    End Sub

 
    Private Sub frm_CountDown_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = _pos.Y
        Me.Left = _pos.X
        tm.Enabled = True
        tm.Start()
    End Sub


    Private Sub tm_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tm.Tick

        _akt = _akt + (tm.Interval / 1000)

        If _akt >= prg_CD.Maximum Then
            Me.Hide()
            System.Threading.Thread.Sleep(CInt(_abbl)) 'Zeit geben, damit das Screenshotfenster wieder sichtbar werden kann.
            If Control.MouseButtons = System.Windows.Forms.MouseButtons.None Then
                Me.Tag = "CD"
            Else
                Me.Tag = "ProblemMTasten"
            End If
            Me.Close()
        Else
            prg_CD.Value = CInt(_akt)
        End If

    End Sub
End Class
