Imports System.IO
Public Class Form2

    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim Lang As String = "English"

        ' options.dat is read in the order that Form1_Load reads it.
        If File.Exists("options.dat") Then
            Dim fs As New FileStream("options.dat", FileMode.Open)
            Dim sr As New StreamReader(fs)
            TextBox1.Text = sr.ReadLine
            TextBox2.Text = sr.ReadLine
            CheckBox1.Checked = (sr.ReadLine = "1")
            CheckBox2.Checked = (sr.ReadLine = "1")
            CheckBox3.Checked = (sr.ReadLine = "1")
            Lang = sr.ReadLine
            sr.Close()
            fs.Close()
        End If

        ' The languages are the names of Language\*.lng without extension.
        ComboBox1.Items.Clear()
        For Each strDatei As String In Directory.GetFiles(Application.StartupPath & "\Language\", "*.lng")
            ComboBox1.Items.Add(Path.GetFileNameWithoutExtension(strDatei))
        Next strDatei
        ComboBox1.SelectedItem = Lang

    End Sub

    ' Button1 browses for the folder of TextBox1, Button2 for that of TextBox2.
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click, Button2.Click
        Dim Ordner As TextBox = IIf(sender Is Button1, TextBox1, TextBox2)
        fbd.SelectedPath = Ordner.Text
        If fbd.ShowDialog() = DialogResult.OK Then Ordner.Text = fbd.SelectedPath & "\"
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        ' Form1 appends file names to both folders, so each must end in a separator ("/" under Mono).
        If TextBox1.Text.EndsWith("\") = False And TextBox1.Text.EndsWith("/") = False Then TextBox1.Text = TextBox1.Text & "\"
        If TextBox2.Text.EndsWith("\") = False And TextBox2.Text.EndsWith("/") = False Then TextBox2.Text = TextBox2.Text & "\"

        ' Form1_Load reads these six lines by their order.
        Dim fs As New FileStream("options.dat", FileMode.Create)
        Dim sw As New StreamWriter(fs)
        sw.WriteLine(TextBox1.Text)
        sw.WriteLine(TextBox2.Text)
        sw.WriteLine(IIf(CheckBox1.Checked, "1", "0"))
        sw.WriteLine(IIf(CheckBox2.Checked, "1", "0"))
        sw.WriteLine(IIf(CheckBox3.Checked, "1", "0"))
        sw.WriteLine(ComboBox1.Text)
        sw.Close()
        fs.Close()

        Me.Close()

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        Me.Close()

    End Sub

End Class
