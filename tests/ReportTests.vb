Imports System.Drawing.Imaging
Imports Kingdoms_of_Camelot_Helper

Public Class ReportTests

    ''' <summary>
    ''' The date line has no year. The farm line lists levels 10, 9 and 9, which is two at level 9.
    ''' </summary>
    Private Const ScoutText As String = "Scouting Report" & vbCrLf & "Report No: 48213" & vbCrLf & "Mar 5, 10:42 PM" & vbCrLf &
        "Scouted (120,45)" & vbCrLf & "Defenders (bob)" & vbCrLf & "Gold 150,000" & vbCrLf & "Food 500,000" & vbCrLf &
        "Wood 320,000" & vbCrLf & "Stone 80,000" & vbCrLf & "Ore 410,000" & vbCrLf & "Farm 10, 9, 9" & vbCrLf
    ''' <summary>
    ''' Each troop row gives a before number and an after number, for example 500 archers before and
    ''' 320 after.
    ''' </summary>
    Private Const AttackText As String = "Battle Report" & vbCrLf & "Report No: 48214" & vbCrLf & "Mar 6, 09:15 AM" & vbCrLf &
        "Attack on (300,61)" & vbCrLf & "Defenders (carl)" & vbCrLf & "Archers 500 320" & vbCrLf & "Swordsmen 200 180" & vbCrLf &
        "Gold: 12,500" & vbCrLf & "Food: 3,200" & vbCrLf & "Wood: 40,000" & vbCrLf & "Stone: 0" & vbCrLf & "Ore: 15,000" & vbCrLf
    Private Const WildText As String = "Wilderness - Lake Lv.4" & vbCrLf & "Lord: alice" & vbCrLf & "Might: 12000" & vbCrLf &
        "Title: Baron" & vbCrLf & "Alliance: Knights" & vbCrLf & "Coordinates: (7, 9)" & vbCrLf
    Private Const ProfileText As String = "Profile" & vbCrLf & "Lord dave" & vbCrLf & "Might: 52000" & vbCrLf & "Title: Knight" & vbCrLf &
        "Alliance: Knights" & vbCrLf & "Status: Normal" & vbCrLf & "City: Keep" & vbCrLf & "Coordinates: (200, 20)" & vbCrLf
    ' 22 troop rows: the attacker's and the defender's tables.
    Private Shared ReadOnly TroopRows As String = String.Concat(Enumerable.Range(1, 22).Select(Function(i) "Troop" & Chr(64 + i) & " 10 5" & vbCrLf))
    ''' <summary>
    ''' The alliance name stands alone on its line. The member row is tab-separated into the lord, a
    ''' count, the might and the coordinates of two cities.
    ''' </summary>
    Private Const AllianceText As String = "Round Table" & vbCrLf & "Lord erin" & vbTab & vbTab & vbTab & "2" & vbTab & vbTab & vbTab &
        "41000" & vbTab & vbTab & vbTab & "(400,50) (401,51)" & vbCrLf

    <Fact>
    Public Sub EnterReportReadsScoutAndAttackReports()
        Using frm As New frmEnterReport
            frm.TextBox1.Text = ScoutText
            Assert.Equal(New Point(120, 45), frm.CityPoint)
            Assert.Equal("bob", frm.CityOwner)
            ' The year is taken from Now because the text has none, and 10:42 PM becomes 22:42.
            Assert.Equal(New Date(Now.Year, 3, 5, 22, 42, 0), frm.ReportDate)
            Assert.Equal(48213, frm.ReportNumber)
            Assert.Equal(ReportType.Scout, frm.ReportType)
            Assert.Equal(150000, frm.ReportedLoot.Gold)
            Assert.Equal(410000, frm.ReportedLoot.Ore)
            Assert.Equal(2, frm.Farms.NumberOf9)

            frm.TextBox1.Text = AttackText
            Assert.Equal(New Point(300, 61), frm.CityPoint)
            Assert.Equal("carl", frm.CityOwner)
            Assert.Equal(New Date(Now.Year, 3, 6, 9, 15, 0), frm.ReportDate)
            Assert.Equal(48214, frm.ReportNumber)
            Assert.Equal(ReportType.Attack, frm.ReportType)
            Assert.Equal(12500, frm.ReportedLoot.Gold)
            Assert.Equal(40000, frm.ReportedLoot.Wood)
            Assert.Equal(0, frm.ReportedLoot.Stone)
            ' The two troop rows are read, and the second number of the first row, 320, is its
            ' AfterValue.
            Assert.Equal(2, frm.TroopData.Length)
            Assert.Equal(320, frm.TroopData(0).AfterValue)

            ' Adding the 22 extra rows gives 2 + 22 = 24 rows. The last row is "Troop" followed by
            ' Chr(64 + 22), which is "V".
            frm.TextBox1.Text = AttackText & TroopRows
            Assert.Equal(24, frm.TroopData.Length)
            Assert.Equal("TroopV", frm.TroopData(23).Name)
        End Using
    End Sub

    ''' <summary>
    ''' Copies the text and lets the watcher's timer read it, as when a page is copied in the game.
    ''' </summary>
    Private Shared Function Copy(ByVal Watcher As frmClipboardWatcher, ByVal Text As String) As String
        ' The loop pumps messages with DoEvents for 1.5 seconds so the watcher's timer can tick
        ' and process the clipboard text. Label2 then holds its status line.
        Clipboard.SetText(Text)
        Dim Until As Date = Now.AddSeconds(1.5)
        Do While Now < Until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return Watcher.Label2.Text
    End Function

    Private Shared Function CityAt(ByVal X As Integer, ByVal Y As Integer) As CityData
        ' Find returns Nothing when no city is at that point, so the asserts below fail with an
        ' exception in that case.
        Return Citys.Find(Function(c) c.CityCords = New Point(X, Y))
    End Function

    <Fact>
    Public Sub WatcherRecordsEachKindOfCopiedPage()
        ' The shared lists start empty, so every count checked below comes only from the copied
        ' pages.
        CityListingTests.ResetRealm()
        Using Watcher As New frmClipboardWatcher
            Watcher.Show()
            Assert.Equal("Scout report # 48213 saved.", Copy(Watcher, ScoutText))
            Assert.Equal("Attack report # 48214 saved.", Copy(Watcher, AttackText))
            Assert.Equal("Found new wild.", Copy(Watcher, WildText))
            Assert.Equal("New city added.", Copy(Watcher, ProfileText))
            Assert.Equal("Parsed Alliance Summary Page.", Copy(Watcher, AllianceText))
            ' Pages of owners already listed, unchanged, add no second player.
            Copy(Watcher, WildText)
            Copy(Watcher, ProfileText)
            ' A page with a place and a date but no report number is passed over, watching goes
            ' on, and a report with many troop rows is read.
            Copy(Watcher, "Attack on (310,62)" & vbCrLf & "Mar 6, 09:15 AM" & vbCrLf)
            ' The report gets a new number and new coordinates, and the 22 extra troop rows make
            ' it 24 rows long.
            Assert.Equal("Attack report # 48215 saved.", Copy(Watcher, AttackText.Replace("48214", "48215").Replace("300,61", "302,63") & TroopRows))
            ' Copied twice: the second copy is skipped, so the counts below stay at one.
            Copy(Watcher, ScoutText)
        End Using

        ' Three reports are expected: 48213, 48214 and 48215. The page without a number and the
        ' repeated scout page add none.
        Assert.Equal(3, Reports.Count)
        Assert.Equal(1, CityAt(120, 45).NumScouts)
        Assert.Equal("bob", CityAt(120, 45).OwnerName)
        Assert.Equal(1, CityAt(300, 61).NumAttacks)
        Assert.Equal("Keep", CityAt(200, 20).CityName)
        ' The might from the alliance row, 41,000, is expected on the second of that member's two
        ' cities.
        Assert.Equal(41000, CityAt(401, 51).Might)
        Assert.Equal("Lake", Wilds.Single.WildType)
        Assert.Equal(New Point(7, 9), Wilds.Single.Cords)
        Assert.Equal("Knights", Players.Find(Function(p) p.Name = "alice").Alliance)
        Assert.Equal(52000, Players.Find(Function(p) p.Name = "dave").CurrentMight)
        Assert.Equal("Round Table", Players.Find(Function(p) p.Name = "erin").Alliance)
        Assert.Equal(1, Players.FindAll(Function(p) p.Name = "alice").Count)
        Assert.Equal(1, Players.FindAll(Function(p) p.Name = "dave").Count)
    End Sub

    <Fact>
    Public Sub RefreshListListsACityWithNoNameYet()
        CityListingTests.ResetRealm()
        Dim City As New CityData
        ' The city has coordinates and a recent scout but no name or owner.
        City.CityCords = New Point(120, 45)
        City.NumScouts = 1
        City.LastScout = Now.AddDays(-1)
        Citys.Add(City)
        Using frm As New frmCityListing
            frm.RefreshList()
            ' The row's text is expected to be an empty string, not missing.
            Assert.Equal("", frm.ListView1.Items.Cast(Of ListViewItem).Single.Text)
            Assert.Equal("Scout", CityListingTests.GroupOf(frm, 120))
        End Using
    End Sub

    <Fact>
    Public Sub FindObjectsFindsAPictureAtItsOffset()
        ' A folder with a new GUID name under the temp path keeps each run's pictures apart.
        Dim Folder As String = IO.Path.Combine(IO.Path.GetTempPath, Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(Folder)
        Try
            Dim Screen As New Bitmap(40, 30)
            Using G As Graphics = Graphics.FromImage(Screen)
                G.Clear(Color.Black)
                ' A red block and a yellow block, each 4 by 8, sit side by side starting at
                ' (17,9).
                G.FillRectangle(Brushes.Red, 17, 9, 4, 8)
                G.FillRectangle(Brushes.Yellow, 21, 9, 4, 8)
            End Using
            ' The saved 12 by 12 crop starts at (15,7) and holds both blocks, so the hit is
            ' expected at offset 15, 7.
            Screen.Clone(New Rectangle(15, 7, 12, 12), PixelFormat.Format24bppRgb).Save(IO.Path.Combine(Folder, "flag.jpg"), ImageFormat.Jpeg)
            Dim Objects As New ImageObjects(Folder)
            Dim Hit As ImageObjects.HitData = Objects.FindObjects(Screen).Single
            Assert.Equal(15, Hit.OffsetX)
            Assert.Equal(7, Hit.OffsetY)

            ' The screen contains no white, so a plain white picture is expected to give no hits.
            Dim White As New Bitmap(6, 6)
            Using G As Graphics = Graphics.FromImage(White)
                G.Clear(Color.White)
            End Using
            ' The first picture is removed, so the new ImageObjects loads only the white one.
            IO.File.Delete(IO.Path.Combine(Folder, "flag.jpg"))
            White.Save(IO.Path.Combine(Folder, "snow.jpg"), ImageFormat.Jpeg)
            Assert.Empty(New ImageObjects(Folder).FindObjects(Screen))
        Finally
            ' The folder and everything in it are removed in Finally, even after a failed assert.
            IO.Directory.Delete(Folder, True)
        End Try
    End Sub

End Class
