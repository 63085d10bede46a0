' Lists one family member's medications from an Access database, fills the detail fields when one
' is picked, and writes edits back. On load, the family name is read from Family.txt into
' strFamily, which every query then uses together with the connection string strCS. The load
' closes the form when that name is "none". Picking an entry rereads that family's rows and copies
' the first one whose name matches. Submit checks the edited name against the list, updates the
' stored row found by its old name, then renames the list entry and clears the fields.
Imports System.Data.OleDb
Imports System.IO
Public Class EM
    ''' <summary>
    ''' Each handler that queries opens its own connection with this string and closes it before
    ''' returning.
    ''' </summary>
    Dim strCS As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=Doctor.mdb"
    ''' <summary>
    ''' Set by getstrFamily and used as the Family filter in every query and as the Family value
    ''' written by the update.
    ''' </summary>
    Dim strFamily As String
    Private Sub EM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        tbMed.Text = ""
        tbDosage.Text = ""
        rtbNotes.Clear()
        tbDoctor.Text = ""
        tbPharmacy.Text = ""
        lblDate.Text = ""
        ' Must run before the query below, which filters on strFamily.
        getstrFamily()
        If strFamily = "none" Then
            MsgBox("Sorry No Family Member Defined")
            Main.Focus()
            Me.Close()
        Else
            Dim cmd As OleDbCommand
            Dim cn As OleDbConnection = New OleDbConnection(strCS)
            Dim dr As OleDbDataReader
            cn.Open()
            ' Only names are loaded here; the details are fetched again on each pick.
            cmd = New OleDbCommand("SELECT Medication FROM Medication WHERE Family=? AND Delete = 'No'", cn)
            cmd.Parameters.AddWithValue("@Family", strFamily)
            dr = cmd.ExecuteReader()
            While dr.Read()
                lbName.Items.Add(dr.Item("Medication"))
            End While
            dr.Close()
            cn.Close()
        End If
    End Sub
    Private Sub getstrFamily()
        ' The whole file content, unchanged, becomes the family name.
        Dim fStream As New FileStream("Family.txt", FileMode.Open, FileAccess.Read)
        Dim sReader As New StreamReader(fStream)
        strFamily = sReader.ReadToEnd()
        sReader.Close()
    End Sub
    Private Sub lbName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbName.SelectedIndexChanged
        Dim cmd As OleDbCommand
        Dim cn As OleDbConnection = New OleDbConnection(strCS)
        Dim dr As OleDbDataReader
        cn.Open()
        cmd = New OleDbCommand("SELECT * FROM Medication WHERE Family=? AND Delete='No'", cn)
        cmd.Parameters.AddWithValue("@Family", strFamily)
        dr = cmd.ExecuteReader()
        While dr.Read()
            ' Rows are matched by name here in code rather than in the SQL. The first match fills
            ' the fields and ends the loop, so with duplicate names only the first row is shown.
            If CStr(dr.Item("Medication")) = lbName.SelectedItem.ToString() Then
                tbMed.Text = dr.Item("Medication")
                tbDosage.Text = dr.Item("Dosage").ToString
                rtbNotes.Clear()
                rtbNotes.Text = dr.Item("Notes").ToString
                tbDoctor.Text = dr.Item("Doctor").ToString
                tbPharmacy.Text = dr.Item("Pharmacy").ToString
                lblDate.Text = dr.Item("Date").ToString
                Exit While
            End If
        End While
        dr.Close()
        cn.Close()
    End Sub
    Private Sub btnSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSubmit.Click
        Dim cn As OleDbConnection
        Dim cmd As OleDbCommand
        Dim count As Integer
        Dim strSQL As String
        cn = New OleDbConnection(strCS)
        cn.Open()
        ' Counts the picked entry and the other entries equal to the edited name. The update runs
        ' only when that is exactly one, so the picked medication may keep its name or take a new
        ' one, but not another's. With none picked, the name must match exactly one entry.
        For i = 0 To lbName.Items.Count - 1
            ' Example: with list A, B, C and B picked, typing C counts B and C, giving 2 and a
            ' refusal, while typing D counts only B, giving 1.
            If CStr(lbName.Items(i)) = tbMed.Text OrElse i = lbName.SelectedIndex Then
                count += 1
            End If
        Next
        If count <> 1 Then
            MsgBox("Not editing, just one of the same medication allowed")
            cn.Close()
        Else
            strSQL = "UPDATE [Medication] " & _
                    "SET " & _
                    "[Family] = ?, " & _
                    "[Medication] = ?, " & _
                    "[Dosage] = ?, " & _
                    "[Notes] = ?, " & _
                    "[Doctor] = ?, " & _
                    "[Pharmacy] = ?, " & _
                    "[Date] = ? " & _
                    "WHERE Family = ? AND Delete = 'No' AND Medication = ?"
            cmd = New OleDbCommand(strSQL, cn)
            ' OleDb binds ? placeholders by position, so these adds must stay in the same order as
            ' the placeholders; the parameter names play no part in matching.
            cmd.Parameters.AddWithValue("@Family", strFamily)
            cmd.Parameters.AddWithValue("@Medication", tbMed.Text)
            cmd.Parameters.AddWithValue("@Dosage", tbDosage.Text)
            cmd.Parameters.AddWithValue("@Notes", rtbNotes.Text)
            cmd.Parameters.AddWithValue("@Doctor", tbDoctor.Text)
            cmd.Parameters.AddWithValue("@Pharmacy", tbPharmacy.Text)
            ' Writes today's date as text in the current culture's short date format, replacing
            ' whatever date was stored.
            cmd.Parameters.AddWithValue("@Date", CStr(Today))
            cmd.Parameters.AddWithValue("@WhereFamily", strFamily)
            ' The WHERE uses the picked entry's stored name, or the typed one when none is picked.
            cmd.Parameters.AddWithValue("@WhereMedication", If(lbName.SelectedIndex < 0, tbMed.Text, lbName.SelectedItem))
            cmd.ExecuteNonQuery()
            ' Keeps the list in step with the renamed row, since a later pick matches rows by this
            ' name text.
            If lbName.SelectedIndex >= 0 Then lbName.Items(lbName.SelectedIndex) = tbMed.Text
            tbMed.Text = ""
            tbDosage.Text = ""
            rtbNotes.Clear()
            tbDoctor.Text = ""
            tbPharmacy.Text = ""
            lblDate.Text = ""
            cn.Close()
        End If
    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Main.Focus()
        Me.Close()
    End Sub

End Class
