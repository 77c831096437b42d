Imports System.IO

''' <summary>
''' Usage: WriteStringResource source.txt output.res. The .res holds an empty header entry, then one
''' entry of type 0x0EBB, name 101, language 0, whose data are the bytes of the source file.
''' </summary>
Module Program
    Sub Main(ByVal args As String())
        Dim data As Byte() = File.ReadAllBytes(args(0))
        Using w As New BinaryWriter(File.Create(args(1)))
            w.Write(0) : w.Write(32) : w.Write(&HFFFF) : w.Write(&HFFFF) : w.Write(New Byte(15) {})
            w.Write(data.Length) : w.Write(32) : w.Write(&HEBBFFFF) : w.Write(&H65FFFF) : w.Write(New Byte(15) {})
            w.Write(data) : w.Write(New Byte((4 - data.Length Mod 4) Mod 4 - 1) {})
        End Using
    End Sub
End Module
