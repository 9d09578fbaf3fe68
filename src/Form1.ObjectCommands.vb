' Event handlers on the main form that manage object files. One set of handlers turns .dat files
' into XML with the external locotool.exe, or reads XML that already exists, and lists matching
' descriptions in ListView2. Other handlers edit, re-encode, search, copy or delete the entry
' behind a chosen ListView2 row. Each ListView2 row holds the description as its text, the XML
' file name in column 1 and the folder with a trailing backslash in column 2, and every consumer
' joins column 2 and column 1 to get the full path. A scan must therefore fill ListView2 before
' any of the row-based actions can do anything. The handlers also share the Cancled flag, the pb
' progress bar with the Kode counter, and ListView4, which collects the Satz messages as a log.
Imports System.IO
Imports System.Xml
Imports Microsoft.Win32
Partial Public Class Form1
    Inherits Form

    ''' <summary>
    ''' Rewrites the focused row's XML one line at a time: each recognised line is replaced by one
    ''' built from the form fields, and every other line is copied unchanged. The result goes to a
    ''' .bak file, which then takes the XML's place, and Satz107 is logged.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo fehler

        Dim Z, LZ As Integer
        Dim NZ, Ersetzt, STD1, STD2, STD3, Path2 As String

        Dim line_of_text As String
        Dim fs As FileStream
        Dim fs2 As FileStream

        Dim sr As StreamReader
        Dim sw As StreamWriter

        Dim XMLDatei, Objektname As String

        ' Column 2 already ends with a backslash, so plain concatenation gives a full path, e.g.
        ' "C:\App\Decoded\" & "abc.xml" becomes "C:\App\Decoded\abc.xml".
        XMLDatei = ListView2.FocusedItem.SubItems(2).Text & ListView2.FocusedItem.SubItems(1).Text
        Objektname = Path.GetFileNameWithoutExtension(ListView2.FocusedItem.SubItems(2).Text & ListView2.FocusedItem.SubItems(1).Text)
        ' The .bak sits in the same folder, so the original XML is left untouched until every line
        ' has been written.
        Path2 = ListView2.FocusedItem.SubItems(2).Text & Objektname & ".bak"
        ' Ersetzt tells that the current line was already replaced. While it is "Nein" the source
        ' line is copied unchanged, and it is reset after every line.
        Ersetzt = "Nein"


        ' FileMode.Create empties any .bak left over from an earlier run before writing starts.
        fs = New FileStream(Path2, FileMode.Create)
        fs2 = New FileStream(XMLDatei, FileMode.Open)


        sw = New StreamWriter(fs)

        sr = New StreamReader(fs2)

        ' Peek returns -1 only at the end of the stream, so every line is read exactly once,
        ' including a last line with no newline.
        Do While sr.Peek <> -1
            line_of_text = sr.ReadLine
            LZ = Len(line_of_text)
            ' Each position Z is tested against every pattern in turn, and the first branch that
            ' writes output leaves the scan with Exit For. A line therefore produces at most one
            ' replacement, and a pattern found earlier in the line wins over one found later.
            For Z = 1 To LZ
                ' A cargotype line is marked as replaced but nothing is written for it, so the
                ' file's old cargotype entries are dropped. The cargo branches below write the new
                ' list in their place. There is no Exit For here, so the scan of the line
                ' continues.
                If Mid(line_of_text, Z, 10) = "<cargotype" Then
                    Ersetzt = "OK"
                End If
                ' 14 characters are "<cargo num=" (11) plus a quote, the digit and a quote. For
                ' example, `<cargo num="0" capacity="5">` matches at its "<".
                If Mid(line_of_text, Z, 14) = "<cargo num=" & ControlChars.Quote & "0" & ControlChars.Quote Then
                    ' The capacity comes from column 3 of the first ListView7 row whose column 2
                    ' is "0". If no row matches, the capacity is "0".
                    NZ = "0"
                    For i As Integer = 0 To ListView7.Items.Count - 1
                        If ListView7.Items(i).SubItems(2).Text = "0" Then
                            NZ = ListView7.Items(i).SubItems(3).Text
                            Exit For
                        End If
                    Next
                    sw.WriteLine("<cargo num=" & ControlChars.Quote & "0" & ControlChars.Quote & " capacity=" & ControlChars.Quote & NZ & ControlChars.Quote & ">")
                    Ersetzt = "OK"
                    ' Writes one cargotype per ListView7 row in slot 0, using the row's text as
                    ' the id and always 0 as the content. The original cargo line is not copied
                    ' because Ersetzt is now "OK".
                    For i As Integer = 0 To ListView7.Items.Count - 1
                        If ListView7.Items(i).SubItems(2).Text = "0" Then
                            sw.WriteLine("<cargotype id=" & ControlChars.Quote & ListView7.Items(i).Text & ControlChars.Quote & ">0</cargotype>")
                        End If
                    Next
                    Exit For
                End If
                ' Slots 1, 2 and 3 repeat the slot-0 steps with their own digit, each with its own
                ' capacity variable.
                If Mid(line_of_text, Z, 14) = "<cargo num=" & ControlChars.Quote & "1" & ControlChars.Quote Then
                    STD1 = "0"
                    For i As Integer = 0 To ListView7.Items.Count - 1
                        If ListView7.Items(i).SubItems(2).Text = "1" Then
                            STD1 = ListView7.Items(i).SubItems(3).Text
                            Exit For
                        End If
                    Next
                    sw.WriteLine("<cargo num=" & ControlChars.Quote & "1" & ControlChars.Quote & " capacity=" & ControlChars.Quote & STD1 & ControlChars.Quote & ">")
                    Ersetzt = "OK"
                    For i As Integer = 0 To ListView7.Items.Count - 1
                        If ListView7.Items(i).SubItems(2).Text = "1" Then
                            sw.WriteLine("<cargotype id=" & ControlChars.Quote & ListView7.Items(i).Text & ControlChars.Quote & ">0</cargotype>")
                        End If
                    Next
                    Exit For
                End If
                If Mid(line_of_text, Z, 14) = "<cargo num=" & ControlChars.Quote & "2" & ControlChars.Quote Then
                    STD2 = "0"
                    For i As Integer = 0 To ListView7.Items.Count - 1
                        If ListView7.Items(i).SubItems(2).Text = "2" Then
                            STD2 = ListView7.Items(i).SubItems(3).Text
                            Exit For
                        End If
                    Next
                    sw.WriteLine("<cargo num=" & ControlChars.Quote & "2" & ControlChars.Quote & " capacity=" & ControlChars.Quote & STD2 & ControlChars.Quote & ">")
                    Ersetzt = "OK"
                    For i As Integer = 0 To ListView7.Items.Count - 1
                        If ListView7.Items(i).SubItems(2).Text = "2" Then
                            sw.WriteLine("<cargotype id=" & ControlChars.Quote & ListView7.Items(i).Text & ControlChars.Quote & ">0</cargotype>")
                        End If
                    Next
                    Exit For
                End If

                If Mid(line_of_text, Z, 14) = "<cargo num=" & ControlChars.Quote & "3" & ControlChars.Quote Then
                    STD3 = "0"
                    For i As Integer = 0 To ListView7.Items.Count - 1
                        If ListView7.Items(i).SubItems(2).Text = "3" Then
                            STD3 = ListView7.Items(i).SubItems(3).Text
                            Exit For
                        End If
                    Next
                    sw.WriteLine("<cargo num=" & ControlChars.Quote & "3" & ControlChars.Quote & " capacity=" & ControlChars.Quote & STD3 & ControlChars.Quote & ">")
                    Ersetzt = "OK"
                    For i As Integer = 0 To ListView7.Items.Count - 1
                        If ListView7.Items(i).SubItems(2).Text = "3" Then
                            sw.WriteLine("<cargotype id=" & ControlChars.Quote & ListView7.Items(i).Text & ControlChars.Quote & ">0</cargotype>")
                        End If
                    Next
                    Exit For
                End If


                ' The pattern is 32 characters plus the length of LID: "<description num=" is 17,
                ' the quoted "0" is 3, " language=" is 10, and two quotes add 2. A one-character
                ' id gives 33, and any other length uses 34, which fits a two-character id
                ' exactly.
                If Len(LID.Text) = "1" Then
                    If Mid(line_of_text, Z, 33) = "<description num=" & ControlChars.Quote & "0" & ControlChars.Quote & " language=" & ControlChars.Quote & LID.Text & ControlChars.Quote Then
                        ' SecurityElement.Escape turns & < > " and ' into entities so the
                        ' description stays well-formed, e.g. "A & B" becomes "A &amp; B". The
                        ' numeric fields below are written exactly as typed.
                        sw.WriteLine("<description num=" & ControlChars.Quote & "0" & ControlChars.Quote & " language=" & ControlChars.Quote & LID.Text & ControlChars.Quote & ">" & System.Security.SecurityElement.Escape(ID.Text) & "</description>")
                        Ersetzt = "OK"
                        Exit For
                    End If
                Else
                    If Mid(line_of_text, Z, 34) = "<description num=" & ControlChars.Quote & "0" & ControlChars.Quote & " language=" & ControlChars.Quote & LID.Text & ControlChars.Quote Then
                        sw.WriteLine("<description num=" & ControlChars.Quote & "0" & ControlChars.Quote & " language=" & ControlChars.Quote & LID.Text & ControlChars.Quote & ">" & System.Security.SecurityElement.Escape(ID.Text) & "</description>")
                        Ersetzt = "OK"
                        Exit For
                    End If
                End If

                If Mid(line_of_text, Z, 5) = "power" Then
                    sw.WriteLine("<variable name=" & ControlChars.Quote & "power" & ControlChars.Quote & " size=" & ControlChars.Quote & "2" & ControlChars.Quote & ">" & PS.Text & "</variable>")
                    Ersetzt = "OK"
                    Exit For
                End If
                ' The quotes around speed, costind and costfact keep them from matching inside
                ' "rackspeed", "runcostind" and "runcostfact". In those names the character before
                ' the key is "k" or "n", not a quote, so only the full names further down match
                ' them.
                If Mid(line_of_text, Z, 7) = ControlChars.Quote & "speed" & ControlChars.Quote Then
                    sw.WriteLine("<variable name=" & ControlChars.Quote & "speed" & ControlChars.Quote & " size=" & ControlChars.Quote & "2" & ControlChars.Quote & ">" & Geschwindigkeit.Text & "</variable>")
                    Ersetzt = "OK"
                    Exit For
                End If
                If Mid(line_of_text, Z, 6) = "weight" Then
                    sw.WriteLine("<variable name=" & ControlChars.Quote & "weight" & ControlChars.Quote & " size=" & ControlChars.Quote & "2" & ControlChars.Quote & ">" & Gewicht.Text & "</variable>")
                    Ersetzt = "OK"
                    Exit For
                End If
                ' The size attribute is fixed per variable: 1 for reliability, costind and
                ' runcostind, and 2 for the other variables.
                If Mid(line_of_text, Z, 11) = "reliability" Then
                    sw.WriteLine("<variable name=" & ControlChars.Quote & "reliability" & ControlChars.Quote & " size=" & ControlChars.Quote & "1" & ControlChars.Quote & ">" & Zuverlässigkeit.Text & "</variable>")
                    Ersetzt = "OK"
                    Exit For
                End If
                If Mid(line_of_text, Z, 8) = "designed" Then
                    sw.WriteLine("<variable name=" & ControlChars.Quote & "designed" & ControlChars.Quote & " size=" & ControlChars.Quote & "2" & ControlChars.Quote & ">" & Ab.Text & "</variable>")
                    Ersetzt = "OK"
                    Exit For
                End If
                If Mid(line_of_text, Z, 8) = "obsolete" Then
                    sw.WriteLine("<variable name=" & ControlChars.Quote & "obsolete" & ControlChars.Quote & " size=" & ControlChars.Quote & "2" & ControlChars.Quote & ">" & Bis.Text & "</variable>")
                    Ersetzt = "OK"
                    Exit For
                End If
                If Mid(line_of_text, Z, 9) = ControlChars.Quote & "costind" & ControlChars.Quote Then
                    sw.WriteLine("<variable name=" & ControlChars.Quote & "costind" & ControlChars.Quote & " size=" & ControlChars.Quote & "1" & ControlChars.Quote & ">" & Costind.Text & "</variable>")
                    Ersetzt = "OK"
                    Exit For
                End If
                If Mid(line_of_text, Z, 10) = ControlChars.Quote & "costfact" & ControlChars.Quote Then
                    sw.WriteLine("<variable name=" & ControlChars.Quote & "costfact" & ControlChars.Quote & " size=" & ControlChars.Quote & "2" & ControlChars.Quote & ">" & Costfact.Text & "</variable>")
                    Ersetzt = "OK"
                    Exit For
                End If
                If Mid(line_of_text, Z, 10) = "runcostind" Then
                    sw.WriteLine("<variable name=" & ControlChars.Quote & "runcostind" & ControlChars.Quote & " size=" & ControlChars.Quote & "1" & ControlChars.Quote & ">" & Runcostind.Text & "</variable>")
                    Ersetzt = "OK"
                    Exit For
                End If
                If Mid(line_of_text, Z, 11) = "runcostfact" Then
                    sw.WriteLine("<variable name=" & ControlChars.Quote & "runcostfact" & ControlChars.Quote & " size=" & ControlChars.Quote & "2" & ControlChars.Quote & ">" & Runcostfact.Text & "</variable>")
                    Ersetzt = "OK"
                    Exit For
                End If
                If Mid(line_of_text, Z, 9) = "rackspeed" Then
                    sw.WriteLine("<variable name=" & ControlChars.Quote & "rackspeed" & ControlChars.Quote & " size=" & ControlChars.Quote & "2" & ControlChars.Quote & ">" & Rackspeed.Text & "</variable>")
                    Ersetzt = "OK"
                    Exit For
                End If
                ' rackrail and cancouple are written as bit elements with no size attribute.
                If Mid(line_of_text, Z, 8) = "rackrail" Then
                    sw.WriteLine("<bit name=" & ControlChars.Quote & "rackrail" & ControlChars.Quote & ">" & rackrail.Text & "</bit>")
                    Ersetzt = "OK"
                    Exit For
                End If
                If Mid(line_of_text, Z, 9) = "cancouple" Then
                    sw.WriteLine("<bit name=" & ControlChars.Quote & "cancouple" & ControlChars.Quote & ">" & cc.Text & "</bit>")
                    Ersetzt = "OK"
                    Exit For
                End If

            Next Z

            ' A line that no pattern replaced is copied unchanged.
            If Ersetzt <> "OK" Then
                sw.WriteLine(line_of_text)
            End If

            ' Resetting the flag here keeps one line's replacement from suppressing the next line.
            Ersetzt = "Nein"

        Loop
        ' Both streams are closed before the delete and the move, because open handles would keep
        ' the files locked. The original is deleted only after the whole copy has been written.
        sr.Close()
        sw.Close()
        fs.Close()
        fs2.Close()

        ' File.Move does not overwrite, so the old XML has to go first. The new file keeps the old
        ' name, so the ListView2 row still points to it.
        File.Delete(XMLDatei)
        File.Move(Path2, ListView2.FocusedItem.SubItems(2).Text & Objektname & ".xml")
        ListView4.Items.Add(Satz107)
        Exit Sub
' Any error in the rewrite lands here: only the failure message is added to the log list, and
' the files that are still open are closed.
fehler: ListView4.Items.Add(Satz106)
        ' fs or fs2 is still Nothing if the failure came before it was opened. After an error
        ' before the delete, the original XML stays and the .bak remains beside it.
        If fs IsNot Nothing Then fs.Close()
        If fs2 IsNot Nothing Then fs2.Close()
    End Sub

    ''' <summary>
    ''' Passes the selected row's folder, file name, a caption built from Satz143 and the
    ''' description, and Label24's text to Form3, then shows it modally. With nothing selected,
    ''' SelectedItems(0) throws and fehler ends silently.
    ''' </summary>
    Private Sub KopieDesObjektesToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KopieDesObjektesToolStripMenuItem.Click
        On Error GoTo fehler
        Dim Form3 As New Form3
        Form3.Label4.Text = ListView2.SelectedItems(0).SubItems(2).Text
        Form3.Label5.Text = ListView2.SelectedItems(0).SubItems(1).Text
        Form3.Label7.Text = Satz143 & " " & ListView2.SelectedItems(0).Text
        Form3.Label8.Text = Label24.Text
        Form3.ShowDialog()
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here.
        Form3.Dispose()
        Exit Sub
fehler:
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Bis supplies the value Button1_Click writes for the "obsolete" variable.
        Bis.Text = "65535"
    End Sub

    ''' <summary>
    ''' Copies every .dat in ObjData into the Decoded folder, runs locotool.exe on each copy and
    ''' reads the XML it leaves there. ListView2 is rebuilt from those files, and Satz111 is logged
    ''' at the end.
    ''' </summary>
    Private Sub AlleDekodierenToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlleDekodierenToolStripMenuItem.Click
        ' A failing statement is skipped and the loop goes on. For example, if the converter
        ' leaves no XML, the reader fails and that file adds no rows.
        On Error Resume Next
        Cancled = 0
        ToolStripStatusLabel3.Text = Satz109

        Dim datei, DatKopie, Filename4 As String
        ' Schienentest marks whether the current object element has class 0x97; only then are its
        ' descriptions listed. It is declared outside the file loop, so it carries over from file
        ' to file until the next object element resets it.
        Dim Schienentest As String = "Nein"
        pb.Value = 0
        pb.Maximum = Objekte.Text
        ListView2.Items.Clear()
        Dim dateien As Array
        dateien = Directory.GetFiles(ObjData.Text)

        For Each datei In dateien
            ' Cancled is set elsewhere; the DoEvents call at the end of each file lets a cancel
            ' click be handled before the next file starts.
            If Cancled = 1 Then Exit For
            ' The extension is compared in lower case, so ".DAT" matches as well.
            If Path.GetExtension(datei.ToLower) = ".dat" Then
                DatKopie = Application.StartupPath & "\Decoded\" & Path.GetFileNameWithoutExtension(datei) & ".dat"
                Filename4 = Path.GetFileNameWithoutExtension(datei) & ".xml"


                ' File.Copy does not overwrite, so the old copy is deleted first. The old XML is
                ' removed too, so a failed conversion cannot leave a stale file to be read.
                If File.Exists(DatKopie) Then File.Delete(DatKopie)
                File.Copy(datei, DatKopie)

                If File.Exists(Application.StartupPath & "\Decoded\" & Filename4) Then File.Delete(Application.StartupPath & "\Decoded\" & Filename4)

                DatKopie = ControlChars.Quote + DatKopie + ControlChars.Quote
                ' Shell with Wait set to True blocks until the converter exits, so the XML exists
                ' before it is read. The path is quoted for spaces, and LocoTool.Text must end
                ' with a path separator.
                Shell(LocoTool.Text & "locotool.exe " & DatKopie, AppWinStyle.NormalFocus, True)

                Dim reader = New XmlTextReader(Application.StartupPath & "\Decoded\" & Filename4)
                ' With no resolver, external DTDs and entities are not fetched.
                reader.XmlResolver = Nothing
                With reader
                    Do While .Read()

                        ' Each object element resets Schienentest from its class attribute, and
                        ' the flag then holds for every description until the next object element.
                        If .Name = "object" Then
                            Do While .MoveToNextAttribute
                                If .Name = "class" Then
                                    If .Value = "0x97" Then
                                        Schienentest = "Ja"
                                    Else
                                        Schienentest = "Nein"
                                    End If
                                End If
                            Loop
                        End If

                        If Schienentest = "Ja" Then
                            ' While the flag is set, each description with language "3" adds a
                            ' row: its text as the row text, then the file name and the folder, in
                            ' the column layout the other handlers rely on.
                            If .Name = "description" Then
                                Do While .MoveToNextAttribute
                                    If .Name = "language" Then
                                        If .Value = "3" Then
                                            With ListView2.Items.Add(reader.ReadString)
                                                .SubItems.Add(Filename4)
                                                .SubItems.Add(Application.StartupPath & "\Decoded\")
                                            End With
                                        End If
                                    End If
                                Loop
                            End If
                        End If
                    Loop
                End With

                reader.Close()

                ' Kode.Text is converted to a number, incremented and stored back as text, and pb
                ' follows it.
                Kode.Text = Kode.Text + 1
                pb.Value = Kode.Text
                Application.DoEvents()
            End If

        Next

        ' Satz111 is logged even when the loop ended through Cancled.
        ListView4.Items.Add(Satz111)

        Kode.Text = 0
        pb.Value = 0
        Exit Sub
    End Sub

    ''' <summary>
    ''' Runs the same scan as decoding over the XML files already in Decoded, without calling the
    ''' converter. Here the extension check is case-sensitive, so only a lowercase ".xml" counts.
    ''' </summary>
    Private Sub NurXMLLesenToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NurXMLLesenToolStripMenuItem.Click
        On Error Resume Next
        Cancled = 0
        ToolStripStatusLabel3.Text = Satz112
        Dim dateien As Array
        Dim file As String
        ' The flag is declared before the file loop, so it carries over between files until the
        ' next object element.
        Dim Schienentest As String = "Nein"
        pb.Value = 0
        pb.Maximum = Objekte.Text
        ListView2.Items.Clear()
        dateien = Directory.GetFiles(Application.StartupPath & "\Decoded\")

        For Each file In dateien
            If Cancled = 1 Then Exit For
            If Path.GetExtension(file) = ".xml" Then


                Dim reader = New XmlTextReader(file)
                reader.XmlResolver = Nothing
                With reader
                    Do While .Read()

                        If .Name = "object" Then
                            Do While .MoveToNextAttribute
                                If .Name = "class" Then
                                    If .Value = "0x97" Then
                                        Schienentest = "Ja"
                                    Else
                                        Schienentest = "Nein"
                                    End If
                                End If
                            Loop
                        End If

                        If Schienentest = "Ja" Then
                            If .Name = "description" Then
                                Do While .MoveToNextAttribute
                                    If .Name = "language" Then
                                        If .Value = "3" Then
                                            With ListView2.Items.Add(reader.ReadString)
                                                .SubItems.Add(Path.GetFileName(file))
                                                .SubItems.Add(Application.StartupPath & "\Decoded\")
                                            End With
                                        End If
                                    End If
                                Loop
                            End If
                        End If
                    Loop
                End With


                Kode.Text = Kode.Text + 1
                pb.Value = Kode.Text()
                Application.DoEvents()
                reader.Close()
            End If

        Next

        Kode.Text = 0
        pb.Value = 0
    End Sub

    ''' <summary>
    ''' Encodes every ListView2 row in order and writes each resulting .dat into ObjData.
    ''' </summary>
    Private Sub AlleKodierenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlleKodierenToolStripMenuItem.Click
        On Error Resume Next
        Dim Filename1, Filename2, Filename7 As String
        Dim a, c As Integer

        ' With an empty list c is -1, so the loop never runs and pb.Maximum becomes 0.
        c = ListView2.Items.Count - 1
        pb.Value = 0
        pb.Maximum = c + 1
        ToolStripStatusLabel3.Text = Satz113

        For a = 0 To c

            Filename1 = ListView2.Items.Item(a).SubItems(2).Text & ListView2.Items.Item(a).SubItems(1).Text

            Filename2 = Path.GetFileNameWithoutExtension(ListView2.Items.Item(a).SubItems(2).Text & ListView2.Items.Item(a).SubItems(1).Text)

            Filename7 = ObjData.Text & Filename2 & ".dat"

            ' The converter runs on a copy in the temporary folder. The .dat it writes there is
            ' moved into ObjData, replacing the existing one only once it is written, and the
            ' temporary XML is removed afterwards.
            If File.Exists(Path.GetTempPath() & Filename2 & ".xml") Then File.Delete(Path.GetTempPath() & Filename2 & ".xml")
            File.Copy(Filename1, Path.GetTempPath() & Filename2 & ".xml")

            Shell(LocoTool.Text & "locotool.exe """ & Path.GetTempPath() & Filename2 & ".xml""", AppWinStyle.NormalFocus, True)


            ' File.Delete does not fail for a missing file. If the converter wrote no .dat, the
            ' guard keeps the old one, and the failing Move is skipped under Resume Next.
            If File.Exists(Path.GetTempPath() & Filename2 & ".dat") Then File.Delete(Filename7)
            File.Move(Path.GetTempPath() & Filename2 & ".dat", Filename7)

            File.Delete(Path.GetTempPath() & Filename2 & ".xml")

            ' pb counts processed rows, and Kode mirrors it as text.
            pb.Value += 1
            Kode.Text = pb.Value
            Application.DoEvents()

        Next

        pb.Value = 0
        Kode.Text = "0"

    End Sub

    Private Sub XMLKodierenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XMLKodierenToolStripMenuItem.Click
        ' This exit comes before the error handler is set, so an empty list returns silently.
        If ListView2.Items.Count = 0 Then Exit Sub
        On Error GoTo fehler
        Dim Filename1, Filename2, Filename3 As String
        Filename1 = ListView2.FocusedItem.SubItems(2).Text & ListView2.FocusedItem.SubItems(1).Text
        Filename2 = Path.GetFileNameWithoutExtension(Filename1)
        Filename3 = ObjData.Text & Filename2 & ".dat"
        ' File.Copy does not overwrite, so a leftover working copy is removed first. A missing
        ' .dat from the converter ends in the error message, with the old .dat kept.
        If File.Exists(Path.GetTempPath() & Filename2 & ".xml") Then File.Delete(Path.GetTempPath() & Filename2 & ".xml")
        File.Copy(Filename1, Path.GetTempPath() & Filename2 & ".xml")

        Shell(LocoTool.Text & "locotool.exe """ & Path.GetTempPath() & Filename2 & ".xml""", AppWinStyle.NormalFocus, True)

        If File.Exists(Path.GetTempPath() & Filename2 & ".dat") Then File.Delete(Filename3)
        File.Move(Path.GetTempPath() & Filename2 & ".dat", Filename3)
        File.Delete(Path.GetTempPath() & Filename2 & ".xml")
        ListView4.Items.Add(Satz114)

        Exit Sub
fehler:
        ListView4.Items.Add(Satz115)
        File.Delete(Path.GetTempPath() & Filename2 & ".xml")
    End Sub

    ''' <summary>
    ''' Lists in ListView3 every ListView2 row whose description contains TextBox1's text. The
    ''' columns are copied in the same layout.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error Resume Next
        Dim a As Integer
        ListView3.Items.Clear()
        Dim b As Integer = ListView2.Items.Count - 1
        Dim c As Integer
        ' Both sides are lower-cased, so the match ignores case.
        Dim d As String = TextBox1.Text.ToLower
        Dim TextSearch As String

        ' Länge des durchsuchten Textes
        Dim Laenge As Integer

        ListView2.Focus()

        For a = 0 To b


            TextSearch = ListView2.Items(a).Text.ToLower

            Laenge = Len(TextSearch)

            ' Mid tests the search text at each position. An empty search matches every non-empty
            ' description, and Exit For keeps each item to one row.
            For c = 1 To Laenge
                If Mid(TextSearch, c, Len(d)) = d Then
                    With ListView3.Items.Add(ListView2.Items.Item(a).Text)
                        .SubItems.Add(ListView2.Items.Item(a).SubItems(1).Text)
                        .SubItems.Add(ListView2.Items.Item(a).SubItems(2).Text)
                    End With
                    Exit For
                End If
            Next
        Next
    End Sub

    Private Sub ObjektLöschenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ObjektLöschenToolStripMenuItem.Click
        On Error Resume Next
        Dim a As Microsoft.VisualBasic.MsgBoxResult
        a = MsgBox(Satz116 & vbNewLine & vbNewLine & ListView2.FocusedItem.Text, MsgBoxStyle.YesNo, Satz117)
        Dim Filename1, Filename As String
        Dim Dateien As Array

        If a = MsgBoxResult.Yes Then
            Filename1 = ListView2.FocusedItem.SubItems(2).Text & ListView2.FocusedItem.SubItems(1).Text
            Filename = ListView2.FocusedItem.SubItems(2).Text & Path.GetFileNameWithoutExtension(Filename1)

            ' Deletes the XML, then a folder in the same place named after the file without its
            ' extension. Directory.Delete without the recursive flag fails on a non-empty folder,
            ' and that failure is skipped here.
            File.Delete(Filename1)
            Directory.Delete(Filename)

        End If
        ' The rescan runs whether or not Yes was chosen. ListView2 is rebuilt from Decoded only,
        ' so rows loaded from any other folder disappear.
        Cancled = 0

        ToolStripStatusLabel3.Text = Satz112

        Dim Schienentest As String = "Nein"
        pb.Value = 0
        pb.Maximum = Objekte.Text

        ListView2.Items.Clear()
        Dim datei As String

        Dateien = Directory.GetFiles(Application.StartupPath & "\Decoded\")

        For Each datei In Dateien
            If Cancled = 1 Then Exit For
            If Path.GetExtension(datei) = ".xml" Then

                Dim reader = New XmlTextReader(datei)
                reader.XmlResolver = Nothing
                With reader
                    Do While .Read()

                        If .Name = "object" Then
                            Do While .MoveToNextAttribute
                                If .Name = "class" Then
                                    If .Value = "0x97" Then
                                        Schienentest = "Ja"
                                    Else
                                        Schienentest = "Nein"
                                    End If
                                End If
                            Loop
                        End If

                        If Schienentest = "Ja" Then
                            If .Name = "description" Then
                                Do While .MoveToNextAttribute
                                    If .Name = "language" Then
                                        If .Value = "3" Then
                                            With ListView2.Items.Add(reader.ReadString)
                                                .SubItems.Add(Path.GetFileName(datei))
                                                .SubItems.Add(Application.StartupPath & "\Decoded\")
                                            End With
                                        End If
                                    End If
                                Loop
                            End If
                        End If
                    Loop
                End With

                Kode.Text = Kode.Text + 1
                pb.Value = Kode.Text()
                Application.DoEvents()
                reader.Close()

            End If

        Next

        Kode.Text = 0
        pb.Value = 0
    End Sub

    ''' <summary>
    ''' Reads one chosen XML with the same object and description scan, appending rows without
    ''' clearing ListView2.
    ''' </summary>
    Private Sub EinzelneXMLLesenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EinzelneXMLLesenToolStripMenuItem.Click
        ofd.Filter = " Locotool XML (*.xml)|*.xml"
        ofd.Title = Satz127
        ' Cancelling the dialog returns before any state is touched.
        If ofd.ShowDialog() <> DialogResult.OK Then Exit Sub
        If ofd.FileName = "" Then
            Exit Sub
        End If
        On Error Resume Next
        Cancled = 0
        ToolStripStatusLabel3.Text = Satz112
        Dim Schienentest As String = "Nein"

        Dim reader = New XmlTextReader(ofd.FileName)
        reader.XmlResolver = Nothing
        With reader
            Do While .Read()

                If .Name = "object" Then
                    Do While .MoveToNextAttribute
                        If .Name = "class" Then
                            If .Value = "0x97" Then
                                Schienentest = "Ja"
                            Else
                                Schienentest = "Nein"
                            End If
                        End If
                    Loop
                End If

                If Schienentest = "Ja" Then
                    If .Name = "description" Then
                        Do While .MoveToNextAttribute
                            If .Name = "language" Then
                                If .Value = "3" Then
                                    With ListView2.Items.Add(reader.ReadString)
                                        .SubItems.Add(Path.GetFileName(ofd.FileName))
                                        ' The folder is the chosen file's own, with a trailing
                                        ' backslash, so editing and encoding work on that file
                                        ' where it is.
                                        .SubItems.Add(Path.GetDirectoryName(ofd.FileName) & "\")
                                    End With
                                End If
                            End If
                        Loop
                    End If
                End If
            Loop
        End With

        Application.DoEvents()

        reader.Close()

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

End Class
