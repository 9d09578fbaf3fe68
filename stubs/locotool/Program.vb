' Stand-in for the outside converter locotool.exe, which can't be had here. It is not the
' game's object format: its .dat is a zip that holds the object's XML and its PNG sprites in
' order. It takes one path, as LocoGUI passes it:
'   X.dat  decode: writes X.xml beside it and the sprites into the folder X as 000.png, 001.png, ...
'          Each <pngfile> element's text becomes its sprite's full path, backslashes doubled.
'   X.xml  encode: writes X.dat beside it from the XML and the PNGs that its <pngfile> elements name.
Module Program

    ReadOnly PngFile As New Regex("<pngfile>(.*?)</pngfile>")

    Function Main(ByVal args As String()) As Integer
        If args.Length <> 1 Then
            Console.Error.WriteLine("usage: locotool.exe <name.dat | name.xml>")
            Return 1
        End If
        Dim input As String = args(0).Trim(""""c)
        Dim basis As String = input.Substring(0, input.Length - Path.GetExtension(input).Length)
        Select Case Path.GetExtension(input).ToLowerInvariant()
            Case ".dat"
                Decode(input, basis)
            Case ".xml"
                Encode(input, basis & ".dat")
            Case Else
                Console.Error.WriteLine("locotool: neither .dat nor .xml: " & input)
                Return 1
        End Select
        Return 0
    End Function

    Sub Decode(ByVal dat As String, ByVal basis As String)
        Using archive As ZipArchive = ZipFile.OpenRead(dat)
            Dim xml As String = Nothing
            Dim sprites As New List(Of ZipArchiveEntry)
            For Each entry As ZipArchiveEntry In archive.Entries
                If entry.Name.EndsWith(".xml") Then
                    Using reader As New StreamReader(entry.Open())
                        xml = reader.ReadToEnd()
                    End Using
                Else
                    sprites.Add(entry)
                End If
            Next
            If xml Is Nothing Then Throw New InvalidDataException("no XML in " & dat)
            Directory.CreateDirectory(basis)
            Dim n As Integer = 0
            xml = PngFile.Replace(xml,
                Function(m As Match) As String
                    Dim sprite As String = basis & "\" & n.ToString("000") & ".png"
                    sprites(n).ExtractToFile(sprite, True)
                    n += 1
                    Return "<pngfile>" & sprite.Replace("\", "\\") & "</pngfile>"
                End Function)
            File.WriteAllText(basis & ".xml", xml)
        End Using
    End Sub

    Sub Encode(ByVal xmlPath As String, ByVal dat As String)
        Dim xml As String = File.ReadAllText(xmlPath)
        Dim written As String = dat & ".tmp"
        If File.Exists(written) Then File.Delete(written)
        Using archive As ZipArchive = ZipFile.Open(written, ZipArchiveMode.Create)
            Using writer As New StreamWriter(archive.CreateEntry("object.xml").Open())
                writer.Write(xml)
            End Using
            Dim n As Integer = 0
            For Each m As Match In PngFile.Matches(xml)
                archive.CreateEntryFromFile(m.Groups(1).Value.Replace("\\", "\"), n.ToString("000") & ".png")
                n += 1
            Next
        End Using
        ' The .dat appears only once it is whole.
        If File.Exists(dat) Then File.Delete(dat)
        File.Move(written, dat)
    End Sub

End Module
