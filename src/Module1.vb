''' <summary>
''' Shared byte table, plus a byte-to-printable-character mapping.
''' </summary>
Module Module1

    ''' <summary>
    ''' Inclusive bounds give 256 rows of 4194305 bytes.
    ''' </summary>
    Public ROMS(255, 2 ^ 22) As Byte
    Function Carattere(c As Byte) As String
        ' Control codes 0–31 display as a dot.
        If c <= 31 Then Return "." Else Return Chr(c)
    End Function

End Module
