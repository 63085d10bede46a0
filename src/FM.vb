' Keeps a Family table in the Jet database Doctor.mdb editable and records which family is in use.
' On load it reads the current family name from Family.txt, lists every row's Name in the list box
' and fills the text boxes from the row whose Name matches. Picking a list entry reloads the boxes
' from that row, and the add button updates a listed name's row or inserts a new one. The use
' button writes the selected name back to Family.txt and shows it on the Main form, so later loads
' start from that choice.
Imports System.Data.OleDb
Imports System.IO

Public Class FM

   Dim strCS As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=Doctor.mdb"
   ''' <summary>
   ''' Name of the family in use; it is set from Family.txt on load and from the list selection by
   ''' btnUse.
   ''' </summary>
   Dim strFamily As String

   Private Sub FM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

      ' This must run before the loop, which compares each Name against strFamily; FileMode.Open
      ' throws if Family.txt does not exist.
      getstrFamily()

      Dim Cmd As OleDbCommand
      Dim Rdr As OleDbDataReader
      Dim Cnn As OleDbConnection

      Cnn = New OleDbConnection(strCS)
      Cnn.Open()
      Cmd = New OleDbCommand("SELECT * FROM Family", Cnn)
      Rdr = Cmd.ExecuteReader

      ' There is no Exit Do here because every row's name must still be listed; if names repeat,
      ' the last matching row fills the boxes.
      Do While Rdr.Read
         lbName.Items.Add(Rdr("Name"))
         'set text of textbox to Family That Doctor is using
         If CStr(Rdr("Name")) = strFamily Then
            tbName.Text = Rdr("Name")
            tbAdd.Text = Rdr("Address").ToString
            tbWork.Text = Rdr("WorkPhone").ToString
            tbPhone.Text = Rdr("HomePhone").ToString
            tbHN.Text = Rdr("Health").ToString
            tbIns.Text = Rdr("Insurance").ToString
            tbInsPhone.Text = Rdr("InsurancePhone").ToString
         End If
      Loop
      Rdr.Close()
      Cnn.Close()

   End Sub

   Private Sub getstrFamily()
      Dim fileFM As New IO.FileStream("Family.txt", IO.FileMode.Open, IO.FileAccess.Read)
      Dim srdrFamily As New StreamReader(fileFM)

      ' Strips the line break that WriteLine adds in btnUse_Click, so a file holding a name plus
      ' CR LF yields just the name and the equality test in FM_Load can match.
      strFamily = srdrFamily.ReadToEnd.TrimEnd(ControlChars.Cr, ControlChars.Lf)

      srdrFamily.Close()
   End Sub

   Private Sub lbName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbName.SelectedIndexChanged

      Dim Cmd As OleDbCommand
      Dim Rdr As OleDbDataReader
      Dim Cnn As OleDbConnection

      Cnn = New OleDbConnection(strCS)
      Cnn.Open()
      Cmd = New OleDbCommand("SELECT * FROM Family", Cnn)
      Rdr = Cmd.ExecuteReader

      Do While Rdr.Read
         ' Stops at the first matching row, unlike FM_Load, which reads them all.
         If CStr(Rdr("Name")) = lbName.SelectedItem.ToString Then
            tbName.Text = Rdr("Name")
            tbAdd.Text = Rdr("Address").ToString
            tbWork.Text = Rdr("WorkPhone").ToString
            tbPhone.Text = Rdr("HomePhone").ToString
            tbHN.Text = Rdr("Health").ToString
            tbIns.Text = Rdr("Insurance").ToString
            tbInsPhone.Text = Rdr("InsurancePhone").ToString
            Exit Do
         End If
      Loop

      Rdr.Close()
      Cnn.Close()

   End Sub
   Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click

      Dim Cmd As OleDbCommand
      Dim strSQLcmd As String
      Dim Cnn As OleDbConnection


      Cnn = New OleDbConnection(strCS)
      Cnn.Open()
      ' An empty name saves nothing; the connection is closed before leaving.
      If tbName.Text = "" Then
         Cnn.Close()
         Exit Sub
      End If
      ' Whether a row exists is judged from the list box items, not by querying the table; a
      ' listed name takes the UPDATE path.
      For i As Integer = 0 To lbName.Items.Count - 1
         If CStr(lbName.Items(i)) = tbName.Text Then
            ' OleDb binds "?" by position, so the AddWithValue calls must follow the placeholder
            ' order: HomePhone gets tbPhone, WorkPhone gets tbWork, and the eighth value feeds the
            ' WHERE clause.
            strSQLcmd = "UPDATE [Family] SET [Name] = ?, [Address] = ?, [HomePhone] = ?, [WorkPhone] = ?, [Health] = ?, [Insurance] = ?, [InsurancePhone] = ? WHERE [Name] = ?"
            Cmd = New OleDbCommand(strSQLcmd, Cnn)
            Cmd.Parameters.AddWithValue("?", tbName.Text)
            Cmd.Parameters.AddWithValue("?", tbAdd.Text)
            Cmd.Parameters.AddWithValue("?", tbPhone.Text)
            Cmd.Parameters.AddWithValue("?", tbWork.Text)
            Cmd.Parameters.AddWithValue("?", tbHN.Text)
            Cmd.Parameters.AddWithValue("?", tbIns.Text)
            Cmd.Parameters.AddWithValue("?", tbInsPhone.Text)
            Cmd.Parameters.AddWithValue("?", tbName.Text)
            Cmd.ExecuteNonQuery()
            tbName.Text = ""
            tbAdd.Text = ""
            tbWork.Text = ""
            tbPhone.Text = ""
            tbHN.Text = ""
            tbIns.Text = ""
            tbInsPhone.Text = ""
            Cnn.Close()
            Exit Sub
         End If
      Next
      ' With no column list, values fill the table's columns in order, so this relies on Family
      ' having exactly these seven columns in this sequence.
      strSQLcmd = "INSERT INTO Family VALUES (?, ?, ?, ?, ?, ?, ?)"

      Cmd = New OleDbCommand(strSQLcmd, Cnn)
      Cmd.Parameters.AddWithValue("?", tbName.Text)
      Cmd.Parameters.AddWithValue("?", tbAdd.Text)
      Cmd.Parameters.AddWithValue("?", tbPhone.Text)
      Cmd.Parameters.AddWithValue("?", tbWork.Text)
      Cmd.Parameters.AddWithValue("?", tbHN.Text)
      Cmd.Parameters.AddWithValue("?", tbIns.Text)
      Cmd.Parameters.AddWithValue("?", tbInsPhone.Text)
      Cmd.ExecuteNonQuery()
      ' Adding the name to the list makes a later save under the same name take the update path.
      lbName.Items.Add(tbName.Text)
      tbName.Text = ""
      tbAdd.Text = ""
      tbWork.Text = ""
      tbPhone.Text = ""
      tbHN.Text = ""
      tbIns.Text = ""
      tbInsPhone.Text = ""
      Cnn.Close()

   End Sub

  
   Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click

      tbName.Text = ""
      tbAdd.Text = ""
      tbWork.Text = ""
      tbPhone.Text = ""
      tbHN.Text = ""
      tbIns.Text = ""
      tbInsPhone.Text = ""
   End Sub

  
   Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click

      Main.Focus()
      Me.Close()

   End Sub

   Private Sub btnUse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUse.Click
      If lbName.SelectedItem Is Nothing Then
         Exit Sub
      End If
      'Set text of file to name of Family that Doctor is using
      strFamily = lbName.SelectedItem.ToString
      'write to File
      Dim fileFM As New IO.FileStream("Family.txt", IO.FileMode.Create, IO.FileAccess.Write)
      Dim swFamily As New StreamWriter(fileFM) 'Create stream writer
      swFamily.WriteLine(strFamily) 'write the value of StrFamily to File
      swFamily.Close()

      'populated Lable on Main form with Family name being used
      Main.lblFamily.Text = strFamily
   End Sub
End Class
