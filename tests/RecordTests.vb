Imports Doctor.My

''' <summary>
''' Each test drives the program's screens through Session, then reads the database directly to
''' check what was saved.
''' </summary>
Public Class RecordTests

    <Fact>
    Public Sub FamilyMemberAddsUpdatesShowsAndUses()
        Using s As New Session()
            s.StartToMain()
            Dim fm As FM = Session.Open(MyProject.Forms.Main.btnFM)
            ' Add with every box empty must save no member.
            fm.btnAdd.PerformClick()
            Assert.Empty(s.Query("SELECT * FROM Family"))
            fm.tbName.Text = "Ann" : fm.tbAdd.Text = "1 Road" : fm.tbPhone.Text = "555"
            fm.btnAdd.PerformClick()
            ' Adding the same name again updates that member's address instead of adding a second
            ' row, as the query below checks.
            fm.tbName.Text = "Ann" : fm.tbAdd.Text = "2 Lane" : fm.tbPhone.Text = "555"
            fm.btnAdd.PerformClick()
            Assert.Equal({"Ann|2 Lane|555"}, s.Query("SELECT Name, Address, HomePhone FROM Family").Select(Function(r) String.Join("|", r)))
            fm.tbName.Text = "Bob"
            ' Clear empties the boxes without saving the name just typed, so the list still holds
            ' one member.
            fm.btnClear.PerformClick()
            Assert.Equal({"Ann"}, fm.lbName.Items.Cast(Of Object).Select(Function(i) CStr(i)))
            fm.lbName.SelectedItem = "Ann"
            Assert.Equal("2 Lane", fm.tbAdd.Text)
            ' Use writes the picked name into Family.txt and shows it on Main's lblFamily label.
            fm.btnUse.PerformClick()
            Assert.Equal("Ann", File.ReadAllText("Family.txt").TrimEnd())
            Assert.Equal("Ann", MyProject.Forms.Main.lblFamily.Text)

            ' On opening, the member in use is shown; a member saved with empty fields shows blanks.
            fm.Close()
            ' This row is inserted straight into the table with only a name, so its other columns
            ' are NULL.
            s.Query("INSERT INTO Family (Name) VALUES ('Cy')")
            fm = Session.Open(MyProject.Forms.Main.btnFM)
            Assert.Equal("2 Lane", fm.tbAdd.Text)
            fm.lbName.SelectedItem = "Cy"
            Assert.Equal("", fm.tbAdd.Text)
        End Using
    End Sub

    ''' <summary>
    ''' With no member in use, every record screen must refuse to open, giving one new message each
    ''' and leaving no form open.
    ''' </summary>
    <Fact>
    Public Sub RecordScreensNeedAMember()
        Using s As New Session()
            s.StartToMain()
            For Each name In {"btnAD", "btnED", "btnDD", "btnLD", "btnAM", "btnEM", "btnDM", "btnLM", "btnAI", "btnEI", "btnDI", "btnLI",
                              "Button4", "Button3", "Button1", "Button2", "btnAN", "btnEN", "btnDN", "btnLN"}
                ' The count is read before each click, so every button is held to exactly one new
                ' message.
                Dim count As Integer = s.Messages.Count
                Dim form As Form = Session.Open(Session.Box(MyProject.Forms.Main, name))
                Assert.Equal(count + 1, s.Messages.Count)
                Assert.Equal("Sorry No Family Member Defined", s.Messages.Last())
                ' The screen may never appear, leaving Open with Nothing, or it may appear and
                ' then close; both cases pass.
                Assert.False(form IsNot Nothing AndAlso Session.IsOpen(form), name)
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Each row gives a section's five screen buttons, two text boxes, table, columns and expected
    ''' messages. Notes has no history screen or not-one message, so its Nothing values skip those
    ''' steps.
    ''' </summary>
    <Theory>
    <InlineData("btnAD", "btnED", "btnDD", "btnLD", "btnDH", "tbName", "tbPhone", "Doctor", "Name", "Phone",
        "Doctor already exists", "Not editing just one doctor", "Doctor deleted and was originally added on")>
    <InlineData("btnAM", "btnEM", "btnDM", "btnLM", "btnMH", "tbMed", "tbDosage", "Medication", "Medication", "Dosage",
        "Medication already exists", "Not editing, just one of the same medication allowed", "Medication Deleted and was originally added on")>
    <InlineData("btnAI", "btnEI", "btnDI", "btnLI", "btnIH", "tbIllness", "tbDoctor", "Illness", "Illness", "Doctor",
        "Illness already exists", "Not editing, just one of the same illness allowed", "Illness Deleted and was originally added on")>
    <InlineData("Button4", "Button3", "Button1", "Button2", "Button5", "tbSurgery", "tbDoctor", "Surgery", "Surgery", "Doctor",
        "Surgery name already exists", "Not editing, just one unique name allowed", "Surgery Deleted and was originally added on")>
    <InlineData("btnAN", "btnEN", "btnDN", "btnLN", Nothing, "tbTitle", "rtbNotes", "Notes", "Title", "Notes",
        "Note already exists", Nothing, Nothing)>
    Public Sub SectionAddsEditsDeletesListsAndKeepsHistory(add As String, edit As String, delete As String, list As String, history As String,
            keyBox As String, otherBox As String, table As String, keyColumn As String, otherColumn As String,
            duplicate As String, notOne As String, deletedLine As String)
        Using s As New Session()
            s.StartToMain()
            ' Two members are added and the first is used, so the second can later show that
            ' records belong to one member.
            s.UseMember("Ann", "Bob")
            Dim main As Main = MyProject.Forms.Main
            ' This reads the used member's rows in key order as key|other|Date|Delete, for example
            ' Alpha|1|today|No. The LIKE match keeps other members' rows out.
            Dim rows = Function() s.Query("SELECT " & keyColumn & ", " & otherColumn & ", Date, [Delete] FROM " & table &
                                          " WHERE Family LIKE 'Ann%' ORDER BY " & keyColumn).Select(Function(r) String.Join("|", r)).ToArray()
            Dim today As String = CStr(Date.Today)

            Dim form As Form = Session.Open(Session.Box(main, add))
            ' The third record repeats the key Alpha, so it must be refused with the duplicate
            ' message, leaving the first Alpha's value 1 in place.
            For Each record As String() In {New String() {"Alpha", "1"}, New String() {"Beta", "2"}, New String() {"Alpha", "3"}}
                Session.Box(form, keyBox).Text = record(0)
                Session.Box(form, otherBox).Text = record(1)
                DirectCast(Session.Box(form, "btnSubmit"), Button).PerformClick()
            Next
            Assert.StartsWith(duplicate, s.Messages.Last())
            Assert.Equal({"Alpha|1|" & today & "|No", "Beta|2|" & today & "|No"}, rows())
            form.Close()

            ' Edit saves the one listed record whose name is typed, with today's date.
            s.Query("UPDATE " & table & " SET Date = 'then'")
            ' Every Date was set to then just above, so only a row the edit saves gets today's
            ' date back.
            form = Session.Open(Session.Box(main, edit))
            Session.Box(form, keyBox).Text = "Alpha"
            Session.Box(form, otherBox).Text = "9"
            DirectCast(Session.Box(form, "btnSubmit"), Button).PerformClick()
            Assert.Equal({"Alpha|9|" & today & "|No", "Beta|2|then|No"}, rows())
            ' A typed key that matches no listed record must be refused and add no row.
            If notOne IsNot Nothing Then
                Session.Box(form, keyBox).Text = "Gamma"
                DirectCast(Session.Box(form, "btnSubmit"), Button).PerformClick()
                Assert.Equal(notOne, s.Messages.Last())
                Assert.Equal(2, rows().Length)
            End If
            form.Close()

            ' Delete marks the picked record, not the last one listed.
            form = Session.Open(Session.Box(main, delete))
            DirectCast(Session.Box(form, "lbName"), ListBox).SelectedItem = "Alpha"
            ' Picking a record fills the other box from the database, here with the 9 the edit
            ' saved.
            Assert.Equal("9", Session.Box(form, otherBox).Text)
            DirectCast(Session.Box(form, "btnDelete"), Button).PerformClick()
            ' Delete keeps the row and sets its Delete column to Yes; only the list box drops it.
            Assert.Equal({"Alpha|9|" & today & "|Yes", "Beta|2|then|No"}, rows())
            Assert.Equal({"Beta"}, DirectCast(Session.Box(form, "lbName"), ListBox).Items.Cast(Of Object).Select(Function(i) CStr(i)))
            form.Close()

            form = Session.Open(Session.Box(main, list))
            Dim listed = DirectCast(Session.Box(form, "lbName"), ListBox)
            Assert.Equal({"Beta"}, listed.Items.Cast(Of Object).Select(Function(i) CStr(i)))
            listed.SelectedItem = "Beta"
            Assert.Equal("2", Session.Box(form, otherBox).Text)
            ' The list screen shows the stored Date text as it is, so Beta's then appears
            ' unchanged.
            Assert.Equal("then", Session.Box(form, "lblDate").Text)
            form.Close()

            If history IsNot Nothing Then
                form = Session.Open(Session.Box(main, history))
                Dim text As String = Session.Box(form, "rtbNotes").Text
                Assert.Contains("Alpha", text)
                Assert.Contains("Beta", text)
                ' Deleted records stay in the history, and the split count requires the deletion
                ' line exactly once, for Alpha.
                Assert.Single(text.Split({deletedLine}, StringSplitOptions.None).Skip(1))
                form.Close()
            End If

            ' A record whose other fields were saved empty (NULL) shows them blank on every screen.
            s.Query("INSERT INTO " & table & " (Family, " & keyColumn & ", [Delete]) SELECT Family, 'Empty', 'No' FROM " & table & " LIMIT 1")
            ' Each screen is opened fresh, so each one loads the inserted row from the database.
            For Each screen As String In {add, edit, delete, list}
                form = Session.Open(Session.Box(main, screen))
                DirectCast(Session.Box(form, "lbName"), ListBox).SelectedItem = "Empty"
                Assert.Equal("Empty", Session.Box(form, keyBox).Text)
                Assert.Equal("", Session.Box(form, otherBox).Text)
                form.Close()
            Next
            If history IsNot Nothing Then
                form = Session.Open(Session.Box(main, history))
                Assert.Contains("Empty", Session.Box(form, "rtbNotes").Text)
                form.Close()
            End If

            ' Another member sees none of Ann's records.
            s.UseMember("Bob")
            ' With the second member in use, the Add screen's list must be empty.
            form = Session.Open(Session.Box(main, add))
            Assert.Empty(DirectCast(Session.Box(form, "lbName"), ListBox).Items)
        End Using
    End Sub

    ''' <summary>
    ''' Edit must change only the record picked in its list, even when the typed key differs from
    ''' the picked one.
    ''' </summary>
    <Theory>
    <InlineData("btnAD", "btnED", "tbName", "tbPhone", "Doctor", "Name", "Phone", "Not editing just one doctor")>
    <InlineData("btnAM", "btnEM", "tbMed", "tbDosage", "Medication", "Medication", "Dosage", "Not editing, just one of the same medication allowed")>
    <InlineData("btnAI", "btnEI", "tbIllness", "tbDoctor", "Illness", "Illness", "Doctor", "Not editing, just one of the same illness allowed")>
    <InlineData("Button4", "Button3", "tbSurgery", "tbDoctor", "Surgery", "Surgery", "Doctor", "Not editing, just one unique name allowed")>
    <InlineData("btnAN", "btnEN", "tbTitle", "rtbNotes", "Notes", "Title", "Notes", Nothing)>
    Public Sub EditRenamesThePickedRecordOnly(add As String, edit As String, keyBox As String, otherBox As String,
            table As String, keyColumn As String, otherColumn As String, taken As String)
        Using s As New Session()
            s.AddTwo(add, keyBox, otherBox)
            Dim rows = Function() s.Query("SELECT " & keyColumn & ", " & otherColumn & " FROM " & table & " ORDER BY " & keyColumn).Select(Function(r) String.Join("|", r)).ToArray()
            Dim form As Form = Session.Open(Session.Box(MyProject.Forms.Main, edit))
            Dim listed = DirectCast(Session.Box(form, "lbName"), ListBox)
            ' Notes gives Nothing here, so renaming onto another record's title is not checked for
            ' it.
            If taken IsNot Nothing Then
                ' The picked record may not take the name of another one.
                listed.SelectedItem = "Alpha"
                ' Renaming Alpha to the existing key Beta must be refused, leaving both rows as
                ' AddTwo saved them.
                Session.Box(form, keyBox).Text = "Beta"
                Session.Box(form, otherBox).Text = "9"
                DirectCast(Session.Box(form, "btnSubmit"), Button).PerformClick()
                Assert.Equal(taken, s.Messages.Last())
                Assert.Equal({"Alpha|A-one", "Beta|B-two"}, rows())
            End If
            ' A free key is accepted: Alpha's row becomes Gamma|9 and Beta is untouched.
            listed.SelectedItem = "Alpha"
            Session.Box(form, keyBox).Text = "Gamma"
            Session.Box(form, otherBox).Text = "9"
            DirectCast(Session.Box(form, "btnSubmit"), Button).PerformClick()
            Assert.Equal({"Beta|B-two", "Gamma|9"}, rows())
            ' Gamma is expected before Beta, where Alpha stood, rather than in sorted order.
            Assert.Equal({"Gamma", "Beta"}, listed.Items.Cast(Of Object).Select(Function(i) CStr(i)))
        End Using
    End Sub

    ''' <summary>
    ''' Delete must act on the note picked in the list. The title box is changed to Beta first to
    ''' prove that the typed text is ignored.
    ''' </summary>
    <Fact>
    Public Sub DeleteNoteMarksThePickedNote()
        Using s As New Session()
            s.AddTwo("btnAN", "tbTitle", "rtbNotes")
            Dim dn As DN = Session.Open(MyProject.Forms.Main.btnDN)
            dn.lbName.SelectedItem = "Alpha"
            dn.tbTitle.Text = "Beta"
            dn.btnDelete.PerformClick()
            Assert.Equal({"Alpha|Yes", "Beta|No"}, s.Query("SELECT Title, [Delete] FROM Notes ORDER BY Title").Select(Function(r) String.Join("|", r)))
            Assert.Equal({"Beta"}, dn.lbName.Items.Cast(Of Object).Select(Function(i) CStr(i)))
        End Using
    End Sub
End Class
