Public Class frmLookupCity
	''' <summary>
	''' Must be assigned before any Modify City menu item changes a city, because the
	''' UpdateCityListing setter calls RefreshList on it.
	''' </summary>
	Public ParentListing As frmCityListing

	''' <summary>
	''' Setting True asks the owning listing form to rebuild its list after a city record changes,
	''' and setting False does nothing, so the value works only as a trigger.
	''' </summary>
	Public WriteOnly Property UpdateCityListing() As Boolean
		Set(value As Boolean)
			If value Then
				'Update the city listings
				ParentListing.RefreshList()
			End If
		End Set
	End Property

	''' <summary>
	''' Button2 is also the form's CancelButton, so pressing Escape closes the form through this
	''' handler as well.
	''' </summary>
	Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
		Me.Close()
	End Sub

	''' <summary>
	''' Selecting every character of the shown value means the next typed digits replace the old
	''' coordinate instead of being added to it, e.g. a value of 125 selects 3 characters.
	''' </summary>
	Private Sub txtX_Enter(sender As Object, e As EventArgs) Handles txtX.Enter
		'Automatically select text in X axis
		On Error Resume Next

		txtX.[Select](0, txtX.Value.ToString().Length)
	End Sub

	''' <summary>
	''' GotFocus repeats the Enter selection so that focus arriving by any route still selects the
	''' whole value.
	''' </summary>
	Private Sub txtX_GotFocus(sender As Object, e As EventArgs) Handles txtX.GotFocus
		'Automatically select text in X axis
		On Error Resume Next

		txtX.[Select](0, txtX.Value.ToString().Length)
	End Sub

	Private Sub txtY_Enter(sender As Object, e As EventArgs) Handles txtY.Enter
		'Automatically select text in Y axis
		On Error Resume Next

		txtY.[Select](0, txtY.Value.ToString().Length)
	End Sub

	Private Sub txtY_GotFocus(sender As Object, e As EventArgs) Handles txtY.GotFocus
		'Automatically select text in Y axis
		On Error Resume Next

		txtY.[Select](0, txtY.Value.ToString().Length)
	End Sub

	''' <summary>
	''' A mouse click would otherwise drop the caret where the click landed and clear the selection
	''' made on focus.
	''' </summary>
	Private Sub txtX_MouseClick(sender As Object, e As MouseEventArgs) Handles txtX.MouseClick
		'Automatically select text in X axis
		On Error Resume Next

		txtX.[Select](0, txtX.Value.ToString().Length)
	End Sub

	Private Sub txtY_MouseClick(sender As Object, e As MouseEventArgs) Handles txtY.MouseClick
		'Automatically select text in Y axis
		On Error Resume Next

		txtY.[Select](0, txtY.Value.ToString().Length)
	End Sub

	''' <summary>
	''' CheckBox1 is set Checked in InitializeComponent after its handler is wired, so this runs
	''' during construction and the form starts on top of other windows.
	''' </summary>
	Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
		On Error Resume Next

		Me.TopMost = CheckBox1.Checked
	End Sub

	''' <summary>
	''' Marks the city at the typed coordinates as having had a party sent against it, stamped with
	''' the local clock.
	''' </summary>
	Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click
		Try
			' Both boxes allow 0 to 9999, so Convert.ToInt32 on their Decimal values cannot
			' overflow.
			Dim Cords As New System.Drawing.Point(Convert.ToInt32(Me.txtX.Value), Convert.ToInt32(Me.txtY.Value))
			Dim UpdateCity As CityData
			Dim FoundCity As Boolean = False
			' Linear search of the whole collection, and the first city whose coordinates match is
			' the one used.
			For Each c As CityData In Citys
				If c.CityCords = Cords Then
					UpdateCity = c
					FoundCity = True
					Exit For
				End If
			Next

			' Stops here when no city matched, so UpdateCity is never used while still unassigned.
			If FoundCity = False Then
				MsgBox("Failed to find city with cordinates of " & Cords.ToString & ". You may want to scout it first.")
				Exit Sub
			End If

			'Remove city from list and update it
			Citys.Remove(UpdateCity)
			UpdateCity.ScoutOrAttackSent = True
			UpdateCity.DateAttackSent = Now
			Citys.Add(UpdateCity)
			Me.UpdateCityListing = True

		Catch ex As Exception
			MsgBox("Failed to mark Scout or Attack against city. Description: " & ex.Message)
		End Try
	End Sub

	Private Sub SetNameToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SetNameToolStripMenuItem.Click
		Try
			'Update city's name
			Dim Cords As New System.Drawing.Point(Convert.ToInt32(Me.txtX.Value), Convert.ToInt32(Me.txtY.Value))
			Dim UpdateCity As CityData
			Dim FoundCity As Boolean = False
			For Each c As CityData In Citys
				If c.CityCords = Cords Then
					UpdateCity = c
					FoundCity = True
					Exit For
				End If
			Next

			If FoundCity = False Then
				MsgBox("Failed to find city with cordinates of " & Cords.ToString & ". You may want to scout it first.")
				Exit Sub
			End If

			' Dropping TopMost lets the InputBox come up above this form, and afterwards TopMost
			' goes back to whatever the Keep On Top box says.
			Me.TopMost = False
			Dim CityName As String = InputBox("What is the name of the selected city?", "Modify City Name", UpdateCity.CityName)
			Me.TopMost = Me.CheckBox1.Checked

			' InputBox returns an empty string when the user cancels or clears the text, so either
			' leaves the stored name unchanged.
			If CityName.Length > 0 Then
				Citys.Remove(UpdateCity)
				UpdateCity.CityName = CityName
				Citys.Add(UpdateCity)
				SaveData()

				'Reload list
				Me.UpdateCityListing = True
				MsgBox("City name has been modified")
			End If
		Catch ex As Exception
			MsgBox("Failed to update city name. Description: " & ex.Message)
		End Try
	End Sub

	Private Sub SetOwnerNameToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SetOwnerNameToolStripMenuItem.Click
		Try
			Dim Cords As New System.Drawing.Point(Convert.ToInt32(Me.txtX.Value), Convert.ToInt32(Me.txtY.Value))
			Dim UpdateCity As CityData
			Dim FoundCity As Boolean = False
			For Each c As CityData In Citys
				If c.CityCords = Cords Then
					UpdateCity = c
					FoundCity = True
					Exit For
				End If
			Next

			If FoundCity = False Then
				MsgBox("Failed to find city with cordinates of " & Cords.ToString & ". You may want to scout it first.")
				Exit Sub
			End If

			Me.TopMost = False
			Dim CityOwner As String = InputBox("What is the owner of the selected city?", "Modify City Owner", UpdateCity.OwnerName)
			Me.TopMost = Me.CheckBox1.Checked

			' As with the name, an empty answer or Cancel leaves the owner unchanged and nothing
			' is saved.
			If CityOwner.Length > 0 Then
				Citys.Remove(UpdateCity)
				UpdateCity.OwnerName = CityOwner
				Citys.Add(UpdateCity)
				SaveData()

				'Reload list
				UpdateCityListing = True
				MsgBox("City owner has been modified")
			End If
		Catch ex As Exception
			MsgBox("Failed to update city owner. Description: " & ex.Message)
		End Try
	End Sub

	Private Sub EnterMightToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EnterMightToolStripMenuItem.Click
		Try
			Dim Cords As New System.Drawing.Point(Convert.ToInt32(Me.txtX.Value), Convert.ToInt32(Me.txtY.Value))
			Dim UpdateCity As CityData
			Dim FoundCity As Boolean = False
			For Each c As CityData In Citys
				If c.CityCords = Cords Then
					UpdateCity = c
					FoundCity = True
					Exit For
				End If
			Next

			If FoundCity = False Then
				MsgBox("Failed to find city with cordinates of " & Cords.ToString & ". You may want to scout it first.")
				Exit Sub
			End If

			Me.TopMost = False
			' A blank answer, including Cancel, or a non-numeric one makes CInt throw, and the
			' Catch below reports it as a failed update.
			Dim NewMight As Integer = CInt(InputBox("What is the new might for this city?", "Enter City Might", UpdateCity.Might))
			Me.TopMost = Me.CheckBox1.Checked

			' Entering the same might again changes nothing, which keeps LastMight at the value
			' before the last real change.
			If NewMight <> UpdateCity.Might Then
				Citys.Remove(UpdateCity)
				UpdateCity.LastMight = UpdateCity.Might
				UpdateCity.Might = NewMight
				Citys.Add(UpdateCity)
				SaveData()

				'Reload list and update views
				UpdateCityListing = True
				' The difference is new minus previous, e.g. 10000 raised to 12500 shows 2,500 and
				' a drop to 9500 shows -500.
				MsgBox("City might has been updated.  It has changed " & (UpdateCity.Might - UpdateCity.LastMight).ToString("#,##0") & " might")
			End If
		Catch ex As Exception
			MsgBox("Failed to update city might. Description: " & ex.Message)
		End Try
	End Sub

	''' <summary>
	''' These handlers have no Try, so any exception from SaveData or the refresh reaches the caller
	''' unhandled, and when no city matches they return silently.
	''' </summary>
	Private Sub MarkActiveToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MarkActiveToolStripMenuItem.Click
		Dim Cords As New System.Drawing.Point(Convert.ToInt32(Me.txtX.Value), Convert.ToInt32(Me.txtY.Value))

		'Find city and update it
		For Each City As CityData In Citys
			If City.CityCords = Cords Then
				Citys.Remove(City)
				City.IsActive = True
				City.DateSetActive = Now
				Citys.Add(City)
				SaveData()
				Me.UpdateCityListing = True
				MsgBox("City has been marked active")

				' Leaving right after Remove and Add means the For Each never advances over the
				' collection it has just changed.
				Exit Sub
			End If
		Next
	End Sub

	Private Sub MarkInactiveToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MarkInactiveToolStripMenuItem.Click
		Dim Cords As New System.Drawing.Point(Convert.ToInt32(Me.txtX.Value), Convert.ToInt32(Me.txtY.Value))

		'Find city and update it
		For Each City As CityData In Citys
			If City.CityCords = Cords Then
				Citys.Remove(City)
				City.IsActive = False
				' DateSetActive records the time of the last status change, whichever way the
				' status went.
				City.DateSetActive = Now
				Citys.Add(City)
				SaveData()
				Me.UpdateCityListing = True
				MsgBox("City has been marked inactive")

				Exit Sub
			End If
		Next
	End Sub

	''' <summary>
	''' Lookup is also the form's AcceptButton, so pressing Enter in either coordinate box runs
	''' this.
	''' </summary>
	Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
		'Clear list box
		Me.ListBox1.Items.Clear()
		' The form is disabled during the search, and it is enabled again after the Try so that an
		' error cannot leave it locked.
		Me.Enabled = False
		Me.Cursor = Cursors.WaitCursor

		Dim Cords As New System.Drawing.Point(Convert.ToInt32(Me.txtX.Value), Convert.ToInt32(Me.txtY.Value))
		Dim FoundCity As Boolean = False

		Try
			'-- Print out city
			For Each City As CityData In Citys
				If City.CityCords = Cords Then
					'Fount it
					FoundCity = True

					'Print main record
					Me.ListBox1.Items.Add("Last Scouted:      " & vbTab & City.LastScout.ToString("MM/dd/yy hh:mm tt"))
					Me.ListBox1.Items.Add("Last Attacked:     " & vbTab & City.LastAttack.ToString("MM/dd/yy hh:mm tt"))
					' The "#,##0" format groups thousands, e.g. 1234 becomes 1,234.
					Me.ListBox1.Items.Add("You've Attacked: " & vbTab & City.NumAttacks.ToString("#,##0") & " times")
					Me.ListBox1.Items.Add("You've Scouted:  " & vbTab & City.NumScouts.ToString("#,##0") & " times")

					'Print out scouting report if exists
					Dim LastScoutDate As Date = Nothing
					' -1 means no report was found, and a Date left as Nothing is Date.MinValue,
					' so the first real report date for this city always beats it.
					Dim LastScoutID As Long = -1
					Dim LastAttack As Date = Nothing
					Dim LastAttackID As Long = -1


					'Find the latest scout and attack reports for this city
					For i As Integer = 0 To Reports.Count - 1
						Dim thisRep As Report = Reports.Item(i)
						If thisRep.CityCords = City.CityCords Then
							' Reports of any other type for this city are skipped.
							Select Case thisRep.ReportType
								Case ReportType.Attack
									' The strict greater-than keeps the earlier list index when
									' two reports share the same date.
									If thisRep.ReportDate > LastAttack Then
										LastAttackID = i
										LastAttack = thisRep.ReportDate
									End If

								Case ReportType.Scout
									If thisRep.ReportDate > LastScoutDate Then
										LastScoutID = i
										LastScoutDate = thisRep.ReportDate
									End If
							End Select
						End If

					Next

					'If we have at least one scout report on file then display it
					If LastScoutID >= 0 Then
						Me.ListBox1.Items.Add("")
						Me.ListBox1.Items.Add("-- Last Scout Report --")

						'Display his report info
						Dim thisRep As Report = Reports.Item(CInt(LastScoutID))
						Me.ListBox1.Items.Add(vbTab & "Report Number: " & vbTab & thisRep.ReportNumber)
						Me.ListBox1.Items.Add(vbTab & "Food Reported: " & vbTab & thisRep.Loot.Food)
						Me.ListBox1.Items.Add(vbTab & "Wood Reported: " & vbTab & thisRep.Loot.Wood)
						Me.ListBox1.Items.Add(vbTab & "Ore Reported:  " & vbTab & thisRep.Loot.Ore)
						Me.ListBox1.Items.Add(vbTab & "Stone Reported:" & vbTab & thisRep.Loot.Stone)
						Me.ListBox1.Items.Add(vbTab & "Gold Reported: " & vbTab & thisRep.Loot.Gold)
					End If


					If LastAttackID >= 0 Then
						Me.ListBox1.Items.Add("")
						Me.ListBox1.Items.Add("-- Last Attack Report --")

						Dim thisRep As Report = Reports.Item(CInt(LastAttackID))
						Me.ListBox1.Items.Add(vbTab & "Report Number: " & vbTab & thisRep.ReportNumber)
						Me.ListBox1.Items.Add(vbTab & "Food Looted: " & vbTab & thisRep.Loot.Food)
						Me.ListBox1.Items.Add(vbTab & "Wood Looted: " & vbTab & thisRep.Loot.Wood)
						Me.ListBox1.Items.Add(vbTab & "Ore Looted:  " & vbTab & thisRep.Loot.Ore)
						Me.ListBox1.Items.Add(vbTab & "Stone Looted:" & vbTab & thisRep.Loot.Stone)
						Me.ListBox1.Items.Add(vbTab & "Gold Looted: " & vbTab & thisRep.Loot.Gold)
					End If

					'Exit for
					Exit For
				End If
			Next

			If FoundCity = False Then
				Me.ListBox1.Items.Add("Could not find record of city")
				' The raw Text of the boxes is echoed here rather than their numeric Value.
				Me.ListBox1.Items.Add("with cords of " & Me.txtX.Text & " : " & Me.txtY.Text)
				Me.ListBox1.Items.Add("You should scout this city if")
				Me.ListBox1.Items.Add("would like to keep track of it.")
			End If

		Catch ex As Exception
			MsgBox("Error occured while looking up city. Description=" & ex.Message & vbCrLf & "Stack: " & ex.StackTrace)
		End Try

		Me.Enabled = True
		Me.Cursor = Cursors.Default
	End Sub

	''' <summary>
	''' Changing a coordinate triggers nothing, and a lookup runs only from the Lookup button or
	''' Enter.
	''' </summary>
	Private Sub txtY_ValueChanged(sender As Object, e As EventArgs) Handles txtY.ValueChanged

	End Sub
End Class
