''' <summary>Job 1: Start und Beenden mit den Einstellungen.</summary>
<Collection("Oberflaeche")>
Public Class StartTests

    <Fact>
    Public Sub Einstellungen_beim_Beenden_geschrieben_und_beim_naechsten_Start_gelesen()
        Dim ordner As String = NeuerOrdner()
        Dim frm = ErsterStartIn(ordner)
        Assert.Equal(0, OffeneAntworten)
        Ausfuehren(Sub()
                       frm.chk_CountDown.Checked = False
                       frm.mnu_DatBeenden.PerformClick()
                   End Sub)
        Assert.True(File.Exists(Path.Combine(ordner, "JaldaVoSettings.xml")))

        frm = ProgrammStarten(ordner)
        Assert.False(Ausfuehren(Function() frm.chk_CountDown.Checked))
        Beenden(frm)
        Assert.Empty(Unerwartet)
    End Sub
End Class
