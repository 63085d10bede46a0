' Lists and edits one family's appointments stored in an Access database through OLE DB. On load
' it reads the family name from Family.txt into strFamily; the exact text "none" closes the form,
' otherwise the list fills with the dates of that family's rows whose Delete column is 'No'.
' Picking a date re-queries and copies the matching row into the text boxes, and Submit inserts
' the boxes as a new row. Each handler opens and closes its own connection, and the handlers after
' load rely on strFamily being set there.
Imports System.Data.OleDb
Imports System.IO
Public Class AA
    ''' <summary>
    ''' Doctor.mdb has no folder, so it is looked up relative to the working directory.
    ''' </summary>
    Dim strCS As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=Doctor.mdb"
    ''' <summary>
    ''' Holds the entire contents of Family.txt, including any trailing newline, so the file must
    ''' hold exactly the name stored in the Family column.
    ''' </summary>
    Dim strFamily As String
    Private Sub AA_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        tbDoctor.Text = ""
        tbAdd.Text = ""
        tbDate.Text = ""
        tbTime.Text = ""
        tbPhone.Text = ""
        tbReason.Text = ""
        lblDate.Text = Today
        getstrFamily()
        ' Only the exact text "none" stops the form; an empty file passes this check and simply
        ' matches no rows.
        If strFamily = "none" Then
            MsgBox("Sorry No Family Member Defined")
            Main.Focus()
            Me.Close()
            Exit Sub
        End If
        Dim objCon As OleDbConnection
        Dim objCom As OleDbCommand
        objCon = New OleDbConnection(strCS)
        objCon.Open()
        ' OLE DB binds "?" placeholders by position, so parameters must be added in the same order
        ' as the question marks appear.
        objCom = New OleDbCommand("SELECT Date FROM Appointments WHERE Family=? AND Delete = 'No'", objCon)
        objCom.Parameters.AddWithValue("?", strFamily)
        Dim objDataReader As OleDbDataReader = objCom.ExecuteReader
        While objDataReader.Read
            Me.lbName.Items.Add(objDataReader("Date"))
        End While
        objDataReader.Close()
        objCon.Close()
    End Sub
    Private Sub getstrFamily()
        ' Family.txt is also resolved against the working directory.
        Dim objfile As New FileStream("Family.txt", FileMode.Open, FileAccess.Read)
        Dim st As New StreamReader(objfile)
        strFamily = st.ReadToEnd
        st.Close()

    End Sub
    Private Sub lbName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbName.SelectedIndexChanged
        Dim objCon As OleDbConnection
        Dim objCom As OleDbCommand
        objCon = New OleDbConnection(strCS)
        objCon.Open()
        Dim objDataReader As OleDbDataReader
        objCom = New OleDbCommand("SELECT * FROM Appointments WHERE Family=? AND Delete='No'", objCon)
        ' The row is matched on the selected date text, and the first match fills the fields.
        ' If nothing matches, the fields keep their previous values.
        objCom.Parameters.AddWithValue("?", strFamily)
        objDataReader = objCom.ExecuteReader
        While objDataReader.Read
            If CStr(objDataReader("Date")) = lbName.SelectedItem.ToString Then
                tbDoctor.Text = objDataReader("Doctor").ToString
                tbAdd.Text = objDataReader("Address").ToString
                tbDate.Text = objDataReader("Date")
                tbTime.Text = objDataReader("Time").ToString
                tbPhone.Text = objDataReader("Phone").ToString
                tbReason.Text = objDataReader("Reason").ToString
                lblDate.Text = Today
                Exit While
            End If
        End While
        objDataReader.Close()
        objCon.Close()
    End Sub
    Private Sub btnSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSubmit.Click
        Dim objCon As OleDbConnection
        Dim objCom As OleDbCommand
        objCon = New OleDbConnection(strCS)
        objCon.Open()
        objCom = New OleDbCommand("SELECT COUNT(*) FROM Appointments", objCon)
        ' The new id is the total row count, deleted rows included; with 5 rows, 2 of them marked
        ' deleted, the new row gets "5".
        Dim intId As Integer = objCom.ExecuteScalar()
        ' Ten placeholders plus the literal 'No' fill eleven columns in table order, so the ten
        ' parameters below must stay in exactly this order.
        Dim strInserSQL As String = "INSERT INTO Appointments VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, 'No', ?)"
        objCom = New OleDbCommand(strInserSQL, objCon)
        objCom.Parameters.AddWithValue("?", CStr(intId))
        objCom.Parameters.AddWithValue("?", strFamily)
        objCom.Parameters.AddWithValue("?", tbDoctor.Text)
        objCom.Parameters.AddWithValue("?", tbAdd.Text)
        objCom.Parameters.AddWithValue("?", tbDate.Text)
        objCom.Parameters.AddWithValue("?", tbTime.Text)
        objCom.Parameters.AddWithValue("?", tbPhone.Text)
        objCom.Parameters.AddWithValue("?", tbReason.Text)
        ' Today's date from lblDate is bound twice, to the ninth and eleventh columns.
        objCom.Parameters.AddWithValue("?", lblDate.Text)
        objCom.Parameters.AddWithValue("?", lblDate.Text)
        objCom.ExecuteNonQuery()
        ' The list is updated in place rather than reloaded, so it shows the typed date text as
        ' entered.
        lbName.Items.Add(tbDate.Text)
        tbDoctor.Text = ""
        tbAdd.Text = ""
        tbDate.Text = ""
        tbTime.Text = ""
        tbPhone.Text = ""
        tbReason.Text = ""
        lblDate.Text = Today
        objCon.Close()
    End Sub
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        tbDoctor.Text = ""
        tbAdd.Text = ""
        tbDate.Text = ""
        tbTime.Text = ""
        tbPhone.Text = ""
        tbReason.Text = ""
        lblDate.Text = Today
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Focus goes back to Main before this form closes.
        Main.Focus()
        Me.Close()
    End Sub
End Class
