Imports System.Text

''' <summary>
''' Shared state and persistence for the helper. Every list here is a module-level global that forms
''' read and replace directly, and LoadData rebuilds most of them from the realm's files.
''' </summary>
Public Module modMain
    Public Realms As List(Of String)
    ''' <summary>
    ''' Every file path below is the application directory, then CurrentRealm, then an extension
    ''' (.settings, .cities, .wilds, .players, .reports), so this must be set before SaveData or
    ''' LoadData runs.
    ''' </summary>
    Public CurrentRealm As String
    ''' <summary>
    ''' The user's own cities. After LoadData this always holds at least one entry, because a
    ''' placeholder built from _MainCityPoint is added when none are read.
    ''' </summary>
    Public MyCities As List(Of CityData)
    ''' <summary>
    ''' LoadData replaces it with the rules read from the settings file, or with one default rule
    ''' when the file holds none.
    ''' </summary>
    Public LootRules As List(Of LootNotifyOptions)
    ''' <summary>
    ''' Owner names upper-cased, unique and sorted by ComputePeopleBeingFarmed, so a lookup must
    ''' upper-case the name before calling Contains.
    ''' </summary>
    Public PeopleBeingFarmed As List(Of String)
    ''' <summary>
    ''' Upper-cased names filled by ComputePeople, one entry per active city, so a player with two
    ''' active cities appears twice.
    ''' </summary>
    Public ActivePlayers As List(Of String)

    Public Wilds As List(Of WildData)
    ''' <summary>
    ''' These defaults are put back by LoadData when no settings file exists. The gold value is
    ''' clamped to 0 to 10,000,000 after a settings file is read.
    ''' </summary>
    Public GoldAttackThreshold As Long = 100000
    Public ResourceAttackThreshold As Long = 300000
    ''' <summary>
    ''' Every known city from the .cities file, kept apart from MyCities. ComputePeopleBeingFarmed
    ''' and ComputePeople derive player data from it.
    ''' </summary>
    Public Citys As List(Of CityData)
    Public Reports As List(Of Report)
    Public Players As List(Of People)

    ''' <summary>
    ''' Fallback coordinates for the placeholder city that LoadData adds when the settings file
    ''' lists none.
    ''' </summary>
    Public _MainCityPoint As Point

    Public Structure TroopData
        Dim Name As String
        Dim BeforeValue As Long
        Dim AfterValue As Long
    End Structure
    ''' <summary>
    ''' In the settings file the fields appear in the order MinMight, MaxMight, MinGoldAmount,
    ''' MinLootAmount, which is not the declaration order.
    ''' </summary>
    Public Structure LootNotifyOptions
        Dim MinMight As Integer
        Dim MaxMight As Integer
        Dim MinLootAmount As Integer
        Dim MinGoldAmount As Integer
    End Structure
    ''' <summary>
    ''' Players are kept in List(Of People) by value. Changing a field on a loop variable therefore
    ''' changes only a copy, which is why the compute routines remove and re-add entries.
    ''' </summary>
    Public Structure People
        Dim Name As String
        Dim Alliance As String
        Dim LastMight As Long
        Dim CurrentMight As Long
        Dim IsFarmed As Boolean
        Dim IsActive As Boolean
        Dim AtWar As Boolean
        Dim LastUpdated As DateTime
        Dim LastOnline As DateTime

    End Structure
    Public Structure CityData
        Dim CityName As String
        Dim OwnerName As String
        Dim CityCords As Point
        Dim LastAttack As DateTime
        Dim LastScout As DateTime
        Dim NumScouts As Long
        Dim NumAttacks As Long
        Dim Might As Long
        Dim LastMight As Long
        Dim IsActive As Boolean
        Dim DateSetActive As DateTime 'date observed active
        Dim ScoutOrAttackSent As Boolean
        Dim DateAttackSent As DateTime
        Dim Notes As String
    End Structure
    Public Structure WildData
        Dim Cords As Point
        Dim WildType As String
        Dim LastAttack As DateTime
        Dim NumAttacks As Long
        Dim Level As Integer
        Dim IsOwned As Boolean
        Dim Owner As String
        Dim LastUpdated As DateTime
    End Structure
    Public Structure Loot
        Dim Gold As Long
        Dim Food As Long
        Dim Ore As Long
        Dim Wood As Long
        Dim Stone As Long
    End Structure
    Public Enum ReportType As Integer
        Scout = 0
        Attack = 1
    End Enum
    Public Structure Building
        Dim Name As String
        Dim NumberOf10 As Short
        Dim NumberOf9 As Short
        Dim NumberOf8 As Short
        Dim NumberOf7 As Short
        Dim NumberOf6 As Short
        Dim NumberOf5 As Short
        Dim NumberOf4 As Short
        Dim NumberOf3 As Short
        Dim NumberOf2 As Short
        Dim NumberOf1 As Short
    End Structure

    ''' <summary>
    ''' SaveData does not write Buildings, so it is empty after a reload. ReportDate is saved as a
    ''' short date, so its time of day is lost across a save and load.
    ''' </summary>
    Public Structure Report
        Dim ReportDate As DateTime
        Dim ReportNumber As Long
        Dim CityCords As Point
        Dim ReportType As ReportType

        Dim Loot As Loot
        Dim Buildings() As Building
        Dim ReportText As String
    End Structure

    ''' <summary>
    ''' ASCII encoding turns any non-ASCII character into '?'. The Base64 result uses only letters,
    ''' digits, '+', '/' and '=', so free text cannot break the '|'-delimited lines it is stored in.
    ''' </summary>
    Public Function ToBase64(ByVal data As String) As String
        If data Is Nothing Then Return Nothing
        Return Convert.ToBase64String(Encoding.ASCII.GetBytes(data))
    End Function

    ''' <summary>
    ''' Reverses ToBase64. Input that is not valid Base64 makes Convert.FromBase64String throw, and
    ''' LoadData does not catch that.
    ''' </summary>
    Public Function FromBase64(ByVal base64 As String) As String
        If base64 Is Nothing Then Return Nothing
        Return Encoding.ASCII.GetString(Convert.FromBase64String(base64))
    End Function

    ''' <summary>
    ''' Writes the realm's data to up to five text files. The settings file is always written, and
    ''' the cities and reports files whenever their list exists. The wilds and players files are
    ''' written only when their list has entries, so an empty list leaves any earlier file in
    ''' place. Each file opens with a
    ''' "KingdomsOfCamelot|kind|version" header whose trailing number LoadData uses to pick the line
    ''' layout.
    ''' </summary>
    Public Sub SaveData()
        Dim FilePath As String = My.Application.Info.DirectoryPath
        ' TrimEnd keeps the separator single whether or not DirectoryPath already ends in a
        ' backslash.
        Dim FileName As String = FilePath.TrimEnd("\") & "\" & CurrentRealm & ".settings"
        If IO.File.Exists(FileName) = True Then
            IO.File.Delete(FileName)
        End If
        Dim Writer As New IO.StreamWriter(FileName, False)
        ' LoadData splits the settings file on ':' and matches on the first field, so this header
        ' line, which has no ':', falls through every Case and is ignored.
        Writer.WriteLine("KingdomsOfCamelot|" & "SettingsFile" & "|3")
        ' Each rule becomes one line, for example "LootRule:0:100000:100000:300000" for the
        ' default rule LoadData creates.
        For Each LootRule As LootNotifyOptions In LootRules
            Writer.Write("LootRule:" & LootRule.MinMight.ToString & ":")
            Writer.Write(LootRule.MaxMight.ToString & ":")
            Writer.Write(LootRule.MinGoldAmount.ToString & ":")
            Writer.Write(LootRule.MinLootAmount.ToString & vbCrLf)
        Next
        ' LastMight is written as the fourth field, but LoadData reads back only the name and
        ' coordinates for these lines.
        For Each City As CityData In MyCities
            Writer.Write("CityLocation:" & City.CityName & ":")
            Writer.Write(City.CityCords.X.ToString & ":")
            Writer.Write(City.CityCords.Y.ToString & ":")
            Writer.Write(City.LastMight.ToString & vbCrLf)
        Next
        Writer.Close()
        Writer.Dispose()
        ' Version 3 layout: 13 '|'-separated fields, numbered in the trailing comments. Field n is
        ' read back as Data(n-1). An empty list is written too, so a removed last city stays
        ' removed.
        If Citys IsNot Nothing Then
            FilePath = My.Application.Info.DirectoryPath
            FileName = FilePath.TrimEnd("\") & "\" & CurrentRealm & ".cities"
            If IO.File.Exists(FileName) = True Then
                IO.File.Delete(FileName)
            End If
            Writer = New IO.StreamWriter(FileName, False)
            Writer.WriteLine("KingdomsOfCamelot|" & "cities" & "|3")
            For Each City As CityData In Citys
                Dim newline As String = City.CityCords.X.ToString & "|" '1
                newline = newline & City.CityCords.Y.ToString & "|" '2
                ' Dates use DateTime.ToString, which depends on the current culture.
                ' DateTime.Parse in LoadData reads them back only under a compatible culture.
                newline = newline & City.LastAttack.ToString & "|" '3
                newline = newline & City.LastScout.ToString & "|" '4
                newline = newline & City.NumScouts.ToString & "|" '5
                newline = newline & City.NumAttacks.ToString & "|" '6
                newline = newline & City.Might.ToString & "|" '7
                newline = newline & City.LastMight.ToString & "|" '8
                newline = newline & City.IsActive.ToString & "|" '9
                newline = newline & City.DateSetActive.ToString & "|" '10
                ' A missing name or owner is written as "Unknown", so reloaded cities always have
                ' a non-empty name. Such owners then count as the same player.
                If City.CityName Is Nothing Then
                    newline = newline & "Unknown" & "|" '11
                Else
                    newline = newline & City.CityName & "|" '11
                End If
                If City.OwnerName Is Nothing Then
                    newline = newline & "Unknown" & "|" '12
                Else
                    newline = newline & City.OwnerName & "|" '12
                End If
                ' Notes are Base64-encoded so any '|' or line break in them cannot split the
                ' record. A Nothing note leaves field 13 empty, and FromBase64 of "" gives "".
                newline = newline & ToBase64(City.Notes) '13
                Writer.WriteLine(newline)
            Next
            Writer.Close()
        End If
        If Wilds IsNot Nothing AndAlso Wilds.Count > 0 Then
            FilePath = My.Application.Info.DirectoryPath
            FileName = FilePath.TrimEnd("\") & "\" & CurrentRealm & ".wilds"
            If IO.File.Exists(FileName) = True Then
                IO.File.Delete(FileName)
            End If
            Writer = New IO.StreamWriter(FileName, False)
            Writer.WriteLine("KingdomsOfCamelot|" & "Wilds" & "|1")
            For Each Wild As WildData In Wilds
                ' The fields are ':'-separated without escaping, so WildType and Owner must not
                ' contain ':'. A colon would shift every later field when LoadData reads the line
                ' by position.
                Writer.Write("WildLocation:" & Wild.WildType & ":")
                Writer.Write(Wild.Level.ToString & ":")
                Writer.Write(Wild.Cords.X.ToString & ":")
                Writer.Write(Wild.Cords.Y.ToString & ":")
                Writer.Write(Wild.IsOwned.ToString & ":")
                Writer.Write(Wild.Owner.ToString & ":")
                Writer.Write(Wild.NumAttacks.ToString & ":")
                ' Only the short date is kept. LoadData checks each date with IsDate before
                ' parsing, so a value that does not parse becomes Nothing instead.
                Writer.Write(Wild.LastAttack.ToShortDateString & ":")
                Writer.Write(Wild.LastUpdated.ToShortDateString & vbCrLf)
            Next
            Writer.Close()
        End If
        If Players IsNot Nothing AndAlso Players.Count > 0 Then
            FilePath = My.Application.Info.DirectoryPath
            FileName = FilePath.TrimEnd("\") & "\" & CurrentRealm & ".players"
            If IO.File.Exists(FileName) = True Then
                IO.File.Delete(FileName)
            End If
            Writer = New IO.StreamWriter(FileName, False)
            ' Version 2 adds LastOnline as the fourth field. LoadData uses the header version to
            ' tell this layout from the older one that lacks it.
            Writer.WriteLine("KingdomsOfCamelot|" & "Players" & "|2")
            For Each Person As People In Players
                Writer.Write("Player:" & Person.Name & ":")
                Writer.Write(Person.LastUpdated.ToShortDateString & ":")
                Writer.Write(Person.LastOnline.ToShortDateString & ":")
                ' In VB a string compared with Nothing is treated as "", so both a missing and an
                ' empty Alliance write an empty field. That keeps the field count at ten.
                If Person.Alliance <> Nothing Then
                    Writer.Write(Person.Alliance & ":")
                Else
                    Writer.Write(":")
                End If
                Writer.Write(Person.LastMight.ToString & ":")
                Writer.Write(Person.CurrentMight.ToString & ":")
                Writer.Write(Person.IsActive.ToString & ":")
                Writer.Write(Person.IsFarmed.ToString & ":")
                Writer.Write(Person.AtWar.ToString & vbCrLf)
            Next
            Writer.Close()
        End If
        ' Sorting by the ReportDate field puts the reports file in date order. LoadData sorts
        ' again after reading anyway.
        Dim sorter As New Sorter(Of Report)
        sorter.SortString = "ReportDate"
        Reports.Sort(sorter)
        ' An empty list is written too, so an undone last report stays removed.
        If Reports IsNot Nothing Then
            FilePath = My.Application.Info.DirectoryPath
            FileName = FilePath.TrimEnd("\") & "\" & CurrentRealm & ".reports"
            If IO.File.Exists(FileName) = True Then
                IO.File.Delete(FileName)
            End If
            Writer = New IO.StreamWriter(FileName, False)
            Writer.WriteLine("KingdomsOfCamelot|" & "reports" & "|2")
            For Each ReportRow As Report In Reports
                Dim NewLine As String = ReportRow.ReportNumber.ToString & "|" '1
                ' The enum is stored as its integer value, 0 for Scout and 1 for Attack. LoadData
                ' converts it back with Integer.Parse.
                NewLine = NewLine & CInt(ReportRow.ReportType).ToString & "|" '2
                NewLine = NewLine & ReportRow.CityCords.X.ToString & "|" '3
                NewLine = NewLine & ReportRow.CityCords.Y.ToString & "|" '4
                NewLine = NewLine & ReportRow.ReportDate.ToShortDateString & "|" '5
                NewLine = NewLine & ReportRow.Loot.Gold.ToString & "|" '6
                NewLine = NewLine & ReportRow.Loot.Ore.ToString & "|" '7
                NewLine = NewLine & ReportRow.Loot.Wood.ToString & "|" '8
                NewLine = NewLine & ReportRow.Loot.Food.ToString & "|" '9
                NewLine = NewLine & ReportRow.Loot.Stone.ToString & "|" '10
                ' The trailing '|' makes a split line yield 12 fields, the last one empty.
                ' LoadData reads the text from index 10.
                NewLine = NewLine & ToBase64(ReportRow.ReportText) & "|" '11
                Writer.WriteLine(NewLine)
            Next
            Writer.Close()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the globals from the realm's files in this order: settings, cities, wilds, players,
    ''' then reports. The progress bar and label are updated only while the cities are read. If no
    ''' player file yields players, the players are derived from the cities and everything is saved
    ''' straight away, so the next load finds a .players file.
    ''' </summary>
    Public Sub LoadData(ByRef PercentProgressBar As ProgressBar, ByRef CityCountLabel As Label)
        Dim Reader As IO.StreamReader
        Dim FilePath As String = My.Application.Info.DirectoryPath
        Dim FileName As String = FilePath.TrimEnd("\") & "\" & CurrentRealm & ".settings"
        Dim citiesversion As Integer
        Dim R As String
        Dim Pers As People
        Dim Data() As String
        Dim ProgressFactor As Single
        Dim NumUpdates As Byte = 0

        MyCities = New List(Of CityData)
        LootRules = New List(Of LootNotifyOptions)

        If IO.File.Exists(FileName) Then
            Reader = New IO.StreamReader(FileName)
            Try
                Do While Reader.EndOfStream = False
                    R = Reader.ReadLine
                    Data = R.Split(":")

                    Select Case Data(0).ToUpper
                        Case "GOLDATTACKTHRESHOLD"
                            ' Threshold lines are recognised if present. Double.Parse then
                            ' converts the value to Long, which rounds any fraction.
                            GoldAttackThreshold = Double.Parse(Data(1))
                        Case "RESOURCEATTACKTHRESHOLD"
                            ResourceAttackThreshold = Double.Parse(Data(1))
                        Case "LOOTRULE"
                            Dim rule As New LootNotifyOptions
                            rule.MinMight = Integer.Parse(Data(1))
                            rule.MaxMight = Integer.Parse(Data(2))
                            rule.MinGoldAmount = Integer.Parse(Data(3))
                            rule.MinLootAmount = Integer.Parse(Data(4))
                            If LootRules Is Nothing Then
                                LootRules = New List(Of LootNotifyOptions)
                            End If
                            LootRules.Add(rule)
                        Case "CITYLOCATION"
                            Dim newloc As New CityData
                            newloc.CityName = Data(1)
                            newloc.CityCords.X = Integer.Parse(Data(2))
                            newloc.CityCords.Y = Integer.Parse(Data(3))
                            If MyCities Is Nothing Then MyCities = New List(Of CityData)
                            MyCities.Add(newloc)
                    End Select
                Loop
            Catch ex As Exception
                ' Any parse failure ends reading of the settings file at that line. Rules and
                ' cities read before it are kept, and the rest of the file is skipped.
                Application.DoEvents()
            End Try
            Reader.Close()
            Reader.Dispose()
            If GoldAttackThreshold < 0 Then GoldAttackThreshold = 0
            If GoldAttackThreshold > 10000000 Then GoldAttackThreshold = 10000000
        Else
            GoldAttackThreshold = 100000
            ResourceAttackThreshold = 300000
        End If
        ' Guarantees callers at least one own city. The placeholder uses _MainCityPoint as its
        ' location.
        If MyCities Is Nothing OrElse MyCities.Count = 0 Then
            Dim newloc As New CityData
            newloc.CityName = "No Name Available"
            newloc.CityCords = _MainCityPoint
            MyCities = New List(Of CityData)
            MyCities.Add(newloc)
        End If
        ' With no rules loaded, one rule covers might 0 to 100,000, using the current thresholds.
        ' With the defaults that means gold 100,000 and loot 300,000.
        If LootRules Is Nothing OrElse LootRules.Count = 0 Then
            Dim rule As New LootNotifyOptions
            rule.MaxMight = 100000
            rule.MinMight = 0
            rule.MinGoldAmount = GoldAttackThreshold
            rule.MinLootAmount = ResourceAttackThreshold
            LootRules = New List(Of LootNotifyOptions)
            LootRules.Add(rule)
        End If

        Citys = New List(Of CityData)
        FilePath = My.Application.Info.DirectoryPath
        FileName = FilePath.TrimEnd("\") & "\" & CurrentRealm & ".cities"
        If IO.File.Exists(FileName) Then
            ' Percent per byte. For a 50,000-byte file the factor is 0.002, so stream position
            ' 25,000 sets the bar to 50.
            ProgressFactor = 100 / FileLen(FileName)
            If PercentProgressBar IsNot Nothing Then PercentProgressBar.Maximum = 100
            Reader = New IO.StreamReader(FileName)
            ' One CityData variable is reused for every line. As a structure it is copied on each
            ' Add, so list entries never share state. Fields a line does not set keep the previous
            ' line's values.
            Dim city As New CityData
            R = Reader.ReadLine
            Data = R.Split("|")
            ' The header's trailing version number, 3 for files written by SaveData, selects which
            ' fields each line carries.
            citiesversion = Integer.Parse(Data(Data.Length - 1))
            Do While Reader.EndOfStream = False
                If PercentProgressBar IsNot Nothing AndAlso PercentProgressBar.Visible = True Then
                    PercentProgressBar.Value = Reader.BaseStream.Position * ProgressFactor
                    PercentProgressBar.Refresh()
                    NumUpdates += 1
                    ' The label and a full parent repaint run once every 101 lines, which keeps
                    ' the UI responsive without refreshing on every record.
                    If NumUpdates > 100 Then
                        NumUpdates = 0
                        If Citys IsNot Nothing Then
                            CityCountLabel.Text = Citys.Count.ToString("#,##0") & " cities known."
                        Else
                            CityCountLabel.Text = "No cities known"
                        End If
                        PercentProgressBar.Parent.Refresh()
                        Application.DoEvents()
                    End If
                End If
                R = Reader.ReadLine
                Data = R.Split("|")
                city.CityCords.X = Integer.Parse(Data(0))
                city.CityCords.Y = Integer.Parse(Data(1))
                city.LastAttack = DateTime.Parse(Data(2))
                city.LastScout = DateTime.Parse(Data(3))
                city.NumScouts = Integer.Parse(Data(4))
                city.NumAttacks = Integer.Parse(Data(5))
                ' Version 1 lines stop after the attack count, and their cities get an empty owner.
                ' From version 2 on, might, activity, name and optionally owner follow. A line with
                ' fewer than 12 fields gets an empty owner.
                If citiesversion >= 2 Then
                    city.Might = Integer.Parse(Data(6))
                    city.LastMight = Integer.Parse(Data(7))
                    city.IsActive = Boolean.Parse(Data(8))
                    city.DateSetActive = DateTime.Parse(Data(9))
                    city.CityName = Data(10).Trim
                    If Data.Count >= 12 Then
                        city.OwnerName = Data(11).Trim
                    Else
                        city.OwnerName = ""
                    End If
                Else
                    city.OwnerName = ""
                End If
                ' Only version 3 lines carry the Base64 notes in the thirteenth field.
                If citiesversion > 2 Then city.Notes = FromBase64(Data(12))
                Citys.Add(city)
            Loop
            Reader.Close()
            Reader.Dispose()
        End If
        FilePath = My.Application.Info.DirectoryPath
        FileName = FilePath.TrimEnd("\") & "\" & CurrentRealm & ".wilds"
        Wilds = New List(Of WildData)
        If IO.File.Exists(FileName) Then
            Reader = New IO.StreamReader(FileName)
            Dim Wild As New WildData
            Dim wildsversion As Short
            R = Reader.ReadLine
            Data = R.Split("|")
            wildsversion = Integer.Parse(Data(Data.Length - 1))
            Do While Reader.EndOfStream = False
                R = Reader.ReadLine
                ' Data(0) is the "WildLocation" tag. The values start at index 1 in the order
                ' SaveData writes them.
                Data = R.Split(":")
                Wild.WildType = Data(1).Trim
                Wild.Level = Integer.Parse(Data(2))
                Wild.Cords.X = Integer.Parse(Data(3))
                Wild.Cords.Y = Integer.Parse(Data(4))
                Wild.IsOwned = Boolean.Parse(Data(5))
                Wild.Owner = Data(6).Trim
                Wild.NumAttacks = Integer.Parse(Data(7))
                If IsDate(Data(8)) Then
                    Wild.LastAttack = DateTime.Parse(Data(8))
                Else
                    ' Assigning Nothing to a DateTime gives DateTime.MinValue, which marks the
                    ' date as unknown.
                    Wild.LastAttack = Nothing
                End If
                If IsDate(Data(9)) Then
                    Wild.LastUpdated = DateTime.Parse(Data(9))
                Else
                    Wild.LastUpdated = Nothing
                End If
                Wilds.Add(Wild)
            Loop
            Reader.Close()
        End If

        FilePath = My.Application.Info.DirectoryPath
        FileName = FilePath.TrimEnd("\") & "\" & CurrentRealm & ".players"
        Players = New List(Of People)
        If IO.File.Exists(FileName) Then
            Reader = New IO.StreamReader(FileName)
            Dim playersversion As Short
            Pers = New People
            R = Reader.ReadLine
            Data = R.Split("|")
            playersversion = Integer.Parse(Data(Data.Length - 1))
            Do While Reader.EndOfStream = False
                ' Data(0) is the "Player" tag. Index 1 holds the name and index 2 holds
                ' LastUpdated.
                R = Reader.ReadLine
                Data = R.Split(":")
                Pers.Name = Data(1).Trim
                Pers.LastUpdated = DateTime.Parse(Data(2))
                ' Version 2 inserts LastOnline at index 3, so every later field moves up one place
                ' compared with version 1.
                If playersversion > 1 Then
                    Pers.LastOnline = DateTime.Parse(Data(3))
                    Pers.Alliance = Data(4).Trim
                    Pers.LastMight = Integer.Parse(Data(5))
                    Pers.CurrentMight = Integer.Parse(Data(6))
                    Pers.IsActive = Boolean.Parse(Data(7))
                    Pers.IsFarmed = Boolean.Parse(Data(8))
                    Pers.AtWar = Boolean.Parse(Data(9))
                Else
                    Pers.Alliance = Data(3).Trim
                    Pers.LastMight = Integer.Parse(Data(4))
                    Pers.CurrentMight = Integer.Parse(Data(5))
                    Pers.IsActive = Boolean.Parse(Data(6))
                    Pers.IsFarmed = Boolean.Parse(Data(7))
                    Pers.AtWar = Boolean.Parse(Data(8))
                End If
                ' Pers is reused across lines. Add stores a copy, but a version 1 line leaves
                ' LastOnline as it was from the previous player.
                Players.Add(Pers)
            Loop
            Reader.Close()
        End If

        Reports = New List(Of Report)
        FilePath = My.Application.Info.DirectoryPath
        FileName = FilePath.TrimEnd("\") & "\" & CurrentRealm & ".reports"
        If IO.File.Exists(FileName) Then
            Reader = New IO.StreamReader(FileName)
            Dim newreport As New Report
            Dim fileversion As Short
            R = Reader.ReadLine
            Data = R.Split("|")
            fileversion = Integer.Parse(Data(Data.Length - 1))
            Do While Reader.EndOfStream = False
                R = Reader.ReadLine
                Data = R.Split("|")
                newreport.ReportNumber = Integer.Parse(Data(0))
                ' The integer is converted to the ReportType enum, with 0 for Scout and 1 for
                ' Attack.
                newreport.ReportType = Integer.Parse(Data(1))
                newreport.CityCords.X = Integer.Parse(Data(2))
                newreport.CityCords.Y = Integer.Parse(Data(3))
                newreport.ReportDate = DateTime.Parse(Data(4))
                newreport.Loot.Gold = Integer.Parse(Data(5))
                newreport.Loot.Ore = Integer.Parse(Data(6))
                newreport.Loot.Wood = Integer.Parse(Data(7))
                newreport.Loot.Food = Integer.Parse(Data(8))
                newreport.Loot.Stone = Integer.Parse(Data(9))
                ' Version 1 report files have no text field, so ReportText keeps whatever the
                ' reused variable last held.
                If fileversion >= 2 Then
                    newreport.ReportText = FromBase64(Data(10))
                End If
                Reports.Add(newreport)
            Loop
            Reader.Close()
            Reader.Dispose()
        End If

        Dim sorter As New Sorter(Of Report)
        sorter.SortString = "ReportDate"
        Reports.Sort(sorter)
        ' An empty or missing players file triggers a rebuild from the cities, which is then
        ' saved. Otherwise only the farmed flags are refreshed on the loaded players.
        If Players Is Nothing OrElse Players.Count = 0 Then
            ComputePeopleBeingFarmed()
            ComputePeople()
            SaveData()
        Else
            ComputePeopleBeingFarmed()
        End If
    End Sub
    ''' <summary>
    ''' Finds owners whose cities look farmed and flags the matching player records. The resulting
    ''' name list is sorted.
    ''' </summary>
    Public Sub ComputePeopleBeingFarmed()
        PeopleBeingFarmed = New List(Of String)
        For Each City As CityData In Citys
            ' A city counts when it is inactive, has more than 3 attacks and has an owner name of
            ' at least two characters. For example, an inactive city of "bob" with 4 attacks adds
            ' "BOB" once, while one with 3 attacks does not.
            If City.IsActive = False AndAlso City.NumAttacks > 3 AndAlso City.OwnerName IsNot Nothing AndAlso City.OwnerName.Length > 1 AndAlso PeopleBeingFarmed.Contains(City.OwnerName.ToUpper) = False Then
                PeopleBeingFarmed.Add(City.OwnerName.ToUpper)
                ' People is a structure, so the flag is set on a copy. The old entry is removed
                ' and the updated copy is added at the end of the list. Only the first name match
                ' is changed.
                For Each pers As People In Players
                    If pers.Name.ToUpper = City.OwnerName.ToUpper Then
                        Players.Remove(pers)
                        pers.IsFarmed = True
                        Players.Add(pers)
                        Exit For
                    End If
                Next
            End If
        Next
        PeopleBeingFarmed.Sort()
    End Sub
    ''' <summary>
    ''' Builds Players and ActivePlayers from Citys, but only when Players is empty. With players
    ''' already loaded, it just resets ActivePlayers to an empty list.
    ''' </summary>
    Public Sub ComputePeople()
        Dim foundplayer As Boolean
        Dim playerdate As DateTime
        Dim person As People

        ActivePlayers = New List(Of String)
        If Players Is Nothing OrElse Players.Count = 0 Then
            ' Computed first so PeopleBeingFarmed is filled before each new player's IsFarmed is
            ' set. Players is still empty at this point, so no records are flagged here.
            ComputePeopleBeingFarmed()
            For Each city As CityData In Citys
                foundplayer = False
                For Each pers As People In Players
                    ' Matching ignores case. Every city therefore needs a non-null OwnerName,
                    ' which LoadData gives each city it reads.
                    If pers.Name.ToUpper = city.OwnerName.ToUpper Then
                        person = pers
                        foundplayer = True
                        Exit For
                    End If
                Next
                If foundplayer = False Then
                    person = New People
                    person.Name = city.OwnerName
                    person.CurrentMight = city.Might
                    person.LastMight = city.LastMight
                    person.IsActive = city.IsActive
                    person.AtWar = False
                    ' A player's LastUpdated is the later of the city's last attack and last
                    ' scout. A scout after the last attack makes the scout time the value.
                    If city.LastAttack > city.LastScout Then
                        person.LastUpdated = city.LastAttack
                    Else
                        person.LastUpdated = city.LastScout
                    End If
                    If PeopleBeingFarmed IsNot Nothing AndAlso PeopleBeingFarmed.Count > 0 Then
                        If PeopleBeingFarmed.Contains(person.Name.ToUpper) = True Then
                            person.IsFarmed = True
                        Else
                            person.IsFarmed = False
                        End If
                    Else
                        person.IsFarmed = False
                    End If
                    Players.Add(person)
                Else
                    If city.LastAttack > city.LastScout Then
                        playerdate = city.LastAttack
                    Else
                        playerdate = city.LastScout
                    End If
                    ' A second city of the same owner replaces the player's data only if its
                    ' latest contact is newer. Otherwise the existing record is kept unchanged.
                    If playerdate > person.LastUpdated Then
                        Players.Remove(person)
                        person.Name = city.OwnerName
                        person.CurrentMight = city.Might
                        person.LastMight = city.LastMight
                        person.IsActive = city.IsActive
                        person.AtWar = False
                        If city.LastAttack > city.LastScout Then
                            person.LastUpdated = city.LastAttack
                        Else
                            person.LastUpdated = city.LastScout
                        End If
                        If PeopleBeingFarmed.Contains(person.Name.ToUpper) Then
                            person.IsFarmed = True
                        Else
                            person.IsFarmed = False
                        End If
                        Players.Add(person)
                    End If
                End If
                ' The check uses the record just created or updated. If the record was not
                ' replaced, it uses the existing one.
                If person.IsActive Then
                    ActivePlayers.Add(person.Name.ToUpper)
                End If
            Next
        End If
    End Sub
End Module
