' Usage: WriteStringResource <text file> <.res file>
' The compiled page reads its static markup from a Win32 resource of its assembly, type 0xEBB,
' name 101; this writes the text as that resource, after the empty entry that opens a .res file.
Module WriteStringResource
    Sub Main(ByVal args As String())
        Dim data = IO.File.ReadAllBytes(args(0))
        Using writer As New IO.BinaryWriter(IO.File.Create(args(1)))
            For Each value In New Integer() {0, 32, &HFFFF, &HFFFF, 0, 0, 0, 0, data.Length, 32, &HEBBFFFF, &H65FFFF, 0, 0, 0, 0}
                writer.Write(value)
            Next
            writer.Write(data)
            writer.Write(New Byte((4 - data.Length Mod 4) Mod 4 - 1) {})
        End Using
    End Sub
End Module
