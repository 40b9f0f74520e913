Imports JaldaVo

''' <summary>Speichern-Dialog frm_Save mit Favoriten, Vergleich und Reihenfolge.</summary>
<Collection("Oberflaeche")>
Public Class SpeichernTests

    ''' <summary>
    ''' Speichert über Speichern unter (oder den Menüpunkt menue) im Format des Registers idx; gibt
    ''' den Dateipfad zurück.
    ''' </summary>
    Private Function SpeichernUnter(frm As Frm_JaldaVo, ziel As String, name As String, idx As Integer, Optional einstellen As Action(Of frm_Save) = Nothing, Optional menue As ToolStripMenuItem = Nothing) As String
        ' Ausfuehren waits until the menu click has returned, and the modal dialog runs inside
        ' that click, so pfad has been set by the time it is returned. It stays Nothing if another
        ' answer closed the dialog.
        Dim pfad As String = Nothing
        ' The answer is queued before the menu is clicked because frm_Save opens modally inside
        ' PerformClick. The timer in Oberflaeche then hands the dialog to this lambda on the UI
        ' thread.
        Antworten(Mit(Of frm_Save)(Sub(f)
                                       f.tb_cboVerz.Text = ziel
                                       ' Typing into the folder box only changes the text. The
                                       ' change button applies the folder, so it has to come
                                       ' before the format tab and the name.
                                       f.tb_btnVerzWechsel.PerformClick()
                                       ' idx selects the format tab, and the format decides the
                                       ' file extension. In the first test, 0, 1, 2, 3 and 4 give
                                       ' .bmp, .png, .gif, .jpg and .tif.
                                       f.tab_Opt.SelectedIndex = idx
                                       ' einstellen runs after the tab is chosen, so options such
                                       ' as JPG quality or TIFF compression belong to that format.
                                       If einstellen IsNot Nothing Then einstellen(f)
                                       f.cbo_datName.Text = name
                                       f.btn_Speichern.PerformClick()
                                       ' The dialog leaves the written path in cbo_datName.Tag. It
                                       ' is read after the save click, so it holds the full path
                                       ' with its extension, e.g. ziel\a.bmp.
                                       pfad = CStr(f.cbo_datName.Tag)
                                   End Sub))
        ' If(menue, ...) falls back to Datei > Speichern unter when no menu item is given. Call is
        ' needed because a statement cannot start with If(.
        Ausfuehren(Sub() Call If(menue, frm.mnu_DatSpeichUnt).PerformClick())
        Return pfad
    End Function

    <Fact>
    Public Sub Speichern_unter_in_allen_Formaten_gibt_lesbare_Dateien_gleicher_Groesse()
        ' The source picture is created in ziel as well, so every saved file lands beside
        ' bild.png.
        Dim ziel As String = NeuerOrdner()
        ' The 40x30 PNG is passed as a start argument; every format written below must keep
        ' exactly this size.
        Dim frm = ErsterStart(BildDatei(ziel, 40, 30))
        'die Trennlinien kommen nach jedem OK unverändert zurück
        Dim teilung As New List(Of Integer)
        ' This is called in the first and the last dialog only, so teilung ends up with four
        ' values, two from each opening.
        Dim teilungMerken As Action(Of frm_Save) = Sub(f) teilung.AddRange({f.spl_Dat_Opt.SplitterDistance, f.spl_Vor.SplitterDistance})
        ' Each call opens and closes its own frm_Save. The order matters: items 3 and 4 are
        ' compared by size, and item 5 is the last save, so the tab now points at it.
        Dim dateien As New List(Of String) From {
            SpeichernUnter(frm, ziel, "a", 0, teilungMerken),
            SpeichernUnter(frm, ziel, "b", 1),
            SpeichernUnter(frm, ziel, "d", 2, Sub(f) f.cbo_gifDith.SelectedIndex = 1),
            SpeichernUnter(frm, ziel, "e", 3, Sub(f) f.nup_jpgQuali.Value = 10),
            SpeichernUnter(frm, ziel, "f", 3, Sub(f) f.nup_jpgQuali.Value = 95),
            SpeichernUnter(frm, ziel, "h", 4, Sub(f)
                                                  ' Picks the second TIFF compression entry, so the
                                                  ' TIFF path is tested with a non-default setting.
                                                  f.cbo_tifCompr.SelectedIndex = 1
                                                  teilungMerken(f)
                                              End Sub)}
        ' The first two values come from the first dialog and the last two from the sixth.
        ' Equality shows that the splitter positions survive between openings.
        Assert.Equal(teilung.Take(2), teilung.Skip(2))
        'Datei > Speichern schreibt das Format der Endung (.tif), nicht das geladene PNG
        Ausfuehren(Sub() frm.mnu_DatSpeich.PerformClick())
        ' Only passes if Datei > Speichern wrote h.tif with the encoder of its .tif extension, not
        ' as the PNG the tab was loaded from.
        Assert.Equal(New Byte() {&H49, &H49}, File.ReadAllBytes(dateien(5)).Take(2))
        ' The names only need the extension that the format tab added. idx 3 was used twice,
        ' giving two .jpg files.
        Assert.Equal({"a.bmp", "b.png", "d.gif", "e.jpg", "f.jpg", "h.tif"}, dateien.Select(Function(d) Path.GetFileName(d)))
        For Each d In dateien
            ' Image.FromFile keeps the file open until disposal, so Using releases each file
            ' before the next one and before cleanup.
            Using img = Image.FromFile(d)
                Assert.Equal(New Size(40, 30), img.Size)
            End Using
        Next
        ' The same 40x30 picture at JPG quality 10 must give a smaller file than at quality 95.
        Assert.True(New FileInfo(dateien(3)).Length < New FileInfo(dateien(4)).Length)
        ' After Speichern unter, the tab's tooltip names the last written file, which confirms the
        ' tab now belongs to h.tif.
        Assert.Equal("Dateipfad: " & dateien(5), Ausfuehren(Function() frm.tab_scr.SelectedTab.ToolTipText))
        ' Beenden clears queued answers and answers the unsaved-graphics prompt with OK. It must
        ' run before checking Unerwartet, which collects dialogs closed without a queued answer.
        Beenden(frm)
        Assert.Empty(Unerwartet)
    End Sub

    <Fact>
    Public Sub Auswahl_speichern_laesst_dem_Register_seine_Datei()
        Dim ziel As String = NeuerOrdner()
        Dim frm = ErsterStart(BildDatei(ziel, 40, 30))
        ' Draws a selection frame from (5,5) to (25,20), so the selection is 25-5 by 20-5 = 20x15
        ' pixels.
        JobTests.RahmenAufziehen(frm, 5, 5, 25, 20)
        ' The selection menu with idx 1 writes sel.png as PNG. Its bytes are taken now, so the
        ' comparison below can detect any later write.
        Dim auswahl As Byte() = File.ReadAllBytes(SpeichernUnter(frm, ziel, "sel", 1, menue:=frm.mnu_DatSpeichRhm))
        'Datei > Speichern schreibt die Grafik des Registers in seine eigene Datei, nicht in sel.png
        Ausfuehren(Sub() frm.mnu_DatSpeich.PerformClick())
        Beenden(frm)
        ' sel.png is byte-identical after Datei > Speichern, so that save went to the tab's own
        ' bild.png.
        Assert.Equal(auswahl, File.ReadAllBytes(Path.Combine(ziel, "sel.png")))
        ' Reading from a MemoryStream of the saved bytes avoids opening sel.png again. A size of
        ' 20x15 confirms that only the frame was saved.
        Using img = Image.FromStream(New MemoryStream(auswahl))
            Assert.Equal(New Size(20, 15), img.Size)
        End Using
        Assert.Empty(Unerwartet)
    End Sub

    <Fact>
    Public Sub Leerer_Name_sperrt_Speichern_vorhandene_Datei_nur_nach_Rueckfrage_und_Vergleich_oeffnet()
        Dim ziel As String = NeuerOrdner()
        Dim frm = ErsterStart(BildDatei(ziel, 40, 30))
        Dim vorher As Byte() = File.ReadAllBytes(Path.Combine(ziel, "bild.png"))
        ' These values are only recorded inside the dialog and asserted after it has closed. A
        ' failing Assert therefore can't throw on the UI thread while the modal dialog is still
        ' open.
        Dim gesperrt As Boolean, offen As Boolean, vglGroesse As String = Nothing, vglJpg As Decimal
        Dim titel As New List(Of String)
        Antworten(Mit(Of frm_Save)(Sub(f)
                                       f.tb_cboVerz.Text = ziel
                                       f.tb_btnVerzWechsel.PerformClick()
                                       f.tab_Opt.SelectedIndex = 1
                                       ' A name of only spaces counts as empty and must disable
                                       ' the save button.
                                       f.cbo_datName.Text = "  "
                                       gesperrt = Not f.btn_Speichern.Enabled
                                       ' "bild" on the PNG tab resolves to the existing bild.png,
                                       ' which triggers the overwrite question.
                                       f.cbo_datName.Text = "bild"
                                       Dim geschlossen As Boolean
                                       ' The handler shows whether answering No left frm_Save open
                                       ' instead of closing it.
                                       AddHandler f.FormClosed, Sub() geschlossen = True
                                       ' Queued from inside the running answer, so it is the next
                                       ' one when the overwrite question opens during the click
                                       ' below. Ergebnis also records the question's title in
                                       ' titel.
                                       Antworten(Ergebnis(DialogResult.No, titel))
                                       f.btn_Speichern.PerformClick()
                                       offen = Not geschlossen
                                       f.tab_Opt.SelectedTab = f.tab_Vgl
                                       ' Quality 60 is set in the save dialog before the
                                       ' comparison opens, to check that the comparison takes it
                                       ' over.
                                       f.nup_jpgQuali.Value = 60
                                       ' frm_SpOpt opens modally from btn_Vgl. This answer reads
                                       ' its values and then closes it itself.
                                       Antworten(Mit(Of frm_SpOpt)(Sub(v)
                                                                       vglGroesse = v.lbl_pngDatGrWert.Text
                                                                       vglJpg = v.nup_jpgQuali.Value
                                                                       v.Close()
                                                                   End Sub))
                                       f.btn_Vgl.PerformClick()
                                       ' Cancelling after the comparison means nothing is written.
                                       ' This is checked via the unchanged bytes of bild.png.
                                       f.btn_Abbrechen.PerformClick()
                                   End Sub))
        Ausfuehren(Sub() frm.mnu_DatSpeichUnt.PerformClick())
        Beenden(frm)
        Assert.True(gesperrt)
        Assert.Equal({"Datei überschreiben?"}, titel)
        Assert.True(offen)
        ' With No at the question and Abbrechen at the end, bild.png must still hold its original
        ' bytes.
        Assert.Equal(vorher, File.ReadAllBytes(Path.Combine(ziel, "bild.png")))
        ' A value other than "-" shows that the comparison filled in a PNG file size.
        Assert.NotEqual("-", vglGroesse)
        'der Vergleich beginnt mit der JPG-Qualität des Speichern-Dialogs
        Assert.Equal(60D, vglJpg)
        Assert.Empty(Unerwartet)
    End Sub
End Class

<Collection("Oberflaeche")>
Public Class MehrfachSpeichernTests

    <Fact>
    Public Sub Alle_speichern_schreibt_zwei_Dateien_nach_Vorlage_in_der_festgelegten_Reihenfolge()
        Dim ziel As String = NeuerOrdner()
        Dim frm = ErsterStart(BildDatei(ziel, 40, 30))
        'zweites Register mit einem Screenshot
        Screenshot(frm, neuesRegister:=True)
        ' Set inside the answer on the UI thread and read only after the menu click has returned.
        Dim vorlage As String = Nothing
        Antworten(Mit(Of frm_Save)(Sub(f)
                                       f.tb_cboVerz.Text = ziel
                                       f.tb_btnVerzWechsel.PerformClick()
                                       ' The PNG tab applies to both files, so both names end in
                                       ' .png.
                                       f.tab_Opt.SelectedIndex = 1
                                       'Reihenfolge: die zweite Grafik nach oben
                                       Antworten(Mit(Of frm_MultiPreview)(Sub(m)
                                                                               m.lst_Multi.SelectedIndex = 1
                                                                               m.btn_Auf.PerformClick()
                                                                               m.btn_OK.PerformClick()
                                                                           End Sub))
                                       f.tab_Multi.SelectedTab = f.tab_MOrder
                                       f.btn_MultiOrder.PerformClick()
                                       'Vorlage: Doppelklick auf "<>" fügt {#} am Cursor ein, dann die Vorlage als Dateiname
                                       f.txt_MTempl.Text = "bild_"
                                       ' "bild_" has 5 characters, so the cursor sits at its end
                                       ' and {#} is appended rather than inserted inside.
                                       f.txt_MTempl.SelectionStart = 5
                                       Doppelklick(f.lbl_MNrEinf)
                                       ' The double click copies the template into the file name
                                       ' field, giving "bild_{#}".
                                       Doppelklick(f.lbl_MTempl)
                                       vorlage = f.cbo_datName.Text
                                       f.btn_Speichern.PerformClick()
                                   End Sub))
        Ausfuehren(Sub() frm.mnu_DatSpeichAlle.PerformClick())
        ' {#} numbers the files in the chosen order, so the screenshot becomes bild_1 and the
        ' picture bild_2.
        Dim erste = Path.Combine(ziel, "bild_1.png"), zweite = Path.Combine(ziel, "bild_2.png")
        Assert.Equal("bild_{#}", vorlage)
        Assert.Empty(Unerwartet)
        Using a = Image.FromFile(erste), b = Image.FromFile(zweite)
            ' The first file is the screenshot at full primary-screen size; the second is the
            ' 40x30 picture, which confirms the reordering.
            Assert.Equal(Screen.PrimaryScreen.Bounds.Size, a.Size)
            Assert.Equal(New Size(40, 30), b.Size)
        End Using
        ' Tab 0, the original picture, now owns bild_2.png, and tab 1, the screenshot, owns
        ' bild_1.png, matching the reversed order.
        Assert.Equal({"Dateipfad: " & zweite, "Dateipfad: " & erste}, Ausfuehren(Function() {frm.tab_scr.TabPages(0).ToolTipText, frm.tab_scr.TabPages(1).ToolTipText}))
        'Speichern mit beiden Registern markiert führt nach OK in den Speichern-unter-Dialog
        Ausfuehren(Sub() frm.mnu_DatMarkAlle.PerformClick())
        ' Two answers, used in order: OK for the message about several marked tabs, then cancel
        ' the Speichern-unter dialog that follows.
        Antworten(Ergebnis(DialogResult.OK), Mit(Of frm_Save)(Sub(f) f.btn_Abbrechen.PerformClick()))
        Ausfuehren(Sub() frm.mnu_DatSpeich.PerformClick())
        ' No leftover answers proves that both dialogs appeared and each used its answer.
        Assert.Equal(0, OffeneAntworten)
        Beenden(frm)
    End Sub
End Class

<Collection("Oberflaeche")>
Public Class FavoritenTests

    ''' <summary>
    ''' Builds an answer for frm_Save that runs aktion in the favourites manager, then checks the
    ''' new last menu entry and cancels without saving.
    ''' </summary>
    Private Shared Function FavVerwalten(ziel As String, aktion As Action(Of frm_Fav)) As Func(Of Form, Boolean)
        Return Mit(Of frm_Save)(Sub(f)
                                    f.tb_cboVerz.Text = ziel
                                    f.tb_btnVerzWechsel.PerformClick()
                                    ' Queued inside the running answer, so frm_Fav opened by
                                    ' tb_FavVerw gets it next.
                                    Antworten(Mit(Of frm_Fav)(aktion))
                                    f.tb_FavVerw.PerformClick()
                                    'Favorit im Menü tb_Fav, dem Verzeichnisknopf 1 zugeordnet
                                    Dim eintrag = f.tb_Fav.DropDownItems.OfType(Of ToolStripMenuItem).Last
                                    Assert.Equal(ziel, eintrag.Tag)
                                    Assert.True(f.tb_Verz1.Enabled)
                                    f.btn_Abbrechen.PerformClick()
                                End Sub)
    End Function

    <Fact>
    Public Sub Favorit_aus_tb_FavVerw_steht_im_Menue_und_nach_Neustart()
        Dim ordner As String = NeuerOrdner()
        ' The settings folder and the picture folder are kept separate, so the favourite points at
        ' a folder other than the one holding the settings.
        Dim ziel As String = NeuerOrdner()
        Dim bild As String = BildDatei(ziel, 20, 20)
        Dim frm = ErsterStartIn(ordner, bild)
        Antworten(FavVerwalten(ziel, Sub(fav)
                                         fav.btn_hinzufuegen.PerformClick()
                                         fav.opt_Verz1.Checked = True
                                         fav.btn_OK.PerformClick()
                                     End Sub))
        Ausfuehren(Sub() frm.mnu_DatSpeichUnt.PerformClick())
        Beenden(frm)
        Assert.Empty(Unerwartet)
        ' Beenden writes the settings file. The favourite is stored as Verz.1, the folder name and
        ' the full path, separated by |.
        Assert.Contains("<Favorit>Verz.1|" & Path.GetFileName(ziel) & "|" & ziel & "</Favorit>", File.ReadAllText(Path.Combine(ordner, "JaldaVoSettings.xml")))

        ' Restarting with the same folder reads the saved settings. No first-start answer is
        ' queued this time.
        frm = ProgrammStarten(ordner, bild)
        Dim liste As List(Of String) = Nothing
        Dim frei As Boolean
        Antworten(Mit(Of frm_Save)(Sub(f)
                                       ' Taken before the manager changes anything, to show that
                                       ' the favourite survived the restart.
                                       liste = f.tb_Fav.DropDownItems.OfType(Of ToolStripMenuItem).Select(Function(m) CStr(m.Tag)).ToList
                                       'Zuordnung "Verz. 1" entfernt: der Verzeichnisknopf ist frei
                                       Antworten(Mit(Of frm_Fav)(Sub(fav)
                                                                     fav.opt_Verz1.Checked = True
                                                                     ' Selecting opt_VerzNo after opt_Verz1 removes the
                                                                     ' folder-button assignment that the first run made.
                                                                     fav.opt_VerzNo.Checked = True
                                                                     fav.btn_OK.PerformClick()
                                                                 End Sub))
                                       f.tb_FavVerw.PerformClick()
                                       ' Read after frm_Fav has closed inside PerformClick, so it
                                       ' reflects the changed assignment.
                                       frei = Not f.tb_Verz1.Enabled
                                       f.btn_Abbrechen.PerformClick()
                                   End Sub))
        Ausfuehren(Sub() frm.mnu_DatSpeichUnt.PerformClick())
        Beenden(frm)
        Assert.Contains(ziel, liste)
        Assert.True(frei)
        ' After Beenden, the settings must no longer assign the folder to Verzeichnis1.
        Assert.DoesNotContain("<Verzeichnis1>" & ziel, File.ReadAllText(Path.Combine(ordner, "JaldaVoSettings.xml")))
        Assert.Empty(Unerwartet)
    End Sub
End Class
