<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class TurnTests

    ' A settings document as LoadConfig reads it; each kid is "Name:minutes:active".
    Friend Shared Function SettingsXml(ByVal sFlags As String, ByVal ParamArray kids() As String) As String
        Dim sKids As String = ""
        For Each sKid As String In kids
            Dim parts() As String = sKid.Split(":"c)
            sKids &= "<Kid><Name>" & parts(0) & "</Name><LengthOfTurn>" & parts(1) & "</LengthOfTurn><Active>" & parts(2) & "</Active></Kid>"
        Next
        Return "<Settings>" & sFlags & "<UserInfo>" & sKids & "</UserInfo></Settings>"
    End Function

    Friend Shared Function CurrentKid() As String
        Return colKids.Item(colKids.mCurrentPerson).KidsName
    End Function

    <Fact>
    Public Sub NextKidsTurnStartsWithTheFirstKidSkipsTheInactiveOneAndWrapsRound()
        colKids.Clear()
        Dim doc As New XmlDocument
        doc.LoadXml(SettingsXml("", "Ann:5:True", "Bob:5:False", "Cid:5:True"))
        LoadConfig(doc)

        colKids.NextKidsTurn()
        Assert.Equal("Ann", CurrentKid())
        colKids.NextKidsTurn()
        Assert.Equal("Cid", CurrentKid())
        colKids.NextKidsTurn()
        Assert.Equal("Ann", CurrentKid())
    End Sub

End Class
