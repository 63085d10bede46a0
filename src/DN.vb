' Lists one family member's notes from the Jet/Access database Doctor.mdb, shows the note picked
' in the list and marks notes as deleted. The family name is read from Family.txt when the form
' loads and kept in strFamily, which filters every later query. Deleting never removes a row; it
' sets the Delete column to 'Yes' and stamps the date, and listing and viewing read only rows
' whose Delete is 'No'.
Imports System.Data.OleDb
Public Class DN
    Dim strCS As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=Doctor.mdb"
    Dim strFamily As String

    Private Sub DN_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        tbTitle.Text = ""
        rtbNotes.Clear()
        lblDate.Text = Today

        Call getstrFamily()
        ' ReadToEnd returns the file's full text, so this matches only when the file holds exactly
        ' "none", with no trailing newline or spaces.
        If strFamily = "none" Then
            MsgBox("Sorry No Family Member Defined")
            Main.Focus()
            Me.Close()
            Exit Sub
        End If

        Dim conn As New OleDbConnection(strCS)
        conn.Open()
        Dim cmd As OleDbCommand = New OleDbCommand("SELECT Title FROM Notes WHERE Family=? AND Delete='No'", conn)
        cmd.Parameters.AddWithValue("?", strFamily)
        Dim Reader As OleDbDataReader = cmd.ExecuteReader
        While Reader.Read()
            lbName.Items.Add(Reader("Title"))
        End While
        Reader.Close()
        conn.Close()
    End Sub

    Private Sub getstrFamily()
        Dim fs As New IO.FileStream("Family.txt", IO.FileMode.Open, IO.FileAccess.Read)
        Dim txtreader As IO.StreamReader = New IO.StreamReader(fs)
        strFamily = txtreader.ReadToEnd()
        txtreader.Close()
    End Sub

    Private Sub lbName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbName.SelectedIndexChanged
        Dim strTitle As String

        ' Removing an item in btnDelete_Click can raise this event with no selection, so these
        ' guards stop a lookup with nothing picked.
        If lbName.Items.Count = 0 Then Exit Sub

        If lbName.SelectedIndex < 0 Then Exit Sub

        Dim conn As New OleDbConnection(strCS)
        conn.Open()

        ' All active notes of the family are read again and compared by title here, so when two
        ' active notes share a title, the first row returned is the one shown.
        Dim cmd As OleDbCommand = New OleDbCommand("SELECT * FROM Notes WHERE Family=? AND Delete = 'No'", conn)
        cmd.Parameters.AddWithValue("?", strFamily)
        Dim Reader As OleDbDataReader = cmd.ExecuteReader
        While Reader.Read()
            strTitle = Reader("Title")
            If strTitle = lbName.SelectedItem.ToString() Then
                tbTitle.Text = Reader("Title")
                rtbNotes.Clear()
                rtbNotes.Text = Reader("Notes").ToString

                ' The label shows today's date, not a date stored with the note.
                lblDate.Text = Today
                Exit While
            End If
        End While

        Reader.Close()
        conn.Close()

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Main.Focus()
        Me.Close()
    End Sub
    
    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDelete.Click
        Dim i As Integer

        ' The picked note's title is the key, whatever the title box was edited to.
        If lbName.SelectedIndex >= 0 Then tbTitle.Text = CStr(lbName.SelectedItem)

        Dim conn As New OleDbConnection(strCS)
        conn.Open()

        Dim strSQL As String = "UPDATE [Notes] SET [Date] = ?, [Delete] = 'Yes' WHERE Family = ? AND Title = ? AND Delete = 'No'"

        Dim cmdd As OleDbCommand = New OleDbCommand(strSQL, conn)
        ' OleDb parameters bind by position, so they must be added in the order of the ? marks:
        ' date, family, title.
        cmdd.Parameters.AddWithValue("?", CStr(Today))
        cmdd.Parameters.AddWithValue("?", strFamily)
        ' The title box now holds the picked note's title; every active note with that title is
        ' marked.
        cmdd.Parameters.AddWithValue("?", tbTitle.Text)

        cmdd.ExecuteNonQuery()

        ' Only the first list entry with this title is removed, even when the UPDATE marked
        ' several rows.
        For i = 0 To lbName.Items.Count - 1
            If CStr(lbName.Items(i)) = tbTitle.Text Then
                lbName.Items.RemoveAt(i)
                Exit For
            End If
        Next i

        tbTitle.Text = ""
        rtbNotes.Clear()
        lblDate.Text = Today

        conn.Close()

    End Sub
End Class
