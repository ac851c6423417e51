''' <summary>
''' Lets the user pick an alliance and lists every city owned by its members.
''' </summary>
Public Class frmAllianceInfo

    ''' <summary>
    ''' Fills the picker with each alliance name once; the combo is Sorted, so names appear
    ''' alphabetically.
    ''' </summary>
    Private Sub frmAllianceInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        For Each Player As People In Players
            ' Blank names and the "--" placeholder are skipped, so players without an alliance add
            ' no entry.
            If Not Player.Alliance = Nothing Then
                If Not Player.Alliance = "--" Then
                    If Player.Alliance.Length > 0 Then
                        If txtAllianceName.Items.Contains(Player.Alliance) = False Then
                            txtAllianceName.Items.Add(Player.Alliance)
                        End If
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds the whole list for the chosen alliance, giving one row per city.
    ''' </summary>
    Private Sub txtAllianceName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAllianceName.SelectedIndexChanged
        ListView1.Items.Clear()
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False 'stop them doing anything to it while list is populating.
        For Each player As People In Players
            If player.Alliance = txtAllianceName.Text Then
                For Each city As CityData In Citys
                    ' Owner names are matched case-insensitively, so a player with no matching
                    ' city adds no rows.
                    If city.OwnerName.ToUpper = player.Name.ToUpper Then
                        Dim LstView As New ListViewItem(player.Name)
                        LstView.SubItems.Add(city.CityName)
                        LstView.SubItems.Add(city.CityCords.X)
                        LstView.SubItems.Add(city.CityCords.Y)
                        LstView.SubItems.Add(player.CurrentMight)
                        LstView.SubItems.Add(player.LastMight)
                        ' Dates are stored as short-date strings, which the comparer's Date.Parse
                        ' reads back in the same culture.
                        LstView.SubItems.Add(city.LastScout.ToShortDateString)
                        LstView.SubItems.Add(city.LastAttack.ToShortDateString)
                        LstView.SubItems.Add(player.LastUpdated.ToShortDateString)
                        ListView1.Items.Add(LstView)
                    End If
                Next
            End If
        Next

        '/Enable form afterwards
        Me.Cursor = Cursors.Default
        ' Re-enabling here matters because the form stays unusable otherwise.
        Me.Enabled = True

    End Sub
End Class
