' Lists the note titles stored in the Notes table of the Jet database Doctor.mdb for one family
' member, loads a picked note into the edit controls, and saves edits back. Load reads the member
' key from Family.txt into strFamily and fills lbName; every later query and the update filter on
' that key, so Load must run first. Picking a title re-queries the member's notes and copies the
' matching row into the controls. Submit rewrites the row and keeps the list entry in step with
' any renamed title.
Imports System.Data.OleDb
Imports System.IO

Public Class EN
    Private strCS As String = "Provider=Microsoft.Jet.OLEDB.4.0;" & _
        "Data Source=Doctor.mdb"
    ''' <summary>
    ''' Member key that every query and the update filter on; it is set only by getstrFamily during
    ''' Load.
    ''' </summary>
    Private strFamily As String
    Private Sub EN_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        tbTitle.Text = ""
        rtbNotes.Clear()
        lblDate.Text = Today

        ' The whole file text becomes the key, so it must equal the Family column value exactly;
        ' the text none means that no member is set, and the form closes.
        getstrFamily()
        If strFamily = "none" Then
            MsgBox("Sorry No Family Member Defined")
            Main.Focus()
            Me.Close()
        Else
            Dim strSQL As String
            Dim objConnection As OleDbConnection
            Dim objCommand As OleDbCommand
            Dim objReader As OleDbDataReader
            objConnection = New OleDbConnection(strCS)
            objConnection.Open()

            ' Only rows whose Delete column holds No are listed, which hides notes marked as
            ' deleted.
            strSQL = "SELECT Title FROM Notes WHERE Family=? AND Delete='No'"
            objCommand = _
                New OleDbCommand(strSQL, objConnection)
            objCommand.Parameters.AddWithValue("@Family", strFamily)
            objReader = objCommand.ExecuteReader
            Do While objReader.Read
                lbName.Items.Add(objReader.Item("Title"))
            Loop
            objReader.Close()
            objConnection.Close()
        End If
    End Sub
    ''' <summary>
    ''' FileMode.Open throws if Family.txt is missing from the working directory, and that exception
    ''' escapes Load.
    ''' </summary>
    Private Sub getstrFamily()
        Dim stream As FileStream = New FileStream("Family.txt", FileMode.Open, FileAccess.Read)
        Dim reader As StreamReader = New StreamReader(stream)
        strFamily = reader.ReadToEnd()
        reader.Close()
    End Sub
    Private Sub lbName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbName.SelectedIndexChanged

        Dim strSQL As String
        Dim objConnection As OleDbConnection
        Dim objCommand As OleDbCommand
        Dim objReader As OleDbDataReader

        objConnection = New OleDbConnection(strCS)
        objConnection.Open()

        ' Fetches every live note for the member and scans for the first title equal to the picked
        ' item, so with duplicate titles only the first match is ever shown.
        strSQL = "SELECT * FROM Notes WHERE Family=? AND Delete = 'No'"
        objCommand = _
            New OleDbCommand(strSQL, objConnection)
        objCommand.Parameters.AddWithValue("@Family", strFamily)

        objReader = objCommand.ExecuteReader
        Do While objReader.Read
            If CStr(objReader.Item("Title")) = lbName.SelectedItem.ToString Then

                tbTitle.Text = objReader.Item("Title")
                rtbNotes.Clear()
                rtbNotes.Text = objReader.Item("Notes").ToString
                ' The label shows today's date rather than the stored Date value.
                lblDate.Text = Today
                Exit Do
            End If
        Loop
        objReader.Close()
        objConnection.Close()
    End Sub
    Private Sub btnSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSubmit.Click
        ' Update record in database

        Dim strSQL As String
        Dim objConnection As OleDbConnection
        Dim objCommand As OleDbCommand

        objConnection = New OleDbConnection(strCS)
        objConnection.Open()

        ' Parameters must be added in placeholder order: three for SET, then Family and Title for
        ' WHERE. The row is found by the picked note's stored title, so the title may be edited;
        ' with none picked, by the text in tbTitle.
        strSQL = "UPDATE [Notes] SET [Family] = ?, [Title] = ?, [Notes] = ?, [Date] = '" & _
            Today & "' WHERE Family = ? AND Delete = 'No' AND Title = ?"

        objCommand = _
            New OleDbCommand(strSQL, objConnection)
        objCommand.Parameters.AddWithValue("@Family", strFamily)
        objCommand.Parameters.AddWithValue("@Title", tbTitle.Text)
        objCommand.Parameters.AddWithValue("@Notes", rtbNotes.Text)
        objCommand.Parameters.AddWithValue("@WhereFamily", strFamily)
        objCommand.Parameters.AddWithValue("@WhereTitle", If(lbName.SelectedIndex < 0, tbTitle.Text, lbName.SelectedItem))

        objCommand.ExecuteNonQuery()
        ' Renames the list entry so that a later pick still matches the row under its new title.
        If lbName.SelectedIndex >= 0 Then lbName.Items(lbName.SelectedIndex) = tbTitle.Text
        tbTitle.Text = ""
        rtbNotes.Clear()
        lblDate.Text = Today
        objConnection.Close()
    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Main.Focus()
        Me.Close()
    End Sub
End Class
