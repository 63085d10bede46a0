' Builds a plain-text medication list for the family named in Family.txt, shows it in rtbNotes and
' prints it. On load the family text is read first, because makemultidocument uses it as both the
' heading and the query value for the Medication table. Printing writes strDocument to Print.txt
' and opens it as the shared reader file. PrintDocument then calls beginprint, which resets the
' page count and creates pf, then pageprint once per page, each call reading on from where the
' last stopped, and finally endprint.
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.IO

Public Class MH
    ''' <summary>
    ''' The Data Source has no folder, so Doctor.mdb is looked for in the current working directory.
    ''' </summary>
    Dim strCS As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=Doctor.mdb"
    ''' <summary>
    ''' Holds the whole of Family.txt, including any trailing line break, so the query matches only
    ''' rows whose Family equals that exact text.
    ''' </summary>
    Dim strFamily As String
    Dim strDocument As String
    Dim strTab As String = "               "
    Private pd As Drawing.Printing.PrintDocument
    Private pf As Font
    ''' <summary>
    ''' Shared by btnPrint_Click and pageprint, so each page continues reading after the last line
    ''' drawn on the previous page.
    ''' </summary>
    Private file As TextReader
    Dim pages As Integer = 0

    Private Sub MH_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        rtbNotes.Clear()
        ' Must run before makemultidocument, which reads strFamily.
        getstrFamily()
        makemultidocument()
        rtbNotes.Text = strDocument
    End Sub

    Private Sub getstrFamily()
        Dim fs As New FileStream("Family.txt", FileMode.Open, FileAccess.Read)
        Dim sr As New StreamReader(fs)
        strFamily = sr.ReadToEnd
        sr.Close()
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        ' FileMode.Create replaces any earlier Print.txt, so only the current document is printed.
        Dim fs As New FileStream("Print.txt", FileMode.Create, FileAccess.Write)
        Dim sw As New StreamWriter(fs)
        sw.Write(strDocument)
        sw.Close()
        Try
            file = New StreamReader("Print.txt")
            Try
                pd = New Drawing.Printing.PrintDocument()
                pd.DocumentName = DateTime.Now.Millisecond.ToString
                AddHandler pd.BeginPrint, AddressOf beginprint
                AddHandler pd.PrintPage, AddressOf pageprint
                AddHandler pd.EndPrint, AddressOf endprint
                pd.Print()
            Finally
                ' Runs even when Print throws; the outer Catch then reports the message.
                file.Close()
                If pd IsNot Nothing Then
                    pd.Dispose()
                End If
                If pf IsNot Nothing Then
                    pf.Dispose()
                End If
            End Try
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Me.Focus()

    End Sub
    Private Sub pageprint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim linesPerPage As Single = 0
        Dim yPos As Single = 0
        Dim count As Integer = 0
        Dim leftMargin As Single = e.MarginBounds.Left
        Dim topMargin As Single = e.MarginBounds.Top
        Dim strLine As String = String.Empty
        ' beginprint resets pages for each print job; only page number 2 requests landscape.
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
        ' Lines that fit: for example, a 900-unit margin height with 16-unit lines gives 56.25, so
        ' 56 lines are drawn.
        linesPerPage = Int(e.MarginBounds.Height / pf.GetHeight(e.Graphics))
        While count < linesPerPage
            strLine = file.ReadLine()
            If strLine Is Nothing Then
                Exit While
            End If
            ' For example, with topMargin 100 and a line height of 16, the fourth line (count 3)
            ' is drawn at 148.
            yPos = topMargin + (count * pf.GetHeight(e.Graphics))
            e.Graphics.DrawString(strLine, pf, Brushes.Black, leftMargin, yPos, New StringFormat())
            count += 1
        End While
        ' Another page is requested only while the file still holds a line.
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
        Dim ps As PageSettings = pd.DefaultPageSettings
        ' Starting from zero lets pageprint count pages from the first page of this job.
        pages = 0
        pf = New Font("Times New Roman", 10)
    End Sub

    Private Sub makemultidocument()
        Dim cmd As OleDbCommand
        Dim lp As Integer
        strDocument = ""
        strDocument = strFamily & "Medication List  " & Today & vbNewLine & vbNewLine

        Dim cn As New OleDbConnection(strCS)
        cn.Open()
        Dim SQLstring As String = "SELECT * FROM Medication WHERE Family=?"
        cmd = New OleDbCommand(SQLstring, cn)
        cmd.Parameters.AddWithValue("@Family", strFamily)
        Dim Rdr As OleDbDataReader = cmd.ExecuteReader()
        While Rdr.Read()
            ' 0 To 50 is inclusive, giving a rule of 51 dashes above each record.
            For lp = 0 To 50
                strDocument = strDocument & "-"
            Next
            strDocument = strDocument & vbNewLine
            strDocument = strDocument & Rdr("Medication").ToString & vbNewLine
            strDocument = strDocument & Rdr("Dosage").ToString & vbNewLine
            strDocument = strDocument & Rdr("Notes").ToString & vbNewLine
            strDocument = strDocument & Rdr("Doctor").ToString & vbNewLine
            strDocument = strDocument & Rdr("Pharmacy").ToString & vbNewLine
            strDocument = strDocument & Rdr("Date").ToString & vbNewLine
            ' Deleted rows are still listed, with one extra line giving their original add date.
            If Rdr("Delete").ToString = "Yes" Then
                strDocument = strDocument & "Medication Deleted and was originally added on " & Rdr("AddDate").ToString & vbNewLine
            End If
        End While
        Rdr.Close()
        cn.Close()
        ' A closing rule follows the last record; with no matching rows the heading is followed by
        ' this rule only.
        For lp = 0 To 50
            strDocument = strDocument & "-"
        Next
        strDocument = strDocument & vbNewLine & vbNewLine
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Main.Focus()
        Me.Close()
    End Sub
End Class
