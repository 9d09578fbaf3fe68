Imports System.IO
Imports System.Drawing.Drawing2D
Imports System.Xml

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Every runtime error in this handler is skipped and execution goes on with the next
        ' statement, so a missing file or bad value never stops the form from loading; variables
        ' whose assignment failed simply keep their earlier value or Nothing.
        On Error Resume Next
        'Setting everything up

        Dim XMLLesen As String = 0
        ' The value is used as-is when options.dat is absent, so the program then loads
        ' Language\English.lng.
        Dim Lang As String = "English" ' Setting the default language

        ListView7.Columns(1).Width = 187

        ' options.dat is read as plain lines in a fixed order: tool path, object data folder,
        ' image zoom flag, transparency flag, XML scan flag, language name; adding or reordering
        ' lines shifts every value after them.
        If File.Exists("options.dat") Then
            'Reading the options.dat file
            Dim fsoptions As FileStream = New FileStream("options.dat", FileMode.Open)
            Dim sroptions As StreamReader = New StreamReader(fsoptions)

            LocoTool.Text = sroptions.ReadLine
            ObjData.Text = sroptions.ReadLine

            Dim Imageset As String = sroptions.ReadLine
            Dim TransparantSet As String = sroptions.ReadLine

            ' Replaces the initial "0" (the numeric 0 in the declaration becomes the string "0");
            ' only the exact text "1" starts the XML scan further down.
            XMLLesen = sroptions.ReadLine

            Lang = sroptions.ReadLine
            sroptions.Close()
            fsoptions.Close()

            'Setting options for image and transparancy
            If Imageset = "1" Then
                ' Set only when the third line is exactly "1"; any other text keeps the designer's
                ' size mode.
                Me.PictureBox1.SizeMode = PictureBoxSizeMode.Zoom
            End If

            If TransparantSet = "1" Then
                ' With Color.Blue as the key, every area of the form painted in exactly that color
                ' is drawn see-through.
                Me.TransparencyKey = Color.Blue
            End If

            'The programcheck for the Decoded directory
            If Directory.Exists(Application.StartupPath & "\Decoded") Then
            Else
                ' The XML scan below lists this folder, so it is created up front when missing.
                Directory.CreateDirectory(Application.StartupPath & "\Decoded")
            End If

            'Populating the Readylistview.

            ListView1.Columns(0).Width = "150"

            ' Lists the folder named on the second line of options.dat; the extension is compared
            ' after lowercasing, so "A.DAT" is listed as well as "a.dat".
            For Each strDatei As String In Directory.GetFiles(ObjData.Text)
                If Path.GetExtension(strDatei.ToLower()) = ".dat" Then
                    ' Each row holds the name without extension, the size in bytes from FileLen,
                    ' the last access time and the full path.
                    With ListView1.Items.Add(Path.GetFileNameWithoutExtension(strDatei))
                        .SubItems.Add(FileLen(strDatei)) ' File Size
                        .SubItems.Add(File.GetLastAccessTime(strDatei))
                        .SubItems.Add(strDatei)

                    End With
                End If
            Next strDatei
            Label24.Text = Lang
            ' The count of listed .dat files is kept as text here; the scan below uses it as the
            ' progress bar maximum.
            Objekte.Text = ListView1.Items.Count
        Else
            MsgBox("You are starting LocoGUI for the first time, please make required modifications in the settings!", MsgBoxStyle.Information, Satz104)

        End If

        'Language module starts here and will open the settings from the option file.

        Dim fs As FileStream = New FileStream(Application.StartupPath & "\Language\" & Lang & ".lng", FileMode.Open)
        ' If Language\<Lang>.lng cannot be opened, fs stays Nothing, this constructor fails as
        ' well and sr stays Nothing, which the loop test below relies on to end at once.
        Dim sr As StreamReader = New StreamReader(fs)

        Dim s As String
        ' Peek returns -1 at the end of the stream, so every line is read, including blank ones,
        ' which match no key.
        Do While sr IsNot Nothing AndAlso sr.Peek <> -1
            s = sr.ReadLine
            ' The first three characters are the key, a number left-aligned and padded with spaces
            ' to width three; character four is skipped as a separator and the text starts at
            ' character five. Example: "7   Export" gives key "7  " and text "Export". Lines whose
            ' key matches no Case are ignored, and a repeated key is overwritten by its later
            ' line.
            Select Case Mid(s, 1, 3)
                Case "a  "
                    LID.Text = Mid(s, 5)
                Case "1  "
                    DateiToolStripMenuItem.Text = Mid(s, 5)
                Case "2  "
                    KodierenToolStripMenuItem2.Text = Mid(s, 5)
                Case "3  "
                    DekodierenToolStripMenuItem1.Text = Mid(s, 5)
                Case "4  "
                    BeendenToolStripMenuItem.Text = Mid(s, 5)
                Case "5  "
                    AlleKodierenToolStripMenuItem.Text = Mid(s, 5)
                Case "6  "
                    XMLKodierenToolStripMenuItem.Text = Mid(s, 5)
                Case "7  "
                    AnExtraOrtKodierenToolStripMenuItem.Text = Mid(s, 5)
                Case "8  "
                    AlleDekodierenToolStripMenuItem.Text = Mid(s, 5)
                Case "9  "
                    NurXMLLesenToolStripMenuItem.Text = Mid(s, 5)
                Case "10 "
                    EinzelneXMLLesenToolStripMenuItem.Text = Mid(s, 5)
                Case "11 "
                    VonExtraOrtDekodierenToolStripMenuItem.Text = Mid(s, 5)
                Case "12 "
                    BearbeitenToolStripMenuItem.Text = Mid(s, 5)
                Case "13 "
                    KopieDesObjektesToolStripMenuItem.Text = Mid(s, 5)
                Case "14 "
                    ObjektLöschenToolStripMenuItem.Text = Mid(s, 5)
                Case "15 "
                    ExtrasToolStripMenuItem.Text = Mid(s, 5)
                Case "16 "
                    EinstellungenToolStripMenuItem.Text = Mid(s, 5)
                Case "999"
                    AboutToolStripMenuItem.Text = Mid(s, 5)
                Case "17 "
                    FrachtIDsToolStripMenuItem.Text = Mid(s, 5)
                Case "18 "
                    ÜberToolStripMenuItem.Text = Mid(s, 5)
                Case "19 "
                    GroupBox2.Text = Mid(s, 5)
                Case "20 "
                    TabPage6.Text = Mid(s, 5)
                Case "21 "
                    TabPage7.Text = Mid(s, 5)
                Case "22 "
                    ' One key sets the same column header in both ListView2 and ListView3, so the
                    ' two lists always show matching headings.
                    ListView2.Columns(0).Text = Mid(s, 5)
                    ListView3.Columns(0).Text = Mid(s, 5)

                Case "23 "
                    ListView2.Columns(1).Text = Mid(s, 5)
                    ListView3.Columns(1).Text = Mid(s, 5)


                Case "24 "
                    ListView2.Columns(2).Text = Mid(s, 5)
                    ListView3.Columns(2).Text = Mid(s, 5)

                Case "25 "
                    Label12.Text = Mid(s, 5)


                Case "26 "
                    Button3.Text = Mid(s, 5)

                Case "27 "
                    GroupBox3.Text = Mid(s, 5)

                Case "28 "
                    Label22.Text = Mid(s, 5)

                Case "29 "
                    TabPage3.Text = Mid(s, 5)

                Case "30 "
                    TabPage5.Text = Mid(s, 5)

                Case "31 "
                    TabPage4.Text = Mid(s, 5)

                Case "32 "
                    TabPage10.Text = Mid(s, 5)

                Case "33 "
                    TabPage9.Text = Mid(s, 5)

                Case "34 "
                    TabPage11.Text = Mid(s, 5)

                Case "35 "
                    Label7.Text = Mid(s, 5)

                Case "36 "
                    Label5.Text = Mid(s, 5)

                Case "37 "
                    Label6.Text = Mid(s, 5)

                Case "38 "
                    Label4.Text = Mid(s, 5)

                Case "39 "
                    Label14.Text = Mid(s, 5)

                Case "40 "
                    Label23.Text = Mid(s, 5)
                Case "41 "
                    Label1.Text = Mid(s, 5)

                Case "42 "
                    Label13.Text = Mid(s, 5)

                Case "43 "
                    Label2.Text = Mid(s, 5)

                Case "44 "
                    Label3.Text = Mid(s, 5)

                Case "45 "
                    Label8.Text = Mid(s, 5)

                Case "46 "
                    Label9.Text = Mid(s, 5)
                Case "47 "

                    Label10.Text = Mid(s, 5)

                Case "48 "

                    Label11.Text = Mid(s, 5)

                Case "49 "
                    ListView7.Columns(0).Text = Mid(s, 5)
                Case "50 "
                    ListView7.Columns(1).Text = Mid(s, 5)

                Case "51 "
                    ListView7.Columns(2).Text = Mid(s, 5)

                Case "52 "
                    ListView7.Columns(3).Text = Mid(s, 5)

                Case "53 "
                    Label15.Text = Mid(s, 5)

                Case "54 "
                    Label16.Text = Mid(s, 5)

                Case "55 "
                    Label19.Text = Mid(s, 5)

                Case "56 "
                    Label17.Text = Mid(s, 5)

                Case "57 "
                    Label18.Text = Mid(s, 5)

                Case "58 "
                    Label20.Text = Mid(s, 5)

                Case "59 "
                    Label21.Text = Mid(s, 5)
                Case "60 "
                    Button1.Text = Mid(s, 5)

                Case "61 "
                    TabPage1.Text = Mid(s, 5)
                Case "62 "
                    TabPage2.Text = Mid(s, 5)
                Case "63 "
                    TabPage8.Text = Mid(s, 5)
                Case "64 "
                    ListView1.Columns(0).Text = Mid(s, 5)
                Case "65 "
                    ListView1.Columns(1).Text = Mid(s, 5)
                Case "66 "
                    ListView1.Columns(2).Text = Mid(s, 5)
                Case "67 "
                    ListView1.Columns(3).Text = Mid(s, 5)
                Case "68 "
                    ListView4.Columns(0).Text = Mid(s, 5)
                Case "69 "
                    Button5.Text = Mid(s, 5)
                Case "70 "
                    Button4.Text = Mid(s, 5)
                Case "71 "
                    ToolStripSplitButton1.Text = Mid(s, 5)
                Case "72 "
                    KodierenToolStripMenuItem1.Text = Mid(s, 5)
                    ' Key 72 labels two menu items at once, as key 73 does below.
                    KodierenToolStripMenuItem.Text = Mid(s, 5)
                Case "73 "
                    AnExtraOrtKodierenToolStripMenuItem1.Text = Mid(s, 5)
                    KodiereAnExtraOrtToolStripMenuItem.Text = Mid(s, 5)
                Case "74 "
                    IDÄndernToolStripMenuItem.Text = Mid(s, 5)
                Case "75 "
                    MengeÄndernToolStripMenuItem.Text = Mid(s, 5)


                Case "103"
                    ' Keys from 103 up fill form-level message strings rather than controls; the
                    ' scan below shows Satz112 in the status bar and logs Satz105 per file.
                    Satz103 = Mid(s, 5)
                Case "104"
                    Satz104 = Mid(s, 5)
                Case "105"
                    Satz105 = Mid(s, 5)
                Case "106"
                    Satz106 = Mid(s, 5)
                Case "107"
                    Satz107 = Mid(s, 5)
                Case "108"
                    Satz108 = Mid(s, 5)
                Case "109"
                    Satz109 = Mid(s, 5)
                Case "110"
                    Satz110 = Mid(s, 5)
                Case "111"
                    Satz111 = Mid(s, 5)
                Case "112"
                    Satz112 = Mid(s, 5)
                Case "113"
                    Satz113 = Mid(s, 5)
                Case "114"
                    Satz114 = Mid(s, 5)
                Case "115"
                    Satz115 = Mid(s, 5)
                Case "116"
                    Satz116 = Mid(s, 5)
                Case "117"
                    Satz117 = Mid(s, 5)
                Case "118"
                    Satz118 = Mid(s, 5)
                Case "119"
                    Satz119 = Mid(s, 5)
                Case "120"
                    Satz120 = Mid(s, 5)
                Case "121"
                    Satz121 = Mid(s, 5)
                Case "122"
                    Satz122 = Mid(s, 5)
                Case "123"
                    Satz123 = Mid(s, 5)
                Case "124"
                    Satz124 = Mid(s, 5)
                Case "125"
                    Satz125 = Mid(s, 5)
                Case "126"
                    Satz126 = Mid(s, 5)
                Case "127"
                    Satz127 = Mid(s, 5)
                Case "141"
                    GroupBox1.Text = Mid(s, 5)
                Case "142"
                    Button2.Text = Mid(s, 5)
                Case "143"
                    Satz143 = Mid(s, 5)
                Case "146"
                    ToolStripStatusLabel1.Text = Mid(s, 5)

            End Select

        Loop
        ' When the language file could not be opened, sr is Nothing and these calls fail and are
        ' skipped by On Error Resume Next.
        sr.Close()
        fs.Close()

        'End of the language module.


        'Decoding Part
        If XMLLesen = "1" Then

            'Decoding starts here.
            Cancled = 0
            ToolStripStatusLabel3.Text = Satz112
            ' Declared outside the file loop, so a value carries over into later nodes and files
            ' until the next object element with a class attribute sets it again.
            Dim Schienentest As String = "Nein"
            pb.Value = 0
            ' The maximum is the number of .dat files found earlier, while the bar counts XML
            ' files from the Decoded folder.
            pb.Maximum = Objekte.Text
            ListView2.Items.Clear()

            For Each strDatei As String In Directory.GetFiles(Application.StartupPath & "\Decoded\")
                ' Checked once per file, so a click on ToolStripSplitButton1 takes effect before
                ' the next file is opened, not in the middle of one.
                If Cancled = 1 Then Exit For
                ' Unlike the .dat check above, the extension is not lowercased here, so only files
                ' ending exactly in ".xml" are read.
                If Path.GetExtension(strDatei) = ".xml" Then
                    Dim reader As New XmlTextReader(strDatei)
                    ' Without a resolver the reader does not fetch external DTDs or entities
                    ' referenced by the files.
                    reader.XmlResolver = Nothing
                    With reader
                        Do While .Read
                            If .Name = "object" Then
                                Do While .MoveToNextAttribute
                                    If .Name = "class" Then
                                        ' A class of exactly "0x97" marks the following
                                        ' description elements for listing; any other class value
                                        ' clears the mark.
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
                                                ' The added row holds the text returned by
                                                ' ReadString, the XML file name and the Decoded
                                                ' folder path.
                                                With ListView2.Items.Add(.ReadString)
                                                    .SubItems.Add(Path.GetFileName(strDatei))
                                                    .SubItems.Add(Application.StartupPath & "\Decoded\")
                                                End With
                                            End If
                                        End If
                                    Loop
                                End If
                            End If
                        Loop
                    End With
                    ' Kode.Text counts processed XML files through implicit string-number
                    ' conversion; after the third file it reads "3" and the bar stands at 3.
                    Kode.Text += 1
                    pb.Value = Kode.Text
                    ' Lets the bar repaint and pending clicks run, which is the only way
                    ' ToolStripSplitButton1 can set Cancled while this loop is busy.
                    Application.DoEvents()
                    reader.Close()
                    ' Adds one Satz105 line to ListView4 per scanned XML file.
                    ListView4.Items.Add(Satz105)
                End If
            Next strDatei
            ' Counter and bar are reset so they start from zero the next time a scan runs.
            Kode.Text = 0
            pb.Value = 0
        End If

        ' The product version is appended to the designer caption, separated by two spaces.
        Me.Text = Me.Text & "  " & Application.ProductVersion
    End Sub
    Private Sub EinstellungenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EinstellungenToolStripMenuItem.Click
        ' ShowDialog blocks this form until Form2 is closed.
        Form2.ShowDialog()
    End Sub
    Private Sub ToolStripSplitButton1_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripSplitButton1.ButtonClick
        ' Only raises the flag; the XML scan in Form1_Load sees it at the start of its next file,
        ' after DoEvents has let this click through.
        Cancled = 1
    End Sub
End Class
