' Lists one family's appointments that are not marked deleted, shows the details of a chosen one,
' and marks it deleted in the Access database. Load reads the family name from Family.txt into
' strFamily, which every query filters on. Selecting a date fills the text boxes and records its
' list position in indexsel. Delete then uses those text box values to find the row, and indexsel
' to drop the list entry. Each handler opens and closes its own connection.
Imports System.Data.OleDb

Public Class DA
    ''' <summary>
    ''' The database path has no folder, so it is resolved against the process's current directory.
    ''' </summary>
    Dim strCS As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=Doctor.mdb"
    Dim strFamily As String
    ''' <summary>
    ''' List position recorded on selection, so delete removes the same entry from lbName.
    ''' </summary>
    Dim indexsel As Integer

    Private Sub DA_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        tbDoctor.Text = ""
        tbAdd.Text = ""
        tbDate.Text = ""
        tbTime.Text = ""
        tbPhone.Text = ""
        tbReason.Text = ""
        lblDate.Text = ""

        ' The whole file text, including any trailing line break, becomes strFamily, so "none"
        ' matches only when the file holds exactly that text.
        getstrFamily()
        If strFamily = "none" Then
            MsgBox("Sorry No Family Member Defined")
            Main.Focus()
            Me.Close()
            Exit Sub
        End If

        Dim myConnection As New OleDbConnection(strCS)
        myConnection.Open()
        ' One list entry is added per open appointment, so two appointments on the same date
        ' appear as two identical entries.
        Dim myCommand As New OleDbCommand("SELECT Date FROM Appointments WHERE Family=? AND Delete='No'", myConnection)
        myCommand.Parameters.AddWithValue("@Family", strFamily)
        Dim myReader As OleDbDataReader = myCommand.ExecuteReader

        While myReader.Read
            lbName.Items.Add(myReader("Date"))
        End While
        myReader.Close()
        myConnection.Close()
    End Sub

    Private Sub getstrFamily()
        Dim oFilestream As IO.FileStream
        oFilestream = New IO.FileStream("Family.txt", IO.FileMode.Open, IO.FileAccess.Read)
        Dim oStreamreader As New IO.StreamReader(oFilestream)
        strFamily = oStreamreader.ReadToEnd
        oStreamreader.Close()
    End Sub

    Private Sub lbName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbName.SelectedIndexChanged
        ' A cleared selection gives -1 and leaves the fields as they are.
        If lbName.SelectedIndex < 0 Then Exit Sub

        indexsel = lbName.SelectedIndex

        Dim myConnection As New OleDbConnection(strCS)
        myConnection.Open()
        ' The family's rows are queried again rather than looked up by list position. With two
        ' appointments on one date, the first matching row from the reader is shown whichever
        ' entry was picked.
        Dim myCommand As New OleDbCommand("SELECT * FROM Appointments WHERE Family=? AND Delete='No'", myConnection)
        myCommand.Parameters.AddWithValue("@Family", strFamily)
        Dim myReader As OleDbDataReader = myCommand.ExecuteReader

        While myReader.Read
            ' The row's date and the selected date text are compared, and the first match fills the
            ' fields.
            If CStr(myReader("Date")) = lbName.SelectedItem.ToString Then
                tbDoctor.Text = myReader("Doctor").ToString
                tbAdd.Text = myReader("Address").ToString
                tbDate.Text = myReader("Date")
                tbTime.Text = myReader("Time").ToString
                tbPhone.Text = myReader("Phone").ToString
                tbReason.Text = myReader("Reason").ToString
                ' Shows today's date, not the appointment's.
                lblDate.Text = Today()
                Exit While
            End If
        End While
        myReader.Close()
        myConnection.Close()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Main.Focus()

        Me.Close()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' With no appointment selected there is nothing to delete.
        If lbName.SelectedIndex < 0 Then Exit Sub
        Dim myConnection As New OleDbConnection(strCS)
        myConnection.Open()

        ' The eight SET values come first and the three WHERE values last, matching the order of
        ' the Add calls below. The row keeps its ID and is marked deleted. Every open row with this
        ' family, doctor and date text is updated.
        Dim strUpdate As String = _
                   "UPDATE [Appointments] SET [Family] = ?" & _
                   ", [Doctor] = ?, [Address] = ?" & _
                   ", [Date] = ?, [Time] = ?" & _
                   ", [Phone] = ?, [Reason] = ?" & _
                   ", [DateAdded] = ?, [Delete] = 'Yes'" & _
                   " WHERE Family = ? AND Delete = '" & "No" & "' AND Doctor = ? AND Date = ?"
        Dim myCommand As New OleDbCommand(strUpdate, myConnection)
        ' OleDb binds ? markers by position and ignores these names, so the order of the Add calls
        ' must follow the SQL.
        myCommand.Parameters.AddWithValue("@Family", strFamily)
        myCommand.Parameters.AddWithValue("@Doctor", tbDoctor.Text)
        myCommand.Parameters.AddWithValue("@Address", tbAdd.Text)
        myCommand.Parameters.AddWithValue("@Date", tbDate.Text)
        myCommand.Parameters.AddWithValue("@Time", tbTime.Text)
        myCommand.Parameters.AddWithValue("@Phone", tbPhone.Text)
        myCommand.Parameters.AddWithValue("@Reason", tbReason.Text)
        ' DateAdded is overwritten with today's date as text.
        myCommand.Parameters.AddWithValue("@DateAdded", CStr(Today()))
        myCommand.Parameters.AddWithValue("@WhereFamily", strFamily)
        myCommand.Parameters.AddWithValue("@WhereDoctor", tbDoctor.Text)
        myCommand.Parameters.AddWithValue("@WhereDate", tbDate.Text)
        myCommand.ExecuteNonQuery()

        ' Only the selected list entry is removed, even when the update marked several rows.
        lbName.Items.RemoveAt(indexsel)

        tbDoctor.Text = ""
        tbAdd.Text = ""
        tbDate.Text = ""
        tbTime.Text = ""
        tbPhone.Text = ""
        tbReason.Text = ""
        lblDate.Text = ""

        myConnection.Close()
    End Sub
End Class
