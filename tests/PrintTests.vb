Imports Doctor.My

''' <summary>
''' Each test adds two records through a section's Add screen, then prints from a list or history
''' screen. It checks the Print.txt written in the session folder and the text pdftotext extracts
''' from the new PDF.
''' </summary>
Public Class PrintTests
    ''' <summary>
    ''' Printed looks for new PDFs in this folder under the user profile.
    ''' </summary>
    Private Shared ReadOnly pdfFolder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")

    ''' <summary>Clicks the print button and returns the text of the PDF the printer made of it.</summary>
    Private Shared Function Printed(ByVal button As Control) As String
        ' Files already here are remembered so only a file made by this click counts; a missing
        ' folder counts as empty.
        Dim before As String() = If(Directory.Exists(pdfFolder), Directory.GetFiles(pdfFolder), New String() {})
        DirectCast(button, Button).PerformClick()
        Dim pdf As String = Nothing
        Session.WaitFor(Function()
                            pdf = If(Directory.Exists(pdfFolder), Directory.GetFiles(pdfFolder).Except(before).FirstOrDefault(), Nothing)
                            ' A file whose text doesn't yet end in %%EOF is taken as still being
                            ' written, so the loop keeps waiting, for up to 30 seconds.
                            Return pdf IsNot Nothing AndAlso File.ReadAllText(pdf).TrimEnd().EndsWith("%%EOF")
                        End Function, 30)
        Assert.NotNull(pdf)
        ' Standard output is read to the end before WaitForExit, so a long extract can't fill the
        ' pipe and stall both processes.
        Dim pdftotext As Process = Process.Start(New ProcessStartInfo("pdftotext", "-layout """ & pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim text As String = pdftotext.StandardOutput.ReadToEnd()
        pdftotext.WaitForExit()
        Return text
    End Function

    <Theory>
    <InlineData("btnAD", "btnLD", "tbName", "tbPhone", "Doctor Lists", "Doctor", "Name")>
    <InlineData("btnAM", "btnLM", "tbMed", "tbDosage", "Medication Lists", "Medication", "Medication")>
    <InlineData("btnAI", "btnLI", "tbIllness", "tbDoctor", "Illness List", "Illness", "Illness")>
    <InlineData("Button4", "Button2", "tbSurgery", "tbDoctor", "Surgery List", "Surgery", "Surgery")>
    <InlineData("btnAN", "btnLN", "tbTitle", "rtbNotes", "Notes List", "Notes", "Title")>
    Public Sub ListScreenPrintsPickedRecordAndAll(add As String, list As String, keyBox As String, otherBox As String, heading As String,
            table As String, keyColumn As String)
        Using s As New Session()
            s.AddTwo(add, keyBox, otherBox)
            ' This is counted after setup, so the final check proves that printing raised no
            ' message box.
            Dim messages As Integer = s.Messages.Count
            Dim form As Form = Session.Open(Session.Box(MyProject.Forms.Main, list))
            ' Every printout is expected to start with the Family.txt text, the heading, two
            ' spaces and today's date, followed by two line breaks.
            Dim header As String = File.ReadAllText("Family.txt") & heading & "  " & CStr(Date.Today) & vbCrLf & vbCrLf

            ' With nothing picked in the list, Print is expected to write no Print.txt at all.
            DirectCast(Session.Box(form, "btnPrint"), Button).PerformClick()
            Assert.False(File.Exists("Print.txt"))

            DirectCast(Session.Box(form, "lbName"), ListBox).SelectedItem = "Alpha"
            Dim pdf As String = Printed(Session.Box(form, "btnPrint"))
            Dim text As String = File.ReadAllText("Print.txt")
            ' A single record prints under a rule of 40 dashes, while print-all uses 51, so the
            ' two layouts can be told apart.
            Assert.StartsWith(header & New String("-"c, 40) & vbCrLf & "Alpha" & vbCrLf, text)
            Assert.Contains("A-one" & vbCrLf, text)
            Assert.DoesNotContain("Beta", text)
            Assert.Contains(heading, pdf)
            Assert.Contains("A-one", pdf)

            ' A record saved with empty fields (NULL) prints with blank lines.
            s.Query("INSERT INTO " & table & " (Family, " & keyColumn & ", [Delete]) SELECT Family, 'Empty', 'No' FROM " & table & " LIMIT 1")
            pdf = Printed(Session.Box(form, "btnPrintAll"))
            text = File.ReadAllText("Print.txt")
            Assert.StartsWith(header & New String("-"c, 51) & vbCrLf, text)
            Assert.Contains(vbCrLf & "Beta" & vbCrLf, text)
            ' Empty followed by an empty line shows the NULL second field printed as a blank line
            ' rather than as text.
            Assert.Contains(vbCrLf & "Empty" & vbCrLf & vbCrLf, text)
            Assert.Contains("A-one", text)
            Assert.Contains("B-two", text)
            Assert.Contains("A-one", pdf)
            Assert.Contains("B-two", pdf)
            Assert.Equal(messages, s.Messages.Count)
        End Using
    End Sub

    <Theory>
    <InlineData("btnAD", "btnDH", "tbName", "tbPhone", "Doctors List")>
    <InlineData("btnAM", "btnMH", "tbMed", "tbDosage", "Medication List")>
    <InlineData("btnAI", "btnIH", "tbIllness", "tbDoctor", "Illness List")>
    <InlineData("Button4", "Button5", "tbSurgery", "tbDoctor", "Surgery List")>
    Public Sub HistoryScreenPrintsTheHistoryShown(add As String, history As String, keyBox As String, otherBox As String, heading As String)
        Using s As New Session()
            s.AddTwo(add, keyBox, otherBox)
            Dim messages As Integer = s.Messages.Count
            Dim form As Form = Session.Open(Session.Box(MyProject.Forms.Main, history))
            Dim pdf As String = Printed(Session.Box(form, "btnPrint"))
            Dim text As String = File.ReadAllText("Print.txt")
            Assert.StartsWith(File.ReadAllText("Family.txt") & heading & "  " & CStr(Date.Today), text)
            ' The printout must equal the history text on screen. Carriage returns are stripped
            ' from both, so a difference in line-end style can't fail the match.
            Assert.Equal(Session.Box(form, "rtbNotes").Text.Replace(vbCr, ""), text.Replace(vbCr, ""))
            Assert.Contains(New String("-"c, 51), text)
            Assert.Contains("B-two", text)
            Assert.Contains("A-one", pdf)
            Assert.Contains("B-two", pdf)
            Assert.Equal(messages, s.Messages.Count)
        End Using
    End Sub

    ''' <summary>
    ''' A note deleted through the btnDN screen must still appear in the history print from the
    ''' btnLN screen, followed by a deletion line.
    ''' </summary>
    <Fact>
    Public Sub ListNotesPrintsHistoryWithDeletedNotes()
        Using s As New Session()
            s.AddTwo("btnAN", "tbTitle", "rtbNotes")
            Dim form As Form = Session.Open(Session.Box(MyProject.Forms.Main, "btnDN"))
            DirectCast(Session.Box(form, "lbName"), ListBox).SelectedItem = "Alpha"
            DirectCast(Session.Box(form, "btnDelete"), Button).PerformClick()
            form.Close()
            ' This is taken after the delete, so any message the delete raises is left out of the
            ' final count.
            Dim messages As Integer = s.Messages.Count
            form = Session.Open(Session.Box(MyProject.Forms.Main, "btnLN"))
            Dim pdf As String = Printed(Session.Box(form, "btnPrintHistory"))
            Dim text As String = File.ReadAllText("Print.txt")
            Assert.StartsWith(File.ReadAllText("Family.txt") & "Notes List  " & CStr(Date.Today) & vbCrLf, text)
            Dim deleted As String = "Note Deleted and was originally added on " & CStr(Date.Today) & vbCrLf
            ' A deleted note is expected in this order: title, body, the date it was added, then
            ' the deletion line.
            Assert.Contains(vbCrLf & "Alpha" & vbCrLf & "A-one" & vbCrLf & CStr(Date.Today) & vbCrLf & deleted, text)
            Assert.Contains(vbCrLf & "Beta" & vbCrLf & "B-two" & vbCrLf, text)
            ' Splitting on the deletion line and skipping the first piece leaves one piece per
            ' occurrence. For example, X, line, Y splits into X and Y, leaving one piece, so
            ' exactly one note is marked.
            Assert.Single(text.Split({deleted}, StringSplitOptions.None).Skip(1))
            Assert.Contains("Alpha", pdf)
            Assert.Contains("Beta", pdf)
            Assert.Equal(messages, s.Messages.Count)
        End Using
    End Sub
End Class
