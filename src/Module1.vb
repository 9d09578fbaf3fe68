Imports System.IO

Module Module1

    ''' <summary>
    ''' Looks the cargo id up in Language\<Sprache>.cid, one cargo a line: the id, one space, the
    ''' description. An id the table lacks gives an empty description.
    ''' </summary>
    Public Function ID2Beschreibung(ByVal ID As String, ByVal Sprache As String) As String

        Dim fs As New FileStream(Application.StartupPath & "\Language\" & Sprache & ".cid", FileMode.Open, FileAccess.Read)
        Dim sr As New StreamReader(fs)
        Dim LiRe As String
        Dim Beschreibung As String = ""

        Do While sr.Peek <> -1
            LiRe = sr.ReadLine
            If LiRe.StartsWith(ID & " ") Then
                Beschreibung = Mid(LiRe, Len(ID) + 2)
                Exit Do
            End If
        Loop

        sr.Close()
        fs.Close()

        Return Beschreibung

    End Function

End Module
