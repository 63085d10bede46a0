' Shows the contents of Help.txt, read from the working directory, in a rich text box, and returns
' focus to the main form when the button closes it.
Imports System.IO
Imports System.Windows.Forms
Public Class HP

    Private Sub HP_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim stream As New FileStream("Help.txt", FileMode.Open, FileAccess.Read)
        Dim reader As New StreamReader(stream)
        rtbHelp.Text = reader.ReadToEnd
        reader.Close()

    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Main.Focus()
        Me.Close()
    End Sub
End Class
