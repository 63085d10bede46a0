' The form records surgeries for the family member named in Family.txt, in the Surgery table of a
' Jet database. On load it reads that name into strFamily and fills the list with the member's
' surgery names whose Delete column is 'No'. Selecting a name copies the matching row into the
' edit fields. Submitting inserts the fields as a new row unless the name is already listed. The
' other handlers depend on the load handler having set strFamily first.
Imports System.Data.OleDb
Imports System.IO
Public Class AddS
    Dim strCS As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=Doctor.mdb"
    ''' <summary>
    ''' Holds the whole text of Family.txt, set on load and used as the Family parameter in every
    ''' query and insert.
    ''' </summary>
    Dim strFamily As String
    Private Sub AddS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        tbSurgery.Text = ""
        tbDoctor.Text = ""
        rtbNotes.Clear()
        tbSDoctor.Text = ""
        tbTDoctor.Text = ""
        lblDate.Text = Today
        Call getstrFamily()
        ' The text "none" means no member is defined, so the form closes before opening the
        ' database.
        If strFamily = "none" Then
            MsgBox("Sorry No Family Member Defined")
            Main.Focus()
            Me.Close()
            Exit Sub
        End If
        Dim cmd As OleDbCommand
        Dim reader As OleDbDataReader
        Dim cn As OleDbConnection
        cn = New OleDbConnection(strCS)
        cn.Open()
        cmd = New OleDbCommand("SELECT Surgery FROM Surgery WHERE Family=? AND Delete = 'No'", cn)
        cmd.Parameters.AddWithValue("@Family", strFamily)
        reader = cmd.ExecuteReader()
        Do While reader.Read
            lbName.Items.Add(reader("Surgery"))
        Loop
        reader.Close()
        cn.Close()
    End Sub
    Private Sub getstrFamily()

        Dim fsFamily As New FileStream("Family.txt", FileMode.Open, FileAccess.Read)
        Dim srFamily As New StreamReader(fsFamily)
        strFamily = srFamily.ReadToEnd
        srFamily.Close()
    End Sub
    Private Sub lbName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbName.SelectedIndexChanged
        Dim MyCommand As OleDbCommand
        Dim MyReader As OleDbDataReader
        Dim MyConn As OleDbConnection

        MyConn = New OleDbConnection(strCS)
        MyConn.Open()
        ' All of the member's rows are fetched and scanned here, and the loop stops at the first
        ' row whose Surgery equals the selected text, so a repeated name shows only its first row.
        MyCommand = New OleDbCommand("SELECT * FROM Surgery WHERE Family=? AND Delete='No'", MyConn)
        MyCommand.Parameters.AddWithValue("@Family", strFamily)
        MyReader = MyCommand.ExecuteReader()
        Do While MyReader.Read
            If CStr(MyReader("Surgery")) = lbName.SelectedItem.ToString Then
                tbSurgery.Text = MyReader("Surgery")
                tbDoctor.Text = MyReader("Doctor").ToString
                rtbNotes.Clear()
                rtbNotes.Text = MyReader("Notes").ToString
                tbSDoctor.Text = MyReader("SecondDoctor").ToString
                tbTDoctor.Text = MyReader("ThirdDoctor").ToString
                lblDate.Text = Today
                Exit Do
            End If
        Loop
        MyReader.Close()
        MyConn.Close()
    End Sub

    Private Sub btnSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSubmit.Click
        Dim MyCommand As OleDbCommand
        Dim MyConn As OleDbConnection
        Dim strSQL As String

        MyConn = New OleDbConnection(strCS)
        MyConn.Open()

        ' Uniqueness is checked against the list items, not the table; the list holds the rows
        ' loaded at start plus names added in this session.
        For i As Integer = 0 To lbName.Items.Count - 1
            If CStr(lbName.Items(i)) = tbSurgery.Text Then
                MsgBox("Surgery name already exists. Change the name so it is unique")
                MyConn.Close()
                Exit Sub
            End If
        Next
        ' OleDb binds placeholders by position: the first seven parameters fill the first seven
        ' columns, the literal 'No' fills the eighth, and the last parameter fills the ninth.
        strSQL = "INSERT INTO Surgery VALUES (?, ?, ?, ?, ?, ?, ?, 'No', ?)"

        MyCommand = New OleDbCommand(strSQL, MyConn)
        MyCommand.Parameters.AddWithValue("@Family", strFamily)
        MyCommand.Parameters.AddWithValue("@Surgery", tbSurgery.Text)
        MyCommand.Parameters.AddWithValue("@Doctor", tbDoctor.Text)
        MyCommand.Parameters.AddWithValue("@Notes", rtbNotes.Text)
        MyCommand.Parameters.AddWithValue("@SecondDoctor", tbSDoctor.Text)
        MyCommand.Parameters.AddWithValue("@ThirdDoctor", tbTDoctor.Text)
        MyCommand.Parameters.AddWithValue("@DateAdded", lblDate.Text)
        MyCommand.Parameters.AddWithValue("@DateChanged", lblDate.Text)
        MyCommand.ExecuteNonQuery()

        ' Adding the new name to the list keeps the duplicate check in step with the table without
        ' reloading it.
        lbName.Items.Add(tbSurgery.Text)
        tbSurgery.Text = ""
        tbDoctor.Text = ""
        rtbNotes.Clear()
        tbSDoctor.Text = ""
        tbTDoctor.Text = ""
        lblDate.Text = Today
        MyConn.Close()
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        tbSurgery.Text = ""
        tbDoctor.Text = ""
        rtbNotes.Clear()
        tbSDoctor.Text = ""
        tbTDoctor.Text = ""
        lblDate.Text = Today
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Gives focus back to Main before this form closes.
        Main.Focus()
        Me.Close()
    End Sub
End Class
