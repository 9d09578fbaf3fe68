' Ends the program when the BeendenToolStripMenuItem menu entry is clicked, by calling
' Application.Exit.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub BeendenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BeendenToolStripMenuItem.Click
        Application.Exit()
    End Sub
End Class
