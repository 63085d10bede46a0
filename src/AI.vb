' Manages one family member's illness records in the Illness table of the Jet database Doctor.mdb.
' On load it lists that member's illnesses, choosing one fills the fields, and Submit inserts a
' new record. The family name is read once from Family.txt into strFamily when the form loads, and
' every query and insert uses it, so Load must run first. Records are listed only while their
' Delete column is 'No', and new ones are written with 'No'.
Imports System.Data.OleDb
Public Class AI
    Dim strCS As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=Doctor.mdb"
    ''' <summary>
    ''' Holds the whole text of Family.txt, including any trailing line break, since ReadToEnd does
    ''' not trim it.
    ''' </summary>
    Dim strFamily As String
    Private Sub AI_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        tbIllness.Text = ""
        tbDoctor.Text = ""
        rtbNotes.Clear()
        tbSDoctor.Text = ""
        tbTDoctor.Text = ""
        lblDate.Text = Today
        getstrFamily()
        ' The exact text none means no family member is set, so the form closes without touching
        ' the database.
        If strFamily = "none" Then
            MsgBox("Sorry No Family Member Defined")
            Main.Focus()
            Me.Close()
        Else

            Dim db As New OleDbConnection(strCS)
            db.Open()
            Dim cmd As New OleDbCommand("SELECT Illness FROM Illness WHERE Family=? AND Delete = 'No'", db)
            cmd.Parameters.AddWithValue("@Family", strFamily)
            Dim dr As OleDbDataReader

            dr = cmd.ExecuteReader()
            While dr.Read()
                lbName.Items.Add(dr("Illness"))
            End While
            dr.Close()
            db.Close()
        End If
    End Sub
    Private Sub getstrFamily()
        Dim fs As New System.IO.FileStream("Family.txt", IO.FileMode.Open, IO.FileAccess.Read)
        Dim r As New System.IO.StreamReader(fs)
        strFamily = r.ReadToEnd()
        r.Close()
    End Sub
    Private Sub lbName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbName.SelectedIndexChanged
        Dim db As New OleDbConnection(strCS)
        db.Open()
        ' Fetches every active row for the family and scans for the first whose Illness equals the
        ' selected text; Exit While stops there, so a later row with the same name is never shown.
        Dim cmd As New OleDbCommand("SELECT * FROM Illness WHERE Family=? AND Delete='No'", db)
        cmd.Parameters.AddWithValue("@Family", strFamily)
        Dim dr As OleDbDataReader

        dr = cmd.ExecuteReader()
        While dr.Read()
            If CStr(dr("Illness")) = lbName.SelectedItem.ToString() Then
                tbIllness.Text = dr("Illness")
                tbDoctor.Text = dr("Doctor").ToString
                rtbNotes.Clear()
                rtbNotes.Text = dr("Notes").ToString
                tbSDoctor.Text = dr("SecondDoctor").ToString
                tbTDoctor.Text = dr("ThirdDoctor").ToString
                ' The label is reset to today rather than showing a stored date.
                lblDate.Text = Today
                Exit While
            End If
        End While
        dr.Close()
        db.Close()
    End Sub

    Private Sub btnSubmit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSubmit.Click
        Dim db As New OleDbConnection(strCS)
        db.Open()

        ' A name already in the list blocks a second record with the same text, and the connection
        ' is closed before leaving.
        For x As Integer = 0 To lbName.Items.Count - 1
            If CStr(lbName.Items(x)) = tbIllness.Text Then
                MsgBox("Illness already exists. Change the name or edit the information")
                db.Close()
                Exit Sub
            End If
        Next

        ' OleDb binds parameters by position, so the AddWithValue calls must follow the table's
        ' column order: seven values, the literal 'No' as the eighth column, then the ninth value.
        Dim str As String = "INSERT INTO Illness VALUES (?, ?, ?, ?, ?, ?, ?, 'No', ?)"
        Dim cmd As New OleDbCommand(str, db)
        cmd.Parameters.AddWithValue("@Family", strFamily)
        cmd.Parameters.AddWithValue("@Illness", tbIllness.Text)
        cmd.Parameters.AddWithValue("@Doctor", tbDoctor.Text)
        cmd.Parameters.AddWithValue("@Notes", rtbNotes.Text)
        cmd.Parameters.AddWithValue("@SecondDoctor", tbSDoctor.Text)
        cmd.Parameters.AddWithValue("@ThirdDoctor", tbTDoctor.Text)
        ' Both date parameters take the same label text, so a new record's two dates always match.
        cmd.Parameters.AddWithValue("@DateAdded", lblDate.Text)
        cmd.Parameters.AddWithValue("@LastDate", lblDate.Text)
        cmd.ExecuteNonQuery()
        ' Adding the name to the list lets the duplicate check catch it on a later Submit without
        ' reloading.
        lbName.Items.Add(tbIllness.Text)
        tbIllness.Text = ""
        tbDoctor.Text = ""
        rtbNotes.Clear()
        tbSDoctor.Text = ""
        tbTDoctor.Text = ""
        lblDate.Text = Today
        db.Close()
    End Sub

    Private Sub btnClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClear.Click
        tbIllness.Text = ""
        tbDoctor.Text = ""
        rtbNotes.Clear()
        tbSDoctor.Text = ""
        tbTDoctor.Text = ""
        lblDate.Text = Today
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Main is focused before this form closes, as when no family member is defined.
        Main.Focus()
        Me.Close()
    End Sub
End Class
