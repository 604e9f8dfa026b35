Imports System.IO

' Writes the page's literal markup (args(0)) as a Win32 resource file (args(1)) for the compiler's
' /win32resource: an empty entry, then the markup as type 101, name 101; ReadStringResource reads it.
Module StringResource
    Sub Main(ByVal args() As String)
        Dim data As Byte() = File.ReadAllBytes(args(0))
        Using writer As New BinaryWriter(File.Create(args(1)))
            For Each size As Integer In {0, data.Length}
                Dim id As UShort = If(size = 0, 0US, 101US)
                ' DataSize, HeaderSize, TYPE and NAME as ordinals, DataVersion, MemoryFlags, LanguageId, Version, Characteristics
                writer.Write(size) : writer.Write(32)
                writer.Write(&HFFFFUS) : writer.Write(id) : writer.Write(&HFFFFUS) : writer.Write(id)
                writer.Write(0) : writer.Write(0US) : writer.Write(0US) : writer.Write(0L)
            Next
            writer.Write(data)
            writer.Write(New Byte((4 - data.Length Mod 4) Mod 4 - 1) {})
        End Using
    End Sub
End Module
