' Shows one family's illness records from the Access database Doctor.mdb and lets the user mark a
' record deleted. On load, the form reads the family name from Family.txt into strFamily, and
' every query then filters on it. It also fills the list with the illness names whose Delete flag
' is 'No'. Selecting a name loads that record's fields into the text boxes. Delete then flags the
' row by the text in tbIllness.
Imports System.Data.OleDb
Imports System.IO
Public Class DI
    Dim strCS As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=Doctor.mdb"
    ''' <summary>
    ''' Set by getstrFamily during load, before any query runs; every handler uses it as the Family
    ''' filter.
    ''' </summary>
    Dim strFamily As String

    Private Sub DI_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'clear fields
        tbIllness.Text = ""
        tbDoctor.Text = ""
        rtbNotes.Clear()
        tbSDoctor.Text = ""
        tbTDoctor.Text = ""
        lblDate.Text = Today

        'Get Family
        getstrFamily()
        ' The whole file content must equal "none" exactly, so extra characters such as a trailing
        ' line break make it a real family name.
        If strFamily = "none" Then
            MsgBox("Sorry No Family Member Defined")
            Main.Focus()
            Me.Close()
            Exit Sub
        End If

        'Declare and Connect to Database
        Dim cmd As OleDbCommand
        Dim conn As New OleDbConnection(strCS)

        'Populate Listbox
        conn.Open()
        ' OleDb binds ? placeholders by position, not by the parameter name given.
        cmd = New OleDbCommand("SELECT Illness FROM Illness WHERE Family=? AND Delete='No'", conn)
        cmd.Parameters.AddWithValue("@Family", strFamily)
        Dim dbreader As OleDbDataReader = cmd.ExecuteReader
        While dbreader.Read()
            lbName.Items.Add(dbreader.Item("Illness"))
        End While
        dbreader.Close()
        conn.Close()
    End Sub
    ''' <summary>
    ''' Reads all of Family.txt, resolved against the working directory; a missing file makes
    ''' FileStream throw.
    ''' </summary>
    Private Sub getstrFamily()
        Dim fsFamily As New FileStream("Family.txt", FileMode.Open, FileAccess.Read)
        Dim infilereader As New StreamReader(fsFamily)
        strFamily = infilereader.ReadToEnd()
        infilereader.Close()
    End Sub

    Private Sub lbName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbName.SelectedIndexChanged
        'If no name is picked, exit the subroutine.  DB connection, 
        ' queries, etc. are all handled toward the bottom of the 
        ' selected index function.
        If lbName.SelectedIndex < 0 Then
            Exit Sub
        End If


        'Declare and Connect to Database
        Dim conn As New OleDbConnection(strCS)
        conn.Open()

        ' The query returns every undeleted row for the family, so the loop below picks the row by
        ' comparing illness names.
        Dim cmd As OleDbCommand = New OleDbCommand("SELECT * FROM Illness WHERE Family=? AND Delete = 'No'", conn)
        cmd.Parameters.AddWithValue("@Family", strFamily)
        Dim dbreader As OleDbDataReader = cmd.ExecuteReader
        While dbreader.Read
            ' If two rows share an illness name, the first one read fills the fields.
            If CStr(dbreader("Illness")) = lbName.SelectedItem.ToString Then
                tbIllness.Text = dbreader("Illness")
                tbDoctor.Text = dbreader("Doctor").ToString
                rtbNotes.Clear()
                rtbNotes.Text = dbreader("Notes").ToString
                tbSDoctor.Text = dbreader("SecondDoctor").ToString
                tbTDoctor.Text = dbreader("ThirdDoctor").ToString
                ' Shows today's date rather than the stored Date column.
                lblDate.Text = Today
                Exit While
            End If
        End While
        dbreader.Close()
        conn.Close()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Main.Focus()
        Me.Close()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        'Declare and Connect to Database
        Dim cmd As OleDbCommand
        Dim i As Integer
        Dim strQuery As String
        Dim conn As New OleDbConnection(strCS)
        conn.Open()

        'Set the value of sql command
        strQuery = "UPDATE [Illness] SET [Family] = ?, [Illness] = ?, [Doctor] = ?, [Notes] = ?, [SecondDoctor] = ?, [ThirdDoctor] = ?, [Date] = ?, [Delete] = 'Yes' WHERE Family = ? AND Illness = ? AND Delete = 'No'"
        cmd = New OleDbCommand(strQuery, conn)
        cmd.Parameters.AddWithValue("@Family", strFamily)
        cmd.Parameters.AddWithValue("@Illness", tbIllness.Text)
        cmd.Parameters.AddWithValue("@Doctor", tbDoctor.Text)
        cmd.Parameters.AddWithValue("@Notes", rtbNotes.Text)
        cmd.Parameters.AddWithValue("@SecondDoctor", tbSDoctor.Text)
        cmd.Parameters.AddWithValue("@ThirdDoctor", tbTDoctor.Text)
        ' Today is converted to text before it is stored.
        cmd.Parameters.AddWithValue("@Date", CStr(Today))
        cmd.Parameters.AddWithValue("@WhereFamily", strFamily)
        cmd.Parameters.AddWithValue("@WhereIllness", tbIllness.Text)
        cmd.ExecuteNonQuery()

        'remove this item from the listbox
        For i = 0 To lbName.Items.Count - 1
            If CStr(lbName.Items(i)) = tbIllness.Text Then
                lbName.Items.RemoveAt(i)
                Exit For
            End If
        Next

        'clear the fields
        tbIllness.Text = ""
        tbDoctor.Text = ""
        rtbNotes.Clear()
        tbSDoctor.Text = ""
        tbTDoctor.Text = ""
        lblDate.Text = Today

        'Close connection
        conn.Close()
    End Sub
End Class
