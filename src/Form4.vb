Imports System.IO
Public Class Form4

    ''' <summary>
    ''' Sets the product name and version, then reads the language file to the end and overwrites
    ''' the title, Label2 and the button text from the lines coded "97 ", "98 " and "99 ". A missing
    ''' file makes FileMode.Open throw after the two labels are already set.
    ''' </summary>
    Private Sub Form4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim LiRe As String

        Label1.Text = Application.ProductName
        Label3.Text = Application.ProductVersion

        ' Form1 hands the language in through Label5 before the dialog opens.
        Dim fs As New FileStream(Application.StartupPath + "\Language\" + Me.Label5.Text + ".lng", FileMode.Open)
        Dim sr As New StreamReader(fs)

        Do While sr.Peek <> -1

            LiRe = sr.ReadLine
            ' The code is the first three characters and the text starts at the fifth, so "100
            ' Info" gives "Info", while a two-digit code needs two characters after it: "97
            ' About" gives "About".
            Select Case Mid$(LiRe, 1, 3)

                Case "97 "
                    Me.Text = Mid$(LiRe, 5)
                Case "98 "
                    Me.Label2.Text = Mid$(LiRe, 5)
                Case "99 "
                    Me.Button1.Text = Mid$(LiRe, 5)

            End Select

        Loop

        sr.Close()
        fs.Close()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Me.Close()

    End Sub

End Class
