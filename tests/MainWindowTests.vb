''' <summary>
''' Drives frmMain's start against local files, which TestPlace.Reset points the download paths at.
''' One test checks that CheckVersionXML keeps frmUpdate closed for a version the user has
''' dismissed, that a fresh start offers it, and that No with "don't warn again" keeps both flags.
''' Another checks that the ads are filtered by the PC's country, that picAd moves to the next ad
''' when one's time is up, that a country without ads falls back to US_CANADA, and that a single ad
''' stays current. The last checks the help window's title.
''' </summary>
Public Class MainWindowTests

    <Fact>
    Public Sub TheStartShowsFrmUpdateForANewerVersionUnlessTheUserDismissedIt()
        TestPlace.Reset()
        Dim doc As New XmlDocument
        doc.LoadXml("<app><version>9.9</version></app>")
        gbDontWarnAboutUpdateAgain = True
        ' The version offered equals the one already dismissed, so no form may open.
        gdecLastUpdateShownToUser = 9.9D
        CheckVersionXML(doc)
        Assert.Null(OpenForm("frmUpdate"))

        TestPlace.Reset()
        ' Reset leaves gbCheckForUpdate True, so frmMain_Load reads this file and offers the
        ' update.
        File.WriteAllText(gsDownloadCurrentVersion, "<app><version>9.9</version></app>")
        Using frm As New frmMain
            frm.Show()
            Dim update As frmUpdate = OpenForm("frmUpdate")
            Assert.NotNull(update)
            update.ckDontWarnAgain.Checked = True
            update.btnNo.PerformClick()
        End Using
        Assert.Null(OpenForm("frmUpdate"))
        Assert.True(gbDontWarnAboutUpdateAgain)
        Assert.Equal(9.9D, gdecLastUpdateShownToUser)
    End Sub

    <Fact>
    Public Sub TheStartLoadsTheAdsForThePCsCountryAndRotatesThem()
        Dim sDir As String = TestPlace.Reset()
        Dim sAds As String = ""
        ' Each entry is name and country; two of the three ads share a country, matching the
        ' expected count of 2.
        For Each sAd As String In {"a:1", "b:3", "c:1"}
            Dim sImage As String = Path.Combine(sDir, sAd.Split(":"c)(0) & ".png")
            Dim bmp As New Bitmap(4, 2)
            bmp.Save(sImage, Imaging.ImageFormat.Png)
            sAds &= "<Ad><URL>http://ads.example/" & sAd.Split(":"c)(0) & "</URL><Image>" & sImage & "</Image><Country>" & sAd.Split(":"c)(1) & "</Country></Ad>"
        Next
        File.WriteAllText(gsDownloadCurrentAds, "<Ads>" & sAds & "</Ads>")

        Using frm As New frmMain
            frm.Show()
            Assert.Equal(Country.US_CANADA, giCountry)
            Assert.Equal(2, colAdsToShow.count)
            Assert.Same(colAdsToShow.Item(1).AdPicBox.Image, frm.picAd.Image)
            ' Ending the first ad now makes the next timer tick show the second one, ad c.
            colAdsToShow.Item(1).AdEndTime = Now
            WaitFor(Function() frm.picAd.Image Is colAdsToShow.Item(2).AdPicBox.Image)
            Assert.Equal("http://ads.example/c", colAdsToShow.Item(2).URL)
        End Using

        ' With no ad for the PC's country, the US_CANADA ones are shown.
        colAdsToShow.Clear()
        ' FRANCE has no ads here, so the load has to fall back and also change giCountry.
        giCountry = Country.FRANCE
        LoadADSFromXML()
        Assert.Equal(Country.US_CANADA, giCountry)
        Assert.Equal(2, colAdsToShow.count)

        ' A single ad is shown too.
        colAdsToShow.Clear()
        colAdsToShow.Add("http://ads.example/a", Path.Combine(sDir, "a.png"), Country.US_CANADA)
        ' With one ad, NextAd stays on it.
        colAdsToShow.NextAd()
        Assert.Equal(1, colAdsToShow.mCurrentAd)
    End Sub

    <Fact>
    Public Sub HelpOpensFrmHelpWithTheVersion()
        TestPlace.Reset()
        Using frm As New frmMain
            frm.Show()
            frm.btnHelp.PerformClick()
            Dim help As Form = OpenForm("frmHelp")
            Assert.Equal("Turn Nanny Help Version 1.0", help.Text)
            help.Close()
        End Using
    End Sub

End Class
