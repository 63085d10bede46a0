' Shows the notes of one family member, stored in the Notes table of an Access database reached
' through OLE DB, and prints them. On load, the family name is read from Family.txt into
' strFamily, and the titles of notes not marked deleted are listed; picking a title shows that
' note's text and date. For printing, one of three builders fills strDocument, which a button
' handler writes to Print.txt and reopens as the reader in the field file. pd then raises
' beginprint, which creates the font pf; then pageprint, which draws lines from file page by page;
' then endprint. Because of this, strFamily must be set before any builder runs, and file and pf
' must be open while pd prints.
Imports System
Imports System.Data.OleDb
Imports System.IO
Imports System.Drawing.Printing

Public Class LN
    ''' <summary>
    ''' The Data Source is a bare file name with no folder, so the database is looked for by
    ''' relative path.
    ''' </summary>
    Dim strCS As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=Doctor.mdb"
    ''' <summary>
    ''' Set once on load by getstrFamily; every query filters on it, and every printed document
    ''' starts with it.
    ''' </summary>
    Dim strFamily As String
    ''' <summary>
    ''' Filled by one of the make...document methods, then written to Print.txt by a print button.
    ''' </summary>
    Dim strDocument As String
    Dim strTab As String = "               "

    ''' <summary>
    ''' Clears the detail controls, reads the family, then fills lbName with the titles of that
    ''' family's notes whose Delete field is 'No'. If the family text is "none", it shows a message
    ''' and closes the form without querying.
    ''' </summary>
    Private Sub LN_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Set label & text box

        tbTitle.Text = ""
        rtbNotes.Clear()
        ' Shows today's date until a note is picked, after which it shows the note's Date field.
        lblDate.Text = Today

        'Load List of Notes

        getstrFamily()

        ' The whole file contents are compared as read, with nothing trimmed.
        If strFamily = "none" Then

            MsgBox("Sorry No Family Member Defined")
            Main.Focus()
            Me.Close()

        Else
            Dim con As New OleDbConnection(strCS)
            con.Open()

            ' OLE DB matches ? placeholders by position, not by name, so only the order of the
            ' added parameters matters here.
            Dim cmd As New OleDbCommand("SELECT Title FROM Notes WHERE Family=? AND Delete = 'No'", con)
            cmd.Parameters.AddWithValue("@Family", strFamily)

            Dim reader As OleDbDataReader
            reader = cmd.ExecuteReader()

            While reader.Read()
                lbName.Items.Add(reader("Title"))
            End While

            reader.Close()
            con.Close()
        End If
    End Sub

    ''' <summary>
    ''' Reads the whole of Family.txt, by relative path, into strFamily; nothing here catches an
    ''' error from opening the file.
    ''' </summary>
    Private Sub getstrFamily()

        Dim fs As New System.IO.FileStream("Family.txt", IO.FileMode.Open, IO.FileAccess.Read)
        Dim sr As New System.IO.StreamReader(fs)

        strFamily = sr.ReadToEnd()
        sr.Close()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Main.Focus()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs the same family query again and scans the rows for the first Title equal to the
    ''' selected item's text, then shows that note's title, notes and date.
    ''' </summary>
    Private Sub lbName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbName.SelectedIndexChanged

        Dim con As New OleDbConnection(strCS)
        con.Open()

        Dim cmd As New OleDbCommand("SELECT * FROM Notes WHERE Family=? AND Delete='No'", con)
        cmd.Parameters.AddWithValue("@Family", strFamily)

        Dim reader As OleDbDataReader
        reader = cmd.ExecuteReader()

        While reader.Read()

            If (CStr(reader("Title")) = lbName.SelectedItem.ToString) Then
                tbTitle.Text = CStr(reader("Title"))
                rtbNotes.Clear()
                rtbNotes.Text = reader("Notes").ToString
                lblDate.Text = reader("Date").ToString
                ' Stopping at the first match means that, when titles repeat, the first row the
                ' query returns is shown.
                Exit While
            End If

        End While

        reader.Close()
        con.Close()
    End Sub

    ''' <summary>
    ''' Builds a one-note document from what the form shows now, not from the database. It has a
    ''' header with the family and today's date, a blank line, a rule of 40 dashes, then the title,
    ''' notes and date lines, and a closing rule with no line break after it.
    ''' </summary>
    Private Sub makesingledocument()

        strDocument = ""
        ' The family name runs straight into "Notes List" with no space between them.
        strDocument = strFamily & "Notes List  " & Today & vbCrLf & vbCrLf

        Dim intCounter As Integer = 0
        While (intCounter < 40)
            strDocument = strDocument & "-"
            intCounter = intCounter + 1

        End While

        strDocument = strDocument & vbCrLf

        'Title

        strDocument = strDocument & tbTitle.Text & vbCrLf
        'Notes

        strDocument = strDocument & rtbNotes.Text & vbCrLf
        'Date 

        strDocument = strDocument & lblDate.Text & vbCrLf

        intCounter = 0

        While (intCounter < 40)
            strDocument = strDocument & "-"
            intCounter = intCounter + 1

        End While

    End Sub
    ''' <summary>
    ''' Builds a document of every note of the family whose Delete field is 'No'. Each record gets a
    ''' rule of 51 dashes, then its title, notes and date lines. A last rule and two line breaks
    ''' close the document, so with no records it is the header followed by one rule.
    ''' </summary>
    Private Sub makemultidocument()

        strDocument = ""
        strDocument = strFamily & "Notes List  " & Today & vbCrLf & vbCrLf

        Dim con As New OleDbConnection(strCS)
        con.Open()

        Dim cmd As New OleDbCommand("SELECT * FROM Notes WHERE Family=? AND Delete='No'", con)
        cmd.Parameters.AddWithValue("@Family", strFamily)

        Dim reader As OleDbDataReader
        reader = cmd.ExecuteReader()

        Dim intCounter As Integer

        While reader.Read()

            intCounter = 0

            While (intCounter < 51)
                strDocument = strDocument & "-"
                intCounter = intCounter + 1

            End While

            strDocument = strDocument & vbCrLf
            'Title

            strDocument = strDocument & reader("Title").ToString & vbCrLf
            'Notes

            strDocument = strDocument & reader("Notes").ToString & vbCrLf
            'Date 

            strDocument = strDocument & reader("Date").ToString & vbCrLf

        End While

        reader.Close()
        con.Close()

        intCounter = 0

        While (intCounter < 51)
            strDocument = strDocument & "-"
            intCounter = intCounter + 1

        End While

        strDocument = strDocument & vbCrLf & vbCrLf

    End Sub
    ''' <summary>
    ''' Same layout as makemultidocument, but the query has no Delete filter, so deleted notes are
    ''' listed too.
    ''' </summary>
    Private Sub makehistorydocument()

        strDocument = ""
        strDocument = strFamily & "Notes List  " & Today & vbCrLf & vbCrLf

        Dim con As New OleDbConnection(strCS)
        con.Open()

        Dim cmd As New OleDbCommand("SELECT * FROM Notes WHERE Family=?", con)
        cmd.Parameters.AddWithValue("@Family", strFamily)

        Dim reader As OleDbDataReader
        reader = cmd.ExecuteReader()

        Dim intCounter As Integer

        While reader.Read()

            intCounter = 0

            While (intCounter < 51)
                strDocument = strDocument & "-"
                intCounter = intCounter + 1

            End While

            strDocument = strDocument & vbCrLf
            'Title

            strDocument = strDocument & reader("Title").ToString & vbCrLf
            'Notes

            strDocument = strDocument & reader("Notes").ToString & vbCrLf
            'Date 

            strDocument = strDocument & reader("Date").ToString & vbCrLf

            'If note has been deleted then include this info

            If reader("Delete").ToString = "Yes" Then
                ' Only rows whose Delete field reads exactly "Yes" get this extra line, which
                ' carries the AddDate field.
                strDocument = strDocument & "Note Deleted and was originally added on " & reader("AddDate").ToString & vbCrLf

            End If

        End While

        reader.Close()
        con.Close()

        intCounter = 0

        While (intCounter < 51)
            strDocument = strDocument & "-"
            intCounter = intCounter + 1

        End While

        strDocument = strDocument & vbCrLf & vbCrLf

    End Sub

    ''' <summary>
    ''' Prints the note now shown; with an empty title box it returns before building or writing
    ''' anything.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click

        If tbTitle.Text = "" Then
            Exit Sub

        End If

        makesingledocument()

        ' FileMode.Create replaces any earlier Print.txt, and closing the writer before the reader
        ' opens puts the whole text in the file first.
        Dim fs As New FileStream("Print.txt", FileMode.Create, FileAccess.Write)
        Dim ts As New StreamWriter(fs)
        ts.Write(strDocument)
        ts.Close()

        ' The outer Try shows any exception from opening the file or from printing in a message
        ' box.
        Try
            file = New System.IO.StreamReader("Print.txt")

            Try
                pd = New Drawing.Printing.PrintDocument
                ' The name is the millisecond part of the current time, a number from 0 to 999.
                pd.DocumentName = System.DateTime.Now.Millisecond.ToString
                AddHandler pd.BeginPrint, AddressOf beginprint
                AddHandler pd.PrintPage, AddressOf pageprint

                AddHandler pd.EndPrint, AddressOf endprint
                ' Print raises beginprint, then pageprint once per page, then endprint before it
                ' returns, so file and pf are used only within this call.
                pd.Print()
            Finally
                ' Runs even when printing throws, closing the reader and disposing pd and pf.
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

    ''' <summary>
    ''' Shared with the print event handlers, which receive only sender and event arguments.
    ''' </summary>
    Dim pd As System.Drawing.Printing.PrintDocument
    Dim pf As System.Drawing.Font
    Dim file As System.IO.TextReader
    ''' <summary>
    ''' pages counts the printed pages of one print job; beginprint resets it.
    ''' </summary>
    Dim pages As Integer = 0

    ''' <summary>
    ''' Draws up to linesPerPage lines from file, each one font height below the last, starting at
    ''' the top margin. The page ends early when ReadLine returns Nothing.
    ''' </summary>
    Private Sub pageprint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim yPos As Single = 0
        Dim linesPerPage As Single = 0
        Dim count As Integer = 0
        Dim Xval As Single = e.MarginBounds.Left
        Dim Yval As Single = e.MarginBounds.Top
        Dim lline As String = String.Empty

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

        ' Lines per page is the whole number of line heights in the margin height. For example,
        ' 900 / 16 = 56.25 gives 56, and the loop then runs count 0 to 55, which is 56 lines.
        linesPerPage = Int(e.MarginBounds.Height / pf.GetHeight(e.Graphics))
        While count < linesPerPage
            lline = file.ReadLine()
            If lline Is Nothing Then
                Exit While
            End If
            ' For example, with a line height of 16 and a top margin of 100, the line at count 3
            ' is drawn at 100 + 3 × 16 = 148.
            yPos = Yval + (count * pf.GetHeight(e.Graphics))
            e.Graphics.DrawString(lline, pf, System.Drawing.Brushes.Black, Xval, yPos, New StringFormat)
            count += 1
        End While

        ' While the file still holds a line, another PrintPage call follows.
        If file.Peek() <> -1 Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
        End If
    End Sub
    ''' <summary>
    ''' Disposes the font that beginprint created for this job.
    ''' </summary>
    Private Sub endprint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs)
        pf.Dispose()
    End Sub

    ''' <summary>
    ''' Runs at the start of each job: resets pages so page numbering starts again, and creates the
    ''' 10-point Times New Roman font that pageprint measures and draws with.
    ''' </summary>
    Private Sub beginprint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs)
        Dim mypagesettings As System.Drawing.Printing.PageSettings

        mypagesettings = pd.DefaultPageSettings
        pages = 0
        pf = New Font("Times New Roman", 10)

    End Sub

    ''' <summary>
    ''' Same write-and-print steps as btnPrint_Click, but the text comes from makemultidocument and
    ''' the title box is not checked.
    ''' </summary>
    Private Sub btnPrintall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintAll.Click

        makemultidocument()

        Dim fs As New FileStream("Print.txt", FileMode.Create, FileAccess.Write)
        Dim ts As New StreamWriter(fs)
        ts.Write(strDocument)
        ts.Close()

        Try
            file = New System.IO.StreamReader("Print.txt")

            Try
                pd = New Drawing.Printing.PrintDocument
                pd.DocumentName = System.DateTime.Now.Millisecond.ToString
                AddHandler pd.BeginPrint, AddressOf beginprint
                AddHandler pd.PrintPage, AddressOf pageprint

                AddHandler pd.EndPrint, AddressOf endprint
                pd.Print()
            Finally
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

    ''' <summary>
    ''' Same write-and-print steps, with text from makehistorydocument, so deleted notes are printed
    ''' along with their AddDate lines.
    ''' </summary>
    Private Sub btnPrintHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintHistory.Click
        makehistorydocument()


        Dim fs As New FileStream("Print.txt", FileMode.Create, FileAccess.Write)
        Dim ts As New StreamWriter(fs)
        ts.Write(strDocument)
        ts.Close()

        Try
            file = New System.IO.StreamReader("Print.txt")

            Try
                pd = New Drawing.Printing.PrintDocument
                pd.DocumentName = System.DateTime.Now.Millisecond.ToString
                AddHandler pd.BeginPrint, AddressOf beginprint
                AddHandler pd.PrintPage, AddressOf pageprint

                AddHandler pd.EndPrint, AddressOf endprint
                pd.Print()
            Finally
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

End Class
