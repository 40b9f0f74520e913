Imports System.Collections.ObjectModel
Imports System.Reflection
Imports System.Threading
Imports Microsoft.VisualBasic.ApplicationServices

''' <summary>
''' Führt die Formulare der Tests auf einem STA-Thread mit Nachrichtenschleife aus, so wie das
''' Programm selbst, und beantwortet modale Dialoge der Reihe nach.
''' </summary>
Public Module Oberflaeche
    Private _ctrl As Control
    Private ReadOnly _antworten As New List(Of Func(Of Form, Boolean))
    Private ReadOnly _inArbeit As New HashSet(Of Form)
    Private _timer As Windows.Forms.Timer

    ''' <summary>Titel der Dialoge, die ohne erwartete Antwort erschienen und abgebrochen wurden.</summary>
    Public ReadOnly Unerwartet As New List(Of String)

    Private Sub Starten()
        If _ctrl IsNot Nothing Then Return
        Dim bereit As New ManualResetEvent(False)
        Dim t As New Thread(Sub()
                                _ctrl = New Control()
                                _ctrl.CreateControl()
                                Dim h As IntPtr = _ctrl.Handle
                                _timer = New Windows.Forms.Timer With {.Interval = 50}
                                AddHandler _timer.Tick, AddressOf Pruefen
                                _timer.Start()
                                bereit.Set()
                                Application.Run()
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.IsBackground = True
        t.Start()
        bereit.WaitOne()
    End Sub

    ''' <summary>Führt die Aktion auf dem Oberflächen-Thread aus und gibt ihre Ausnahme weiter.</summary>
    Public Sub Ausfuehren(aktion As Action)
        Starten()
        Dim fehler As Exception = Nothing
        Dim ar = _ctrl.BeginInvoke(Sub()
                                       Try
                                           aktion()
                                       Catch ex As Exception
                                           fehler = ex
                                       End Try
                                   End Sub)
        If Not ar.AsyncWaitHandle.WaitOne(TimeSpan.FromSeconds(90)) Then Throw New TimeoutException("Oberfläche antwortet nicht; offene Dialoge: " & String.Join(", ", Unerwartet))
        If fehler IsNot Nothing Then Throw New Exception(fehler.ToString, fehler)
    End Sub

    Public Function Ausfuehren(Of T)(f As Func(Of T)) As T
        Dim erg As T
        Ausfuehren(Sub() erg = f())
        Return erg
    End Function

    ''' <summary>Antworten für die nächsten modalen Dialoge, in dieser Reihenfolge.</summary>
    Public Sub Antworten(ParamArray antwort() As Func(Of Form, Boolean))
        SyncLock _antworten
            For Each a In antwort
                _antworten.Add(a)
            Next
        End SyncLock
    End Sub

    Public ReadOnly Property OffeneAntworten As Integer
        Get
            SyncLock _antworten
                Return _antworten.Count
            End SyncLock
        End Get
    End Property

    ''' <summary>Klickt im Dialog den Knopf mit diesem Text.</summary>
    Public Function Knopf(text As String) As Func(Of Form, Boolean)
        Return Function(f)
                   Dim b = Steuerelemente(f).OfType(Of Button).FirstOrDefault(Function(x) x.Text.Replace("&", "") = text)
                   If b Is Nothing Then Return False
                   If b.DialogResult <> DialogResult.None Then f.DialogResult = b.DialogResult Else b.PerformClick()
                   Return True
               End Function
    End Function

    ''' <summary>Schließt den Dialog mit diesem Ergebnis (auch MessageBox); merkt sich seinen Titel.</summary>
    Public Function Ergebnis(wert As DialogResult, Optional titel As List(Of String) = Nothing) As Func(Of Form, Boolean)
        Return Function(f)
                   If titel IsNot Nothing Then titel.Add(f.Text)
                   f.DialogResult = wert
                   Return True
               End Function
    End Function

    ''' <summary>Lässt einen Dialog dieses Typs sich selbst schließen.</summary>
    Public Function Abwarten(Of TForm As Form)() As Func(Of Form, Boolean)
        Return Function(f) TypeOf f Is TForm
    End Function

    ''' <summary>Lässt den Test mit dem Dialog arbeiten; die Aktion schließt ihn selbst.</summary>
    Public Function Mit(Of TForm As Form)(aktion As Action(Of TForm)) As Func(Of Form, Boolean)
        Return Function(f)
                   If TypeOf f IsNot TForm Then Return False
                   aktion(CType(f, TForm))
                   Return True
               End Function
    End Function

    Public Iterator Function Steuerelemente(c As Control) As IEnumerable(Of Control)
        For Each k As Control In c.Controls
            Yield k
            For Each u In Steuerelemente(k)
                Yield u
            Next
        Next
    End Function

    Private Sub Pruefen(sender As Object, e As EventArgs)
        Dim f As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(x) x.Modal AndAlso x.Visible)
        If f Is Nothing OrElse _inArbeit.Contains(f) Then Return
        Dim a As Func(Of Form, Boolean) = Nothing
        SyncLock _antworten
            If _antworten.Count > 0 Then a = _antworten(0) : _antworten.RemoveAt(0)
        End SyncLock
        If a Is Nothing Then
            'unerwarteter Dialog: abbrechen, oder mit OK schließen, wenn er kein Abbrechen kennt
            Unerwartet.Add(f.Text)
            Dim abbrechen As Boolean = f.CancelButton IsNot Nothing OrElse Steuerelemente(f).OfType(Of Button).Any(Function(b) b.DialogResult = DialogResult.Cancel)
            f.DialogResult = If(abbrechen, DialogResult.Cancel, DialogResult.OK)
            Return
        End If
        'Jeder Dialog wird einmal beantwortet. Die Antwort läuft nach dem Tick (Mono ruft den
        'Timer nicht erneut auf, solange ein Tick läuft), damit sie selbst Dialoge öffnen darf.
        _inArbeit.Add(f)
        _ctrl.BeginInvoke(Sub() Beantworten(f, a))
    End Sub

    Private Sub Beantworten(f As Form, a As Func(Of Form, Boolean))
        Try
            If Not a(f) Then
                _inArbeit.Remove(f)
                SyncLock _antworten
                    _antworten.Insert(0, a)
                End SyncLock
            End If
        Catch ex As Exception
            Unerwartet.Add("Fehler in Antwort auf '" & f.Text & "': " & ex.Message)
            f.DialogResult = DialogResult.Cancel
        End Try
    End Sub

    ''' <summary>
    ''' Startet das Hauptfenster wie das Programm: Standardinstanz, Einstellungsordner als
    ''' Kommandozeilenargument.
    ''' </summary>
    Public Function ProgrammStarten(settOrdner As String, ParamArray weitere() As String) As Global.JaldaVo.Frm_JaldaVo
        'ein Hauptfenster, das ein fehlgeschlagener Test offen ließ, zuerst beenden
        Dim offen = Ausfuehren(Function() Application.OpenForms.OfType(Of Global.JaldaVo.Frm_JaldaVo).FirstOrDefault)
        If offen IsNot Nothing Then
            Dim wartend As List(Of Func(Of Form, Boolean))
            SyncLock _antworten
                wartend = _antworten.ToList
            End SyncLock
            Beenden(offen)
            Antworten(wartend.ToArray)
        End If
        Return Ausfuehren(Function()
                              Dim app = Global.JaldaVo.My.MyProject.Application
                              Dim args As New List(Of String) From {settOrdner}
                              args.AddRange(weitere)
                              GetType(ConsoleApplicationBase).GetProperty("InternalCommandLine", BindingFlags.NonPublic Or BindingFlags.Instance).
                                  SetValue(app, New ReadOnlyCollection(Of String)(args))
                              Global.JaldaVo.My.MyProject.Forms.Frm_JaldaVo = Nothing
                              Dim frm = Global.JaldaVo.My.MyProject.Forms.Frm_JaldaVo
                              frm.Show()
                              Return frm
                          End Function)
    End Function

    ''' <summary>Erster Start in einem neuen Ordner (Standardeinstellungen), optional mit einer Grafik.</summary>
    Public Function ErsterStart(ParamArray bilder() As String) As Global.JaldaVo.Frm_JaldaVo
        Return ErsterStartIn(NeuerOrdner(), bilder)
    End Function

    ''' <summary>Erster Start mit diesem Einstellungsordner: die Standardeinstellungen werden bestätigt.</summary>
    Public Function ErsterStartIn(ordner As String, ParamArray bilder() As String) As Global.JaldaVo.Frm_JaldaVo
        Unerwartet.Clear()
        Antworten(Knopf("Ja"))
        Return ProgrammStarten(ordner, bilder)
    End Function

    ''' <summary>Bildschirm-Screenshot ohne Countdown, auf Wunsch in ein neues Register.</summary>
    Public Sub Screenshot(frm As Global.JaldaVo.Frm_JaldaVo, Optional neuesRegister As Boolean = False)
        Antworten(Abwarten(Of Global.JaldaVo.frm_CountDown)())
        Ausfuehren(Sub()
                       If neuesRegister Then frm.mnu_DatNeuReg.PerformClick()
                       frm.chk_CountDown.Checked = False
                       frm.btn_copyscreen.PerformClick()
                   End Sub)
    End Sub

    ''' <summary>Die Grafik im aktuellen Register.</summary>
    Public Function AktuelleGrafik(frm As Global.JaldaVo.Frm_JaldaVo) As Image
        Return Ausfuehren(Function() CType(frm.tab_scr.SelectedTab.Controls(0).Controls(0), PictureBox).Image)
    End Function

    ''' <summary>Mausereignis (Down, Move, Up) an einem Steuerelement, wie es das Programm erhält.</summary>
    Public Sub Maus(ctrl As Control, art As String, x As Integer, y As Integer)
        Dim m = GetType(Control).GetMethod("OnMouse" & art, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        m.Invoke(ctrl, {New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)})
    End Sub

    ''' <summary>Dateien auf das Hauptfenster ziehen und ablegen (DragDrop).</summary>
    Public Sub Ablegen(frm As Form, ParamArray dateien() As String)
        Dim m = GetType(Control).GetMethod("OnDragDrop", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Ausfuehren(Sub() m.Invoke(frm, {New DragEventArgs(New DataObject(DataFormats.FileDrop, dateien), 0, 0, 0, DragDropEffects.Link, DragDropEffects.Link)}))
    End Sub

    ''' <summary>Doppelklick auf ein Steuerelement, wie es das Programm erhält.</summary>
    Public Sub Doppelklick(ctrl As Control)
        GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(ctrl, {EventArgs.Empty})
    End Sub

    ''' <summary>Tastendruck (KeyPress) an ein Formular.</summary>
    Public Sub Taste(frm As Form, zeichen As Char)
        Dim m = GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        m.Invoke(frm, {New KeyPressEventArgs(zeichen)})
    End Sub

    ''' <summary>Die Grafikfläche (PixelBox) des aktuellen Registers.</summary>
    Public Function Flaeche(frm As Global.JaldaVo.Frm_JaldaVo) As PictureBox
        Return Ausfuehren(Function() CType(frm.tab_scr.SelectedTab.Controls(0).Controls(0), PictureBox))
    End Function

    ''' <summary>Offenes, nicht modales Formular dieses Typs (oder Nothing).</summary>
    Public Function OffenesFormular(Of TForm As Form)() As TForm
        Return Ausfuehren(Function() Application.OpenForms.OfType(Of TForm).LastOrDefault)
    End Function

    ''' <summary>
    ''' Beendet das Programm über Datei > Beenden; die Frage nach ungespeicherten Grafiken wird mit
    ''' OK beantwortet. Übrige Antworten verfallen.
    ''' </summary>
    Public Sub Beenden(frm As Global.JaldaVo.Frm_JaldaVo)
        SyncLock _antworten
            _antworten.Clear()
        End SyncLock
        If frm Is Nothing OrElse frm.IsDisposed Then Return
        Antworten(Knopf("OK"))
        Ausfuehren(Sub() frm.mnu_DatBeenden.PerformClick())
        SyncLock _antworten
            _antworten.Clear()
        End SyncLock
    End Sub

    Public Function NeuerOrdner() As String
        Dim d As String = Path.Combine(Path.GetTempPath(), "jaldavo_test_" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(d)
        Return d
    End Function
End Module

Public Module Testdaten
    ''' <summary>Legt eine farbige PNG-Datei an, die das Programm öffnen kann.</summary>
    Public Function BildDatei(ordner As String, breite As Integer, hoehe As Integer, Optional name As String = "bild.png") As String
        Dim pfad As String = Path.Combine(ordner, name)
        Using bmp As New Bitmap(breite, hoehe)
            For x As Integer = 0 To breite - 1
                For y As Integer = 0 To hoehe - 1
                    bmp.SetPixel(x, y, Color.FromArgb(255, (x * 7) Mod 256, (y * 5) Mod 256, ((x + y) * 3) Mod 256))
                Next
            Next
            bmp.Save(pfad, Imaging.ImageFormat.Png)
        End Using
        Return pfad
    End Function
End Module
