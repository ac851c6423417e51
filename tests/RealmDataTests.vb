Imports Kingdoms_of_Camelot_Helper

' The program keeps its data in module-level lists, so no two tests may run at once.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Every test sets its own unique CurrentRealm, so files saved by other tests or runs are never
''' loaded back.
''' </summary>
Public Class RealmDataTests

    <Fact>
    Public Sub SaveDataReadsBackThroughLoadData()
        CurrentRealm = "TestRealm" & Guid.NewGuid.ToString("N")
        Citys = New List(Of CityData)
        Dim City As New CityData
        City.CityName = "Keep"
        City.OwnerName = "bob"
        City.CityCords = New Point(120, 45)
        City.NumScouts = 2
        City.Might = 5000
        ' The notes hold a line break and a "|". The test expects both to survive the save and
        ' load unchanged inside one field.
        City.Notes = "line one" & vbCrLf & "a|b"
        Citys.Add(City)
        Wilds = New List(Of WildData)
        Dim Wild As New WildData
        Wild.WildType = "Lake"
        Wild.Level = 4
        Wild.Cords = New Point(7, 9)
        Wild.Owner = "alice"
        Wilds.Add(Wild)
        Players = New List(Of People)
        Dim Person As New People
        Person.Name = "bob"
        Person.Alliance = "Knights"
        Person.CurrentMight = 5000
        Players.Add(Person)
        Reports = New List(Of Report)
        Dim Rep As New Report
        Rep.ReportNumber = 4821
        Rep.ReportType = ReportType.Attack
        Rep.CityCords = City.CityCords
        Rep.ReportDate = Today
        Rep.Loot.Gold = 1500
        Rep.ReportText = "Report No: 4821"
        Reports.Add(Rep)
        Dim Rule As New LootNotifyOptions
        Rule.MinMight = 10
        Rule.MaxMight = 20000
        Rule.MinGoldAmount = 300
        Rule.MinLootAmount = 400
        LootRules = New List(Of LootNotifyOptions) From {Rule}
        MyCities = New List(Of CityData)
        SaveData()

        ' The lists are set to Nothing so that LoadData has to rebuild them from the saved files
        ' instead of leaving the old objects in place.
        Citys = Nothing : Wilds = Nothing : Players = Nothing : Reports = Nothing : LootRules = Nothing
        LoadData(Nothing, Nothing)

        Assert.Equal(1, Citys.Count)
        Assert.Equal("Keep", Citys(0).CityName)
        Assert.Equal("bob", Citys(0).OwnerName)
        Assert.Equal(New Point(120, 45), Citys(0).CityCords)
        Assert.Equal(5000, Citys(0).Might)
        Assert.Equal(City.Notes, Citys(0).Notes)
        Assert.Equal("Lake", Wilds(0).WildType)
        Assert.Equal(New Point(7, 9), Wilds(0).Cords)
        Assert.Equal("alice", Wilds(0).Owner)
        Assert.Equal("Knights", Players(0).Alliance)
        Assert.Equal(4821, Reports(0).ReportNumber)
        Assert.Equal(ReportType.Attack, Reports(0).ReportType)
        Assert.Equal(1500, Reports(0).Loot.Gold)
        Assert.Equal("Report No: 4821", Reports(0).ReportText)
        ' The loaded rule is expected to equal the rule that was saved.
        Assert.Equal(Rule, LootRules(0))

        ' The last city and the last report, once removed, stay removed.
        Citys.Clear()
        Reports.Clear()
        ' The save runs with the lists empty, and the empty lists must replace the earlier saved
        ' data.
        SaveData()
        LoadData(Nothing, Nothing)
        Assert.Empty(Citys)
        Assert.Empty(Reports)
    End Sub

    <Fact>
    Public Sub LoadDataTwiceKeepsOneLootRuleAndFitsTheBar()
        CurrentRealm = "TestRealm" & Guid.NewGuid.ToString("N")
        Citys = New List(Of CityData)
        ' Three cities, with the coordinates (1,1), (2,2) and (3,3).
        For X As Integer = 1 To 3
            Dim City As New CityData
            City.CityName = "C" & X.ToString
            City.CityCords = New Point(X, X)
            Citys.Add(City)
        Next
        Wilds = New List(Of WildData) : Players = New List(Of People) : Reports = New List(Of Report)
        Dim Rule As New LootNotifyOptions
        Rule.MaxMight = 500
        Rule.MinGoldAmount = 7
        LootRules = New List(Of LootNotifyOptions) From {Rule}
        MyCities = New List(Of CityData)
        SaveData()

        Using frm As New Form
            Dim Bar As New ProgressBar
            Dim Lbl As New Label
            frm.Controls.Add(Bar)
            frm.Controls.Add(Lbl)
            frm.Show()
            ' With a Maximum of 1 against three cities, the first load is expected to finish
            ' without the ProgressBar rejecting a Value above its Maximum.
            Bar.Maximum = 1
            LoadData(Bar, Lbl)
            ' The second load starts from a reset bar sized to the city count. It runs against the
            ' same files as the first.
            Bar.Value = 0
            Bar.Maximum = Citys.Count
            LoadData(Bar, Lbl)
        End Using

        Assert.Equal(3, Citys.Count)
        ' After two loads, the rule list still holds only the one saved rule and no duplicate.
        Assert.Equal(New List(Of LootNotifyOptions) From {Rule}, LootRules)
    End Sub

    <Fact>
    Public Sub LoadDataReadsAVersion1CitiesFile()
        CurrentRealm = "TestRealm" & Guid.NewGuid.ToString("N")
        Dim Seen As String = Today.ToString
        ' This writes a version-1 cities file next to the program's assembly: a header line, then
        ' one "x|y|date|date|n|n" row per city. The second row's last field, 2, is expected to be
        ' read as NumAttacks.
        IO.File.WriteAllText(IO.Path.Combine(IO.Path.GetDirectoryName(GetType(CityData).Assembly.Location), CurrentRealm & ".cities"),
            "KingdomsOfCamelot|cities|1" & vbCrLf & "120|45|" & Seen & "|" & Seen & "|1|0" & vbCrLf & "121|46|" & Seen & "|" & Seen & "|0|2" & vbCrLf)
        ' These lists are set to Nothing so that LoadData must create them itself. The rows give
        ' no owner, and Players is expected to end up with a single player whose name is empty.
        LootRules = Nothing : MyCities = Nothing : Players = Nothing

        LoadData(Nothing, Nothing)

        Assert.Equal(2, Citys.Count)
        Assert.Equal(2, Citys(1).NumAttacks)
        Assert.Equal("", Players.Single.Name)
    End Sub

    <Fact>
    Public Sub SelectRealmKeepsTheRealmItIsGiven()
        Realms = New List(Of String) From {"Avalon", "Camelot"}
        Using frm As New frmSelectRealm
            frm.SelectedRealm = "Camelot"
            frm.Show()
            ' The form is shown first and then OK is clicked. The realm it was given is expected
            ' to be the one it still reports.
            frm.OK_Button.PerformClick()
            Assert.Equal("Camelot", frm.SelectedRealm)
        End Using
    End Sub

End Class
