' A step of App.vbproj's build: writes the Win32 resource file (.res) from which the page class
' ASP.admin_default_aspx reads the literal text of its markup, resource 101 of type RCDATA (10).
' Usage: StringResource.exe <pieces .xml> <.res file>
Module StringResource

    Sub Main(ByVal args As String())

        ' Each piece is padded with spaces to the size that the page class reads at its offset.
        Dim text As New StringBuilder()
        For Each piece In XDocument.Load(args(0)).Root.Elements("piece")
            text.Append(piece.Value).Append(" "c, CInt(piece.@size) - Encoding.UTF8.GetByteCount(piece.Value))
        Next
        Dim data As Byte() = Encoding.UTF8.GetBytes(text.ToString())

        ' A .res file starts with an empty entry. An entry's header holds the data's size, its own size, the
        ' type and the name (each 0xFFFF and a number), then 16 bytes of zeros.
        Using writer As New BinaryWriter(File.Create(args(1)))
            writer.Write(0) : writer.Write(32) : writer.Write(&HFFFF) : writer.Write(&HFFFF) : writer.Write(New Byte(15) {})
            writer.Write(data.Length) : writer.Write(32) : writer.Write(&HAFFFF) : writer.Write(&H65FFFF) : writer.Write(New Byte(15) {})
            writer.Write(data)
        End Using

    End Sub

End Module
