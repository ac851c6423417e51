Imports Kingdoms_of_Camelot_Helper

''' <summary>
''' Each test rebuilds the module-level lists before it builds a form, and the form is never handed
''' data directly, so the rows it shows come only from the lists filled here.
''' </summary>
Public Class CityListingTests

    ''' <summary>
    ''' X becomes both the name suffix and the x coordinate, with y fixed at 10, so GroupOf can find
    ''' a row by X alone. For example, X = 4 gives "City4" at (4,10). Might and LastMight are equal
    ''' at 50,000, which is below the 100,000 MaxMight that ResetRealm sets.
    ''' </summary>
    Private Shared Function NewCity(ByVal X As Integer, ByVal Owner As String) As CityData
        Dim City As New CityData
        City.CityName = "City" & X.ToString
        City.OwnerName = Owner
        City.CityCords = New Point(X, 10)
        City.Might = 50000
        City.LastMight = 50000
        Return City
    End Function

    ''' <summary>
    ''' The coordinates use the same (X,10) as NewCity, so the report belongs to that test city.
    ''' Other is written to both Food and Ore.
    ''' </summary>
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
        ' Under this one rule, Rich in the first test (200,000 gold, 500,000 each of food and ore)
        ' reaches both the gold and the loot amounts and is expected in "Attack". Poor, with zero
        ' loot, reaches neither and is expected in "Dont".
        Dim Rule As New LootNotifyOptions
        Rule.MaxMight = 100000
        Rule.MinGoldAmount = 100000
        Rule.MinLootAmount = 300000
        LootRules = New List(Of LootNotifyOptions) From {Rule}
    End Sub

    ''' <summary>
    ''' Rows are matched on their second column against X, and the first match wins. If no row
    ''' matches, the result is Nothing, so an Assert.Equal with a group name fails rather than
    ''' throws.
    ''' </summary>
    Friend Shared Function GroupOf(ByVal frm As frmCityListing, ByVal X As Integer) As String
        For Each Item As ListViewItem In frm.ListView1.Items
            If Item.SubItems(1).Text = X.ToString Then Return Item.Group.Name
        Next
        Return Nothing
    End Function

    <Fact>
    Public Sub RefreshListPutsCitiesInTheirGroups()
        ' Each of the six cities is set up to fall into a different group: a scout or attack
        ' already sent, a recent attack, no scout yet, a rich scout, an active owner and a poor
        ' scout.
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
        ' Report 11 carries the same date as Rich.LastScout, so the city and its scout report line
        ' up in time.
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
            ' Only Rich is expected in the "Attack" group, so the header is expected to carry the
            ' count 1.
            Assert.Equal("Should Attack - 1", frm.ListView1.Groups("Attack").Header)
        End Using
    End Sub

    <Fact>
    Public Sub SortingComparesNumbersAndEmptyCells()
        ' The sorter orders by column 1, ascending, and NumericFields marks only that column as
        ' numeric.
        Dim Sorter As New ListViewComparer(1, SortOrder.Ascending)
        Sorter.NumericFields = {False, True}
        Dim Small As New ListViewItem({"a", "20"})
        Dim Large As New ListViewItem({"b", "300"})
        ' "- 90" has a space between the sign and the digits, and it must still be read as a
        ' number.
        Dim Falling As New ListViewItem({"c", "- 90"})
        Dim Empty As New ListViewItem({"d", ""})
        ' Compared as numbers, 20 is less than 300, so the result is -1.
        Assert.Equal(-1, Sorter.Compare(Small, Large))
        ' The sign only marks which way the might moved; the value itself is compared.
        Assert.Equal(1, Sorter.Compare(Falling, Small))
        ' A row without the column, such as a summary row, still has its place.
        Assert.Equal(-1, Sorter.Compare(Empty, Small))
        ' This item has only its text and no column 1 at all, and it too is expected to sort
        ' before a number instead of failing on the missing sub-item.
        Assert.Equal(-1, Sorter.Compare(New ListViewItem("e"), Small))
    End Sub

    <Fact>
    Public Sub HoverSummaryCutsLongNotes()
        ResetRealm()
        Dim City As CityData = NewCity(9, "ann")
        ' The notes are 320 characters long. The tooltip is expected to keep the first 250 and
        ' then add "...".
        City.Notes = New String("x"c, 320)
        Citys.Add(City)
        Using frm As New frmCityListing
            ' The window handles are created first so that the list has real row rectangles for
            ' Row.Bounds.
            frm.CreateControl()
            frm.RefreshList()
            Dim Row As ListViewItem = frm.ListView1.Items(0)
            ' The point is two pixels inside the first row's top-left corner, so the move lands on
            ' that row.
            Dim Where As Point = Row.Bounds.Location + New Size(2, 2)
            ' OnMouseMove is protected, so it is called through reflection on the list itself,
            ' just as a real mouse move would raise it.
            GetType(Control).GetMethod("OnMouseMove", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm.ListView1, {New MouseEventArgs(MouseButtons.None, 0, Where.X, Where.Y, 0)})
            ' EndsWith is used because the tooltip may hold other text before the notes.
            Assert.EndsWith(New String("x"c, 250) & "...", Row.ToolTipText)
            ' The cursor leaves the list, so the hover timer shows no pop-up after the form is gone.
            GetType(Control).GetMethod("OnMouseLeave", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm.ListView1, {EventArgs.Empty})
        End Using
    End Sub

    <Fact>
    Public Sub CityReportEstimatesProductionBetweenScouts()
        ResetRealm()
        Citys.Add(NewCity(7, "ann"))
        ' The first scout is three days old. The attack comes one day after it and the second
        ' scout two days after it, which gives 48 hours between the two scouts.
        Dim Taken As Date = Now.AddDays(-3)
        Reports.Add(NewScout(7, 21, Taken, 50000, 0))
        Dim Attack As New Report
        Attack.ReportType = ReportType.Attack
        Attack.ReportNumber = 22
        Attack.CityCords = New Point(7, 10)
        Attack.ReportDate = Taken.AddDays(1)
        Attack.Loot.Gold = 10000
        Reports.Add(Attack)
        Reports.Add(NewScout(7, 23, Taken.AddDays(2), 80000, 0))

        ' RefreshList must run before ConnectToItem(0) so that row 0 exists. ParentListing is set
        ' first because ConnectToItem reads the listing's rows through it.
        Using frm As New frmCityListing, Details As New frmCityReports
            frm.RefreshList()
            Details.ParentListing = frm
            Details.ConnectToItem(0)
            ' Single fails if the report shows no Production row or more than one.
            Dim Production As ListViewItem = Details.ListView1.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = "Production")
            ' 80,000 less 50,000, with the 10,000 taken in between added back, over 48 hours.
            Assert.Equal((40000 / 48).ToString("#,##0"), Production.SubItems(2).Text)
        End Using
    End Sub

End Class
