Imports LocoGUI

''' <summary>The decode and encode commands, through the converter stand-in.</summary>
Public Class ConverterTests
    Inherits Setup

    ''' <summary>Two vehicles and one object of another class in objs/, as .dat files.</summary>
    Private Sub ThreeObjects()
        ' Only house gets the third argument; the tests expect Alpha and Beta to be listed and
        ' Gamma left out.
        Dat("loco1", "Alpha")
        Dat("loco2", "Beta")
        Dat("house", "Gamma", "0x80")
    End Sub

    ''' <summary>
    ''' The objects exist before Start opens the form, and decode-all then runs on all three; most
    ''' tests begin from this state.
    ''' </summary>
    Private Function Decode() As Form1
        ThreeObjects()
        Dim f As Form1 = Start()
        f.AlleDekodierenToolStripMenuItem.PerformClick()
        Return f
    End Function

    <Fact>
    Public Sub DecodeAllListsTheVehicles()
        Dim f As Form1 = Decode()
        ' The rows come in the order Alpha, Beta; the second column holds the XML's file name and
        ' the third holds its folder, with the separator.
        Assert.Equal({"Alpha", "Beta"}, Names(f.ListView2))
        Dim alpha As ListViewItem = f.ListView2.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "Alpha")
        Assert.Equal("loco1.xml", alpha.SubItems(1).Text)
        Assert.Equal(Exe & "\Decoded\", alpha.SubItems(2).Text)
        ' The other object is converted, but not listed.
        Assert.True(File.Exists(Decoded & "house.xml"))
        Assert.Equal(8, Directory.GetFiles(Decoded & "house").Length)
        Assert.Contains("All objects decoded", f.ListView4.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
    End Sub

    <Fact>
    Public Sub CancelStopsDecodeAllBeforeTheNextFile()
        ThreeObjects()
        Dim f As Form1 = Start()
        ' The tick can only run while PerformClick is still inside decode-all if that command
        ' pumps window messages; it presses the split button, and exactly one .xml must exist
        ' afterwards.
        Dim t As New Timer With {.Interval = 1}
        AddHandler t.Tick, Sub()
                               t.Stop()
                               f.ToolStripSplitButton1.PerformButtonClick()
                           End Sub
        t.Start()
        f.AlleDekodierenToolStripMenuItem.PerformClick()
        Assert.Single(Directory.GetFiles(Decoded, "*.xml"))
    End Sub

    <Fact>
    Public Sub ReadXmlOnlyRebuildsTheListFromDecoded()
        Dim f As Form1 = Decode()
        f.ListView2.Items.Clear()
        ' With an unusable converter path and loco2's XML renamed away from .xml, the rebuilt list
        ' can only come from the .xml files still in Decoded.
        f.LocoTool.Text = "/no/converter/"
        File.Move(Decoded & "loco2.xml", Decoded & "loco2.old")
        f.NurXMLLesenToolStripMenuItem.PerformClick()
        Assert.Equal({"Alpha"}, Names(f.ListView2))
    End Sub

    <Fact>
    Public Sub ReadSingleXmlAppendsTheChosenFile()
        Dim f As Form1 = Start()
        Vehicle(Decoded, "one", "One")
        Vehicle(Decoded, "two", "Two")

        ' With no file name and the dialog closed, nothing may be added.
        f.ofd.FileName = ""
        Answer(Close)
        f.EinzelneXMLLesenToolStripMenuItem.PerformClick()
        Assert.Empty(f.ListView2.Items)

        ' Each accepted file adds one row after those already in the list.
        For Each name As String In {"one", "two"}
            f.ofd.FileName = Decoded & name & ".xml"
            Answer(Press("Open"))
            f.EinzelneXMLLesenToolStripMenuItem.PerformClick()
        Next
        Assert.Equal({"One", "Two"}, Names(f.ListView2))
        Assert.Equal("two.xml", f.ListView2.Items(1).SubItems(1).Text)

        ' A file from another folder is read from there when it is chosen.
        Vehicle(Path.Combine(Work, "other"), "three", "Three")
        f.ofd.FileName = Path.Combine(Work, "other", "three.xml")
        Answer(Press("Open"))
        f.EinzelneXMLLesenToolStripMenuItem.PerformClick()
        ' Selecting the third row must load the file from its own folder, which the ID label then
        ' shows.
        Choose(f.ListView2, 2)
        Assert.Equal("Three (0)", f.ID.Text)
    End Sub

    <Fact>
    Public Sub DecodeFromAnotherPlaceListsThatFoldersVehicles()
        Dim f As Form1 = Decode()
        Dim other As String = Path.Combine(Work, "other")
        Directory.CreateDirectory(other)
        ' Only the other folder still has loco2.dat, and its XML is deleted, so loco2.xml can only
        ' come back from decoding that folder.
        File.Move(Objs & "loco2.dat", other & "/loco2.dat")
        File.Delete(Decoded & "loco2.xml")

        ' No folder chosen leaves the list as it was.
        Answer(Close)
        f.VonExtraOrtDekodierenToolStripMenuItem.PerformClick()
        Assert.Equal({"Alpha", "Beta"}, Names(f.ListView2))

        f.fod.SelectedPath = other
        Answer(Press("OK"))
        f.VonExtraOrtDekodierenToolStripMenuItem.PerformClick()
        ' The list now holds only the vehicles of the chosen folder.
        Assert.Equal({"Beta"}, Names(f.ListView2))
        Assert.True(File.Exists(Decoded & "loco2.xml"))
    End Sub

    ''' <summary>The values of a .dat, decoded by the stand-in in a folder of its own.</summary>
    Private Function Values(dat As String) As String()
        ' Decoding a copy named x.dat puts x.xml and the sprite folder x under check, away from
        ' the object under test; True lets later calls overwrite the copy.
        Dim check As String = Path.Combine(Work, "check")
        Directory.CreateDirectory(check)
        File.Copy(dat, check & "/x.dat", True)
        LocoTool(check & "/x.dat")
        Return Lines(check & "/x.xml")
    End Function

    ''' <summary>The lines of an object XML without its sprite paths.</summary>
    Private Shared Function Lines(xml As String) As String()
        Return File.ReadAllLines(xml).Where(Function(l) Not l.StartsWith("<pngfile>")).ToArray()
    End Function

    <Fact>
    Public Sub EncodeAllWritesEachListedObjectIntoTheObjectFolder()
        ' Created before Decode, so loco 3 is decoded and listed with the others.
        Dat("loco 3", "Delta")
        Dim f As Form1 = Decode()
        File.Delete(Objs & "loco1.dat")
        ' loco1.dat is missing and loco2.dat holds junk, so encode-all has to create one file and
        ' overwrite the other, and the changed value in loco 3 has to reach its .dat.
        File.WriteAllText(Objs & "loco2.dat", "old")
        ' A name with a space reaches the converter whole.
        File.WriteAllText(Decoded & "loco 3.xml", File.ReadAllText(Decoded & "loco 3.xml").Replace(">500<", ">501<"))
        f.AlleKodierenToolStripMenuItem.PerformClick()
        For Each name As String In {"loco1", "loco2", "loco 3"}
            Assert.Equal(Lines(Decoded & name & ".xml"), Values(Objs & name & ".dat"))
            ' The working copies in the temp folder are gone afterwards.
            Assert.False(File.Exists(Path.GetTempPath() & name & ".xml"))
        Next
    End Sub

    <Fact>
    Public Sub AFailingConverterKeepsTheObjectFiles()
        Dim f As Form1 = Decode()
        Dim other As String = Path.Combine(Work, "other") & "/"
        Directory.CreateDirectory(other)
        File.WriteAllText(other & "loco1.dat", "old")
        ' With the converter missing, every encode command below (menu, both context menus, and
        ' the other-place variants) has to leave this file byte for byte as it was.
        Dim before As Byte() = File.ReadAllBytes(Objs & "loco1.dat")
        f.LocoTool.Text = "/no/converter/"
        f.AlleKodierenToolStripMenuItem.PerformClick()
        f.ListView2.Items(Row(f.ListView2, "Alpha")).Focused = True
        f.XMLKodierenToolStripMenuItem.PerformClick()
        Assert.Equal("Error: the object could not be encoded", Log(f))
        f.KodierenToolStripMenuItem.PerformClick()
        ' The search fills ListView3, and the test relies on its first row being Alpha.
        f.TextBox1.Text = "alp"
        Click(f.Button3)
        f.ListView3.Items(0).Focused = True
        f.KodierenToolStripMenuItem1.PerformClick()
        Assert.Equal(before, File.ReadAllBytes(Objs & "loco1.dat"))

        f.fod.SelectedPath = other
        ' Each other-place command asks for a folder, so each is answered with OK.
        For Each command As ToolStripMenuItem In {f.AnExtraOrtKodierenToolStripMenuItem, f.KodiereAnExtraOrtToolStripMenuItem, f.AnExtraOrtKodierenToolStripMenuItem1}
            Answer(Press("OK"))
            command.PerformClick()
        Next
        Assert.Equal("old", File.ReadAllText(other & "loco1.dat"))
        Assert.False(File.Exists(Path.GetTempPath() & "loco1.xml"))
    End Sub

    <Fact>
    Public Sub EncodeTheFocusedObjectFromMenuAndBothContextMenus()
        Dim f As Form1 = Decode()
        File.Delete(Objs & "loco1.dat")
        File.Delete(Objs & "loco2.dat")
        Dim alpha As Integer = Row(f.ListView2, "Alpha")
        f.ListView2.Items(alpha).Focused = True
        ' A working copy left over from an earlier run is replaced, not encoded.
        File.WriteAllText(Path.GetTempPath() & "loco1.xml", "<stale/>")
        f.XMLKodierenToolStripMenuItem.PerformClick()
        Assert.True(File.Exists(Objs & "loco1.dat"))
        Assert.False(File.Exists(Objs & "loco2.dat"))
        Assert.Equal("Object encoded", Log(f))

        File.Delete(Objs & "loco1.dat")
        File.WriteAllText(Path.GetTempPath() & "loco1.xml", "<stale/>")
        f.KodierenToolStripMenuItem.PerformClick()
        Assert.Equal(Values(Objs & "loco1.dat"), Lines(Decoded & "loco1.xml"))

        f.TextBox1.Text = "alp"
        Click(f.Button3)
        File.Delete(Objs & "loco1.dat")
        ' The XML is changed just before encoding from the search list, so the check shows the
        ' file is read at encode time.
        File.WriteAllText(Decoded & "loco1.xml", File.ReadAllText(Decoded & "loco1.xml").Replace(">500<", ">501<"))
        f.ListView3.Items(0).Focused = True
        f.KodierenToolStripMenuItem1.PerformClick()
        Assert.Equal(Values(Objs & "loco1.dat"), Lines(Decoded & "loco1.xml"))

        ' A missing XML is logged as a failure.
        File.Delete(Decoded & "loco1.xml")
        f.XMLKodierenToolStripMenuItem.PerformClick()
        Assert.Equal("Error: the object could not be encoded", Log(f))
    End Sub

    <Fact>
    Public Sub EncodeToAnotherPlaceWritesIntoTheChosenFolder()
        Dim f As Form1 = Decode()
        Dim other As String = Path.Combine(Work, "other")
        Directory.CreateDirectory(other)
        ' With no row focused, no folder is asked for.
        Assert.Equal(0, Dialogs(Sub() f.KodiereAnExtraOrtToolStripMenuItem.PerformClick()))
        f.fod.SelectedPath = other
        Answer(Press("OK"))
        f.AnExtraOrtKodierenToolStripMenuItem.PerformClick()
        ' Only the two listed vehicles are written; house was decoded but not listed.
        Assert.Equal({"loco1.dat", "loco2.dat"}, Directory.GetFiles(other).Select(Function(p) Path.GetFileName(p)).OrderBy(Function(s) s))

        For Each p As String In Directory.GetFiles(other)
            File.Delete(p)
        Next
        ' Cancel after an earlier choice writes nothing.
        Answer(Press("Cancel"))
        f.AnExtraOrtKodierenToolStripMenuItem.PerformClick()
        Assert.Empty(Directory.GetFiles(other))

        f.ListView2.Items(0).Focused = True
        ' The file name comes from the row's second column, not from the row's position.
        Dim name As String = Path.GetFileNameWithoutExtension(f.ListView2.Items(0).SubItems(1).Text)
        ' A working copy left over from an earlier run is replaced.
        File.WriteAllText(Path.GetTempPath() & name & ".xml", "<stale/>")
        Answer(Press("OK"))
        f.KodiereAnExtraOrtToolStripMenuItem.PerformClick()
        Assert.Equal({name & ".dat"}, Directory.GetFiles(other).Select(Function(p) Path.GetFileName(p)))
        Assert.Equal(Lines(Decoded & name & ".xml"), Values(other & "/" & name & ".dat"))

        ' The lowercase search is expected to find Beta, and its row is used to encode loco2.
        f.TextBox1.Text = "beta"
        Click(f.Button3)
        f.ListView3.Items(0).Focused = True
        File.Delete(other & "/loco2.dat")
        Answer(Press("OK"))
        f.AnExtraOrtKodierenToolStripMenuItem1.PerformClick()
        Assert.True(File.Exists(other & "/loco2.dat"))
    End Sub

    <Fact>
    Public Sub StartReadsDecodedWhenTheFifthLineIsOne()
        Vehicle(Decoded, "loco1", "Alpha")
        Vehicle(Decoded, "house", "Gamma", "0x80")
        ' objs is empty here, so Alpha can only come from the XMLs already in Decoded, and Gamma
        ' is not listed.
        Dim f As Form1 = Start("1")
        Assert.Equal({"Alpha"}, Names(f.ListView2))
    End Sub

End Class
