' A Windows form that lists one family's doctors from an Access database through OleDb and prints
' them. On load it reads the family name from Family.txt and lists that family's undeleted doctor
' names. Picking a name fills the detail fields. Either print button builds plain text in
' strDocument (one record or all), writes it to Print.txt and reopens it as the shared reader in
' file. PrintDocument then raises beginprint (which resets pages and creates the font pf), then
' pageprint once per page, then endprint.
Imports System.Data.OleDb
Imports System.IO
Imports System.Drawing.Printing

Public Class LD
    ''' <summary>
    ''' Doctor.mdb is a relative path, so it resolves against the process's current working
    ''' directory.
    ''' </summary>
    Dim strCS As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=Doctor.mdb"
    ''' <summary>
    ''' strFamily holds the whole text of Family.txt and serves both as the query parameter and as
    ''' the printed header prefix; strDocument is the text the make methods build for printing.
    ''' </summary>
    Dim strFamily, strDocument As String
    Dim strTab As String = "               "
    Dim pd As PrintDocument
    Dim pf As Font
    ''' <summary>
    ''' Shared across the pageprint calls of one job, so each page continues reading where the
    ''' previous page stopped.
    ''' </summary>
    Private file As TextReader
    Dim pages As Integer = 0
    ''' <summary>
    ''' Clears the detail fields so nothing shows until a name is picked, then fills the list only
    ''' when the family text is not exactly "none".
    ''' </summary>
    Private Sub LD_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        tbName.Text = ""
        tbAdd1.Text = ""
        tbAdd2.Text = ""
        tbPhone.Text = ""
        tbType.Text = ""
        lblDate.Text = ""
        ' Must run before the query, which binds strFamily as its only parameter.
        getstrFamily()
        If strFamily = "none" Then
            MsgBox("Sorry No Family Member Defined")
            Main.Focus()
            Me.Close()
        Else
            Dim cn As New OleDbConnection(strCS)
            Dim cmd As OleDbCommand
            Dim dr As OleDbDataReader
            cn.Open()
            ' OleDb binds "?" placeholders by the order parameters are added, not by name, so the
            ' single AddWithValue fills the Family value.
            cmd = New OleDbCommand("SELECT Name FROM Doctor WHERE Family=? AND Delete = 'No'", cn)
            cmd.Parameters.AddWithValue("Family", strFamily)
            dr = cmd.ExecuteReader
            Do While dr.Read
                lbName.Items.Add(dr("Name"))
            Loop
            dr.Close()
            cn.Close()
        End If
    End Sub
    Private Sub getstrFamily()
        ' Throws if Family.txt is absent from the working directory, which aborts the form's load.
        Dim f As FileStream = New FileStream("Family.txt", FileMode.Open, FileAccess.Read)
        Dim sr As StreamReader = New StreamReader(f)
        strFamily = sr.ReadToEnd()
        sr.Close()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Main.Focus()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Re-queries all of the family's rows and stops at the first whose Name equals the selected
    ''' text, so with duplicate names the first row returned wins.
    ''' </summary>
    Private Sub lbName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbName.SelectedIndexChanged
        Dim cn As New OleDbConnection(strCS)
        Dim cmd As OleDbCommand
        Dim dr As OleDbDataReader
        cn.Open()
        cmd = New OleDbCommand("SELECT * FROM Doctor WHERE Family=? AND Delete='No'", cn)
        cmd.Parameters.AddWithValue("Family", strFamily)
        dr = cmd.ExecuteReader
        Do While dr.Read
            If CStr(dr("Name")) = lbName.SelectedItem.ToString Then
                tbName.Text = dr("Name")
                ' ToString turns a DBNull column into an empty string rather than failing.
                tbAdd1.Text = dr("Address1").ToString
                tbAdd2.Text = dr("Address2").ToString
                tbPhone.Text = dr("Phone").ToString
                tbType.Text = dr("Type").ToString
                lblDate.Text = dr("Date").ToString
                Exit Do
            End If
        Loop
        dr.Close()
        cn.Close()
    End Sub
    ''' <summary>
    ''' Builds a header, a 40-dash rule, the six on-screen fields one per line, and a closing rule
    ''' with no newline after it.
    ''' </summary>
    Private Sub makesingledocument()
        strDocument = ""
        strDocument = strFamily & "Doctor Lists  " & Today() & vbCrLf & vbCrLf
        Dim i As Integer = 0
        Do While i < 40
            strDocument = strDocument & "-"
            i = i + 1
        Loop
        strDocument = strDocument & vbCrLf
        strDocument = strDocument & tbName.Text & vbCrLf
        strDocument = strDocument & tbAdd1.Text & vbCrLf
        strDocument = strDocument & tbAdd2.Text & vbCrLf
        strDocument = strDocument & tbPhone.Text & vbCrLf
        strDocument = strDocument & tbType.Text & vbCrLf
        strDocument = strDocument & lblDate.Text & vbCrLf
        i = 0
        Do While i < 40
            strDocument = strDocument & "-"
            i = i + 1
        Loop
    End Sub
    ''' <summary>
    ''' Puts a 51-dash rule before every row and one more after the loop, so N rows give N+1 rules;
    ''' for example, three doctors print four rules.
    ''' </summary>
    Private Sub makemultidocument()
        strDocument = ""
        strDocument = strFamily & "Doctor Lists  " & Today() & vbCrLf & vbCrLf
        Dim cn As New OleDbConnection(strCS)
        Dim cmd As OleDbCommand
        Dim dr As OleDbDataReader
        cn.Open()
        cmd = New OleDbCommand("SELECT * FROM Doctor WHERE Family=? AND Delete='No'", cn)
        cmd.Parameters.AddWithValue("Family", strFamily)
        dr = cmd.ExecuteReader
        Dim i As Integer
        Do While dr.Read
            i = 0
            Do While i < 51
                strDocument = strDocument & "-"
                i = i + 1
            Loop
            strDocument = strDocument & vbCrLf
            strDocument = strDocument & dr("Name") & vbCrLf
            strDocument = strDocument & dr("Address1") & vbCrLf
            strDocument = strDocument & dr("Address2") & vbCrLf
            strDocument = strDocument & dr("Phone") & vbCrLf
            strDocument = strDocument & dr("Type") & vbCrLf
            strDocument = strDocument & dr("Date") & vbCrLf
        Loop
        dr.Close()
        cn.Close()
        i = 0
        Do While i < 51
            strDocument = strDocument & "-"
            i = i + 1
        Loop
        strDocument = strDocument & vbCrLf & vbCrLf
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        ' An empty name means nothing has been selected, so nothing is printed.
        If tbName.Text = "" Then Exit Sub
        makesingledocument()
        Dim f As FileStream = New FileStream("Print.txt", FileMode.Create, FileAccess.Write)
        Dim sw As StreamWriter = New StreamWriter(f)
        sw.Write(strDocument)
        ' Closing the writer flushes and closes the file, which the StreamReader below needs so
        ' that it can open and read the full text.
        sw.Close()

        Try
            Me.file = New StreamReader("Print.txt")
            Try
                Me.pd = New PrintDocument
                Me.pd.DocumentName = DateTime.Now.Millisecond.ToString
                AddHandler Me.pd.BeginPrint, AddressOf Me.beginprint
                AddHandler Me.pd.PrintPage, AddressOf Me.pageprint
                AddHandler Me.pd.EndPrint, AddressOf Me.endprint
                ' Print blocks until every page has been raised through the handlers wired above.
                Me.pd.Print()
            Finally
                Me.file.Close()
                If Not Me.pd Is Nothing Then
                    Me.pd.Dispose()
                End If
                If Not Me.pf Is Nothing Then
                    Me.pf.Dispose()
                End If
            End Try
        Catch exc As System.Exception
            MessageBox.Show(exc.Message)
        End Try
        Me.Focus()
    End Sub

    ''' <summary>
    ''' Draws consecutive lines from file down the page, each one font height below the last. With a
    ''' height of 16 and margin height 900, 56 lines fit, and the third line (count 2) sits at top +
    ''' 32.
    ''' </summary>
    Private Sub pageprint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim linesPerPage As Single = 0
        Dim yPos As Single = 0
        Dim count As Integer = 0
        Dim leftMargin As Single = e.MarginBounds.Left
        Dim topMargin As Single = e.MarginBounds.Top
        Dim line As String = String.Empty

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

        ' linesPerPage counts whole lines only, and the loop below runs while count is below it.
        ' For example, 57.7 lets 57 lines through.
        linesPerPage = Int(e.MarginBounds.Height / Me.pf.GetHeight(e.Graphics))

        While count < linesPerPage
            line = Me.file.ReadLine()
            If line Is Nothing Then
                Exit While
            End If
            yPos = topMargin + count * Me.pf.GetHeight(e.Graphics)
            e.Graphics.DrawString(line, Me.pf, System.Drawing.Brushes.Black, leftMargin, yPos, New StringFormat)
            count = count + 1
        End While
        ' Peek returns -1 at end of stream; setting HasMorePages makes PrintDocument raise this
        ' handler again for the next page.
        If Me.file.Peek() <> -1 Then e.HasMorePages = True Else e.HasMorePages = False
    End Sub

    Private Sub endprint(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintEventArgs)
        Me.pf.Dispose()
    End Sub

    ''' <summary>
    ''' Runs once before the first page, so pages restarts per job and pf exists before pageprint
    ''' measures with it.
    ''' </summary>
    Private Sub beginprint(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintEventArgs)
        Dim ps As PageSettings = Me.pd.DefaultPageSettings
        Me.pages = 0
        Me.pf = New Font("Times New Roman", 10.0)
    End Sub

    ''' <summary>
    ''' Prints every undeleted row of the family, whether or not a name is selected, through the
    ''' same write-then-print sequence as btnPrint_Click.
    ''' </summary>
    Private Sub btnPrintall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintall.Click
        makemultidocument()
        Dim f As FileStream = New FileStream("Print.txt", FileMode.Create, FileAccess.Write)
        Dim sw As StreamWriter = New StreamWriter(f)
        sw.Write(strDocument)
        sw.Close()

        Try
            Me.file = New StreamReader("Print.txt")
            Try
                Me.pd = New PrintDocument
                Me.pd.DocumentName = DateTime.Now.Millisecond.ToString
                AddHandler Me.pd.BeginPrint, AddressOf Me.beginprint
                AddHandler Me.pd.PrintPage, AddressOf Me.pageprint
                AddHandler Me.pd.EndPrint, AddressOf Me.endprint
                Me.pd.Print()
            Finally
                Me.file.Close()
                If Not Me.pd Is Nothing Then
                    Me.pd.Dispose()
                End If
                If Not Me.pf Is Nothing Then
                    Me.pf.Dispose()
                End If
            End Try
        Catch exc As System.Exception
            MessageBox.Show(exc.Message)
        End Try
        Me.Focus()
    End Sub
End Class
