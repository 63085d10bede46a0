' Shows the shareware licence text on first run and opens Main once the licence has been accepted.
' btnNext_Click writes EULAdone.txt, and Load checks for that file, so later starts skip straight
' to Main. Each time the licence is shown, a 45-character random string is built and inserted as a
' row in the reg table. The radio buttons enable or disable Next, and Cancel ends the program.
Imports System.Data.OleDb
Imports System.IO

Public Class EULA
    Dim rn As RandomNumber = New RandomNumber()
    Private strCS As String = "Provider=Microsoft.Jet.OLEDB.4.0;" & _
            "Data Source=Doctor.mdb;"
    Private Sub EULA_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If File.Exists("EULAdone.txt") Then
            Me.Visible = False
            Main.Show()
            Me.Close()
            Exit Sub
        End If
        Dim stream As FileStream = New FileStream("EULA_Shareware.txt", FileMode.Open, FileAccess.Read)
        Dim reader As StreamReader = New StreamReader(stream)
        rtbEULA.Text = reader.ReadToEnd()
        reader.Close()

        Dim strSQL As String
        Dim intNoRecords As Integer
        Dim intRN As Integer
        Dim I As Integer
        Dim strREG As String = ""
        ' Two random characters come first, then Chr(225) in position three, then 42 more for
        ' positions 4 to 45; each random character is GRN's result for bounds 1 and 26 plus 200.
        For I = 1 To 2
            intRN = rn.GRN(1, 26)
            strREG = strREG & Chr(200 + intRN)
        Next
        strREG = strREG & Chr(225)
        For I = 4 To 45
            intRN = rn.GRN(1, 26)
            strREG = strREG & Chr(200 + intRN)
        Next
        Dim objConnection As OleDbConnection
        Dim objCommand As OleDbCommand

        objConnection = New OleDbConnection(strCS)
        objConnection.Open()

        ' The insert lists no columns, so its single value only fits a reg table with one column.
        strSQL = "INSERT INTO reg VALUES (?)"
        objCommand = New OleDbCommand(strSQL, objConnection)
        objCommand.Parameters.AddWithValue("@Reg", strREG)

        intNoRecords = objCommand.ExecuteNonQuery

        objConnection.Close()

    End Sub
    Private Sub rbAccept_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbAccept.CheckedChanged
        btnNext.Enabled = True
    End Sub
    Private Sub rbDecline_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbDecline.CheckedChanged
        btnNext.Enabled = False
    End Sub
    ''' <summary>
    ''' End stops the whole program at once, without closing the forms normally.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        End
    End Sub
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        Main.Show()
        ' FileMode.Create replaces any earlier file; only the file's existence is checked on the
        ' next load.
        Dim stream As FileStream = New FileStream("EULAdone.txt", FileMode.Create, FileAccess.Write)
        Dim writer As StreamWriter = New StreamWriter(stream)

        writer.Write("Accepted EULA on " & Today)
        writer.Close()
        Me.Visible = False
        Main.Show()
        Me.Close()
    End Sub
End Class
