' Lets the user edit the doctors belonging to one family, kept in the Doctor table of an Access
' database. Loading reads the family key from Family.txt and lists the names of that family's
' doctors whose Delete column is 'No'. Picking a name re-reads those rows and copies the matching
' one into the text boxes. Submitting checks the name, writes the boxes back with an UPDATE keyed
' on family and name, renames the list entry and clears the boxes.
Imports System.IO
Imports System.Data.Oledb

Public Class ED
    ''' <summary>
    ''' Doctor.mdb is a relative path, so it is resolved against the process's current directory.
    ''' </summary>
    Dim strCS As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=Doctor.mdb"
    ''' <summary>
    ''' Set once during load; every query filters on it and the update writes the same value back,
    ''' so a record never moves to another family.
    ''' </summary>
    Dim strFamily As String

    Private Sub ED_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        tbName.Text = ""
        tbAdd1.Text = ""
        tbAdd2.Text = ""
        tbPhone.Text = ""
        tbType.Text = ""
        lblDate.Text = ""
        getstrFamily()
        ' The whole file text is the key, line breaks included, so only a file holding exactly
        ' "none" closes the form here.
        If strFamily = "none" Then
            MsgBox("Sorry No Family Member Defined")
            Main.Focus()
            Close()
            Exit Sub
        End If

        Dim objCommand As OleDbCommand
        Dim objConnection As New _
          OleDbConnection(strCS)
        Dim objReader As OleDbDataReader

        objConnection.Open()

        objCommand = New OleDbCommand _
     ("SELECT Name FROM Doctor WHERE Family=? AND Delete = 'No'", objConnection)
        ' OleDb binds parameters by position, not by name, so each "?" takes the next added value.
        objCommand.Parameters.AddWithValue("?", strFamily)

        objReader = objCommand.ExecuteReader


        While objReader.Read
            lbName.Items.Add(objReader.Item("Name"))
        End While

        objReader.Close()
        objConnection.Close()
    End Sub
    Private Sub getstrFamily()
        Dim fs = New FileStream("Family.txt", FileMode.Open, FileAccess.Read)
        Dim sr = New StreamReader(fs)
        strFamily = sr.ReadToEnd
        sr.Close()
    End Sub

    Private Sub lbName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbName.SelectedIndexChanged
        Dim objCommand As OleDbCommand
        Dim objConnection As New OleDbConnection(strCS)
        Dim objReader As OleDbDataReader

        objConnection.Open()
        objCommand = New OleDbCommand("SELECT * FROM Doctor WHERE Family=? AND Delete='No'", objConnection)
        objCommand.Parameters.AddWithValue("?", strFamily)
        objReader = objCommand.ExecuteReader
        While objReader.Read
            ' Rows come back for the whole family and the first whose name equals the selection
            ' wins, so with two doctors of one name only the first is shown.
            If CStr(objReader.Item("Name")) = lbName.SelectedItem.ToString Then
                tbName.Text = CStr(objReader.Item("Name"))
                tbAdd1.Text = objReader.Item("Address1").ToString
                tbAdd2.Text = objReader.Item("Address2").ToString
                tbPhone.Text = objReader.Item("Phone").ToString
                tbType.Text = objReader.Item("Type").ToString
                lblDate.Text = objReader.Item("Date").ToString
                Exit While
            End If
        End While
        objReader.Close()
        objConnection.Close()
    End Sub

    Private Sub btnSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSubmit.Click
        Dim intNameCount As Integer
        Dim objCommand As OleDbCommand
        Dim objConnection As New OleDbConnection(strCS)
        Dim strSQL As String

        objConnection.Open()

        ' The picked doctor and the other listed doctors with the typed name must come to exactly
        ' one, so the picked doctor may keep its name or take a new one, but not another's. With
        ' none picked, the typed name must match exactly one listed doctor.
        For i As Integer = 0 To lbName.Items.Count - 1
            ' For example, with A, B and C listed and B picked, typing B or D counts 1 and is
            ' accepted, while typing C counts 2 and is rejected.
            If CStr(lbName.Items.Item(i)) = tbName.Text OrElse i = lbName.SelectedIndex Then
                intNameCount = intNameCount + 1
            End If
        Next

        If intNameCount <> 1 Then
            MsgBox("Not editing just one doctor")
            objConnection.Close()
            Exit Sub
        End If
        strSQL = "UPDATE [Doctor] SET [Family] = ?, [Name] = ?, [Address1] = ?, " & _
       "[Address2] = ?, [Phone] = ?, [Type] = ?, [Date] = ?" & _
       " WHERE Family = ? AND Delete = 'No' AND Name = ?"

        objCommand = New OleDbCommand(strSQL, objConnection)
        ' There are nine values in SQL order. Family and name appear twice, first for SET and then
        ' for WHERE, where the name is the picked doctor's stored one, or the typed one if none.
        objCommand.Parameters.AddWithValue("?", strFamily)
        objCommand.Parameters.AddWithValue("?", tbName.Text)
        objCommand.Parameters.AddWithValue("?", tbAdd1.Text)
        objCommand.Parameters.AddWithValue("?", tbAdd2.Text)
        objCommand.Parameters.AddWithValue("?", tbPhone.Text)
        objCommand.Parameters.AddWithValue("?", tbType.Text)
        ' Today's date is stored as text in the current culture's date format, replacing the date
        ' that was loaded.
        objCommand.Parameters.AddWithValue("?", CStr(Today))
        objCommand.Parameters.AddWithValue("?", strFamily)
        objCommand.Parameters.AddWithValue("?", If(lbName.SelectedIndex < 0, tbName.Text, lbName.SelectedItem))

        objCommand.ExecuteNonQuery()
        ' Keeps the list in step with the new name, so a later submit finds the row by its new
        ' name.
        If lbName.SelectedIndex >= 0 Then lbName.Items(lbName.SelectedIndex) = tbName.Text

        tbName.Text = "" : tbAdd1.Text = "" : tbAdd2.Text = "" : tbPhone.Text = "" : tbType.Text = "" : lblDate.Text = ""

        objConnection.Close()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Main.Focus()
        Close()
    End Sub
End Class
