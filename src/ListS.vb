Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.IO


Public Class ListS

    Dim strCS As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=Doctor.mdb"
    Dim strFamily As String
    Dim strDocument As String
    Dim strTab As String = "               "
    Private pd As PrintDocument
    Private pf As Font
    Private file As TextReader
    Private pages As Integer = 0

    Private Sub ListS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '
        tbSurgery.Text = ""
        tbDoctor.Text = ""
        rtbNotes.Clear()
        tbSDoctor.Text = ""
        tbTDoctor.Text = ""
        lblDate.Text = Today
        Call getstrFamily()
        ' Close is called from inside Load, so no query runs when there is no family member.
        If strFamily = "none" Then
            MsgBox("Sorry No Family Member Defined")
            Main.Focus()
            Me.Close()
        Else

            ' Open connection to the database
            Dim dbConn As New OleDbConnection(strCS)
            dbConn.Open()
            '
            ' Initialize the command object
            Dim dbCommand As New OleDbCommand("SELECT Surgery FROM Surgery WHERE Family=?" _
                & " AND Delete = 'No'", dbConn)
            ' OleDb binds ? placeholders by position, so the parameter name is not used to match
            ' them.
            dbCommand.Parameters.AddWithValue("Family", strFamily)
            '
            ' Create DataReader and execute
            '
            Dim dataReader As OleDbDataReader = dbCommand.ExecuteReader
            '
            ' Read the data sequentially
            '
            While dataReader.Read
                '
                ' Get the data
                '
                Me.lbName.Items.Add(dataReader.Item("Surgery"))
            End While
            '
            ' Close the DataReader
            dataReader.Close()
            '
            ' Close the connection
            dbConn.Close()
            '

        End If
    End Sub

    Private Sub getstrFamily()
        Dim fileInput As New System.IO.FileStream("Family.txt", System.IO.FileMode.Open, System.IO.FileAccess.Read)
        Dim oRead As System.IO.StreamReader = New System.IO.StreamReader(fileInput)
        ' ReadToEnd keeps the whole file, including any trailing line break. That exact text is
        ' compared with "none" and used as the Family query value.
        strFamily = oRead.ReadToEnd()
        oRead.Close()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Main.Focus()
        Me.Close()
    End Sub

    Private Sub lbName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbName.SelectedIndexChanged
        Dim dbConn As New OleDbConnection(strCS)
        dbConn.Open()
        '
        Dim dbCommand As New OleDbCommand("SELECT * FROM Surgery WHERE Family=?" _
                                                    & " AND Delete='No'", dbConn)
        dbCommand.Parameters.AddWithValue("Family", strFamily)
        '
        ' Create DataReader and execute
        '
        Dim dataReader As OleDbDataReader = dbCommand.ExecuteReader
        While dataReader.Read
            ' All of the member's rows are scanned again and matched by surgery name, so when two
            ' surgeries share a name, only the first row is ever shown.
            If CStr(dataReader.Item("Surgery")) = Me.lbName.SelectedItem.ToString Then
                tbSurgery.Text = dataReader.Item("Surgery")
                tbDoctor.Text = dataReader.Item("Doctor").ToString
                rtbNotes.Clear()
                rtbNotes.Text = dataReader.Item("Notes").ToString
                tbSDoctor.Text = dataReader.Item("SecondDoctor").ToString
                tbTDoctor.Text = dataReader.Item("ThirdDoctor").ToString
                ' The record's Date column; the single-entry printout ends with it.
                lblDate.Text = dataReader.Item("Date").ToString
                Exit While
            End If
        End While
        '
        ' Close the DataReader
        dataReader.Close()
        '
        ' Close the connection
        dbConn.Close()
        '

    End Sub

    Private Sub makesingledocument()
        ' PURPOSE: Set up a document for a single entry of Surgery information
        ' ALGORITHM:  Can only print a single entry for hard copy
        '           (1) Put file header in document
        '           (2) Put in header divider line
        '           (3) Print information for single entry
        Dim intI As Integer
        '
        strDocument = ""
        '
        ' Get heading and top line
        strDocument = strFamily & "Surgery List  " & Today & vbCrLf & vbCrLf
        ' This loop adds 40 dashes (0 to 39). The closing divider further down has no line break
        ' after it.
        For intI = 0 To 39
            strDocument = strDocument & "-"
        Next
        strDocument = strDocument & vbCrLf
        '
        strDocument = strDocument & tbSurgery.Text & vbCrLf
        '
        strDocument = strDocument & tbDoctor.Text & vbCrLf
        '
        strDocument = strDocument & rtbNotes.Text & vbCrLf
        '
        strDocument = strDocument & tbSDoctor.Text & vbCrLf
        '
        strDocument = strDocument & tbTDoctor.Text & vbCrLf
        '
        strDocument = strDocument & lblDate.Text & vbCrLf
        '
        For intI = 0 To 39
            strDocument = strDocument & "-"
        Next
    End Sub

    ''' <summary>
    ''' This builds one block per active row, with a 51-dash divider above each block and one more
    ''' after the last. If there are no rows, only the heading and a single divider remain.
    ''' </summary>
    Private Sub makemultidocument()
        ' PURPOSE: Set up a document for all the Surgery records for later printing
        ' ALGORITHM:  Go through the database and add the records to the document
        '           (1) Put in file header
        '           (2) Put in divider line indicating header is complete
        '           (3) Enter all records matching the DB name
        '           (4) Put in divider line following the records
        '               
        Dim dbConn As OleDbConnection
        Dim dbCommand As OleDbCommand
        Dim dataReader As OleDbDataReader
        Dim intI As Integer
        '
        strDocument = ""
        '
        ' Get heading and top line
        strDocument = strFamily & "Surgery List  " & Today & vbCrLf & vbCrLf
        '
        ' Set up path for the database
        dbConn = New OleDbConnection(strCS)
        dbConn.Open()
        '
        ' Initialize the command object
        dbCommand = New OleDbCommand("SELECT * FROM Surgery WHERE Family=?" & _
            " AND Delete='No'", dbConn)
        dbCommand.Parameters.AddWithValue("Family", strFamily)
        '
        ' Create DataReader and execute
        dataReader = dbCommand.ExecuteReader
        '
        ' Read the data sequentially and copy into intermediate document
        While dataReader.Read
            '
            For intI = 0 To 50
                strDocument = strDocument & "-"
            Next
            strDocument = strDocument & vbCrLf
            strDocument = strDocument & dataReader.Item("Surgery") & vbCrLf
            strDocument = strDocument & dataReader.Item("Doctor") & vbCrLf
            strDocument = strDocument & dataReader.Item("Notes") & vbCrLf
            strDocument = strDocument & dataReader.Item("SecondDoctor") & vbCrLf
            strDocument = strDocument & dataReader.Item("ThirdDoctor") & vbCrLf
            ' Unlike the single-entry print, this uses the stored Date column.
            strDocument = strDocument & dataReader.Item("Date") & vbCrLf
        End While
        ' Close the datareader
        dataReader.Close()
        dbConn.Close()
        '
        For intI = 0 To 50
            strDocument = strDocument & "-"
        Next
        strDocument = strDocument & vbCrLf & vbCrLf
        '
    End Sub


    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click

        ' Set up a header
        If Me.tbSurgery.Text = "" Then Exit Sub
        Call makesingledocument()
        '
        'store the contents of the intermediate file into the file to be printed
        '
        Dim fileOutput As New System.IO.FileStream("Print.txt", System.IO.FileMode.Create, System.IO.FileAccess.Write)
        Dim oWrite As System.IO.StreamWriter = New System.IO.StreamWriter(fileOutput)
        oWrite.Write(strDocument)
        oWrite.Close()

        Try

            ' The reader must be open before Print is called, because pageprint reads from this
            ' field rather than from strDocument.
            file = New StreamReader("Print.txt")

            Try
                pd = New PrintDocument()
                ' The document name is the current millisecond, so it is always a value from 0 to
                ' 999.
                pd.DocumentName = (Date.Now.Millisecond).ToString()
                AddHandler pd.BeginPrint, AddressOf beginprint
                AddHandler pd.PrintPage, AddressOf pageprint
                AddHandler pd.EndPrint, AddressOf endprint
                pd.Print()
            Finally
                file.Close()
                If (pd Is Nothing = False) Then
                    pd.Dispose()
                End If

                If (pf Is Nothing = False) Then
                    pf.Dispose()
                End If
            End Try

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Me.Focus()
    End Sub

    Private Sub pageprint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim yPos As Single = 0.0F
        Dim leftMargin As Single = e.MarginBounds.Left
        Dim topMargin As Single = e.MarginBounds.Top
        Dim count As Integer = 0
        Dim line As String = String.Empty
        Dim linesPerPage As Single = 0

        ' The pages counter is reset by beginprint, so it counts the pages of this print job.
        ' Landscape is requested only when the count reaches exactly 2.
        pages += 1
        If pages = 2 Then
            Try
                e.PageSettings.Landscape = True
            Catch ex As Exception
                e.PageSettings.Landscape = False
            End Try
        Else
            e.PageSettings.Landscape = False
        End If
        ' This is the number of whole lines that fit inside the margins. For example, a margin
        ' height of 900 with a line height of 15 gives 60 lines, so count runs from 0 to 59.
        linesPerPage = Int(e.MarginBounds.Height / pf.GetHeight(e.Graphics))

        While count < linesPerPage
            ' The reader is shared across PrintPage calls, so each page continues from the line
            ' where the previous page stopped.
            line = file.ReadLine()

            If (line Is Nothing) Then
                Exit While
            End If

            yPos = topMargin + count * pf.GetHeight(e.Graphics)
            e.Graphics.DrawString(line, pf, Brushes.Black, leftMargin, yPos, New StringFormat())
            count += 1

        End While

        ' Another page is requested only while the text still holds a line.
        If file.Peek() <> -1 Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
        End If
    End Sub

    Private Sub endprint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs)
        ' Dispose the font object.
        pf.Dispose()
    End Sub

    Private Sub beginprint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs)
        ' create a font object
        Dim pageSettings As PageSettings = pd.DefaultPageSettings
        ' pf exists only between BeginPrint and EndPrint. pageprint depends on it for the line
        ' height, and the Finally block disposes it again after Print returns.
        pages = 0
        pf = New Font("Times New Roman", 10)
    End Sub

    Private Sub btnPrintall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintAll.Click
        ' Print a master document
        ' Set up the document to be printed
        Call makemultidocument()
        '
        ' Make this information into a document to be printed
        Dim fileOutput As New System.IO.FileStream("Print.txt", System.IO.FileMode.Create, System.IO.FileAccess.Write)
        Dim oWrite As System.IO.StreamWriter = New System.IO.StreamWriter(fileOutput)
        oWrite.Write(strDocument)
        oWrite.Close()

        Try

            file = New StreamReader("Print.txt")

            Try
                pd = New PrintDocument()
                pd.DocumentName = (Date.Now.Millisecond).ToString()
                AddHandler pd.BeginPrint, AddressOf beginprint
                AddHandler pd.PrintPage, AddressOf pageprint
                AddHandler pd.EndPrint, AddressOf endprint
                pd.Print()
            Finally
                file.Close()
                If (pd Is Nothing = False) Then
                    pd.Dispose()
                End If

                If (pf Is Nothing = False) Then
                    pf.Dispose()
                End If
            End Try

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        '
        Me.Focus()
    End Sub
End Class
