Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Encodes every row of ListView2 into the folder the user picks. Each row's source path is
    ''' column 2 followed by column 1, so "C:\objs\" and "train.xml" give "C:\objs\train.xml". That
    ''' file becomes "train.dat" in the target folder.
    ''' </summary>
    Private Sub AnExtraOrtKodierenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnExtraOrtKodierenToolStripMenuItem.Click
        ' With this in effect, a failing copy, tool run or move goes on to the next statement, so
        ' one bad row does not stop the rest of the batch.
        On Error Resume Next
        Dim erd As String
        Dim i As Integer
        Dim a As String
        Dim ziel As String
        Dim zief As String

        Dim anz As Integer
        ' This is the last index. An empty list gives -1, so the loop body never runs and the
        ' bar's maximum is 0.
        anz = ListView2.Items.Count - 1

        fod.Description = Satz120
        fod.ShowNewFolderButton = True
        If fod.ShowDialog() <> DialogResult.OK Then Exit Sub
        If fod.SelectedPath = "" Then Exit Sub
        ziel = fod.SelectedPath
        ' Later steps build paths by plain concatenation, so the folder must end in a separator. A
        ' drive root such as "C:\" already does.
        If ziel.EndsWith("\") = False Then ziel = ziel & "\"

        pb.Value = 0
        ' The maximum equals the item count, so the bar is full exactly when the last row has been
        ' processed.
        pb.Maximum = anz + 1
        ToolStripStatusLabel3.Text = Satz113

        For i = 0 To anz

            erd = ListView2.Items(i).SubItems(2).Text & ListView2.Items(i).SubItems(1).Text

            ' The base name also names the temporary .xml file, the .dat file the tool writes, and
            ' the target file. Two rows with the same base name therefore overwrite each other's
            ' result.
            a = Path.GetFileNameWithoutExtension(erd)
            zief = ziel & a & ".dat"

            ' File.Copy without the overwrite flag throws when the target exists, so a leftover
            ' temporary copy is removed first.
            If File.Exists(Path.GetTempPath() & a & ".xml") = True Then File.Delete(Path.GetTempPath() & a & ".xml")
            File.Copy(erd, Path.GetTempPath() & a & ".xml")
            ' Wait is True, so this blocks until locotool exits. The Move below relies on locotool
            ' having written <name>.dat in the temporary folder by then.
            Shell(LocoTool.Text & "locotool.exe" & " " & """" & Path.GetTempPath() & a & ".xml""", AppWinStyle.NormalFocus, True)

            ' File.Move throws if the destination exists, so an earlier result is deleted first,
            ' once the new one is written.
            If File.Exists(Path.GetTempPath() & a & ".dat") = True Then File.Delete(zief)
            File.Move(Path.GetTempPath() & a & ".dat", zief)
            ' Only the temporary input is removed here; the moved result stays in the target
            ' folder.
            File.Delete(Path.GetTempPath() & a & ".xml")
            pb.Value += 1
            ' Kode shows how many rows have been processed so far.
            Kode.Text = pb.Value
            ' Each locotool run blocks the UI thread, so pending paint and input messages are
            ' handled here between rows.
            Application.DoEvents()

        Next

        ' The bar and the counter return to zero once the batch ends.
        pb.Value = 0
        Kode.Text = "0"

    End Sub

    ''' <summary>
    ''' Encodes only the focused row of ListView2 into a chosen folder. It follows the same
    ''' temporary-file and locotool steps as the batch handler, but updates no progress bar.
    ''' </summary>
    Private Sub KodiereAnExtraOrtToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KodiereAnExtraOrtToolStripMenuItem.Click
        On Error Resume Next
        If ListView2.FocusedItem Is Nothing Then Exit Sub
        fod.Description = Satz120
        fod.ShowNewFolderButton = True
        If fod.ShowDialog() <> DialogResult.OK Then Exit Sub
        If fod.SelectedPath = "" Then Exit Sub
        Dim ziel As String
        ziel = fod.SelectedPath
        If ziel.EndsWith("\") = False Then ziel = ziel & "\"
        Dim erd As String
        erd = ListView2.FocusedItem.SubItems(2).Text & ListView2.FocusedItem.SubItems(1).Text
        Dim a As String
        a = Path.GetFileNameWithoutExtension(erd)
        Dim zief As String
        zief = ziel & a & ".dat"
        If File.Exists(Path.GetTempPath() & a & ".xml") = True Then File.Delete(Path.GetTempPath() & a & ".xml")
        File.Copy(erd, Path.GetTempPath() & a & ".xml")
        Shell(LocoTool.Text & "locotool.exe" & " " & """" & Path.GetTempPath() & a & ".xml""", AppWinStyle.NormalFocus, True)
        If File.Exists(Path.GetTempPath() & a & ".dat") = True Then File.Delete(zief)
        File.Move(Path.GetTempPath() & a & ".dat", zief)
        File.Delete(Path.GetTempPath() & a & ".xml")
    End Sub

    ''' <summary>
    ''' Encodes the focused row of ListView3 into a chosen folder, using the same steps as the
    ''' ListView2 handlers.
    ''' </summary>
    Private Sub AnExtraOrtKodierenToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnExtraOrtKodierenToolStripMenuItem1.Click
        On Error Resume Next
        If ListView3.FocusedItem Is Nothing Then Exit Sub
        fod.Description = Satz120
        fod.ShowNewFolderButton = True
        If fod.ShowDialog() <> DialogResult.OK Then Exit Sub
        If fod.SelectedPath = "" Then Exit Sub
        Dim ziel As String
        ziel = fod.SelectedPath
        If ziel.EndsWith("\") = False Then ziel = ziel & "\"
        Dim erd As String
        erd = ListView3.FocusedItem.SubItems(2).Text & ListView3.FocusedItem.SubItems(1).Text
        Dim a As String
        a = Path.GetFileNameWithoutExtension(erd)
        Dim zief As String
        zief = ziel & a & ".dat"
        If File.Exists(Path.GetTempPath() & a & ".xml") = True Then File.Delete(Path.GetTempPath() & a & ".xml")
        File.Copy(erd, Path.GetTempPath() & a & ".xml")
        Shell(LocoTool.Text & "locotool.exe" & " " & """" & Path.GetTempPath() & a & ".xml""", AppWinStyle.NormalFocus, True)
        If File.Exists(Path.GetTempPath() & a & ".dat") = True Then File.Delete(zief)
        File.Move(Path.GetTempPath() & a & ".dat", zief)
        File.Delete(Path.GetTempPath() & a & ".xml")
    End Sub

    ''' <summary>
    ''' Steps through the image paths in ListView5, one per tick. The shared index imga wraps to 0
    ''' after passing anzi. With anzi = 2, the ticks show items 0, 1, 2, 0, and so on.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        On Error Resume Next
        If ListView5.Items.Count = 0 Then Exit Sub
        Dim vorher As Image = PictureBox1.Image
        ' Image.FromFile keeps the file open until the image is disposed, which is why the
        ' previous image is released.
        PictureBox1.Image = Image.FromFile(ListView5.Items(imga).Text)
        ' The image shown before is released once another one replaces it.
        If PictureBox1.Image IsNot vorher Then vorher.Dispose()
        imga += 1

        If imga > anzi Then imga = 0
    End Sub

    Private Sub ListView7_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView7.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Replaces the ID of the focused ListView7 row and recomputes its column 1 description from
    ''' the new ID and Label24's text.
    ''' </summary>
    Private Sub IDÄndernToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IDÄndernToolStripMenuItem.Click
        On Error Resume Next
        If ListView7.Items.Count = 0 Then Exit Sub

        Dim neu As String = InputBox(Satz121, Satz122, ListView7.FocusedItem.Text)
        ' Cancel gives an empty text and changes nothing.
        If neu = "" Then Exit Sub
        With ListView7.FocusedItem
            .Text = neu
            .SubItems(1).Text = Module1.ID2Beschreibung(neu, Label24.Text)
        End With

    End Sub

    ''' <summary>
    ''' Writes the new amount into column 3 of every ListView7 row whose column 2 value matches the
    ''' focused row's value.
    ''' </summary>
    Private Sub MengeÄndernToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MengeÄndernToolStripMenuItem.Click
        On Error Resume Next
        If ListView7.Items.Count = 0 Then Exit Sub
        Dim sm As Integer = ListView7.FocusedItem.SubItems(2).Text
        Dim i As Integer
        Dim anz As Integer = ListView7.Items.Count - 1
        Dim neu As String = InputBox(Satz123, Satz124, ListView7.FocusedItem.SubItems(3).Text)
        If neu = "" Then Exit Sub
        For i = 0 To anz
            ' If the focused row's column 2 holds "3", every row holding "3" there gets the new
            ' amount, not just the focused one.
            If ListView7.Items(i).SubItems(2).Text = sm Then
                With ListView7.Items(i)
                    .SubItems(3).Text = neu
                End With
            End If
        Next
    End Sub

    Private Sub TrackBar1_Scroll_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar1.Scroll
        ' Each slider step adds 15 ms to the slideshow interval, so a value of 10 gives 150 ms.
        Timer1.Interval = TrackBar1.Value * 15
    End Sub

    Private Sub TrackBar1_ValueChanged1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar1.ValueChanged
        ' This repeats the Scroll handler, so value changes made in code also reach the timer.
        Timer1.Interval = TrackBar1.Value * 15
    End Sub

    Private Sub ListView2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView2.SelectedIndexChanged

    End Sub

    Private Sub FrachtIDsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FrachtIDsToolStripMenuItem.Click
        ' Form5 is shown modally with Label24's text passed in. It is disposed afterward because a
        ' form closed from ShowDialog is not disposed automatically.
        Dim frm As New Form5
        frm.Label2.Text = Label24.Text
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub MenuStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles MenuStrip1.ItemClicked

    End Sub

    Private Sub ListView3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView3.SelectedIndexChanged

    End Sub

End Class
