Public Class FrmPreview
    ''' <summary>
    ''' FrmMain sets this while it fills the rows, so that filling is not taken for an edit.
    ''' </summary>
    Public noMod As Boolean
    ''' <summary>
    ''' This is the ROMS slot of the entry shown.
    ''' </summary>
    Public curRom As Integer

    Private Sub Dtgv_ROM_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles Dtgv_ROM.CellValueChanged
        If noMod Then Exit Sub
        ' Cells 1 to 16 of a row hold the bytes at row * 16 + 0 to 15; offset and text are read-only.
        Try
            ROMS(curRom, e.RowIndex * 16 + e.ColumnIndex - 1) = CByte("&H" & Dtgv_ROM.Rows(e.RowIndex).Cells(e.ColumnIndex).Value)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub
End Class
