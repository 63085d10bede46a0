' A form that lists one family's Doctor records not marked deleted, shows the details of the
' selected record and soft-deletes it by setting its Delete column to 'Yes'. On load, the family
' name is read from a text file into strFamily. The list query, the detail lookup and the delete
' update all filter on strFamily. The delete update also filters on the name held in tbName. Each
' handler opens its own connection from strCS and closes it before returning.
Imports System.Data.OleDb
Imports System.IO
Public Class DD
    ''' <summary>
    ''' The Data Source is a relative path, so Doctor.mdb is resolved against the process's current
    ''' directory.
    ''' </summary>
    Dim strCS As String = "Provider=Microsoft.Jet.OLEDB.4.0;" + "Data Source=Doctor.mdb"
    ''' <summary>
    ''' This is set only by getstrFamily and holds the file's entire text, including any trailing
    ''' newline, which then goes into every Family filter.
    ''' </summary>
    Dim strFamily As String

    Private Sub DD_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        tbName.Text = ""
        tbAdd1.Text = ""
        tbAdd2.Text = ""
        tbPhone.Text = ""
        tbType.Text = ""
        lblDate.Text = ""

        getstrFamily()

        ' The match is exact, so a file containing "none" plus a line break does not take this
        ' branch.
        If strFamily = "none" Then
            MsgBox("Sorry No Family Member Defined")
            Main.Focus()
            Me.Close()
            Exit Sub
        End If

        Dim objcom As OleDbCommand
        Dim objcn As New OleDbConnection(strCS)
        Dim objdatareader As OleDbDataReader

        objcn.Open()

        objcom = New OleDbCommand("SELECT Name FROM Doctor WHERE Family=? AND Delete='No'", objcn)
        objcom.Parameters.AddWithValue("@Family", strFamily)

        objdatareader = objcom.ExecuteReader()

        While objdatareader.Read()
            lbName.Items.Add(objdatareader("Name"))
        End While

        objdatareader.Close()
        objcn.Close()


    End Sub

    Private Sub getstrFamily()
        ' A missing Family.txt makes this throw before any query runs. Closing the StreamReader
        ' also closes the FileStream.
        Dim fs As New FileStream("Family.txt", FileMode.Open, FileAccess.Read)
        Dim sr As New StreamReader(fs)
        strFamily = sr.ReadToEnd

        sr.Close()

    End Sub

    Private Sub lbName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbName.SelectedIndexChanged

        ' Removing the selected item after a delete moves the index to -1. Returning here avoids
        ' reading a Nothing SelectedItem.
        If lbName.SelectedIndex < 0 Then
            Exit Sub
        End If

        Dim objcom As OleDbCommand
        Dim objcn As New OleDbConnection(strCS)
        Dim objdatareader As OleDbDataReader

        Dim strName As String = lbName.SelectedItem.ToString

        objcn.Open()

        ' All of the family's rows are fetched and the name is matched in code. Because the loop
        ' stops at the first hit, duplicate names only ever show the first record.
        objcom = New OleDbCommand("SELECT * FROM Doctor WHERE Family=? AND Delete = 'No'", objcn)
        objcom.Parameters.AddWithValue("@Family", strFamily)

        objdatareader = objcom.ExecuteReader()

        While objdatareader.Read()

            If CStr(objdatareader("Name")) = strName Then

                tbName.Text = objdatareader("Name")
                tbAdd1.Text = objdatareader("Address1").ToString
                tbAdd2.Text = objdatareader("Address2").ToString
                tbPhone.Text = objdatareader("Phone").ToString
                tbType.Text = objdatareader("Type").ToString
                lblDate.Text = objdatareader("Date").ToString

                Exit While


            End If
        End While

        objdatareader.Close()
        objcn.Close()

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Main.Focus()
        Me.Close()

    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click

        Dim strSQL As String
        Dim n As Integer

        Dim objconn As New OleDbConnection(strCS)
        objconn.Open()

        ' OleDb binds ? markers by position, so parameters must be added in this order: seven SET
        ' values, then the family and name for WHERE. Every undeleted row with that family and
        ' name is marked, and each is stamped with today's date as text.
        strSQL = "UPDATE [Doctor] SET [Family] = ?" & _
                                 ", [Name] = ?" & _
                                 ", [Address1] = ?" & _
                                 ", [Address2] = ?" & _
                                 ", [Phone] = ?" & _
                                 ", [Type] = ?" & _
                                ", [Date] = ?, [Delete] = '" & "Yes" & _
                                 "' WHERE Family = ? AND Name = ? AND Delete = '" & "No" & "'"

        Dim objcommand As New OleDbCommand(strSQL, objconn)
        objcommand.Parameters.AddWithValue("@Family", strFamily)
        objcommand.Parameters.AddWithValue("@Name", tbName.Text)
        objcommand.Parameters.AddWithValue("@Address1", tbAdd1.Text)
        objcommand.Parameters.AddWithValue("@Address2", tbAdd2.Text)
        objcommand.Parameters.AddWithValue("@Phone", tbPhone.Text)
        objcommand.Parameters.AddWithValue("@Type", tbType.Text)
        objcommand.Parameters.AddWithValue("@Date", CStr(Today))
        objcommand.Parameters.AddWithValue("@WhereFamily", strFamily)
        objcommand.Parameters.AddWithValue("@WhereName", tbName.Text)
        objcommand.ExecuteNonQuery()

        ' Only the first list entry equal to tbName is removed, and the loop exits at once so the
        ' shifted indexes are never read.
        For n = 0 To lbName.Items.Count - 1
            If CStr(lbName.Items(n)) = tbName.Text Then
                lbName.Items.RemoveAt(n)
                Exit For
            End If
        Next

        tbName.Text = ""
        tbAdd1.Text = ""
        tbAdd2.Text = ""
        tbPhone.Text = ""
        tbType.Text = ""
        lblDate.Text = ""

        objconn.Close()

    End Sub
End Class
