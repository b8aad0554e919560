<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Checks how turns pass between kids, both directly on colKids and through frmMain's timer.
''' </summary>
Public Class TurnTests

    <Fact>
    Public Sub NextKidsTurnStartsWithTheFirstKidSkipsTheInactiveOneAndWrapsRound()
        TestPlace.Reset()
        Dim doc As New XmlDocument
        ' Bob is inactive.
        doc.LoadXml(SettingsXml("Ann:5:True", "Bob:5:False", "Cid:5:True"))
        LoadConfig(doc)

        Dim sTurns As String = ""
        For i As Integer = 1 To 3
            colKids.NextKidsTurn()
            sTurns &= colKids.Item(colKids.mCurrentPerson).KidsName & " "
        Next
        ' Bob is skipped, and after Cid the turn wraps back to Ann.
        Assert.Equal("Ann Cid Ann ", sTurns)
    End Sub

    <Fact>
    Public Sub StartLoadsTheEncryptedSettingsAndPassesTheTurnOnWhenItIsUp()
        TestPlace.Reset()
        File.WriteAllText(gsKidsConfigPath, SettingsXml("Ann:1:True", "Bob:1:False", "Zoë:1:True"))
        EncryptFile(gsKidsConfigPath)
        ' Only the encrypted file is left, so the start must read that one.
        File.Delete(gsKidsConfigPath)

        Using frm As New frmMain
            frm.Show()
            Assert.Equal("Ann", frm.lblKidsName.Text)
            ' A one-minute turn shows 1:00, or 0:59 if a second has passed.
            Assert.Matches("^(1:00|0:59)$", frm.lblTimeLeft.Text)
            ' Ending Ann's turn now lets the next tick pass it on, skipping inactive Bob.
            colKids.Item(1).TurnEndTime = Now
            WaitFor(Function() frm.lblKidsName.Text = "Zoë")
        End Using
    End Sub

    <Fact>
    Public Sub StartWithNoSettingsFileAsksForSettings()
        ' The new folder holds no settings file, so no kid is active.
        TestPlace.Reset()
        Using frm As New frmMain
            frm.Show()
            Assert.Equal(DEFAULT_FIRST_KID, frm.lblKidsName.Text)
            Assert.Equal(APPLICATION_DISPLAY_NAME, frm.Text)
        End Using
    End Sub

End Class
