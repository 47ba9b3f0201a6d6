' Packs binary files back to back from address zero into one EPROM image of a chosen size, and
' lets the user reorder, duplicate, delete and inspect the entries. Each entry lives in a slot:
' its bytes in the shared ROMS array (indexed by slot and byte offset), its length in szROM and
' its display name in nameROM. The grid rows hold slot number, position, path, size and hex
' start/end strings, and later handlers parse those strings back. Every change to the entries ends
' by calling freeSizeROM, which updates the status bar and repaints PicROM, whose Paint handler
' draws the stacked usage bar. Crea ROM concatenates the slots in order and pads the image to
' capacity; project save and load use a "MagicBIN" header followed by the same data.
Imports System.IO
Imports System.Globalization
Imports System.Threading

Public Class FrmMain
    ''' <summary>
    ''' Count of entries in use and also the next free slot. Add, delete, duplicate, move and load
    ''' all keep row r holding slot r. As a Byte it caps at 255, which AddFile enforces.
    ''' </summary>
    Dim nROMS As Byte = 0
    ''' <summary>
    ''' Labels for Cmb_OutRom indexes 0 to 10, used in the status text.
    ''' </summary>
    Dim kb(10) As String
    ''' <summary>
    ''' Byte length per slot. Unused slots hold zero, so summing all 256 gives the space used.
    ''' </summary>
    Dim szROM(255) As Integer
    ''' <summary>
    ''' Upper-cased file name without extension per slot, drawn on the bar and shown in preview
    ''' titles.
    ''' </summary>
    Dim nameROM(255) As String
    ''' <summary>
    ''' True while Load restores saved values, so the Fill and autopreview handlers don't write them
    ''' straight back. The output-size handler does not check it.
    ''' </summary>
    Dim noChange As Boolean = False
    ''' <summary>
    ''' Set by any change to the entries. Cleared by New, Crea ROM, project save and project load.
    ''' New and load ask for confirmation while it is set.
    ''' </summary>
    Dim Dirty As Boolean = False
    ''' <summary>
    ''' One-based slot of the highlighted entry, with 0 meaning none. Paint highlights slot
    ''' SelectedROM - 1.
    ''' </summary>
    Dim SelectedROM As Integer
    ''' <summary>
    ''' True between ResizeBegin and ResizeEnd. Paint does nothing while it is set.
    ''' </summary>
    Dim inresize As Boolean = False
    ''' <summary>
    ''' Start offsets read from a project file, used only to fill the grid on load.
    ''' </summary>
    Dim RomStart(255) As Long

    ''' <summary>
    ''' When the saved language (default "it-IT") differs from the thread culture, sets both
    ''' cultures, opens a fresh FrmMain and closes this one. The new form therefore builds its
    ''' resources under that culture and runs this check again, this time passing it.
    ''' </summary>
    Private Sub FrmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' controllo lingua
        If GetSetting(Application.ProductName, "options", "language", "it-IT") <> Thread.CurrentThread.CurrentCulture.ToString Then
            Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(GetSetting(Application.ProductName, "options", "language", "it-IT"))
            Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(GetSetting(Application.ProductName, "options", "language", "it-IT"))
            Dim frm As New FrmMain
            frm.Show()
            Me.Close()
            Me.Dispose()
            Exit Sub
        End If

        ' Ticks exactly one language item: Italian for "it-IT", English for anything else.
        If GetSetting(Application.ProductName, "options", "language", "it-IT") = "it-IT" Then : ItalianToolStripMenuItem.Checked = True : Else : EnglishToolStripMenuItem.Checked = True : End If

        noChange = True

        ' The order matters: index n means 1024 * 2^(n+2) bytes. Index 0 is 4096 and index 10 is
        ' 4194304, and every size formula in this class relies on that.
        Cmb_OutRom.Items.Add("4KB (27C32)")
        Cmb_OutRom.Items.Add("8KB (27C64)")
        Cmb_OutRom.Items.Add("16KB (27C128)")
        Cmb_OutRom.Items.Add("32KB (27C256)")
        Cmb_OutRom.Items.Add("64KB (27C512)")
        Cmb_OutRom.Items.Add("128KB (27C010)")
        Cmb_OutRom.Items.Add("256KB (27C020)")
        Cmb_OutRom.Items.Add("512KB (27C040)")
        Cmb_OutRom.Items.Add("1MB (27C080)")
        Cmb_OutRom.Items.Add("2MB (27C160)")
        Cmb_OutRom.Items.Add("4MB (27C320)")
        kb(0) = "4KB"
        kb(1) = "8KB"
        kb(2) = "16KB"
        kb(3) = "32KB"
        kb(4) = "64KB"
        kb(5) = "128KB"
        kb(6) = "256KB"
        kb(7) = "512KB"
        kb(8) = "1MB"
        kb(9) = "2MB"
        kb(10) = "4MB"

        ' Setting SelectedIndex raises SelectedIndexChanged, which saves the value again and
        ' updates the status. The default "-1" leaves no size chosen.
        Cmb_OutRom.SelectedIndex = GetSetting(Application.ProductName, "options", "output", "-1")
        Cmb_Fill.SelectedIndex = GetSetting(Application.ProductName, "options", "fill", "1")
        ' Saved as CStr(Checked), "True" or "False". The default "1" converts to True.
        Chk_prev.Checked = GetSetting(Application.ProductName, "options", "autopreview", "1")
        noChange = False

    End Sub

    ''' <summary>
    ''' Handles both combos and discards typed keys, so their values change only by picking from the
    ''' list.
    ''' </summary>
    Private Sub Cmb_OutRom_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Cmb_OutRom.KeyPress, Cmb_Fill.KeyPress
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Saves the index even when it is -1, then shows dashes instead of sizes.
    ''' </summary>
    Private Sub Cmb_OutRom_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Cmb_OutRom.SelectedIndexChanged
        SaveSetting(Application.ProductName, "options", "output", CStr(Cmb_OutRom.SelectedIndex))
        If Cmb_OutRom.SelectedIndex < 0 Then
            Tsl_rom.Text = "ROM ---"
            Tsl_free.Text = "--- KB free"
            Exit Sub
        End If
        freeSizeROM()
    End Sub
    Private Sub Cmb_Fill_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Cmb_Fill.SelectedIndexChanged
        If noChange Then : Exit Sub : End If
        SaveSetting(Application.ProductName, "options", "fill", CStr(Cmb_Fill.SelectedIndex))
    End Sub
    Private Sub Chk_prev_CheckedChanged(sender As Object, e As EventArgs) Handles Chk_prev.CheckedChanged
        If noChange Then : Exit Sub : End If
        SaveSetting(Application.ProductName, "options", "autopreview", CStr(Chk_prev.Checked))
    End Sub
    ''' <summary>
    ''' Reads the whole file and checks its size and the free space. It copies the bytes into slot
    ''' nROMS, optionally fills the preview 16 bytes per row, and adds a grid row placed after the
    ''' previous end. It then bumps the count, refreshes the status and clears the selection.
    ''' </summary>
    Private Sub AddFile(fName As String)

        ' Names shorter than four characters are ignored without a message.
        If Len(fName) < 4 Then Exit Sub
        If nROMS >= 255 Then
            MsgBox(My.Resources.err_limit_rom_msg, MsgBoxStyle.Exclamation, My.Resources.err_limit_rom_head)
            Exit Sub
        End If

        ' Only the last three characters are tested, case-insensitively, against "bin" and ".gb".
        If LCase(Strings.Right(fName, 3)) <> "bin" And LCase(Strings.Right(fName, 3)) <> ".gb" Then MsgBox(My.Resources.err_filenotsupported) : Exit Sub

        Dim strInizio As String
        Dim count As Integer = 0
        Dim rigaPreview As Integer = 0

        ' carica il solo nome della ROM dal path
        Try

            ' Read failures reach the Catch below and show as a load error.
            Dim content() As Byte = My.Computer.FileSystem.ReadAllBytes(fName)
            Dim i As Integer
            Dim spaceFree As Long

            ' A file is refused when it is longer than 4194304 bytes (4MB, the largest size), before
            ' anything is stored.
            If UBound(content) > 4194303 Then MsgBox(My.Resources.err_filetoolarge, MsgBoxStyle.Exclamation, My.Resources.err_unabletoopenfile) : Exit Sub

            ' controlla se c'è abbastanza spazio
            spaceFree = 1024 * (2 ^ (Cmb_OutRom.SelectedIndex + 2))
            ' Subtracts every slot's size from the capacity. With index 1 (8KB) and one 4096-byte
            ' entry, 4096 bytes remain. With no size chosen (index -1), the capacity works out to
            ' 2048.
            For i = 0 To 255
                spaceFree -= szROM(i)
            Next

            ' UBound is the length minus one, so one is added. Answering Yes adds the file anyway,
            ' and the overflow then shows red in the bar and above 100% in the status.
            If spaceFree < UBound(content) + 1 Then
                If MsgBox(My.Resources.err_nomorespace & vbCrLf & My.Resources.que_continueaddrom, MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, My.Resources.attenzione) = MsgBoxResult.No Then Exit Sub

            End If

            ' Only the file name, after the platform's last separator, is kept, upper-cased and without
            ' extension, so "C:\roms\game.bin" on Windows and "/roms/game.bin" under Mono become "GAME".
            ' Column 2 of the grid keeps the full path.
            nameROM(nROMS) = UCase(Microsoft.VisualBasic.Right(fName, Len(fName) - InStrRev(fName, IO.Path.DirectorySeparatorChar)))
            ' Cuts at the last dot only, so "A.B.BIN" becomes "A.B".
            If InStrRev(nameROM(nROMS), ".") > 0 Then nameROM(nROMS) = Strings.Left(nameROM(nROMS), InStrRev(nameROM(nROMS), ".") - 1)

            ' preview
            If Chk_prev.Checked Then
                ' The preview grid is emptied before refilling, and noMod stays True until filling
                ' ends.
                FrmPreview.noMod = True
                FrmPreview.Dtgv_ROM.Rows.Clear()
            End If

            ' Each byte goes to slot nROMS whether or not a preview is built. In the preview,
            ' column 0 holds the row offset (row 2 gets Hex(32) = "20"), columns 1 to 16 hold two
            ' hex digits each (10 becomes "0A"), and column 17 accumulates the Carattere result
            ' for each byte.
            For i = 0 To UBound(content)
                ROMS(nROMS, i) = content(i)

                If Chk_prev.Checked = True Then
                    If count = 0 Then
                        FrmPreview.Dtgv_ROM.Rows.Add()
                        FrmPreview.Dtgv_ROM.Rows(rigaPreview).Cells(count).Value = Hex((rigaPreview) * 16)
                    End If


                    FrmPreview.Dtgv_ROM.Rows(rigaPreview).Cells(count + 1).Value = Strings.Right("0" & Hex(content(i)), 2)
                    FrmPreview.Dtgv_ROM.Rows(rigaPreview).Cells(17).Value += Carattere((content(i)))
                    count += 1
                    If count = 16 Then
                        count = 0
                        rigaPreview += 1
                    End If

                End If

            Next

            ' The new entry starts one past the end of the previous row, read back from column 5.
            ' An end of "$1FFF" gives a start of 8192 ($2000), and a 4096-byte file then ends at
            ' $2FFF. strInizio is a String holding that number and is converted by Hex. This relies
            ' on row nROMS - 1 being the last entry.
            If nROMS > 0 Then
                strInizio = Replace(Dtgv_ROM.Rows(nROMS - 1).Cells(5).Value, "$", "")
                strInizio = CInt("&H" & strInizio) + 1
            Else
                strInizio = "0"
            End If
            ' Columns are slot, position, path, size, start and end. Size is truncated to whole
            ' KB, so a 1536-byte file shows "1kb".
            Dtgv_ROM.Rows.Add(nROMS, nROMS, fName, Int((UBound(content) + 1) / 1024) & "kb", "$" & Hex(strInizio), "$" & Hex((strInizio) + UBound(content)))
            ' The size is stored before the count grows, so nROMS - 1 is the new entry from here
            ' on.
            szROM(nROMS) = UBound(content) + 1
            nROMS += 1

            If Chk_prev.Checked Then
                FrmPreview.noMod = False
                FrmPreview.curRom = (nROMS - 1)
                FrmPreview.Text = My.Resources.romcontent & " (" & nameROM(nROMS - 1) & ")"
                FrmPreview.Show()
            End If

            Dirty = True

            freeSizeROM()

            ' With no row selected, the per-entry buttons are disabled until the next CellClick.
            Dtgv_ROM.ClearSelection()
            Dtgv_ROM.CurrentCell = Nothing
            Tsbt_Del.Enabled = False
            Tsbt_Down.Enabled = False
            Tsbt_Up.Enabled = False
            Tsbt_duplicate.Enabled = False
            Tsbt_data.Enabled = False
            VisualizzaHEXToolStripMenuItem.Enabled = False
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, My.Resources.err_loadrom)
        End Try
    End Sub
    ''' <summary>
    ''' Recomputes used bytes from szROM and updates the size label, the used/free text, the
    ''' progress bar and the percentage, then repaints the bar. Example: at 32KB (32768) with 8192
    ''' used, it shows "8 KB in uso - 24 KB", the bar at 25 and "25%".
    ''' </summary>
    Private Sub freeSizeROM()
        Try
            If Cmb_OutRom.SelectedIndex < 0 Then Exit Sub

            Dim romSize As Double = 1024 * (2 ^ (Cmb_OutRom.SelectedIndex + 2))
            Dim spaceUsed As Long = 0
            Dim free As Long

            For i = 0 To 255
                spaceUsed += szROM(i)
            Next
            free = romSize - spaceUsed
            ' Free space is clamped at zero for the text and the bar. The percentage below uses
            ' the unclamped difference, so 40960 used of 32768 keeps the bar at 100 and shows
            ' "125%".
            If free <= 0 Then free = 0

            Tsl_rom.Text = "ROM " & kb(Cmb_OutRom.SelectedIndex)
            Tsl_free.Text = Int(spaceUsed / 1024) & " KB in uso - " & Int(free / 1024) & " KB " & My.Resources.liberi
            TsPB.Value = 100 - ((100 / romSize) * free)
            Tsl_stato.Text = Math.Round(100 - ((100 / romSize) * (romSize - spaceUsed)), 2)

            ' The label text is compared as a number before "%" is appended, which is why the sign
            ' is added afterwards.
            If Tsl_stato.Text <= 100 Then : Tsl_stato.ForeColor = Color.Black
            Else
                Tsl_stato.ForeColor = Color.Red
            End If
            Tsl_stato.Text += "%"

            PicROM.Refresh()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub

    ''' <summary>
    ''' Each dropped path goes through AddFile on its own, with its own checks and messages.
    ''' </summary>
    Private Sub Dtgv_ROM_DragDrop(sender As Object, e As DragEventArgs) Handles Dtgv_ROM.DragDrop
        Dim MyFiles() As String

        Dim fil As String
        ' Assign the files to an array.
        MyFiles = e.Data.GetData(DataFormats.FileDrop)
        ' Loop through the array and add the files to the list.
        For Each fil In MyFiles
            AddFile(fil)
        Next

    End Sub
    ''' <summary>
    ''' Only file drops get the Copy effect. Any other data keeps the default effect and is not
    ''' dropped.
    ''' </summary>
    Private Sub Dtgv_ROM_DragEnter(sender As Object, e As DragEventArgs) Handles Dtgv_ROM.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub

    ''' <summary>
    ''' After confirmation when Dirty is set, empties the grid, sizes, names, count, selection and
    ''' all ROMS bytes.
    ''' </summary>
    Private Sub Tsbt_New_Click(sender As Object, e As EventArgs) Handles Tsbt_New.Click
        ' nuova ROM
        If Dirty Then If MsgBox(My.Resources.que_newrom, MsgBoxStyle.Question + MsgBoxStyle.OkCancel, My.Resources.msg_romnotsaved) = MsgBoxResult.Cancel Then Exit Sub


        Dtgv_ROM.Rows.Clear()
        For i = 0 To 255
            szROM(i) = 0
            nameROM(i) = ""
        Next
        nROMS = 0
        freeSizeROM()
        SelectedROM = 0
        Array.Clear(ROMS, 0, ROMS.Length)
        Dirty = False

    End Sub

    Private Sub Tsbt_Add_Click(sender As Object, e As EventArgs) Handles Tsbt_Add.Click
        ' Inserire nuova ROM

        Dim OpenFD As New OpenFileDialog
        OpenFD.Title = My.Resources.msg_selectfile
        OpenFD.Filter = "BIN files (*.bin)|*.bin"
        OpenFD.FilterIndex = 2
        OpenFD.RestoreDirectory = True

        If OpenFD.ShowDialog() = DialogResult.OK Then
            AddFile(OpenFD.FileName)
        End If

    End Sub

    ''' <summary>
    ''' Up is enabled only above the first row and Down only above the last. Column 0 plus one
    ''' becomes SelectedROM, so slot 0 is stored as 1.
    ''' </summary>
    Private Sub Dtgv_ROM_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles Dtgv_ROM.CellClick
        If Dtgv_ROM.Rows.Count > 0 AndAlso e.RowIndex >= 0 Then
            Tsbt_Del.Enabled = True
            Tsbt_duplicate.Enabled = True
            Tsbt_data.Enabled = True
            VisualizzaHEXToolStripMenuItem.Enabled = True
            If e.RowIndex > 0 Then Tsbt_Up.Enabled = True Else Tsbt_Up.Enabled = False
            If e.RowIndex < Dtgv_ROM.RowCount - 1 Then Tsbt_Down.Enabled = True Else Tsbt_Down.Enabled = False

            SelectedROM = Dtgv_ROM.Rows(e.RowIndex).Cells(0).Value + 1
            PicROM.Refresh()
        End If
    End Sub

    Private Sub Dtgv_ROM_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles Dtgv_ROM.CellContentClick
    End Sub

    ''' <summary>
    ''' Removes the selected row, then compacts. The remaining slots are copied in grid order into
    ''' temporary arrays, the sizes and names are cleared, and everything is copied back into slots
    ''' 0 onward. Columns 0 and 1 are renumbered and the addresses are rebuilt contiguously from
    ''' zero.
    ''' </summary>
    Private Sub Tsbt_Del_Click(sender As Object, e As EventArgs) Handles Tsbt_Del.Click
        ' Cancella ROM
        Try
            If Dtgv_ROM.Rows.Count <= 0 Then Exit Sub
            If Dtgv_ROM.SelectedRows(0).Cells(0).Value.ToString = "" Then Exit Sub

            If MsgBox(My.Resources.que_deleterom_no & " " & Dtgv_ROM.SelectedRows(0).Cells(1).Value.ToString & " ?" & vbCrLf & Dtgv_ROM.SelectedRows(0).Cells(2).Value.ToString, MsgBoxStyle.Question + MsgBoxStyle.YesNo, My.Resources.msg_deleteconf) = MsgBoxResult.No Then Exit Sub

            ' Column 1 is the slot index here, since every add, load and compaction writes the
            ' same number into columns 0 and 1.
            szROM(Dtgv_ROM.SelectedRows(0).Cells(1).Value) = 0
            Dtgv_ROM.Rows.Remove(Dtgv_ROM.SelectedRows(0))
            nROMS -= 1
            Dirty = True

            ' The backup holds one more entry than the rows left, of 4194305 bytes each, and is
            ' allocated again on every delete.
            Dim ROMSbk(Dtgv_ROM.RowCount, 4194304) As Byte
            Dim szROMbk(Dtgv_ROM.RowCount) As Integer
            Dim nameROMbk(Dtgv_ROM.RowCount) As String


            ' backup
            For r = 0 To Dtgv_ROM.RowCount - 1
                Dtgv_ROM.Rows(r).Cells(1).Value = r
                For rc = 0 To szROM(Dtgv_ROM.Rows(r).Cells(0).Value)
                    ROMSbk(r, rc) = ROMS(Dtgv_ROM.Rows(r).Cells(0).Value, rc)
                Next
                szROMbk(r) = szROM(Dtgv_ROM.Rows(r).Cells(0).Value)
                nameROMbk(r) = nameROM(Dtgv_ROM.Rows(r).Cells(0).Value)
            Next

            ' pulizia
            For i = 0 To 255
                szROM(i) = 0
                nameROM(i) = ""
            Next

            ' reinserimento
            Dim inizio As Long = 0
            ' With sizes 4096 and 8192 left, the rows become $0-$FFF and $1000-$2FFF.
            For r = 0 To Dtgv_ROM.RowCount - 1
                For rc = 0 To szROMbk(r)
                    ROMS(r, rc) = ROMSbk(r, rc)
                Next
                szROM(r) = szROMbk(r)
                nameROM(r) = nameROMbk(r)
                Dtgv_ROM.Rows(r).Cells(0).Value = r
                ' Starts close up too, so the grid shows where Crea ROM writes each entry.
                Dtgv_ROM.Rows(r).Cells(4).Value = "$" & Hex(inizio)
                inizio += szROM(r)
                Dtgv_ROM.Rows(r).Cells(5).Value = "$" & Hex(inizio - 1)
            Next

            Dtgv_ROM.ClearSelection()
            Dtgv_ROM.CurrentCell = Nothing

            SelectedROM = 0
            Tsbt_Del.Enabled = False
            Tsbt_Down.Enabled = False
            Tsbt_Up.Enabled = False
            Tsbt_duplicate.Enabled = False
            Tsbt_data.Enabled = False
            VisualizzaHEXToolStripMenuItem.Enabled = False

            freeSizeROM()
            PicROM.Refresh()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)

        End Try

    End Sub

    ''' <summary>
    ''' Checks space for one more copy of the selected entry, appends a grid row after the last end,
    ''' and copies size, name and bytes into the new slot nROMS - 1.
    ''' </summary>
    Private Sub Tsbt_duplicate_Click(sender As Object, e As EventArgs) Handles Tsbt_duplicate.Click
        ' Duplica ROM selezionata
        Try
            If Dtgv_ROM.Rows.Count <= 0 Then Exit Sub
            If Dtgv_ROM.SelectedRows(0).Cells(0).Value.ToString = "" Then Exit Sub
            Dim spaceFree As Long
            Dim ROMStart As Long
            Dim ROMEnd As Long

            ' controlla se c'è abbastanza spazio
            spaceFree = 1024 * (2 ^ (Cmb_OutRom.SelectedIndex + 2))
            For i = 0 To 255
                spaceFree -= szROM(i)
            Next
            ' A copy needs the selected slot's size. Answering Yes continues even past capacity.
            If spaceFree < szROM(Dtgv_ROM.SelectedRows(0).Cells(0).Value) Then
                If MsgBox(My.Resources.err_nomorespace & vbCrLf & My.Resources.que_continueaddrom, MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, My.Resources.attenzione) = MsgBoxResult.No Then Exit Sub
            End If

            ' Start and end are parsed from the "$"-prefixed hex text, so only their difference,
            ' the length minus one, is carried over.
            ROMStart = CInt("&h" & Replace(Dtgv_ROM.SelectedRows(0).Cells(4).Value, "$", ""))
            ROMEnd = CInt("&h" & Replace(Dtgv_ROM.SelectedRows(0).Cells(5).Value, "$", ""))
            Dim lastEnd As Long = CInt("&h" & Replace(Dtgv_ROM.Rows(Dtgv_ROM.RowCount - 1).Cells(5).Value, "$", ""))
            ' The copy is appended as the last row, in the new last slot, with the same length,
            ' right after the last entry's end. For example, $0000-$0FFF gives $1000-$1FFF.
            Dtgv_ROM.Rows.Add(nROMS, nROMS, Dtgv_ROM.SelectedRows(0).Cells(2).Value, Dtgv_ROM.SelectedRows(0).Cells(3).Value,
                              "$" & Hex(lastEnd + 1), "$" & Hex(lastEnd + 1 + (ROMEnd - ROMStart)))

            ' After the increment, nROMS - 1 is the new slot that the copies below fill.
            nROMS += 1
            szROM(nROMS - 1) = szROM(Dtgv_ROM.SelectedRows(0).Cells(0).Value)
            nameROM(nROMS - 1) = nameROM(Dtgv_ROM.SelectedRows(0).Cells(0).Value)

            For i = 0 To szROM(Dtgv_ROM.SelectedRows(0).Cells(0).Value)
                ROMS(nROMS - 1, i) = ROMS(Dtgv_ROM.SelectedRows(0).Cells(0).Value, i)
            Next

            Dirty = True


            ' Clearing the current cell disables the entry buttons until the next click.
            Dtgv_ROM.CurrentCell = Nothing
            SelectedROM = 0
            Tsbt_Del.Enabled = False
            Tsbt_Down.Enabled = False
            Tsbt_Up.Enabled = False
            Tsbt_duplicate.Enabled = False
            Tsbt_data.Enabled = False
            VisualizzaHEXToolStripMenuItem.Enabled = False
            freeSizeROM()
            Dtgv_ROM.ClearSelection()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)

        End Try

    End Sub

    Private Sub PicROM_Click(sender As Object, e As EventArgs) Handles PicROM.Click

    End Sub

    ''' <summary>
    ''' Draws one block per slot from the bottom up, sized in proportion to capacity over
    ''' PicROM.Height - 6 pixels. For example, 8192 of 32768 on a 306-pixel box gives 75 px. It then
    ''' draws the outline and a notch at the top.
    ''' </summary>
    Private Sub PicROM_Paint(sender As Object, e As PaintEventArgs) Handles PicROM.Paint
        Try

            ' The background isn't cleared either, so the old drawing stays until ResizeEnd
            ' refreshes it.
            If inresize Then Exit Sub

            Using b As New SolidBrush(Me.BackColor)
                e.Graphics.FillRectangle(b, 0, 0, PicROM.Width, PicROM.Height)
            End Using

            If Cmb_OutRom.SelectedIndex >= 0 Then
                If nROMS <> 0 Then
                    Dim col As Color
                    Dim romSize As Long = 1024 * (2 ^ (Cmb_OutRom.SelectedIndex + 2))
                    Dim totalFree As Long = romSize
                    Dim Height As Integer
                    Dim heightTot As Integer
                    Dim fn As New Font("Arial", 10, FontStyle.Regular, GraphicsUnit.Pixel)

                    heightTot = 0

                    ' The loop runs one past the last entry. That slot's size is normally zero and
                    ' adds no height.
                    For i = 0 To nROMS

                        totalFree -= szROM(i)
                        Height = (szROM(i) / romSize) * (PicROM.Height - 6)

                        ' The selected block is light green. Others are green while the running
                        ' total fits and red from the block that crosses capacity onward.
                        If SelectedROM > 0 And (SelectedROM - 1) = i Then
                            col = Color.LightGreen
                        Else
                            If totalFree < 0 Then
                                col = Color.Red
                            Else
                                col = Color.Green
                            End If
                        End If

                        Using b As New SolidBrush(col)
                            ' Blocks are 127 px wide at x = 3, placed above the blocks already
                            ' stacked. Height - 1 leaves a one-pixel gap between them.
                            e.Graphics.FillRectangle(b, 3, PicROM.Height - Height - heightTot - 3, 127, Height - 1)
                        End Using


                        ' Names are drawn only on blocks taller than 10 px, cut to 20 characters,
                        ' centred vertically on the block.
                        If Height > 10 Then

                            If col = Color.LightGreen Then
                                e.Graphics.DrawString(Strings.Left(nameROM(i), 20), fn, Brushes.Black, 3, PicROM.Height - 3 - heightTot - (Height / 2))
                            Else
                                e.Graphics.DrawString(Strings.Left(nameROM(i), 20), fn, Brushes.White, 3, PicROM.Height - 3 - heightTot - (Height / 2))
                            End If
                        End If

                        heightTot += Height

                    Next
                    fn.Dispose()
                End If
            End If

            ' disegna il contenitore
            Using p As New Pen(Color.Black, 3)
                ' The 3 px outline encloses the 127 px blocks with a margin.
                e.Graphics.DrawRectangle(p, 0, 0, 132, PicROM.Height - 1)
            End Using

            ' pulizia parte superiore
            Using b As New SolidBrush(Me.BackColor)
                ' The ellipse spans y from -20 to 16, so only its lower half shows. Filling it
                ' with the background cuts a notch into the outline's top edge.
                Dim rect1 As Rectangle = New Rectangle(50, -20, 31, 36)
                e.Graphics.FillEllipse(b, rect1)
            End Using

            ' disegna arco
            Using p As New Pen(Color.Black, 3)
                Dim rect1 As Rectangle = New Rectangle(50, -20, 31, 36)
                ' Angles 0 to 180 trace the lower half of the same ellipse, outlining the notch.
                e.Graphics.DrawArc(p, rect1, 0, 180)
            End Using

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)

        End Try
    End Sub


    ''' <summary>
    ''' Swaps the selected entry's slot contents with the row above, swaps grid columns 2 to 5, and
    ''' recomputes both rows' addresses. Columns 0 and 1 stay with the row position, so row r keeps
    ''' slot r.
    ''' </summary>
    Private Sub Tsbt_Up_Click(sender As Object, e As EventArgs) Handles Tsbt_Up.Click
        ' Sposta Su
        Try
            ' Without a current row the property access throws, and the Catch reports it.
            If Dtgv_ROM.CurrentRow.Index <= 0 Then Exit Sub
            Dim scambioA As Integer = Dtgv_ROM.Rows(Dtgv_ROM.CurrentRow.Index).Cells(0).Value
            Dim scambioB As Integer = Dtgv_ROM.Rows(Dtgv_ROM.CurrentRow.Index - 1).Cells(0).Value
            ' The pair spans the same total range after the swap, so only these two rows need new
            ' addresses, starting from the upper row's start.
            Dim inizio As Long = CInt("&h" & Replace(Dtgv_ROM.Rows(Dtgv_ROM.CurrentRow.Index - 1).Cells(4).Value, "$", ""))
            Dim tmp As Long
            Dim tmpstr As String


            ' After this swap, szROM(scambioB) is the size of the entry moving up. The addresses
            ' below use that.
            tmp = szROM(scambioB)
            szROM(scambioB) = szROM(scambioA)
            szROM(scambioA) = tmp

            tmpstr = nameROM(scambioB)
            nameROM(scambioB) = nameROM(scambioA)
            nameROM(scambioA) = tmpstr

            Dim tmpbyte As Byte
            ' Runs to the larger size, inclusive, so every byte of both entries changes place.
            For i = 0 To Math.Max(szROM(scambioA), szROM(scambioB))
                tmpbyte = ROMS(scambioB, i)
                ROMS(scambioB, i) = ROMS(scambioA, i)
                ROMS(scambioA, i) = tmpbyte
            Next

            For c = 2 To 5
                tmpstr = Dtgv_ROM.Rows(Dtgv_ROM.CurrentRow.Index - 1).Cells(c).Value
                Dtgv_ROM.Rows(Dtgv_ROM.CurrentRow.Index - 1).Cells(c).Value = Dtgv_ROM.Rows(Dtgv_ROM.CurrentRow.Index).Cells(c).Value
                Dtgv_ROM.Rows(Dtgv_ROM.CurrentRow.Index).Cells(c).Value = tmpstr
            Next

            Dtgv_ROM.Rows(Dtgv_ROM.CurrentRow.Index - 1).Cells(4).Value = "$" & Hex(inizio)
            ' Example: upper at $1000 with 4096 bytes, lower with 8192. After the move, the lower
            ' entry sits at $1000-$2FFF and the other at $3000-$3FFF.
            Dtgv_ROM.Rows(Dtgv_ROM.CurrentRow.Index - 1).Cells(5).Value = "$" & Hex(inizio + szROM(scambioB) - 1)

            Dtgv_ROM.Rows(Dtgv_ROM.CurrentRow.Index).Cells(4).Value = "$" & Hex(inizio + szROM(scambioB))
            Dtgv_ROM.Rows(Dtgv_ROM.CurrentRow.Index).Cells(5).Value = "$" & Hex(inizio + szROM(scambioB) + szROM(scambioA) - 1)

            Dtgv_ROM.Rows((Dtgv_ROM.CurrentRow.Index - 1)).Selected = True

            ' tutto su e giù
            If (Dtgv_ROM.CurrentRow.Index - 1) > 0 Then Tsbt_Up.Enabled = True Else Tsbt_Up.Enabled = False
            ' CurrentRow hasn't moved yet, so Index - 1 is the entry's new row.
            If (Dtgv_ROM.CurrentRow.Index - 1) < Dtgv_ROM.RowCount - 1 Then Tsbt_Down.Enabled = True Else Tsbt_Down.Enabled = False

            ' Taken before CurrentCell changes, because setting it moves CurrentRow.
            Dim index As Integer = Dtgv_ROM.CurrentRow.Index - 1
            Dtgv_ROM.ClearSelection()
            Dtgv_ROM.CurrentCell = Dtgv_ROM.Rows(index).Cells(1)
            Dtgv_ROM.Rows(index).Selected = True

            ' Because row r holds slot r, the new row index plus one is the one-based slot for
            ' Paint.
            SelectedROM = index + 1
            PicROM.Refresh()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)

        End Try

    End Sub

    ''' <summary>
    ''' Mirror of Tsbt_Up_Click. It swaps with the row below and recomputes both addresses from the
    ''' current row's start.
    ''' </summary>
    Private Sub Tsbt_Down_Click(sender As Object, e As EventArgs) Handles Tsbt_Down.Click
        ' Sposta Giù
        Try
            If Dtgv_ROM.CurrentRow.Index >= Dtgv_ROM.RowCount - 1 Then Exit Sub
            Dim scambioA As Integer = Dtgv_ROM.Rows(Dtgv_ROM.CurrentRow.Index).Cells(0).Value
            Dim scambioB As Integer = Dtgv_ROM.Rows(Dtgv_ROM.CurrentRow.Index + 1).Cells(0).Value
            ' The current row's start becomes the start of the entry moving up from below.
            Dim inizio As Long = CInt("&h" & Replace(Dtgv_ROM.Rows(Dtgv_ROM.CurrentRow.Index).Cells(4).Value, "$", ""))
            Dim tmp As Long
            Dim tmpstr As String

            tmp = szROM(scambioB)
            szROM(scambioB) = szROM(scambioA)
            szROM(scambioA) = tmp

            tmpstr = nameROM(scambioB)
            nameROM(scambioB) = nameROM(scambioA)
            nameROM(scambioA) = tmpstr

            Dim tmpbyte As Byte
            ' Runs to the larger size, inclusive, so both entries' bytes swap completely.
            For i = 0 To Math.Max(szROM(scambioA), szROM(scambioB))
                tmpbyte = ROMS(scambioB, i)
                ROMS(scambioB, i) = ROMS(scambioA, i)
                ROMS(scambioA, i) = tmpbyte
            Next

            For c = 2 To 5
                tmpstr = Dtgv_ROM.Rows(Dtgv_ROM.CurrentRow.Index + 1).Cells(c).Value
                Dtgv_ROM.Rows(Dtgv_ROM.CurrentRow.Index + 1).Cells(c).Value = Dtgv_ROM.Rows(Dtgv_ROM.CurrentRow.Index).Cells(c).Value
                Dtgv_ROM.Rows(Dtgv_ROM.CurrentRow.Index).Cells(c).Value = tmpstr
            Next

            Dtgv_ROM.Rows(Dtgv_ROM.CurrentRow.Index).Cells(4).Value = "$" & Hex(inizio)
            Dtgv_ROM.Rows(Dtgv_ROM.CurrentRow.Index).Cells(5).Value = "$" & Hex(inizio + szROM(scambioA) - 1)

            Dtgv_ROM.Rows(Dtgv_ROM.CurrentRow.Index + 1).Cells(4).Value = "$" & Hex(inizio + szROM(scambioA))
            ' Example: current at $0 with 4096 bytes, next with 8192. The next entry moves to
            ' $0-$1FFF and this one to $2000-$2FFF.
            Dtgv_ROM.Rows(Dtgv_ROM.CurrentRow.Index + 1).Cells(5).Value = "$" & Hex(inizio + szROM(scambioB) + szROM(scambioA) - 1)

            Dtgv_ROM.Rows((Dtgv_ROM.CurrentRow.Index + 1)).Selected = True

            ' tutto su e giù
            If (Dtgv_ROM.CurrentRow.Index + 1) > 0 Then Tsbt_Up.Enabled = True Else Tsbt_Up.Enabled = False
            If (Dtgv_ROM.CurrentRow.Index + 1) < Dtgv_ROM.RowCount - 1 Then Tsbt_Down.Enabled = True Else Tsbt_Down.Enabled = False

            ' Computed before CurrentCell moves CurrentRow down.
            Dim index As Integer = Dtgv_ROM.CurrentRow.Index + 1
            Dtgv_ROM.ClearSelection()
            Dtgv_ROM.CurrentCell = Dtgv_ROM.Rows(index).Cells(1)
            Dtgv_ROM.Rows(index).Selected = True

            SelectedROM = index + 1
            PicROM.Refresh()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)

        End Try

    End Sub

    ''' <summary>
    ''' Builds an array of exactly the chosen capacity, copies slots 0 to nROMS - 1 in order and
    ''' pads the rest with the fill byte. If the entries exceed capacity, writing past the array end
    ''' throws, the Catch reports it and no file is written.
    ''' </summary>
    Private Sub Tsbt_Make_Click(sender As Object, e As EventArgs) Handles Tsbt_Make.Click
        ' Make ROM
        Try
            If Cmb_OutRom.SelectedIndex < 0 Then Exit Sub
            If Dtgv_ROM.RowCount = 0 Then If MsgBox(My.Resources.que_nodata_saverom, MsgBoxStyle.Question + MsgBoxStyle.YesNo, My.Resources.attenzione) = MsgBoxResult.No Then Exit Sub
            Dim SFD As New SaveFileDialog
            Dim Fill As Byte
            SFD.Title = My.Resources.msg_filetosave
            SFD.Filter = "BIN files (*.bin)|*.bin"
            SFD.FilterIndex = 2
            SFD.RestoreDirectory = True

            If SFD.ShowDialog() = DialogResult.OK Then

                Dim romSize As Long = 1024 * (2 ^ (Cmb_OutRom.SelectedIndex + 2))
                Dim content(romSize - 1) As Byte
                Dim count As Long = 0
                For rg = 0 To (nROMS - 1)
                    For rm = 0 To (szROM(rg) - 1)
                        content(count) = ROMS(rg, rm)
                        count += 1
                    Next
                Next
                ' Only the text "$00" gives zero. Any other fill choice writes $FF.
                If Cmb_Fill.Text = "$00" Then : Fill = 0 : Else : Fill = 255 : End If

                ' Starts where the data ended. When the data fills the capacity exactly, nothing
                ' is padded.
                For c = count To romSize - 1
                    content(c) = Fill
                Next

                ' False means an existing file is overwritten, not appended to.
                My.Computer.FileSystem.WriteAllBytes(SFD.FileName, content, False)
                Dirty = False
                MsgBox(My.Resources.msg_romcreated, MsgBoxStyle.Information, My.Resources.msg_operationcomplete)

            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)

        End Try

    End Sub

    ''' <summary>
    ''' Ends the skip started in ResizeBegin and redraws at the final size.
    ''' </summary>
    Private Sub FrmMain_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd
        inresize = False
        PicROM.Refresh()
    End Sub

    Private Sub FrmMain_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Also repaints on size changes that don't come from a drag, such as maximizing.
        PicROM.Refresh()
    End Sub

    Private Sub FrmMain_ResizeBegin(sender As Object, e As EventArgs) Handles Me.ResizeBegin
        inresize = True
    End Sub

    ''' <summary>
    ''' Fills the preview with the current row's slot in the same 16-bytes-per-row layout that
    ''' AddFile uses, then shows it.
    ''' </summary>
    Private Sub Tsbt_data_Click(sender As Object, e As EventArgs) Handles Tsbt_data.Click
        ' visualizza contenuto ROM
        Try
            If Dtgv_ROM.RowCount <= 0 Then Exit Sub
            If Dtgv_ROM.SelectedRows.Count = 0 Then Exit Sub
            Dim count As Integer = 0
            Dim rigaPreview As Integer = 0
            Dim sRom As Integer

            FrmPreview.Dtgv_ROM.Rows.Clear()

            ' Column 0 of the current row is the slot whose bytes are shown.
            sRom = Dtgv_ROM.CurrentRow.Cells(0).Value
            FrmPreview.Text = My.Resources.romcontent & " (" & nameROM(sRom) & ")"
            FrmPreview.noMod = True
            FrmPreview.curRom = sRom

            ' Runs from 0 to size - 1, one preview cell per byte.
            For i = 0 To (szROM(sRom) - 1)
                If count = 0 Then
                    FrmPreview.Dtgv_ROM.Rows.Add()
                    FrmPreview.Dtgv_ROM.Rows(rigaPreview).Cells(count).Value = Hex((rigaPreview) * 16)
                End If

                FrmPreview.Dtgv_ROM.Rows(rigaPreview).Cells(count + 1).Value = Strings.Right("0" & Hex(ROMS(sRom, i)), 2)
                FrmPreview.Dtgv_ROM.Rows(rigaPreview).Cells(17).Value += Carattere((ROMS(sRom, i)))
                count += 1
                If count = 16 Then
                    count = 0
                    rigaPreview += 1
                End If

            Next
            FrmPreview.noMod = False
            FrmPreview.Show()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)

        End Try

    End Sub

    Private Sub InformazioniToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InformazioniToolStripMenuItem.Click
        FrmAbout.ShowDialog()
    End Sub

    Private Sub EsciToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EsciToolStripMenuItem.Click
        Close()

    End Sub

    ''' <summary>
    ''' The menu items forward to the toolbar buttons, so both paths share one handler.
    ''' </summary>
    Private Sub NuovoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NuovoToolStripMenuItem.Click
        Tsbt_New.PerformClick()

    End Sub

    Private Sub AggiungiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AggiungiToolStripMenuItem.Click
        Tsbt_Add.PerformClick()
    End Sub

    Private Sub VisualizzaHEXToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VisualizzaHEXToolStripMenuItem.Click
        Tsbt_data.PerformClick()
    End Sub

    Private Sub CreaROMToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CreaROMToolStripMenuItem.Click
        Tsbt_Make.PerformClick()
    End Sub

    ''' <summary>
    ''' Ignores header clicks (row -1) and an empty list, then opens the hex view.
    ''' </summary>
    Private Sub Dtgv_ROM_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles Dtgv_ROM.CellDoubleClick
        If nROMS = 0 Then Exit Sub
        If e.RowIndex < 0 Then Exit Sub
        Tsbt_data.PerformClick()
    End Sub


    ''' <summary>
    ''' Writes a project file: "MagicBIN" in 8 bytes, then one byte each for the size index and the
    ''' entry count. Each entry follows with 41 bytes: a 25-character name, 8 hex digits of offset
    ''' and 8 hex digits of size minus one. All entry bytes come next, and the rest of the file is
    ''' zero.
    ''' </summary>
    Private Sub SalvaProgettoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvaProgettoToolStripMenuItem.Click
        If Cmb_OutRom.SelectedIndex < 0 Then Exit Sub
        If Dtgv_ROM.RowCount = 0 Then MsgBox(My.Resources.msg_emptyproject, MsgBoxStyle.Exclamation, My.Resources.attenzione) : Exit Sub
        Dim pSize As Long
        Dim SFD As New SaveFileDialog
        SFD.Title = My.Resources.msg_filetosave
        SFD.Filter = "MagicBIN files (*.mbin)|*.mbin"
        SFD.FilterIndex = 2
        SFD.RestoreDirectory = True

        If SFD.ShowDialog() = DialogResult.OK Then

            Dim romSize As Long = 1024 * (2 ^ (Cmb_OutRom.SelectedIndex + 2))
            ' The file is sized to the chosen capacity like a ROM image, and grows past it when
            ' header and data need more. Two entries take 10 + 82 = 92 bytes of header.
            For i = 0 To nROMS - 1
                pSize += szROM(i)
            Next
            romSize = Math.Max(romSize, 10 + 41 * nROMS + pSize)
            Dim content(romSize - 1) As Byte
            Dim count As Long = 0
            Dim str As String = "MagicBIN"

            For rg = 1 To Len(str)
                content(count) = Asc(Mid(str, rg, 1))
                count += 1
            Next

            ' The size index as a byte, read back by the loader at offset 8.
            content(count) = Cmb_OutRom.SelectedIndex
            count += 1
            content(count) = nROMS
            count += 1

            pSize = 0

            ' carica info generiche
            For i = 0 To nROMS - 1
                ' Padding with 25 spaces and taking the first 25 gives a fixed-width field. Longer
                ' names are cut.
                str = nameROM(i)
                str += "                         "
                For a = 1 To 25
                    content(count) = Asc(Mid(str, a, 1))
                    count += 1
                Next

                ' The offset is the running total of earlier sizes, so a second entry after 4096
                ' bytes gets "00001000".
                str = Strings.Right("00000000" & Hex(pSize), 8)
                For a = 1 To 8
                    content(count) = Asc(Mid(str, a, 1))
                    count += 1
                Next
                pSize += szROM(i)

                ' Stores size minus one. A 4096-byte entry gives "00000FFF", and the loader adds
                ' one back.
                str = Strings.Right("00000000" & Hex(szROM(i) - 1), 8)
                For a = 1 To 8
                    content(count) = Asc(Mid(str, a, 1))
                    count += 1
                Next

            Next

            ' Carica data dei file
            For rg = 0 To (nROMS - 1)
                For rm = 0 To (szROM(rg) - 1)
                    content(count) = ROMS(rg, rm)
                    count += 1
                Next
            Next

            My.Computer.FileSystem.WriteAllBytes(SFD.FileName, content, False)
            Dirty = False
            MsgBox(My.Resources.msg_projectsaved, MsgBoxStyle.Information, My.Resources.msg_operationcomplete)
        End If

    End Sub

    ''' <summary>
    ''' Clears all entries before reading, so a rejected file still leaves an empty project. It
    ''' checks length and signature, restores the output size, parses each header entry into the
    ''' arrays and grid rows, then copies the data that follows.
    ''' </summary>
    Private Sub CaricaProgettoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CaricaProgettoToolStripMenuItem.Click

        If Dirty Then If MsgBox(My.Resources.que_loadnewproject, MsgBoxStyle.Question + MsgBoxStyle.OkCancel, My.Resources.msg_romnotsaved) = MsgBoxResult.Cancel Then Exit Sub

        Try
            Dim OpenFD As New OpenFileDialog
            OpenFD.Title = My.Resources.msg_selectfile
            OpenFD.Filter = "MagicBIN files (*.mbin)|*.mbin"
            OpenFD.FilterIndex = 2
            OpenFD.RestoreDirectory = True

            If OpenFD.ShowDialog() = DialogResult.OK Then
                Dim content() As Byte

                ' svuota tutto
                Dtgv_ROM.Rows.Clear()
                For i = 0 To 255
                    szROM(i) = 0
                    nameROM(i) = ""
                Next
                nROMS = 0
                freeSizeROM()
                SelectedROM = 0
                Array.Clear(ROMS, 0, ROMS.Length)
                Dirty = False

                content = My.Computer.FileSystem.ReadAllBytes(OpenFD.FileName)
                Dim testo As String = ""
                ' Files shorter than 101 bytes are refused.
                If UBound(content) < 100 Then MsgBox(My.Resources.msg_incorrectfile, MsgBoxStyle.Exclamation, My.Resources.attenzione) : Exit Sub

                ' controlla "MagicBIN"
                For i = 0 To 7
                    ' The first eight bytes must spell the signature.
                    testo += Chr(content(i))
                Next
                If testo <> "MagicBIN" Then MsgBox(My.Resources.msg_filenotrecongized, MsgBoxStyle.Exclamation, My.Resources.attenzione) : Exit Sub

                ' carica OutRom
                testo = content(8)
                ' An out-of-range index keeps the current size selection.
                If testo >= 0 And testo < Cmb_OutRom.Items.Count Then Cmb_OutRom.SelectedIndex = testo

                ' carica totale ROM
                nROMS = content(9)
                Dim point As Long = 10
                For i = 0 To (nROMS - 1)

                    ' The 25-character field is trimmed, removing the padding added on save.
                    For t = 1 To 25
                        nameROM(i) += Chr(content(point))
                        point += 1
                    Next
                    nameROM(i) = Trim(nameROM(i))

                    ' inizio e dimensione
                    testo = ""
                    For t = 1 To 8
                        testo += Chr(content(point))
                        point += 1
                    Next
                    ' Val with "&H" parses the 8 hex digits, giving the start offset shown in
                    ' column 4.
                    RomStart(i) = Val("&H" & testo)

                    testo = ""
                    For t = 1 To 8
                        testo += Chr(content(point))
                        point += 1
                    Next
                    ' The stored value is size minus one, so "00000FFF" becomes 4096.
                    szROM(i) = Val("&H" & testo) + 1
                    Dtgv_ROM.Rows.Add(i, i, nameROM(i), Int(szROM(i) / 1024) & "kb", "$" & Hex(RomStart(i)), "$" & Hex(RomStart(i) + szROM(i) - 1))

                Next

                ' ora punta ai dati delle rom
                For rg = 0 To (nROMS - 1)
                    For rm = 0 To (szROM(rg) - 1)
                        ' Stops copying when the file runs out. Exit For leaves only the inner
                        ' loop, and missing bytes stay zero from the earlier Array.Clear.
                        If point > UBound(content) Then Exit For
                        ROMS(rg, rm) = content(point)
                        point += 1
                    Next
                Next

                freeSizeROM()

                Dtgv_ROM.ClearSelection()
                Dtgv_ROM.CurrentCell = Nothing
                Tsbt_Del.Enabled = False
                Tsbt_Down.Enabled = False
                Tsbt_Up.Enabled = False
                Tsbt_duplicate.Enabled = False
                Tsbt_data.Enabled = False
                VisualizzaHEXToolStripMenuItem.Enabled = False

            End If


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)

        End Try

    End Sub

    ''' <summary>
    ''' Fetches a version text from the server base in the "updates" setting (with a built-in
    ''' default) and compares it with ProductVersion. When they differ, it offers to open the
    ''' download page. Any network or read error shows one generic message.
    ''' </summary>
    Private Sub ControllaAggiornamentiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ControllaAggiornamentiToolStripMenuItem.Click
        ' controlla aggiornamenti
        Try
            Dim Server As String = GetSetting(Application.ProductName, "options", "updates", "https://updates.example")
            Dim Request As System.Net.HttpWebRequest = DirectCast(System.Net.WebRequest.Create(Server & "/download/magicbin/version.txt"), System.Net.HttpWebRequest)
            Dim Response As System.Net.HttpWebResponse = DirectCast(Request.GetResponse(), System.Net.HttpWebResponse)
            Dim SR As New System.IO.StreamReader(Response.GetResponseStream())
            Dim wSTR As String = SR.ReadToEnd
            Response.Close()

            Dim vsn As String = Application.ProductVersion

            ' A substring test, so the text counts as current whenever it contains this version
            ' anywhere.
            If wSTR.Contains(vsn) Then
                MsgBox(My.Resources.msg_noupdate, MsgBoxStyle.Information)
            Else
                ' The "%" in the message is replaced by the fetched text.
                If MsgBox(Replace(My.Resources.que_updatefound, "%", wSTR), MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
                System.Diagnostics.Process.Start(Server & "/magicbin")
            End If

        Catch ex As Exception
            MsgBox(My.Resources.err_update, MsgBoxStyle.Exclamation)

        End Try

    End Sub

    Private Sub dgv_KeyDown(sender As Object, e As KeyEventArgs) Handles Dtgv_ROM.KeyDown
        ' Acts only while the delete button is enabled, that is, after a row was clicked.
        If e.KeyCode = Keys.Delete Then
            If Tsbt_Del.Enabled Then Tsbt_Del.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Saves the choice and asks for a restart. The culture set here affects only this thread, and
    ''' the Load check applies the saved language when the form next opens.
    ''' </summary>
    Private Sub ItalianToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ItalianToolStripMenuItem.Click
        Thread.CurrentThread.CurrentCulture = New CultureInfo("it-IT")
        Thread.CurrentThread.CurrentUICulture = New CultureInfo("it-IT")
        SaveSetting(Application.ProductName, "options", "language", "it-IT")
        MsgBox(My.Resources.msg_reboot, MsgBoxStyle.Information)
    End Sub

    Private Sub EnglishToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EnglishToolStripMenuItem.Click
        Thread.CurrentThread.CurrentCulture = New CultureInfo("en-GB")
        Thread.CurrentThread.CurrentUICulture = New CultureInfo("en-GB")
        SaveSetting(Application.ProductName, "options", "language", "en-GB")
        MsgBox(My.Resources.msg_reboot, MsgBoxStyle.Information)
    End Sub
End Class
