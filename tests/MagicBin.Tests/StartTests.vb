''' <summary>
''' Checks the size and fill lists, the size shown in the status bar, and that the about box opens.
''' </summary>
Public Class StartTests
    Inherits Ui

    <Fact>
    Sub ListsSizesAndFillsShowsTheSizeChosenAndOpensTheAboutBox()
        Start(-1)
        Assert.Equal(11, F.Cmb_OutRom.Items.Count)
        Assert.Equal({"$00", "$FF"}, F.Cmb_Fill.Items.Cast(Of String))
        F.Cmb_OutRom.SelectedIndex = 1
        Assert.Equal("ROM 8KB", F.Tsl_rom.Text)
        Answer(Sub() F.InformazioniToolStripMenuItem.PerformClick(), "OK")
        Assert.Equal({"FrmAbout"}, Shown)
    End Sub
End Class
