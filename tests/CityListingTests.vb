Imports Kingdoms_of_Camelot_Helper

Public Class CityListingTests

    Private Shared Function NewCity(ByVal X As Integer, ByVal Owner As String) As CityData
        Dim City As New CityData
        City.CityName = "City" & X.ToString
        City.OwnerName = Owner
        City.CityCords = New Point(X, 10)
        City.Might = 50000
        City.LastMight = 50000
        Return City
    End Function

    Private Shared Function NewScout(ByVal X As Integer, ByVal Number As Long, ByVal Taken As Date, ByVal Gold As Long, ByVal Other As Long) As Report
        Dim Rep As New Report
        Rep.ReportType = ReportType.Scout
        Rep.ReportNumber = Number
        Rep.CityCords = New Point(X, 10)
        Rep.ReportDate = Taken
        Rep.Loot.Gold = Gold
        Rep.Loot.Food = Other
        Rep.Loot.Ore = Other
        Return Rep
    End Function

    ''' <summary>
    ''' Sets up the shared lists the list reads: the default loot rule, no players, no farms.
    ''' </summary>
    Friend Shared Sub ResetRealm()
        Citys = New List(Of CityData)
        Reports = New List(Of Report)
        Players = New List(Of People)
        Wilds = New List(Of WildData)
        PeopleBeingFarmed = New List(Of String)
        ActivePlayers = New List(Of String)
        Dim Rule As New LootNotifyOptions
        Rule.MaxMight = 100000
        Rule.MinGoldAmount = 100000
        Rule.MinLootAmount = 300000
        LootRules = New List(Of LootNotifyOptions) From {Rule}
    End Sub

    Friend Shared Function GroupOf(ByVal frm As frmCityListing, ByVal X As Integer) As String
        For Each Item As ListViewItem In frm.ListView1.Items
            If Item.SubItems(1).Text = X.ToString Then Return Item.Group.Name
        Next
        Return Nothing
    End Function

    <Fact>
    Public Sub RefreshListPutsCitiesInTheirGroups()
        ResetRealm()
        Dim Sent As CityData = NewCity(1, "ann")
        Sent.ScoutOrAttackSent = True
        Dim Attacked As CityData = NewCity(2, "ann")
        Attacked.NumAttacks = 1
        Attacked.LastAttack = Now.AddHours(-2)
        Dim NeverScouted As CityData = NewCity(3, "ann")
        Dim Rich As CityData = NewCity(4, "ann")
        Rich.NumScouts = 1
        Rich.LastScout = Now.AddDays(-2)
        Reports.Add(NewScout(4, 11, Rich.LastScout, 200000, 500000))
        Dim Active As CityData = NewCity(5, "ann")
        Active.IsActive = True
        Dim Poor As CityData = NewCity(6, "ann")
        Poor.NumScouts = 1
        Poor.LastScout = Now.AddHours(-3)
        Reports.Add(NewScout(6, 12, Poor.LastScout, 0, 0))
        Citys.AddRange({Sent, Attacked, NeverScouted, Rich, Active, Poor})

        Using frm As New frmCityListing
            frm.RefreshList()
            Assert.Equal(6, frm.ListView1.Items.Count)
            Assert.Equal("Sent", GroupOf(frm, 1))
            Assert.Equal("Attacked", GroupOf(frm, 2))
            Assert.Equal("Scout", GroupOf(frm, 3))
            Assert.Equal("Attack", GroupOf(frm, 4))
            Assert.Equal("Active", GroupOf(frm, 5))
            Assert.Equal("Dont", GroupOf(frm, 6))
            Assert.Equal("Should Attack - 1", frm.ListView1.Groups("Attack").Header)
        End Using
    End Sub

End Class
