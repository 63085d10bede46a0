' Builds a plain-text illness report for the family named in Family.txt, shows it in the notes box
' and can print it. Load reads the family text before assembling the report from matching Illness
' rows. Printing saves the report to Print.txt and reads it back through the shared reader file.
' pd.Print raises BeginPrint, then PrintPage until no lines remain, then EndPrint, and pf, pages
' and file are shared between those handlers.
Imports System.IO
Imports System.Data.OleDb
Imports System.Drawing.Printing

Public Class IH

    Dim strCS As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=Doctor.mdb"
    Dim strFamily, strDocument As String
    Dim strTab As String = "               "

    'declare for print
    Dim pd As PrintDocument
    Dim pf As Font
    Dim file As TextReader
    Dim pages As Integer = 0

    Private Sub IH_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        rtbNotes.Clear()

        getstrFamily()

        makemultidocument()

        rtbNotes.Text = strDocument

    End Sub
    Private Sub getstrFamily()

        Dim stream As New FileStream("Family.txt", FileMode.Open, FileAccess.Read)
        Dim reader As New StreamReader(stream)
        ' The whole file, including any trailing line break, becomes both the report heading and
        ' the Family value the query must match exactly.
        strFamily = reader.ReadToEnd
        reader.Close()

    End Sub
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click

        Dim stream As New FileStream("Print.txt", FileMode.Create, FileAccess.Write)
        Dim writer As New StreamWriter(stream)
        writer.Write(strDocument)
        writer.Close()

        Try
            file = New StreamReader("Print.txt")
            Try
                pd = New PrintDocument()
                pd.DocumentName = Date.Now.Millisecond.ToString
                AddHandler (pd.BeginPrint), AddressOf Me.beginprint
                AddHandler (pd.PrintPage), AddressOf Me.pageprint
                AddHandler (pd.EndPrint), AddressOf Me.endprint
                pd.Print()
            Finally
                ' This runs even if printing throws, so the reader, document and font are released
                ' before the outer Catch shows the error.
                file.Close()
                If pd IsNot Nothing Then pd.Dispose()
                If pf IsNot Nothing Then pf.Dispose()
            End Try
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        Me.Focus()

    End Sub
    Private Sub pageprint(ByVal sender As Object, ByVal e As PrintPageEventArgs)

        ' Lines per page is the margin height divided by the font height, truncated: a margin
        ' height of 900 with a line height of 16 gives 56.
        Dim linesPerPage As Single = 0
        Dim lx As Single = e.MarginBounds.Left
        Dim ly As Single = e.MarginBounds.Top
        Dim linecount As Integer = 0
        Dim yPos As Single = 0
        Dim printline As String = String.Empty


        pages = pages + 1
        ' Only the second page of each job is asked for in landscape, and the other pages in
        ' portrait; if switching fails, the page stays portrait.
        If pages = 2 Then
            Try
                e.PageSettings.Landscape = True
            Catch ex As Exception
                e.PageSettings.Landscape = False
            End Try

        Else
            e.PageSettings.Landscape = False

        End If

        ' Calculate the number of lines per page.
        linesPerPage = Int(e.MarginBounds.Height / pf.GetHeight(e.Graphics))

        ' Print each line of the file.
        While linecount < linesPerPage
            printline = file.ReadLine()   ' printline will be Nothing at end of file.


            If printline Is Nothing Then
                Exit While
            End If

            yPos = ly + (linecount * pf.GetHeight(e.Graphics))
            e.Graphics.DrawString(printline, pf, System.Drawing.Brushes.Black, lx, yPos, New StringFormat())
            linecount = linecount + 1
        End While

        ' If the file still holds a line, print another page.
        If file.Peek() <> -1 Then
            ' Peek returns -1 only when the reader is exhausted, so PrintPage is called again
            ' while lines remain.
            e.HasMorePages = True
        Else
            e.HasMorePages = False
        End If
    End Sub
    Private Sub endprint(ByVal sender As Object, ByVal e As PrintEventArgs)
        pf.Dispose()
    End Sub
    Private Sub beginprint(ByVal sender As Object, ByVal e As PrintEventArgs)

        Dim ps As PageSettings = pd.DefaultPageSettings
        pages = 0
        ' PrintPage needs this font for both line height and drawing, so it must exist before the
        ' first page.
        pf = New Font("Times New Roman", 10)

    End Sub
    Private Sub makemultidocument()

        strDocument = ""
        strDocument = strFamily & "Illness List  " & Today & vbCrLf & vbCrLf

        Dim myconnection As New OleDbConnection(strCS)
        myconnection.Open()
        ' OleDb matches ? placeholders by position, so only the order of the added parameters
        ' matters, not their names.
        Dim myCommand As New OleDbCommand("SELECT * FROM Illness WHERE Family=?", myconnection)
        myCommand.Parameters.AddWithValue("@Family", strFamily)
        Dim myReader As OleDbDataReader = myCommand.ExecuteReader()
        Dim x As Integer
        Do While myReader.Read()
            x = 0
            ' The test runs after each pass, so x climbs to 51 and 51 dashes precede each record.
            Do
                strDocument = strDocument & "-"
                x = x + 1
            Loop Until x > 50
            strDocument = strDocument & vbCrLf

            strDocument = strDocument & myReader("Illness").ToString & vbCrLf
            strDocument = strDocument & myReader("Doctor").ToString & vbCrLf
            strDocument = strDocument & myReader("Notes").ToString & vbCrLf
            strDocument = strDocument & myReader("SecondDoctor").ToString & vbCrLf
            strDocument = strDocument & myReader("ThirdDoctor").ToString & vbCrLf
            strDocument = strDocument & myReader("Date").ToString & vbCrLf

            ' Rows flagged Delete "Yes" are still listed, followed by a note giving their AddDate.
            If myReader("Delete").ToString = "Yes" Then
                strDocument = strDocument & "Illness Deleted and was originally added on " & myReader("AddDate").ToString & vbCrLf
            End If

        Loop
        myReader.Close()
        myconnection.Close()
        ' A closing line of 51 dashes follows the last record, or follows the heading when no rows
        ' match.
        x = 0
        Do
            strDocument = strDocument & "-"
            x = x + 1
        Loop Until x > 50
        strDocument = strDocument & vbCrLf & vbCrLf
    End Sub


    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Main.Focus()
        Me.Close()
    End Sub

End Class
