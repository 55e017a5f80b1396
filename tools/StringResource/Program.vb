' Build step of App.vbproj: wraps the page's string resource data into a Win32 .res file, entry id 101,
' type 0xEBB, language 0, which is where ReadStringResource looks for it.
Imports System.IO

Module Program

    Sub Main(args As String())
        Dim data As Byte() = File.ReadAllBytes(args(0))
        Using w As New BinaryWriter(File.Create(args(1)))
            WriteHeader(w, 0, &H0, &H0)
            WriteHeader(w, data.Length, &HEBB, 101)
            w.Write(data)
            w.Write(New Byte((4 - data.Length Mod 4) Mod 4 - 1) {})
        End Using
    End Sub

    Private Sub WriteHeader(w As BinaryWriter, dataSize As Integer, type As UShort, id As UShort)
        w.Write(CUInt(dataSize))
        w.Write(32UI)
        w.Write(&HFFFFUS) : w.Write(type)
        w.Write(&HFFFFUS) : w.Write(id)
        w.Write(0UI)
        w.Write(If(dataSize = 0, 0US, &H30US))
        w.Write(0US)
        w.Write(0UI)
        w.Write(0UI)
    End Sub

End Module
