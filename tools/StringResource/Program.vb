' Build step of App.vbproj: writes a text file as a .res file holding one Win32 resource of type 0xEBB,
' id 101, language neutral, the form in which the compiled page reads its string resource.
Module Program

    Sub Main(ByVal args() As String)
        Dim data As Byte() = IO.File.ReadAllBytes(args(0))
        Using w As New IO.BinaryWriter(IO.File.Create(args(1)))
            For Each entry As Integer() In {New Integer() {0, 0, 0}, New Integer() {data.Length, &HEBB, 101}}
                w.Write(entry(0))
                w.Write(32)
                w.Write((entry(1) << 16) Or &HFFFF)
                w.Write((entry(2) << 16) Or &HFFFF)
                w.Write(New Byte(15) {})
            Next
            w.Write(data)
            w.Write(New Byte((4 - data.Length Mod 4) Mod 4 - 1) {})
        End Using
    End Sub

End Module
