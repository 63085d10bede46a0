' Builds and shows a plain-text report of the doctors whose Family field matches the contents of
' Family.txt, read from Doctor.mdb, and can print that report. On load, the family text is read
' first, then used both as the report header and as the query value, and the finished text in
' strDocument fills rtbNotes. Printing writes strDocument to Print.txt, reopens it as the shared
' file reader, and runs a PrintDocument. Its BeginPrint handler creates the shared font and resets
' the page count, PrintPage reads lines from file, and EndPrint disposes the font.
Imports System.Data.OleDb
Imports System.IO
Public Class DH
    ''' <summary>
    ''' Data Source is a relative path, so Doctor.mdb is looked up relative to the process's current
    ''' directory.
    ''' </summary>
    Dim strCS As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=Doctor.mdb"
    Dim strFamily As String
    Dim strDocument As String
    Private Sub DH_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        rtbNotes.Clear()

        ' Must run before makemultidocument, which reads strFamily for both the header and the
        ' query parameter.
        getstrFamily()

        makemultidocument()

        rtbNotes.Text = strDocument
    End Sub

    Private Sub getstrFamily()

        ' FileMode.Open throws if Family.txt is absent. Closing the StreamReader below also closes
        ' this stream.
        Dim fs As FileStream = New FileStream("Family.txt", FileMode.Open, FileAccess.Read)
        Dim streamReader As StreamReader = New StreamReader(fs)

        strFamily = streamReader.ReadToEnd

        streamReader.Close()

    End Sub

    Dim strTab As String = "               "

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click

        ' FileMode.Create overwrites any earlier Print.txt.
        Dim outPut As New FileStream("Print.txt", FileMode.Create, FileAccess.Write)
        Dim streamwriter As New StreamWriter(outPut)

        streamwriter.Write(strDocument)

        ' Closing flushes the writer, so the reader opened next sees the whole report.
        streamwriter.Close()

        Try

            ' The file field is what pageprint reads from, so it must be open before Print is
            ' called.
            file = New StreamReader("Print.txt")

            Try

                pd = New System.Drawing.Printing.PrintDocument
                ' Only the millisecond part of the clock is used, so a time of 12:00:00.437 gives
                ' the name "437".
                pd.DocumentName = System.DateTime.Now.Millisecond.ToString

                AddHandler pd.BeginPrint, New System.Drawing.Printing.PrintEventHandler(AddressOf beginprint)
                AddHandler pd.PrintPage, New System.Drawing.Printing.PrintPageEventHandler(AddressOf pageprint)
                AddHandler pd.EndPrint, New System.Drawing.Printing.PrintEventHandler(AddressOf endprint)
                pd.Print()

            Finally

                file.Close()
                If Not pd Is Nothing Then pd.Dispose()
                If Not pf Is Nothing Then pf.Dispose()

            End Try

        Catch ex As Exception

            ' Errors from opening Print.txt or from printing end up here.
            MessageBox.Show(ex.Message)

        End Try

        Me.Focus()

    End Sub

    Dim pd As System.Drawing.Printing.PrintDocument
    Dim pf As System.Drawing.Font
    Dim file As System.IO.TextReader
    Dim pages As Integer = 0

    Private Sub pageprint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        Dim linesPerPage As Single = 0
        Dim yPos As Single = 0
        Dim lineCount As Integer = 0
        Dim leftMargin As Single = e.MarginBounds.Left
        Dim topMargin As Single = e.MarginBounds.Top
        Dim line As String = String.Empty

        ' beginprint resets pages, so the count starts again with every print from this form.
        pages = pages + 1

        ' Only the second page asks for landscape, falling back to portrait if the setting throws.
        ' Every other page is portrait.
        If pages = 2 Then

            Try

                e.PageSettings.Landscape = True

            Catch ex As Exception

                e.PageSettings.Landscape = False

            End Try

        Else

            e.PageSettings.Landscape = False

        End If

        ' Whole lines only: a 900-unit margin height with a 16-unit line height gives 56 lines.
        linesPerPage = Int(e.MarginBounds.Height / pf.GetHeight(e.Graphics))

        While lineCount < linesPerPage

            ' ReadLine returns Nothing at end of file, which stops the page early.
            line = file.ReadLine()

            If line Is Nothing Then Exit While
            ' With a top margin of 100 and a line height of 16, the fourth line (lineCount 3)
            ' lands at 148.
            yPos = topMargin + (lineCount * pf.GetHeight(e.Graphics))

            e.Graphics.DrawString(line, pf, Brushes.Black, leftMargin, yPos, New StringFormat)
            lineCount += 1

        End While

        ' Another page follows only while text remains.
        If file.Peek() <> -1 Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
        End If

    End Sub

    Private Sub endprint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs)

        ' beginprint creates a fresh font for each print.
        pf.Dispose()

    End Sub

    Private Sub beginprint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs)

        Dim ps As System.Drawing.Printing.PageSettings = pd.DefaultPageSettings
        pages = 0
        ' pageprint uses this font for both line height and drawing.
        pf = New System.Drawing.Font("Times New Roman", 10)

    End Sub

    Private Sub makemultidocument()

        ' Today carries no time part.
        strDocument = strFamily & "Doctors List  " & Today & vbCrLf & vbCrLf

        Dim conn As OleDbConnection = New OleDbConnection(strCS)
        conn.Open()

        ' OleDb matches ? placeholders by position, so the name "@Family" does not matter.
        Dim cmd As OleDbCommand = New OleDbCommand("SELECT * FROM Doctor WHERE Family=?", conn)
        cmd.Parameters.AddWithValue("@Family", strFamily)
        Dim reader As OleDbDataReader = cmd.ExecuteReader()

        While reader.Read()

            ' 0 To 50 is inclusive, giving a rule of 51 dashes above each record.
            For i As Integer = 0 To 50

                strDocument = strDocument & "-"

            Next i

            strDocument = strDocument & vbCrLf

            strDocument = strDocument & reader("Name").ToString & vbCrLf

            strDocument = strDocument & reader("Address1").ToString & vbCrLf

            strDocument = strDocument & reader("Address2").ToString & vbCrLf

            strDocument = strDocument & reader("Phone").ToString & vbCrLf

            strDocument = strDocument & reader("Type").ToString & vbCrLf

            strDocument = strDocument & reader("Date").ToString & vbCrLf

            ' An empty (DBNull) field reads as an empty string.
            If reader("Delete").ToString = "Yes" Then

                strDocument = strDocument & "Doctor deleted and was originally added on " & reader("AddDate").ToString & vbCrLf

            End If

        End While

        reader.Close()
        conn.Close()

        ' Closing rule. With no matching rows, the report is just the header followed by this
        ' rule.
        For i As Integer = 0 To 50

            strDocument = strDocument & "-"

        Next i

        strDocument = strDocument & vbCrLf & vbCrLf

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click

        Main.Focus()
        Me.Close()

    End Sub

End Class
