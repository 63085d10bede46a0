' Shows the medications stored for one family member and prints them. On load the member name is
' read from Family.txt, and the listbox is filled with the Medication names of that member's rows
' whose Delete column is 'No'. Picking a name fills the detail fields from the matching row. Each
' print button builds text in strDocument, writes it to Print.txt and reopens that file in the
' shared reader field. During pd.Print() the handlers run in order: beginprint creates the font
' that pageprint needs, pageprint consumes the reader page by page, and endprint releases the
' font.
Imports System.Data.OleDb
Imports System.IO
Imports System.Drawing.Printing

Public Class LM
    ''' <summary>
    ''' The database path is relative, so it resolves against the current working directory.
    ''' </summary>
    Dim strCS As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=Doctor.mdb"
    Dim strFamily, strDocument As String
    Dim strTab As String = "               "
    Dim pd As PrintDocument
    Dim pf As Font
    ''' <summary>
    ''' Reader over Print.txt that pageprint advances, so each page continues from the line where
    ''' the previous page stopped.
    ''' </summary>
    Dim file As TextReader
    ''' <summary>
    ''' Pages drawn in the current job; beginprint resets it to 0 and each pageprint call adds one
    ''' before drawing.
    ''' </summary>
    Dim pages As Integer = 0
    Private Sub LM_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        tbMed.Text = ""
        tbDosage.Text = ""
        rtbNotes.Clear()
        tbDoctor.Text = ""
        tbPharmacy.Text = ""
        lblDate.Text = ""
        ' strFamily must be set before the query below binds it; only the exact text "none" closes
        ' the form.
        Call getstrFamily()
        If strFamily = "none" Then
            MsgBox("Sorry No Family Member Defined")
            Main.Focus()
            Me.Close()
        Else
            Dim connection As New OleDbConnection(strCS)
            connection.Open()
            Dim cmd As OleDbCommand
            ' OleDb fills each ? by parameter position, not by the name given to AddWithValue.
            cmd = New OleDbCommand("SELECT Medication FROM Medication WHERE Family=? AND Delete = 'No'", connection)
            cmd.Parameters.AddWithValue("Family", strFamily)
            Dim reader As OleDbDataReader = cmd.ExecuteReader
            Do While reader.Read
                lbName.Items.Add(reader.Item("Medication"))
            Loop
            reader.Close()
            connection.Close()
        End If
    End Sub
    ''' <summary>
    ''' The whole file becomes the name, so any trailing line break stays in it and reaches the
    ''' queries and the print heading.
    ''' </summary>
    Private Sub getstrFamily()
        Dim fs As New FileStream("Family.txt", FileMode.Open, FileAccess.Read)
        Dim sr As New StreamReader(fs)
        strFamily = sr.ReadToEnd()
        sr.Close()

    End Sub
    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Main.Focus()
        Me.Close()
    End Sub
    Private Sub lbName_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles lbName.SelectedIndexChanged
        Dim connection As New OleDbConnection(strCS)
        connection.Open()
        Dim cmd As OleDbCommand
        ' Every undeleted row for the member is read, and the match to the selected name is made
        ' in the loop below.
        cmd = New OleDbCommand("SELECT * FROM Medication WHERE Family=? AND Delete='No'", connection)
        cmd.Parameters.AddWithValue("Family", strFamily)
        Dim reader As OleDbDataReader = cmd.ExecuteReader
        Do While reader.Read
            ' The first matching row ends the scan, so if two undeleted rows share a name, the
            ' details come from whichever the reader returns first.
            If CStr(reader.Item("Medication")) = lbName.SelectedItem.ToString Then
                tbMed.Text = CStr(reader.Item("Medication"))
                tbDosage.Text = reader.Item("Dosage").ToString
                rtbNotes.Clear()
                rtbNotes.Text = reader.Item("Notes").ToString
                tbDoctor.Text = reader.Item("Doctor").ToString
                tbPharmacy.Text = reader.Item("Pharmacy").ToString
                lblDate.Text = reader.Item("Date").ToString
                Exit Do
            End If
        Loop
        reader.Close()
        connection.Close()
    End Sub
    Private Sub makesingledocument()
        strDocument = ""
        ' The family text is joined straight to "Medication Lists" with no separator, followed by
        ' today's date and a blank line.
        strDocument = strFamily & "Medication Lists  " & Today() & vbCrLf & vbCrLf
        ' 0 To 39 appends 40 dashes as a rule above the record.
        For j As Integer = 0 To 39
            strDocument &= "-"
        Next
        strDocument &= vbCrLf
        strDocument &= tbMed.Text & vbCrLf
        strDocument &= tbDosage.Text & vbCrLf
        strDocument &= rtbNotes.Text & vbCrLf
        strDocument &= tbDoctor.Text & vbCrLf
        strDocument &= tbPharmacy.Text & vbCrLf
        strDocument &= lblDate.Text & vbCrLf
        ' The closing rule has no line break after it.
        For j As Integer = 0 To 39
            strDocument &= "-"
        Next
    End Sub
    Private Sub makemultidocument()
        strDocument = ""
        strDocument = strFamily & "Medication Lists  " & Today() & vbCrLf & vbCrLf
        Dim connection As New OleDbConnection(strCS)
        connection.Open()
        Dim cmd As OleDbCommand
        cmd = New OleDbCommand("SELECT * FROM Medication WHERE Family=? AND Delete='No'", connection)
        cmd.Parameters.AddWithValue("Family", strFamily)
        Dim reader As OleDbDataReader = cmd.ExecuteReader
        Do While reader.Read
            ' 0 To 50 puts a 51-dash rule before each record, so consecutive records are separated
            ' by one rule. With no rows, the document is just the heading and the closing rule.
            For j As Integer = 0 To 50
                strDocument &= "-"
            Next
            strDocument &= vbCrLf
            strDocument &= reader.Item("Medication").ToString & vbCrLf
            strDocument &= reader.Item("Dosage").ToString & vbCrLf
            strDocument &= reader.Item("Notes").ToString & vbCrLf
            strDocument &= reader.Item("Doctor").ToString & vbCrLf
            strDocument &= reader.Item("Pharmacy").ToString & vbCrLf
            strDocument &= reader.Item("Date").ToString & vbCrLf
        Loop
        reader.Close()
        connection.Close()
        For j As Integer = 0 To 50
            strDocument &= "-"
        Next
        strDocument &= vbCrLf & vbCrLf
    End Sub
    Private Sub btnPrint_Click(sender As System.Object, e As System.EventArgs) Handles btnPrint.Click
        ' Nothing is printed until a medication has been selected and its fields filled.
        If tbMed.Text = "" Then Exit Sub
        makesingledocument()
        ' FileMode.Create overwrites any earlier Print.txt.
        Dim fs As New FileStream("Print.txt", FileMode.Create, FileAccess.Write)
        Dim sw As New StreamWriter(fs)
        sw.Write(strDocument)
        sw.Close()
        Try
            file = New StreamReader("Print.txt")
            Try
                pd = New PrintDocument()
                ' The job name is the millisecond part of the current time, a number from 0 to
                ' 999.
                pd.DocumentName = DateTime.Now.Millisecond.ToString()
                AddHandler pd.BeginPrint, AddressOf beginprint
                AddHandler pd.PrintPage, AddressOf pageprint
                AddHandler pd.EndPrint, AddressOf endprint
                pd.Print()
            Finally
                ' Runs whether or not printing throws, so the reader is closed before any error
                ' reaches the outer Catch and its message box.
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
    Private Sub pageprint(sender As [Object], e As PrintPageEventArgs)
        Dim count As Integer = 0
        Dim leftMargin As Single = 0
        Dim linesPerPage As Single = 0
        Dim yPos As Single = 0

        Dim topMargin As Single = 0
        Dim text As String = String.Empty

        pages = pages + 1
        ' The first page prints in portrait. The second tries landscape and falls back to portrait
        ' if the setting is refused. The third and later pages are portrait.
        If pages = 2 Then
            Try
                e.PageSettings.Landscape = True
            Catch ex As Exception
                e.PageSettings.Landscape = False
            End Try
        Else
            e.PageSettings.Landscape = False
        End If
        leftMargin = e.MarginBounds.Left
        topMargin = e.MarginBounds.Top
        ' This is the number of whole lines that fit on a page. For example, a margin area 900
        ' units high with a 16-unit line height gives 56 lines.
        linesPerPage = Int(e.MarginBounds.Height / pf.GetHeight(e.Graphics))

        While count < linesPerPage

            text = file.ReadLine()

            If text Is Nothing Then
                Exit While
            End If
            ' Each line sits one font height below the last. For example, with a top margin of
            ' 100, a height of 16 and count 3, yPos is 148.
            yPos = topMargin + (count * pf.GetHeight(e.Graphics))
            e.Graphics.DrawString(text, pf, Brushes.Black, leftMargin, yPos, New StringFormat())
            count += 1
        End While

        ' Another page is requested only while the file still holds a line.
        If file.Peek() <> -1 Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
        End If
    End Sub

    Private Sub endprint(sender As [Object], e As PrintEventArgs)
        pf.Dispose()
    End Sub
    Private Sub beginprint(sender As [Object], e As PrintEventArgs)
        Dim pageSetup As PageSettings = pd.DefaultPageSettings
        pages = 0
        ' The font is created per job because endprint disposes it.
        pf = New Font("Times New Roman", 10)
    End Sub
    Private Sub btnPrintall_Click(sender As System.Object, e As System.EventArgs) Handles btnPrintAll.Click
        ' Unlike single printing, no selection is needed; every undeleted row for the member is
        ' printed.
        makemultidocument()
        Dim fs As New FileStream("Print.txt", FileMode.Create, FileAccess.Write)
        Dim sw As New StreamWriter(fs)
        sw.Write(strDocument)
        sw.Close()
        Try
            file = New StreamReader("Print.txt")
            Try
                pd = New PrintDocument()
                pd.DocumentName = DateTime.Now.Millisecond.ToString()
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
