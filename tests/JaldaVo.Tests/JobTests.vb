Imports JaldaVo

''' <summary>Die übrigen Aufgaben des Programms, je ein Test über das Hauptfenster.</summary>
<Collection("Oberflaeche")>
Public Class JobTests

    <Fact>
    Public Sub Optionen_OK_uebernimmt_Einstellung()
        Dim frm = ErsterStart()
        Dim zurueckgesetzt As Boolean
        Dim titel As New List(Of String)
        Dim offen As Boolean
        ' Registered before the click at 306, because the options dialog and its messages open
        ' during that click; the callback then drives the dialog from inside.
        Antworten(Mit(Of Frm_Opt)(Sub(o)
                                      'Tastenkombination ohne Taste: Meldung, der Dialog bleibt offen
                                      Dim geschlossen As Boolean
                                      ' The flag turns true only if the first OK closes the
                                      ' dialog; offen keeps its negation and is checked at 307.
                                      AddHandler o.FormClosed, Sub() geschlossen = True
                                      o.chk_HKScrOK.Checked = True
                                      o.cbo_HKScrHotKey.SelectedIndex = 0
                                      ' The warning about a hotkey without a key is answered with
                                      ' OK, and its title becomes the first "Problem" expected at
                                      ' 309.
                                      Antworten(Ergebnis(DialogResult.OK, titel))
                                      o.btn_OK.PerformClick()
                                      offen = Not geschlossen
                                      o.chk_HKScrOK.Checked = False
                                      'Alle Kategorien zurücksetzen: Standard (Abfrage an); MS Paint gibt es hier nicht
                                      o.chk_AllgAbfrGrafik.Checked = False
                                      ' Two answers for btn_ZurAlle: first the confirmation
                                      ' "Einstellungen zurücksetzen?", then a message titled
                                      ' "Problem", which gives the second and third titles at 309.
                                      Antworten(Ergebnis(DialogResult.OK, titel), Ergebnis(DialogResult.OK, titel))
                                      o.btn_ZurAlle.PerformClick()
                                      zurueckgesetzt = o.chk_AllgAbfrGrafik.Checked
                                      ' Cleared again before the final OK, so the saved setting
                                      ' has no query for unsaved graphics; the quit at 312 relies
                                      ' on this.
                                      o.chk_AllgAbfrGrafik.Checked = False
                                      o.btn_OK.PerformClick()
                                  End Sub))
        Ausfuehren(Sub() frm.mnu_ExOptionen.PerformClick())
        Assert.True(offen)
        Assert.True(zurueckgesetzt)
        Assert.Equal({"Problem", "Einstellungen zurücksetzen?", "Problem"}, titel)
        'ungespeicherter Screenshot: ohne Abfrage beendet
        Screenshot(frm)
        Ausfuehren(Sub() frm.mnu_DatBeenden.PerformClick())
        ' The form is disposed straight after Beenden only if no query held it open, which shows
        ' the option from 303 was taken over.
        Assert.True(Ausfuehren(Function() frm.IsDisposed))
        Assert.Empty(Unerwartet)
    End Sub

    <Fact>
    Public Sub Warmstart_oeffnet_gesicherte_Grafik_der_letzten_Sitzung()
        Dim ordner As String = NeuerOrdner()
        Dim frm = ErsterStartIn(ordner)
        Screenshot(frm)
        ' Closing with an unsaved screenshot leaves Sicherung_000.bmp under tempSic in the
        ' settings folder, as checked next.
        Beenden(frm)
        Assert.True(File.Exists(Path.Combine(ordner, "tempSic", "Sicherung_000.bmp")))
        ' A second start on the same folder; the warm start's question is answered Yes.
        frm = ProgrammStarten(ordner)
        Antworten(Ergebnis(DialogResult.Yes))
        Ausfuehren(Sub() frm.mnu_ExWarmstart.PerformClick())
        ' A screen-sized graphic can only come from the backup of the screenshot taken at 321.
        Assert.Equal(Screen.PrimaryScreen.Bounds.Size, AktuelleGrafik(frm).Size)
        Beenden(frm)
        Assert.Empty(Unerwartet)
    End Sub

    <Fact>
    Public Sub Screenshot_Bildschirm_mit_Countdown_in_Register()
        Dim frm = ErsterStart()
        Antworten(Abwarten(Of frm_CountDown)())
        Ausfuehren(Sub()
                       ' A countdown of 2 routes the capture through frm_CountDown, for which
                       ' Abwarten is registered at 335.
                       frm.nup_CountDown.Value = 2
                       frm.mnu_ScrAusfuehren.PerformClick()
                   End Sub)
        Assert.Equal(Screen.PrimaryScreen.Bounds.Size, AktuelleGrafik(frm).Size)
        ' Register 000 carries a star after this capture, unlike "[001]" at 374, which holds a
        ' dropped file.
        Assert.Equal("[000*]", Ausfuehren(Function() frm.tab_scr.SelectedTab.Text))
        Beenden(frm)
        Assert.Empty(Unerwartet)
    End Sub

    <Fact>
    Public Sub Screenshot_Art_und_Optionen_aus_den_Dialogen()
        Dim frm = ErsterStart()
        ' The two answers match the order in which the clicks at 358 and 359 open Frm_ScrArt and
        ' frm_ScrOpt.
        Antworten(Mit(Of Frm_ScrArt)(Sub(d)
                                         d.opt_ScrArea.Checked = True
                                         d.btn_OK.PerformClick()
                                     End Sub),
                  Mit(Of frm_ScrOpt)(Sub(d)
                                         d.chk_CountDown.Checked = False
                                         d.btn_OK.PerformClick()
                                     End Sub))
        Ausfuehren(Sub()
                       frm.mnu_ScrArt.PerformClick()
                       frm.mnu_ScrOpt.PerformClick()
                   End Sub)
        Assert.True(Ausfuehren(Function() frm.opt_ScrArea.Checked))
        Assert.False(Ausfuehren(Function() frm.chk_CountDown.Checked))
        Beenden(frm)
        Assert.Empty(Unerwartet)
    End Sub

    <Fact>
    Public Sub Skalieren_Drehen_Rueckgaengig_Wiederholen()
        Dim ordner As String = NeuerOrdner()
        Dim frm = ErsterStart(BildDatei(ordner, 40, 30))
        'zweite Grafik im markierten Register [001]: Rückgängig bleibt in diesem Register
        Ausfuehren(Sub() frm.mnu_DatNeuReg.PerformClick())
        Ablegen(frm, BildDatei(ordner, 40, 30, "zwei.png"))
        Assert.Equal("[001]", Ausfuehren(Function() frm.tab_scr.SelectedTab.Text))
        ' Reads private instance fields of Frm_JaldaVo by reflection; used for sett here and for
        ' regInfo at 401.
        Dim feld = Function(name As String) GetType(Frm_JaldaVo).GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(frm)
        ' An undo limit of 2 keeps only the two newest entries, which is what 395 checks.
        CType(feld("sett"), Cls_settings).UndoAnzahl = 2
        Antworten(Mit(Of frm_grafBearb)(Sub(d)
                                            d.tab_Ausw.SelectedTab = d.tab_rot
                                            d.opt_rot090.Checked = True
                                            ' A 90° turn swaps the sides, so 40 x 30 becomes 30 x
                                            ' 40, as asserted at 384.
                                            d.btn_rotUebern.PerformClick()
                                            d.btn_OK.PerformClick()
                                        End Sub))
        Ausfuehren(Sub() frm.mnu_GrafRot.PerformClick())
        Assert.Equal(New Size(30, 40), AktuelleGrafik(frm).Size)
        Antworten(Mit(Of frm_grafBearb)(Sub(d)
                                            ' A width of 60 doubles the 30-pixel width, and the
                                            ' height follows from 40 to 80, giving the 60 x 80 at
                                            ' 393.
                                            d.nup_grBreiteBPixel.Value = 60
                                            d.btn_grUebern.PerformClick()
                                            'OK prüft die Breite erneut und fragt, ob die Grafik übernommen wird
                                            Antworten(Ergebnis(DialogResult.Yes))
                                            d.btn_OK.PerformClick()
                                        End Sub))
        Ausfuehren(Sub() frm.mnu_GrafSkal.PerformClick())
        Assert.Equal(New Size(60, 80), AktuelleGrafik(frm).Size)
        'bei höchstens zwei Einträgen fallen die ältesten heraus, Drehen bleibt
        Assert.Equal({"skaliert", "rotiert"}, Ausfuehren(Function() frm.cnm_Undo.Items.Cast(Of ToolStripItem).Select(Function(x) x.Text.Split(" "c)(4)).ToArray))
        ' Undo brings back the rotated 30 x 40, and redo at 398 brings back 60 x 80.
        Ausfuehren(Sub() frm.mnu_BearbRueckgaengig.PerformClick())
        Assert.Equal(New Size(30, 40), AktuelleGrafik(frm).Size)
        Ausfuehren(Sub() frm.mnu_BearbWiederholen.PerformClick())
        Assert.Equal(New Size(60, 80), AktuelleGrafik(frm).Size)
        'nach Wiederholen bleibt die Datei des Registers, nicht die temporäre Redo-Datei
        Assert.Equal(Path.Combine(ordner, "zwei.png"), CType(feld("regInfo"), String(,))(3, 1))
        Beenden(frm)
        Assert.Empty(Unerwartet)
    End Sub

    <Fact>
    Public Sub Grafikinfo_nennt_die_Groesse()
        'Screenshot: eine neue Bitmap hat unter Mono 0 dpi, die Millimeter gelten dann für 96 dpi
        Dim frm = ErsterStart()
        Screenshot(frm)
        Dim text As String = Nothing
        Antworten(Mit(Of frm_InfoText)(Sub(d)
                                           text = d.txt_info.Text
                                           d.Close()
                                       End Sub))
        Ausfuehren(Sub() frm.mnu_GrafInfo.PerformClick())
        Dim gr As Size = Screen.PrimaryScreen.Bounds.Size
        Assert.Contains(gr.Width.ToString, text)
        ' Worked example: a 1920 x 1080 screen gives 1920 × 25.4 / 96 = 508.00 and 1080 × 25.4 /
        ' 96 = 285.75, so the text must contain "508.00 x 285.75" in the current culture's format.
        Assert.Contains((gr.Width * 25.4 / 96).ToString("F2") & " x " & (gr.Height * 25.4 / 96).ToString("F2"), text)
        Beenden(frm)
        Assert.Empty(Unerwartet)
    End Sub

    <Fact>
    Public Sub Zoom_ueber_Menue_und_Plus_Minus()
        Dim frm = ErsterStart(BildDatei(NeuerOrdner(), 40, 30))
        ' Reads the PictureBox inside the first control of the selected tab page, which is the
        ' displayed image area.
        Dim groesse As Func(Of Size) = Function() Ausfuehren(Function() CType(frm.tab_scr.SelectedTab.Controls(0).Controls(0), PictureBox).Size)
        Ausfuehren(Sub() frm.mnu_ScrZ0100.PerformClick())
        Dim bei100 As Size = groesse()
        Ausfuehren(Sub() frm.mnu_ScrZ0200.PerformClick())
        ' Going from 100 % to 200 % must enlarge the box by exactly one image size, 40 x 30, on
        ' top of its size at 100 %.
        Assert.Equal(bei100 + New Size(40, 30), groesse())
        Assert.Equal("200%", Ausfuehren(Function() frm.tb_ScrZoomWert.Text))
        Ausfuehren(Sub() frm.tb_ScrZoomPlus.PerformClick())
        ' Only a change away from 200 % is checked, not the next zoom step.
        Assert.NotEqual("200%", Ausfuehren(Function() frm.tb_ScrZoomWert.Text))
        Beenden(frm)
        Assert.Empty(Unerwartet)
    End Sub

    <Fact>
    Public Sub Register_neu_markieren_loeschen()
        Dim frm = ErsterStart()
        Dim anzahl As Func(Of Integer) = Function() Ausfuehren(Function() frm.tab_scr.TabCount)
        Dim vorher As Integer = anzahl()
        Screenshot(frm, neuesRegister:=True)
        Assert.Equal(vorher + 1, anzahl())
        'ein Klick löscht genau das eine Register, nach Rückfrage; das verbleibende ist das aktuelle
        Antworten(Ergebnis(DialogResult.Yes))
        ' After the Yes answer the count is back to vorher, so exactly one register was removed.
        Ausfuehren(Sub() frm.mnu_DatLoeschReg.PerformClick())
        Assert.Equal(vorher, anzahl())
        Ablegen(frm, BildDatei(NeuerOrdner(), 40, 30))
        ' The dropped 40 x 30 file lands in the register that remains selected after the delete.
        Assert.Equal(New Size(40, 30), AktuelleGrafik(frm).Size)
        'Grafik im Register 002 an Position 1 löschen, nach Rückfrage: es behält seine Nummer
        Screenshot(frm, neuesRegister:=True)
        Antworten(Ergebnis(DialogResult.Yes))
        Ausfuehren(Sub() frm.mnu_DatLoeschGraf.PerformClick())
        Assert.Null(AktuelleGrafik(frm))
        ' Deleting only the graphic keeps the register: the tab at index 1 is still titled "002"
        ' and shows no graphic.
        Assert.Equal({"002", "1"}, Ausfuehren(Function() {frm.tab_scr.SelectedTab.Text, frm.tab_scr.SelectedIndex.ToString}))
        'zwei nebeneinander markierte Register: die Entf-Taste löscht beide, nach Rückfrage
        Dim mitGrafik As Integer = anzahl()
        Screenshot(frm, neuesRegister:=True)
        Screenshot(frm, neuesRegister:=True)
        Antworten(Ergebnis(DialogResult.Yes))
        Ausfuehren(Sub()
                       frm.mnu_DatMarkAlle.PerformClick()
                       ' OnKeyDown is protected on Control, so it is invoked by reflection to
                       ' deliver a Delete key to the form without a real keystroke.
                       GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm, {New KeyEventArgs(Keys.Delete)})
                   End Sub)
        Assert.Equal(mitGrafik, anzahl())
        Beenden(frm)
        Assert.Empty(Unerwartet)
    End Sub

    <Fact>
    Public Sub Bildschirme_Kurzinfo_und_Info()
        Dim ordner As String = NeuerOrdner()
        Dim frm = ErsterStartIn(ordner)
        Dim info As String = Nothing
        ' There is no answer for the short info; its frm_InfoText stays open, is found at 489 and
        ' is closed at 490.
        Antworten(Mit(Of Frm_screensOverview)(Sub(d) d.btnOK.PerformClick()),
                  Mit(Of frm_infoProg)(Sub(d)
                                           info = d.txt_Info.Text
                                           d.btn_OK.PerformClick()
                                       End Sub))
        Ausfuehren(Sub()
                       frm.mnu_ExScreens.PerformClick()
                       frm.mnu_HilfeInfo.PerformClick()
                       frm.mnu_HilfeKurzinfo.PerformClick()
                   End Sub)
        ' frm_infoProg writes these lines from its constructor arguments: the program path and the
        ' settings folder given to ErsterStartIn.
        Assert.Contains("Programmpfad: " & Application.ExecutablePath, info)
        Assert.Contains("Einstellungen: " & ordner, info)
        Dim kurz = OffenesFormular(Of frm_InfoText)()
        Ausfuehren(Sub() kurz.Close())
        'Hilfedatei fehlt: Meldung statt Absturz
        Antworten(Ergebnis(DialogResult.OK))
        Ausfuehren(Sub() frm.mnu_HilfeVorgehen.PerformClick())
        Beenden(frm)
        Assert.Empty(Unerwartet)
    End Sub

    <Fact>
    Public Sub Drucken_Seitenansicht_Seite_einrichten()
        'Drucker: CUPS mit cups-pdf (.ci/run), die PDF-Dateien landen in ~/PDF
        Dim pdfOrdner As String = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")
        Dim zaehlen As Func(Of Integer) = Function() If(Directory.Exists(pdfOrdner), Directory.GetFiles(pdfOrdner, "*.pdf").Length, 0)
        Dim vorher As Integer = zaehlen()
        Dim frm = ErsterStart(BildDatei(NeuerOrdner(), 40, 30))
        Dim titel As New List(Of String)
        ' Three answers for the three menu clicks in order; only the two Ergebnis answers record
        ' titles, so 513 checks that both of those dialogs appeared.
        Antworten(Knopf("OK"), Ergebnis(DialogResult.Cancel, titel), Ergebnis(DialogResult.OK, titel))
        Ausfuehren(Sub()
                       frm.mnu_DatDruck.PerformClick()
                       frm.mnu_DatSeiteVorsch.PerformClick()
                       frm.mnu_DatSeiteEinr.PerformClick()
                   End Sub)
        Beenden(frm)
        Assert.Equal(2, titel.Count)
        Assert.Empty(Unerwartet)
        ' Printing to PDF finishes outside the process, so the folder is polled up to 100 times at
        ' 100 ms each, about 10 s, for a new file.
        For i As Integer = 1 To 100
            If zaehlen() > vorher Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.True(zaehlen() > vorher)
    End Sub

    ''' <summary>Zoom 100 % und Auswahlrahmen eingeschaltet.</summary>
    Private Shared Sub RahmenModus(frm As Frm_JaldaVo)
        frm.mnu_ScrZ0100.PerformClick()
        ' Set, click, then click again if unchecked: the button ends up checked whether or not a
        ' click toggles it, for example checked, toggled off, toggled on.
        frm.tb_ScrRbRhm.Checked = True
        frm.tb_ScrRbRhm.PerformClick()
        If Not frm.tb_ScrRbRhm.Checked Then frm.tb_ScrRbRhm.PerformClick()
    End Sub

    ''' <summary>Auswahlrahmen bei 100 % von (x1, y1) nach (x2, y2) aufziehen.</summary>
    Friend Shared Sub RahmenAufziehen(frm As Frm_JaldaVo, x1 As Integer, y1 As Integer, x2 As Integer, y2 As Integer, Optional vorher As Action = Nothing)
        Dim pic = Flaeche(frm)
        Ausfuehren(Sub()
                       RahmenModus(frm)
                       ' Runs after the frame mode is set and before the mouse input, so options
                       ' such as the magnet at 581 apply to the new frame.
                       If vorher IsNot Nothing Then vorher()
                       ' At 100 % zoom the coordinates are image pixels. A press at the start, a
                       ' move to the end and a second press there span the frame with two clicks.
                       Maus(pic, "Down", x1, y1)
                       Maus(pic, "Move", x2, y2)
                       Maus(pic, "Down", x2, y2)
                   End Sub)
    End Sub

    <Fact>
    Public Sub Auswahlrahmen_Zuschneiden_neues_Register_Band_ausschneiden()
        Dim frm = ErsterStart(BildDatei(NeuerOrdner(), 40, 30))
        ' The frame from (5, 5) to (25, 20) spans 20 x 15, which becomes a new register via
        ' tb_ScrRbTab; 558 expects three tabs afterwards.
        RahmenAufziehen(frm, 5, 5, 25, 20)
        Ausfuehren(Sub() frm.tb_ScrRbTab.PerformClick())
        Dim neu As Size = AktuelleGrafik(frm).Size
        Dim anzahl As Integer = Ausfuehren(Function() frm.tab_scr.TabCount)
        Ausfuehren(Sub() frm.tab_scr.SelectedIndex = 0)
        ' The same frame on the original in register index 0, this time cropped in place; 560
        ' expects the same 20 x 15.
        RahmenAufziehen(frm, 5, 5, 25, 20)
        Ausfuehren(Sub() frm.tb_ScrRbAusschn.PerformClick())
        Dim zugeschnitten As Size = AktuelleGrafik(frm).Size
        ' Undo restores 40 x 30 before the band test, so the band is cut from the full image.
        Ausfuehren(Sub() frm.mnu_BearbRueckgaengig.PerformClick())
        ' A band of columns 10 to 20, 10 pixels wide, is removed: the height stays 30, and the
        ' width is only checked within 25 to 35 around 40 - 10 = 30.
        RahmenAufziehen(frm, 10, 5, 20, 20)
        Ausfuehren(Sub() frm.tb_ScrRbVert.PerformClick())
        Dim ohneBand As Size = AktuelleGrafik(frm).Size
        Beenden(frm)
        Assert.Equal(3, anzahl)
        Assert.Equal(New Size(20, 15), neu)
        Assert.Equal(New Size(20, 15), zugeschnitten)
        Assert.Equal(30, ohneBand.Height)
        Assert.InRange(ohneBand.Width, 25, 35)
        Assert.Empty(Unerwartet)
    End Sub
    <Fact>
    Public Sub Risslinie_Einstellungen_ueber_Menue()
        Dim frm = ErsterStart(BildDatei(NeuerOrdner(), 40, 30))
        Antworten(Mit(Of frm_risslinie)(Sub(d)
                                            d.lst_RissAuswahl.SelectedItem = "Gezackte Linie"
                                            d.btn_OK.PerformClick()
                                        End Sub))
        Ausfuehren(Sub() frm.mnu_ScrBereichLinieEinst.PerformClick())
        ' The button's Tag holds the chosen line type as menu text with an access-key ampersand,
        ' not the list entry's plain text.
        Assert.Equal("Ge&zackte Linie", Ausfuehren(Function() CStr(frm.tb_ScrRbRiss.Tag)))
        Beenden(frm)
        Assert.Empty(Unerwartet)
    End Sub

    <Fact>
    Public Sub Magnet_Ecke_zieht_den_Rahmen_in_die_Ecke()
        Dim frm = ErsterStart(BildDatei(NeuerOrdner(), 40, 30))
        RahmenAufziehen(frm, 2, 2, 20, 15, Sub() frm.mnu_ScrMagEcke.PerformClick())
        Ausfuehren(Sub() frm.tb_ScrRbTab.PerformClick())
        'ohne Magnet wäre der Ausschnitt 18 x 13; der Magnet setzt den Rahmen samt Linie vor die Ecke
        Assert.Equal(New Size(21, 16), AktuelleGrafik(frm).Size)
        Beenden(frm)
        Assert.Empty(Unerwartet)
    End Sub

    <Fact>
    Public Sub Gitter_Symbolleisten()
        Dim frm = ErsterStart(BildDatei(NeuerOrdner(), 40, 30))
        Ausfuehren(Sub()
                       ' The same set-click-reclick trick as in RahmenModus leaves the grid
                       ' switched on.
                       frm.tb_AnsGitter.Checked = True
                       frm.tb_AnsGitter.PerformClick()
                       If Not frm.tb_AnsGitter.Checked Then frm.tb_AnsGitter.PerformClick()
                       frm.mnu_AnsSymbStd.Checked = False
                       ' Unchecking mnu_AnsSymbStd takes effect only through mnu_AnsAkt; 600 then
                       ' expects the standard toolbar to be hidden.
                       frm.mnu_AnsAkt.PerformClick()
                   End Sub)
        Assert.True(Ausfuehren(Function() frm.mnu_AnsGitter.Checked))
        Assert.False(Ausfuehren(Function() frm.ts_Std.Visible))
        Beenden(frm)
        Assert.Empty(Unerwartet)
    End Sub

    <Fact>
    Public Sub Grafik_per_Drag_and_Drop_oeffnen()
        Dim frm = ErsterStart()
        Dim bild As String = BildDatei(NeuerOrdner(), 40, 30)
        Ablegen(frm, bild)
        Assert.Equal(New Size(40, 30), AktuelleGrafik(frm).Size)
        'mehr als eine Datei: Hinweis, nichts geöffnet
        Dim titel As New List(Of String)
        Antworten(Ergebnis(DialogResult.OK, titel))
        ' Two files in one drop give one message titled "Info" and open nothing.
        Ablegen(frm, bild, bild)
        Assert.Equal({"Info"}, titel)
        Beenden(frm)
        Assert.Empty(Unerwartet)
    End Sub

    <Fact>
    Public Sub Kopieren_Ausschneiden_und_Rueckgaengig()
        Dim frm = ErsterStart(BildDatei(NeuerOrdner(), 40, 30))
        'die Abfrage der Zwischenablage (Zeitgeber) bleibt danach ohne Meldung
        Dim abfrage = GetType(Frm_JaldaVo).GetMethod("TmClp_Tick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Ausfuehren(Sub()
                       frm.mnu_BearbKopie.PerformClick()
                       abfrage.Invoke(frm, {frm.tmClp, EventArgs.Empty})
                   End Sub)
        Assert.Empty(Unerwartet)
        'Ausschneiden leert das Register; Einfügen: Mono gibt kein Bild zurück, das Programm meldet es
        Dim titel As New List(Of String)
        Antworten(Ergebnis(DialogResult.OK, titel))
        Ausfuehren(Sub() frm.mnu_BearbAusschn.PerformClick())
        Assert.Null(AktuelleGrafik(frm))
        Ausfuehren(Sub() frm.mnu_BearbEinf.PerformClick())
        Assert.Equal({"Problem mit der Zwischenablage"}, titel)
        'Rückgängig nimmt das Einfügen und das Ausschneiden zurück
        Ausfuehren(Sub() frm.mnu_BearbRueckgaengig.PerformClick())
        Ausfuehren(Sub() frm.mnu_BearbRueckgaengig.PerformClick())
        Assert.Equal(New Size(40, 30), AktuelleGrafik(frm).Size)
        Beenden(frm)
        Assert.Empty(Unerwartet)
    End Sub

    <Fact>
    Public Sub Bereich_Screenshot_mit_zwei_Klicks()
        Dim frm = ErsterStart()
        Dim zuwachs As Long
        Antworten(Abwarten(Of frm_CountDown)(),
                  Mit(Of frm_Screen)(Sub(d)
                                         'Jedes Neuzeichnen gibt sein Zoom-Bild wieder frei
                                         Dim vorher = Process.GetCurrentProcess().WorkingSet64
                                         ' 400 redraws with the cursor moving over 200 x
                                         ' positions; the growth of the working set must stay
                                         ' below 40,000,000 bytes, and a shrink is allowed by the
                                         ' lower bound Long.MinValue.
                                         For i = 1 To 400
                                             Cursor.Position = New Point(100 + i Mod 200, 100)
                                             d.pic_Scr.Refresh()
                                         Next
                                         zuwachs = Process.GetCurrentProcess().WorkingSet64 - vorher
                                         'Auswahl ohne Höhe: die Auswahl beginnt von vorn
                                         Cursor.Position = New Point(100, 100)
                                         Maus(d.pic_Scr, "Down", 100, 100)
                                         Cursor.Position = New Point(300, 100)
                                         d.pic_Scr.Refresh()
                                         ' Both clicks lie at y = 100, so the selection has no
                                         ' height and starts over.
                                         Maus(d.pic_Scr, "Down", 300, 100)
                                         Cursor.Position = New Point(100, 100)
                                         Maus(d.pic_Scr, "Down", 100, 100)
                                         Cursor.Position = New Point(300, 250)
                                         d.pic_Scr.Refresh()
                                         ' The second pair spans 300 - 100 = 200 by 250 - 100 =
                                         ' 150, which gives the 199 x 149 at 676.
                                         Maus(d.pic_Scr, "Down", 300, 250)
                                     End Sub))
        Ausfuehren(Sub()
                       frm.chk_CountDown.Checked = False
                       ' Area mode is chosen on purpose, so that 693 can show the screen hotkey
                       ' switching to full screen.
                       frm.opt_ScrArea.PerformClick()
                       frm.btn_copyscreen.PerformClick()
                   End Sub)
        'Ausschnitt ohne Rahmenlinien (Standard): eine Linie weniger je Richtung
        Assert.Equal(New Size(199, 149), AktuelleGrafik(frm).Size)
        Assert.InRange(zuwachs, Long.MinValue, 40000000L)
        Beenden(frm)
        Assert.Empty(Unerwartet)
    End Sub

    <Fact>
    Public Sub Hotkey_Nachricht_an_frm_HK_startet_Bildschirm_Screenshot()
        Dim frm = ErsterStart()
        ' Reads the private field holding the frm_HK window whose handle gets the screen hotkey.
        Dim hk = CType(GetType(Frm_JaldaVo).GetField("addedHandlerWindowHKScreen", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(frm), frm_HK)
        Dim wndProc = GetType(frm_HK).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Antworten(Abwarten(Of frm_CountDown)())
        Ausfuehren(Sub()
                       frm.chk_CountDown.Checked = False
                       frm.opt_ScrArea.PerformClick()
                       ' Calling the protected WndProc with &H312, the WM_HOTKEY value in frm_HK,
                       ' raises its HotKey event just as a registered key press would.
                       wndProc.Invoke(hk, {Message.Create(hk.Handle, &H312, IntPtr.Zero, IntPtr.Zero)})
                   End Sub)
        Assert.True(Ausfuehren(Function() frm.opt_ScrScreen.Checked))
        ' Despite the area mode set at 690, a full-screen capture follows without any selection
        ' dialog.
        Assert.Equal(Screen.PrimaryScreen.Bounds.Size, AktuelleGrafik(frm).Size)
        Beenden(frm)
        Assert.Empty(Unerwartet)
    End Sub

    <Fact>
    Public Sub Externes_Programm_erhaelt_die_Grafik()
        Dim ordner As String = NeuerOrdner()
        Dim ausgabe As String = Path.Combine(ordner, "argument.txt")
        Dim skript As String = Path.Combine(ordner, "extern.sh")
        ' The shell script writes its first argument into argument.txt, so the file shows what the
        ' program passed for "#DATEI#".
        File.WriteAllText(skript, "#!/bin/sh" & vbLf & "echo ""$1"" > '" & ausgabe & "'" & vbLf)
        Process.Start("chmod", "+x " & skript).WaitForExit()
        Dim frm = ErsterStart(BildDatei(ordner, 40, 30))
        Antworten(Mit(Of Frm_Opt)(Sub(o)
                                      o.txt_ProgExtPfad1.Text = skript
                                      o.txt_ProgExtBez1.Text = "Extern"
                                      o.txt_ProgExtParam1.Text = "#DATEI#"
                                      o.btn_OK.PerformClick()
                                  End Sub))
        Ausfuehren(Sub() frm.mnu_ExOptionen.PerformClick())
        Ausfuehren(Sub() frm.tb_ExtProg1.PerformClick())
        ' The external program runs apart from the form, so argument.txt is polled up to 50 times
        ' at 100 ms each, about 5 s.
        For i As Integer = 1 To 50
            If File.Exists(ausgabe) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Dim uebergabe As String = File.ReadAllText(ausgabe).Trim
        Assert.EndsWith("JaldaVo_Uebergabe.png", uebergabe)
        ' Loaded from a copy of the bytes in memory, so the image does not keep the handed-over
        ' file open.
        Using img = Image.FromStream(New MemoryStream(File.ReadAllBytes(uebergabe)))
            Assert.Equal(New Size(40, 30), img.Size)
        End Using
        Beenden(frm)
        Assert.Empty(Unerwartet)
    End Sub
End Class
