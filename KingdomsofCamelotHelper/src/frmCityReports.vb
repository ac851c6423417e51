''' <summary>
''' Shows the reports for one city taken from the parent listing's ListView1, using the shared
''' Reports and Citys collections. ConnectToItem must run first, since it sets LastIndex, and every
''' menu action reads the city coordinates back from the parent row at that index. ParentListing
''' must be set before the form is used or closed, because it is used without a null check.
''' </summary>
Public Class frmCityReports

    ''' <summary>
    ''' Supplies the parent ListView1, whose rows hold X in SubItems(1), Y in SubItems(2) and might
    ''' in SubItems(5), plus StoreCityReportLocation and RefreshGroupCounts.
    ''' </summary>
    Public ParentListing As frmCityListing
    ''' <summary>
    ''' Index of the shown city in ParentListing.ListView1, set by ConnectToItem; the next and
    ''' previous searches move it step by step and restore it when nothing matches.
    ''' </summary>
    Private LastIndex As Integer

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        Me.TopMost = CheckBox1.Checked

    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        ListView1.ShowGroups = CheckBox2.Checked

    End Sub

    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        ' Static, so it keeps the last clicked header between clicks; its text carries a
        ' two-character marker that must be stripped before another is added.
        Static OldColumn As ColumnHeader

        Try
            ' Get the new sorting column.
            Dim new_sorting_column As ColumnHeader = sender.Columns(e.Column)

            ' SortOrder.None stands for the first click on a column (marker "> ") and Ascending
            ' for the second (marker "< "); how each order sorts is left to ListViewComparer.
            Dim order As SortOrder

            ' Figure out the new sorting order.
            If OldColumn Is Nothing Then
                ' New column. Sort ascending.
                order = SortOrder.None
            Else
                ' See if this is the same column.
                If new_sorting_column.Equals(OldColumn) Then
                    ' Same column. Switch the sort order.
                    If OldColumn.Text.StartsWith("> ") Then
                        ' Example: clicking Gold gives "> Gold" and None; clicking Gold again
                        ' finds "> ", so it shows "< Gold" with Ascending; a third click finds "<
                        ' " and goes back to "> Gold" with None.
                        order = SortOrder.Ascending
                    Else
                        order = SortOrder.None
                    End If
                Else
                    ' New column. Sort ascending.
                    order = SortOrder.None
                End If

                'Remove old sort order from text
                OldColumn.Text = OldColumn.Text.Substring(2)
            End If

            ' Save the new sorting column.
            OldColumn = new_sorting_column

            ' Display the new sort order.
            If order = SortOrder.None Then
                OldColumn.Text = "> " & OldColumn.Text
            Else
                OldColumn.Text = "< " & OldColumn.Text
            End If

            ' Create a comparer.
            Dim lvwColumnSorter As ListViewComparer = New ListViewComparer(e.Column, order)

            ' One entry per column in designer order (Type, Date, Gold, Ore, Food, Wood, Stone);
            ' adding a column means growing both arrays to match.
            lvwColumnSorter.NumericFields = New Boolean() {False, False, True, True, True, True, True}
            lvwColumnSorter.DateFields = New Boolean() {False, True, False, False, False, False, False}

            ' Set the ListViewItemSorter property to a new ListViewItemComparer
            ' object. Setting this property immediately sorts the
            ' ListView using the ListViewItemComparer object.
            sender.ListViewItemSorter = lvwColumnSorter
            ' sender is used late-bound as the ListView, so the whole block sits in Try to report
            ' failures instead of crashing.
            sender.Sort()

        Catch ex As Exception
            MsgBox("Failed to sort items. Description=" & ex.Message & vbNewLine & "Stack: " & ex.StackTrace)
        End Try
    End Sub

    Private Sub frmCityReports_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Saves the window position and size to the parent listing, so ParentListing must still be
        ' set when the form closes.
        ParentListing.StoreCityReportLocation(Me.Top, Me.Left, Me.Width, Me.Height)
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' Double-clicks with no selection or several selected rows are ignored without a message.
        If ListView1.SelectedItems.Count <> 1 Then Exit Sub
        ' Only report rows carry a "R:" tag (set in ConnectToItem); summary rows such as Status,
        ' Might, Total Looted and Production have no tag and fall through to the message below.
        If ListView1.SelectedItems(0).Tag IsNot Nothing AndAlso ListView1.SelectedItems(0).Tag.ToString.StartsWith("R:") Then
            Dim RepNo As Integer = Long.Parse(ListView1.SelectedItems(0).Tag.ToString.Substring(2))
            ' Searches the shared Reports list for the first report with the tagged number.
            For Each r As Report In Reports
                If r.ReportNumber = RepNo Then
                    Dim rd As New frmReportText
                    rd.TopMost = True
                    rd.Text = "Report # " & RepNo.ToString & " - " & r.ReportDate.ToShortDateString & " " & r.ReportDate.ToShortTimeString
                    rd.Show()
                    rd.RichTextBox1.Text = r.ReportText
                    ' Leaving here is what keeps the not-found message from showing after a report
                    ' window was opened.
                    Exit Sub
                End If
            Next r
        End If

        MsgBox("Report text could not be found for the selected report.")
    End Sub

    ''' <summary>
    ''' Rebuilds the list for the parent row at Index: two general rows, one row per matching
    ''' report, a looted total and, when two scout reports exist, an hourly production estimate; the
    ''' newest scout text goes to the lower panel.
    ''' </summary>
    Sub ConnectToItem(ByVal Index As Integer)
        LastIndex = Index

        ' The first argument is the group key that the later ListView1.Groups("...") lookups use,
        ' so keys and lookups must match.
        Dim g As New ListViewGroup("General", "General Details")
        Dim gar As New ListViewGroup("Attack", "Attack Reports")
        Dim gsr As New ListViewGroup("Scout", "Scouting Reports")
        Dim ger As New ListViewGroup("Estimates", "System Estimations")

        ListView1.Items.Clear()
        ListView1.Groups.Clear()
        ListView1.Groups.Add(g)
        ListView1.Groups.Add(gar)
        ListView1.Groups.Add(gsr)
        ListView1.Groups.Add(ger)

        Dim LastScoutReportLoot As New Loot
        Dim LastScoutReportLootEstimated As New Loot
        ' Nothing gives DateTime.MinValue here, so the first matching report is always later than
        ' both dates.
        Dim LastScoutReportDate As DateTime = Nothing
        Dim NextScoutReportDate As DateTime = Nothing
        Dim LastScoutReportNumber As Long
        Dim NextScoutReportNumber As Long
        Dim NextScoutReportLoot As New Loot
        Dim TotalLoot As New Loot
        Dim LastScoutReportText As String
        Dim CitySearch As New Point
        ' Integer.Parse throws if the parent row's coordinate cells are not whole numbers; this
        ' method has no Try.
        CitySearch.X = Integer.Parse(ParentListing.ListView1.Items.Item(Index).SubItems(1).Text)
        CitySearch.Y = Integer.Parse(ParentListing.ListView1.Items.Item(Index).SubItems(2).Text)
        Me.Text = "City Report for " & CitySearch.ToString

        Dim lvi As ListViewItem

        'City Status
        lvi = New ListViewItem("Status")
        lvi.Group = ListView1.Groups("General")
        ' The city's status is the header of the group its parent row sits in.
        lvi.SubItems.Add(ParentListing.ListView1.Items.Item(Index).Group.Header)
        ListView1.Items.Add(lvi)

        'Might
        lvi = New ListViewItem("Might")
        lvi.Group = ListView1.Groups("General")
        lvi.SubItems.Add(ParentListing.ListView1.Items.Item(Index).SubItems(5).Text)
        ListView1.Items.Add(lvi)

        'Do City Reports
        For Each R As Report In Reports
            If R.CityCords = CitySearch Then
                Select Case R.ReportType
                    Case ReportType.Attack
                        lvi = New ListViewItem("Attack")
                        lvi.Group = ListView1.Groups("Attack")
                        ' Food is left out of both colour tests: a sum of gold, ore, wood and
                        ' stone above 100,000 is dark green and zero or less is red.
                        If R.Loot.Gold + R.Loot.Ore + R.Loot.Wood + R.Loot.Stone > 100000 Then lvi.ForeColor = Color.DarkGreen
                        If R.Loot.Gold + R.Loot.Ore + R.Loot.Wood + R.Loot.Stone <= 0 Then lvi.ForeColor = Color.Red
                        ' An attack after the newest scout report seen so far lowers that report's
                        ' estimated stock by the amount taken, for each resource that is still
                        ' above zero.
                        If R.ReportDate > LastScoutReportDate Then
                            If LastScoutReportLootEstimated.Gold > 0 Then LastScoutReportLootEstimated.Gold -= R.Loot.Gold
                            If LastScoutReportLootEstimated.Ore > 0 Then LastScoutReportLootEstimated.Ore -= R.Loot.Ore
                            If LastScoutReportLootEstimated.Wood > 0 Then LastScoutReportLootEstimated.Wood -= R.Loot.Wood
                            If LastScoutReportLootEstimated.Food > 0 Then LastScoutReportLootEstimated.Food -= R.Loot.Food
                            If LastScoutReportLootEstimated.Stone > 0 Then LastScoutReportLootEstimated.Stone -= R.Loot.Stone
                        End If

                        ' Every attack on the city adds to the total, whatever its date.
                        TotalLoot.Gold += R.Loot.Gold
                        TotalLoot.Ore += R.Loot.Ore
                        TotalLoot.Wood += R.Loot.Wood
                        TotalLoot.Food += R.Loot.Food
                        TotalLoot.Stone += R.Loot.Stone
                    Case ReportType.Scout
                        lvi = New ListViewItem("Scout")
                        lvi.ForeColor = Color.Blue
                        lvi.Group = ListView1.Groups("Scout")
                        ' The newest scout report goes into the Last values; the one it replaces
                        ' moves to the Next values, so Next ends up as the second newest. Example
                        ' with dates 1, 3, 2: after 1 Last=1; after 3 Next=1 and Last=3; after 2
                        ' Next=2.
                        If R.ReportDate > LastScoutReportDate Then
                            'This scout report is newer than the last one loaded
                            If LastScoutReportDate > NextScoutReportDate Then
                                NextScoutReportDate = LastScoutReportDate
                                ' When a report is shifted into Next this way, Next takes its raw
                                ' scout loot, as the attacks between the two are added back
                                ' below.
                                NextScoutReportLoot = LastScoutReportLoot
                                NextScoutReportNumber = LastScoutReportNumber
                            End If

                            LastScoutReportDate = R.ReportDate
                            LastScoutReportLootEstimated = R.Loot
                            LastScoutReportLoot = LastScoutReportLootEstimated
                            LastScoutReportNumber = R.ReportNumber
                            LastScoutReportText = R.ReportText
                        ElseIf R.ReportDate > NextScoutReportDate Then
                            'This report is newer than the one last set as the one after the last one
                            NextScoutReportNumber = R.ReportNumber
                            NextScoutReportDate = R.ReportDate
                            NextScoutReportLoot = R.Loot

                        End If
                    Case Else

                End Select
                ' The tag is what the double-click handler parses to find the report text.
                lvi.Tag = "R:" & R.ReportNumber
                ' 12-hour format with AM/PM; the Date column is marked as a date field in the sort
                ' arrays.
                lvi.SubItems.Add(R.ReportDate.ToString("MM/dd/yy hh:mm tt"))
                ' Sub-items follow the column order Gold, Ore, Food, Wood, Stone, which differs
                ' from the order the loot fields are summed in above.
                lvi.SubItems.Add(R.Loot.Gold.ToString("#,##0"))
                lvi.SubItems.Add(R.Loot.Ore.ToString("#,##0"))
                lvi.SubItems.Add(R.Loot.Food.ToString("#,##0"))
                lvi.SubItems.Add(R.Loot.Wood.ToString("#,##0"))
                lvi.SubItems.Add(R.Loot.Stone.ToString("#,##0"))
                ListView1.Items.Add(lvi)
            End If
        Next

        'Add known loot
        lvi = New ListViewItem("Total Looted")
        lvi.Group = ListView1.Groups("General")
        ' "Current" fills the Date column so the amounts line up under the resource columns.
        lvi.SubItems.Add("Current")
        lvi.SubItems.Add(TotalLoot.Gold.ToString("#,##0"))
        lvi.SubItems.Add(TotalLoot.Ore.ToString("#,##0"))
        lvi.SubItems.Add(TotalLoot.Food.ToString("#,##0"))
        lvi.SubItems.Add(TotalLoot.Wood.ToString("#,##0"))
        lvi.SubItems.Add(TotalLoot.Stone.ToString("#,##0"))
        ListView1.Items.Add(lvi)

        'Do Production Estimates
        Dim ProductionEstimate As New Loot
        ' Needs both a newest and a second newest scout report; with fewer, no Production row is
        ' added.
        If LastScoutReportNumber > 0 AndAlso NextScoutReportNumber > 0 Then
            'Try estimating growth rate now
            Dim HourCount As Integer
            Dim AttackDuringPeriodLoot As Loot
            AttackDuringPeriodLoot.Food = 0
            AttackDuringPeriodLoot.Ore = 0
            AttackDuringPeriodLoot.Wood = 0
            AttackDuringPeriodLoot.Stone = 0
            AttackDuringPeriodLoot.Gold = 0

            'Look for attacks during period to include their loot
            For Each r As Report In Reports
                ' Attacks strictly between the two scout dates took resources out of the city, so
                ' their loot is added back to the growth seen between the scouts.
                If r.CityCords = CitySearch AndAlso r.ReportType = ReportType.Attack AndAlso r.ReportDate > NextScoutReportDate AndAlso r.ReportDate < LastScoutReportDate Then
                    AttackDuringPeriodLoot.Ore += r.Loot.Ore
                    AttackDuringPeriodLoot.Wood += r.Loot.Wood
                    AttackDuringPeriodLoot.Food += r.Loot.Food
                    AttackDuringPeriodLoot.Stone += r.Loot.Stone
                    AttackDuringPeriodLoot.Gold += r.Loot.Gold
                End If
            Next

            ' DateDiff is in hours and Last is the later date, so without Math.Abs the count would
            ' be negative; under one hour it stays 0 and the estimate stays zero.
            HourCount = Math.Abs(DateAndTime.DateDiff(DateInterval.Hour, LastScoutReportDate, NextScoutReportDate))
            If HourCount > 0 Then
                ' Example: older scout 50,000 gold, newer 80,000, 10,000 looted in between, 20
                ' hours apart: (80,000 - 50,000 + 10,000) / 20 = 2,000 gold per hour.
                ProductionEstimate.Gold = (LastScoutReportLoot.Gold - NextScoutReportLoot.Gold) + AttackDuringPeriodLoot.Gold
                ProductionEstimate.Gold = ProductionEstimate.Gold / HourCount
                ProductionEstimate.Wood = (LastScoutReportLoot.Wood - NextScoutReportLoot.Wood) + AttackDuringPeriodLoot.Wood
                ProductionEstimate.Wood = ProductionEstimate.Wood / HourCount
                ProductionEstimate.Ore = (LastScoutReportLoot.Ore - NextScoutReportLoot.Ore) + AttackDuringPeriodLoot.Ore
                ProductionEstimate.Ore = ProductionEstimate.Ore / HourCount
                ProductionEstimate.Food = (LastScoutReportLoot.Food - NextScoutReportLoot.Food) + AttackDuringPeriodLoot.Food
                ProductionEstimate.Food = ProductionEstimate.Food / HourCount
                ProductionEstimate.Stone = (LastScoutReportLoot.Stone - NextScoutReportLoot.Stone) + AttackDuringPeriodLoot.Stone
                ProductionEstimate.Stone = ProductionEstimate.Stone / HourCount
            End If

            ' A drop larger than the loot explains gives a negative rate; it is shown as zero.
            If ProductionEstimate.Gold < 0 Then ProductionEstimate.Gold = 0
            If ProductionEstimate.Wood < 0 Then ProductionEstimate.Wood = 0
            If ProductionEstimate.Ore < 0 Then ProductionEstimate.Ore = 0
            If ProductionEstimate.Stone < 0 Then ProductionEstimate.Stone = 0
            If ProductionEstimate.Food < 0 Then ProductionEstimate.Food = 0
            ' The Production row appears only when at least one rate is above zero.
            If ProductionEstimate.Food + ProductionEstimate.Ore + ProductionEstimate.Gold + ProductionEstimate.Wood + ProductionEstimate.Stone > 0 Then
                lvi = New ListViewItem("Production")
                lvi.Group = ListView1.Groups("General")
                lvi.SubItems.Add("Estimated")
                lvi.SubItems.Add(ProductionEstimate.Gold.ToString("#,##0"))
                lvi.SubItems.Add(ProductionEstimate.Ore.ToString("#,##0"))
                lvi.SubItems.Add(ProductionEstimate.Food.ToString("#,##0"))
                lvi.SubItems.Add(ProductionEstimate.Wood.ToString("#,##0"))
                lvi.SubItems.Add(ProductionEstimate.Stone.ToString("#,##0"))
                ListView1.Items.Add(lvi)
            End If
        End If

        'Process Scout Report Text
        If LastScoutReportText IsNot Nothing Then
            TextBox1.Text = "Last Scout Report: " & vbNewLine & LastScoutReportText
            SplitContainer1.Panel2Collapsed = False
        Else
            SplitContainer1.Panel2Collapsed = True
            TextBox1.Text = ""
        End If

    End Sub

    Private Sub MarkActiveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MarkActiveToolStripMenuItem.Click
        Dim CitySearch As New Point
        ' Coordinates come from the parent row at LastIndex, so this acts on the city last loaded
        ' by ConnectToItem.
        CitySearch.X = Integer.Parse(ParentListing.ListView1.Items.Item(LastIndex).SubItems(1).Text)
        CitySearch.Y = Integer.Parse(ParentListing.ListView1.Items.Item(LastIndex).SubItems(2).Text)
        For Each c As CityData In Citys
            If c.CityCords = CitySearch Then
                'Found the city
                Citys.Remove(c)
                c.IsActive = True
                c.DateSetActive = Now
                Citys.Add(c)
                SaveData()
                ' The parent row is moved to the "Active" group and greyed out, and the group
                ' counts are refreshed to match.
                ParentListing.ListView1.Items(LastIndex).Group = ParentListing.ListView1.Groups("Active")
                ParentListing.ListView1.Items(LastIndex).ForeColor = Color.DarkGray
                ParentListing.RefreshGroupCounts()
                MsgBox("City has been marked active")
                ' If no city has these coordinates, nothing happens and no message is shown.
                Exit Sub
            End If
        Next c

    End Sub

    Private Sub MarkAttackSentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MarkAttackSentToolStripMenuItem.Click
        Try
            Dim FoundCity As CityData
            ' FoundOne guards FoundCity, which is used only after a match was found.
            Dim FoundOne As Boolean = False
            Dim CitySearch As New Point
            CitySearch.X = Integer.Parse(ParentListing.ListView1.Items.Item(LastIndex).SubItems(1).Text)
            CitySearch.Y = Integer.Parse(ParentListing.ListView1.Items.Item(LastIndex).SubItems(2).Text)
            For Each C As CityData In Citys
                If C.CityCords = CitySearch Then
                    'Found the city
                    FoundCity = C
                    FoundOne = True
                    Exit For
                End If
            Next C

            If FoundOne = False Then
                MsgBox("Failed to find city with cordinates of " & CitySearch.ToString)
                Exit Sub
            End If

            ' As with Mark Active, the entry is removed and added back with the sent flag and the
            ' time it was sent.
            Citys.Remove(FoundCity)
            FoundCity.ScoutOrAttackSent = True
            FoundCity.DateAttackSent = Now
            Citys.Add(FoundCity)

            ' The parent row is moved only when exactly one row is selected in this form's list;
            ' otherwise Citys has already changed but the parent list stays as it was.
            If ListView1.SelectedItems.Count <> 1 Then Exit Sub
            ParentListing.ListView1.Items(LastIndex).Group = ParentListing.ListView1.Groups("Sent")
            ' Moves the parent row to the "Sent" group in purple and refreshes the counts.
            ParentListing.ListView1.Items(LastIndex).ForeColor = Color.Purple
            ParentListing.RefreshGroupCounts()

        Catch ex As Exception
            MsgBox("Failed to mark Scout or Attack against city. Description: " & ex.Message)
        End Try
    End Sub

    Private Sub AnyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnyToolStripMenuItem.Click
        ' The last index is Count - 1, so moving forward from there would go past the end.
        If LastIndex >= ParentListing.ListView1.Items.Count - 1 Then
            MsgBox("There are no more cities after this on the list.")
        Else
            ConnectToItem(LastIndex + 1)
        End If


    End Sub

    Private Sub AnyToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnyToolStripMenuItem1.Click
        ' Index 0 is the first row, so there is no earlier row to go to.
        If LastIndex <= 0 Then
            MsgBox("There are not more cities before this on the list.")
        Else
            ConnectToItem(LastIndex - 1)
        End If
    End Sub

    Private Sub NeedsScoutingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NeedsScoutingToolStripMenuItem.Click
        Dim OrigIndex As Integer
        Dim NewIndexFound As Boolean = False

        OrigIndex = LastIndex
        ' Walks forward through the parent rows, changing LastIndex as it goes, until a row in the
        ' group named "Scout" (any case) is found or the end is reached.
        Do Until LastIndex >= ParentListing.ListView1.Items.Count - 1
            LastIndex += 1
            If ParentListing.ListView1.Items(LastIndex).Group.Name.ToUpper = "SCOUT" Then
                ConnectToItem(LastIndex)
                NewIndexFound = True
                Exit Do
            End If
        Loop

        If NewIndexFound = False Then
            ' No match was found, so LastIndex is put back to the city still on screen.
            LastIndex = OrigIndex
            MsgBox("Could not find another city in this direction matching your wants.")
        End If

    End Sub

    Private Sub ShouldAttackToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShouldAttackToolStripMenuItem.Click
        Dim OrigIndex As Integer
        Dim NewIndexFound As Boolean = False

        OrigIndex = LastIndex
        ' Same forward search as Needs Scouting, but for the group named "Attack".
        Do Until LastIndex >= ParentListing.ListView1.Items.Count - 1
            LastIndex += 1
            If ParentListing.ListView1.Items(LastIndex).Group.Name.ToUpper = "ATTACK" Then
                ConnectToItem(LastIndex)
                NewIndexFound = True
                Exit Do
            End If
        Loop

        If NewIndexFound = False Then
            LastIndex = OrigIndex
            MsgBox("Could not find another city in this direction matching your wants.")
        End If

    End Sub

    Private Sub ActiveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActiveToolStripMenuItem.Click
        Dim OrigIndex As Integer
        Dim NewIndexFound As Boolean = False

        OrigIndex = LastIndex
        ' Same forward search, for the group named "Active".
        Do Until LastIndex >= ParentListing.ListView1.Items.Count - 1
            LastIndex += 1
            If ParentListing.ListView1.Items(LastIndex).Group.Name.ToUpper = "ACTIVE" Then
                ConnectToItem(LastIndex)
                NewIndexFound = True
                Exit Do
            End If
        Loop

        If NewIndexFound = False Then
            LastIndex = OrigIndex
            MsgBox("Could not find another city in this direction matching your wants.")
        End If

    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        Dim OrigIndex As Integer
        Dim NewIndexFound As Boolean = False

        OrigIndex = LastIndex
        ' Walks backward toward index 0 looking for a row in the "Scout" group; LastIndex is
        ' restored below if none is found.
        Do Until LastIndex <= 0
            LastIndex -= 1
            If ParentListing.ListView1.Items(LastIndex).Group.Name.ToUpper = "SCOUT" Then
                ConnectToItem(LastIndex)
                NewIndexFound = True
                Exit Do
            End If
        Loop

        If NewIndexFound = False Then
            LastIndex = OrigIndex
            MsgBox("Could not find another city in this direction matching your wants.")
        End If

    End Sub

    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        Dim OrigIndex As Integer
        Dim NewIndexFound As Boolean = False

        OrigIndex = LastIndex
        ' Backward search for the "Attack" group.
        Do Until LastIndex <= 0
            LastIndex -= 1
            If ParentListing.ListView1.Items(LastIndex).Group.Name.ToUpper = "ATTACK" Then
                ConnectToItem(LastIndex)
                NewIndexFound = True
                Exit Do
            End If
        Loop

        If NewIndexFound = False Then
            LastIndex = OrigIndex
            MsgBox("Could not find another city in this direction matching your wants.")
        End If

    End Sub

    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        Dim OrigIndex As Integer
        Dim NewIndexFound As Boolean = False

        OrigIndex = LastIndex
        ' Backward search for the "Active" group.
        Do Until LastIndex <= 0
            LastIndex -= 1
            If ParentListing.ListView1.Items(LastIndex).Group.Name.ToUpper = "ACTIVE" Then
                ConnectToItem(LastIndex)
                NewIndexFound = True
                Exit Do
            End If
        Loop

        If NewIndexFound = False Then
            LastIndex = OrigIndex
            MsgBox("Could not find another city in this direction matching your wants.")
        End If

    End Sub

End Class
