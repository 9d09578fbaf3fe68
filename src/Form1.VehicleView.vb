' Shows the vehicle selected in ListView2. Its XML file is read into labels and a cargo list, then
' a subset of the image files in a folder named after that file is listed and the first one is
' displayed. The Click and KeyUp handlers run the same steps, so mouse and keyboard selection give
' the same view. The counts read from the XML (Anir, Spir, Tilt, AD) must be known before the
' image stride and the image count can be worked out, so parsing always comes first. The About
' menu item opens Form4 as a modal dialog.
Imports System.IO.Directory
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the focused item's file in one forward pass with XmlTextReader. Values go straight
    ''' into form controls as matching elements are met, and the image list is built only after the
    ''' reader is closed.
    ''' </summary>
    Private Sub ListView2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView2.Click

        ' Any statement that throws is skipped and the next one runs. An unreadable file or
        ' non-numeric text therefore never stops the handler. With no focused item no reader is
        ' made, and the read loop below would retry its failing condition forever.
        On Error Resume Next
        If ListView2.FocusedItem Is Nothing Then Exit Sub
        Dim Dateipfad, Grafikpfad As String
        Dim Dateiname As String
        Dim reader As System.Xml.XmlReader
        Dim DateinameGrafik As Integer
        Dim D As String
        Dim Grafikanzahl As Integer
        Dim Dateinummer As Integer
        Dim Enumerator As IEnumerator

        ' Column 2 holds the folder and column 1 the file name, joined with no separator. The
        ' folder text must therefore end with a path separator.
        Dateipfad = ListView2.FocusedItem.SubItems(2).Text & ListView2.FocusedItem.SubItems.Item(1).Text
        Dateiname = IO.Path.GetFileNameWithoutExtension(Dateipfad)
        ' Locomotivetype stays "0" until a structure named sprites[0] is seen, so any animation
        ' fields before that point are ignored. Anir, Spir, Tilt and the other labels are not
        ' reset here, so a file that lacks a field keeps the previous vehicle's value.
        Dim Locomotivetype As String = "0"
        Dim Cargoid As Integer = 0
        Dim Cargonum As String = "0"
        Dim Cargocapacity As String = "0"
        ListView7.Items.Clear()
        ' The list item's text is the fallback title. It is replaced only by a description whose
        ' language attribute equals LID.Text.
        ID.Text = ListView2.FocusedItem.Text
        ' With XmlResolver set to Nothing, the reader does not fetch external resources referenced
        ' by the file.
        reader = New System.Xml.XmlTextReader(Dateipfad) With {.XmlResolver = Nothing}
        ' AD starts at "1" and goes up once for each bit_1 whose text is "1".
        AD.Text = "1"
        Do While (reader.Read())
            If reader.Name = "description" Then
                While reader.MoveToNextAttribute
                    If reader.Name = "language" Then
                        If reader.Value = LID.Text Then
                            ID.Text = reader.ReadString
                        End If
                    End If
                End While
            End If
            ' num and capacity are kept in locals and copied into every later cargotype row. A
            ' cargo element must therefore come before the cargotype elements it describes, and
            ' its values carry over until the next cargo element.
            If reader.Name = "cargo" Then
                While reader.MoveToNextAttribute
                    If reader.Name = "num" Then
                        Cargonum = reader.Value
                    End If
                    If reader.Name = "capacity" Then
                        Cargocapacity = reader.Value
                    End If
                End While
            End If
            If reader.Name = "cargotype" Then
                While reader.MoveToNextAttribute
                    If reader.Name = "id" Then
                        ' The attribute text is converted to Integer. If the text is not numeric,
                        ' the assignment is skipped, Cargoid keeps its previous value, and a row
                        ' is still added.
                        Cargoid = reader.Value
                        Dim ItemG As ListViewItem = ListView7.Items.Add(Cargoid)
                        ItemG.SubItems.Add(ID2Beschreibung(Cargoid, Label24.Text))
                        ItemG.SubItems.Add(Cargonum)
                        ItemG.SubItems.Add(Cargocapacity)
                    End If
                End While
            End If
            ' Every structure element sets the flag again: "1" only for sprites[0], "0" for any
            ' other. As a result, the sprite fields below are taken only between a sprites[0]
            ' structure and the next structure element.
            If reader.Name = "structure" Then
                While reader.MoveToNextAttribute
                    If reader.Name = "name" Then
                        If reader.Value = "sprites[0]" Then
                            Locomotivetype = "1"
                        Else
                            Locomotivetype = "0"
                        End If
                    End If
                End While
            End If
            ' Each value comes from the element's text, not from an attribute. field_2 feeds Anir,
            ' field_5 feeds Tilt and field_1 feeds spirs.
            If reader.Name = "unknown" Then
                While reader.MoveToNextAttribute
                    If reader.Name = "name" Then
                        If reader.Value = "field_2" Then
                            If Locomotivetype = "1" Then
                                Anir.Text = reader.ReadString
                                ' The comparison is done on strings, character by character. "2",
                                ' "3" or "4" select Satz125, and "1" selects Satz126.
                                If Anir.Text >= "2" Then
                                    Anim.Text = Satz125
                                Else
                                    Anim.Text = Satz126
                                End If
                            End If
                        End If
                        If reader.Value = "field_5" Then
                            If Locomotivetype = "1" Then
                                Tilt.Text = reader.ReadString
                            End If
                        End If
                        If reader.Value = "field_1" Then
                            If Locomotivetype = "1" Then
                                spirs.Text = reader.ReadString
                            End If
                        End If
                    End If
                End While
            End If

            ' Only numdir depends on the sprites[0] flag. The other variables are taken wherever
            ' they appear in the file.
            If reader.Name = "variable" Then
                While reader.MoveToNextAttribute
                    If reader.Name = "name" Then
                        If reader.Value = "numdir" Then
                            If Locomotivetype = "1" Then
                                Spir.Text = reader.ReadString
                            End If
                        End If
                        If reader.Value = "power" Then
                            PS.Text = reader.ReadString
                        End If
                        If reader.Value = "speed" Then
                            Geschwindigkeit.Text = reader.ReadString
                        End If
                        If reader.Value = "weight" Then
                            Gewicht.Text = reader.ReadString
                        End If
                        If reader.Value = "designed" Then
                            Ab.Text = reader.ReadString
                        End If
                        If reader.Value = "obsolete" Then
                            Bis.Text = reader.ReadString
                        End If
                        If reader.Value = "reliability" Then
                            Zuverlässigkeit.Text = reader.ReadString
                        End If
                        If reader.Value = "costind" Then
                            Costind.Text = reader.ReadString
                        End If
                        If reader.Value = "costfact" Then
                            Costfact.Text = reader.ReadString
                        End If

                        If reader.Value = "runcostind" Then
                            Runcostind.Text = reader.ReadString
                        End If

                        If reader.Value = "runcostfact" Then
                            Runcostfact.Text = reader.ReadString
                        End If

                        If reader.Value = "rackspeed" Then
                            Rackspeed.Text = reader.ReadString
                        End If

                    End If
                End While
            End If

            ' Example: one bit_1 with text "1" turns AD from "1" into "2". A second one would make
            ' it "3", and the test after the loop would then choose Satz119.
            If reader.Name = "bit" Then
                While reader.MoveToNextAttribute
                    If reader.Name = "name" Then
                        If reader.Value = "bit_1" Then
                            If reader.ReadString = "1" Then
                                With AD
                                    ' "1" + 1 is evaluated as a number, and the result is written
                                    ' back as text.
                                    .Text = .Text + 1
                                End With
                            End If
                        End If
                    End If

                    If reader.Name = "name" Then
                        If reader.Value = "rackrail" Then
                            rackrail.Text = reader.ReadString
                        End If
                    End If
                    If reader.Name = "name" Then
                        If reader.Value = "cancouple" Then
                            cc.Text = reader.ReadString
                        End If
                    End If

                End While
            End If

        Loop
        ' Closing releases the file before the image folder is read.
        reader.Close()

        ' Satz118 is chosen only when AD ends at exactly "2".
        If AD.Text = "2" Then
            degree.Text = Satz118
        Else
            degree.Text = Satz119
        End If


        ' Images are expected in a subfolder of the XML file's folder, named after the file
        ' without its extension.
        Grafikpfad = ListView2.FocusedItem.SubItems(2).Text & Dateiname & "\"

        ' IML receives the full paths of every file in that folder, in the order GetFiles returns
        ' them. If the folder is missing, the call throws and IML keeps its earlier contents.
        IML = System.IO.Directory.GetFiles(Grafikpfad)
        ' The label texts are converted to numbers, and the result is rounded to Integer. Example:
        ' Anir 2, Spir 8, AD 1, Tilt 1 gives 2*8/1*1-1 = 15. If any label is not numeric,
        ' Grafikanzahl stays 0, and the first listed file ends the loop.
        Grafikanzahl = Anir.Text * Spir.Text / (AD.Text) * Tilt.Text - 1
        Dateinummer = 0
        DateinameGrafik = 0

        ' Dateinummer counts every file visited, and DateinameGrafik is the index of the next file to
        ' keep. A file is listed only when the two are equal, so the step below sets the stride.
        ListView5.Items.Clear()
        ' If IML is Nothing, GetEnumerator throws and Enumerator stays Nothing. The IsNot Nothing
        ' test on the next line then skips the loop.
        Enumerator = IML.GetEnumerator
        Do While Enumerator IsNot Nothing AndAlso Enumerator.MoveNext
            D = Enumerator.Current
            If Dateinummer = DateinameGrafik Then

                ' The stride is 2 or 4 for Anir "2" or "4", and 1 or 3 for Anir "1" with Tilt "1"
                ' or "3". Any other combination never lists a file, so DateinameGrafik stays 0 and
                ' only the first file could match. Example: Anir "2" lists files 0, 2, 4, … until
                ' the index reaches Grafikanzahl.
                Select Case Anir.Text
                    Case "1"
                        Select Case Tilt.Text
                            Case "1"
                                ListView5.Items.Add(D)
                                DateinameGrafik = DateinameGrafik + 1
                                ' With the stride of 1 and a Grafikanzahl of 15, files 0 to 14 are
                                ' listed, and the loop ends once the next index reaches 15.
                                If DateinameGrafik >= Grafikanzahl Then
                                    Exit Do
                                Else
                                    ' Reaches the same label as falling through, so Dateinummer still
                                    ' advances.
                                    GoTo Springe
                                End If
                            ' This case has no GoTo. It leaves the Select and reaches Springe
                            ' anyway, so the counter still advances.
                            Case "3"
                                ListView5.Items.Add(D)
                                DateinameGrafik = DateinameGrafik + 3
                                If DateinameGrafik >= Grafikanzahl Then
                                    Exit Do
                                End If
                        End Select
                    Case "2"
                        ListView5.Items.Add(D)
                        DateinameGrafik = DateinameGrafik + 2
                        ' For the worked example above, files 0, 2, …, 14 are listed, 8 in all.
                        ' After file 14 the index becomes 16, which is at least 15, and the loop
                        ' ends.
                        If DateinameGrafik >= Grafikanzahl Then
                            Exit Do
                        Else
                            GoTo Springe
                        End If
                    Case "4"
                        ListView5.Items.Add(D)
                        DateinameGrafik = DateinameGrafik + 4
                        If DateinameGrafik >= Grafikanzahl Then
                            Exit Do
                        End If
                End Select
            End If
' This line runs for every visited file, whether it was listed or not, so Dateinummer stays equal
' to the file's position in IML.
Springe:    Dateinummer = Dateinummer + 1

        Loop
        ' anzi is the highest valid index into ListView5, or -1 when no file was listed.
        anzi = ListView5.Items.Count - 1
        ' If nothing was listed, Items(0) throws and the statement is skipped. PictureBox1 then
        ' keeps whatever image it showed before.
        PictureBox1.Image = System.Drawing.Bitmap.FromFile(ListView5.Items(0).Text)
        ' A line is added on each run and ListView4 is never cleared here, so its entries
        ' accumulate.
        ListView4.Items.Add(Satz105)
    End Sub

    ''' <summary>
    ''' Repeats the click handler so that moving through ListView2 with the keyboard refreshes the
    ''' same controls. Any key release triggers it. A change made to either handler must be copied
    ''' to the other.
    ''' </summary>
    Private Sub ListView2_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView2.KeyUp

        ' As in the click handler, a failing statement is skipped. With no focused item the method
        ' returns before any reader is made.
        On Error Resume Next
        If ListView2.FocusedItem Is Nothing Then Exit Sub
        Dim Dateipfad, Grafikpfad As String
        Dim Dateiname As String
        Dim reader As System.Xml.XmlReader
        Dim DateinameGrafik As Integer
        Dim D As String
        Dim Grafikanzahl As Integer
        Dim Dateinummer As Integer
        Dim Enumerator As IEnumerator

        Dateipfad = ListView2.FocusedItem.SubItems(2).Text & ListView2.FocusedItem.SubItems.Item(1).Text
        Dateiname = IO.Path.GetFileNameWithoutExtension(Dateipfad)
        Dim Locomotivetype As String = "0"
        Dim Cargoid As Integer = 0
        Dim Cargonum As String = "0"
        Dim Cargocapacity As String = "0"
        ListView7.Items.Clear()
        ID.Text = ListView2.FocusedItem.Text
        ' The same single pass as the click handler, with XmlResolver set to Nothing.
        reader = New System.Xml.XmlTextReader(Dateipfad) With {.XmlResolver = Nothing}
        AD.Text = "1"

        Do While (reader.Read())

            If reader.Name = "description" Then
                While reader.MoveToNextAttribute
                    If reader.Name = "language" Then
                        If reader.Value = LID.Text Then
                            ID.Text = reader.ReadString
                        End If
                    End If
                End While
            End If
            If reader.Name = "cargo" Then
                While reader.MoveToNextAttribute
                    If reader.Name = "num" Then
                        Cargonum = reader.Value
                    End If
                    If reader.Name = "capacity" Then
                        Cargocapacity = reader.Value
                    End If
                End While
            End If
            If reader.Name = "cargotype" Then
                While reader.MoveToNextAttribute
                    If reader.Name = "id" Then
                        Cargoid = reader.Value
                        Dim ItemG As ListViewItem = ListView7.Items.Add(Cargoid)
                        ItemG.SubItems.Add(ID2Beschreibung(Cargoid, Label24.Text))
                        ItemG.SubItems.Add(Cargonum)
                        ItemG.SubItems.Add(Cargocapacity)
                    End If
                End While
            End If
            If reader.Name = "structure" Then
                While reader.MoveToNextAttribute
                    If reader.Name = "name" Then
                        If reader.Value = "sprites[0]" Then
                            Locomotivetype = "1"
                        Else
                            Locomotivetype = "0"
                        End If
                    End If
                End While
            End If
            ' The field_ checks come in a different order from the click handler. The result is
            ' the same, because each attribute value matches at most one of them.
            If reader.Name = "unknown" Then
                While reader.MoveToNextAttribute
                    If reader.Name = "name" Then
                        If reader.Value = "field_1" Then
                            If Locomotivetype = "1" Then
                                spirs.Text = reader.ReadString
                            End If
                        End If
                        If reader.Value = "field_2" Then
                            If Locomotivetype = "1" Then
                                Anir.Text = reader.ReadString
                                If Anir.Text >= "2" Then
                                    Anim.Text = Satz125
                                Else
                                    Anim.Text = Satz126
                                End If
                            End If
                        End If
                        If reader.Value = "field_5" Then
                            If Locomotivetype = "1" Then
                                Tilt.Text = reader.ReadString
                            End If
                        End If
                    End If
                End While
            End If

            ' numdir is taken only under sprites[0]. All other variables are taken anywhere.
            If reader.Name = "variable" Then
                While reader.MoveToNextAttribute
                    If reader.Name = "name" Then
                        If reader.Value = "numdir" Then
                            If Locomotivetype = "1" Then
                                Spir.Text = reader.ReadString
                            End If
                        End If
                        If reader.Value = "power" Then
                            PS.Text = reader.ReadString
                        End If
                        If reader.Value = "speed" Then
                            Geschwindigkeit.Text = reader.ReadString
                        End If
                        If reader.Value = "weight" Then
                            Gewicht.Text = reader.ReadString
                        End If
                        If reader.Value = "designed" Then
                            Ab.Text = reader.ReadString
                        End If
                        If reader.Value = "obsolete" Then
                            Bis.Text = reader.ReadString
                        End If
                        If reader.Value = "reliability" Then
                            Zuverlässigkeit.Text = reader.ReadString
                        End If
                        If reader.Value = "costind" Then
                            Costind.Text = reader.ReadString
                        End If
                        If reader.Value = "costfact" Then
                            Costfact.Text = reader.ReadString
                        End If

                        If reader.Value = "runcostind" Then
                            Runcostind.Text = reader.ReadString
                        End If

                        If reader.Value = "runcostfact" Then
                            Runcostfact.Text = reader.ReadString
                        End If

                        If reader.Value = "rackspeed" Then
                            Rackspeed.Text = reader.ReadString
                        End If

                    End If
                End While
            End If

            ' Each bit_1 equal to "1" raises AD by one, and rackrail and cancouple are copied as
            ' text.
            If reader.Name = "bit" Then
                While reader.MoveToNextAttribute
                    If reader.Name = "name" Then
                        If reader.Value = "bit_1" Then
                            If reader.ReadString = "1" Then
                                With AD
                                    .Text = .Text + 1
                                End With
                            End If
                        End If
                    End If

                    If reader.Name = "name" Then
                        If reader.Value = "rackrail" Then
                            rackrail.Text = reader.ReadString
                        End If
                    End If
                    If reader.Name = "name" Then
                        If reader.Value = "cancouple" Then
                            cc.Text = reader.ReadString
                        End If
                    End If

                End While
            End If

        Loop
        reader.Close()

        If AD.Text = "2" Then
            degree.Text = Satz118
        Else
            degree.Text = Satz119
        End If

        ' Same folder rule as the click handler: the XML folder plus the file name and a trailing
        ' separator.
        Grafikpfad = ListView2.FocusedItem.SubItems(2).Text & Dateiname & "\"

        IML = System.IO.Directory.GetFiles(Grafikpfad)
        ' Same count as the click handler. For example, Anir 4, Spir 8, AD 2, Tilt 1 gives
        ' 4*8/2*1-1 = 15, and a stride of 4 then lists files 0, 4, 8 and 12.
        Grafikanzahl = Anir.Text * Spir.Text / (AD.Text) * Tilt.Text - 1
        Dateinummer = 0
        DateinameGrafik = 0

        ListView5.Items.Clear()
        Enumerator = IML.GetEnumerator
        Do While Enumerator IsNot Nothing AndAlso Enumerator.MoveNext
            D = Enumerator.Current
            If Dateinummer = DateinameGrafik Then

                Select Case Anir.Text
                    Case "1"
                        Select Case Tilt.Text
                            Case "1"
                                ListView5.Items.Add(D)
                                DateinameGrafik = DateinameGrafik + 1
                                If DateinameGrafik >= Grafikanzahl Then
                                    Exit Do
                                Else
                                    GoTo Springe
                                End If
                            Case "3"
                                ListView5.Items.Add(D)
                                DateinameGrafik = DateinameGrafik + 3
                                If DateinameGrafik >= Grafikanzahl Then
                                    Exit Do
                                End If
                        End Select
                    Case "2"
                        ListView5.Items.Add(D)
                        DateinameGrafik = DateinameGrafik + 2
                        If DateinameGrafik >= Grafikanzahl Then
                            Exit Do
                        Else
                            GoTo Springe
                        End If
                    Case "4"
                        ListView5.Items.Add(D)
                        DateinameGrafik = DateinameGrafik + 4
                        If DateinameGrafik >= Grafikanzahl Then
                            Exit Do
                        End If
                End Select
            End If
' Advances for every file, so Dateinummer keeps matching the position in IML.
Springe:    Dateinummer = Dateinummer + 1

        Loop
        anzi = ListView5.Items.Count - 1
        ' Shows the first listed image. If no file was listed, the statement fails and is skipped.
        PictureBox1.Image = System.Drawing.Bitmap.FromFile(ListView5.Items(0).Text)
        ListView4.Items.Add(Satz105)
    End Sub

    ''' <summary>
    ''' Passes Label24's text to the About form, then shows it modally.
    ''' </summary>
    Private Sub ÜberToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ÜberToolStripMenuItem.Click
        Dim Form As New Form4
        Form.Label5.Text = Label24.Text
        Form.ShowDialog()
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here once
        ' the dialog returns.
        Form.Dispose()
    End Sub

    Private Sub TestToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

End Class
