''' <summary>
''' Drives the settings panel end to end: adds three kids, unchecks one, moves one up, turns the
''' password on and saves. It then checks that only the encrypted file exists and that a fresh start
''' restores the order, the active flags and the password flags from it. The second test checks that
''' setting a password accepts a re-entry differing only in case, and that the check ignores case.
''' </summary>
Public Class SettingsTests

    <Fact>
    Public Sub SavedSettingsAreEncryptedAndTheNextStartGetsBackTheKidsOrderAndFlags()
        TestPlace.Reset()
        Using frm As New frmMain
            frm.Show()
            frm.btnSettings.PerformClick()
            Assert.Equal(APP_SETTINGS_HEIGHT, frm.Height)
            For Each sKid As String In {"Ann:5", "Bob:1", "Zoë:1"}
                frm.txtName.Text = sKid.Split(":"c)(0)
                frm.nudMinutes.Value = CInt(sKid.Split(":"c)(1))
                frm.btnAdd.PerformClick()
            Next
            ' Unchecking Bob's row makes him inactive.
            frm.lvKids.Items(1).Checked = False
            frm.lvKids.Items(2).Selected = True
            ' Zoë moves above Bob, giving the order Ann, Zoë, Bob.
            frm.btnUp.PerformClick()
            frm.ckUsePassword.Checked = True
            frm.ckCheckForUpdate.Checked = False
            gsPassword = "abc"
            frm.btnSave.PerformClick()
            Assert.Equal(APP_RUN_HEIGHT, frm.Height)
            Assert.Equal("Ann", frm.lblKidsName.Text)
        End Using
        Assert.False(File.Exists(gsKidsConfigPath))
        ' iso-8859-1 reads any bytes as text, so the check works whatever the encrypted content
        ' is.
        Assert.DoesNotContain("Ann", File.ReadAllText(gsKidsConfigPathEncrypted, System.Text.Encoding.GetEncoding("iso-8859-1")))

        ' Shared state is reset so that the next start must restore everything from the file.
        colKids.Clear()
        gsPassword = ""
        gbUsePassword = False
        gbCheckForUpdate = True
        Using frm As New frmMain
            frm.Show()
        End Using
        Assert.Equal("Ann Zoë Bob(off)", KidNames())
        Assert.Equal(5, colKids.Item(1).LengthOfTurn)
        Assert.Equal("abc", gsPassword)
        Assert.True(gbUsePassword)
        Assert.False(gbCheckForUpdate)
    End Sub

    <Fact>
    Public Sub ThePasswordGateRefusesAWrongPasswordAndTheSetPasswordPasses()
        TestPlace.Reset()
        Dim frm As New frmPassword
        frm.Show()
        frm.txtNewPassword.Text = "Abc"
        frm.txtReenterPassword.Text = "abc"
        ' The re-entry differs only in case and is still accepted.
        frm.btnSetPassword.PerformClick()
        Assert.Equal("Abc", gsPassword)

        gbUsePassword = True
        Assert.False(bPassPasswordCheck("xyz"))
        ' A wrong password fails, and a case-only difference passes.
        Assert.True(bPassPasswordCheck("ABC"))
        gsPassword = "elwayrocks"
        Assert.False(bPassPasswordCheck("xyz"))
        frm.Dispose()
    End Sub

End Class
