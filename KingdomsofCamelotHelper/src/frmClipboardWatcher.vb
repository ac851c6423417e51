''' <summary>
''' Polls the clipboard on a timer, recognises copied game pages and folds what it finds into the
''' shared Players, Wilds, Citys and Reports lists. Timer1_Tick reads new clipboard text and hands
''' it to ParseReport, which tries wilderness, city profile, alliance summary and then battle report
''' layouts in that order, stopping at the first that matches. For battle reports ParseReport fills
''' the form-level report fields, and only then does SaveAttackData turn them into city and report
''' entries. Any result other than Unknown clears the clipboard, and Label2 and lblLastLocation show
''' the outcome.
''' </summary>
Public Class frmClipboardWatcher
    Private _AllowTools As Boolean
    ''' <summary>
    ''' Setting this resizes the form and shows or hides the map bot panel straight away through
    ''' SetInterface; the getter only returns the stored flag.
    ''' </summary>
    Property AllowTools() As Boolean
        Get
            Return _AllowTools
        End Get
        Set(ByVal value As Boolean)
            _AllowTools = value
            SetInterface()
        End Set
    End Property

    ''' <summary>
    ''' Counts timer ticks since new clipboard text was last read; it stops rising once it passes 4,
    ''' so it stays small.
    ''' </summary>
    Private HilightTime As Int16

    ''' <summary>
    ''' The fields below hold the results of the most recent parse. ParseReport zeroes the wild,
    ''' loot and building fields at the start of every call because the scout parser adds to the
    ''' building counts rather than setting them.
    ''' </summary>
    Public ReportNumber As Long
    Public ReportType As modMain.ReportType
    Public ReportedLoot As modMain.Loot
    Public Farms As modMain.Building
    Public Mines As modMain.Building
    Public Sawmills As modMain.Building
    Public Quarrys As modMain.Building
    Public ReportDate As DateTime
    ''' <summary>
    ''' Coordinates taken from a battle report; SaveAttackData uses them to find or create the
    ''' matching city and to stamp the saved report.
    ''' </summary>
    Public CityPoint As Point
    ''' <summary>
    ''' Resized on every attack report to exactly the number of troop rows found.
    ''' </summary>
    Public TroopData() As modMain.TroopData
    Public CityOwner As String
    Public WildData As modMain.WildData

    ''' <summary>
    ''' Result of ParseReport. Any value other than Unknown tells Timer1_Tick that the text was
    ''' used, so it clears the clipboard.
    ''' </summary>
    Public Enum ParseType
        Unknown
        Attack
        Scout
        WildSummary
        CitySummary
        AllianceSummary
    End Enum

    ''' <summary>
    ''' Both sizes keep the same height. The width 298 cuts the form off before the group box, which
    ''' starts at x 291, so hiding the panel also shrinks the window to the report area.
    ''' </summary>
    Private Sub SetInterface()
        Select Case _AllowTools
            Case True
                Me.Size = New System.Drawing.Size(664, 197)
                pnlMapBot.Visible = True
            Case False
                Me.Size = New System.Drawing.Size(298, 197)
                pnlMapBot.Visible = False
        End Select
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub frmClipboardWatcher_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        SetInterface()
    End Sub

    ''' <summary>
    ''' Map Bot: walks map X from txtMapX to txtMaxX on row txtMapY. For each tile the mouse is put on
    ''' the X box of the game's map view (the start offsets) and the pair is typed into the game: X,
    ''' Tab, Y and Enter. Between tiles it waits with Application.DoEvents, so Timer1 keeps reading
    ''' the pages that are copied meanwhile. Closing the window stops the walk.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim MapY As Integer = CInt(txtMapY.Value)
        ' Clicking Start took the keyboard; Alt+Tab hands it back to the game's window.
        SendKeys.SendWait("%{TAB}")
        For MapX As Integer = CInt(txtMapX.Value) To CInt(txtMaxX.Value)
            If Not Me.Visible Then Exit Sub
            Label2.Text = "Map Bot at " & MapX.ToString & " : " & MapY.ToString & ", stopping at " & txtMaxX.Value.ToString
            Label2.Refresh()
            Cursor.Position = New Point(CInt(txtXOffset.Value), CInt(txtYOffset.Value))
            SendKeys.SendWait(MapX.ToString & "{TAB}" & MapY.ToString & "{ENTER}")
            Dim NextTile As DateTime = Now.AddSeconds(2)
            Do While Now < NextTile
                Application.DoEvents()
            Loop
        Next
        Label2.Text = "Map Bot finished row " & MapY.ToString & "."
    End Sub

    ''' <summary>
    ''' Runs every 500 ms, as set in the designer, while the form is open. It reads the clipboard at
    ''' most once per tick and drives the status label's highlight and dot animation.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The cursor position shown under Current Mouse Location is updated before the busy check,
        ' so it refreshes on every tick.
        Label10.Text = Cursor.Position.ToString()
        ' Static flag kept across ticks. A tick that arrives while the previous one is still
        ' working, for instance when Application.DoEvents inside ParseReport pumps messages,
        ' returns at once instead of parsing the same text twice.
        Static IsBusy As Boolean = False
        If IsBusy Then Exit Sub     'dont call twice if something has the calls spaced apart.
        IsBusy = True
        Static ReportFound As Boolean = False
        ' Length of the last text parsed; only the length, not the content, decides whether the
        ' clipboard has changed.
        Static LastClipboard As Long

        Dim IsParsingNewData As Boolean = False
        If Clipboard.ContainsText Then
            Dim ClipboardText As String = Clipboard.GetText

            IsParsingNewData = True
            Label2.Text = "Reading Clipboard Data..."
            Refresh()
            ' Skips only when the previous parse found nothing and the length matches. After a
            ' successful parse the clipboard is cleared, so there is no text to compare on the
            ' next tick. A different text of the same length as an unrecognised one is therefore
            ' not parsed.
            If Not ReportFound AndAlso LastClipboard = ClipboardText.Length Then
                'dont parse the same data.
                IsParsingNewData = False
            Else
                Select Case ParseReport(ClipboardText)
                    Case Is <> ParseType.Unknown
                        Refresh()
                        ' Clearing stops the same report from being read again and leaves the
                        ' clipboard free for the next page.
                        Clipboard.Clear()
                        ReportFound = True
                    Case Else
                        ReportFound = False
                End Select

                LastClipboard = ClipboardText.Length
            End If
        End If

        ' For the first five idle ticks the orange highlight stays. From then on each idle tick
        ' appends a dot and makes the background transparent. Once the text ends in five dots it
        ' is reset: 'Found new wild.' gains four dots, and on the next tick becomes 'No new data
        ' found.' with one dot added.
        If IsParsingNewData = False Then
            If HilightTime > 4 Then
                If Label2.Text.Length > 10 And Label2.Text.EndsWith(".....") Then
                    Label2.Text = "No new data found."
                End If
                Label2.Text += "."
                Label2.BackColor = Color.Transparent
            Else
                HilightTime += 1
            End If
        Else
            ' New text was read this tick, so the idle count restarts and the label is
            ' highlighted.
            HilightTime = 0

            Label2.BackColor = Color.DarkOrange
        End If
        Label2.Refresh()

        IsBusy = False
    End Sub

    ''' <summary>
    ''' The wild, city and alliance paths update the shared lists themselves and return early.
    ''' Battle reports continue down through the coordinate, owner, date and number scans and end in
    ''' SaveAttackData. A failed wild or city match, or an exception inside those paths, falls
    ''' through to the next layout.
    ''' </summary>
    Private Function ParseReport(ByVal InString As String) As ParseType
        Dim match As System.Text.RegularExpressions.Match

        'Attempt to remove any previous report data.
        WildData.Cords.X = 0
        WildData.Cords.Y = 0
        WildData.WildType = ""
        WildData.NumAttacks = 0
        WildData.Owner = ""
        WildData.IsOwned = False
        WildData.Level = 0

        ReportedLoot.Food = 0
        ReportedLoot.Gold = 0
        ReportedLoot.Ore = 0
        ReportedLoot.Stone = 0
        ReportedLoot.Wood = 0

        ' Building counts are kept per level from 1 to 10 and are only ever incremented by the
        ' scout parser below, so all forty must start at zero.
        Farms.NumberOf1 = 0
        Farms.NumberOf2 = 0
        Farms.NumberOf3 = 0
        Farms.NumberOf4 = 0
        Farms.NumberOf5 = 0
        Farms.NumberOf6 = 0
        Farms.NumberOf7 = 0
        Farms.NumberOf8 = 0
        Farms.NumberOf9 = 0
        Farms.NumberOf10 = 0
        Mines.NumberOf1 = 0
        Mines.NumberOf2 = 0
        Mines.NumberOf3 = 0
        Mines.NumberOf4 = 0
        Mines.NumberOf5 = 0
        Mines.NumberOf6 = 0
        Mines.NumberOf7 = 0
        Mines.NumberOf8 = 0
        Mines.NumberOf9 = 0
        Mines.NumberOf10 = 0
        Quarrys.NumberOf1 = 0
        Quarrys.NumberOf2 = 0
        Quarrys.NumberOf3 = 0
        Quarrys.NumberOf4 = 0
        Quarrys.NumberOf5 = 0
        Quarrys.NumberOf6 = 0
        Quarrys.NumberOf7 = 0
        Quarrys.NumberOf8 = 0
        Quarrys.NumberOf9 = 0
        Quarrys.NumberOf10 = 0
        Sawmills.NumberOf1 = 0
        Sawmills.NumberOf2 = 0
        Sawmills.NumberOf3 = 0
        Sawmills.NumberOf4 = 0
        Sawmills.NumberOf5 = 0
        Sawmills.NumberOf6 = 0
        Sawmills.NumberOf7 = 0
        Sawmills.NumberOf8 = 0
        Sawmills.NumberOf9 = 0
        Sawmills.NumberOf10 = 0

        'Scan for wild data
        match = System.Text.RegularExpressions.Regex.Match(InString, "(?<IsWild>Wilderness) - (?<Type>.*?)\sLv\.(?<Level>\d*).*\n.*(Lord|Lady|Lady/Lord):\s*(?<Owner>[0-9a-zA-Z\-]*).*\n.*Might:\s*(?<Might>[\-\d]*).*\n.*Ti.*\n.*Alliance:\s*(?<Alliance>[0-9a-zA-Z\- ]*).*\n*Coordinates:\s*\((?<XCord>\d*),\s*(?<YCord>\d*)")  'Findmatches
        ' The pattern needs six consecutive lines: 'Wilderness - type Lv.n', a Lord or Lady line
        ' with the owner, Might, a line starting with Ti, Alliance, and then 'Coordinates: (x,
        ' y)'. Owner captures only letters, digits and hyphens, and Alliance also allows spaces,
        ' so other characters end the capture.
        Try
            If match.Success Then  'We found a wild
                WildData.Cords.X = match.Groups("XCord").Value
                WildData.Cords.Y = match.Groups("YCord").Value
                WildData.Owner = match.Groups("Owner").Value
                WildData.Level = match.Groups("Level").Value
                WildData.WildType = match.Groups("Type").Value
                WildData.LastUpdated = Now
                ' A captured owner made only of hyphens or blanks, such as '---', becomes an empty
                ' string, which then skips the player update below.
                If WildData.Owner.Replace("-", "").Trim.Length = 0 Then WildData.Owner = ""   'dont store owner information if it isnt owned
                'Update the last data found section.
                Me.lblLastLocation.Text = WildData.Cords.X.ToString & " : " & WildData.Cords.Y.ToString
                Dim bPlayerFound As Boolean = False
                If WildData.Owner.Length > 0 Then  'do not look for the wild information in the player list as wild animals are moving targets.
                    For Each player As People In Players
                        If player.Name.ToUpper = WildData.Owner.ToUpper Then   'update player information
                            ' A listed owner is never added again. Only a changed alliance or
                            ' might counts as an update. The entry is removed and re-added, which
                            ' moves it to the end of Players, and the loop exits straight after so
                            ' the changed list is not enumerated further.
                            bPlayerFound = True
                            If player.Alliance.ToUpper <> match.Groups("Alliance").Value.ToUpper OrElse player.CurrentMight <> match.Groups("Might").Value Then
                                Players.Remove(player)
                                player.Alliance = match.Groups("Alliance").Value
                                ' The old might is copied to LastMight only when the might really
                                ' changed, so a change of alliance alone leaves LastMight
                                ' untouched.
                                If player.CurrentMight <> match.Groups("Might").Value Then
                                    player.LastMight = player.CurrentMight
                                    player.CurrentMight = match.Groups("Might").Value
                                End If
                                Players.Add(player)
                                bPlayerFound = True
                                Exit For
                            End If
                        End If
                    Next
                    If Not bPlayerFound Then

                        ' A newly seen owner starts as inactive, not farmed and not at war.
                        Dim newPlayer As New People
                        newPlayer.Alliance = match.Groups("Alliance").Value
                        newPlayer.CurrentMight = match.Groups("Might").Value
                        newPlayer.IsFarmed = False
                        newPlayer.IsActive = False
                        newPlayer.LastUpdated = Now()
                        newPlayer.AtWar = False
                        newPlayer.Name = match.Groups("Owner").Value
                        Players.Add(newPlayer)
                    End If
                End If
                ' Update the list of wilds
                Dim FoundWild As Boolean = False
                ' Wilds are matched by coordinates. The same spot with a different owner replaces
                ' the entry and returns WildSummary. The same owner sets FoundWild and stops the
                ' loop.
                For Each currentWild As modMain.WildData In Wilds
                    If currentWild.Cords = WildData.Cords Then
                        If currentWild.Owner.ToUpper <> WildData.Owner.ToUpper Then   'finished updating.
                            Label2.Text = "Found existing wild with new owner."
                            Wilds.Remove(currentWild)
                            WildData.LastUpdated = Now()
                            Wilds.Add(WildData)
                            Return ParseType.WildSummary
                        Else
                            Label2.Text = "Found existing wild data. No update detected."
                            FoundWild = True
                            Exit For 'We have this wild listed already.
                        End If
                    End If
                Next
                If Not FoundWild Then
                    Label2.Text = "Found new wild."
                    WildData.LastUpdated = Now
                    Wilds.Add(WildData)
                    Return ParseType.WildSummary
                End If
                ' Reached only when the wild is already listed with the same owner. Returning
                ' Unknown keeps the clipboard, and the stored length stops it from being parsed
                ' again.
                Return ParseType.Unknown
            End If
        Catch ex As Exception
            ' An exception while filling the wild, such as a capture that will not convert to a
            ' number, lets pending window messages run and then falls through to the city profile
            ' check.
            Application.DoEvents()
        End Try
        'Scan for a basic city summary
        match = System.Text.RegularExpressions.Regex.Match(InString, "Profile\s*\n*(Lady|Lord)\s*(?<OwnerName>\w*).*\n*Might:\s*(?<Might>\d*).*\n*Title:.*\n*Alliance:\s*(?<Alliance>[0-9a-zA-Z\- ]*).*\n*Status:\s*(?<Status>[0-9a-zA-Z\- ]*).*\n*City:\s*(?<CityName>[0-9a-zA-Z\- ]*).*\nCoordinates:\s*\((?<XCord>\d*)\s*,\s*(?<YCord>\d*)")

        ' Profile pattern: 'Profile', a Lady or Lord line with a one-word name, then Might, Title,
        ' Alliance, Status, City and Coordinates in that order.
        Try
            If match.Success Then   'We found a single city, which could be our own,  or a enemy we are scouting. 
                Dim SingleCity As New CityData
                SingleCity.CityCords.X = match.Groups("XCord").Value
                SingleCity.CityCords.Y = match.Groups("YCord").Value
                SingleCity.CityName = match.Groups("CityName").Value
                SingleCity.Might = match.Groups("Might").Value
                SingleCity.OwnerName = match.Groups("OwnerName").Value
                ' Each value is stripped of stray CR, LF and surrounding whitespace, so names
                ' compare equal to ones captured from other pages.
                SingleCity.OwnerName = SingleCity.OwnerName.Trim(vbCr)
                SingleCity.OwnerName = SingleCity.OwnerName.Trim(vbLf)
                SingleCity.OwnerName = SingleCity.OwnerName.Trim()
                SingleCity.CityName = SingleCity.CityName.Trim(vbCr)
                SingleCity.CityName = SingleCity.CityName.Trim(vbLf)
                SingleCity.CityName = SingleCity.CityName.Trim()
                'Update the last data found section.
                Me.lblLastLocation.Text = SingleCity.CityCords.X.ToString & " : " & SingleCity.CityCords.Y.ToString

                ' Same player update as the wild path: only a different alliance or might removes,
                ' edits and re-adds the entry.
                Dim bPlayerFound As Boolean = False
                For Each player As People In Players
                    If player.Name.ToUpper = SingleCity.OwnerName.ToUpper Then   'update player info
                        bPlayerFound = True
                        If player.Alliance.ToUpper <> match.Groups("Alliance").Value.ToUpper OrElse player.CurrentMight <> match.Groups("Might").Value Then
                            Players.Remove(player)
                            player.Alliance = match.Groups("Alliance").Value
                            If player.CurrentMight <> match.Groups("Might").Value Then
                                player.LastMight = player.CurrentMight
                                player.CurrentMight = match.Groups("Might").Value
                            End If
                            Players.Add(player)
                            bPlayerFound = True
                            Exit For
                        End If
                    End If
                Next
                If Not bPlayerFound Then

                    Dim newPlayer As New People
                    newPlayer.Alliance = match.Groups("Alliance").Value
                    newPlayer.CurrentMight = match.Groups("Might").Value
                    newPlayer.IsFarmed = False
                    newPlayer.IsActive = False
                    newPlayer.LastUpdated = Now()
                    newPlayer.AtWar = False
                    newPlayer.Name = match.Groups("OwnerName").Value
                    Players.Add(newPlayer)
                End If
                ' Update the list of citys
                Dim FoundCity As Boolean = False
                ' A city already at these coordinates is removed and re-added with the new owner.
                ' Its old might moves to LastMight only if the might changed. The loop exits right
                ' after the list is changed.
                For Each currentCity As CityData In Citys
                    If SingleCity.CityCords = currentCity.CityCords Then
                        Citys.Remove(currentCity)
                        If SingleCity.Might <> currentCity.Might Then
                            currentCity.LastMight = currentCity.Might
                            currentCity.Might = SingleCity.Might
                        End If
                        currentCity.OwnerName = SingleCity.OwnerName
                        Citys.Add(currentCity)
                        Label2.Text = "Updated might of existing city."
                        FoundCity = True
                        Exit For 'We have this city listed already.
                    End If
                Next
                ' A new city starts with no attacks or scouts. Its last attack and scout times are
                ' set to the value of the midnight-only date literal.
                If FoundCity = False Then
                    SingleCity.LastAttack = #12:00:00 AM#
                    SingleCity.LastScout = #12:00:00 AM#
                    SingleCity.LastMight = 0
                    SingleCity.NumAttacks = 0
                    SingleCity.NumScouts = 0
                    SingleCity.IsActive = False
                    SingleCity.ScoutOrAttackSent = False
                    Citys.Add(SingleCity)
                    Label2.Text = "New city added."
                End If

                ' Returns CitySummary whether the city was new or only updated.
                Return ParseType.CitySummary
            End If
        Catch ex As Exception
            ' An exception here also falls through, this time to the alliance summary check.
            Application.DoEvents()
        End Try

        ' Matches one alliance member row: Lady or Lord and a name, then rank, might and a block
        ' of '(x,y)' pairs. Each column is separated by at least three whitespace characters, such
        ' as tabs or newlines.
        match = System.Text.RegularExpressions.Regex.Match(InString, "(Lady|Lord)\s*(?<Name>\w*)[\n\t\s]{3,}(?<Rank>\d*)[\n\t\s]{3,}(?<Might>\d*)[\n\t\s]{3,}(?<Cities>[\d\(\)\n\,\s]*)")
        Try
            If match.Success Then
                ' Each pass handles one member row and moves on with NextMatch; the loop ends when
                ' no more rows match.
                While match.Success   'While there are additional matches

                    ' The alliance name is taken from the first line of the whole clipboard text,
                    ' so every member gets the same one. Text with no CRLF makes Substring throw,
                    ' and the empty Catch below turns that into a fall-through to the battle
                    ' report scans.
                    Dim strAlliance As String = InString.Substring(0, InString.IndexOf(vbCrLf))
                    strAlliance = strAlliance.TrimEnd(vbCr)
                    strAlliance = strAlliance.TrimEnd(vbLf)
                    strAlliance = strAlliance.Trim()
                    'get the players name and info.

                    Dim bPlayerFound As Boolean = False
                    For Each player As People In Players
                        If player.Name.ToUpper = match.Groups("Name").Value.ToUpper Then   'update player info
                            bPlayerFound = True
                            If player.Alliance.ToUpper <> strAlliance OrElse player.CurrentMight <> match.Groups("Might").Value Then
                                Players.Remove(player)
                                player.Alliance = strAlliance
                                If player.CurrentMight <> match.Groups("Might").Value Then
                                    player.LastMight = player.CurrentMight
                                    player.CurrentMight = match.Groups("Might").Value
                                End If
                                Players.Add(player)
                                bPlayerFound = True
                                Exit For
                            End If
                        End If
                    Next
                    If Not bPlayerFound Then
                        Dim newPlayer As New People
                        newPlayer.Alliance = strAlliance
                        newPlayer.CurrentMight = match.Groups("Might").Value
                        newPlayer.IsFarmed = False
                        newPlayer.IsActive = False
                        newPlayer.LastUpdated = Now()
                        newPlayer.AtWar = False
                        newPlayer.Name = match.Groups("Name").Value
                        Players.Add(newPlayer)
                    End If

                    ' Pulls every '(x,y)' pair out of the member's cities block; the pattern
                    ' allows no space after the comma. For '(120,45) (300,610)' this gives two
                    ' cities, 120:45 and 300:610, each recorded with the member's might.
                    Dim cityMatch As System.Text.RegularExpressions.Match = System.Text.RegularExpressions.Regex.Match(match.Groups("Cities").Value, "\((?<XLoc>\d*)\,(?<YLoc>\d*)\)")
                    While cityMatch.Success
                        Dim city As New CityData()
                        city.OwnerName = match.Groups("Name").Value
                        city.Might = match.Groups("Might").Value
                        city.CityCords.X = cityMatch.Groups("XLoc").Value
                        city.CityCords.Y = cityMatch.Groups("YLoc").Value

                        Dim bCityFound As Boolean = False
                        For Each Thiscity As CityData In Citys
                            ' An existing city at the same coordinates is removed, updated and
                            ' re-added instead of being listed twice, and the loop exits right
                            ' after.
                            If city.CityCords = Thiscity.CityCords Then
                                Citys.Remove(Thiscity)
                                If city.Might <> Thiscity.Might Then
                                    Thiscity.LastMight = Thiscity.Might
                                    Thiscity.Might = city.Might
                                End If
                                Thiscity.OwnerName = city.OwnerName
                                Citys.Add(Thiscity)
                                bCityFound = True
                                Exit For
                            End If
                        Next
                        If Not bCityFound Then
                            city.LastAttack = #12:00:00 AM#
                            city.LastScout = #12:00:00 AM#
                            city.LastMight = 0
                            city.NumAttacks = 0
                            city.NumScouts = 0
                            city.IsActive = False
                            city.ScoutOrAttackSent = False
                            Citys.Add(city)
                        End If

                        cityMatch = cityMatch.NextMatch()
                    End While

                    match = match.NextMatch()   'move to the next match in the chain
                End While
                ' Set only after every member row has been processed.
                Label2.Text = "Parsed Alliance Summary Page."
                Return ParseType.AllianceSummary
            End If   'No more matches to process
        Catch ex As Exception
        End Try

        'Scan for city points
        match = System.Text.RegularExpressions.Regex.Match(InString, "\(\d+,\d+\)")
        ' From here on the text is treated as a battle report. The first '(digits,digits)' pair
        ' anywhere in the text is taken as the target: '(312,87)' splits into '(312' and '87)',
        ' and trimming the brackets gives 312 and 87. If no pair is found the conversion fails and
        ' the method stops with Unknown.
        Try
            CityPoint.X = match.Value.Split(",")(0).TrimStart("(")
        Catch ex As Exception
            CityPoint.X = 0
            Label2.Text = "Could not find the X point for this city. Please correct."
            Return ParseType.Unknown
        End Try

        Try
            ' The Y part is whatever follows the first comma of the matched pair.
            CityPoint.Y = match.Value.Split(",")(1).TrimEnd(")")
        Catch
            CityPoint.Y = 0
            Label2.Text = "Could not find the Y point for this city. Please correct."
            Return ParseType.Unknown
        End Try
        Me.lblLastLocation.Text = CityPoint.X.ToString & " : " & CityPoint.Y.ToString  'update last location ui

        'Scan for city owner 
        match = System.Text.RegularExpressions.Regex.Match(InString, "Defenders\s\((?<Name>[a-zA-Z0-9].*)\)")
        ' The owner is the text inside 'Defenders (...)'. Because .* is greedy, the capture runs
        ' to the last ')' on that line.
        Try
            CityOwner = match.Groups(1).Value
        Catch ex As Exception
            CityOwner = ""
            Label2.Text = "Could not find the owner for this city. Please correct."
            Return ParseType.Unknown
        End Try

        'Scan for the reports day and time
        match = System.Text.RegularExpressions.Regex.Match(InString, "\n(?<Month>[a-zA-Z]{3})\s(?<Day>\d{1,2}),\s(?<Hour>\d{2}):(?<Minute>\d{2})\s(?<AMPM>\wM)")
        Try
            ' The report shows month, day and time but no year, so the current year is inserted
            ' after the comma. 'Mar 5, 10:42 PM' is parsed as 'Mar 5,' plus the current year plus
            ' ' 10:42 PM', using the current culture.
            ReportDate = DateTime.Parse(match.Value.Replace(",", "," & Now.Year.ToString))
        Catch ex As Exception
            CityOwner = ""
            Label2.Text = "Unknown information detected."
            Return ParseType.Unknown
        End Try

        'Scan for the reports number.
        match = System.Text.RegularExpressions.Regex.Match(InString, "Report\sNo:\s+(\d+)")
        ' The number is checked against the saved Reports before anything is recorded. Copying the
        ' same report twice therefore changes nothing, returns Unknown and leaves the clipboard in
        ' place.
        Try
            ReportNumber = Double.Parse(match.Groups(1).Value)
        Catch ex As Exception
            Label2.Text = "Unknown information detected."
            Return ParseType.Unknown
        End Try
        For Each rep As Report In Reports
            If rep.ReportNumber = ReportNumber Then
                Label2.Text = "Report:" & ReportNumber.ToString & " has already been entered. Skipping."
                Return ParseType.Unknown
            End If
        Next

        'Scan attacks for troop losses 
        'Scan attacks for loot taken  -- loot is reported as all or nothing even though KoC may only take a percentage.
        If InString.Contains("Scouting Report") Or InString.Contains("Scouting Failed") Then
            ' Scout text is recognised only by the 'Scouting Report' or 'Scouting Failed' phrases;
            ' anything else that reaches this point is handled as an attack.
            ReportType = modMain.ReportType.Scout
            ' Matches a word followed by numbers, commas and whitespace. Building rows list one
            ' level per building: 'Farm 10, 9, 9' splits into '10', ' 9' and ' 9', adding one to
            ' NumberOf10 and two to NumberOf9. Levels outside 1 to 10 are ignored.
            match = System.Text.RegularExpressions.Regex.Match(InString, "(?<Name>[a-zA-Z]+)\s+(?<Data>[0-9,\s]+)")
            While match.Success
                Dim Name As String = match.Groups(1).Value
                Dim Data = match.Groups(2).Value
                Dim Amounts() As String = Data.Split(",")

                Select Case Name.ToUpper
                    Case "FARM"
                        For Each SubItem As String In Amounts
                            Select Case SubItem.Trim
                                Case "10" : Farms.NumberOf10 += 1
                                Case "9" : Farms.NumberOf9 += 1
                                Case "8" : Farms.NumberOf8 += 1
                                Case "7" : Farms.NumberOf7 += 1
                                Case "6" : Farms.NumberOf6 += 1
                                Case "5" : Farms.NumberOf5 += 1
                                Case "4" : Farms.NumberOf4 += 1
                                Case "3" : Farms.NumberOf3 += 1
                                Case "2" : Farms.NumberOf2 += 1
                                Case "1" : Farms.NumberOf1 += 1
                            End Select
                        Next
                    Case "SAWMILL"
                        For Each SubItem As String In Amounts
                            Select Case SubItem.Trim
                                Case "10" : Sawmills.NumberOf10 += 1
                                Case "9" : Sawmills.NumberOf9 += 1
                                Case "8" : Sawmills.NumberOf8 += 1
                                Case "7" : Sawmills.NumberOf7 += 1
                                Case "6" : Sawmills.NumberOf6 += 1
                                Case "5" : Sawmills.NumberOf5 += 1
                                Case "4" : Sawmills.NumberOf4 += 1
                                Case "3" : Sawmills.NumberOf3 += 1
                                Case "2" : Sawmills.NumberOf2 += 1
                                Case "1" : Sawmills.NumberOf1 += 1
                            End Select
                        Next
                    Case "QUARRY"
                        For Each SubItem As String In Amounts
                            Select Case SubItem.Trim
                                Case "10" : Quarrys.NumberOf10 += 1
                                Case "9" : Quarrys.NumberOf9 += 1
                                Case "8" : Quarrys.NumberOf8 += 1
                                Case "7" : Quarrys.NumberOf7 += 1
                                Case "6" : Quarrys.NumberOf6 += 1
                                Case "5" : Quarrys.NumberOf5 += 1
                                Case "4" : Quarrys.NumberOf4 += 1
                                Case "3" : Quarrys.NumberOf3 += 1
                                Case "2" : Quarrys.NumberOf2 += 1
                                Case "1" : Quarrys.NumberOf1 += 1
                            End Select
                        Next
                    Case "MINE"
                        For Each SubItem As String In Amounts
                            Select Case SubItem.Trim
                                Case "10" : Mines.NumberOf10 += 1
                                Case "9" : Mines.NumberOf9 += 1
                                Case "8" : Mines.NumberOf8 += 1
                                Case "7" : Mines.NumberOf7 += 1
                                Case "6" : Mines.NumberOf6 += 1
                                Case "5" : Mines.NumberOf5 += 1
                                Case "4" : Mines.NumberOf4 += 1
                                Case "3" : Mines.NumberOf3 += 1
                                Case "2" : Mines.NumberOf2 += 1
                                Case "1" : Mines.NumberOf1 += 1
                            End Select
                        Next
                    ' Resource rows parse the whole captured run, so 'Gold 12,500' gives 12500
                    ' where the comma is the group separator. A figure that will not parse is
                    ' stored as zero and the scan continues.
                    Case "ORE" : Try : ReportedLoot.Ore = Double.Parse(Data) : Catch : ReportedLoot.Ore = 0 : End Try
                    Case "WOOD" : Try : ReportedLoot.Wood = Double.Parse(Data) : Catch : ReportedLoot.Wood = 0 : End Try
                    Case "GOLD" : Try : ReportedLoot.Gold = Double.Parse(Data) : Catch : ReportedLoot.Gold = 0 : End Try
                    Case "FOOD" : Try : ReportedLoot.Food = Double.Parse(Data) : Catch : ReportedLoot.Food = 0 : End Try
                    Case "STONE" : Try : ReportedLoot.Stone = Double.Parse(Data) : Catch : ReportedLoot.Stone = 0 : End Try
                End Select
                match = match.NextMatch
            End While
        Else
            ReportType = modMain.ReportType.Attack
            ' Troop rows are a name with before and after counts: 'Archers 500 320' gives Name
            ' Archers, BeforeValue 500 and AfterValue 320.
            match = System.Text.RegularExpressions.Regex.Match(InString, "(?<Name>[a-zA-Z]+)\s+(?<Before>[0-9]+)\s+(?<After>[0-9]+)")
            ' ReDim with 20 gives 21 slots, indexes 0 to 20, and it grows by one for each row
            ' past them. The ReDim Preserve below trims the array to the rows found, and with no
            ' rows Counter - 1 is -1, which leaves an empty array.
            ReDim TroopData(20)
            Dim Counter As Int16 = 0
            While match.Success
                If Counter > UBound(TroopData) Then ReDim Preserve TroopData(Counter)
                TroopData(Counter).Name = match.Groups(1).Value
                TroopData(Counter).BeforeValue = match.Groups(2).Value
                TroopData(Counter).AfterValue = match.Groups(3).Value
                match = match.NextMatch
                Counter += 1
            End While
            ReDim Preserve TroopData(Counter - 1)

            'Search for loot.
            match = System.Text.RegularExpressions.Regex.Match(InString, "(?<Name>[a-zA-Z]+):\s+(?<Amount>[0-9,]+)")  'Match property for resources
            ' Loot lines use 'Name: amount'; 'Food: 3,200' sets Food to 3200. Labelled lines other
            ' than the five resources are ignored.
            While match.Success
                Dim Name As String = match.Groups(1).Value
                Dim Data = match.Groups(2).Value
                Select Case Name.ToUpper
                    Case "ORE" : ReportedLoot.Ore = Double.Parse(Data)
                    Case "WOOD" : ReportedLoot.Wood = Double.Parse(Data)
                    Case "GOLD" : ReportedLoot.Gold = Double.Parse(Data)
                    Case "FOOD" : ReportedLoot.Food = Double.Parse(Data)
                    Case "STONE" : ReportedLoot.Stone = Double.Parse(Data)
                End Select

                match = match.NextMatch
            End While
        End If
        'save the report in the program
        SaveAttackData(InString)  'this is the original report text before removing cr and lf.

        ' The message names the saved report type, and the matching ParseType goes back to the
        ' timer so that it clears the clipboard.
        Select Case ReportType
            Case modMain.ReportType.Attack
                Label2.Text = "Attack report # " & ReportNumber.ToString & " saved."
                Return ParseType.Attack
            Case modMain.ReportType.Scout
                Label2.Text = "Scout report # " & ReportNumber.ToString & " saved."
                Return ParseType.Scout
        End Select

    End Function

    ''' <summary>
    ''' Records a battle report against its target city. It finds or creates the city at CityPoint,
    ''' raises its attack or scout count and time, puts it back into Citys, then adds a Report
    ''' unless one with the same number exists. ParseReport must set CityPoint, ReportType,
    ''' ReportDate, ReportNumber, CityOwner and ReportedLoot before this runs.
    ''' </summary>
    Private Sub SaveAttackData(ByVal ReportText As String)
        Dim lCity As New CityData
        Dim bCityFound As Boolean = False

        For Each thisCity As CityData In Citys
            If thisCity.CityCords = CityPoint Then
                lCity = thisCity
                bCityFound = True
                Exit For
            End If
        Next
        ' A city not seen before starts as a fresh CityData with only its coordinates set.
        If Not bCityFound Then
            lCity = New CityData
            lCity.CityCords = CityPoint
        End If


        Select Case ReportType
            Case modMain.ReportType.Attack
                lCity.LastAttack = ReportDate
                lCity.NumAttacks = lCity.NumAttacks + 1
            Case modMain.ReportType.Scout

                lCity.LastScout = ReportDate
                lCity.NumScouts += 1
        End Select
        ' Any pending sent flag is cleared now that a report for this city has arrived.
        lCity.DateAttackSent = #12:00:00 AM#
        lCity.ScoutOrAttackSent = False
        ' The owner from the Defenders line is used only when the city has none, so a known owner
        ' is not overwritten here.
        If lCity.OwnerName Is Nothing OrElse lCity.OwnerName.Length = 0 Then
            If CityOwner.Length > 0 Then
                lCity.OwnerName = CityOwner
            End If
        End If

        ' An existing city is replaced by removing the entry with the same coordinates and adding
        ' the updated one, which moves it to the end of Citys.
        If bCityFound = False Then
            Citys.Add(lCity)
        Else
            For Each OldCity As CityData In Citys
                If OldCity.CityCords = CityPoint Then
                    Citys.Remove(OldCity)
                    Exit For
                End If
            Next
            Citys.Add(lCity)
        End If

        'update the reports list
        bCityFound = False
        'check if the report is already entered.
        For Each rep As Report In Reports
            ' bCityFound is reused here to mean that this report number is already saved.
            If rep.ReportNumber = ReportNumber Then
                bCityFound = True
                Label2.Text = "Report already entered."
                Exit Sub
            End If
        Next
        If Not bCityFound Then

            ' The saved report keeps the full clipboard text together with its type, number,
            ' coordinates, date and loot.
            Dim CurrentReport As New Report
            CurrentReport.ReportType = ReportType
            CurrentReport.ReportNumber = ReportNumber
            CurrentReport.CityCords = CityPoint
            CurrentReport.ReportDate = ReportDate
            CurrentReport.Loot = ReportedLoot
            CurrentReport.ReportText = ReportText
            Reports.Add(CurrentReport)

            If ReportType = modMain.ReportType.Scout Then
                Label2.Text &= "Scout report against " & CityPoint.ToString & " recorded."
            End If
        End If

    End Sub

    Private Sub SaveWildSummary()
    End Sub

    Private Sub txtMapX_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMapX.ValueChanged
        ' Keeps the stop X at or after the start X. When the start passes the stop, the stop moves
        ' to start plus 50, capped at 749: a start of 100 gives 150, and a start of 720 gives 749.
        If txtMaxX.Value < txtMapX.Value Then
            txtMaxX.Value = Math.Min(txtMapX.Value + 50, 749)
        End If
    End Sub

End Class
