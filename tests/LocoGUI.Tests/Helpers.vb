Imports System.Diagnostics
Imports System.Drawing
Imports System.Reflection

''' <summary>
''' Each test gets a fresh working folder (options.dat, an object folder objs/) and an empty
''' Decoded, lastid.dat and logfile.txt beside the exe.
''' </summary>
Public MustInherit Class Setup
    Implements IDisposable

    Protected Shared ReadOnly Exe As String = Application.StartupPath
    Protected ReadOnly Work As String = Path.Combine(Path.GetTempPath(), "locogui-" & Guid.NewGuid().ToString("N"))
    Protected ReadOnly Objs As String = Path.Combine(Work, "objs") & "/"
    Protected ReadOnly Decoded As String = Path.Combine(Exe, "Decoded") & "/"
    Private ReadOnly Forms As New List(Of Form)

    Protected Sub New()
        Directory.CreateDirectory(Objs)
        Environment.CurrentDirectory = Work
        If Directory.Exists(Decoded) Then Directory.Delete(Decoded, True)
        Directory.CreateDirectory(Decoded)
        For Each f As String In {"lastid.dat", "logfile.txt"}
            File.Delete(Path.Combine(Exe, f))
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In Forms
            f.Dispose()
        Next
        Environment.CurrentDirectory = Exe
        Directory.Delete(Work, True)
    End Sub

    ''' <summary>Writes options.dat in the order Form1_Load reads it, the tool folder being the stand-in's.</summary>
    Protected Sub Options(Optional readAtStart As String = "0")
        File.WriteAllLines("options.dat", {Exe & "/", Objs, "0", "0", readAtStart, "English"})
    End Sub

    ''' <summary>Opens the main window as the program does, with options.dat written first.</summary>
    Protected Function Start(Optional readAtStart As String = "0") As LocoGUI.Form1
        If Not File.Exists("options.dat") Then Options(readAtStart)
        Return Show(New LocoGUI.Form1)
    End Function

    Protected Function Show(Of T As Form)(f As T) As T
        Forms.Add(f)
        f.Show()
        Return f
    End Function

    ''' <summary>
    ''' A vehicle XML in the layout Form1 reads and rewrites, with a sprite folder of PNGs beside it.
    ''' </summary>
    Protected Shared Function Vehicle(folder As String, file As String, name As String, Optional klass As String = "0x97") As String
        Dim basis As String = Path.Combine(folder, file)
        Directory.CreateDirectory(basis)
        Dim lines As New List(Of String) From {
            "<?xml version=""1.0"" encoding=""utf-8""?>",
            "<object class=""" & klass & """ subclass=""0x118280"" name=""12345670""><chunk compression=""1"">",
            "<description num=""0"" language=""0"">" & name & " (0)</description>",
            "<description num=""0"" language=""1"">" & name & " DE</description>",
            "<description num=""0"" language=""3"">" & name & "</description>",
            "<cargo num=""0"" capacity=""40"">",
            "<cargotype id=""2"">0</cargotype>",
            "<cargotype id=""3"">0</cargotype>",
            "</cargo>",
            "<cargo num=""1"" capacity=""10"">",
            "<cargotype id=""7"">0</cargotype>",
            "</cargo>",
            "<variable name=""power"" size=""2"">500</variable>",
            "<variable name=""speed"" size=""2"">60</variable>",
            "<variable name=""weight"" size=""2"">80</variable>",
            "<variable name=""designed"" size=""2"">1900</variable>",
            "<variable name=""obsolete"" size=""2"">1950</variable>",
            "<variable name=""reliability"" size=""1"">70</variable>",
            "<variable name=""costind"" size=""1"">3</variable>",
            "<variable name=""costfact"" size=""2"">120</variable>",
            "<variable name=""runcostind"" size=""1"">4</variable>",
            "<variable name=""runcostfact"" size=""2"">90</variable>",
            "<variable name=""rackspeed"" size=""2"">20</variable>",
            "<structure name=""sprites[0]"">",
            "<unknown name=""field_1"">4</unknown>",
            "<unknown name=""field_2"">2</unknown>",
            "<unknown name=""field_5"">1</unknown>",
            "<variable name=""numdir"" size=""1"">4</variable>",
            "</structure>",
            "<bit name=""bit_1"">1</bit>",
            "<bit name=""rackrail"">0</bit>",
            "<bit name=""cancouple"">1</bit>"}
        For i As Integer = 0 To 7
            Dim png As String = Path.Combine(basis, i.ToString("000") & ".png")
            Using b As New Bitmap(2, 2)
                b.SetPixel(0, 0, Color.FromArgb(i, 0, 0))
                b.Save(png, Imaging.ImageFormat.Png)
            End Using
            lines.Add("<pngfile>" & png.Replace("\", "\\") & "</pngfile>")
        Next
        lines.Add("</chunk></object>")
        IO.File.WriteAllLines(basis & ".xml", lines)
        Return basis & ".xml"
    End Function

    ''' <summary>Runs the converter stand-in on one path, as Form1's Shell does.</summary>
    Protected Shared Sub LocoTool(target As String)
        Dim p As Process = Process.Start(New ProcessStartInfo(Path.Combine(Exe, "locotool.exe"), """" & target & """") With {.UseShellExecute = False})
        p.WaitForExit()
        Assert.Equal(0, p.ExitCode)
    End Sub

    ''' <summary>An object file in objs/: the vehicle XML encoded by the stand-in.</summary>
    Protected Sub Dat(file As String, name As String, Optional klass As String = "0x97")
        Dim src As String = Path.Combine(Work, "src")
        LocoTool(Vehicle(src, file, name, klass))
        IO.File.Move(Path.Combine(src, file & ".dat"), Objs & file & ".dat")
    End Sub

    Protected Shared Function Names(list As ListView) As String()
        Return list.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).OrderBy(Function(s) s).ToArray()
    End Function

    Protected Shared Function Row(list As ListView, name As String) As Integer
        Return list.Items.Cast(Of ListViewItem).First(Function(i) i.Text = name).Index
    End Function

    ''' <summary>The newest line of the log list.</summary>
    Protected Shared Function Log(f As LocoGUI.Form1) As String
        Return f.ListView4.Items(f.ListView4.Items.Count - 1).Text
    End Function

    ''' <summary>Raises a control's event through its protected On… method, as a click or key does.</summary>
    Protected Shared Sub Raise(target As Object, method As String, e As EventArgs)
        target.GetType().GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public, Nothing, {e.GetType()}, Nothing).Invoke(target, {e})
    End Sub

    ''' <summary>Presses a button of the window, on the tab that shows it, as a person does.</summary>
    Protected Shared Sub Click(b As Button)
        Dim c As Control = b
        Do While c IsNot Nothing
            If TypeOf c Is TabPage Then CType(c.Parent, TabControl).SelectedTab = CType(c, TabPage)
            c = c.Parent
        Loop
        b.PerformClick()
    End Sub

    ''' <summary>Chooses a row of a list as a click on it does.</summary>
    Protected Shared Sub Choose(list As ListView, index As Integer, Optional byKey As Boolean = False)
        list.SelectedItems.Clear()
        list.Items(index).Selected = True
        list.Items(index).Focused = True
        If byKey Then
            Raise(list, "OnKeyUp", New KeyEventArgs(Keys.Down))
        Else
            Raise(list, "OnClick", EventArgs.Empty)
        End If
    End Sub

    ''' <summary>
    ''' Answers the modal dialog that opens next, as a person would.
    ''' </summary>
    Protected Shared Function Answer(reply As Action(Of Form)) As Timer
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               Dim f As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Modal)
                               If f Is Nothing Then Exit Sub
                               t.Dispose()
                               reply(f)
                           End Sub
        t.Start()
        Return t
    End Function

    ''' <summary>
    ''' Runs a command that must open no dialog: a dialog that opens anyway is closed and counted.
    ''' </summary>
    Protected Shared Function Dialogs(command As Action) As Integer
        Dim opened As Integer = 0
        Dim t As Timer = Answer(Sub(f)
                                    opened += 1
                                    f.Close()
                                End Sub)
        command()
        t.Dispose()
        Return opened
    End Function

    ''' <summary>An answer that presses the dialog's button with this caption.</summary>
    Protected Shared Function Press(caption As String, Optional text As String = Nothing) As Action(Of Form)
        Return Sub(f)
                   Dim all As IEnumerable(Of Control) = Controls(f)
                   If text IsNot Nothing Then all.OfType(Of TextBox).First().Text = text
                   all.OfType(Of Button).First(Function(b) b.Text = caption).PerformClick()
               End Sub
    End Function

    ''' <summary>An answer that closes the dialog without a choice.</summary>
    Protected Shared ReadOnly Close As Action(Of Form) = Sub(f) f.Close()

    Private Shared Function Controls(parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(Controls(c)))
    End Function

End Class
