' Reads the whole of Family.txt as a family key and looks up matching rows in the Surgery table of
' Doctor.mdb. It builds them into one text report and shows it in rtbNotes. Printing saves that
' report to Print.txt and reopens it as the shared file reader. PrintDocument events then drive
' the output: beginprint resets the page count and creates the font, pageprint draws one page of
' lines per call, and endprint disposes the font. pageprint needs both file and pf set up first.
Imports System.Data.OleDb
Imports System.IO
Imports System.Drawing.Printing
Public Class SurH

    Dim strCS As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=Doctor.mdb"
    Dim strFamily, strDocument As String
    Dim strTab As String = "               "
    Dim pd As PrintDocument
    Dim pf As Font
    ''' <summary>
    ''' btnPrint_Click opens this reader and pageprint reads from it, each PrintPage call picking up
    ''' where the last one stopped.
    ''' </summary>
    Dim file As TextReader
    Dim pages As Integer = 0

    Private Sub SurH_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        rtbNotes.Clear()
        getstrFamily()
        makemultidocument()
        rtbNotes.Text = strDocument
    End Sub

    Private Sub getstrFamily()
        Dim fs As New FileStream("Family.txt", FileMode.Open, FileAccess.Read)
        Dim sr As New StreamReader(fs)
        ' The entire file text, including any line break, becomes the key used in the heading and
        ' in the query.
        strFamily = sr.ReadToEnd
        sr.Close()
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click

        ' Print.txt is overwritten on each print, so pageprint always reads the current report.
        Dim fs As New FileStream("Print.txt", FileMode.Create, FileAccess.Write)
        Dim sw As New StreamWriter(fs)
        sw.Write(strDocument)
        sw.Close()

        Try
            file = New StreamReader("Print.txt")

            Try
                pd = New PrintDocument
                ' Millisecond is only 0–999, so document names repeat across jobs.
                pd.DocumentName = DateTime.Now.Millisecond.ToString

                AddHandler pd.BeginPrint, AddressOf beginprint
                AddHandler pd.PrintPage, AddressOf pageprint
                AddHandler pd.EndPrint, AddressOf endprint

                ' Print runs synchronously: BeginPrint, then PrintPage until HasMorePages is
                ' False, then EndPrint, all before the Finally.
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

    Private Sub pageprint(ByVal sender As Object, ByVal e As PrintPageEventArgs)

        Dim linesPerPage As Single = 0
        Dim yPos As Single = 0
        Dim lineCount As Integer = 0
        Dim leftMargin As Single = e.MarginBounds.Left
        Dim topMargin As Single = e.MarginBounds.Top
        Dim line As String = String.Empty

        ' beginprint resets pages, so only the second page of each print job turns landscape.
        pages = pages + 1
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

        'Calculate the number of lines per page
        linesPerPage = Int(e.MarginBounds.Height / pf.GetHeight(e.Graphics))

        'Read each line of the file
        While lineCount < linesPerPage
            line = file.ReadLine()

            ' ReadLine returns Nothing at end of file, so the last page may hold fewer lines.
            If line Is Nothing Then
                Exit While
            End If

            ' If GetHeight returns 15 and MarginBounds.Height is 900, linesPerPage is 60 and rows
            ' sit at topMargin+0, +15 … +885.
            yPos = topMargin + (lineCount * pf.GetHeight(e.Graphics))

            'Draw the string
            e.Graphics.DrawString(line, pf, Brushes.Black, leftMargin, yPos, New StringFormat)
            lineCount = lineCount + 1
        End While

        ' Another page is asked for only while the file still holds a line.
        If file.Peek() <> -1 Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
        End If
    End Sub

    Private Sub endprint(ByVal sender As Object, ByVal e As Printing.PrintEventArgs)
        pf.Dispose()
    End Sub

    Private Sub beginprint(ByVal sender As Object, ByVal e As Printing.PrintEventArgs)
        Dim ps As PageSettings = pd.DefaultPageSettings
        ' pages restarts at 0 for each job, and pf must exist before pageprint measures and draws
        ' with it.
        pages = 0
        pf = New Font("Times New Roman", 10)
    End Sub

    Private Sub makemultidocument()

        strDocument = ""
        ' The heading is the family text, the title and today's date in the current culture's
        ' format.
        strDocument = strFamily & "Surgery List  " & Today() & vbCrLf & vbCrLf

        Dim Connection As New OleDbConnection(strCS)
        Connection.Open()
        ' OLE DB uses positional ? placeholders, so the "@Family" name is not used for matching;
        ' only the order of parameters matters.
        Dim Command As New OleDbCommand("SELECT * FROM Surgery WHERE Family=?", Connection)
        Command.Parameters.AddWithValue("@Family", strFamily)
        Dim Reader As OleDbDataReader = Command.ExecuteReader()
        Dim i As Integer
        Do While Reader.Read = True
            ' Loop Until tests after the increment, so i runs 0 to 50 and the rule is 51 dashes.
            i = 0
            Do
                strDocument = strDocument & "-"
                i = i + 1
            Loop Until i > 50
            strDocument = strDocument & vbCrLf
            ' An empty (DBNull) column gives an empty line.
            strDocument = strDocument & Reader("Surgery").ToString & vbCrLf
            strDocument = strDocument & Reader("Doctor").ToString & vbCrLf
            strDocument = strDocument & Reader("Notes").ToString & vbCrLf
            strDocument = strDocument & Reader("SecondDoctor").ToString & vbCrLf
            strDocument = strDocument & Reader("ThirdDoctor").ToString & vbCrLf
            strDocument = strDocument & Reader("Date").ToString & vbCrLf
            If Reader("Delete").ToString = "Yes" Then
                ' Rows flagged "Yes" add a note built from AddDate; a null AddDate leaves the date
                ' blank.
                strDocument = strDocument & "Surgery Deleted and was originally added on " & Reader("AddDate").ToString & vbCrLf
            End If
        Loop

        Reader.Close()
        Connection.Close()

        ' A closing 51-dash rule ends the report, so with no matching rows it is only the heading
        ' and one rule.
        i = 0
        Do
            strDocument = strDocument & "-"
            i = i + 1
        Loop Until i > 50
        strDocument = strDocument & vbCrLf & vbCrLf

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Main.Focus()
        Me.Close()
    End Sub
End Class
