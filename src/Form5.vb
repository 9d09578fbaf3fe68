Imports System.IO
Public Class Form5

    Private Sub Form5_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim LiRe As String

        ' Form1 hands the language in through Label2 before the dialog opens.
        Dim fs As New FileStream(Application.StartupPath + "\Language\" + Me.Label2.Text + ".lng", FileMode.Open)
        Dim sr As New StreamReader(fs)

        Do While sr.Peek <> -1

            LiRe = sr.ReadLine
            ' The codes are compared on three characters, so "49 " and "50 " carry a space that
            ' "100" to "102" don't; the text starts at the fifth character for both.
            Select Case Mid$(LiRe, 1, 3)

                Case "49 "
                    Me.ListView1.Columns(0).Text = Mid$(LiRe, 5)
                Case "50 "
                    Me.ListView1.Columns(1).Text = Mid$(LiRe, 5)
                Case "100"
                    Me.Text = Mid$(LiRe, 5)
                Case "101"
                    Me.Button1.Text = Mid$(LiRe, 5)
                Case "102"
                    Me.Label1.Text = Mid$(LiRe, 5)

            End Select

        Loop

        sr.Close()
        fs.Close()

        ' One cargo a line of Language\<language>.cid: the id, one space, the description.
        fs = New FileStream(Application.StartupPath + "\Language\" + Me.Label2.Text + ".cid", FileMode.Open)
        sr = New StreamReader(fs)

        Do While sr.Peek <> -1

            LiRe = sr.ReadLine
            ' The id is everything before the first space and the description everything after it:
            ' "12 Coal wagons" gives "12" and "Coal wagons". A line with no space makes InStr
            ' return 0, so the whole line becomes both the id and the description.
            With ListView1.Items.Add(Split(LiRe, " ", 2)(0))
                .SubItems.Add(Mid$(LiRe, InStr(LiRe, " ") + 1))
            End With

        Loop

        sr.Close()
        fs.Close()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Me.Close()

    End Sub

End Class
