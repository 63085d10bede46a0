Imports Doctor.My

''' <summary>
''' Each test starts from a session folder holding only the shipped EULA and help files plus a fresh
''' database, so no Family.txt or EULAdone.txt exists yet.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub SplashSeedsFamilyFileAndKeepsAnExistingOne()
        Using s As New Session()
            ' Showing Splash with no Family.txt is expected to create it holding none. The second
            ' show checks that an existing file is left as it is.
            MyProject.Forms.Splash.Show()
            Assert.Equal("none", File.ReadAllText("Family.txt"))
            MyProject.Forms.Splash.Close()
            File.WriteAllText("Family.txt", "Ann" & vbNewLine)
            MyProject.Forms.Splash.Show()
            Assert.Equal("Ann" & vbNewLine, File.ReadAllText("Family.txt"))
        End Using
    End Sub

    <Fact>
    Public Sub FirstStartGoesThroughTheEulaToMain()
        Using s As New Session()
            s.ShowSplash()
            Dim eula As EULA = MyProject.Forms.EULA
            Assert.Equal(File.ReadAllText("EULA_Shareware.txt"), eula.rtbEULA.Text)
            Assert.Equal(1, s.Query("SELECT * FROM reg").Count)
            ' Next stays disabled until Accept is chosen, and it is disabled again when Decline is
            ' picked.
            Assert.False(eula.btnNext.Enabled)
            eula.rbAccept.Checked = True
            eula.rbDecline.Checked = True
            Assert.False(eula.btnNext.Enabled)
            ' StartToMain accepts and clicks Next. Afterwards EULAdone.txt must exist, Main must
            ' be open while EULA and Splash are closed, and the single message must report 25 uses
            ' left.
            s.StartToMain()
            Assert.True(File.Exists("EULAdone.txt"))
            Assert.True(Session.IsOpen(MyProject.Forms.Main))
            Assert.False(Session.IsOpen(eula))
            Assert.False(Session.IsOpen(MyProject.Forms.Splash))
            Assert.Equal({"25 uses left"}, s.Messages)
            Assert.Equal("none", MyProject.Forms.Main.lblFamily.Text)
        End Using
    End Sub

    <Fact>
    Public Sub LaterStartSkipsTheEulaAndCountsUsesDownToExpiry()
        Using s As New Session()
            s.StartToMain()
            ' Closing disposes the My.Forms default instance of Main, so the next access builds a
            ' new Main whose start is counted again.
            MyProject.Forms.Main.Close()
            s.ShowSplash()
            Assert.True(Session.WaitFor(Function() Session.IsOpen(MyProject.Forms.Main)))
            Assert.False(Session.IsOpen(MyProject.Forms.EULA))
            Assert.Equal({"25 uses left", "24 uses left"}, s.Messages)
            Assert.Equal(1, s.Query("SELECT * FROM reg").Count)
            ' Each close and show of Main counts one use, so the message falls from 23 to 1, and
            ' the show after that reports expiry.
            For uses As Integer = 23 To 1 Step -1
                MyProject.Forms.Main.Close()
                MyProject.Forms.Main.Show()
                Assert.Equal(uses & " uses left", s.Messages.Last())
                Assert.True(MyProject.Forms.Main.btnAD.Enabled)
            Next
            MyProject.Forms.Main.Close()
            Dim main As Main = MyProject.Forms.Main
            main.Show()
            Assert.Equal("Number of uses expired", s.Messages.Last())
            ' Once uses have expired, every record and history button is disabled, while btnFM,
            ' btnhelp, Button6 and btnExit stay enabled.
            For Each button In {main.btnAD, main.btnED, main.btnDD, main.btnLD, main.btnAM, main.btnEM, main.btnDM, main.btnLM,
                                main.btnAI, main.btnEI, main.btnDI, main.btnLI, main.btnAN, main.btnEN, main.btnDN, main.btnLN,
                                main.Button1, main.Button2, main.Button3, main.Button4, main.Button5, main.btnDH, main.btnMH, main.btnIH}
                Assert.False(button.Enabled, button.Text)
            Next
            For Each button In {main.btnFM, main.btnhelp, main.Button6, main.btnExit}
                Assert.True(button.Enabled, button.Text)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub WrongRegistrationCodeChangesNothing()
        Using s As New Session()
            s.StartToMain()
            ' Time1 of the single reg row is read before and after, so a refused code must leave
            ' it unchanged.
            Dim before = s.Query("SELECT Time1 FROM reg")(0)(0)
            MyProject.Forms.Main.Button6.PerformClick()
            MyProject.Forms.Regcode.tbReg.Text = "WRONG"
            MyProject.Forms.Regcode.Button1.PerformClick()
            Assert.StartsWith("Incorrect", s.Messages.Last())
            Assert.Equal(before, s.Query("SELECT Time1 FROM reg")(0)(0))
            Assert.False(Session.IsOpen(MyProject.Forms.Regcode))
        End Using
    End Sub

    <Fact>
    Public Sub HelpShowsHelpText()
        Using s As New Session()
            s.StartToMain()
            MyProject.Forms.Main.btnhelp.PerformClick()
            Assert.Equal(File.ReadAllText("Help.txt"), MyProject.Forms.HP.rtbHelp.Text)
        End Using
    End Sub
End Class
