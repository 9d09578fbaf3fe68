' Clones an existing object into a new one. Button1 copies the object's .xml file and folder to
' the name in TextBox1, then rewrites the copied .xml line by line: pngfile paths are renumbered
' to point into Decoded under the new name, descriptions get TextBox2's text and the object tag
' gets TextBox3. Form3_Load fills those inputs beforehand, drawing a numeric id not yet listed in
' lastid.dat, recording it there, and loading captions and default texts from the language file
' named by Label8. Button2 closes the form without copying.
Imports System.IO
Public Class Form3

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Label4 is used as a prefix, so with Label4 "C:\obj\" and Label5 "abc.xml" the old object
        ' becomes "C:\obj\abc", and its files are "C:\obj\abc.xml" and the folder "C:\obj\abc".
        Dim AltesObjekt As String = Label4.Text + Path.GetFileNameWithoutExtension(Label4.Text + Label5.Text)
        Dim NeuesObjekt As String = Label4.Text + TextBox1.Text
        Dim NeuePNGs As String = Application.StartupPath + "\Decoded\" + TextBox1.Text

' Doubles every single backslash, the form the pngfile paths are written in. After each insertion
' the scan restarts, and backslashes already paired are skipped, so "C:\App\Decoded\Foo" ends as
' "C:\\App\\Decoded\\Foo".
Rescan:

        Dim length, index As Integer

        length = Len(NeuePNGs)

        For index = 1 To length Step 1

            If Mid$(NeuePNGs, index, 1) = "\" Then
                If Mid$(NeuePNGs, index, 2) <> "\\" Then
                    If Mid$(NeuePNGs, index - 1, 2) <> "\\" Then

                        NeuePNGs = Mid$(NeuePNGs, 1, index) + "\" + Mid$(NeuePNGs, index + 1)
                        GoTo Rescan

                    End If
                End If
            End If

        Next index

        ' File.Copy without overwrite throws if the new .xml already exists, which stops the
        ' button before any folder is made. The copy is replaced further down by the rewritten
        ' version.
        File.Copy(AltesObjekt + ".xml", NeuesObjekt + ".xml")
        Directory.CreateDirectory(NeuesObjekt)

        ' GetFiles lists only the top level, so subfolders of the old object are not copied.
        Dim myFileEntries() As String = Directory.GetFiles(AltesObjekt)
        For Each FileName As String In myFileEntries

            File.Copy(FileName, NeuesObjekt + "\" + Path.GetFileName(FileName))

        Next FileName

        Dim PNGNummer As String = "0"
        Dim a As Integer = 0
        Dim fs As New FileStream(AltesObjekt + ".xml", FileMode.Open)
        Dim fs2 As New FileStream(NeuesObjekt + ".xml", FileMode.Create)
        Dim sr As New StreamReader(fs)
        Dim sw As New StreamWriter(fs2)
        Dim LiRe As String
        Dim i As Integer = 0

        Do While sr.Peek() <> -1

            LiRe = sr.ReadLine()
            ' Trimming drops indentation, so even unchanged lines are written back without it.
            LiRe = Trim(LiRe)

            ' Each marker is tested at every position, and a later match overrides an earlier one.
            ' A line is therefore handled by the rightmost marker it contains.
            For i = 1 To Len(LiRe) Step 1
                If Mid$(LiRe, i, 9) = "<pngfile>" Then
                    a = 1
                End If
                If Mid$(LiRe, i, 12) = "language=""0""" Then
                    a = 2
                End If
                If Mid$(LiRe, i, 12) = "language=""1""" Then
                    a = 3
                End If
                If Mid$(LiRe, i, 12) = "language=""3""" Then
                    a = 4
                End If
                If Mid$(LiRe, i, 12) = "class=""0x97""" Then
                    a = 5
                End If
            Next

            ' Any marked line is replaced whole by a generated one, and only unmarked lines are
            ' copied through.
            Select Case a

                Case 0
                    sw.WriteLine(LiRe)

                Case 1
                    ' Once the counter reaches 1000, its length is 4, no case matches and the
                    ' pngfile line is left out.
                    Select Case Len(PNGNummer)

                        Case 1
                            ' With NeuePNGs "C:\\App\\Decoded\\Foo" and PNGNummer "7", this writes
                            ' "<pngfile>C:\\App\\Decoded\\Foo\\007.png</pngfile>".
                            sw.WriteLine("<pngfile>" + NeuePNGs + "\\00" + PNGNummer + ".png</pngfile>")
                            ' PNGNummer is a string, but + with a number adds numerically, so "0"
                            ' becomes "1". It is padded to three digits, so 0 gives 000.png and 12
                            ' gives 012.png.
                            PNGNummer = PNGNummer + 1
                        Case 2
                            sw.WriteLine("<pngfile>" + NeuePNGs + "\\0" + PNGNummer + ".png</pngfile>")
                            PNGNummer = PNGNummer + 1
                        Case 3
                            sw.WriteLine("<pngfile>" + NeuePNGs + "\\" + PNGNummer + ".png</pngfile>")
                            PNGNummer = PNGNummer + 1

                    End Select

                Case 2
                    ' Escape turns characters such as < and & into entities, so the typed
                    ' description cannot break the XML.
                    sw.WriteLine("<description num=""0"" language=""0"">" + System.Security.SecurityElement.Escape(TextBox2.Text) + "</description>")

                Case 3
                    sw.WriteLine("<description num=""0"" language=""1"">" + System.Security.SecurityElement.Escape(TextBox2.Text) + "</description>")

                Case 4
                    sw.WriteLine("<description num=""0"" language=""3"">" + System.Security.SecurityElement.Escape(TextBox2.Text) + "</description>")

                Case 5
                    ' TextBox3 goes into the name attribute unescaped.
                    sw.WriteLine("<object class=""0x97"" subclass=""0x118280"" name=""" + TextBox3.Text + """><chunk compression=""1"">")

            End Select

            ' Resetting keeps a marker from carrying into the next line.
            a = 0

        Loop

        sr.Close()
        sw.Close()
        fs.Close()
        fs2.Close()

        Me.Close()

    End Sub

    Private Sub Form3_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim path As String = Application.StartupPath
        Dim LiRe As String

        If path.EndsWith("\") = False Then
            path = path + "\"
        End If

        Dim fs As FileStream

        Dim a As String = "0"

Rescan:

        a = "0"

        ' Int(Rnd() * 8999999) + 1000000 lies in 1000000 to 9999998; with Rnd 0.5 it gives
        ' 5499999, and the appended "0" makes "54999990".
        TextBox3.Text = Int(Rnd() * 8999999) + 1000000
        TextBox3.Text = TextBox3.Text + "0"

        ' lastid.dat holds one issued id per line. A match sets a to "1" and draws again until the
        ' id is new.
        If File.Exists(path + "lastid.dat") Then

            Dim fs3 As New FileStream(path + "lastid.dat", FileMode.Open)
            Dim sr3 As New StreamReader(fs3)

            Do While sr3.Peek <> -1
                LiRe = sr3.ReadLine
                If LiRe = TextBox3.Text Then
                    a = "1"
                End If
            Loop

            sr3.Close()
            fs3.Close()

        End If

        If a = "1" Then GoTo Rescan


        Dim sw As StreamWriter
        ' Append creates lastid.dat when it is missing, so the first id is recorded too.
        Dim fs2 As New FileStream(path + "lastid.dat", FileMode.Append)
        sw = New StreamWriter(fs2)
        sw.WriteLine(TextBox3.Text)
        sw.Close()
        fs2.Close()

        fs = New System.IO.FileStream(Application.StartupPath + "\Language\" + Me.Label8.Text + ".lng", FileMode.Open)

        Dim sr As New System.IO.StreamReader(fs)

        Do While sr.Peek <> -1

            LiRe = sr.ReadLine
            ' Lines start with a three-character code, and the text is taken from the fifth
            ' character on. So "128 Cancel" gives "Cancel", and two-digit codes skip both the
            ' space and the fourth character.
            Select Case Microsoft.VisualBasic.Mid$(LiRe, 1, 3)

                Case "85 "
                    Me.Label1.Text = Microsoft.VisualBasic.Mid$(LiRe, 5)
                Case "86 "
                    Me.Label2.Text = Microsoft.VisualBasic.Mid$(LiRe, 5)
                Case "87 "
                    Me.TextBox1.Text = Microsoft.VisualBasic.Mid$(LiRe, 5)
                Case "88 "
                    Me.Label3.Text = Microsoft.VisualBasic.Mid$(LiRe, 5)
                Case "89 "
                    Me.TextBox2.Text = Microsoft.VisualBasic.Mid$(LiRe, 5)
                Case "90 "
                    Me.Label6.Text = Microsoft.VisualBasic.Mid$(LiRe, 5)
                ' Code 91 is matched but ignored, and codes not listed here are ignored as well.
                Case "91 "
                Case "92 "
                    Me.Button1.Text = Microsoft.VisualBasic.Mid$(LiRe, 5)
                Case "96 "
                    Me.Text = Microsoft.VisualBasic.Mid$(LiRe, 5)
                Case "128"
                    Me.Button2.Text = Microsoft.VisualBasic.Mid$(LiRe, 5)

            End Select

        Loop

        sr.Close()
        fs.Close()

    End Sub

    ''' <summary>
    ''' Closes without copying anything. The id stays recorded in lastid.dat.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Me.Close()

    End Sub

End Class
