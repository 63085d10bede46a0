Imports System
Imports System.IO
Imports System.Data.OleDb

''' <summary>
''' Form for adding medications for the family member named in Family.txt. It lists that member's
''' medications not marked deleted and shows the selected one's details.
''' </summary>
Public Class AM
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' The relative Data Source is resolved against the process's current working directory, the
    ''' same as Family.txt.
    ''' </summary>
    Dim strCS As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=Doctor.mdb"
    Dim strFamily As String

    Private Sub AM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        tbMed.Text = ""
        tbDosage.Text = ""
        rtbNotes.Clear()
        tbDoctor.Text = ""
        tbPharmacy.Text = ""
        ' Today is converted to text in the current culture's date format, and that text is what
        ' gets saved as the date.
        lblDate.Text = Today
 
        ' Get Family
        getstrFamily()
        ' strFamily holds the whole file, so a trailing newline after "none" stops this match and
        ' is also passed on as the Family filter.
        If strFamily = "none" Then
            MsgBox("Sorry No Family Member Defined")
            Main.Focus()
            Me.Close()
        Else

            ' Create a connection to the database.
            Dim objConnection As New OleDb.OleDbConnection(strCS)

            ' Open the connection.
            objConnection.Open()

            ' Creates a Command object
            Dim objCommand As OleDbCommand

            ' Sets the command to a specific text.
            objCommand = New OleDbCommand("SELECT Medication FROM Medication WHERE Family=? AND Delete = 'No'", objConnection)
            ' OLE DB binds ? placeholders by position, and the "@Family" name is ignored.
            objCommand.Parameters.AddWithValue("@Family", strFamily)

            ' Creates a OleDbDataReader object
            Dim dr As OleDbDataReader

            ' Assigns the DataReader object with a DataFromCommand.
            dr = objCommand.ExecuteReader()

            ' Reads the record in the DataReader.
            Do While dr.Read()
                lbName.Items.Add(dr("Medication"))
            Loop
            ' Closes the reader
            dr.Close()

            objConnection.Close()
        End If
    End Sub

    Private Sub getstrFamily()
        Dim fs As FileStream = New FileStream("Family.txt", FileMode.Open, FileAccess.Read)
        Dim sr As StreamReader = New StreamReader(fs)
        strFamily = sr.ReadToEnd()
        sr.Close()
    End Sub

    Private Sub lbName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbName.SelectedIndexChanged
        ' Creates a new OleDbConnection object
        ' Create a connection to the database.
        Dim objConnection As New OleDb.OleDbConnection(strCS)

        ' Open the connection.
        objConnection.Open()

        ' Creates a Command object
        Dim objCommand As OleDbCommand

        ' Sets the command to a specific text.
        objCommand = New OleDbCommand("SELECT * FROM Medication WHERE Family=? AND Delete='No'", objConnection)
        objCommand.Parameters.AddWithValue("@Family", strFamily)

        ' Creates a OleDbDataReader object
        Dim dr As OleDbDataReader

        ' Assigns the DataReader object with a DataFromCommand.
        dr = objCommand.ExecuteReader()

        ' Reads the record in the DataReader.
        Do While dr.Read()
            ' Rows are scanned in reader order, and only the first row whose name matches the
            ' selected item fills the fields.
            If CStr(dr("Medication")) = lbName.SelectedItem.ToString() Then
                tbMed.Text = dr("Medication")
                tbDosage.Text = dr("Dosage").ToString
                rtbNotes.Clear()
                rtbNotes.Text = dr("Notes").ToString
                tbDoctor.Text = dr("Doctor").ToString
                tbPharmacy.Text = dr("Pharmacy").ToString
                lblDate.Text = dr("Date").ToString
                Exit Do
            End If
        Loop
        ' Closes the reader
        dr.Close()

        objConnection.Close()
    End Sub

    Private Sub btnSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSubmit.Click
        ' Create a connection to the database.
        Dim objConnection As New OleDb.OleDbConnection(strCS)

        ' Open the connection.
        objConnection.Open()

        ' Make sure medication is not double entry
        Dim j As Integer
        ' Duplicates are checked only against the loaded list, using an exact string match. An
        ' empty name is not refused.
        For j = 0 To lbName.Items.Count - 1
            If CStr(lbName.Items(j)) = tbMed.Text Then
                MsgBox("Medication already exists. Change the name or edit the information")
                objConnection.Close()
                Exit Sub
            End If
        Next j

        ' Insert record
        Dim strinsert As String
        ' The values bind by position to the table's column order, so the AddWithValue calls below
        ' must stay in this order. The eighth column is always stored as 'No'.
        strinsert = "INSERT INTO Medication VALUES (?, ?, ?, ?, ?, ?, ?, 'No', ?)"

        Dim objCommand As New OleDbCommand(strinsert, objConnection)
        objCommand.Parameters.AddWithValue("@Family", strFamily)
        objCommand.Parameters.AddWithValue("@Medication", tbMed.Text)
        objCommand.Parameters.AddWithValue("@Dosage", tbDosage.Text)
        objCommand.Parameters.AddWithValue("@Notes", rtbNotes.Text)
        objCommand.Parameters.AddWithValue("@Doctor", tbDoctor.Text)
        objCommand.Parameters.AddWithValue("@Pharmacy", tbPharmacy.Text)
        objCommand.Parameters.AddWithValue("@Date", lblDate.Text)
        objCommand.Parameters.AddWithValue("@Date2", lblDate.Text)
        objCommand.ExecuteNonQuery()

        ' The new name is added to the list so that the duplicate check catches it without a
        ' reload.
        lbName.Items.Add(tbMed.Text)
        tbMed.Text = ""
        tbDosage.Text = ""
        rtbNotes.Clear()
        tbDoctor.Text = ""
        tbPharmacy.Text = ""
        lblDate.Text = Today
        ' Close the connection
        objConnection.Close()
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        ' Clear all fields
        tbMed.Text = ""
        tbDosage.Text = ""
        rtbNotes.Clear()
        tbDoctor.Text = ""
        tbPharmacy.Text = ""
        lblDate.Text = Today
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Close Form and Dispose of the space
        Main.Focus()
        Me.Close()
    End Sub
End Class
