''' <summary>
''' Builds the compiled master page's string resource from its readable markup source: a .res file
''' with an empty entry, then Win32 resource 101 of type 0xEBB. Each piece of the source follows a
''' line "@@ offset size" and is padded with spaces to that size at its "@@pad" line, else at its end.
''' Usage: StringResource source.html output.res
''' </summary>
Module Program

    Function Main(ByVal Arguments() As String) As Integer
        Dim Data As New List(Of Byte)
        Dim Lines = File.ReadAllLines(Arguments(0))
        Dim First = Array.FindIndex(Lines, Function(Line) Line.StartsWith("@@ "))
        For Each Piece In String.Join(vbCrLf, Lines, First, Lines.Length - First).Split(New String() {"@@ "}, StringSplitOptions.RemoveEmptyEntries)
            Dim Heading = Piece.Substring(0, Piece.IndexOf(vbCrLf)).Split(" "c)
            Dim Offset = CInt(Heading(0)), Size = CInt(Heading(1))
            Dim Text = Piece.Substring(Piece.IndexOf(vbCrLf) + 2)
            If Text.EndsWith(vbCrLf) Then Text = Text.Substring(0, Text.Length - 2)
            If Not Text.Contains("@@pad") Then Text &= "@@pad"
            Dim Room = Size - Encoding.UTF8.GetByteCount(Text.Replace("@@pad", ""))
            If Room < 0 Then
                Console.Error.WriteLine(Arguments(0) & ": error: the piece at " & Offset & " outgrows its " & Size & " bytes by " & -Room & ".")
                Return 1
            End If
            Dim Bytes = Encoding.UTF8.GetBytes(Text.Replace("@@pad", New String(" "c, Room)))
            Do While Data.Count < Offset + Size
                Data.Add(32)
            Loop
            For Index = 0 To Bytes.Length - 1
                Data(Offset + Index) = Bytes(Index)
            Next
        Next
        Using Writer As New BinaryWriter(File.Create(Arguments(1)))
            WriteEntry(Writer, 0, 0, New Byte() {})
            WriteEntry(Writer, &HEBB, 101, Data.ToArray())
        End Using
        Return 0
    End Function

    ''' <summary>One resource: its 32-byte header, its data, and padding to 4 bytes.</summary>
    Private Sub WriteEntry(ByVal Writer As BinaryWriter, ByVal ResourceType As UShort, ByVal ResourceId As UShort, ByVal Data() As Byte)
        Writer.Write(Data.Length)
        Writer.Write(32)
        For Each Word As UShort In {&HFFFF, ResourceType, &HFFFF, ResourceId}
            Writer.Write(Word)
        Next
        Writer.Write(0)
        Writer.Write(CUShort(IIf(Data.Length > 0, &H30, 0)))
        Writer.Write(CUShort(0))
        Writer.Write(0L)
        Writer.Write(Data)
        Writer.Write(New Byte((4 - Data.Length Mod 4) Mod 4 - 1) {})
    End Sub

End Module
