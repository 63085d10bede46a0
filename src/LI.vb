Imports System.IO
Imports System.Data.OleDb
Imports System.Drawing.Printing

Public Class LI
    ''' <summary>
    ''' The Jet 4.0 provider runs only in a 32-bit process, and the relative Data Source is resolved
    ''' against the current working directory.
    ''' </summary>
    Dim strCS As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=Doctor.mdb"
    Dim strFamily As String
    Dim strDocument As String
    Dim strTab As String = "               "

    Private pd As PrintDocument  ' the printdocument to print
    Private pf As Font  ' the font that is being printed
    Private file As TextReader  ' the file being read
    Dim pages As Integer = 0

    Private Sub LI_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        tbIllness.Text = ""
        tbDoctor.Text = ""
        rtbNotes.Clear()
        tbSDoctor.Text = ""
        tbTDoctor.Text = ""
        lblDate.Text = Today
        getstrFamily()
        ' ReadToEnd keeps any line break, so this matches only when Family.txt holds exactly none
        ' with nothing after it.
        If strFamily = "none" Then
            MsgBox("Sorry No Family Member Defined")
            Main.Focus()
            Me.Close()
            ' Exit Sub keeps the illness query from running after Close has been asked for.
            Exit Sub
        End If
        Dim objConnection As New OleDbConnection(strCS)
        Dim objCmd As OleDbCommand
        Dim dr As OleDbDataReader
        objConnection.Open()
        ' OleDb binds ? markers by position, so the @Family name is only a label and the Add order
        ' must follow the markers.
        objCmd = New OleDbCommand("SELECT Illness FROM Illness WHERE Family=? AND Delete = 'No'", objConnection)
        objCmd.Parameters.AddWithValue("@Family", strFamily)
        dr = objCmd.ExecuteReader()
        Do While dr.Read
            lbName.Items.Add(dr("Illness"))
        Loop
        dr.Close()
        objConnection.Close()
    End Sub

    Private Sub getstrFamily()
        Dim fsFamily As New FileStream("Family.txt", FileMode.Open, FileAccess.Read)
        Dim frFamily As New StreamReader(fsFamily)
        strFamily = frFamily.ReadToEnd
        frFamily.Close()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Main.Focus()
        Me.Close()
    End Sub


    Private Sub lbName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbName.SelectedIndexChanged
        Dim objConnection As New OleDbConnection(strCS)
        Dim objCmd As OleDbCommand
        Dim dr As OleDbDataReader
        objConnection.Open()
        objCmd = New OleDbCommand("SELECT * FROM Illness WHERE Family=? AND Delete='No'", objConnection)
        objCmd.Parameters.AddWithValue("@Family", strFamily)
        dr = objCmd.ExecuteReader()
        Do While dr.Read
            ' The first row whose name matches wins, so a duplicate illness name always shows the
            ' earlier row.
            If CStr(dr("Illness")) = lbName.SelectedItem.ToString Then
                tbIllness.Text = dr("Illness")
                tbDoctor.Text = dr("Doctor").ToString
                rtbNotes.Clear()
                rtbNotes.Text = dr("Notes").ToString
                tbSDoctor.Text = dr("SecondDoctor").ToString
                tbTDoctor.Text = dr("ThirdDoctor").ToString
                ' The row's Date field; the single printout takes its date line from here.
                lblDate.Text = dr("Date").ToString
                Exit Do
            End If
        Loop
        dr.Close()
        objConnection.Close()
    End Sub

    Private Sub makesingledocument()
        Dim i As Integer
        strDocument = ""
        ' strFamily is joined to the title with no separator.
        strDocument = strFamily & "Illness List  " & Today & vbCrLf & vbCrLf
        ' 0 To 39 gives a 40-dash rule; the all-illness report uses 51 dashes.
        For i = 0 To 39
            strDocument = strDocument & "-"
        Next
        strDocument = strDocument & vbCrLf
        strDocument = strDocument & tbIllness.Text & vbCrLf
        strDocument = strDocument & tbDoctor.Text & vbCrLf
        ' Notes may hold line breaks, so one entry can run past six printed lines.
        strDocument = strDocument & rtbNotes.Text & vbCrLf
        strDocument = strDocument & tbSDoctor.Text & vbCrLf
        strDocument = strDocument & tbTDoctor.Text & vbCrLf
        strDocument = strDocument & lblDate.Text & vbCrLf
        For i = 0 To 39
            strDocument = strDocument & "-"
        Next
    End Sub

    Private Sub makemultidocument()
        Dim j As Integer
        strDocument = ""
        strDocument = strFamily & "Illness List  " & Today & vbCrLf & vbCrLf
        Dim objConnection As New OleDbConnection(strCS)
        Dim objCmd As OleDbCommand
        Dim dr As OleDbDataReader
        objConnection.Open()
        objCmd = New OleDbCommand("SELECT * FROM Illness WHERE Family=? AND Delete='No'", objConnection)
        objCmd.Parameters.AddWithValue("@Family", strFamily)
        dr = objCmd.ExecuteReader()
        Do While dr.Read
            For j = 0 To 50
                strDocument = strDocument & "-"
            Next
            strDocument = strDocument & vbCrLf
            strDocument = strDocument & dr("Illness").ToString & vbCrLf
            strDocument = strDocument & dr("Doctor").ToString & vbCrLf
            strDocument = strDocument & dr("Notes").ToString & vbCrLf
            strDocument = strDocument & dr("SecondDoctor").ToString & vbCrLf
            strDocument = strDocument & dr("ThirdDoctor").ToString & vbCrLf
            ' Unlike the single printout, each entry here prints the stored Date field.
            strDocument = strDocument & dr("Date").ToString & vbCrLf
        Loop
        dr.Close()
        objConnection.Close()
        For j = 0 To 50
            strDocument = strDocument & "-"
        Next
        ' When no rows match, the report is the title and this one rule.
        strDocument = strDocument & vbCrLf & vbCrLf
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        If tbIllness.Text = "" Then
            Exit Sub
        End If
        makesingledocument()
        ' The text goes through Print.txt so pageprint can read it line by line across pages
        ' through the shared reader; each print overwrites the file.
        Dim fsPrint = New FileStream("Print.txt", FileMode.Create, FileAccess.Write)
        Dim swPrint As New StreamWriter(fsPrint)
        swPrint.Write(strDocument)
        swPrint.Close()
        Try
            ' The reader must be open before Print, because the PrintPage handler reads from it.
            file = New StreamReader("Print.txt")
            Try
                pd = New PrintDocument  ' initialize the printdocument
                ' Millisecond gives only 0 to 999.
                pd.DocumentName = System.DateTime.Now.Millisecond.ToString  ' set the document name(only cosmetic)
                ' A new PrintDocument each time keeps these handlers from being attached twice.
                AddHandler pd.BeginPrint, AddressOf beginprint
                AddHandler pd.PrintPage, AddressOf pageprint
                AddHandler pd.EndPrint, AddressOf endprint
                pd.Print()  ' finally print the document
            Finally
                file.Close()  ' close the stream
                If Not pd Is Nothing Then pd.Dispose()  ' dispose the document if not disposed
                If Not pf Is Nothing Then pf.Dispose()  ' dispose the font if not disposed
            End Try
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Me.Focus()
    End Sub

    Private Sub pageprint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim count As Integer = 0  ' this will keep track of how many we printed on a page
        Dim leftmargin As Single = e.MarginBounds.Left  ' our left margin
        Dim topmargin As Single = e.MarginBounds.Top  ' the top of our "printing area"
        Dim line As String = String.Empty  ' the line from the file stream
        Dim linesonpage As Single = 0F
        Dim yPos As Single = 0.0F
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
        ' now we figure out how many lines fit on the page
        ' we need the fontheight of our printerfont(as displayed on screen)
        linesonpage = Int(e.MarginBounds.Height / pf.GetHeight(e.Graphics))
        Do While count < linesonpage
            line = file.ReadLine()  ' read a line from the file
            ' ReadLine returns Nothing once the reader reaches the end of the file.
            If line Is Nothing Then Exit Do  ' if no more lines we exit the print loop
            yPos = topmargin + (count * pf.GetHeight(e.Graphics))  ' the yposition is the topmargin + (lineoffset * fontsize)
            e.Graphics.DrawString(line, pf, Brushes.Black, leftmargin, yPos, New StringFormat())  ' do the printing
            count += 1
        Loop
        ' A line still unread means the page filled before the text ran out.
        If file.Peek() <> -1 Then  ' if we have more text to print     
            e.HasMorePages = True  ' tell the printdocument that there are more pages to print
        Else  ' we are done printing
            e.HasMorePages = False  ' and tell the printdocument that we should spare the paper
        End If
    End Sub

    Private Sub endprint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs)
        pf.Dispose()  ' dispose our font
    End Sub

    Private Sub beginprint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs)
        Dim pagesetup As PageSettings = pd.DefaultPageSettings  ' acquire the default pagesettings for the printout
        ' The font is created per print job and disposed in endprint.
        pages = 0
        pf = New Font("Times New Roman", 10)  ' construct the new font to use
    End Sub

    Private Sub btnPrintall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintAll.Click
        makemultidocument()
        Dim fsPrint = New FileStream("Print.txt", FileMode.Create, FileAccess.Write)
        Dim swPrint As New StreamWriter(fsPrint)
        swPrint.Write(strDocument)
        swPrint.Close()
        Try
            file = New StreamReader("Print.txt")
            Try
                pd = New PrintDocument  ' initialize the printdocument
                pd.DocumentName = System.DateTime.Now.Millisecond.ToString  ' set the document name(only cosmetic)
                AddHandler pd.BeginPrint, AddressOf beginprint
                AddHandler pd.PrintPage, AddressOf pageprint
                AddHandler pd.EndPrint, AddressOf endprint
                pd.Print()  ' finally print the document
            Finally
                file.Close()  ' close the stream
                If Not pd Is Nothing Then pd.Dispose()  ' dispose the document if not disposed
                If Not pf Is Nothing Then pf.Dispose()  ' dispose the font if not disposed
            End Try
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Me.Focus()
    End Sub
End Class
