Imports System.IO

''' <summary>
''' Writes a Win32 .res file (args(1)) holding the bytes of args(0) unchanged as one resource of type
''' 0xEBB, name 101: the string resource a compiled ASP.NET page reads with ReadStringResource.
''' </summary>
Module Program

    Sub Main(ByVal args As String())
        Dim data As Byte() = File.ReadAllBytes(args(0))
        Using writer As New BinaryWriter(File.Create(args(1)))
            WriteHeader(writer, 0, 0, 0, 0)
            WriteHeader(writer, data.Length, &HEBB, 101, &H30)
            writer.Write(data)
            writer.Write(New Byte((3 - (data.Length + 3) Mod 4) - 1) {})
        End Using
    End Sub

    ' A resource header: data size, header size, type and name as ordinals, data version, memory flags,
    ' language, version and characteristics.
    Private Sub WriteHeader(ByVal writer As BinaryWriter, ByVal dataSize As Integer, ByVal type As UShort, ByVal name As UShort, ByVal memoryFlags As UShort)
        writer.Write(dataSize)
        writer.Write(32)
        writer.Write(&HFFFFUS) : writer.Write(type)
        writer.Write(&HFFFFUS) : writer.Write(name)
        writer.Write(0)
        writer.Write(memoryFlags) : writer.Write(0US)
        writer.Write(0) : writer.Write(0)
    End Sub

End Module
