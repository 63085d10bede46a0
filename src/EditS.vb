' Edits one family member's surgery records, which are kept in an Access database reached through
' OLE DB. On load it reads the current family name from a text file and lists that family's
' surgery names that are not deleted. Picking a name fills the edit fields from its row. Submit
' checks that the typed name is unique, updates the row and renames the list entry. Every query
' filters on the family name read at load, so loading must come first.
Imports System.Data.OleDb
Imports System.IO

Public Class EditS

    'Variables
    Dim strCS As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=Doctor.mdb"
    ''' <summary>
    ''' Holds the whole text of Family.txt untrimmed, so any trailing newline becomes part of the
    ''' value that is compared and queried.
    ''' </summary>
    Dim strFamily As String

    Private Sub EditS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        tbSurgery.Text = ""
        tbDoctor.Text = ""
        rtbNotes.Clear()
        tbSDoctor.Text = ""
        tbTDoctor.Text = ""
        lblDate.Text = Today()
        getstrFamily()

        ' Only an exact match with "none" stops the form; in that case no query runs.
        If strFamily = "none" Then
            MsgBox("Sorry No Family Member Defined")
            Main.Focus()
            Me.Close()
        Else
            Dim MyConnection As OleDbConnection, MyCommand As OleDbCommand, MyReader As OleDbDataReader
            Dim strQuery As String

            MyConnection = New OleDbConnection(strCS)
            MyConnection.Open()
            ' The Delete column holds text, and rows marked other than 'No' are treated as
            ' removed.
            strQuery = "SELECT Surgery FROM Surgery WHERE Family=? AND Delete = 'No'"
            MyCommand = New OleDbCommand(strQuery, MyConnection)
            MyCommand.Parameters.AddWithValue("?", strFamily)
            MyReader = MyCommand.ExecuteReader()
            While MyReader.Read()
                lbName.Items.Add(MyReader("Surgery"))
            End While
            MyReader.Close()
            MyConnection.Close()
        End If
    End Sub

    Private Sub getstrFamily()
        Dim fsFamily As FileStream
        Dim srFamily As StreamReader

        ' Throws if Family.txt is missing, because nothing here catches it.
        fsFamily = New FileStream("Family.txt", FileMode.Open, FileAccess.Read)
        srFamily = New StreamReader(fsFamily)
        strFamily = srFamily.ReadToEnd

        ' Closing the reader also closes the underlying FileStream.
        srFamily.Close()
    End Sub

    Private Sub lbName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbName.SelectedIndexChanged

        Dim MyConnection As OleDbConnection, MyCommand As OleDbCommand, MyReader As OleDbDataReader
        Dim strQuery As String

        MyConnection = New OleDbConnection(strCS)
        MyConnection.Open()
        strQuery = "SELECT * FROM Surgery WHERE Family=? AND Delete='No'"
        MyCommand = New OleDbCommand(strQuery, MyConnection)
        MyCommand.Parameters.AddWithValue("?", strFamily)
        MyReader = MyCommand.ExecuteReader()
        While MyReader.Read()
            ' The match is done in code against every row of the family, so if two rows share a
            ' name only the first one is shown.
            If CStr(MyReader("Surgery")) = lbName.SelectedItem.ToString() Then
                tbSurgery.Text = MyReader("Surgery")
                tbDoctor.Text = MyReader("Doctor").ToString
                rtbNotes.Clear()
                rtbNotes.Text = MyReader("Notes").ToString
                tbSDoctor.Text = MyReader("SecondDoctor").ToString
                tbTDoctor.Text = MyReader("ThirdDoctor").ToString
                ' Shows today's date rather than the date stored in the row.
                lblDate.Text = Today()
                Exit While
            End If
        End While

        MyReader.Close()
        MyConnection.Close()
    End Sub

    Private Sub btnSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSubmit.Click
        Dim NumberEqual As Integer
        Dim MyConnection As OleDbConnection, MyCommand As OleDbCommand
        Dim strQuery As String

        MyConnection = New OleDbConnection(strCS)
        MyConnection.Open()

        For index As Integer = 0 To lbName.Items.Count - 1 Step 1
            ' NumberEqual starts at 0. For example, with list A, B, C, B picked and "B2" typed,
            ' only index 1 counts, giving 1 and saving. Typing "C" also counts index 2, giving 2
            ' and refusing.
            If CStr(lbName.Items(index)) = tbSurgery.Text OrElse index = lbName.SelectedIndex Then
                NumberEqual = NumberEqual + 1
            End If
        Next

        ' Saving goes ahead only when the picked surgery and the other listed surgeries with the
        ' typed name come to exactly one, so the picked one may keep its name or take a new one,
        ' but not another's; with none picked, exactly one must equal the typed name. The WHERE
        ' below finds the row by the picked surgery's stored name, or the typed one if none.
        If NumberEqual <> 1 Then
            MsgBox("Not editing, just one unique name allowed")
            MyConnection.Close()
            Exit Sub
        End If

        strQuery = "UPDATE [Surgery] SET [Family] = ?, [Surgery] = ?, [Doctor] = ?, [Notes] = ?, [SecondDoctor] = ?, [ThirdDoctor] = ?, [Date] = ? WHERE Family = ? AND Surgery = ? AND Delete = 'No'"
        MyCommand = New OleDbCommand(strQuery, MyConnection)
        MyCommand.Parameters.AddWithValue("?", strFamily)
        MyCommand.Parameters.AddWithValue("?", tbSurgery.Text)
        MyCommand.Parameters.AddWithValue("?", tbDoctor.Text)
        MyCommand.Parameters.AddWithValue("?", rtbNotes.Text)
        MyCommand.Parameters.AddWithValue("?", tbSDoctor.Text)
        MyCommand.Parameters.AddWithValue("?", tbTDoctor.Text)
        ' The date is saved as text in the current culture's format.
        MyCommand.Parameters.AddWithValue("?", CStr(Today()))
        MyCommand.Parameters.AddWithValue("?", strFamily)
        ' The row is found by its old name, so a rename does not lose it.
        MyCommand.Parameters.AddWithValue("?", If(lbName.SelectedIndex < 0, tbSurgery.Text, lbName.SelectedItem))
        MyCommand.ExecuteNonQuery()
        ' Keeps the list in step with a renamed row.
        If lbName.SelectedIndex >= 0 Then lbName.Items(lbName.SelectedIndex) = tbSurgery.Text

        tbSurgery.Text = ""
        tbDoctor.Text = ""
        rtbNotes.Clear()
        tbSDoctor.Text = ""
        tbTDoctor.Text = ""
        lblDate.Text = Today()

        MyConnection.Close()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Returns focus to the Main form's default instance before closing.
        Main.Focus()
        Me.Close()
    End Sub
End Class
