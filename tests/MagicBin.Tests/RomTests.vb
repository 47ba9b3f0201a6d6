''' <summary>
''' Adding, dropping, removing and arranging entries, through FrmMain's buttons, menus and grid.
''' </summary>
Public Class RomTests
    Inherits Ui

    <Fact>
    Sub AddsEntriesBackToBackAndPreviewsTheLast()
        ' Size index 1 is 8 KB; with preview on, the hex window opens on each added entry.
        Start(1, preview:=True)
        Dim a = Rom("a.bin", 4096, &H41), b = Rom("b.gb", 2048, &H42)
        Add(a)
        Answer(Sub() F.AggiungiToolStripMenuItem.PerformClick(), b)
        ' Cells are slot, position, path, size, start and end; b starts right after a's 4096
        ' bytes, at $1000, and ends at $1000 + 2048 - 1 = $17FF.
        Assert.Equal({"0|0|" & a & "|4kb|$0|$FFF", "1|1|" & b & "|2kb|$1000|$17FF"}, Rows())
        Assert.Equal("6 KB in uso - 2 KB liberi", F.Tsl_free.Text)
        ' 6144 of 8192 bytes used gives 75%.
        Assert.Equal("75%", F.Tsl_stato.Text)
        Assert.Equal(Repeat(&H42, 2048), Bytes(1, 2048))
        Assert.Equal(romcontent & " (B)", Preview().Text)
        Dim hex = Rows(Preview().Dtgv_ROM)
        ' The 2048 bytes of the last entry make 2048 / 16 = 128 rows, the last at offset $7F0.
        Assert.Equal(128, hex.Length)
        Assert.Equal("7F0|" & String.Join("|", Enumerable.Repeat("42", 16)) & "|BBBBBBBBBBBBBBBB", hex(127))
    End Sub

    <Fact>
    Sub RefusesOtherTypesLargeFilesAndNoSpaceAnsweredNo()
        ' Size index 0 is filled exactly by the 4096 bytes of full.bin.
        Start(0)
        Answer(Sub() F.Tsbt_Add.PerformClick(), Rom("a.txt", 16, 1), "OK")
        Assert.Equal({err_filenotsupported}, Shown)
        ' 4194305 bytes is one byte over 4 MiB.
        Answer(Sub() F.Tsbt_Add.PerformClick(), Rom("big.bin", 4194305, 1), "OK")
        Assert.Equal({err_filetoolarge}, Shown)
        Add(Rom("full.bin", 4096, 1))
        ' With no space left the add asks whether to go on; No leaves the single entry.
        Answer(Sub() F.Tsbt_Add.PerformClick(), Rom("more.bin", 2048, 2), "No")
        Assert.Equal({err_nomorespace & vbCrLf & que_continueaddrom}, Shown)
        Assert.Single(Rows())
    End Sub

    <Fact>
    Sub DroppedFilesLoadEachAndAnotherTypeShowsItsError()
        Start()
        Dim a = Rom("a.bin", 1024, 1), c = Rom("c.gb", 1024, 3)
        ' The middle file's .txt type shows one error, while the files around it still load in
        ' order.
        Dim drop As New DragEventArgs(New DataObject(DataFormats.FileDrop, {a, Rom("b.txt", 4, 2), c}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)
        Answer(Sub() Raise("Dtgv_ROM_DragDrop", F.Dtgv_ROM, drop), "OK")
        Assert.Equal({err_filenotsupported}, Shown)
        Assert.Equal({"0|0|" & a & "|1kb|$0|$3FF", "1|1|" & c & "|1kb|$400|$7FF"}, Rows())
    End Sub

    <Fact>
    Sub NewEmptiesTheProjectAfterConfirmationAndCancelKeepsIt()
        Start()
        Add(Rom("a.bin", 1024, 7))
        ' Cancel on the confirmation keeps the entry; the menu item then empties the project after
        ' OK.
        Answer(Sub() F.Tsbt_New.PerformClick(), "Cancel")
        Assert.Single(Rows())
        Answer(Sub() F.NuovoToolStripMenuItem.PerformClick(), "OK")
        Assert.Equal({que_newrom}, Shown)
        Assert.Empty(Rows())
        Assert.Equal("0 KB in uso - 8 KB liberi", F.Tsl_free.Text)
        ' Emptying clears the slot's bytes as well as the rows.
        Assert.Equal(0, ROMS(0, 0))
    End Sub

    <Fact>
    Sub DeleteClosesUpWithSlotAndPositionEqualToTheRow()
        Start(2)
        Dim a = Rom("a.bin", 1024, 1), b = Rom("b.bin", 2048, 2), c = Rom("c.bin", 1024, 3)
        Add(a, b, c)
        ClickRow(1)
        Answer(Sub() F.Tsbt_Del.PerformClick(), "Yes")
        ' The question names the row's position and the file's path.
        Assert.Equal({que_deleterom_no & " 1 ?" & vbCrLf & b}, Shown)
        ' c moves up to slot and position 1 and to address $400, right after a.
        Assert.Equal({"0|0|" & a & "|1kb|$0|$3FF", "1|1|" & c & "|1kb|$400|$7FF"}, Rows())
        Assert.Equal(Repeat(3, 1024), Bytes(1, 1024))
        ClickRow(0)
        ' The Delete key in the grid removes an entry the same way as the toolbar button.
        Answer(Sub() Raise("dgv_KeyDown", F.Dtgv_ROM, New KeyEventArgs(Keys.Delete)), "Yes")
        Assert.Equal({"0|0|" & c & "|1kb|$0|$3FF"}, Rows())
        Assert.Equal(Repeat(3, 1024), Bytes(0, 1024))
    End Sub

    <Fact>
    Sub DuplicateAppendsACopyInItsOwnSlotAfterTheLastEntry()
        Start(2)
        Dim a = Rom("a.bin", 1024, 1), b = Rom("b.bin", 2048, 2)
        Add(a, b)
        ClickRow(0)
        F.Tsbt_duplicate.PerformClick()
        ' The copy takes the next slot, 2, and the address after 1024 + 2048 = 3072 bytes, $C00 to
        ' $FFF, while b's slot is left as it was.
        Assert.Equal("2|2|" & a & "|1kb|$C00|$FFF", Rows()(2))
        Assert.Equal(Repeat(1, 1024), Bytes(2, 1024))
        Assert.Equal(Repeat(2, 2048), Bytes(1, 2048))
    End Sub

    <Fact>
    Sub MovingDownAndUpSwapsRowsAddressesAndAllBytes()
        Start(2)
        Dim a = Rom("a.bin", 8192, &H41), b = Rom("b.bin", 4096, &H42)
        Add(a, b)
        ClickRow(0)
        F.Tsbt_Down.PerformClick()
        ' Moving swaps the slot contents too, so each slot still equals its row: b's 4096 bytes
        ' start at $0 and a's 8192 end at $2FFF.
        Assert.Equal({"0|0|" & b & "|4kb|$0|$FFF", "1|1|" & a & "|8kb|$1000|$2FFF"}, Rows())
        Assert.Equal(Repeat(&H42, 4096), Bytes(0, 4096))
        Assert.Equal(Repeat(&H41, 8192), Bytes(1, 8192))
        ' No row is clicked before Up; the selection followed a down to row 1, so Up moves it
        ' back.
        F.Tsbt_Up.PerformClick()
        Assert.Equal({"0|0|" & a & "|8kb|$0|$1FFF", "1|1|" & b & "|4kb|$2000|$2FFF"}, Rows())
        Assert.Equal(Repeat(&H41, 8192), Bytes(0, 8192))
        Assert.Equal(Repeat(&H42, 4096), Bytes(1, 4096))
    End Sub

    <Fact>
    Sub ChipMapFollowsTheEntriesAndOverflowTurnsRed()
        Start(1)
        Add(Rom("a.bin", 4096, 1))
        ' A pixel near the bottom falls in the first entry, and the one at y = 100 in unused space
        ' of the 8 KB map.
        Dim map = PaintMap()
        Assert.Equal(Color.Green.ToArgb(), map.GetPixel(60, map.Height - 10).ToArgb())
        Assert.Equal(F.BackColor.ToArgb(), map.GetPixel(60, 100).ToArgb())
        ClickRow(0)
        ' The selected entry is drawn light green.
        Assert.Equal(Color.LightGreen.ToArgb(), PaintMap().GetPixel(60, map.Height - 10).ToArgb())
        ' Yes adds b.bin despite the lack of space: 10240 of 8192 bytes is 125%, drawn and shown
        ' in red.
        Answer(Sub() F.Tsbt_Add.PerformClick(), Rom("b.bin", 6144, 2), "Yes")
        Assert.Equal(Color.Red.ToArgb(), PaintMap().GetPixel(60, 100).ToArgb())
        Assert.Equal("125%", F.Tsl_stato.Text)
        Assert.Equal(Color.Red, F.Tsl_stato.ForeColor)
    End Sub

    ''' <summary>
    ''' Paints PicROM into a bitmap of its size by calling the paint handler directly, so colours
    ''' can be read back.
    ''' </summary>
    Private Function PaintMap() As Bitmap
        Dim map As New Bitmap(F.PicROM.Width, F.PicROM.Height)
        Using g = Graphics.FromImage(map)
            Raise("PicROM_Paint", F.PicROM, New PaintEventArgs(g, New Rectangle(Point.Empty, map.Size)))
        End Using
        Return map
    End Function
End Class
