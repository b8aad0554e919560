' Helpers of the tests: a fresh folder for the settings and the downloads, settings documents, and waiting on the timer.
Friend Module TestPlace

    ' Points the program's files into a new folder and puts its state back as at its start.
    Friend Function Reset() As String
        Dim sDir As String = Path.Combine(Path.GetTempPath(), "TurnNannyTests", Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(sDir)
        gsKidsConfigPath = Path.Combine(sDir, "Users.xml")
        gsKidsConfigPathEncrypted = Path.Combine(sDir, "Users.set")
        gsDownloadCurrentVersion = Path.Combine(sDir, "MTver.xml")
        gsDownloadCurrentAds = Path.Combine(sDir, "TNAds1.xml")
        colKids.Clear()
        colAdsToShow.Clear()
        gsPassword = ""
        gbUsePassword = False
        gbCheckForUpdate = True
        gdecLastUpdateShownToUser = 0
        gbDontWarnAboutUpdateAgain = False
        Return sDir
    End Function

    ' A settings document as LoadConfig reads it; each kid is "Name:minutes:active".
    Friend Function SettingsXml(ByVal ParamArray kids() As String) As String
        Dim sKids As String = ""
        For Each sKid As String In kids
            Dim parts() As String = sKid.Split(":"c)
            sKids &= "<Kid><Name>" & parts(0) & "</Name><LengthOfTurn>" & parts(1) & "</LengthOfTurn><Active>" & parts(2) & "</Active></Kid>"
        Next
        Return "<Settings><UserInfo>" & sKids & "</UserInfo></Settings>"
    End Function

    Friend Function KidNames() As String
        Dim sNames As String = ""
        For i As Integer = 1 To colKids.count
            sNames &= colKids.Item(i).KidsName & IIf(colKids.Item(i).Active, "", "(off)") & " "
        Next
        Return Trim(sNames)
    End Function

    ' Lets the forms' timers run until the condition holds, for three seconds at most.
    Friend Sub WaitFor(ByVal condition As Func(Of Boolean))
        Dim dtEnd As DateTime = Now.AddSeconds(3)
        While Not condition() AndAlso Now < dtEnd
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Assert.True(condition())
    End Sub

    Friend Function OpenForm(ByVal sName As String) As Form
        For Each frm As Form In Application.OpenForms
            If frm.Name = sName Then Return frm
        Next
        Return Nothing
    End Function

End Module
