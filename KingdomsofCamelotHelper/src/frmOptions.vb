''' <summary>
''' Works directly on the shared MyCities and LootRules collections, redraws both list views from
''' them through RefreshLists, and finds the entry behind a selected row by comparing that row's
''' text with each entry's fields.
''' </summary>
Public Class frmOptions

    ''' <summary>
    ''' Each change below is written into the collections as soon as it is made, so choosing Cancel
    ''' afterwards does not undo earlier adds, edits or deletes.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the city dialog modally. Only when it returns OK does this copy the name and
    ''' coordinates into a new entry, append it to MyCities, redraw the lists and save.
    ''' </summary>
    Private Sub cmdAddCity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddCity.Click
        Dim NewCity As New frmPlayerCityProperties
        Dim InputOK As Boolean
        NewCity.TopMost = True
        InputOK = NewCity.ShowDialog = DialogResult.OK
        If InputOK Then
            Dim City As CityData
            City = New CityData
            City.CityCords.X = NewCity.txtX.Value
            City.CityCords.Y = NewCity.txtY.Value
            City.CityName = NewCity.txtName.Text

            MyCities.Add(City)
            RefreshLists()
            SaveData()
            MsgBox("City has been added")
        End If
        NewCity.Dispose()

    End Sub

    Private Sub cmdDeleteCity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeleteCity.Click
        ' The button disables itself when the selection is not exactly one row, and
        ' lstCities_SelectedIndexChanged enables it again once a single row is chosen.
        If lstCities.SelectedItems.Count <> 1 Then
            cmdDeleteCity.Enabled = False
            Exit Sub
        End If
        If MsgBox("Are you sure you want to delete the selected city?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        Dim City As CityData
        For Each City In MyCities
            ' A row matches on its name and both coordinates, which RefreshLists writes without
            ' formatting so Integer.Parse can read them back. For example, a row "Home", "120",
            ' "45" removes the first entry named Home at (120,45), and any duplicates after it
            ' stay.
            If City.CityName = lstCities.SelectedItems(0).Text AndAlso (City.CityCords.X = Integer.Parse(lstCities.SelectedItems(0).SubItems(1).Text) And City.CityCords.Y = Integer.Parse(lstCities.SelectedItems(0).SubItems(2).Text)) Then
                MyCities.Remove(City)
                MsgBox("Your city has been removed")
                RefreshLists()
                SaveData()
                ' Leaving straight after Remove means the loop never steps on through the
                ' collection it has just changed.
                Exit Sub
            End If
        Next
    End Sub
    ''' <summary>
    ''' Clears and rebuilds both list views, so row order always follows the collections and any
    ''' selection is dropped.
    ''' </summary>
    Private Sub RefreshLists()
        lstCities.Items.Clear()
        lstLootRules.Items.Clear()
        Dim item As ListViewItem
        Dim City As CityData
        Dim RuleItem As LootNotifyOptions
        For Each City In MyCities
            item = New ListViewItem(City.CityName)
            item.SubItems.Add(City.CityCords.X)
            item.SubItems.Add(City.CityCords.Y)
            lstCities.Items.Add(item)
        Next

        For Each RuleItem In LootRules
            ' Loot values are shown rounded to whole numbers with group separators, so 1234567
            ' becomes "1,234,567". The edit and delete handlers read this text back with
            ' Double.Parse, which accepts the separators.
            item = New ListViewItem(RuleItem.MinMight.ToString("#,##0"))
            item.SubItems.Add(RuleItem.MaxMight.ToString("#,##0"))
            item.SubItems.Add(RuleItem.MinGoldAmount.ToString("#,##0"))
            item.SubItems.Add(RuleItem.MinLootAmount.ToString("#,##0"))
            lstLootRules.Items.Add(item)
        Next
    End Sub
    Private Sub frmOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        RefreshLists()
    End Sub

    Private Sub cmdEditCity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEditCity.Click
        ' Edit reads SelectedItems(0) below, so it needs exactly one selected row.
        If lstCities.SelectedItems.Count <> 1 Then
            cmdEditCity.Enabled = False
            Exit Sub
        End If

        Dim Row As ListViewItem
        Row = lstCities.SelectedItems(0)

        Dim EditCity As New frmPlayerCityProperties
        Dim InputOK As Boolean

        EditCity.TopMost = True
        EditCity.txtName.Text = Row.Text
        ' The dialog is filled from the row's displayed text, not from the stored entry.
        EditCity.txtX.Value = Double.Parse(Row.SubItems(1).Text)
        EditCity.txtY.Value = Double.Parse(Row.SubItems(2).Text)
        InputOK = EditCity.ShowDialog = DialogResult.OK
        If InputOK Then
            Dim City As CityData
            For Each City In MyCities
                ' The matching entry is removed, changed and added again, so an edited city moves
                ' to the end of the list. If nothing matches, nothing changes and no message
                ' appears.
                If City.CityName = Row.Text AndAlso City.CityCords.X = Double.Parse(Row.SubItems(1).Text) AndAlso City.CityCords.Y = Double.Parse(Row.SubItems(2).Text) Then
                    MyCities.Remove(City)
                    City.CityCords.X = EditCity.txtX.Value
                    City.CityCords.Y = EditCity.txtY.Value
                    City.CityName = EditCity.txtName.Text
                    MyCities.Add(City)
                    EditCity.Dispose()
                    RefreshLists()
                    SaveData()
                    MsgBox("Your city has been updated.")
                    Exit Sub
                End If
            Next
        End If
        EditCity.Dispose()

    End Sub

    ''' <summary>
    ''' Keeps edit and delete enabled only while exactly one row is selected, because both handlers
    ''' read SelectedItems(0).
    ''' </summary>
    Private Sub lstCities_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstCities.SelectedIndexChanged
        If lstCities.SelectedItems.Count = 1 Then
            cmdEditCity.Enabled = True
            cmdDeleteCity.Enabled = True
        Else
            cmdEditCity.Enabled = False
            cmdDeleteCity.Enabled = False
        End If
    End Sub

    Private Sub lstLootRules_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstLootRules.SelectedIndexChanged
        If lstLootRules.SelectedItems.Count = 1 Then
            cmdEditRule.Enabled = True
            cmdDeleteRule.Enabled = True
        Else
            cmdDeleteRule.Enabled = False
            cmdEditRule.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Opens the rule dialog modally, and only on OK builds a new rule from its four values,
    ''' appends it to LootRules and saves.
    ''' </summary>
    Private Sub cmdAddRule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddRule.Click
        Dim NewRule As New frmLootRule
        Dim InputOK As Boolean

        NewRule.Text = "New Loot Rule"
        NewRule.TopMost = True
        InputOK = NewRule.ShowDialog = DialogResult.OK
        If InputOK Then
            Dim Rule As LootNotifyOptions

            Rule = New LootNotifyOptions

            Rule.MinMight = NewRule.txtMightLow.Value
            Rule.MaxMight = NewRule.txtMightHigh.Value
            Rule.MinGoldAmount = NewRule.txtGold.Value
            Rule.MinLootAmount = NewRule.txtResources.Value
            NewRule.Dispose()
            LootRules.Add(Rule)
            RefreshLists()
            SaveData()
            MsgBox("New rule has been created.")

        Else
            NewRule.Dispose()
        End If

    End Sub

    Private Sub cmdDeleteRule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeleteRule.Click
        ' Like the city handlers, this disables itself until a single row is selected again.
        If lstLootRules.SelectedItems.Count <> 1 Then
            cmdDeleteRule.Enabled = False
            Exit Sub
        End If
        If MsgBox("Are you sure you want to delete the selected rule?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        Dim Rule As LootNotifyOptions

        For Each Rule In LootRules
            ' A rule matches only when all four stored values equal the parsed column text, and
            ' only the first match is removed.
            If Rule.MinMight = Double.Parse(lstLootRules.SelectedItems(0).Text) AndAlso Rule.MaxMight = Double.Parse(lstLootRules.SelectedItems(0).SubItems(1).Text) AndAlso Rule.MinGoldAmount = Double.Parse(lstLootRules.SelectedItems(0).SubItems(2).Text) AndAlso Rule.MinLootAmount = Double.Parse(lstLootRules.SelectedItems(0).SubItems(3).Text) Then

                LootRules.Remove(Rule)
                RefreshLists()
                SaveData()
                MsgBox("The selected rule has been deleted.")
                Exit Sub
            End If
        Next
    End Sub

    Private Sub cmdEditRule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEditRule.Click
        If lstLootRules.SelectedItems.Count <> 1 Then
            cmdEditRule.Enabled = False
            Exit Sub
        End If
        Dim Row As ListViewItem
        Row = lstLootRules.SelectedItems(0)
        Dim Rule As LootNotifyOptions
        ' The rule is rebuilt from the row's displayed text instead of being fetched from
        ' LootRules. The Remove below therefore takes out an entry only if the collection treats
        ' this new value as equal to a stored one.
        Rule = New LootNotifyOptions
        Rule.MinMight = Double.Parse(Row.Text)
        Rule.MaxMight = Double.Parse(Row.SubItems(1).Text)
        Rule.MinGoldAmount = Double.Parse(Row.SubItems(2).Text)
        Rule.MinLootAmount = Double.Parse(Row.SubItems(3).Text)
        Dim EditRule As New frmLootRule
        EditRule.TopMost = True
        EditRule.Text = "Modify Loot Rule"
        EditRule.txtGold.Value = Rule.MinGoldAmount
        EditRule.txtMightLow.Value = Rule.MinMight
        EditRule.txtMightHigh.Value = Rule.MaxMight
        EditRule.txtResources.Value = Rule.MinLootAmount
        Dim InputOk As Boolean
        InputOk = EditRule.ShowDialog = DialogResult.OK
        If InputOk Then
            ' The rule is taken out before its fields are overwritten, because the match has to
            ' use the old values.
            LootRules.Remove(Rule)
            Rule.MinMight = EditRule.txtMightLow.Value
            Rule.MaxMight = EditRule.txtMightHigh.Value
            Rule.MinGoldAmount = EditRule.txtGold.Value
            Rule.MinLootAmount = EditRule.txtResources.Value
            ' The edited rule is appended even if nothing was removed above, and it moves to the
            ' end of the list.
            LootRules.Add(Rule)
            RefreshLists()
            SaveData()
            EditRule.Dispose()
            MsgBox("Loot rule has been modified")
        Else
            EditRule.Dispose()
        End If
    End Sub
End Class
