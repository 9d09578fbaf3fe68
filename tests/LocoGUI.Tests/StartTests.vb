Imports LocoGUI

''' <summary>The start, and the dialogs of the Extras and Hilfe menus.</summary>
Public Class StartTests
    Inherits Setup

    <Fact>
    Public Sub StartListsTheDatFilesWithEnglishCaptions()
        ' Only .dat files are listed, in any case of the extension, and without it; readme.txt is
        ' skipped.
        File.WriteAllText(Objs & "one.dat", "x")
        File.WriteAllText(Objs & "two.DAT", "x")
        File.WriteAllText(Objs & "readme.txt", "x")
        Dim f As Form1 = Start()
        Assert.Equal({"one", "two"}, Names(f.ListView1))
        ' Objekte shows the count of listed files.
        Assert.Equal("2", f.Objekte.Text)
        Assert.Equal("File", f.DateiToolStripMenuItem.Text)
        Assert.Equal("Settings", f.EinstellungenToolStripMenuItem.Text)
        Assert.Equal("Save", f.Button1.Text)
        Assert.Equal("0", f.LID.Text)

        ' Without the language line the start ends, in the designer's captions.
        File.WriteAllLines("options.dat", {Exe & "/", Objs})
        ' With only the two folder lines, the form still lists the objects.
        Assert.Equal({"one", "two"}, Names(Show(New Form1).ListView1))
    End Sub

    <Fact>
    Public Sub SettingsSaveTheSixLinesAndShowThemAgain()
        Dim f As Form1 = Start()
        ' The file is removed so that only the dialog can recreate it.
        File.Delete("options.dat")

        ' Abbrechen writes nothing.
        Answer(Sub(d)
                   Dim s As Form2 = d
                   s.TextBox1.Text = "/nowhere/"
                   ' Button4 is the cancel button.
                   s.Button4.PerformClick()
               End Sub)
        f.EinstellungenToolStripMenuItem.PerformClick()
        Assert.False(File.Exists("options.dat"))

        Answer(Sub(d)
                   Dim s As Form2 = d
                   Assert.Contains("English", s.ComboBox1.Items.Cast(Of String))
                   s.TextBox1.Text = "/tools"
                   s.TextBox2.Text = "/objects/"
                   s.CheckBox1.Checked = True
                   s.CheckBox3.Checked = True
                   s.ComboBox1.SelectedItem = "English"
                   ' Button3 saves the settings.
                   s.Button3.PerformClick()
               End Sub)
        f.EinstellungenToolStripMenuItem.PerformClick()
        ' The tool folder typed without a trailing separator comes back with "\" added. Checked
        ' boxes become "1" and the unchecked CheckBox2 becomes "0", followed by the language.
        Assert.Equal({"/tools\", "/objects/", "1", "0", "1", "English"}, File.ReadAllLines("options.dat"))

        ' A fresh Form2 reads options.dat when it opens and shows the saved values again.
        Dim again As Form2 = Show(New Form2)
        Assert.Equal("/tools\", again.TextBox1.Text)
        Assert.Equal("/objects/", again.TextBox2.Text)
        Assert.True(again.CheckBox1.Checked)
        Assert.False(again.CheckBox2.Checked)
        Assert.True(again.CheckBox3.Checked)
        Assert.Equal("English", again.ComboBox1.Text)
    End Sub

    <Fact>
    Public Sub AboutShowsTheVersionWithEnglishCaptions()
        Dim f As Form1 = Start()
        Dim seen As String() = Nothing
        Answer(Sub(d)
                   Dim a As Form4 = d
                   seen = {a.Text, a.Label2.Text, a.Label3.Text}
                   a.Button1.PerformClick()
               End Sub)
        f.ÜberToolStripMenuItem.PerformClick()
        ' The version label shows the assembly's informational version.
        Assert.Equal({"About", "Version", GetType(Form1).Assembly.GetCustomAttributes(GetType(Reflection.AssemblyInformationalVersionAttribute), False).Cast(Of Reflection.AssemblyInformationalVersionAttribute).Single().InformationalVersion}, seen)
    End Sub

    <Fact>
    Public Sub CargoIdOverviewListsTheCargoTable()
        Dim f As Form1 = Start()
        Dim rows As String() = Nothing
        Answer(Sub(d)
                   Dim o As Form5 = d
                   rows = o.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & "=" & i.SubItems(1).Text).ToArray()
                   o.Button1.PerformClick()
               End Sub)
        f.FrachtIDsToolStripMenuItem.PerformClick()
        Dim table As String() = File.ReadAllLines(Path.Combine(Exe, "Language", "English.cid"))
        ' Each English.cid line is split at its first space into id and name, which become the
        ' row's two columns.
        Assert.Equal(table.Select(Function(l) String.Join("=", l.Split(New Char() {" "c}, 2))), rows)

        Assert.Equal("Coal", ID2Beschreibung(2, "English"))
        ' An id missing from the table gives an empty string.
        Assert.Equal("", ID2Beschreibung(999, "English"))
    End Sub

End Class
