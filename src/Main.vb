' Acts as the program's main menu: most buttons call Show on another form, and loading the form
' fills a label from Family.txt and then asks rc whether usage is allowed. Load closes EULA and
' Splash first, reads the file next and runs the check last, so the label is filled even when the
' check fails. On a False result disablebuttons turns off the same 24 feature buttons that the
' public enablebuttons turns back on. Two radio-button handlers overwrite News.txt with a Yes or
' No flag.
Imports System.IO
Public Class Main
    ''' <summary>
    ''' Holds the whole text of Family.txt as read by getstrFamily; Main_Load copies it into
    ''' lblFamily.
    ''' </summary>
    Dim strFamily As String
    Dim strNews As String
    ''' <summary>
    ''' Created along with the form, so it exists before Main_Load calls checkusage on it.
    ''' </summary>
    Dim rc As New regcheck()
    ''' <summary>
    ''' Each button handler here only calls Show on the object that shares the button's name suffix,
    ''' so that object must exist when the button is clicked.
    ''' </summary>
    Private Sub btnAD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAD.Click
        AD.Show()
    End Sub

    Private Sub btnED_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnED.Click
        ED.Show()
    End Sub

    Private Sub btnDD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDD.Click
        DD.Show()
    End Sub

    Private Sub btnLD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLD.Click
        LD.Show()
    End Sub

    Private Sub btnAM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAM.Click
        AM.Show()
    End Sub

    Private Sub btnEM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEM.Click
        EM.Show()
    End Sub

    Private Sub btnDM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDM.Click
        DM.Show()
    End Sub

    Private Sub btnLM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLM.Click
        LM.Show()
    End Sub

    Private Sub btnAA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AA.Show()
    End Sub

    Private Sub btnEA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        EA.Show()
    End Sub

    Private Sub btnDA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        DA.Show()
    End Sub

    Private Sub btnLA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        LA.Show()
    End Sub

    Private Sub btnDH_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDH.Click
        DH.Show()
    End Sub

    Private Sub btnMH_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMH.Click
        MH.Show()
    End Sub

    Private Sub btnAH_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AH.Show()
    End Sub

    Private Sub btnIH_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIH.Click
        IH.Show()
    End Sub

    Private Sub btnAI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAI.Click
        AI.Show()
    End Sub

    Private Sub btnEI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEI.Click
        EI.Show()
    End Sub

    Private Sub btnDI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDI.Click
        DI.Show()
    End Sub

    Private Sub btnLI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLI.Click
        LI.Show()
    End Sub

    Private Sub btnAN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAN.Click
        AN.Show()
    End Sub

    Private Sub btnEN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEN.Click
        EN.Show()
    End Sub

    Private Sub btnDN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDN.Click
        DN.Show()
    End Sub

    Private Sub btnLN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLN.Click
        LN.Show()
    End Sub

    ''' <summary>
    ''' Process.Start hands the address string to the system, which opens it with its default
    ''' handler.
    ''' </summary>
    Private Sub btnSW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSW.Click
        Dim url As String
        url = "www.asmptechnologies.com/shareware/payment/doctortracker3/"
        System.Diagnostics.Process.Start(url)
    End Sub
    ''' <summary>
    ''' The order below matters: getstrFamily can throw before the usage check runs, and in that
    ''' case no buttons are disabled.
    ''' </summary>
    Private Sub Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        EULA.Close()
        Splash.Close()
        ' The relative path resolves against the current working directory. FileMode.Open throws
        ' if Family.txt is missing there.
        getstrFamily()
        lblFamily.Text = strFamily
        Dim result As Boolean
        ' Only a False result changes anything here. A True result leaves every button in its
        ' designer state.
        result = rc.checkusage()
        If result = False Then
            disablebuttons()
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Turns off all 24 feature buttons. btnFM, btnhelp, btnExit, btnSW, LinkLabel1 and Button6
    ''' stay usable, so help, exit, the payment page and Regcode can still be reached.
    ''' </summary>
    Private Sub disablebuttons()
        btnAD.Enabled = False
        btnED.Enabled = False
        btnDD.Enabled = False
        btnLD.Enabled = False
        btnAM.Enabled = False
        btnEM.Enabled = False
        btnDM.Enabled = False
        btnLM.Enabled = False
        btnAI.Enabled = False
        btnEI.Enabled = False
        btnDI.Enabled = False
        btnLI.Enabled = False
        btnDH.Enabled = False
        btnMH.Enabled = False
        btnIH.Enabled = False
        Button5.Enabled = False
        btnAN.Enabled = False
        btnEN.Enabled = False
        btnDN.Enabled = False
        btnLN.Enabled = False
        Button1.Enabled = False
        Button2.Enabled = False
        Button3.Enabled = False
        Button4.Enabled = False

    End Sub
    ''' <summary>
    ''' Sets exactly the 24 controls that disablebuttons clears. It is Public so code outside this
    ''' form can restore access. Nothing in this class calls it.
    ''' </summary>
    Public Sub enablebuttons()
        btnAD.Enabled = True
        btnED.Enabled = True
        btnDD.Enabled = True
        btnLD.Enabled = True
        btnAM.Enabled = True
        btnEM.Enabled = True
        btnDM.Enabled = True
        btnLM.Enabled = True
        btnAI.Enabled = True
        btnEI.Enabled = True
        btnDI.Enabled = True
        btnLI.Enabled = True
        btnDH.Enabled = True
        btnMH.Enabled = True
        btnIH.Enabled = True
        Button5.Enabled = True
        btnAN.Enabled = True
        btnEN.Enabled = True
        btnDN.Enabled = True
        btnLN.Enabled = True
        Button1.Enabled = True
        Button2.Enabled = True
        Button3.Enabled = True
        Button4.Enabled = True
    End Sub
    ''' <summary>
    ''' ReadToEnd returns the entire file, including any trailing newline, which then shows in the
    ''' label. An empty file gives an empty label.
    ''' </summary>
    Private Sub getstrFamily()
        Dim fileReader As System.IO.StreamReader
        Dim Famfs As New System.IO.FileStream("Family.txt", System.IO.FileMode.Open, System.IO.FileAccess.Read)
        fileReader = New System.IO.StreamReader(Famfs)
        strFamily = fileReader.ReadToEnd
        ' Closing the reader also closes the FileStream underneath it, which releases the file.
        fileReader.Close()
    End Sub

    ''' <summary>
    ''' The End statement stops the whole application at once instead of closing the form, so the
    ''' usual form-closing code does not run.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        End
    End Sub

    Private Sub btnFM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFM.Click
        FM.Show()
    End Sub

    Private Sub btnhelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnhelp.Click
        HP.Show()
    End Sub

    ''' <summary>
    ''' FileMode.Create truncates an existing News.txt or creates a new one. The file then holds
    ''' just "Yes" with no newline. The handler does not look at the radio button's Checked value.
    ''' </summary>
    Private Sub rbOn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim sw As StreamWriter
        Dim newfs As New FileStream("News.txt", FileMode.Create, FileAccess.Write)
        sw = New StreamWriter(newfs)
        sw.Write("Yes")
        ' Close flushes the writer's buffer. Without it the text might never reach the file.
        sw.Close()
    End Sub

    ''' <summary>
    ''' Mirrors rbOn_CheckedChanged but leaves "No" in News.txt. Whichever handler runs last decides
    ''' the file's contents.
    ''' </summary>
    Private Sub rbOff_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim sw As StreamWriter
        Dim newfs As New FileStream("News.txt", FileMode.Create, FileAccess.Write)
        sw = New StreamWriter(newfs)
        sw.Write("No")
        sw.Close()
    End Sub

    ''' <summary>
    ''' Button1 to Button5 follow the same pattern as the named buttons. They are also in the lists
    ''' of disablebuttons and enablebuttons, so a failed usage check turns them off too.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        AddS.Show()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        EditS.Show()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        DelS.Show()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ListS.Show()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        SurH.Show()
    End Sub

    ''' <summary>
    ''' Passes the site address to the system in the same way as btnSW_Click.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start("www.asmptechnologies.com")
    End Sub

    ''' <summary>
    ''' Button6 is left out of disablebuttons, so it stays clickable after a failed usage check.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Regcode.Show()
    End Sub
End Class
