Imports JaldaVo

''' <summary>Die übrigen Jobs aus shared/JOBS.md, je ein Test über das Hauptfenster.</summary>
<Collection("Oberflaeche")>
Public Class JobTests

    <Fact>
    Public Sub Job02_Optionen_OK_uebernimmt_Einstellung()
        Dim frm = ErsterStart()
        Antworten(Mit(Of Frm_Opt)(Sub(o)
                                      o.chk_AllgAbfrGrafik.Checked = False
                                      o.btn_OK.PerformClick()
                                  End Sub))
        Ausfuehren(Sub() frm.mnu_ExOptionen.PerformClick())
        'ungespeicherter Screenshot: ohne Abfrage beendet
        Antworten(Abwarten(Of frm_CountDown)())
        Ausfuehren(Sub()
                       frm.chk_CountDown.Checked = False
                       frm.btn_copyscreen.PerformClick()
                   End Sub)
        Ausfuehren(Sub() frm.mnu_DatBeenden.PerformClick())
        Assert.True(Ausfuehren(Function() frm.IsDisposed))
        Assert.Empty(Unerwartet)
    End Sub

    <Fact>
    Public Sub Job03_Warmstart_oeffnet_gesicherte_Grafik_der_letzten_Sitzung()
        Dim ordner As String = NeuerOrdner()
        Unerwartet.Clear()
        Antworten(Knopf("Ja"), Abwarten(Of frm_CountDown)())
        Dim frm = ProgrammStarten(ordner)
        Ausfuehren(Sub()
                       frm.chk_CountDown.Checked = False
                       frm.btn_copyscreen.PerformClick()
                   End Sub)
        Beenden(frm)
        Assert.True(File.Exists(Path.Combine(ordner, "tempSic", "Sicherung_000.bmp")))
        frm = ProgrammStarten(ordner)
        Antworten(Ergebnis(DialogResult.Yes))
        Ausfuehren(Sub() frm.mnu_ExWarmstart.PerformClick())
        Assert.Equal(Screen.PrimaryScreen.Bounds.Size, AktuelleGrafik(frm).Size)
        Beenden(frm)
        Assert.Empty(Unerwartet)
    End Sub

    <Fact>
    Public Sub Job04_Screenshot_Bildschirm_mit_Countdown_in_Register()
        Dim frm = ErsterStart()
        Antworten(Abwarten(Of frm_CountDown)())
        Ausfuehren(Sub()
                       frm.nup_CountDown.Value = 2
                       frm.mnu_ScrAusfuehren.PerformClick()
                   End Sub)
        Assert.Equal(Screen.PrimaryScreen.Bounds.Size, AktuelleGrafik(frm).Size)
        Assert.Equal("[000*]", Ausfuehren(Function() frm.tab_scr.SelectedTab.Text))
        Beenden(frm)
        Assert.Empty(Unerwartet)
    End Sub

    <Fact>
    Public Sub Job08_Screenshot_Art_und_Optionen_aus_den_Dialogen()
        Dim frm = ErsterStart()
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
    Public Sub Job13_15_Skalieren_Drehen_Rueckgaengig_Wiederholen()
        Dim frm = ErsterStart(BildDatei(NeuerOrdner(), 40, 30))
        Antworten(Mit(Of frm_grafBearb)(Sub(d)
                                            d.tab_Ausw.SelectedTab = d.tab_rot
                                            d.opt_rot090.Checked = True
                                            d.btn_rotUebern.PerformClick()
                                            d.btn_OK.PerformClick()
                                        End Sub))
        Ausfuehren(Sub() frm.mnu_GrafRot.PerformClick())
        Assert.Equal(New Size(30, 40), AktuelleGrafik(frm).Size)
        Antworten(Mit(Of frm_grafBearb)(Sub(d)
                                            d.nup_grBreiteBPixel.Value = 60
                                            d.btn_grUebern.PerformClick()
                                            'OK prüft die Breite erneut und fragt, ob die Grafik übernommen wird
                                            Antworten(Ergebnis(DialogResult.Yes))
                                            d.btn_OK.PerformClick()
                                        End Sub))
        Ausfuehren(Sub() frm.mnu_GrafSkal.PerformClick())
        Assert.Equal(New Size(60, 80), AktuelleGrafik(frm).Size)
        Ausfuehren(Sub() frm.mnu_BearbRueckgaengig.PerformClick())
        Assert.Equal(New Size(30, 40), AktuelleGrafik(frm).Size)
        Ausfuehren(Sub() frm.mnu_BearbWiederholen.PerformClick())
        Assert.Equal(New Size(60, 80), AktuelleGrafik(frm).Size)
        Beenden(frm)
        Assert.Empty(Unerwartet)
    End Sub

    <Fact>
    Public Sub Job14_Grafikinfo_nennt_die_Groesse()
        Dim frm = ErsterStart(BildDatei(NeuerOrdner(), 40, 30))
        Dim text As String = Nothing
        Antworten(Mit(Of frm_InfoText)(Sub(d)
                                           text = d.txt_info.Text
                                           d.Close()
                                       End Sub))
        Ausfuehren(Sub() frm.mnu_GrafInfo.PerformClick())
        Assert.Contains("40", text)
        Assert.Contains("30", text)
        Beenden(frm)
        Assert.Empty(Unerwartet)
    End Sub

    <Fact>
    Public Sub Job16_Zoom_ueber_Menue_und_Plus_Minus()
        Dim frm = ErsterStart(BildDatei(NeuerOrdner(), 40, 30))
        Dim groesse As Func(Of Size) = Function() Ausfuehren(Function() CType(frm.tab_scr.SelectedTab.Controls(0).Controls(0), PictureBox).Size)
        Ausfuehren(Sub() frm.mnu_ScrZ0100.PerformClick())
        Dim bei100 As Size = groesse()
        Ausfuehren(Sub() frm.mnu_ScrZ0200.PerformClick())
        Assert.Equal(bei100 + New Size(40, 30), groesse())
        Assert.Equal("200%", Ausfuehren(Function() frm.tb_ScrZoomWert.Text))
        Ausfuehren(Sub() frm.tb_ScrZoomPlus.PerformClick())
        Assert.NotEqual("200%", Ausfuehren(Function() frm.tb_ScrZoomWert.Text))
        Beenden(frm)
        Assert.Empty(Unerwartet)
    End Sub

    <Fact>
    Public Sub Job20_Register_neu_markieren_loeschen()
        Dim frm = ErsterStart(BildDatei(NeuerOrdner(), 40, 30))
        Dim anzahl As Func(Of Integer) = Function() Ausfuehren(Function() frm.tab_scr.TabCount)
        Dim vorher As Integer = anzahl()
        Antworten(Abwarten(Of frm_CountDown)())
        Ausfuehren(Sub()
                       frm.mnu_DatNeuReg.PerformClick()
                       frm.chk_CountDown.Checked = False
                       frm.btn_copyscreen.PerformClick()
                   End Sub)
        Assert.Equal(vorher + 1, anzahl())
        'ein Klick löscht genau das eine Register, nach Rückfrage
        Antworten(Ergebnis(DialogResult.Yes))
        Ausfuehren(Sub() frm.mnu_DatLoeschReg.PerformClick())
        Assert.Equal(vorher, anzahl())
        'Grafik im ersten Register löschen, nach Rückfrage
        Antworten(Ergebnis(DialogResult.Yes))
        Ausfuehren(Sub()
                       frm.tab_scr.SelectedIndex = 0
                       frm.mnu_DatLoeschGraf.PerformClick()
                   End Sub)
        Assert.Null(AktuelleGrafik(frm))
        Beenden(frm)
        Assert.Empty(Unerwartet)
    End Sub

    <Fact>
    Public Sub Job28_29_30_Bildschirme_Kurzinfo_und_Info()
        Dim frm = ErsterStart()
        Dim info As String = Nothing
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
        Assert.Contains("Version 0.7.1.0", info)
        Dim kurz = OffenesFormular(Of frm_InfoText)()
        Assert.Contains("V0.7.1.0", Ausfuehren(Function() kurz.txt_info.Text))
        Ausfuehren(Sub() kurz.Close())
        'Hilfedatei fehlt: Meldung statt Absturz
        Antworten(Ergebnis(DialogResult.OK))
        Ausfuehren(Sub() frm.mnu_HilfeVorgehen.PerformClick())
        Beenden(frm)
        Assert.Empty(Unerwartet)
    End Sub

    <Fact>
    Public Sub Job25_Drucken_Seitenansicht_Seite_einrichten()
        'Drucker: CUPS mit cups-pdf (.ci/run), die PDF-Dateien landen in ~/PDF
        Dim pdfOrdner As String = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")
        Dim zaehlen As Func(Of Integer) = Function() If(Directory.Exists(pdfOrdner), Directory.GetFiles(pdfOrdner, "*.pdf").Length, 0)
        Dim vorher As Integer = zaehlen()
        Dim frm = ErsterStart(BildDatei(NeuerOrdner(), 40, 30))
        Dim titel As New List(Of String)
        Antworten(Knopf("OK"), Ergebnis(DialogResult.Cancel, titel), Ergebnis(DialogResult.OK, titel))
        Ausfuehren(Sub()
                       frm.mnu_DatDruck.PerformClick()
                       frm.mnu_DatSeiteVorsch.PerformClick()
                       frm.mnu_DatSeiteEinr.PerformClick()
                   End Sub)
        Beenden(frm)
        Assert.Equal(2, titel.Count)
        Assert.Empty(Unerwartet)
        For i As Integer = 1 To 100
            If zaehlen() > vorher Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.True(zaehlen() > vorher)
    End Sub
End Class
