''' <summary>Start und Beenden mit den Einstellungen.</summary>
<Collection("Oberflaeche")>
Public Class StartTests

    <Fact>
    Public Sub Einstellungen_beim_Beenden_geschrieben_und_beim_naechsten_Start_gelesen()
        Dim ordner As String = NeuerOrdner()
        Dim frm = ErsterStartIn(ordner)
        ' Zero shows that the first-start question appeared and used the queued Ja answer.
        Assert.Equal(0, OffeneAntworten)
        ' sett is private to the main form, so it is reached by reflection. The same FieldInfo
        ' serves the restarted instance.
        Dim sett = GetType(Global.JaldaVo.Frm_JaldaVo).GetField("sett", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Ausfuehren(Sub()
                       frm.chk_CountDown.Checked = False
                       With CType(sett.GetValue(frm), Global.JaldaVo.Cls_settings)
                           .ZoomFensterVariabel = True
                           .RissEinstSpeichern = True
                           .RissLinieAuswahl = "Ge&punktete Linie"
                       End With
                       ' Quitting in the same UI call ensures that the changed settings are
                       ' exactly what gets written.
                       frm.mnu_DatBeenden.PerformClick()
                   End Sub)
        Assert.True(File.Exists(Path.Combine(ordner, "JaldaVoSettings.xml")))

        frm = ProgrammStarten(ordner)
        Assert.False(Ausfuehren(Function() frm.chk_CountDown.Checked))
        Assert.True(Ausfuehren(Function() CType(sett.GetValue(frm), Global.JaldaVo.Cls_settings).ZoomFensterVariabel))
        ' The menu text given at 516, with its & mnemonic, must map back to the dotted-line menu
        ' item after the restart.
        Assert.True(Ausfuehren(Function() frm.mnu_ScrBereichLiniePunkt.Checked))
        Beenden(frm)
        Assert.Empty(Unerwartet)
    End Sub
End Class
