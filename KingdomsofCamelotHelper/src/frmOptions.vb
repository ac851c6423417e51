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
            Dim x As CityData
            x = New CityData
            x.CityCords.X = NewCity.txtX.Value
            x.CityCords.Y = NewCity.txtY.Value
            x.CityName = NewCity.txtName.Text

            MyCities.Add(x)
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
        Dim x As CityData
        For Each x In MyCities
            ' A row matches on its name and both coordinates, which RefreshLists writes without
            ' formatting so Integer.Parse can read them back. For example, a row "Home", "120",
            ' "45" removes the first entry named Home at (120,45), and any duplicates after it
            ' stay.
            If x.CityName = lstCities.SelectedItems(0).Text AndAlso (x.CityCords.X = Integer.Parse(lstCities.SelectedItems(0).SubItems(1).Text) And x.CityCords.Y = Integer.Parse(lstCities.SelectedItems(0).SubItems(2).Text)) Then
                MyCities.Remove(x)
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

        Dim x As ListViewItem
        x = lstCities.SelectedItems(0)

        Dim EditCity As New frmPlayerCityProperties
        Dim InputOK As Boolean

        EditCity.TopMost = True
        EditCity.txtName.Text = x.Text
        ' The dialog is filled from the row's displayed text, not from the stored entry.
        EditCity.txtX.Value = Double.Parse(x.SubItems(1).Text)
        EditCity.txtY.Value = Double.Parse(x.SubItems(2).Text)
        InputOK = EditCity.ShowDialog = DialogResult.OK
        If InputOK Then
            Dim z As CityData
            For Each z In MyCities
                ' The matching entry is removed, changed and added again, so an edited city moves
                ' to the end of the list. If nothing matches, nothing changes and no message
                ' appears.
                If z.CityName = x.Text AndAlso z.CityCords.X = Double.Parse(x.SubItems(1).Text) AndAlso z.CityCords.Y = Double.Parse(x.SubItems(2).Text) Then
                    MyCities.Remove(z)
                    z.CityCords.X = EditCity.txtX.Value
                    z.CityCords.Y = EditCity.txtY.Value
                    z.CityName = EditCity.txtName.Text
                    MyCities.Add(z)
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
            Dim y As LootNotifyOptions

            y = New LootNotifyOptions

            y.MinMight = NewRule.txtMightLow.Value
            y.MaxMight = NewRule.txtMightHigh.Value
            y.MinGoldAmount = NewRule.txtGold.Value
            y.MinLootAmount = NewRule.txtResources.Value
            NewRule.Dispose()
            LootRules.Add(y)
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
        Dim x As LootNotifyOptions

        For Each x In LootRules
            ' A rule matches only when all four stored values equal the parsed column text, and
            ' only the first match is removed.
            If x.MinMight = Double.Parse(lstLootRules.SelectedItems(0).Text) AndAlso x.MaxMight = Double.Parse(lstLootRules.SelectedItems(0).SubItems(1).Text) AndAlso x.MinGoldAmount = Double.Parse(lstLootRules.SelectedItems(0).SubItems(2).Text) AndAlso x.MinLootAmount = Double.Parse(lstLootRules.SelectedItems(0).SubItems(3).Text) Then

                LootRules.Remove(x)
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
        Dim y As ListViewItem
        y = lstLootRules.SelectedItems(0)
        Dim z As LootNotifyOptions
        ' The rule is rebuilt from the row's displayed text instead of being fetched from
        ' LootRules. The Remove below therefore takes out an entry only if the collection treats
        ' this new value as equal to a stored one.
        z = New LootNotifyOptions
        z.MinMight = Double.Parse(y.Text)
        z.MaxMight = Double.Parse(y.SubItems(1).Text)
        z.MinGoldAmount = Double.Parse(y.SubItems(2).Text)
        z.MinLootAmount = Double.Parse(y.SubItems(3).Text)
        Dim EditRUle As New frmLootRule
        EditRUle.TopMost = True
        EditRUle.Text = "Modify Loot Rule"
        EditRUle.txtGold.Value = z.MinGoldAmount
        EditRUle.txtMightLow.Value = z.MinMight
        EditRUle.txtMightHigh.Value = z.MaxMight
        EditRUle.txtResources.Value = z.MinLootAmount
        Dim InputOk As Boolean
        InputOk = EditRUle.ShowDialog = DialogResult.OK
        If InputOk Then
            ' The rule is taken out before its fields are overwritten, because the match has to
            ' use the old values.
            LootRules.Remove(z)
            z.MinMight = EditRUle.txtMightLow.Value
            z.MaxMight = EditRUle.txtMightHigh.Value
            z.MinGoldAmount = EditRUle.txtGold.Value
            z.MinLootAmount = EditRUle.txtResources.Value
            ' The edited rule is appended even if nothing was removed above, and it moves to the
            ' end of the list.
            LootRules.Add(z)
            RefreshLists()
            SaveData()
            EditRUle.Dispose()
            MsgBox("Loot rule has been modified")
        Else
            EditRUle.Dispose()
        End If
    End Sub
End Class
