' Lists the active surgeries for the family name stored in Family.txt, shows the chosen one's
' details, and soft-deletes it by setting its Delete column to 'Yes'. Load fills the list box.
' Selecting an item copies the matching row into the text boxes. The delete button builds its
' update from those text boxes and then drops the item from the list. getstrFamily must run before
' any query, because each query filters on strFamily.
Imports System.IO
Imports System.Data.OleDb
Public Class DelS
    ''' <summary>
    ''' Data Source is a relative path, so Doctor.mdb is resolved against the process's current
    ''' directory.
    ''' </summary>
    Dim strCS As String = "Provider=Microsoft.Jet.OLEDB.4.0;" + _
     "Data Source=Doctor.mdb"
    ''' <summary>
    ''' Holds the entire text of Family.txt, since ReadToEnd returns every character, including any
    ''' trailing line break.
    ''' </summary>
    Dim strFamily As String

    Private Sub DelS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        tbSurgery.Text = ""
        tbDoctor.Text = ""
        rtbNotes.Clear()
        tbSDoctor.Text = ""
        tbTDoctor.Text = ""
        lblDate.Text = Today
        getstrFamily()

        If strFamily = "none" Then
            MsgBox("Sorry No Family Member Defined")
            Main.Focus()
            Me.Close()
        Else
            Dim cmd As OleDbCommand
            Dim cn As OleDbConnection = New OleDbConnection(strCS)
            cn.Open()
            ' Jet matches ? placeholders by position, so the parameter names below are ignored and
            ' only the order in which parameters are added counts.
            cmd = New OleDbCommand("SELECT Surgery FROM Surgery WHERE Family=? AND Delete='No'", cn)
            cmd.Parameters.AddWithValue("@Family", strFamily)
            Dim dr As OleDbDataReader = cmd.ExecuteReader

            Do While dr.Read
                lbName.Items.Add(dr("Surgery"))
            Loop

            dr.Close()
            cn.Close()
        End If

    End Sub

    ''' <summary>
    ''' FileMode.Open needs Family.txt to exist in the current directory, or the FileStream
    ''' constructor throws.
    ''' </summary>
    Private Sub getstrFamily()
        Dim fsReadF As New FileStream("Family.txt", FileMode.Open, FileAccess.Read)
        Dim srReadF As New StreamReader(fsReadF)
        strFamily = srReadF.ReadToEnd

        ' Closing the StreamReader also closes the FileStream it wraps.
        srReadF.Close()
    End Sub

    Private Sub lbName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbName.SelectedIndexChanged
        If lbName.SelectedIndex < 0 Then
        Else
            Dim cmd As OleDbCommand
            Dim cn As OleDbConnection = New OleDbConnection(strCS)
            cn.Open()
            ' Fetches all of the family's active rows and picks the first whose Surgery equals the
            ' selected text. With duplicate names, only that first row is shown.
            cmd = New OleDbCommand("SELECT * FROM Surgery WHERE Family=? AND Delete = 'No'", cn)
            cmd.Parameters.AddWithValue("@Family", strFamily)
            Dim dr As OleDbDataReader = cmd.ExecuteReader

            Do While dr.Read
                If CStr(dr("Surgery")) = lbName.SelectedItem.ToString() Then
                    tbSurgery.Text = dr("Surgery")
                    tbDoctor.Text = dr("Doctor").ToString
                    rtbNotes.Clear()
                    rtbNotes.Text = dr("Notes").ToString
                    tbSDoctor.Text = dr("SecondDoctor").ToString
                    tbTDoctor.Text = dr("ThirdDoctor").ToString
                    lblDate.Text = Today
                    Exit Do
                End If
            Loop

            dr.Close()
            cn.Close()
        End If
    End Sub


    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Main.Focus()
        Me.Close()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim cmd As OleDbCommand
        Dim cn As OleDbConnection = New OleDbConnection(strCS)
        cn.Open()
        Dim i As Integer
        Dim strSQL As String
        ' SET writes every column back from the form, so any edits in the text boxes are saved
        ' along with the soft delete. There are nine ? markers, matching the nine parameters added
        ' below in the same order.
        strSQL = "UPDATE [Surgery] SET [Family] = ?, " & _
                           "[Surgery] = ?, " & _
                           "[Doctor] = ?, " & _
                           "[Notes] = ?, " & _
                           "[SecondDoctor] = ?, " & _
                           "[ThirdDoctor] = ?, " & _
                           "[Date] = ?, " & _
                           "[Delete] = 'Yes' " & _
                           "WHERE Family = ? AND Surgery = ? AND Delete = 'No'"


        cmd = New OleDbCommand(strSQL, cn)
        cmd.Parameters.AddWithValue("@Family", strFamily)
        ' tbSurgery stays empty until an item is selected, so clicking delete earlier matches no
        ' row.
        cmd.Parameters.AddWithValue("@Surgery", tbSurgery.Text)
        cmd.Parameters.AddWithValue("@Doctor", tbDoctor.Text)
        cmd.Parameters.AddWithValue("@Notes", rtbNotes.Text)
        cmd.Parameters.AddWithValue("@SecondDoctor", tbSDoctor.Text)
        cmd.Parameters.AddWithValue("@ThirdDoctor", tbTDoctor.Text)
        cmd.Parameters.AddWithValue("@Date", CStr(Today))
        cmd.Parameters.AddWithValue("@WhereFamily", strFamily)
        cmd.Parameters.AddWithValue("@WhereSurgery", tbSurgery.Text)
        cmd.ExecuteNonQuery()

        ' Removes only the first list entry with this name, even when the UPDATE marked several
        ' rows with the same name.
        For i = 0 To lbName.Items.Count - 1
            If CStr(lbName.Items(i)) = tbSurgery.Text Then
                lbName.Items.RemoveAt(i)
                Exit For
            End If
        Next

        tbSurgery.Text = ""
        tbDoctor.Text = ""
        rtbNotes.Clear()
        tbSDoctor.Text = ""
        tbTDoctor.Text = ""
        lblDate.Text = Today
        cn.Close()
    End Sub
End Class
