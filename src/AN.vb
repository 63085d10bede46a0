' Manages text notes for one family member, kept in the Notes table of Doctor.mdb. On load, the
' member name is read from Family.txt into strFamily, and every query and insert filters or tags
' rows by it. The list box is filled with titles of rows whose Delete column is 'No'. Selecting a
' title re-reads those rows and shows the matching note. Submitting adds a new row and its title
' to the list, and each handler opens and closes its own connection.
Imports System.IO
Imports System.Data.OleDb

Public Class AN

    Private strCS As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=Doctor.mdb"
    ''' <summary>
    ''' The member name shared by every handler; only getstrFamily sets it during load, so the other
    ''' handlers rely on load having run.
    ''' </summary>
    Private strFamily As String

    Private Sub AN_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        tbTitle.Text = ""
        rtbNotes.Clear()
        lblDate.Text = Today
        getstrFamily()
        ' Compared with the whole file text as read; on a match the form closes before any
        ' database access.
        If strFamily = "none" Then
            MsgBox("Sorry No Family Member Defined")
            Main.Focus()
            Me.Close()
            Exit Sub
        End If
        Dim cnADO As New OleDbConnection(strCS)
        Dim cmdADO As OleDbCommand
        Dim drADO As OleDbDataReader
        cnADO.Open()
        cmdADO = New OleDbCommand("SELECT Title FROM Notes WHERE Family=? AND Delete = 'No'", cnADO)
        ' OleDb binds parameters by position, not by name, so each "?" takes the next value added.
        cmdADO.Parameters.AddWithValue("?", strFamily)
        drADO = cmdADO.ExecuteReader
        Do While drADO.Read
            LBName.Items.Add(drADO("Title"))
        Loop
        drADO.Close()
        cnADO.Close()
    End Sub
    Private Sub getstrFamily()
        Dim fs As New FileStream("Family.txt", FileMode.Open, FileAccess.Read)
        Dim sr As New StreamReader(fs)
        strFamily = sr.ReadToEnd
        sr.Close()
    End Sub

    Private Sub lbName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LBName.SelectedIndexChanged
        'when the list changes
        Dim cnADO As New OleDbConnection(strCS)
        Dim cmdADO As OleDbCommand
        Dim drADO As OleDbDataReader
        cnADO.Open()
        cmdADO = New OleDbCommand("SELECT * FROM Notes WHERE Family=? AND Delete='No'", cnADO)
        cmdADO.Parameters.AddWithValue("?", strFamily)
        drADO = cmdADO.ExecuteReader
        Do While drADO.Read
            ' Matching is done here rather than in SQL; the first row whose title equals the
            ' selection wins.
            If CStr(drADO("Title")) = LBName.SelectedItem.ToString Then
                tbTitle.Text = drADO("Title")
                rtbNotes.Clear()
                rtbNotes.Text = drADO("Notes").ToString
                ' Shows today's date, not a date stored with the note.
                lblDate.Text = Today
                Exit Do
            End If
        Loop
        drADO.Close()
        cnADO.Close()

    End Sub

    
    Private Sub btnSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSubmit.Click

        Dim cnADO As New OleDbConnection(strCS)
        Dim cmdADO As OleDbCommand
        Dim strsql As String
        cnADO.Open()
        Dim index As Integer = 0
        'check if exists
        For index = 0 To LBName.Items.Count - 1
            ' A case-sensitive exact comparison with the listed titles, so "Flu" is blocked by
            ' "Flu" but not by "flu".
            If CStr(LBName.Items(index)) = tbTitle.Text Then
                MsgBox("Note already exists. Change the title")
                cnADO.Close()
                Exit Sub
            End If
        Next
        ' Values fill the table's columns in their defined order; 'No' marks the row as not
        ' deleted, and the date label's text is supplied twice.
        strsql = "INSERT INTO Notes VALUES (?, ?, ?, ?, 'No', ?)"
        cmdADO = New OleDbCommand(strsql, cnADO)
        cmdADO.Parameters.AddWithValue("?", strFamily)
        cmdADO.Parameters.AddWithValue("?", tbTitle.Text)
        cmdADO.Parameters.AddWithValue("?", rtbNotes.Text)
        cmdADO.Parameters.AddWithValue("?", lblDate.Text)
        cmdADO.Parameters.AddWithValue("?", lblDate.Text)
        cmdADO.ExecuteNonQuery()
        ' Adding the title here keeps the duplicate check above current without reloading the
        ' list.
        LBName.Items.Add(tbTitle.Text)
        tbTitle.Text = ""
        rtbNotes.Clear()
        lblDate.Text = Today
        cnADO.Close()
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        tbTitle.Text = ""
        rtbNotes.Clear()
        lblDate.Text = Today
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Main.Focus()
        Me.Close()
    End Sub
End Class
