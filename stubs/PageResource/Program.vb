' Stand-in for the step of the ASP.NET page compiler that keeps a page's literal text in a Win32
' resource (ID 101, type 0xEBB) of the compiled assembly. It reads the text inside the markup's
' RadScriptBlock1, splits it where <%= RadButton1.ClientID %> stands, writes both parts as UTF-8
' into a .res file for the compiler, and prints the byte count of each part.
Module Program

    Const OpenTag As String = "<telerik:RadScriptBlock runat=""server"" ID=""RadScriptBlock1"">"
    Const CloseTag As String = "</telerik:RadScriptBlock>"
    Const Split As String = "<%= RadButton1.ClientID %>"

    Function Main(args As String()) As Integer
        Dim markup As String = IO.File.ReadAllText(args(0), Text.Encoding.UTF8)
        Dim start As Integer = markup.IndexOf(OpenTag) + OpenTag.Length
        Dim block As String = markup.Substring(start, markup.IndexOf(CloseTag, start) - start)
        Dim parts As String() = block.Split(New String() {Split}, StringSplitOptions.None)
        Dim data As New List(Of Byte)
        For Each part As String In parts
            Dim bytes As Byte() = Text.Encoding.UTF8.GetBytes(part)
            Console.WriteLine("part at {0}: {1} bytes", data.Count, bytes.Length)
            data.AddRange(bytes)
        Next

        Using writer As New IO.BinaryWriter(IO.File.Create(args(1)))
            WriteEntry(writer, 0, 0, New Byte() {})
            WriteEntry(writer, &HEBB, 101, data.ToArray())
        End Using
        Return 0
    End Function

    ' One resource: its header (sizes, numeric type and name, flags, language), then its data padded to four bytes.
    Sub WriteEntry(writer As IO.BinaryWriter, type As UShort, name As UShort, data As Byte())
        writer.Write(data.Length)
        writer.Write(32)
        writer.Write(&HFFFFUS) : writer.Write(type)
        writer.Write(&HFFFFUS) : writer.Write(name)
        writer.Write(0)
        writer.Write(If(type = 0, 0US, &H30US))
        writer.Write(0US)
        writer.Write(0)
        writer.Write(0)
        writer.Write(data)
        writer.Write(New Byte((4 - data.Length Mod 4) Mod 4 - 1) {})
    End Sub

End Module
