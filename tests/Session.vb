Imports System.Reflection
Imports Mono.Data.Sqlite
Imports Doctor.My

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' One test's run of the program: a fresh folder holding the shipped data files and a new
''' Doctor.mdb made from Doctor.sql, as the current folder. Message boxes are read and closed as
''' they open; Dispose closes every form the test left open.
''' </summary>
Friend Class Session
    Implements IDisposable

    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "doctor-" & Guid.NewGuid().ToString("N"))
    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly home As String = Directory.GetCurrentDirectory()
    Private WithEvents closer As New Timer With {.Interval = 20}

    Public Sub New()
        Dim bin As String = AppDomain.CurrentDomain.BaseDirectory
        Directory.CreateDirectory(Folder)
        For Each name As String In {"EULA_Shareware.txt", "Help.txt"}
            File.Copy(Path.Combine(bin, name), Path.Combine(Folder, name))
        Next
        Directory.SetCurrentDirectory(Folder)
        Query(File.ReadAllText(Path.Combine(bin, "Doctor.sql")))
        closer.Start()
    End Sub

    ''' <summary>Runs SQL on this session's Doctor.mdb and returns the rows, each field as text.</summary>
    Public Function Query(ByVal sql As String) As List(Of String())
        Dim rows As New List(Of String())
        Using cn As New SqliteConnection("Data Source=" & Path.Combine(Folder, "Doctor.mdb"))
            cn.Open()
            Using reader = New SqliteCommand(sql, cn).ExecuteReader()
                While reader.Read()
                    rows.Add(Enumerable.Range(0, reader.FieldCount).Select(Function(i) CStr(reader(i).ToString())).ToArray())
                End While
            End Using
        End Using
        Return rows
    End Function

    Private Sub closer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles closer.Tick
        For Each form As Form In Application.OpenForms.Cast(Of Form).ToList()
            If form.GetType().Name = "MessageBoxForm" Then
                Messages.Add(CStr(form.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form)))
                form.Close()
            End If
        Next
    End Sub

    ''' <summary>Lets the forms' events run until the condition holds or the seconds pass.</summary>
    Public Shared Function WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 5) As Boolean
        Dim until As Date = Now.AddSeconds(seconds)
        Do Until condition() OrElse Now > until
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop
        Return condition()
    End Function

    Public Shared Function IsOpen(ByVal form As Form) As Boolean
        Return Application.OpenForms.Cast(Of Form).Contains(form) AndAlso Not form.IsDisposed
    End Function

    ''' <summary>Starts the program as a user does: Splash, its timer opens EULA, Accept, Next.</summary>
    Public Sub StartToMain()
        ShowSplash()
        MyProject.Forms.EULA.rbAccept.Checked = True
        MyProject.Forms.EULA.btnNext.PerformClick()
        WaitFor(Function() IsOpen(MyProject.Forms.Main) AndAlso Messages.Count > 0)
    End Sub

    ''' <summary>Shows Splash with a short timer and waits until the timer has opened EULA.</summary>
    Public Sub ShowSplash()
        MyProject.Forms.Splash.tmrSplash.Interval = 10
        MyProject.Forms.Splash.Show()
        WaitFor(Function() Application.OpenForms.Cast(Of Form).Any(Function(f) TypeOf f Is EULA AndAlso Not f.IsDisposed))
    End Sub

    ''' <summary>Clicks a button of an open form and returns the form it opened.</summary>
    Public Shared Function Open(ByVal button As Button) As Form
        Dim before = Application.OpenForms.Cast(Of Form).ToList()
        button.PerformClick()
        Return Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) Not before.Contains(f) AndAlso Not f.IsDisposed)
    End Function

    ''' <summary>The control of that name on a form.</summary>
    Public Shared Function Box(ByVal form As Form, ByVal name As String) As Control
        Return form.Controls.Find(name, True).Single()
    End Function

    ''' <summary>Adds the members through Family Member and uses the first.</summary>
    Public Sub UseMember(ByVal ParamArray names As String())
        Dim fm As FM = Open(MyProject.Forms.Main.btnFM)
        For Each name As String In names
            fm.tbName.Text = name
            fm.btnAdd.PerformClick()
        Next
        fm.lbName.SelectedItem = names(0)
        fm.btnUse.PerformClick()
        fm.btnClose.PerformClick()
    End Sub

    ''' <summary>Starts to Main, uses Ann and adds two of her records through the section's Add screen.</summary>
    Public Sub AddTwo(ByVal add As String, ByVal keyBox As String, ByVal otherBox As String)
        StartToMain()
        UseMember("Ann")
        Dim form As Form = Open(Box(MyProject.Forms.Main, add))
        For Each record As String() In {New String() {"Alpha", "A-one"}, New String() {"Beta", "B-two"}}
            Box(form, keyBox).Text = record(0)
            Box(form, otherBox).Text = record(1)
            DirectCast(Box(form, "btnSubmit"), Button).PerformClick()
        Next
        form.Close()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        closer.Stop()
        For Each form As Form In Application.OpenForms.Cast(Of Form).ToList()
            form.Close()
        Next
        WaitFor(Function() Application.OpenForms.Cast(Of Form).All(Function(f) f.IsDisposed))
        Directory.SetCurrentDirectory(home)
        Directory.Delete(Folder, True)
    End Sub
End Class
