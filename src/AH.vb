' Builds a text listing of one family's appointments from an Access database, shows it in rtbNotes
' and prints it. On load, the whole text of Family.txt becomes strFamily, which makemultidocument
' uses to query the Appointments table and format each matching row into strDocument. Printing
' writes strDocument to Print.txt and reopens it as the shared reader file. The PrintDocument
' events then use that reader: beginprint resets pages and creates pf, pageprint draws each page
' from it, and endprint disposes pf.
Imports System.IO
Public Class AH
    ''' <summary>
    ''' A relative Data Source means Doctor.mdb is looked up against the process's current
    ''' directory.
    ''' </summary>
    Dim strCS As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=Doctor.mdb"
    Dim strFamily As String
    Dim strDocument As String
    Dim strTab As String = "               "

    'print
    Dim pd As Drawing.Printing.PrintDocument
    Dim pf As Font
    ''' <summary>
    ''' btnPrint_Click opens and closes this reader, and pageprint advances it one line per printed
    ''' line, so its position carries from page to page.
    ''' </summary>
    Dim file As TextReader
    Dim pages As Integer = 0

    Private Sub AH_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        rtbNotes.Clear()
        ' makemultidocument uses strFamily for both the heading and the query parameter, so it
        ' must be read first.
        getstrFamily()
        makemultidocument()
        rtbNotes.Text = strDocument
    End Sub
    Private Sub getstrFamily()
        Dim infile As IO.FileStream = New IO.FileStream("Family.txt", IO.FileMode.Open, IO.FileAccess.Read)
        Dim reader As IO.StreamReader = New IO.StreamReader(infile)
        ' ReadToEnd keeps any trailing line break, and that text goes unchanged into the heading
        ' and the query match.
        strFamily = reader.ReadToEnd()
        reader.Close()
    End Sub
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        'store strDocument in textfile "Print.txt"
        Dim outfile As FileStream = New FileStream("Print.txt", IO.FileMode.Create, IO.FileAccess.Write)
        Dim writer As StreamWriter = New StreamWriter(outfile)
        writer.Write(strDocument)
        writer.Close()

        Try
            file = New StreamReader("Print.txt")
            Try
                'Setup the print document
                pd = New Drawing.Printing.PrintDocument
                ' The name is only the current millisecond (0 to 999), so two jobs can share it.
                pd.DocumentName = DateTime.Now.Millisecond.ToString
                'Add the events to print
                AddHandler pd.BeginPrint, AddressOf beginprint
                AddHandler pd.PrintPage, AddressOf pageprint
                AddHandler pd.EndPrint, AddressOf endprint
                ' Print raises beginprint, then pageprint once per page until HasMorePages is
                ' false, then endprint.
                pd.Print()

            Finally
                file.Close()
                If Not pd Is Nothing Then pd.Dispose()
                If Not pf Is Nothing Then pf.Dispose()
            End Try
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Me.Focus()
    End Sub
    Private Sub pageprint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim linesPerPage As Single = 0
        Dim leftMargin, topMargin As Single
        Dim yPos As Single = 0
        Dim index As Integer = 0
        Dim printLine As String

        leftMargin = e.MarginBounds.Left
        topMargin = e.MarginBounds.Top
        printLine = String.Empty

        ' beginprint resets pages for each job, so only the job's second page gets landscape.
        pages += 1
        If pages = 2 Then
            Try
                ' If the printer rejects landscape, the page falls back to portrait.
                e.PageSettings.Landscape = True
            Catch ex As Exception
                e.PageSettings.Landscape = False
            End Try
        Else
            e.PageSettings.Landscape = False
        End If

        ' Lines per page: the whole lines in the margin height, e.g. 900 / 15.3 gives 58.
        linesPerPage = Int(e.MarginBounds.Height / pf.GetHeight(e.Graphics))
        While index < linesPerPage
            printLine = file.ReadLine
            ' Nothing marks the end of the file, so the last page can hold fewer than linesPerPage
            ' lines.
            If printLine Is Nothing Then Exit While
            ' Lines are spaced one font height apart, e.g. index 3 with height 15.3 and a top
            ' margin of 100 gives yPos 145.9.
            yPos = topMargin + (index * pf.GetHeight(e.Graphics))
            e.Graphics.DrawString(printLine, pf, Brushes.Black, leftMargin, yPos, New StringFormat())
            index += 1
        End While
        ' Another page is requested only while the file still holds a line.
        If file.Peek() <> -1 Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
        End If
    End Sub
    Private Sub endprint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs)
        'no longer need the font
        pf.Dispose()
    End Sub
    Private Sub beginprint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs)
        'Setup the page
        Dim ps As Drawing.Printing.PageSettings = pd.DefaultPageSettings
        'Setup the font used to print

        pages = 0
        pf = New Font("Times New Roman", 10)
    End Sub

    Private Sub makemultidocument()
        ' Today's time part is midnight, so CStr gives the date alone.
        strDocument = strFamily + " Appointment Lists  " + CStr(Today) + vbNewLine + vbNewLine
        'search for appointments with condition
        Dim strSearchCondition As String = "SELECT * FROM Appointments WHERE Family=?"
        'define ADO objects
        Dim cmdADO As OleDb.OleDbCommand
        Dim cnADO As New OleDb.OleDbConnection(strCS)
        cnADO.Open()
        cmdADO = New OleDb.OleDbCommand(strSearchCondition, cnADO)
        ' OleDb parameters are matched by position, so the name only labels the value that fills
        ' the single ? placeholder.
        cmdADO.Parameters.AddWithValue("Family", strFamily)
        'use DataReader to extract data
        Dim drADO As OleDb.OleDbDataReader = cmdADO.ExecuteReader()
        Dim i As Integer
        While drADO.Read()
            ' 0 To 50 runs 51 times, giving a 51-dash rule above each appointment.
            For i = 0 To 50
                strDocument += "-"
            Next
            strDocument += vbNewLine
            ' An empty (DBNull) column gives an empty line.
            strDocument += drADO("Doctor").ToString & vbNewLine
            strDocument += drADO("Address").ToString & vbNewLine
            strDocument += drADO("Date").ToString & vbNewLine
            strDocument += drADO("Time").ToString & vbNewLine
            strDocument += drADO("Phone").ToString & vbNewLine
            strDocument += drADO("Reason").ToString & vbNewLine
            strDocument += drADO("DateAdded").ToString & vbNewLine
            ' Only the exact text Yes adds the note, and the note reads AddDate, a different
            ' column from the DateAdded line above.
            If drADO("Delete").ToString = "Yes" Then
                strDocument += "Appointment Deleted and was originally added on " & drADO("AddDate").ToString & vbNewLine
            End If
        End While
        drADO.Close()
        cnADO.Close()
        ' A closing rule follows the last appointment, so with no matching rows the document is
        ' just the heading and this one rule.
        For i = 0 To 50
            strDocument += "-"
        Next
        strDocument += vbNewLine + vbNewLine
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Focus returns to Main before this form closes.
        Main.Focus()
        Me.Close()
    End Sub

End Class
