Imports System.IO

''' <summary>
''' Build step of the page: writes a text file as the Win32 resource file (.res) that the VB
''' compiler embeds with Win32Resource. ASP.NET's TemplateControl.ReadStringResource finds the
''' page's markup there as the resource of type 0xEBB and name 101; the text's bytes go in as
''' they are, so the offsets in the page class point into them.
''' Usage: StringResource text-file res-file
''' </summary>
Module Program

    Function Main(args As String()) As Integer
        If args.Length <> 2 Then
            Console.Error.WriteLine("usage: StringResource text-file res-file")
            Return 2
        End If
        Dim data As Byte() = File.ReadAllBytes(args(0))
        Using w As New BinaryWriter(File.Create(args(1)))
            ' A .res file opens with an empty entry; the page's entry follows it.
            WriteEntryHeader(w, 0, 0, 0, 0)
            WriteEntryHeader(w, data.Length, &HEBB, 101, &H30)
            w.Write(data)
            ' Each entry ends on a four-byte boundary.
            w.Write(New Byte((4 - data.Length Mod 4) Mod 4 - 1) {})
        End Using
        Return 0
    End Function

    Private Sub WriteEntryHeader(w As BinaryWriter, dataSize As Integer, type As Integer, name As Integer, memoryFlags As Short)
        w.Write(dataSize)
        w.Write(32)                         ' size of this header
        w.Write(&HFFFFUS) : w.Write(CUShort(type))
        w.Write(&HFFFFUS) : w.Write(CUShort(name))
        w.Write(0)                          ' data version
        w.Write(memoryFlags)
        w.Write(0S)                         ' language: neutral
        w.Write(0)                          ' version
        w.Write(0)                          ' characteristics
    End Sub

End Module
