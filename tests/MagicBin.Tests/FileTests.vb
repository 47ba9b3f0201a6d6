''' <summary>
''' What FrmMain reads and writes: the hex window, the ROM image, the project file and the settings.
''' </summary>
Public Class FileTests
    Inherits Ui

    <Fact>
    Sub HexWindowShowsTheEntryAndAnEditChangesItsByte()
        Start()
        Add(Rom("a.bin", 1024, &H41), Rom("b.bin", 32, &H42))
        ClickRow(1)
        F.Tsbt_data.PerformClick()
        ' Row 1 holds b.bin's 32 bytes, so the grid has two rows and the last starts at offset $10
        ' with sixteen $42 bytes and their text.
        Assert.Equal("10|" & String.Join("|", Enumerable.Repeat("42", 16)) & "|BBBBBBBBBBBBBBBB", Rows(Preview().Dtgv_ROM).Last())
        ClickRow(0)
        F.VisualizzaHEXToolStripMenuItem.PerformClick()
        ' The 1024 bytes of a.bin give 1024 / 16 = 64 rows of sixteen bytes.
        Assert.Equal(64, Preview().Dtgv_ROM.RowCount)
        ClickRow(1)
        ' Double-clicking FrmMain's grid on b.bin reopens the window on that entry, back to two
        ' rows.
        Raise("Dtgv_ROM_CellDoubleClick", F.Dtgv_ROM, New DataGridViewCellEventArgs(1, 1))
        Assert.Equal(2, Preview().Dtgv_ROM.RowCount)
        ' Cell 3 of row 1 is byte 1 * 16 + 3 - 1 = 18 of slot 1, as FrmPreview's handler maps it.
        Preview().Dtgv_ROM.Rows(1).Cells(3).Value = "7f"
        Assert.Equal(&H7F, ROMS(1, 18))
        ' "zz" fails to convert, so one error box is answered and byte 0 keeps $42.
        Answer(Sub() Preview().Dtgv_ROM.Rows(0).Cells(1).Value = "zz", "OK")
        Assert.Single(Shown)
        Assert.Equal(&H42, ROMS(1, 0))
    End Sub

    <Fact>
    Sub MakeWritesTheEntriesInGridOrderThenTheFill()
        Start(1)
        Add(Rom("a.bin", 1024, 1), Rom("b.bin", 2048, 2))
        ' Size index 1 is 8 KB, so the 3072 bytes of entries are followed by 8192 - 3072 = 5120
        ' fill bytes: $FF at fill index 1, $00 at index 0.
        Dim entries = Repeat(1, 1024).Concat(Repeat(2, 2048))
        Answer(Sub() F.Tsbt_Make.PerformClick(), Path.Combine(Dir, "ff.bin"), "OK")
        Assert.Equal({msg_romcreated}, Shown)
        Assert.Equal(entries.Concat(Repeat(&HFF, 5120)), File.ReadAllBytes(Path.Combine(Dir, "ff.bin")))
        F.Cmb_Fill.SelectedIndex = 0
        Answer(Sub() F.CreaROMToolStripMenuItem.PerformClick(), Path.Combine(Dir, "00.bin"), "OK")
        Assert.Equal(entries.Concat(Repeat(0, 5120)), File.ReadAllBytes(Path.Combine(Dir, "00.bin")))
    End Sub

    <Fact>
    Sub SavedProjectLoadsBackWithItsEntriesAndSize()
        Start(2)
        Add(Rom("a.bin", 1024, 1), Rom("b.bin", 15360, 2))
        Dim project = Path.Combine(Dir, "p.mbin")
        Answer(Sub() F.SalvaProgettoToolStripMenuItem.PerformClick(), project, "OK")
        Assert.Equal({msg_projectsaved}, Shown)
        ' Drops cell 2, the file path, so rows are compared on slot, position, size and addresses
        ' only.
        Dim withoutPath = Function(r As String) String.Join("|", r.Split("|"c).Where(Function(c, i) i <> 2))
        Dim saved = Rows().Select(withoutPath).ToArray()
        F.Tsbt_New.PerformClick()
        ' Changing the size first shows that loading restores the size stored in the project,
        ' index 2.
        F.Cmb_OutRom.SelectedIndex = 4
        Answer(Sub() F.CaricaProgettoToolStripMenuItem.PerformClick(), project)
        Assert.Equal(2, F.Cmb_OutRom.SelectedIndex)
        Assert.Equal(saved, Rows().Select(withoutPath))
        Assert.Equal(Repeat(1, 1024).Concat(Repeat(2, 15360)), Bytes(0, 1024).Concat(Bytes(1, 15360)))
    End Sub

    <Fact>
    Sub LoadRefusesShortFilesAndOtherFiles()
        Start()
        ' A 100-byte file is reported as incorrect, and a 200-byte file of $41 bytes as not
        ' recognised.
        Answer(Sub() F.CaricaProgettoToolStripMenuItem.PerformClick(), Rom("short.mbin", 100, 0), "OK")
        Assert.Equal({msg_incorrectfile}, Shown)
        Answer(Sub() F.CaricaProgettoToolStripMenuItem.PerformClick(), Rom("other.mbin", 200, &H41), "OK")
        Assert.Equal({msg_filenotrecongized}, Shown)
    End Sub

    <Fact>
    Sub SizeFillAndPreviewAreKeptForTheNextStart()
        Start(3, 0, True)
        Assert.Equal({3, 0}, {F.Cmb_OutRom.SelectedIndex, F.Cmb_Fill.SelectedIndex})
        Assert.True(F.Chk_prev.Checked)
        F.Cmb_OutRom.SelectedIndex = 5
        F.Cmb_Fill.SelectedIndex = 1
        F.Chk_prev.Checked = False
        F.Close()
        ' Show writes only the language setting, so the size, fill and preview read back here are
        ' what FrmMain stored from the closed window.
        Show("it-IT")
        Assert.Equal({5, 1}, {F.Cmb_OutRom.SelectedIndex, F.Cmb_Fill.SelectedIndex})
        Assert.False(F.Chk_prev.Checked)
    End Sub

    <Fact>
    Sub ExitClosesTheWindow()
        Start()
        F.EsciToolStripMenuItem.PerformClick()
        Assert.True(F.IsDisposed)
    End Sub
End Class
