Imports System.Data.OleDb
Imports System.IO

''' <summary>
''' Edits the non-deleted appointments of the family member named in Family.txt.
''' </summary>
Public Class EA
    Dim strCS As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=Doctor.mdb"
    Dim strFamily As String
    Dim intID As Integer = -1

    Private Sub EA_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        tbDoctor.Text = ""
        tbAdd.Text = ""
        tbDate.Text = ""
        tbTime.Text = ""
        tbPhone.Text = ""
        tbReason.Text = ""
        lblDate.Text = ""

        getstrFamily()

        ' The comparison is exact and case-sensitive against the whole file text, including any
        ' trailing line break.
        If strFamily = "none" Then
            MsgBox("Sorry No Family Member Defined")

            'Return the focus to the Main form
            Main.Focus()

            'Close the Edit form
            Me.Close()

            'Get out of this routine
            Exit Sub
        End If

        'Reading in each Date found in the database
        Dim cmd As OleDbCommand
        Dim dread As OleDbDataReader
        Dim cn As New OleDbConnection(strCS)
        cn.Open()

        'Create a command object for fetching all appointment dates from database
        cmd = New OleDbCommand("SELECT Date FROM Appointments WHERE Family=? AND Delete = 'No'", cn)
        ' Supplies the single ? placeholder with the family name.
        cmd.Parameters.AddWithValue("?", strFamily)

        'Create a data reader object for using to loop through recrods
        dread = cmd.ExecuteReader

        'Loop through all records and add the field contents to the list box one by one
        While dread.Read
            lbName.Items.Add(dread("Date"))
        End While

        'Close reader and connection
        dread.Close()
        cn.Close()
    End Sub
    Private Sub getstrFamily()
        Dim fs As FileStream
        Dim sr As StreamReader
        ' Family.txt is opened relative to the working directory; if it is missing, the open
        ' throws and this form does not catch it.
        fs = New FileStream("Family.txt", FileMode.Open, FileAccess.Read)
        sr = New StreamReader(fs)
        strFamily = sr.ReadToEnd
        sr.Close()
    End Sub

    Private Sub lbName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbName.SelectedIndexChanged
        'Connect to the database, prepare to get data to confirm
        Dim cmd As OleDbCommand
        Dim dread As OleDbDataReader

        Dim cn As New OleDbConnection(strCS)
        cn.Open()

        'Find the Doctor record that is currently selected in the list box

        'Create a command object for fetching data
        cmd = New OleDbCommand("SELECT * FROM Appointments WHERE Family=? AND Delete='No'", cn)
        cmd.Parameters.AddWithValue("?", strFamily)

        'Create a data reader object for using to loop through recrods
        dread = cmd.ExecuteReader

        'Loop through all records (only one record), and look for matching record in the list (selected item)
        While dread.Read
            ' Only the first row whose Date text equals the selected item fills the form.
            If CStr(dread("Date")) = lbName.SelectedItem.ToString Then
                'Match found, close the reader and fill in the form fields
                tbDoctor.Text = dread("Doctor").ToString
                tbAdd.Text = dread("Address").ToString
                tbDate.Text = dread("Date")
                tbTime.Text = dread("Time").ToString
                tbPhone.Text = dread("Phone").ToString
                tbReason.Text = dread("Reason").ToString
                ' Submit saves to this row, found by its stored ID.
                intID = dread("ID")
                ' Shows today's date, not the stored DateAdded value.
                lblDate.Text = Today
                Exit While
            End If
        End While

        'Close reader and connection
        dread.Close()
        cn.Close()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        'Return the focus the the Main form
        Main.Focus()

        'Close the current form Edit
        Me.Close()
    End Sub

    Private Sub btnSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSubmit.Click
        'Conect to the database and record the updates
        Dim cmd As OleDbCommand
        Dim strUpdate As String
        Dim cn As New OleDbConnection(strCS)
        cn.Open()

        'Create an update SQL query command
        strUpdate = ("UPDATE [Appointments] SET [Family] = ?, [Doctor] = ?, [Address] = ?, [Date] = ?, [Time] = ?" & _
            ", [Phone] = ?, [Reason] = ?, [DateAdded] = ? WHERE Family = ? AND Delete = 'No' AND ID = ?")

        'Create a command that updates this record with the form fields
        cmd = New OleDbCommand(strUpdate, cn)
        ' OleDb ignores parameter names and binds by position, so these values must stay in the
        ' same order as the ? marks in strUpdate.
        cmd.Parameters.AddWithValue("?", strFamily)
        cmd.Parameters.AddWithValue("?", tbDoctor.Text)
        cmd.Parameters.AddWithValue("?", tbAdd.Text)
        cmd.Parameters.AddWithValue("?", tbDate.Text)
        cmd.Parameters.AddWithValue("?", tbTime.Text)
        cmd.Parameters.AddWithValue("?", tbPhone.Text)
        cmd.Parameters.AddWithValue("?", tbReason.Text)
        ' DateAdded is stored as text in the current culture's short date format.
        cmd.Parameters.AddWithValue("?", CStr(Today))
        ' The row is the selected appointment, found by its stored ID, so a changed doctor or date
        ' is saved to it; the row keeps its ID.
        cmd.Parameters.AddWithValue("?", strFamily)
        cmd.Parameters.AddWithValue("?", CStr(intID))

        'Perform the sql query by executing the command
        cmd.ExecuteNonQuery()
        If lbName.SelectedIndex >= 0 Then lbName.Items(lbName.SelectedIndex) = tbDate.Text

        tbDoctor.Text = ""
        tbAdd.Text = ""
        tbDate.Text = ""
        tbTime.Text = ""
        tbPhone.Text = ""
        tbReason.Text = ""
        lblDate.Text = ""

        lblDate.Text = Today

        'Close the connection to the database
        cn.Close()
    End Sub
End Class
