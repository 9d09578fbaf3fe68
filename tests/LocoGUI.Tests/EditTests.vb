Imports LocoGUI

''' <summary>The editing commands on decoded vehicles.</summary>
Public Class EditTests
    Inherits Setup

    ''' <summary>Two vehicles in Decoded, listed at the start.</summary>
    Private Function Two() As Form1
        ' Both vehicles must exist before Start is called. The "1" becomes the fifth options.dat
        ' line, and the assertion below shows that ListView2 already lists them right after the
        ' start.
        Vehicle(Decoded, "loco1", "Alpha")
        Vehicle(Decoded, "loco2", "Beta")
        Dim f As Form1 = Start("1")
        ' The list shows the language-3 description ("Alpha"), not language 0 ("Alpha (0)") or
        ' language 1. Names sorts the texts, so the check holds whatever order the form uses.
        Assert.Equal({"Alpha", "Beta"}, Names(f.ListView2))
        Return f
    End Function

    ''' <summary>
    ''' Flattens each ListView7 row, in list order, into its sub-item texts joined by "|". For
    ''' example, cargotype 2 in the cargo with num 0 and capacity 40 reads "2|Coal|0|40".
    ''' </summary>
    Private Shared Function Cargo(f As Form1) As String()
        Return f.ListView7.Items.Cast(Of ListViewItem).Select(Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))).ToArray()
    End Function

    <Fact>
    Public Sub ChoosingAVehicleShowsItsValues()
        Dim f As Form1 = Two()
        ' A key in the list before any row has the focus reads nothing.
        Dim logged As Integer = f.ListView4.Items.Count
        Raise(f.ListView2, "OnKeyUp", New KeyEventArgs(Keys.Enter))
        ' ListView4 is the log list (Log reads its last row), so an unchanged count shows that no
        ' vehicle was read.
        Assert.Equal(logged, f.ListView4.Items.Count)
        ' A row whose files are gone shows no sprites.
        File.Move(Decoded & "loco2.xml", Decoded & "gone.xml")
        Directory.Move(Decoded & "loco2", Decoded & "gone")
        Choose(f.ListView2, Row(f.ListView2, "Beta"))
        Assert.Empty(f.ListView5.Items)
        ' The files are moved back so that the later choice of Beta finds its XML and sprite
        ' folder again.
        File.Move(Decoded & "gone.xml", Decoded & "loco2.xml")
        Directory.Move(Decoded & "gone", Decoded & "loco2")

        ' Row finds the index by text, since the test does not assume the list's order.
        Choose(f.ListView2, Row(f.ListView2, "Alpha"))
        ' ID shows the language-0 description from Vehicle's XML.
        Assert.Equal("Alpha (0)", f.ID.Text)
        ' These are, in order, the variables power, speed, weight, designed, obsolete,
        ' reliability, costind, costfact, runcostind, runcostfact and rackspeed, then the bits
        ' rackrail and cancouple as 0 or 1.
        Assert.Equal({"500", "60", "80", "1900", "1950", "70", "3", "120", "4", "90", "20", "0", "1"},
                     {f.PS.Text, f.Geschwindigkeit.Text, f.Gewicht.Text, f.Ab.Text, f.Bis.Text, f.Zuverlässigkeit.Text, f.Costind.Text, f.Costfact.Text, f.Runcostind.Text, f.Runcostfact.Text, f.Rackspeed.Text, f.rackrail.Text, f.cc.Text})
        Assert.Equal({"2|Coal|0|40", "3|Iron ore|0|40", "7|Goods|1|10"}, Cargo(f))
        Assert.Equal({"4", "2", "1", "4", "Yes", "2", "180 degrees"}, {f.spirs.Text, f.Anir.Text, f.Tilt.Text, f.Spir.Text, f.Anim.Text, f.AD.Text, f.degree.Text})
        ' 2 directions a frame, 4 frames, halved by bit_1: every second of the first 3 sprites.
        Assert.Equal(2, f.ListView5.Items.Count)

        ' The Down-key path through OnKeyUp must load the chosen vehicle just as the click does.
        Choose(f.ListView2, Row(f.ListView2, "Beta"), byKey:=True)
        Assert.Equal("Beta (0)", f.ID.Text)
        ' Beta has the same three cargo rows, because Vehicle writes the same cargo layout for
        ' every name.
        Assert.Equal(3, f.ListView7.Items.Count)
    End Sub

    <Fact>
    Public Sub SaveRewritesTheXmlWithTheShownValues()
        Dim f As Form1 = Two()
        ' The index is kept so that the re-choice after saving reads the same row.
        Dim alpha As Integer = Row(f.ListView2, "Alpha")
        Choose(f.ListView2, alpha)
        f.ID.Text = "Alpha & Mk2"
        f.PS.Text = "650"
        f.Geschwindigkeit.Text = "75"
        f.Costind.Text = "5"
        f.Runcostfact.Text = "95"
        f.Rackspeed.Text = "25"
        f.cc.Text = "0"
        ' Changing row 1's id from 3 to 5 shows, after the reload, that the cargo name follows the
        ' id ("Grain").
        f.ListView7.Items(1).Text = "5"
        ' Capacity belongs to the cargo element, not to one cargotype. After the reload, both rows
        ' of cargo 0 show 44 while cargo 1 keeps 10.
        f.ListView7.Items(0).SubItems(3).Text = "44"
        ' Button2 fills obsolete with 65535, the largest unsigned value of a two-byte field like
        ' obsolete's size="2".
        Click(f.Button2)
        Assert.Equal("65535", f.Bis.Text)
        Click(f.Button1)
        Assert.Equal("Object saved", Log(f))
        ' No .bak file is left beside the XML after a successful save.
        Assert.False(File.Exists(Decoded & "loco1.bak"))

        ' Blanking the fields means that the values seen after the re-choice can only come from
        ' the rewritten file.
        f.ID.Text = ""
        f.PS.Text = ""
        Choose(f.ListView2, alpha)
        Assert.Equal("Alpha & Mk2", f.ID.Text)
        ' Only the edited fields and Bis differ from Vehicle's values; cc "0" comes back as a
        ' cleared cancouple bit.
        Assert.Equal({"650", "75", "80", "1900", "65535", "70", "5", "120", "4", "95", "25", "0", "0"},
                     {f.PS.Text, f.Geschwindigkeit.Text, f.Gewicht.Text, f.Ab.Text, f.Bis.Text, f.Zuverlässigkeit.Text, f.Costind.Text, f.Costfact.Text, f.Runcostind.Text, f.Runcostfact.Text, f.Rackspeed.Text, f.rackrail.Text, f.cc.Text})
        Assert.Equal({"2|Coal|0|44", "5|Grain|0|44", "7|Goods|1|10"}, Cargo(f))
        Dim xml As String() = File.ReadAllLines(Decoded & "loco1.xml")
        ' ID is written only to the language-0 description; the language-3 one stays "Alpha".
        Assert.Contains("<description num=""0"" language=""3"">Alpha</description>", xml)
        ' Vehicle wrote eight pngfile lines, and the save keeps exactly eight.
        Assert.Equal(8, xml.Count(Function(l) l.StartsWith("<pngfile>")))

        ' Without the XML the save fails, and the failure reaches the log rather than the test.
        File.Delete(Decoded & "loco1.xml")
        Click(f.Button1)
        Assert.Equal("Error: the object could not be saved", Log(f))
    End Sub

    <Fact>
    Public Sub CargoMenuChangesIdAndQuantity()
        Dim f As Form1 = Two()
        Choose(f.ListView2, Row(f.ListView2, "Alpha"))
        ' Both menu commands act on the focused cargo row, row 0 here.
        f.ListView7.Items(0).Focused = True
        ' Answer is armed before the click because PerformClick blocks while the modal input box
        ' runs; its timer fires inside that modal loop.
        Answer(Press("OK", "5"))
        f.IDÄndernToolStripMenuItem.PerformClick()
        Answer(Press("OK", "12"))
        f.MengeÄndernToolStripMenuItem.PerformClick()
        ' Quantity 12 reaches every row of cargo 0, Iron ore included, while cargo 1 keeps 10.
        Assert.Equal({"5|Grain|0|12", "3|Iron ore|0|12", "7|Goods|1|10"}, Cargo(f))
        ' Cancel changes nothing.
        Answer(Press("Cancel"))
        f.IDÄndernToolStripMenuItem.PerformClick()
        Answer(Press("Cancel"))
        f.MengeÄndernToolStripMenuItem.PerformClick()
        Assert.Equal({"5|Grain|0|12", "3|Iron ore|0|12", "7|Goods|1|10"}, Cargo(f))

        ' With no cargo rows, neither command may open a dialog; Dialogs closes and counts any
        ' that does.
        f.ListView7.Items.Clear()
        Assert.Equal(0, Dialogs(Sub() f.IDÄndernToolStripMenuItem.PerformClick()))
        Assert.Equal(0, Dialogs(Sub() f.MengeÄndernToolStripMenuItem.PerformClick()))
    End Sub

    <Fact>
    Public Sub SearchListsTheMatchingNamesAndShowsTheChosenOne()
        Dim f As Form1 = Two()
        ' "ALP" finds "Alpha", so the search ignores case.
        f.TextBox1.Text = "ALP"
        Click(f.Button3)
        Assert.Equal({"Alpha"}, Names(f.ListView3))
        ' A key in the results before any row has the focus reads nothing.
        Dim logged As Integer = f.ListView4.Items.Count
        Raise(f.ListView3, "OnKeyUp", New KeyEventArgs(Keys.Enter))
        Assert.Equal(logged, f.ListView4.Items.Count)

        f.TextBox1.Text = "et"
        ' Enter in TextBox1 runs the same search as Button3. "et" matches inside "Beta".
        Raise(f.TextBox1, "OnKeyDown", New KeyEventArgs(Keys.Enter))
        Assert.Equal({"Beta"}, Names(f.ListView3))
        Choose(f.ListView3, 0)
        Assert.Equal("Beta (0)", f.ID.Text)
        ' Choosing a result also selects its row in ListView2.
        Assert.True(f.ListView2.Items(Row(f.ListView2, "Beta")).Selected)

        f.ID.Text = ""
        ' ID is blanked first so that the key path's result is visible.
        Choose(f.ListView3, 0, byKey:=True)
        Assert.Equal("Beta (0)", f.ID.Text)

        f.TextBox1.Text = "zzz"
        Click(f.Button3)
        Assert.Empty(f.ListView3.Items)
    End Sub

    <Fact>
    Public Sub CopyWritesANewObjectWithItsOwnIdAndSprites()
        Dim f As Form1 = Two()
        ' With no vehicle chosen, copying opens no dialog.
        Assert.Equal(0, Dialogs(Sub() f.KopieDesObjektesToolStripMenuItem.PerformClick()))

        ' The first id Rnd gives after this seed is already taken, so another one is chosen.
        Rnd(-1)
        Randomize(7)
        ' Int(Rnd()*8999999)+1000000 spans 1000000 to 9999998; the appended "0" makes eight
        ' digits, matching the pattern checked below.
        Dim taken As String = (Int(Rnd() * 8999999) + 1000000) & "0"
        File.WriteAllLines(Path.Combine(Exe, "lastid.dat"), {taken})
        ' Reseeding makes the form's own draws start where this one did.
        Rnd(-1)
        Randomize(7)

        Choose(f.ListView2, Row(f.ListView2, "Alpha"))
        Dim id As String = Nothing
        Answer(Sub(d)
                   Dim c As Form3 = d
                   Assert.Equal("Copy of Alpha", c.Label7.Text)
                   id = c.TextBox3.Text
                   ' TextBox1 names the new files (gamma.xml and the gamma folder); TextBox2 is
                   ' the new description.
                   c.TextBox1.Text = "gamma"
                   c.TextBox2.Text = "Gamma & Co"
                   c.Button1.PerformClick()
               End Sub)
        f.KopieDesObjektesToolStripMenuItem.PerformClick()
        Assert.Matches("^[0-9]{8}$", id)
        Assert.NotEqual(taken, id)
        ' The new id is appended to lastid.dat after the taken one.
        Assert.Equal({taken, id}, File.ReadAllLines(Path.Combine(Exe, "lastid.dat")))

        Dim xml As String() = File.ReadAllLines(Decoded & "gamma.xml")
        ' The copy keeps class and subclass but carries the new id as its name.
        Assert.Contains("<object class=""0x97"" subclass=""0x118280"" name=""" & id & """><chunk compression=""1"">", xml)
        ' All three descriptions get the new name, with "&" escaped as "&amp;".
        Assert.Equal(3, xml.Count(Function(l) l.StartsWith("<description") AndAlso l.EndsWith(">Gamma &amp; Co</description>")))
        ' The pngfile paths point into the new folder, with doubled backslashes as Vehicle writes
        ' them.
        Assert.Contains("<pngfile>" & (Exe & "\Decoded\gamma").Replace("\", "\\") & "\\007.png</pngfile>", xml)
        Assert.Contains("<variable name=""power"" size=""2"">500</variable>", xml)
        ' Sprites are copied byte for byte.
        Assert.Equal(File.ReadAllBytes(Decoded & "loco1/005.png"), File.ReadAllBytes(Decoded & "gamma/005.png"))

        ' Form3's Button2 cancels, so the count stays at three XML files.
        Answer(Sub(d) CType(d, Form3).Button2.PerformClick())
        f.KopieDesObjektesToolStripMenuItem.PerformClick()
        Assert.Equal(3, Directory.GetFiles(Decoded, "*.xml").Length)
        ' This menu re-reads Decoded, so the copy appears under its description.
        f.NurXMLLesenToolStripMenuItem.PerformClick()
        Assert.Equal({"Alpha", "Beta", "Gamma & Co"}, Names(f.ListView2))
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheObjectOnlyWhenConfirmed()
        Dim f As Form1 = Two()
        ' Delete acts on the focused row.
        f.ListView2.Items(Row(f.ListView2, "Beta")).Focused = True
        Answer(Press("No"))
        f.ObjektLöschenToolStripMenuItem.PerformClick()
        Assert.Equal({"Alpha", "Beta"}, Names(f.ListView2))

        f.ListView2.Items(Row(f.ListView2, "Beta")).Focused = True
        Answer(Press("Yes"))
        f.ObjektLöschenToolStripMenuItem.PerformClick()
        Assert.Equal({"Alpha"}, Names(f.ListView2))
        ' Confirming removes the XML file as well as the row.
        Assert.False(File.Exists(Decoded & "loco2.xml"))
    End Sub

    <Fact>
    Public Sub LogfileIsSavedAndCleared()
        Dim f As Form1 = Two()
        Choose(f.ListView2, 0)
        Choose(f.ListView2, 1)
        Dim lines As String() = f.ListView4.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray()
        ' After the start and two choices the log holds four lines.
        Assert.Equal(4, lines.Length)
        Click(f.Button4)
        ' Button4 writes the log lines, in order, to logfile.txt beside the exe.
        Assert.Equal(lines, File.ReadAllLines(Path.Combine(Exe, "logfile.txt")))
        Click(f.Button5)
        Assert.Empty(f.ListView4.Items)
    End Sub

    <Fact>
    Public Sub PreviewCyclesThroughTheChosenSprites()
        Dim f As Form1 = Two()
        f.TrackBar1.Value = 4
        ' Setting TrackBar1 to 4 gives a 60 ms preview interval.
        Assert.Equal(60, f.Timer1.Interval)

        Choose(f.ListView2, 0)
        ' Under Mono, Image.FromFile can't open the code's backslash paths: the test lists them with "/".
        For Each i As ListViewItem In f.ListView5.Items
            i.Text = i.Text.Replace("\", "/")
        Next
        Dim shown As New List(Of Integer)
        For tick As Integer = 1 To 3
            Raise(f.Timer1, "OnTick", EventArgs.Empty)
            ' Each PNG from Vehicle has a red value equal to its file number, so the pixel names
            ' the sprite shown.
            shown.Add(CType(f.PictureBox1.Image, Drawing.Bitmap).GetPixel(0, 0).R)
        Next
        Dim sprites As Integer() = f.ListView5.Items.Cast(Of ListViewItem).Select(Function(i) CInt(Path.GetFileNameWithoutExtension(i.Text))).ToArray()
        ' With two sprites listed, the third tick wraps back to the first.
        Assert.Equal({sprites(0), sprites(1), sprites(0)}, shown)
    End Sub

    <Fact>
    Public Sub ExitClosesTheProgram()
        Dim f As Form1 = Start()
        ' The exit command leaves the main window hidden.
        f.BeendenToolStripMenuItem.PerformClick()
        Assert.False(f.Visible)
    End Sub

End Class
