' Lists one family's appointments from the Access database and prints either the selected
' appointment or all of them. The family name is read from Family.txt, and each non-deleted
' appointment's date fills lbName. Choosing a date fills the text boxes from the matching row. A
' print builds strDocument, writes it to Print.txt, then reopens that file as the shared reader
' file. The PrintDocument events then take pages from that reader: beginprint creates the font pf
' and resets pages, pageprint draws lines from file, and endprint disposes pf.
Imports System.Data.OleDb
Imports System.IO

Public Class LA
    Dim strCS As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=Doctor.mdb"
    Dim strFamily As String
    Dim strDocument As String
    Dim strTab As String = "               "
    Dim pd As Printing.PrintDocument
    Dim pf As System.Drawing.Font
    Dim file As System.IO.TextReader
    ''' <summary>
    ''' Counts pages within one print job; beginprint sets it to 0 and pageprint adds one per page.
    ''' </summary>
    Dim pages As Integer = 0

    Private Sub LA_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim cn As OleDbConnection
        Dim cmd As OleDbCommand
        Dim dr As OleDbDataReader

        tbDoctor.Text = ""
        tbAdd.Text = ""
        tbDate.Text = ""
        tbTime.Text = ""
        tbPhone.Text = ""
        tbReason.Text = ""
        lblDate.Text = ""

        Call getstrFamily()
        ' The whole text of Family.txt, including any trailing line break, must equal "none" for
        ' this branch to run.
        If strFamily = "none" Then
            MsgBox("Sorry No Family Member Defined")
            Main.Focus()
            Me.Close()
            Exit Sub
        End If

        cn = New OleDbConnection(strCS)
        cn.Open()
        ' OleDb binds the ? placeholders by position, so the parameter name is not used and the
        ' order of AddWithValue calls is what matters.
        cmd = New OleDbCommand("SELECT Date FROM Appointments WHERE Family=? AND Delete = 'No'", cn)
        cmd.Parameters.AddWithValue("Family", strFamily)
        dr = cmd.ExecuteReader()
        While dr.Read
            ' Each item is the raw Date value, which lbName_SelectedIndexChanged later matches
            ' against the row's Date converted with CStr.
            lbName.Items.Add(dr.Item("Date"))
        End While
        dr.Close()
        cn.Close()

    End Sub

    Private Sub getstrFamily()
        Dim fin As New FileStream("Family.txt", FileMode.Open, FileAccess.Read)
        Dim sr As New StreamReader(fin)
        strFamily = sr.ReadToEnd
        sr.Close()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Main.Focus()
        Me.Close()
    End Sub

    Private Sub lbName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbName.SelectedIndexChanged
        Dim cn As New OleDbConnection(strCS)
        Dim dr As OleDbDataReader
        Dim cmd As OleDbCommand
        cn.Open()
        cmd = New OleDbCommand("SELECT * FROM Appointments WHERE Family=? AND Delete='No'", cn)
        cmd.Parameters.AddWithValue("Family", strFamily)
        dr = cmd.ExecuteReader()

        While dr.Read
            ' The rows are scanned again and compared by date text. If two appointments share a
            ' date, the first row returned is shown and Exit While stops the scan.
            If (CStr(dr.Item("Date")) = lbName.SelectedItem.ToString) Then
                tbDoctor.Text = dr.Item("Doctor").ToString
                tbAdd.Text = dr.Item("Address").ToString
                tbDate.Text = dr.Item("Date")
                tbTime.Text = dr.Item("Time").ToString
                tbPhone.Text = dr.Item("Phone").ToString
                tbReason.Text = dr.Item("Reason").ToString
                lblDate.Text = dr.Item("DateAdded").ToString
                Exit While
            End If
        End While
        dr.Close()
        cn.Close()
    End Sub

    Private Sub makesingledocument()
        strDocument = ""
        ' The family text is followed directly by "Appointment Lists" with no separator, then
        ' today's date and a blank line.
        strDocument = strFamily & "Appointment Lists  " & Today & vbCrLf & vbCrLf

        ' 0 To 39 gives a rule of 40 dashes; the same rule closes the block after the fields.
        For x = 0 To 39
            strDocument = strDocument & "-"
        Next x
        strDocument = strDocument & vbCrLf
        strDocument = strDocument & tbDoctor.Text & vbCrLf
        strDocument = strDocument & tbAdd.Text & vbCrLf
        strDocument = strDocument & tbDate.Text & vbCrLf
        strDocument = strDocument & tbTime.Text & vbCrLf
        strDocument = strDocument & tbPhone.Text & vbCrLf
        strDocument = strDocument & tbReason.Text & vbCrLf
        ' lblDate carries the DateAdded column filled by the selection handler, so it prints as
        ' the last field.
        strDocument = strDocument & lblDate.Text & vbCrLf
        For x = 0 To 39
            strDocument = strDocument & "-"
        Next x
        Exit Sub

    End Sub

    Private Sub makemultidocument()
        Dim cn As OleDbConnection
        Dim cmd As OleDbCommand
        Dim dr As OleDbDataReader
        strDocument = ""
        strDocument = strFamily & "Appointment Lists  " & Today & vbCrLf & vbCrLf
        cn = New OleDbConnection(strCS)
        cn.Open()
        cmd = New OleDbCommand("SELECT * FROM Appointments WHERE Family=? AND Delete='No'", cn)
        cmd.Parameters.AddWithValue("Family", strFamily)
        dr = cmd.ExecuteReader()
        While dr.Read
            ' 0 To 50 writes 51 dashes before each record, and one more rule is added after the
            ' loop. Three rows give four rules; zero rows leave only the header and a single rule.
            For x = 0 To 50
                strDocument = strDocument & "-"
            Next
            strDocument = strDocument & vbCrLf
            ' An empty (DBNull) column gives an empty line.
            strDocument = strDocument & dr.Item("Doctor").ToString & vbCrLf
            strDocument = strDocument & dr.Item("Address").ToString & vbCrLf
            strDocument = strDocument & dr.Item("Date").ToString & vbCrLf
            strDocument = strDocument & dr.Item("Time").ToString & vbCrLf
            strDocument = strDocument & dr.Item("Phone").ToString & vbCrLf
            strDocument = strDocument & dr.Item("Reason").ToString & vbCrLf
            strDocument = strDocument & dr.Item("DateAdded").ToString & vbCrLf
        End While
        dr.Close()
        cn.Close()
        For x = 0 To 50
            strDocument = strDocument & "-"
        Next
        strDocument = strDocument & vbCrLf & vbCrLf
        Exit Sub

    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        ' tbDate is cleared on load and filled only by a selection, so an empty value means no
        ' appointment is chosen and nothing is printed.
        If tbDate.Text = "" Then
            Exit Sub
        End If
        Dim strPath As String = "Print.txt"
        Call makesingledocument()
        Dim fout As New FileStream(strPath, FileMode.Create, FileAccess.Write)
        Dim sw As New StreamWriter(fout)
        sw.Write(strDocument)
        sw.Close()

        Try
            ' file is a field because each PrintPage call continues reading from where the
            ' previous page stopped. It is closed in Finally only after Print returns.
            file = New System.IO.StreamReader("Print.txt")
            Try
                pd = New System.Drawing.Printing.PrintDocument()
                ' The document name is the current millisecond, a number from 0 to 999.
                pd.DocumentName = System.DateTime.Now.Millisecond.ToString
                AddHandler pd.BeginPrint, AddressOf Me.beginprint
                AddHandler pd.PrintPage, AddressOf Me.pageprint
                AddHandler pd.EndPrint, AddressOf Me.endprint
                ' Print raises BeginPrint, then PrintPage until HasMorePages is False, then
                ' EndPrint, all before it returns.
                pd.Print()
            Finally
                file.Close()
                If Not pd Is Nothing Then
                    pd.Dispose()
                End If
                If Not pf Is Nothing Then
                    pf.Dispose()
                End If
            End Try
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        Me.Focus()
    End Sub

    Private Sub pageprint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim lineCount As Integer = 0
        Dim linesPerPage As Single = 0
        Dim topMargin As Single = e.MarginBounds.Top
        Dim yPos As Single = 0
        Dim leftMargin As Single = e.MarginBounds.Left
        Dim line As String = String.Empty
        ' After the increment, the second page of a job asks for landscape and every other page
        ' asks for portrait.
        pages = pages + 1
        If pages = 2 Then
            Try
                e.PageSettings.Landscape = True
            Catch ex As Exception
                e.PageSettings.Landscape = False
            End Try
        Else
            e.PageSettings.Landscape = False
        End If
        'Calculate the number of lines per page
        linesPerPage = Int(e.MarginBounds.Height / pf.GetHeight(e.Graphics))
        'Print each line of the file
        Do While lineCount < linesPerPage
            line = file.ReadLine()
            If line Is Nothing Then
                Exit Do
            Else
                yPos = topMargin + (lineCount * pf.GetHeight(e.Graphics))
                e.Graphics.DrawString(line, pf, System.Drawing.Brushes.Black, leftMargin, yPos, New System.Drawing.StringFormat)
            End If
            lineCount += 1
        Loop
        'If more lines exist, print another page
        If file.Peek() <> -1 Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
        End If
    End Sub

    Private Sub endprint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs)
        pf.Dispose()
    End Sub

    Private Sub beginprint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs)
        'Set the default page settings for the printing document
        Dim pdPageSettings As System.Drawing.Printing.PageSettings
        pdPageSettings = pd.DefaultPageSettings 'Use the default page settings
        'Specify the font to be used while printing
        pages = 0
        ' pf must exist before the first PrintPage, because pageprint uses it for both the line
        ' height and drawing.
        pf = New System.Drawing.Font("Times New Roman", 10)
    End Sub

    ''' <summary>
    ''' This handler follows the same write, reopen and print sequence as btnPrint_Click, but builds
    ''' the document from every non-deleted row. It needs no selection, so it also runs when lbName
    ''' is empty.
    ''' </summary>
    Private Sub btnPrintall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintAll.Click
        Dim strPath As String = "Print.txt"
        Call makemultidocument()

        Dim fout As New FileStream(strPath, FileMode.Create, FileAccess.Write)
        Dim sw As New StreamWriter(fout)
        sw.Write(strDocument)
        sw.Close()

        Try
            file = New System.IO.StreamReader("Print.txt")
            Try
                pd = New System.Drawing.Printing.PrintDocument()
                pd.DocumentName = System.DateTime.Now.Millisecond.ToString
                AddHandler pd.BeginPrint, AddressOf Me.beginprint
                AddHandler pd.PrintPage, AddressOf Me.pageprint
                AddHandler pd.EndPrint, AddressOf Me.endprint
                pd.Print()
            Finally
                file.Close()
                If Not pd Is Nothing Then
                    pd.Dispose()
                End If
                If Not pf Is Nothing Then
                    pf.Dispose()
                End If
            End Try
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        Me.Focus()
    End Sub
End Class
