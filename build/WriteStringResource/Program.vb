' Build step of src/App.vbproj: writes a text file as a Win32 .res file that holds it as one resource of
' type 101, name 101, neutral language, where the compiled page reads its literal text by offset.
Module Program

    Function Main(ByVal args As String()) As Integer
        Dim data As Byte() = File.ReadAllBytes(args(0))
        Using writer As New BinaryWriter(File.Create(args(1)))
            WriteEntryHeader(writer, 0, 0) ' the empty entry that opens every .res file
            WriteEntryHeader(writer, data.Length, 101)
            writer.Write(data)
            writer.Write(New Byte((4 - data.Length Mod 4) Mod 4 - 1) {})
        End Using
        Return 0
    End Function

    ' DataSize, HeaderSize, TYPE and NAME as ordinals, DataVersion, MemoryFlags, LanguageId, Version, Characteristics.
    Private Sub WriteEntryHeader(ByVal writer As BinaryWriter, ByVal dataSize As Integer, ByVal id As UShort)
        writer.Write(dataSize)
        writer.Write(32)
        writer.Write(&HFFFFUS) : writer.Write(id)
        writer.Write(&HFFFFUS) : writer.Write(id)
        writer.Write(0)
        writer.Write(0US) : writer.Write(0US)
        writer.Write(0)
        writer.Write(0)
    End Sub

End Module
