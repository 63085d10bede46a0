''' <summary>
''' Lists one family member's medications from a Jet database, shows the details of the one picked,
''' and marks it deleted. On load, the member's name is read from a text file into strFamily, and
''' every later query filters on it. The list box holds only medication names, so each selection
''' queries the table again to find the matching row. Deleting rewrites that row from the boxes,
''' stamps today's date, sets Delete to 'Yes', then removes the name from the list and clears the
''' boxes.
''' </summary>
Public Class DM
    ''' <summary>
    ''' The relative path resolves against the current working directory, so Doctor.mdb must sit
    ''' there.
    ''' </summary>
    Dim strCS As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data " & _
    "Source=Doctor.mdb"

    ''' <summary>
    ''' Filled by getstrFamily on load and bound to the Family placeholder of every query.
    ''' </summary>
    Private strFamily As String

    Private Sub DM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        tbMed.Text = ""
        tbDosage.Text = ""
        rtbNotes.Clear()
        tbDoctor.Text = ""
        tbPharmacy.Text = ""
        lblDate.Text = ""

        ' This must run before the query below, which binds strFamily.
        Call getstrFamily()
        If strFamily = "none" Then
            MsgBox("Sorry No Family Member Defined")
            Call Main.Focus()
            Me.Close()
            Exit Sub
        End If

        Dim cmd As OleDb.OleDbCommand
        Dim conn As New OleDb.OleDbConnection(strCS)
        conn.Open()

        ' OleDb binds "?" placeholders by position, so the "@" names are ignored. Rows whose
        ' Delete is 'Yes' are treated as removed and are never listed.
        cmd = New OleDb.OleDbCommand("SELECT Medication " & _
        "FROM Medication WHERE Family=? AND Delete='No'", conn)
        cmd.Parameters.AddWithValue("@Family", strFamily)
        Dim dr As OleDb.OleDbDataReader = cmd.ExecuteReader()
        Do While dr.Read()
            lbName.Items.Add(dr("Medication"))
        Loop
        dr.Close()
        conn.Close()
    End Sub

    Private Sub getstrFamily()
        Dim fs As System.IO.FileStream
        ' ReadToEnd takes the whole file, line breaks included, so the "none" test matches only a
        ' file holding exactly that text.
        fs = New System.IO.FileStream("Family.txt", IO.FileMode.Open, IO.FileAccess.Read)
        Dim r As New System.IO.StreamReader(fs)
        strFamily = r.ReadToEnd()

        r.Close()
    End Sub

    Private Sub lbName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbName.SelectedIndexChanged
        If lbName.SelectedIndex < 0 Then
            Exit Sub
        End If

        Dim cmd As OleDb.OleDbCommand
        Dim conn As New OleDb.OleDbConnection(strCS)
        conn.Open()

        ' Fetches every live row of the family and matches the name in code. If a name is
        ' duplicated, the first row returned fills the boxes.
        cmd = New OleDb.OleDbCommand("SELECT * FROM " & _
            "Medication WHERE Family=? AND Delete = 'No'", conn)
        cmd.Parameters.AddWithValue("@Family", strFamily)
        Dim dr As OleDb.OleDbDataReader = cmd.ExecuteReader()
        Do While dr.Read()
            If CStr(dr("Medication")) = lbName.SelectedItem.ToString Then
                tbMed.Text = CStr(dr("Medication"))
                ' An empty (DBNull) column shows as an empty box.
                tbDosage.Text = dr("Dosage").ToString
                rtbNotes.Clear()
                rtbNotes.Text = dr("Notes").ToString
                tbDoctor.Text = dr("Doctor").ToString
                tbPharmacy.Text = dr("Pharmacy").ToString
                lblDate.Text = dr("Date").ToString
                Exit Do
            End If
        Loop
        dr.Close()
        conn.Close()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Call Main.Focus()
        Me.Close()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim cmd As OleDb.OleDbCommand
        Dim conn As New OleDb.OleDbConnection(strCS)
        conn.Open()

        ' The nine values bind in the order added: seven SET values, then Family and Medication
        ' for WHERE. Every live row of this family with that name is changed.
        cmd = New OleDb.OleDbCommand("UPDATE [Medication] SET [Family] = ?" & _
        ", [Medication] = ?, [Dosage] = ?" & _
            ", [Notes] = ?, [Doctor] = ?" & _
            ", [Pharmacy] = ?, [Date] = ?" & _
            ", [Delete] = 'Yes' WHERE Family = ?" & _
            " AND Delete = 'No' AND Medication = ?", conn)
        cmd.Parameters.AddWithValue("@Family", strFamily)
        cmd.Parameters.AddWithValue("@Medication", tbMed.Text)
        cmd.Parameters.AddWithValue("@Dosage", tbDosage.Text)
        cmd.Parameters.AddWithValue("@Notes", rtbNotes.Text)
        cmd.Parameters.AddWithValue("@Doctor", tbDoctor.Text)
        cmd.Parameters.AddWithValue("@Pharmacy", tbPharmacy.Text)
        ' CStr formats the date in the current culture.
        cmd.Parameters.AddWithValue("@Date", CStr(Today))
        cmd.Parameters.AddWithValue("@WhereFamily", strFamily)
        cmd.Parameters.AddWithValue("@WhereMedication", tbMed.Text)
        cmd.ExecuteNonQuery()
            ' Only the first list entry with this name is removed, and Exit For stops the loop
            ' right after the removal.
            For i = 0 To (lbName.Items.Count - 1)
                If CStr(lbName.Items(i)) = tbMed.Text Then
                    lbName.Items.RemoveAt(i)
                    Exit For
                End If
            Next

        tbMed.Text = ""
        tbDosage.Text = ""
        rtbNotes.Clear()
        tbDoctor.Text = ""
        tbPharmacy.Text = ""
        lblDate.Text = ""

        conn.Close()


    End Sub
End Class
