' Lets the user view and edit one family member's illness records in an Access database through
' Jet OLE DB. On load, the form reads the member's name from Family.txt into strFamily, which then
' filters every query, and lists that member's illnesses not marked deleted. Picking a list entry
' fills the edit fields from the matching row. Submit checks that the name stays unique, updates
' the row, and renames the list entry to match.
Imports System.Data.OleDb
Imports System.IO
Public Class EI
    Dim strCS As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=Doctor.mdb"
    Dim strFamily As String

    Private Sub EI_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        tbIllness.Text = ""
        tbDoctor.Text = ""
        rtbNotes.Clear()
        tbSDoctor.Text = ""
        tbTDoctor.Text = ""
        lblDate.Text = Today
        getstrFamily()
        ' A family file holding "none" means no member is chosen, so the form shuts at once
        ' without touching the database.
        If strFamily = "none" Then
            MsgBox("Sorry No Family Member Defined")
            Main.Focus()
            Me.Close()
        Else
            Dim conn As OleDbConnection = New OleDbConnection(strCS)
            Dim cmd As OleDbCommand
            conn.Open()
            cmd = New OleDbCommand("SELECT Illness FROM Illness WHERE Family=? AND Delete = 'No'", conn)
            cmd.Parameters.AddWithValue("@Family", strFamily)
            Dim dr As OleDbDataReader = cmd.ExecuteReader
            While dr.Read
                lbName.Items.Add(dr.Item("Illness"))
            End While
            dr.Close()
            conn.Close()
        End If
    End Sub

    Private Sub getstrFamily()
        ' The path is relative to the working directory, and ReadToEnd keeps the whole text, so
        ' any trailing line break becomes part of strFamily and of every Family comparison.
        Dim fsGF As New System.IO.FileStream("Family.txt", FileMode.Open, FileAccess.Read)
        Dim srGF As New System.IO.StreamReader(fsGF)
        strFamily = srGF.ReadToEnd
        srGF.Close()
    End Sub

    Private Sub lbName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbName.SelectedIndexChanged
        Dim conn As OleDbConnection = New OleDbConnection(strCS)
        Dim cmd As OleDbCommand
        conn.Open()
        cmd = New OleDbCommand("SELECT * FROM Illness WHERE Family=? AND Delete='No'", conn)
        cmd.Parameters.AddWithValue("@Family", strFamily)
        Dim dr As OleDbDataReader = cmd.ExecuteReader
        While dr.Read
            ' The query returns all of the family's rows, so the picked row is found here by name;
            ' the first match wins and Exit While ends the scan.
            If CStr(dr.Item("Illness")) = lbName.SelectedItem.ToString Then
                tbIllness.Text = CStr(dr.Item("Illness"))
                tbDoctor.Text = dr.Item("Doctor").ToString
                rtbNotes.Clear()
                rtbNotes.Text = dr.Item("Notes").ToString
                tbSDoctor.Text = dr.Item("SecondDoctor").ToString
                tbTDoctor.Text = dr.Item("ThirdDoctor").ToString
                lblDate.Text = Today
                Exit While
            End If
        End While
        dr.Close()
        conn.Close()
    End Sub

    Private Sub btnSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSubmit.Click
        Dim conn As OleDbConnection = New OleDbConnection(strCS)
        conn.Open()
        Dim icount As Integer = 0
        ' The picked entry and the other entries equal to the entered illness must come to exactly
        ' one, so the picked illness may keep its name or take a new one, but not another's. With
        ' none picked, exactly one entry must equal it; more would update every duplicate row.
        For i As Integer = 0 To lbName.Items.Count - 1
            ' For example, with items A, B, C, B picked and "A" typed, A matches and B is picked,
            ' giving 2, which is rejected; typing "D" counts only B, giving 1, which is accepted.
            If CStr(lbName.Items.Item(i)) = tbIllness.Text OrElse i = lbName.SelectedIndex Then icount += 1
        Next
        If icount <> 1 Then
            MsgBox("Not editing, just one of the same illness allowed")
            conn.Close()
            Exit Sub
        End If
        Dim strSave As String
        ' OLE DB binds "?" markers by position, not by name, so the parameters below must be added
        ' in this exact order.
        strSave = "UPDATE [Illness] SET [Family] = ?, [Illness] = ?, [Doctor] = ?, [Notes] = ?, [SecondDoctor] = ?, [ThirdDoctor] = ?, [Date] = ? WHERE Family = ? AND Illness = ? AND Delete = 'No'"
        Dim cmd As New OleDbCommand(strSave, conn)
        cmd.Parameters.AddWithValue("@Family", strFamily)
        cmd.Parameters.AddWithValue("@Illness", tbIllness.Text)
        cmd.Parameters.AddWithValue("@Doctor", tbDoctor.Text)
        cmd.Parameters.AddWithValue("@Notes", rtbNotes.Text)
        cmd.Parameters.AddWithValue("@SecondDoctor", tbSDoctor.Text)
        cmd.Parameters.AddWithValue("@ThirdDoctor", tbTDoctor.Text)
        cmd.Parameters.AddWithValue("@Date", CStr(Today))
        cmd.Parameters.AddWithValue("@WhereFamily", strFamily)
        ' With a pick, the WHERE clause uses the old name so a rename finds its row; with none,
        ' the typed name must already exist.
        cmd.Parameters.AddWithValue("@WhereIllness", If(lbName.SelectedIndex < 0, tbIllness.Text, lbName.SelectedItem))
        cmd.ExecuteNonQuery()
        ' Keeps the list in step with the renamed row, so later picks and uniqueness counts see
        ' the new name.
        If lbName.SelectedIndex >= 0 Then lbName.Items(lbName.SelectedIndex) = tbIllness.Text
        tbIllness.Text = ""
        tbDoctor.Text = ""
        rtbNotes.Clear()
        tbSDoctor.Text = ""
        tbTDoctor.Text = ""
        lblDate.Text = Today
        conn.Close()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Main.Focus()
        Me.Close()
    End Sub
End Class
