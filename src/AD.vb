Imports System.Data.OleDb
Imports System.IO

#Region "Add New Doctor"
''' <summary>
''' Form for listing the active family member's doctors and adding new ones to the Doctor table.
''' </summary>
Public Class AD
    'connection string
    Dim strCS As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=Doctor.mdb"
    Dim strFamily As String

    Private Sub AD_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'init textboxes to prevent null
        tbName.Text = ""
        tbAdd1.Text = ""
        tbAdd2.Text = ""
        tbPhone.Text = ""
        tbType.Text = ""
        lblDate.Text = Today()

        'get family from file
        getstrFamily()

        'get info on doctor from access
        'load the family
        If strFamily = "none" Then
            ' With no family member set there is nothing to list, so the form closes and focus
            ' returns to Main.
            MsgBox("Sorry No Family Member Defined")
            Main.Focus()
            Me.Close()
        Else
            Dim cnn As OleDbConnection
            Dim cmd As OleDbCommand
            Dim dr As OleDbDataReader
            cnn = New OleDbConnection(strCS)
            cnn.Open()

            'connection is open, sql statement to run
            cmd = New OleDbCommand("SELECT Name FROM Doctor WHERE Family=? AND Delete = 'No'", cnn)
            cmd.Parameters.AddWithValue("@Family", strFamily)

            'load the names in the list box
            dr = cmd.ExecuteReader()

            While dr.Read
                ' lbName is Sorted, so names show alphabetically whatever order the query returns.
                lbName.Items.Add(dr.Item("Name"))
            End While

            dr.Close()

            'close the connect with the database
            cnn.Close()
        End If
    End Sub

    Private Sub getstrFamily()
        'open the family file for reading
        Dim fsFamily As New IO.FileStream("Family.txt", IO.FileMode.Open, IO.FileAccess.Read)
        ' The whole file becomes the family name, so a trailing line break stays in it and must
        ' match exactly in the "none" check and the Family queries.
        Dim srFamily As New IO.StreamReader(fsFamily)

        'read the family name
        strFamily = srFamily.ReadToEnd
        srFamily.Close()

    End Sub

    Private Sub lbName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbName.SelectedIndexChanged
        Dim cnn As OleDbConnection
        Dim cmd As OleDbCommand
        Dim dr As OleDbDataReader
        cnn = New OleDbConnection(strCS)
        cnn.Open()

        'connection is open, sql statement to run
        cmd = New OleDbCommand("SELECT * FROM Doctor WHERE Family=? AND Delete='No'", cnn)
        cmd.Parameters.AddWithValue("@Family", strFamily)

        'show the selected doctor's info
        dr = cmd.ExecuteReader()

        ' Every undeleted row for the family is read and matched here; with duplicate names only
        ' the first match is shown.
        While dr.Read
            If dr.Item("Name") = Me.lbName.SelectedItem.ToString Then
                tbName.Text = dr.Item("Name")
                tbAdd1.Text = dr.Item("Address1").ToString
                tbAdd2.Text = dr.Item("Address2").ToString
                tbPhone.Text = dr.Item("Phone").ToString
                tbType.Text = dr.Item("Type").ToString
                lblDate.Text = Today()
                Exit While
            End If
        End While

        dr.Close()

        'close the connect with the database
        cnn.Close()

    End Sub

    Private Sub btnSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSubmit.Click
        Dim cnn As OleDbConnection
        Dim cmd As OleDbCommand
        cnn = New OleDbConnection(strCS)
        cnn.Open()

        Dim i As Integer
        ' Exact text match against the names already listed for this family, checked before any
        ' insert.
        For i = 0 To lbName.Items.Count - 1
            'check if new name alredy exists
            If lbName.Items(i) = tbName.Text Then
                MsgBox("Doctor already exists. Change the name or edit the information")
                cnn.Close()
                Exit Sub
            End If
        Next


        'add the doctor's info to the family's Access holder
        Dim strSQL As String
        ' No column list, so values must follow the table's column order; the literal 'No' fills
        ' the slot the queries filter on as Delete.
        strSQL = "INSERT INTO Doctor VALUES (?, ?, ?, ?, ?, ?, ?, 'No', ?)"
        cmd = New OleDbCommand(strSQL, cnn)
        ' OleDb binds ? by position, not by name, so these must stay in this order.
        cmd.Parameters.AddWithValue("@Family", strFamily)
        cmd.Parameters.AddWithValue("@Name", tbName.Text)
        cmd.Parameters.AddWithValue("@Address1", tbAdd1.Text)
        cmd.Parameters.AddWithValue("@Address2", tbAdd2.Text)
        cmd.Parameters.AddWithValue("@Phone", tbPhone.Text)
        cmd.Parameters.AddWithValue("@Type", tbType.Text)
        ' The same date text is stored as both DateAdded and DateChanged.
        cmd.Parameters.AddWithValue("@DateAdded", lblDate.Text)
        cmd.Parameters.AddWithValue("@DateChanged", lblDate.Text)
        cmd.ExecuteNonQuery()

        'list the new doctor name in the ListBox
        lbName.Items.Add(tbName.Text)

        'clear all boxes after submit
        tbName.Text = ""
        tbAdd1.Text = ""
        tbAdd2.Text = ""
        tbPhone.Text = ""
        tbType.Text = ""
        lblDate.Text = Today()

        cnn.Close()
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        tbName.Text = ""
        tbAdd1.Text = ""
        tbAdd2.Text = ""
        tbPhone.Text = ""
        tbType.Text = ""
        lblDate.Text = Today()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Main.Focus()
        Me.Close()
    End Sub
End Class
#End Region
