' Shows and acts on decoded XML files listed in ListView2, each row holding a display name, the
' .xml file name and its folder. The folder-decode menu fills ListView2 by running locotool.exe on
' every .dat in a chosen folder and reading each resulting XML. Pressing Enter in TextBox1 copies
' the matching ListView2 rows into ListView3. Clicking or releasing a key in ListView3 loads that
' file's values into the form's controls, lists its images in ListView5 and selects the same name
' in ListView2. The encode menus run locotool.exe on a temporary copy of the focused XML and move
' the new .dat into the folder in ObjData.Text.
Imports System.Xml
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the focused ListView3 row's XML in one forward pass and copies matching attribute
    ''' values and element text into the form's controls. It then lists every n-th file of the image
    ''' folder named after that XML. ListView3_KeyUp repeats this body step for step, so a change
    ''' here is needed there too.
    ''' </summary>
    Private Sub ListView3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView3.Click
        ' Any failure, such as an unreadable file or a missing image folder, skips only that
        ' statement. Controls not reached keep the values of the previous vehicle. With no focused
        ' item no reader is made, and the read loop would retry its failing condition forever.
        On Error Resume Next
        If ListView3.FocusedItem Is Nothing Then Exit Sub
        Dim Waggontype, Ladungsart, CargoCapacity As String
        Dim loadtyp As Integer
        ' Column 2 holds the folder with its trailing backslash and column 1 the file name, in the
        ' layout that TextBox1_KeyDown copies from ListView2.
        Dim objDat As String = ListView3.FocusedItem.SubItems(2).Text & ListView3.FocusedItem.SubItems(1).Text
        ' The bare file name, without folder or extension, is used below to find the image
        ' subfolder of the same name.
        Dim Dateiname As String = IO.Path.GetFileNameWithoutExtension(objDat)
        ' With Waggontype at "0", the field_1, field_2, field_5 and numdir values are skipped
        ' until a structure named sprites[0] is read. Ladungsart and CargoCapacity stay "0" in any
        ' cargotype row that has no cargo element before it.
        Waggontype = "0"
        loadtyp = 0
        Ladungsart = "0"
        CargoCapacity = "0"
        ListView7.Items.Clear()
        ' The list text stays as the name unless a description whose language attribute equals
        ' LID.Text is found later.
        ID.Text = ListView3.FocusedItem.Text
        Dim Reader As XmlTextReader = New XmlTextReader(objDat)
        ' With no resolver, external DTDs and entities named in the file are not fetched.
        Reader.XmlResolver = Nothing
        ' AD.Text starts at "1" and rises by one for each bit_1 element whose text is "1". It
        ' later sets the degree text and divides the image count.
        AD.Text = "1"
        While Reader.Read
            ' Each description element is checked, so the last one whose language matches LID.Text
            ' sets ID.Text.
            If Reader.Name = "description" Then
                While Reader.MoveToNextAttribute
                    If Reader.Name = "language" Then
                        If Reader.Value = LID.Text Then
                            ID.Text = Reader.ReadString
                        End If
                    End If
                End While
            End If
            ' Only the most recent cargo values are kept, and each later cargotype row copies
            ' them. For example, with cargo num 1 and then two cargotype ids, both rows show num
            ' 1.
            If Reader.Name = "cargo" Then
                While Reader.MoveToNextAttribute
                    If Reader.Name = "num" Then
                        Ladungsart = Reader.Value
                    End If
                    If Reader.Name = "capacity" Then
                        CargoCapacity = Reader.Value
                    End If
                End While
            End If
            If Reader.Name = "cargotype" Then
                While Reader.MoveToNextAttribute
                    If Reader.Name = "id" Then
                        ' The attribute text is converted to Integer. If it is not a number, the
                        ' error is skipped, and the row is added with the previous loadtyp.
                        loadtyp = Reader.Value
                        With ListView7.Items.Add(loadtyp)
                            .SubItems.Add(ID2Beschreibung(loadtyp, Label24.Text))
                            .SubItems.Add(Ladungsart)
                            .SubItems.Add(CargoCapacity)
                        End With
                    End If
                End While
            End If
            ' Any other structure name sets Waggontype back to "0", so only values that follow a
            ' sprites[0] structure, up to the next structure, reach spirs, Anir, Tilt and Spir.
            If Reader.Name = "structure" Then
                While Reader.MoveToNextAttribute
                    If Reader.Name = "name" Then
                        If Reader.Value = "sprites[0]" Then
                            Waggontype = "1"
                        Else : Waggontype = "0"
                        End If
                    End If
                End While
            End If
            If Reader.Name = "unknown" Then
                While Reader.MoveToNextAttribute
                    If Reader.Name = "name" Then
                        If Reader.Value = "field_1" Then
                            If Waggontype = "1" Then spirs.Text = Reader.ReadString
                        End If
                        If Reader.Value = "field_2" Then
                            If Waggontype = "1" Then
                                Anir.Text = Reader.ReadString
                                ' The comparison is between strings, character by character: "2"
                                ' and "4" pick Satz125, and "1" picks Satz126.
                                If Anir.Text >= "2" Then Anim.Text = Satz125 Else Anim.Text = Satz126
                            End If
                        End If
                        If Reader.Value = "field_5" Then
                            If Waggontype = "1" Then Tilt.Text = Reader.ReadString
                        End If
                    End If
                End While
            End If
            ' Each recognised variable name copies its element text into its control as it is.
            ' Only numdir depends on Waggontype.
            If Reader.Name = "variable" Then
                While Reader.MoveToNextAttribute
                    If Reader.Name = "name" Then
                        If Reader.Value = "numdir" Then
                            If Waggontype = "1" Then Spir.Text = Reader.ReadString
                        End If
                        If Reader.Value = "power" Then
                            PS.Text = Reader.ReadString
                        End If
                        If Reader.Value = "speed" Then
                            Geschwindigkeit.Text = Reader.ReadString
                        End If
                        If Reader.Value = "weight" Then
                            Gewicht.Text = Reader.ReadString
                        End If
                        If Reader.Value = "designed" Then
                            Ab.Text = Reader.ReadString
                        End If
                        If Reader.Value = "obsolete" Then
                            Bis.Text = Reader.ReadString
                        End If
                        If Reader.Value = "reliability" Then
                            Zuverlässigkeit.Text = Reader.ReadString
                        End If
                        If Reader.Value = "costind" Then
                            Costind.Text = Reader.ReadString
                        End If
                        If Reader.Value = "costfact" Then
                            Costfact.Text = Reader.ReadString
                        End If
                        If Reader.Value = "runcostind" Then
                            Runcostind.Text = Reader.ReadString
                        End If
                        If Reader.Value = "runcostfact" Then
                            Runcostfact.Text = Reader.ReadString
                        End If
                        If Reader.Value = "rackspeed" Then
                            Rackspeed.Text = Reader.ReadString
                        End If
                    End If
                End While
            End If
            If Reader.Name = "bit" Then
                While Reader.MoveToNextAttribute
                    If Reader.Name = "name" Then
                        If Reader.Value = "bit_1" Then
                            If Reader.ReadString = "1" Then
                                ' String plus Integer adds numerically in VB, so "1" + 1 gives 2,
                                ' and it is stored as the text "2".
                                AD.Text += 1
                            End If
                        End If
                    End If
                    If Reader.Name = "name" Then
                        If Reader.Value = "rackrail" Then
                            rackrail.Text = Reader.ReadString
                        End If
                    End If
                    If Reader.Name = "name" Then
                        If Reader.Value = "cancouple" Then
                            cc.Text = Reader.ReadString
                        End If
                    End If
                End While
            End If
        End While
        Reader.Close()
        ' AD.Text equals "2" only when exactly one bit_1 element had the text "1".
        If AD.Text = "2" Then degree.Text = Satz118 Else degree.Text = Satz119

        ' Images sit in a subfolder next to the XML file that has the XML's name. For example,
        ' folder\abc.xml uses folder\abc\.
        Dim IMLpath As String = ListView3.FocusedItem.SubItems(2).Text & Dateiname & "\"
        ' IML is a form member, so the file list of the last selection is still there after this
        ' handler returns.
        IML = IO.Directory.GetFiles(IMLpath)
        ' The operators work left to right on the numeric values of the texts. For example, Anir
        ' 2, Spir 8, AD 1 and Tilt 1 give 2*8/1*1-1 = 15, so files 0, 2, ... 14 are listed, eight
        ' in all, and DateinameGrafik reaches 16. With AD 2 the same values give 7.
        Dim Grafikanzahl As Integer = CInt(Anir.Text * Spir.Text / AD.Text * Tilt.Text - 1)
        Dim Dateinummer As Integer = 0
        Dim DateinameGrafik As Integer = 0
        ListView5.Items.Clear()
        ' Dateinummer counts every file and DateinameGrafik is the index of the next file to show,
        ' so only every first, second, third or fourth file is listed, as set by the step. For
        ' example, Anir 2 lists files 0, 2, 4 and so on until DateinameGrafik reaches Grafikanzahl.
        For Each objthing As String In IML
            If Dateinummer = DateinameGrafik Then
                ' If Anir is 1 and Tilt is neither 1 nor 3, or Anir is not 1, 2 or 4, DateinameGrafik
                ' never moves and no image is listed.
                Select Case Anir.Text
                    ' With Anir 1, Tilt 3 lists files 0, 3, 6 and so on, and Tilt 1 lists every
                    ' file until the limit.
                    Case "1"
                        Select Case Tilt.Text
                            Case "1"
                                ListView5.Items.Add(objthing)
                                DateinameGrafik += 1
                                If DateinameGrafik >= Grafikanzahl Then Exit For
                            Case "3"
                                ListView5.Items.Add(objthing)
                                DateinameGrafik += 3
                                If DateinameGrafik >= Grafikanzahl Then Exit For
                        End Select
                    Case "2"
                        ListView5.Items.Add(objthing)
                        DateinameGrafik += 2
                        If DateinameGrafik >= Grafikanzahl Then Exit For
                    Case "4"
                        ListView5.Items.Add(objthing)
                        DateinameGrafik += 4
                        If DateinameGrafik >= Grafikanzahl Then Exit For
                End Select
            End If
            Dateinummer += 1
        Next
        ' anzi holds the index of the last listed image, or -1 when none was listed.
        anzi = ListView5.Items.Count - 1
        Dim totalitems As Integer = ListView2.Items.Count - 1
        Dim selItem As String = ListView3.FocusedItem.Text
        ' Rows are compared by display text, and only the first match is selected before the
        ' handler returns.
        For i As Integer = 0 To totalitems
            If ListView2.Items(i).Text = selItem Then
                ListView2.Items(i).Selected = True
                Return
            End If
        Next
    End Sub

    ''' <summary>
    ''' Runs on every key release, including arrow keys that move the focus, so moving through the
    ''' list reloads the details the way a click does.
    ''' </summary>
    Private Sub ListView3_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView3.KeyUp
        On Error Resume Next
        If ListView3.FocusedItem Is Nothing Then Exit Sub
        Dim Waggontype, Ladungsart, CargoCapacity As String
        Dim loadtyp As Integer
        Dim objDat As String = ListView3.FocusedItem.SubItems(2).Text & ListView3.FocusedItem.SubItems(1).Text
        Dim Dateiname As String = IO.Path.GetFileNameWithoutExtension(objDat)
        Waggontype = "0"
        loadtyp = 0
        Ladungsart = "0"
        CargoCapacity = "0"
        ListView7.Items.Clear()
        ID.Text = ListView3.FocusedItem.Text
        Dim Reader As XmlTextReader = New XmlTextReader(objDat)
        Reader.XmlResolver = Nothing
        AD.Text = "1"
        While Reader.Read
            If Reader.Name = "description" Then
                While Reader.MoveToNextAttribute
                    If Reader.Name = "language" Then
                        If Reader.Value = LID.Text Then
                            ID.Text = Reader.ReadString
                        End If
                    End If
                End While
            End If
            If Reader.Name = "cargo" Then
                While Reader.MoveToNextAttribute
                    If Reader.Name = "num" Then
                        Ladungsart = Reader.Value
                    End If
                    If Reader.Name = "capacity" Then
                        CargoCapacity = Reader.Value
                    End If
                End While
            End If
            If Reader.Name = "cargotype" Then
                While Reader.MoveToNextAttribute
                    If Reader.Name = "id" Then
                        loadtyp = Reader.Value
                        With ListView7.Items.Add(loadtyp)
                            .SubItems.Add(ID2Beschreibung(loadtyp, Label24.Text))
                            .SubItems.Add(Ladungsart)
                            .SubItems.Add(CargoCapacity)
                        End With
                    End If
                End While
            End If
            If Reader.Name = "structure" Then
                While Reader.MoveToNextAttribute
                    If Reader.Name = "name" Then
                        If Reader.Value = "sprites[0]" Then
                            Waggontype = "1"
                        Else : Waggontype = "0"
                        End If
                    End If
                End While
            End If
            If Reader.Name = "unknown" Then
                While Reader.MoveToNextAttribute
                    If Reader.Name = "name" Then
                        If Reader.Value = "field_1" Then
                            If Waggontype = "1" Then spirs.Text = Reader.ReadString
                        End If
                        If Reader.Value = "field_2" Then
                            If Waggontype = "1" Then
                                Anir.Text = Reader.ReadString
                                If Anir.Text >= "2" Then Anim.Text = Satz125 Else Anim.Text = Satz126
                            End If
                        End If
                        If Reader.Value = "field_5" Then
                            If Waggontype = "1" Then Tilt.Text = Reader.ReadString
                        End If
                    End If
                End While
            End If
            If Reader.Name = "variable" Then
                While Reader.MoveToNextAttribute
                    If Reader.Name = "name" Then
                        If Reader.Value = "numdir" Then
                            If Waggontype = "1" Then Spir.Text = Reader.ReadString
                        End If
                        If Reader.Value = "power" Then
                            PS.Text = Reader.ReadString
                        End If
                        If Reader.Value = "speed" Then
                            Geschwindigkeit.Text = Reader.ReadString
                        End If
                        If Reader.Value = "weight" Then
                            Gewicht.Text = Reader.ReadString
                        End If
                        If Reader.Value = "designed" Then
                            Ab.Text = Reader.ReadString
                        End If
                        If Reader.Value = "obsolete" Then
                            Bis.Text = Reader.ReadString
                        End If
                        If Reader.Value = "reliability" Then
                            Zuverlässigkeit.Text = Reader.ReadString
                        End If
                        If Reader.Value = "costind" Then
                            Costind.Text = Reader.ReadString
                        End If
                        If Reader.Value = "costfact" Then
                            Costfact.Text = Reader.ReadString
                        End If
                        If Reader.Value = "runcostind" Then
                            Runcostind.Text = Reader.ReadString
                        End If
                        If Reader.Value = "runcostfact" Then
                            Runcostfact.Text = Reader.ReadString
                        End If
                        If Reader.Value = "rackspeed" Then
                            Rackspeed.Text = Reader.ReadString
                        End If
                    End If
                End While
            End If
            If Reader.Name = "bit" Then
                While Reader.MoveToNextAttribute
                    If Reader.Name = "name" Then
                        If Reader.Value = "bit_1" Then
                            If Reader.ReadString = "1" Then
                                AD.Text += 1
                            End If
                        End If
                    End If
                    If Reader.Name = "name" Then
                        If Reader.Value = "rackrail" Then
                            rackrail.Text = Reader.ReadString
                        End If
                    End If
                    If Reader.Name = "name" Then
                        If Reader.Value = "cancouple" Then
                            cc.Text = Reader.ReadString
                        End If
                    End If
                End While
            End If
        End While
        Reader.Close()
        If AD.Text = "2" Then degree.Text = Satz118 Else degree.Text = Satz119


        ' As in the click handler, the image folder is the XML's folder plus its bare name. The
        ' stepping below follows the same Anir and Tilt cases.
        Dim IMLpath As String = ListView3.FocusedItem.SubItems(2).Text & Dateiname & "\"
        IML = IO.Directory.GetFiles(IMLpath)
        Dim Grafikanzahl As Integer = CInt(Anir.Text * Spir.Text / AD.Text * Tilt.Text - 1)
        Dim Dateinummer As Integer = 0
        Dim DateinameGrafik As Integer = 0
        ListView5.Items.Clear()
        For Each objthing As String In IML
            If Dateinummer = DateinameGrafik Then
                Select Case Anir.Text
                    Case "1"
                        Select Case Tilt.Text
                            Case "1"
                                ListView5.Items.Add(objthing)
                                DateinameGrafik += 1
                                If DateinameGrafik >= Grafikanzahl Then Exit For
                            Case "3"
                                ListView5.Items.Add(objthing)
                                DateinameGrafik += 3
                                If DateinameGrafik >= Grafikanzahl Then Exit For
                        End Select
                    Case "2"
                        ListView5.Items.Add(objthing)
                        DateinameGrafik += 2
                        If DateinameGrafik >= Grafikanzahl Then Exit For
                    Case "4"
                        ListView5.Items.Add(objthing)
                        DateinameGrafik += 4
                        If DateinameGrafik >= Grafikanzahl Then Exit For
                End Select
            End If
            Dateinummer += 1
        Next
        anzi = ListView5.Items.Count - 1
        Dim totalitems As Integer = ListView2.Items.Count - 1
        Dim selItem As String = ListView3.FocusedItem.Text
        For i As Integer = 0 To totalitems
            If ListView2.Items(i).Text = selItem Then
                ListView2.Items(i).Selected = True
                Return
            End If
        Next

    End Sub

    ''' <summary>
    ''' Encodes the focused ListView2 row back into a .dat file in the folder named by ObjData.Text.
    ''' </summary>
    Private Sub KodierenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles KodierenToolStripMenuItem.Click
        If ListView2.Items.Count = 0 Then Exit Sub
        On Error Resume Next
        Dim objDat As String = ListView2.FocusedItem.SubItems(2).Text & ListView2.FocusedItem.SubItems(1).Text
        Dim Dateiname As String = IO.Path.GetFileNameWithoutExtension(objDat)
        ' ObjData.Text is joined to the name as it is, so it needs a trailing backslash.
        Dim objcpath As String = ObjData.Text & Dateiname & ".dat"

        ' The tool is given the copy in the temporary folder and writes the encoded .dat next to
        ' it. That file is moved below. File.Copy does not overwrite, so a leftover working copy
        ' is removed first.
        IO.File.Delete(IO.Path.GetTempPath() & Dateiname & ".xml")
        IO.File.Copy(objDat, IO.Path.GetTempPath() & Dateiname & ".xml")

        ' The path is quoted so that spaces survive. With Wait set to True, Shell blocks until
        ' locotool.exe exits, so its .dat exists before the checks below. LocoTool.Text is joined
        ' to the file name as it is and needs a trailing backslash.
        Shell(LocoTool.Text & "locotool.exe """ & IO.Path.GetTempPath() & Dateiname & ".xml""", AppWinStyle.NormalFocus, True)

        ' File.Move does not overwrite, so the existing target is deleted first, once the tool
        ' has written the new one.
        If IO.File.Exists(IO.Path.GetTempPath() & Dateiname & ".dat") Then IO.File.Delete(objcpath)
        ' If the tool wrote no .dat, the old target was not deleted above and this move fails, so
        ' the earlier file stays in place.
        IO.File.Move(IO.Path.GetTempPath() & Dateiname & ".dat", objcpath)
        ' After a successful move nothing from this run is left in the temporary folder.
        IO.File.Delete(IO.Path.GetTempPath() & Dateiname & ".xml")
    End Sub

    ''' <summary>
    ''' Same steps as KodierenToolStripMenuItem_Click, applied to the focused ListView3 row instead
    ''' of ListView2.
    ''' </summary>
    Private Sub KodierenToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles KodierenToolStripMenuItem1.Click
        If ListView3.Items.Count = 0 Then Exit Sub
        On Error Resume Next
        Dim objDat As String = ListView3.FocusedItem.SubItems(2).Text & ListView3.FocusedItem.SubItems(1).Text
        Dim Dateiname As String = IO.Path.GetFileNameWithoutExtension(objDat)
        Dim objcpath As String = ObjData.Text & Dateiname & ".dat"

        ' File.Copy does not overwrite, so a leftover working copy from an earlier run is removed
        ' first.
        IO.File.Delete(IO.Path.GetTempPath() & Dateiname & ".xml")
        IO.File.Copy(objDat, IO.Path.GetTempPath() & Dateiname & ".xml")

        Shell(LocoTool.Text & "locotool.exe """ & IO.Path.GetTempPath() & Dateiname & ".xml""", AppWinStyle.NormalFocus, True)
        ' File.Move does not overwrite, so the existing target is deleted first, once the tool
        ' has written the new one.
        If IO.File.Exists(IO.Path.GetTempPath() & Dateiname & ".dat") Then IO.File.Delete(objcpath)
        IO.File.Move(IO.Path.GetTempPath() & Dateiname & ".dat", objcpath)
        IO.File.Delete(IO.Path.GetTempPath() & Dateiname & ".xml")
    End Sub

    ''' <summary>
    ''' On Enter, rebuilds ListView3 from the ListView2 rows whose text contains TextBox1's text,
    ''' ignoring case.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            On Error Resume Next
            ListView3.Items.Clear()
            Dim ItemAnz As Integer = ListView2.Items.Count - 1
            Dim Pos As Integer
            Dim Objekt As String
            Dim Obj2 As String = TextBox1.Text.ToLower
            Dim Length As Integer
            ListView2.Focus()
            For Pos = 0 To ItemAnz
                Objekt = ListView2.Items(Pos).Text.ToLower
                Length = Len(Objekt)
                ' Each start position is tried in turn. For example, "abcd" with the search "bc"
                ' matches at i = 2. An empty search matches every row with non-empty text, because
                ' Mid with length 0 returns "".
                For i As Integer = 1 To Length
                    If Mid(Objekt, i, Len(Obj2)) = Obj2 Then
                        ' All three columns are copied so ListView3 rows keep the layout that
                        ' ListView3_Click and the encode menu read.
                        With ListView3.Items.Add(ListView2.Items(Pos).Text)
                            .SubItems.Add(ListView2.Items(Pos).SubItems(1).Text)
                            .SubItems.Add(ListView2.Items(Pos).SubItems(2).Text)
                        End With
                        ' This leaves only the inner loop, so each row is added at most once and
                        ' the scan goes on with the next row.
                        Exit For
                    End If
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' Writes the text of each ListView4 item as one line of logfile.txt beside the program.
    ''' FileMode.Create replaces any existing file, and an empty list gives an empty file.
    ''' </summary>
    Private Sub Button4_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim fs As IO.FileStream
        Dim objWriter As IO.StreamWriter
        Dim intqw As Integer = ListView4.Items.Count - 1
        fs = New IO.FileStream(Application.StartupPath & "\logfile.txt", IO.FileMode.Create)
        objWriter = New IO.StreamWriter(fs)
        For i As Integer = 0 To intqw
            objWriter.WriteLine(ListView4.Items(i).Text)
        Next
        ' Closing the writer flushes its buffer and also closes the stream beneath it.
        objWriter.Close()
        fs.Close()
    End Sub

    Private Sub Button5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Empties the list that Button4 writes to logfile.txt.
        ListView4.Items.Clear()

    End Sub
    ''' <summary>
    ''' Decodes every .dat in a chosen folder into Application.StartupPath\Decoded. It then lists in
    ''' ListView2 the language "3" description of each object whose class attribute is "0x97".
    ''' </summary>
    Private Sub VonExtraOrtDekodierenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles VonExtraOrtDekodierenToolStripMenuItem.Click
        On Error Resume Next
        ' Cancled is checked before each file, so once it is set to 1 the loop stops at the next
        ' file.
        Cancled = 0
        ToolStripStatusLabel3.Text = Satz109
        fod.Description = Satz120
        fod.ShowNewFolderButton = False
        If fod.ShowDialog() <> DialogResult.OK Then Exit Sub
        If fod.SelectedPath = "" Then Exit Sub
        Dim ObjDir As String = fod.SelectedPath

        ' A trailing backslash is added so file names can be joined to the folder directly.
        If Not ObjDir.EndsWith("\") Then ObjDir += "\"
        Dim Schienentest As String = "Nein"
        pb.Value = 0
        ' pb.Maximum takes its number from Objekte.Text. pb.Value then follows Kode.Text, which
        ' counts the .dat files processed.
        pb.Maximum = Objekte.Text
        ' ListView2 is emptied so it holds only the results from this folder.
        ListView2.Items.Clear()
        Dim Datein As Array = IO.Directory.GetFiles(ObjDir)
        Dim SourceDat, DestDat As String
        Dim reader As XmlTextReader
        For Each SourceDat In Datein
            If Cancled = 1 Then Exit For
            ' The extension is compared in lower case, so ".DAT" files are included too.
            If IO.Path.GetExtension(SourceDat.ToLower) = ".dat" Then
                DestDat = Application.StartupPath & "\Decoded\" & IO.Path.GetFileNameWithoutExtension(SourceDat) & ".dat"
                Dim xmlfile As String = IO.Path.GetFileNameWithoutExtension(SourceDat) & ".xml"
                If IO.File.Exists(DestDat) Then IO.File.Delete(DestDat)
                IO.File.Copy(SourceDat, DestDat)
                ' Removing the earlier .xml stops an old result from being read as this file's
                ' output if the tool writes nothing.
                If IO.File.Exists(Application.StartupPath & "\Decoded\" & xmlfile) Then IO.File.Delete(Application.StartupPath & "\Decoded\" & xmlfile)
                ' Quoted for Shell so that a path with spaces reaches locotool.exe as one
                ' argument.
                DestDat = """" & DestDat & """"
                Shell(LocoTool.Text & "locotool.exe " & DestDat, AppWinStyle.NormalFocus, True)

                reader = New XmlTextReader(Application.StartupPath & "\Decoded\" & xmlfile)
                reader.XmlResolver = Nothing

                While reader.Read
                    ' Schienentest is declared outside the file loop. Its value carries from one
                    ' file into the next until an object element sets it again.
                    If reader.Name = "object" Then
                        While reader.MoveToNextAttribute
                            If reader.Name = "class" Then
                                If reader.Value = "0x97" Then Schienentest = "Ja" Else Schienentest = "Nein"
                            End If
                        End While
                    End If
                    If Schienentest = "Ja" Then
                        If reader.Name = "description" Then
                            While reader.MoveToNextAttribute
                                If reader.Name = "language" Then
                                    If reader.Value = "3" Then
                                        ' Each row holds the name, the .xml file name and the
                                        ' Decoded folder, which are the three columns the other
                                        ' handlers join into a path.
                                        With ListView2.Items.Add(reader.ReadString)
                                            .SubItems.Add(xmlfile)
                                            .SubItems.Add(Application.StartupPath & "\Decoded\")
                                        End With
                                    End If
                                End If
                            End While
                        End If
                    End If
                End While
                reader.Close()
                ' Kode.Text + 1 adds numerically, and pb.Value follows the count. DoEvents lets
                ' pending form events run between files, which is where Cancled can change.
                Kode.Text += 1
                pb.Value = CInt(Kode.Text)
                Application.DoEvents()
            End If
        Next
        ' Both counters are reset so the next run starts from zero.
        Kode.Text = 0
        pb.Value = 0
    End Sub

End Class
