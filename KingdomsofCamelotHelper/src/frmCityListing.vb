Option Explicit On

Imports WelvaTra
Imports System.IO

''' <summary>
''' Lists every known rival city from the shared Citys and Reports collections, puts each one in an
''' attack-priority group with a colour, and hosts the menus that add, edit and delete cities and
''' reports. Startup runs the licence check first, then LoadSettings, LoadData and RefreshList in
''' that order, because the list needs the realm, column widths and main-city point that the
''' settings supply. Every edit follows one path: find the CityData whose coordinates match the
''' selected row's X and Y columns, change it, put it back into Citys, call SaveData, then call
''' RefreshList or RefreshGroupCounts to redraw. Hovering over a row builds a summary text, and a
''' timer later shows it in a custom pop-up. Settings are written to settings.data when the form
''' closes.
''' </summary>
Public Class frmCityListing
    ''' <summary>
    ''' Licensing client created in Form1_Load. The register, licensing and multiple-report handlers
    ''' read it, so they assume the load has already run.
    ''' </summary>
    Private _Registration As LicensingClient
    ''' <summary>
    ''' Number of the report last entered through the single-report window. The undo handlers look
    ''' up and remove the report with this number. It stays 0 until a report has been entered.
    ''' </summary>
    Private _LastReport As Long
    ''' <summary>
    ''' Width of each list column, indexed like ListView1.Columns. LoadSettings allocates and fills
    ''' it, ColumnWidthChanged keeps it current, and SaveSettings writes it out.
    ''' </summary>
    Private _ColumnWidths() As Short
    ''' <summary>
    ''' Where the hover pop-up should appear, in ListView1 client coordinates, 5 pixels right of the
    ''' cursor. It is also the point MouseMove measures against to decide whether the cursor has
    ''' strayed more than 5 pixels from a pop-up that is showing.
    ''' </summary>
    Private _ToolTipLocation As Point
    ''' <summary>
    ''' True while the cursor is over the list. MouseLeave clears it, so a hover timer that fires
    ''' after the cursor has left shows nothing.
    ''' </summary>
    Private _ToolTipLocationGood As Boolean
    ''' <summary>
    ''' Summary text built for the row under the cursor. It is Nothing when the cursor is over no
    ''' row, and then the timer handler shows nothing.
    ''' </summary>
    Private _ToolTipText As String
    ''' <summary>
    ''' Remembered bounds for the city report window. A rectangle whose X, Y, width and height sum
    ''' to zero or less counts as none, and the window then opens at this form's position.
    ''' </summary>
    Private _CityReportWindowRect As Rectangle
    ''' <summary>
    ''' Fires 500 ms after the last mouse movement over a row. Being a System.Timers.Timer, it
    ''' raises Elapsed on a thread-pool thread, which is why the handler uses Invoke.
    ''' </summary>
    Private WithEvents MouseHoverTimer As Timers.Timer

    Private Sub Form1_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Saving on close keeps the realm, main-city point, column widths and window placement for
        ' the next start.
        SaveSettings()
    End Sub

    ''' <summary>
    ''' Called by the city report window as it closes, so the next one opens with the same bounds.
    ''' </summary>
    Public Sub StoreCityReportLocation(ByVal Top As Integer, ByVal Left As Integer, ByVal Width As Integer, ByVal Height As Integer)
        _CityReportWindowRect = New Rectangle(Left, Top, Width, Height)
    End Sub

    ''' <summary>
    ''' The evaluation and licence check runs first, because an expired evaluation ends the program
    ''' before any data is loaded. After it come settings, the loading panel, realm data and the
    ''' list. On a first install the realm is chosen and its data loaded inside the check, and the
    ''' common path below then loads settings and data again.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Load the Licensing...
        _Registration = New LicensingClient("YOUR_LICENSING_PRODUCT_ID", 30)

        ' Set only on a first install, so the quick tips window opens after the list has been
        ' filled.
        Dim bShowQuickTips As Boolean = False

        ' Hidden by default. Only a registered copy that also obtains the "AllowBotTools" feature
        ' licence turns it back on below.
        BotsToolStripMenuItem.Visible = False

        'Do whatever is apropreate based of off registration status...
        With _Registration
            ' The branches are tried in order: an evaluation copy with days left shows the
            ' REGISTER menu, an expired evaluation gets the licence dialog, a first install gets
            ' the welcome and realm prompt, and a registered copy hides REGISTER. Not
            ' IsFirstInstall keeps a fresh install with days left out of the first branch, so it
            ' reaches the welcome path.
            If (Not (_Registration.IsFirstInstall) And _Registration.IsEvalLicense And _Registration.EvalDaysRemaining > 0) Then
                'Still evaluating the program
                REGISTERToolStripMenuItem.Visible = True
            ElseIf (Not (_Registration.IsRegistered) And _Registration.EvalDaysRemaining <= 0) Then
                'Evaluation period is up.
                _Registration.ShowLicenseDialog()
                ' Checked again after the dialog because the user may have entered a licence in
                ' it. Only a copy that is still unregistered and out of evaluation days is shut
                ' down.
                If (Not (_Registration.IsRegistered) AndAlso _Registration.EvalDaysRemaining <= 0) Then
                    MsgBox("Your evaluation time period has expired. Please visit http://www.vendor.example for purchasing options.")
                    ' Closing saves the settings, so they are read first and written back unchanged.
                    LoadSettings()
                    Me.Close()
                    Application.Exit()
                    ' Application.Exit does not stop the method that is running, so returning here
                    ' keeps settings and data from loading.
                    Exit Sub
                End If
            ElseIf (_Registration.IsFirstInstall) Then
                'First time installed.
                LoadSettings()
                Me.Show()
                MsgBox("This product is running under a 30 day evaluation period. Please visit http://www.vendor.example to purchase this program or other licensing information.")
                MsgBox("The first thing you should do is set what Realm you play on. You can find this on the upper right corner of the game.  Please select the appropriate realm.  You can change realms later.")
                bShowQuickTips = True
                Dim frmSelect As New frmSelectRealm
                frmSelect.TopMost = True
                frmSelect.SelectedRealm = CurrentRealm
                ' Only an OK result switches the realm and loads its data. A cancelled dialog
                ' leaves CurrentRealm unchanged.
                If (frmSelect.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                    CurrentRealm = frmSelect.SelectedRealm
                    SaveSettings()
                    LoadData(ProgressBar1, Label2)
                    RefreshList()
                End If

            ElseIf (_Registration.IsRegistered) Then
                'Check if registered
                REGISTERToolStripMenuItem.Visible = False
                If (_Registration.IsRegistered AndAlso _Registration.AcquireFeatureLicense("AllowBotTools")) Then
                    BotsToolStripMenuItem.Visible = True
                End If
            End If
        End With


        'Load Settings
        LoadSettings()

        Me.Text = "KocHelper - " & CurrentRealm & " - v" & My.Application.Info.Version.ToString(2)
        Me.Show()
        ' The panel fills the form and is brought to the front, so it covers the list while
        ' LoadData reports progress into ProgressBar1 and Label2.
        pnlLoading.Visible = True
        pnlLoading.BringToFront()
        Label1.Text = "Loading Data"
        ProgressBar1.Minimum = 0
        ProgressBar1.Value = 0
        ' Forces a repaint now. LoadData runs on this same UI thread, so without this the panel
        ' might not be painted before loading starts.
        Me.Refresh()
        LoadData(ProgressBar1, Label2)

        RefreshList()

        ' The quick tips wait until the list has been filled, so they appear over a ready window.
        If (bShowQuickTips) Then
            ShowQuickTips()
        End If

    End Sub

    ''' <summary>
    ''' Appends or updates the item count on each group header. A header without a hyphen gets " -
    ''' n" added. A header that already has one is cut at its last hyphen and given the new count,
    ''' so "Should Attack - 3" becomes "Should Attack - 5" instead of growing. Call it after
    ''' anything that moves items between groups.
    ''' </summary>
    Sub RefreshGroupCounts()
        For Each lItem As ListViewGroup In ListView1.Groups
            If (lItem.Header.Contains("-")) Then
                lItem.Header = lItem.Header.Substring(0, lItem.Header.LastIndexOf("-")) & "- " & _
                    lItem.Items.Count
            Else
                lItem.Header = lItem.Header & " - " & lItem.Items.Count
            End If
        Next

    End Sub

    ''' <summary>
    ''' Rebuilds the whole list from Citys. It clears items and groups, recreates the six groups,
    ''' then adds one row per city with twelve columns in header order, and chooses each row's group
    ''' and colour from the sent flag, recent attacks and scout reports. Each city is handled in its
    ''' own Try, so one bad record shows a message and the rest still load.
    ''' </summary>
    Sub RefreshList()
        Dim lObj As ListViewItem
        Dim sMessage As String
        Dim bItemFound As Boolean

        Me.Text = "KoCHelper - " & CurrentRealm & " - v" & My.Application.Info.Version.ToString(2)
        pnlLoading.Visible = True
        pnlLoading.BringToFront()
        Label1.Text = "Refreshing List"
        ProgressBar1.Value = 0
        ' Maximum equals the city count, so the one-per-city increment below ends exactly at full.
        ProgressBar1.Maximum = Citys.Count
        Label2.Text = Citys.Count.ToString("#,##0") & " known cities."
        Me.Cursor = Cursors.WaitCursor
        ' The form is disabled and the list hidden while it is rebuilt, so clicks and repaints
        ' cannot reach a half-filled list. Both are restored at the end.
        Me.Enabled = False

        ListView1.Visible = False
        ' BeginUpdate stops the list repainting after every Add. EndUpdate at the end redraws it
        ' once.
        ListView1.BeginUpdate()
        ListView1.Items.Clear()
        ListView1.Groups.Clear()
        ' Later code looks groups up by these keys ("Sent", "Attack" and so on), so the keys here
        ' and in every Groups("...") call must be spelled alike. RefreshGroupCounts appends counts
        ' to the header text.
        ListView1.Groups.Add(New ListViewGroup("Sent", "Attack or Scout has been sent"))
        ListView1.Groups.Add(New ListViewGroup("Attack", "Should Attack"))
        ListView1.Groups.Add(New ListViewGroup("Scout", "Scouting Report Needed"))
        ListView1.Groups.Add(New ListViewGroup("Dont", "Currently Not Worthy"))
        ListView1.Groups.Add(New ListViewGroup("Active", "Player Appears Active"))
        ListView1.Groups.Add(New ListViewGroup("Attacked", "Already Attacked Lately"))
        sMessage = ""
        ' A single Loot value is reused for every city. Its fields are zeroed at the top of each
        ' pass so the previous city's totals do not carry over.
        Dim lLoot As New Loot

        For Each Entry As CityData In Citys

            Try
                Try
                    ' Kept in its own Try so a progress-bar failure, such as Value passing
                    ' Maximum, never stops a city from being listed.
                    ProgressBar1.Value += 1
                    ' Repaints only on every tenth city (values 2, 12, 22 and so on), so progress
                    ' shows without a repaint per row.
                    If ((ProgressBar1.Value Mod 10) = 2) Then
                        pnlLoading.Refresh()
                    End If
                Catch ex As Exception

                End Try


                lLoot.Food = 0
                lLoot.Gold = 0
                lLoot.Ore = 0
                lLoot.Stone = 0
                lLoot.Wood = 0

                ' Subitems must be added in column-header order, because sorting, the hover text
                ' and every edit handler read X and Y back as SubItems(1) and SubItems(2).
                lObj = New ListViewItem(Entry.CityName)
                lObj.SubItems.Add(Entry.CityCords.X)
                lObj.SubItems.Add(Entry.CityCords.Y)
                ' A Date that was never set equals Nothing (DateTime.MinValue) and is shown as
                ' "Never" instead of year one.
                lObj.SubItems.Add(IIf(Entry.LastScout = Nothing, "Never", Entry.LastScout.ToString("MM/dd/yy hh:mm tt")))
                lObj.SubItems.Add(IIf(Entry.LastAttack = Nothing, "Never", Entry.LastAttack.ToString("MM/dd/yy hh:mm tt")))
                ' The sign prefix shows which way might moved since the last entry: Might 120,000
                ' against LastMight 100,000 gives "+ 120,000".
                If (Entry.Might > Entry.LastMight) Then
                    lObj.SubItems.Add("+ " & Entry.Might.ToString("#,##0"))
                ElseIf (Entry.Might = Entry.LastMight) Then
                    lObj.SubItems.Add(Entry.Might.ToString("#,##0"))
                Else
                    lObj.SubItems.Add("- " & Entry.Might.ToString("#,##0"))
                End If
                ' Straight-line distance from the main city. With the main city at (100, 100) and
                ' a target at (103, 104), the result is sqrt(9 + 16) = 5.
                Dim Distance As Double = Math.Sqrt(Math.Pow(Entry.CityCords.X - _MainCityPoint.X, 2) + Math.Pow(Entry.CityCords.Y - _MainCityPoint.Y, 2))
                lObj.SubItems.Add(Distance.ToString("#,##0"))
                sMessage = "Might Change: " & (Entry.Might - Entry.LastMight).ToString("#,##0") & vbCrLf

                ' A city whose upper-cased owner name is in ActivePlayers counts as active.
                ' List(Of String).Contains is case-sensitive, so the list must hold upper-case
                ' names for a match.
                If (Not (ActivePlayers Is Nothing) AndAlso Not (Entry.OwnerName Is Nothing) AndAlso ActivePlayers.Contains(Entry.OwnerName.ToUpper)) Then
                    Entry.IsActive = True
                End If

                ' Active cities start in the Active group. Later branches may still move them to
                ' Sent or Attacked, and the analysis branches send active cities back to Active.
                If (Entry.IsActive) Then
                    sMessage &= "City is ACTIVE since " & Entry.DateSetActive.ToString("MM/dd/yyy hh:mm tt") & vbCrLf
                    lObj.Group = ListView1.Groups("Active")
                Else
                    sMessage &= "City is Inactive." & vbCrLf
                End If

                If (Not (Entry.OwnerName Is Nothing)) Then
                    If (Not (PeopleBeingFarmed Is Nothing) AndAlso PeopleBeingFarmed.Contains(Entry.OwnerName.ToUpper)) Then
                        sMessage &= "Owner is on Farm list." & vbCrLf
                    End If


                End If

                lObj.SubItems.Add(IIf(Entry.IsActive, "Yes", "No"))

                ' Order of precedence: a pending scout or attack comes first, then an attack in
                ' the last 18 hours, then loot analysis for cities with more than one scout and
                ' more than one attack, then the scout-only analysis. A city that matches none
                ' keeps any group it already has, or falls to Scout below.
                If (Entry.ScoutOrAttackSent) Then
                    lObj.Group = ListView1.Groups("Sent")
                    lObj.ForeColor = Color.MediumOrchid
                ElseIf (Entry.LastAttack >= Now.AddHours(-18)) Then
                    lObj.ForeColor = Color.DarkGray
                    lObj.Group = ListView1.Groups("Attacked")
                ElseIf (Entry.NumScouts > 1 AndAlso Entry.NumAttacks > 1) Then
                    If (Entry.NumScouts > 0) Then
                        ' Scans every report at this city's coordinates with a date marker that
                        ' starts at the city's last attack and only moves forward.
                        Dim LastAttack As Date = Entry.LastAttack
                        Dim LastScoutReportNumber As Long = 0
                        Dim Attacked As Boolean = False
                        Dim LastScoutLoot As Loot = Nothing
                        ' A scout newer than the marker moves the marker to its date, records its
                        ' number and loot, and drops any attack loot summed so far. An attack
                        ' newer than the marker adds its food, ore, wood and stone. Reports is
                        ' walked in stored order, so an attack is summed only if it is newer than
                        ' the newest scout seen before it.
                        For Each Report As Report In Reports
                            If (Report.CityCords = Entry.CityCords) Then
                                If (Report.ReportType = ReportType.Scout) Then
                                    If (Report.ReportDate > LastAttack) Then
                                        LastAttack = Report.ReportDate
                                        LastScoutReportNumber = Report.ReportNumber
                                        LastScoutLoot = Report.Loot
                                        lLoot = Nothing
                                        Attacked = False
                                    End If
                                ElseIf (Report.ReportType = ReportType.Attack) Then
                                    If (Report.ReportDate > LastAttack) Then
                                        lLoot.Food += Report.Loot.Food
                                        lLoot.Ore += Report.Loot.Ore
                                        lLoot.Wood += Report.Loot.Wood
                                        lLoot.Stone += Report.Loot.Stone
                                        Attacked = True
                                    End If
                                End If
                            End If
                        Next
                        Dim StorageLevel As Integer = 0
                        'Modify loot by what we have attacked...
                        If (LastScoutReportNumber > 0 And Attacked) Then
                            ' Reached when a scout was found and attacks followed it. The scout's
                            ' figures are subtracted per resource from the summed attack loot, so
                            ' 300,000 ore taken against a scout showing 500,000 gives -200,000.
                            ' Gold is left untouched.
                            lLoot.Ore = lLoot.Ore - LastScoutLoot.Ore
                            lLoot.Wood = lLoot.Wood - LastScoutLoot.Wood
                            lLoot.Food = lLoot.Food - LastScoutLoot.Food
                            lLoot.Stone = lLoot.Stone - LastScoutLoot.Stone
                        ElseIf (Not (Attacked)) Then
                            'If we havent attacked, and we dont have any reports telling an estimated loot.
                            'just grab the previous attack loot
                            For Each Report As Report In Reports
                                ' With no attack after the scout, the loot becomes that of the
                                ' first stored attack report dated on the same calendar day as the
                                ' city's last attack. If none matches, lLoot keeps its current
                                ' value.
                                If (Report.CityCords = Entry.CityCords AndAlso Report.ReportType = ReportType.Attack AndAlso Report.ReportDate.Date = Entry.LastAttack.Date) Then
                                    lLoot = Report.Loot
                                    Exit For
                                End If
                            Next
                        End If
                        ' Packs the newest scout's number, loot and date into a Report, so
                        ' ShouldHilightCity can judge it like a stored scout report.
                        Dim NewestScout As New Report
                        NewestScout.ReportNumber = LastScoutReportNumber
                        NewestScout.Loot = LastScoutLoot
                        NewestScout.ReportDate = LastAttack
                        If (NewestScout.ReportNumber = LastScoutReportNumber) Then
                            If (ShouldHilightCity(Entry, NewestScout, lLoot, StorageLevel)) Then
                                ' Worth attacking. An active city goes to Active in black, and an
                                ' inactive one goes to Attack in yellow-green, recoloured below by
                                ' the size of its largest pile.
                                If (Entry.IsActive) Then
                                    lObj.Group = ListView1.Groups("Active")
                                    lObj.ForeColor = Color.Black
                                Else
                                    lObj.Group = ListView1.Groups("Attack")
                                    lObj.ForeColor = Color.YellowGreen
                                    ' Food of 1,200,000 gives BlueViolet. Ore of 600,000 with food
                                    ' of 300,000 gives MediumSeaGreen. Ore of 400,000 alone stays
                                    ' YellowGreen.
                                    If (lLoot.Ore > 500000 Or lLoot.Wood > 500000 Or lLoot.Food > 500000) Then
                                        If (lLoot.Food > 1000000) Then
                                            lObj.ForeColor = Color.BlueViolet
                                        Else
                                            lObj.ForeColor = Color.MediumSeaGreen
                                        End If
                                    End If
                                End If
                            ElseIf (Entry.NumScouts < 3 OrElse Entry.LastScout < Now.AddDays(-7)) Then
                                'has less then 3 scout reports, or we have scouted it 7 days ago
                                If (Entry.IsActive) Then
                                    lObj.Group = ListView1.Groups("Active")
                                ElseIf (Entry.LastScout > Now.AddHours(-18)) Then
                                    'Already scouted within the past 18 hours...so dont scout or attack it.
                                    lObj.Group = ListView1.Groups("Dont")
                                Else
                                    lObj.Group = ListView1.Groups("Scout")
                                End If
                                ' Peru marks a scout whose report carried no loot at all, with all
                                ' five resources zero. Otherwise the row is black.
                                If (NewestScout.Loot.Gold = 0 And NewestScout.Loot.Wood = 0 And NewestScout.Loot.Ore = 0 And NewestScout.Loot.Stone = 0 And NewestScout.Loot.Food = 0) Then
                                    lObj.ForeColor = Color.Peru
                                Else
                                    lObj.ForeColor = Color.Black
                                End If
                            Else
                                ' Neither worth attacking nor due for a scout: the row is red and
                                ' goes to Dont, or to Active if the player is active.
                                If (Not (Entry.IsActive)) Then
                                    lObj.Group = ListView1.Groups("Dont")
                                Else
                                    lObj.Group = ListView1.Groups("Active")
                                End If
                                lObj.ForeColor = Color.Red
                            End If
                        End If


                    End If
                ElseIf (Entry.NumScouts > 0) Then
                    'If we only have 1 scout and no attack.
                    Dim LastAttack As Date = Entry.LastAttack
                    ' Cities that reach this point have scouts but not both more than one scout
                    ' and more than one attack. The newest scout later than the city's last attack
                    ' is found, and that stored report is then judged directly.
                    Dim LastScoutReportNumber As Long = 0
                    For Each Report As Report In Reports
                        If (Report.CityCords = Entry.CityCords AndAlso Report.ReportType = ReportType.Scout AndAlso Report.ReportDate > LastAttack) Then
                            LastAttack = Report.ReportDate
                            LastScoutReportNumber = Report.ReportNumber
                        End If
                    Next

                    ' Zero means no scout is newer than the last attack. The city then gets no
                    ' group here and later falls to Scout.
                    If (LastScoutReportNumber > 0) Then
                        For Each Report As Report In Reports
                            If (Report.ReportNumber = LastScoutReportNumber) Then
                                If (ShouldHilightCity(Entry, Report, lLoot)) Then
                                    If (Entry.IsActive) Then
                                        lObj.Group = ListView1.Groups("Active")
                                        lObj.ForeColor = Color.Black
                                    Else
                                        lObj.Group = ListView1.Groups("Attack")
                                        lObj.ForeColor = Color.YellowGreen
                                    End If
                                ElseIf (Entry.NumScouts < 3 OrElse Entry.LastScout < Now.AddDays(-7)) Then
                                    'has less then 3 scout reports, or we have scouted it 7 days ago
                                    If (Entry.IsActive) Then
                                        lObj.Group = ListView1.Groups("Active")
                                    ElseIf (Entry.LastScout > Now.AddHours(-18)) Then
                                        'Already scouted within the past 18 hours...so dont scout or attack it.
                                        lObj.Group = ListView1.Groups("Dont")
                                    Else
                                        lObj.Group = ListView1.Groups("Scout")
                                    End If
                                    ' Same colouring as above: Peru when the scout report shows no
                                    ' loot of any kind, black otherwise.
                                    If (Report.Loot.Gold = 0 And Report.Loot.Wood = 0 And Report.Loot.Ore = 0 And Report.Loot.Stone = 0 And Report.Loot.Food = 0) Then
                                        lObj.ForeColor = Color.Peru
                                    Else
                                        lObj.ForeColor = Color.Black
                                    End If
                                Else
                                    If (Not (Entry.IsActive)) Then
                                        lObj.Group = ListView1.Groups("Dont")
                                    Else
                                        lObj.Group = ListView1.Groups("Active")
                                    End If
                                    lObj.ForeColor = Color.Red
                                End If
                            End If
                        Next
                    End If
                End If




                ' Column 9, "*Attacked", holds the attack count.
                lObj.SubItems.Add(Entry.NumAttacks.ToString("#,##0"))
                ' A missing or empty owner shows "Unknown". An owner spelled "unknown" in any case
                ' is also skipped by the farm and alliance lookups below.
                If (Entry.OwnerName Is Nothing OrElse Entry.OwnerName.Length < 1) Then
                    lObj.SubItems.Add("Unknown")
                Else
                    lObj.SubItems.Add(Entry.OwnerName)
                End If
                If (Not (Entry.OwnerName Is Nothing) AndAlso Entry.OwnerName.ToUpper <> "UNKNOWN") Then
                    ' Owners on the farm list are shown with an underlined row.
                    If (PeopleBeingFarmed.Contains(Entry.OwnerName.ToUpper)) Then
                        lObj.Font = New Font(Me.Font, FontStyle.Underline)
                    End If
                    bItemFound = False
                    ' The alliance comes from the first player whose name matches the owner,
                    ' ignoring case. If none matches, an empty cell keeps the row at twelve
                    ' columns.
                    For Each Player As People In Players
                        If (Player.Name.ToUpper = Entry.OwnerName.ToUpper) Then
                            lObj.SubItems.Add(Player.Alliance)
                            bItemFound = True
                            Exit For
                        End If
                    Next
                    If Not (bItemFound) Then lObj.SubItems.Add("")
                Else
                    lObj.SubItems.Add("")
                End If

                ' The last column shows loot in thousands: ore 400,000, wood 300,000 and food
                ' 534,000 total 1,234,000 and show as "1,234". A city never attacked shows "0".
                If (Entry.NumAttacks <= 0) Then
                    lObj.SubItems.Add("0")
                Else
                    lObj.SubItems.Add(((lLoot.Gold + lLoot.Ore + lLoot.Wood + lLoot.Food) / 1000).ToString("#,##0"))
                End If


                If (sMessage Is Nothing OrElse sMessage.Length = 0) Then
                    sMessage = "No additional information"
                End If

                ' A city that no branch placed, such as one never scouted, lands in Scout.
                If (lObj.Group Is Nothing) Then
                    lObj.Group = ListView1.Groups("Scout")
                End If

                ' The list's own tooltip is left empty. The hover pop-up driven by MouseMove shows
                ' the summary instead.
                lObj.ToolTipText = ""
                ListView1.Items.Add(lObj)
            Catch ex As Exception
                MsgBox("An error occured in 'RefreshList'. Desc=" & ex.Message & vbCrLf & ex.StackTrace)
            End Try
        Next
        ' Counts are appended only after every item is in its group.
        RefreshGroupCounts()
        ListView1.EndUpdate()
        ListView1.Visible = True
        pnlLoading.Visible = False
        Me.Enabled = True
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        ' The static header keeps the last clicked column between calls. Every clicked header gets
        ' a two-character prefix, "> " or "< ", which the next click strips before adding a new
        ' one.
        Static pColumnHeader As ColumnHeader


        Try
            Dim CurrentHeader As ColumnHeader = CType(sender.Columns(e.Column), ColumnHeader)
            Dim order As SortOrder
            ' First click on Name: there is no previous header, so the order is None and the text
            ' becomes "> Name". Second click on Name: same header, starting with "> ", so the
            ' order is Ascending and the text becomes "< Name". Third click: "< Name" does not
            ' start with "> ", so it returns to None. Clicking another column strips the old
            ' prefix and starts the new column at None.
            If (pColumnHeader Is Nothing) Then
                order = SortOrder.None
            Else
                If (CurrentHeader.Equals(pColumnHeader)) Then
                    If (pColumnHeader.Text.StartsWith("> ")) Then
                        order = SortOrder.Ascending
                    Else
                        order = SortOrder.None
                    End If
                Else
                    order = SortOrder.None
                End If
                ' There are always two characters to cut, because every header stored in
                ' pColumnHeader got a prefix below.
                pColumnHeader.Text = pColumnHeader.Text.Substring(2)
            End If

            pColumnHeader = CurrentHeader

            If (order = SortOrder.None) Then
                pColumnHeader.Text = "> " & pColumnHeader.Text
            Else
                pColumnHeader.Text = "< " & pColumnHeader.Text
            End If

            Dim lvwColumnSorter As New ListViewComparer(e.Column, order)
            ' One flag per column, in header order. X, Y, Might, Distance, *Attacked and the loot
            ' column compare as numbers, Last Scout and Last Attack compare as dates, and the rest
            ' compare as text. Adding a column means extending both arrays.
            lvwColumnSorter.NumericFields = New Boolean() {False, True, True, False, False, True, True, False, True, False, False, True}
            lvwColumnSorter.DateFields = New Boolean() {False, False, False, True, True, False, False, False, False, False, False, False}


            ' sender is typed Object, so ListViewItemSorter and Sort are resolved late-bound at
            ' run time against ListView1.
            sender.ListViewItemSorter = lvwColumnSorter
            sender.Sort()
            ' The list is then rebuilt, clearing and re-adding every item while the new sorter
            ' stays attached.
            RefreshList()
        Catch ex As Exception
            MsgBox("Failed to sort items. Description=" & ex.Message & vbCrLf & "Stack: " & ex.StackTrace)
        End Try
    End Sub

    Private Sub ListView1_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnWidthChangedEventArgs) Handles ListView1.ColumnWidthChanged
        ' Widths are recorded only while the form is visible, so widths applied before the first
        ' Show are not written back. The Nothing check covers events raised before LoadSettings
        ' allocates the array.
        If (Me.Visible) Then
            If (_ColumnWidths Is Nothing) Then Return
            _ColumnWidths(e.ColumnIndex) = CShort(ListView1.Columns(e.ColumnIndex).Width)
        End If
    End Sub

    ''' <summary>
    ''' Opens the city report window for a single selected row. It passes the row's list index to
    ''' ConnectToItem and this form as ParentListing.
    ''' </summary>
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        If (ListView1.SelectedItems.Count = 1) Then
            Dim frmCities As New frmCityReports
            frmCities.StartPosition = FormStartPosition.Manual
            frmCities.Location = Me.Location
            frmCities.ParentListing = Me
            ' The remembered rectangle is used only when its four values sum to more than zero.
            If (_CityReportWindowRect.X + _CityReportWindowRect.Y + _CityReportWindowRect.Width + _CityReportWindowRect.Height > 0) Then
                frmCities.Location = New Point(_CityReportWindowRect.X, _CityReportWindowRect.Y)
                frmCities.Width = _CityReportWindowRect.Width
                frmCities.Height = _CityReportWindowRect.Height
            End If
            ' Keeps the window on the screen that holds this form. With a working area from 0 to
            ' 1920, a window at X 1500 that is 600 wide would end at 2100, so it moves to X 1320
            ' at this form's top.
            Dim tmpScreen As Screen = Screen.FromPoint(Me.Location)
            If (frmCities.Location.X + frmCities.Width > tmpScreen.WorkingArea.Left + tmpScreen.WorkingArea.Width) Then
                frmCities.Location = New Point(tmpScreen.WorkingArea.Width - frmCities.Width + tmpScreen.WorkingArea.Left, Me.Top)
            End If
            frmCities.ConnectToItem(ListView1.SelectedItems(0).Index)
            frmCities.TopMost = True
            frmCities.Show()
        End If
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        Me.TopMost = CheckBox1.Checked
    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        ' Unchecking shows a flat list. The groups assigned by RefreshList stay on the items and
        ' reappear when the box is checked again.
        ListView1.ShowGroups = CheckBox2.Checked
    End Sub

    Private Sub ListView1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.MouseLeave
        _ToolTipLocationGood = False
    End Sub

    ''' <summary>
    ''' Builds the hover summary for the row under the cursor and restarts the 500 ms timer that
    ''' shows it, so the pop-up appears only once the mouse rests. The static pIsRecursive flag
    ''' blocks re-entry, because Application.DoEvents below can deliver more MouseMove events before
    ''' this call returns.
    ''' </summary>
    Private Sub ListView1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseMove
        Static pIsRecursive As Boolean = False
        Dim IsVisible As Boolean

        ' Set before the re-entry check, so even a skipped call marks the cursor as being over the
        ' list.
        _ToolTipLocationGood = True
        If pIsRecursive Then Exit Sub

        If (Not (tmpUserControl Is Nothing) AndAlso tmpUserControl.Visible) Then
            IsVisible = True
            ' A pop-up that is showing is hidden once the cursor is more than 5 pixels from where
            ' it was placed on either axis. A move from (100, 50) to (104, 53) keeps it, and a
            ' move to (107, 50) hides it.
            If (_ToolTipLocation.X > e.Location.X + 5 Or _ToolTipLocation.X < e.Location.X - 5 Or _ToolTipLocation.Y > e.Location.Y + 5 Or _ToolTipLocation.Y < e.Location.Y - 5) Then
                tmpUserControl.Hide()
            End If
        End If

        _ToolTipLocation = Me.ListView1.PointToClient(Windows.Forms.Cursor.Position)
        _ToolTipLocation.X = _ToolTipLocation.X + 5

        Dim li As System.Windows.Forms.ListViewItem = (CType(sender, ListView)).GetItemAt(e.X, e.Y)
        If (li Is Nothing) Then
            _ToolTipText = Nothing
            Exit Sub
        End If
        ' The row is matched back to its CityData through its X and Y subitems. SubItems order is
        ' fixed by RefreshList and does not change when columns are dragged, so indexes 1 and 2
        ' always hold the coordinates.
        Dim cords As System.Drawing.Point = New Point(CType(li.SubItems.Item(1).Text, Integer), CType(li.SubItems.Item(2).Text, Integer))
        pIsRecursive = True

        ' The AppStarting cursor shows during the search and is reset on both exit paths.
        Me.Cursor = Cursors.AppStarting
        For Each Entry As CityData In Citys
            If (Entry.CityCords = cords) Then
                Dim tmp As String = ""
                tmp = "City Name: " & Entry.CityName & " " & Entry.CityCords.ToString & vbCrLf
                If (Not (Entry.OwnerName Is Nothing) AndAlso Entry.OwnerName.Length > 0) Then tmp = tmp & "Owner Name: " & Entry.OwnerName & vbCrLf
                If (Entry.IsActive) Then
                    tmp = tmp & "Active Since: " & Entry.DateSetActive.ToShortDateString & vbCrLf
                End If

                tmp = tmp & "Might: " & Entry.Might.ToString & vbCrLf
                ' A LastMight of 0 is taken to mean there is no earlier might, so no change line
                ' is added.
                If Not (Entry.LastMight = 0) Then tmp = tmp & "Might Change: " & (Entry.Might - Entry.LastMight).ToString & vbCrLf
                tmp = tmp & "---------------------------------------" & vbCrLf
                If (Entry.NumAttacks > 0) Then
                    tmp = tmp & "Last Attack: " & Entry.LastAttack.ToShortDateString & " " & Entry.LastAttack.ToShortTimeString & vbCrLf
                    tmp = tmp & "Times Attacked: " & Entry.NumAttacks.ToString & vbCrLf
                Else
                    tmp = tmp & "Never Attacked." & vbCrLf
                End If

                If (Entry.NumScouts > 0) Then
                    tmp = tmp & "Last Scout: " & Entry.LastScout.ToShortDateString & " " & Entry.LastScout.ToShortTimeString & vbCrLf
                    tmp = tmp & "Times Scouted: " & Entry.NumScouts.ToString & vbCrLf
                Else
                    tmp = tmp & "Never Scouted" & vbCrLf
                End If

                If Not Entry.Notes Is Nothing Then
                    tmp = tmp & "---------------------------------------" & vbCrLf
                    ' Notes longer than 300 characters are cut at the first space at or after
                    ' index 250, or at index 250 when no space follows it, and "..." is appended.
                    If (Entry.Notes.Length > 300) Then
                        tmp = tmp & Entry.Notes.Substring(0, Math.Max(250, Entry.Notes.IndexOf(" ", 250))) & "..."
                    Else
                        tmp = tmp & Entry.Notes
                    End If
                End If

                li.ToolTipText = tmp
                _ToolTipText = tmp

                Me.Cursor = Cursors.Default

                ' A pop-up that is already showing is updated in place only when the new text
                ' differs in length from its current text. This avoids repainting the same summary
                ' on every small move.
                If (IsVisible AndAlso _ToolTipText.Length <> tmpUserControl.Label1.Text.Length) Then
                    _ToolTipLocation = Me.ListView1.PointToClient(Windows.Forms.Cursor.Position)
                    _ToolTipLocation.X = _ToolTipLocation.X + 5
                    tmpUserControl.Location = _ToolTipLocation
                    tmpUserControl.Label1.Text = _ToolTipText
                    tmpUserControl.Visible = True
                    tmpUserControl.Refresh()
                    Application.DoEvents()
                End If

                ' The timer is created on the first hover. Restarting it on every move makes it
                ' fire 500 ms after the last move over a row.
                If (MouseHoverTimer Is Nothing) Then
                    MouseHoverTimer = New System.Timers.Timer(500)
                End If
                If (MouseHoverTimer.Enabled) Then MouseHoverTimer.Stop()

                Application.DoEvents()
                MouseHoverTimer.Start()
                ' Cleared before each return, so the next MouseMove is processed.
                pIsRecursive = False
                Exit Sub
            End If
        Next

        Me.Cursor = Cursors.Default
        pIsRecursive = False
    End Sub

    ''' <summary>
    ''' The name, owner, might and notes commands act on SelectedItems(0) only, so they are enabled
    ''' just for a single selection. Marking, sent and delete handle any number of rows.
    ''' </summary>
    Private Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        If (ListView1.SelectedItems.Count = 1) Then
            ViewNotesToolStipMenu.Enabled = True
            EnterMightToolStripMenuItem.Enabled = True
            SetOwnerNameToolStripMenuItem.Enabled = True
            SetNameToolStripMenuItem.Enabled = True
        Else
            ViewNotesToolStipMenu.Enabled = False
            EnterMightToolStripMenuItem.Enabled = False
            SetOwnerNameToolStripMenuItem.Enabled = False
            SetNameToolStripMenuItem.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Finds the city by the selected row's coordinates, asks for a new name and stores it.
    ''' Cancelling the InputBox returns an empty string, which leaves the city as it was, just as an
    ''' unchanged name does.
    ''' </summary>
    Private Sub SetNameToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetNameToolStripMenuItem.Click
        Dim sMessage As String
        Dim fromCity As CityData
        Dim tmpCords As Point
        Dim bFound As Boolean = False

        Try
            tmpCords.X = Integer.Parse(ListView1.SelectedItems(0).SubItems(1).Text)
            tmpCords.Y = Integer.Parse(ListView1.SelectedItems(0).SubItems(2).Text)

            For Each City As CityData In Citys
                If (City.CityCords = tmpCords) Then
                    fromCity = City
                    bFound = True
                    Exit For
                End If
            Next

            If Not (bFound) Then
                MsgBox("Failed to find city with cordinates of " & tmpCords.ToString)
                Exit Sub
            End If
            ' TopMost is turned off while the input box is open so the main window cannot cover
            ' it. Afterwards it is restored from the Keep On Top box.
            Me.TopMost = False
            sMessage = InputBox("What is the name of the selected city?", "Modify City Name", ListView1.SelectedItems(0).Text)
            Me.TopMost = CheckBox1.Checked
            If (sMessage.Length > 0 AndAlso sMessage <> ListView1.SelectedItems(0).Text) Then
                ' The changed record is removed and added back rather than edited in place, which
                ' also moves it to the end of Citys. SaveData then writes the collections.
                Citys.Remove(fromCity)
                fromCity.CityName = sMessage
                Citys.Add(fromCity)
                SaveData()
                RefreshList()
                MsgBox("City name has been modified")
            End If

        Catch ex As Exception
            MsgBox("Failed to update city name. Description: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' For each selected row, the matching city is flagged active with the current time, and the
    ''' owner's player record is flagged active too. Rows move straight into Active without a full
    ''' RefreshList, so only the group counts are recomputed.
    ''' </summary>
    Private Sub MarkActiveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MarkActiveToolStripMenuItem.Click
        Dim tmpCords As Point

        ListView1.BeginUpdate()
        For Each Item As ListViewItem In ListView1.SelectedItems
            With Item
                tmpCords.X = Integer.Parse(.SubItems(1).Text)
                tmpCords.Y = Integer.Parse(.SubItems(2).Text)

                For Each City As CityData In Citys
                    If (City.CityCords = tmpCords) Then
                        ' Removing from Citys inside its own For Each is followed by Exit For, so
                        ' enumeration never continues over the changed collection.
                        Citys.Remove(City)
                        City.IsActive = True
                        City.DateSetActive = Now
                        Citys.Add(City)
                        For Each Player As People In Players
                            ' Players are matched ignoring case, and only the first match is
                            ' updated.
                            If (Player.Name.ToUpper = UCase(City.OwnerName)) Then
                                Players.Remove(Player)
                                Player.IsActive = True
                                Players.Add(Player)
                                Exit For
                            End If
                        Next
                        ' Data is saved once for each city marked.
                        SaveData()
                        .Group = ListView1.Groups("Active")
                        .ForeColor = Color.DarkGray
                        Exit For
                    End If
                Next
            End With
        Next
        ListView1.EndUpdate()
        RefreshGroupCounts()
        MsgBox("City(s) have been marked active")
    End Sub

    ''' <summary>
    ''' Unlike marking active, this saves once after the loop and rebuilds the whole list, so the
    ''' cities are regrouped by the normal rules. DateSetActive is still stamped with the current
    ''' time.
    ''' </summary>
    Private Sub MarkInactiveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MarkInactiveToolStripMenuItem.Click
        Dim tmpCords As Point

        ListView1.BeginUpdate()
        For Each Item As ListViewItem In ListView1.SelectedItems
            With Item
                tmpCords.X = Integer.Parse(.SubItems(1).Text)
                tmpCords.Y = Integer.Parse(.SubItems(2).Text)
                For Each City As CityData In Citys
                    If (City.CityCords = tmpCords) Then
                        Citys.Remove(City)
                        City.IsActive = False
                        City.DateSetActive = Now
                        Citys.Add(City)
                        For Each Player As People In Players
                            If (Player.Name.ToUpper = UCase(City.OwnerName)) Then
                                Players.Remove(Player)
                                Player.IsActive = False
                                Players.Add(Player)
                                Exit For
                            End If
                        Next
                        Exit For
                    End If
                Next
            End With
        Next
        ListView1.EndUpdate()
        SaveData()
        RefreshList()
        MsgBox("City(s) has been marked inactive")
    End Sub

    ''' <summary>
    ''' Rewrites settings.data in the program folder as "Key:value" lines that LoadSettings parses
    ''' back. The old file is deleted first so no stale key survives. Column widths are written as
    ''' "ColumnWidths_CityListing:index:width", one line per column.
    ''' </summary>
    Private Sub SaveSettings()
        Dim oWrite As StreamWriter
        Dim sFile As String
        Dim i As Short

        sFile = My.Application.Info.DirectoryPath.TrimEnd(New Char() {"\"c}) & "\settings.data"

        If (File.Exists(sFile)) Then File.Delete(sFile)

        oWrite = New StreamWriter(sFile)
        oWrite.WriteLine("CurrentRealm:" & CurrentRealm)
        oWrite.WriteLine("MainCityX:" & _MainCityPoint.X.ToString)
        oWrite.WriteLine("MainCityY:" & _MainCityPoint.Y.ToString)
        For i = 0 To ListView1.Columns.Count - 1
            oWrite.WriteLine("ColumnWidths_CityListing:" & i.ToString & ":" & _ColumnWidths(i).ToString)
        Next

        ' The window state is stored as its integer value: 0 for normal, 1 for minimized, 2 for
        ' maximized.
        oWrite.WriteLine("WindowState_CityListing:" & (CType(Me.WindowState, Int32)).ToString)
        oWrite.WriteLine("WindowWidth_CityListing:" & Me.Width.ToString)
        oWrite.WriteLine("WindowHeight_CityListing:" & Me.Height.ToString)
        oWrite.WriteLine("WindowTop_CityListing:" & Me.Top.ToString)
        oWrite.WriteLine("WindowLeft_CityListing:" & Me.Left.ToString)


        oWrite.Close()
        oWrite.Dispose()
    End Sub

    ''' <summary>
    ''' Resets ActivePlayers to an empty list, then reads realms.data and settings.data from the
    ''' program folder. realms.data is required: blank lines and lines starting with an apostrophe
    ''' are skipped, the rest become the realm list, and without the file the program closes. Column
    ''' widths start from the designer values, so a settings file that lacks some widths still
    ''' leaves every column sized.
    ''' </summary>
    Private Sub LoadSettings()
        Dim sFile As String
        Dim sLine As String
        Dim lItems() As String
        Dim i As Short

        'Initialize the active players list...
        ActivePlayers = New List(Of String)


        sFile = My.Application.Info.DirectoryPath.TrimEnd(New Char() {"\"c}) & "\realms.data"
        Realms = New List(Of String)
        If (File.Exists(sFile)) Then
            Dim oRead As StreamReader = New StreamReader(sFile)
            While Not (oRead.EndOfStream)
                sLine = oRead.ReadLine
                sLine = sLine.Trim()
                If (sLine.Length > 0) Then
                    If Not (sLine.StartsWith("'")) Then
                        Realms.Add(sLine)
                    End If
                End If
            End While
            oRead.Close()
            oRead.Dispose()

        Else
            MsgBox("ERROR: The 'Realms.Data' file could not be found. This file must be present for this program to run.")
            Me.Close()
            Application.Exit()
            ' Application.Exit lets this method keep running, so Exit Sub stops it before settings
            ' are read.
            Exit Sub
        End If

        ' ReDim takes an upper bound, so this array has Columns.Count + 1 slots: 0 to 12 for
        ' twelve columns.
        ReDim _ColumnWidths(ListView1.Columns.Count)
        For i = 0 To ListView1.Columns.Count - 1
            _ColumnWidths(i) = CShort(ListView1.Columns(i).Width)
        Next

        sFile = My.Application.Info.DirectoryPath.TrimEnd(New Char() {"\"c}) & "\settings.data"

        If (File.Exists(sFile)) Then
            Dim oRead As StreamReader = New StreamReader(sFile)
            While Not (oRead.EndOfStream)
                'CurrentRealm:Tyrion
                'MainCityX:612
                'MainCityY:455
                'ColumnWidths:4:
                'WindowWidth:810
                'WindowHeight:469
                'WindowTop:124
                'WindowLeft:607
                sLine = oRead.ReadLine
                ' Each line is split at every colon, so a realm name containing ':' keeps only the
                ' part before it. Lines with an unknown key fall through the Select Case and are
                ' ignored.
                lItems = sLine.Split(New Char() {":"c})

                Select Case lItems(0).ToUpper
                    Case "CURRENTREALM"
                        CurrentRealm = lItems(1)
                    Case "MAINCITYX"
                        _MainCityPoint.X = Integer.Parse(lItems(1))
                    Case "MAINCITYY"
                        _MainCityPoint.Y = Integer.Parse(lItems(1))
                    Case "COLUMNWIDTHS_CITYLISTING"
                        ' The index comes from the file and must lie within the array, from 0 to
                        ' the column count.
                        _ColumnWidths(Short.Parse(lItems(1))) = Short.Parse(lItems(2))
                    Case "WINDOWSTATE_CITYLISTING"
                        ' Window values are parsed as Int16, so each must lie between -32,768 and
                        ' 32,767.
                        Me.WindowState = CType(Int16.Parse(lItems(1)), FormWindowState)
                    Case "WINDOWWIDTH_CITYLISTING"
                        Me.Width = Int16.Parse(lItems(1))
                    Case "WINDOWHEIGHT_CITYLISTING"
                        Me.Height = Int16.Parse(lItems(1))
                    Case "WINDOWTOP_CITYLISTING"
                        Me.Top = Int16.Parse(lItems(1))
                    Case "WINDOWLEFT_CITYLISTING"
                        Me.Left = Int16.Parse(lItems(1))
                End Select
            End While
            oRead.Close()
            oRead.Dispose()
        Else
            ' Without a settings file, the first realm listed in realms.data becomes current, so
            ' that file needs at least one non-comment line.
            CurrentRealm = Realms(0)
        End If

        For i = 0 To ListView1.Columns.Count - 1
            ListView1.Columns(i).Width = _ColumnWidths(i)
        Next
    End Sub

    ''' <summary>
    ''' Shows the licence dialog with TopMost turned off so the dialog is not covered. The REGISTER
    ''' menu is hidden and thanks are shown only if the copy is registered afterwards.
    ''' </summary>
    Private Sub REGISTERToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles REGISTERToolStripMenuItem.Click
        Me.TopMost = False
        _Registration.ShowLicenseDialog()
        If (_Registration.IsRegistered) Then
            REGISTERToolStripMenuItem.Visible = False
            MsgBox("Thank you for registering this application. If you have any questions, please visit http://www.vendor.example  - Happy Hunting :)")
        End If
    End Sub

    ''' <summary>
    ''' Asks for a new might for the single selected city, keeps the old value in LastMight, and
    ''' copies both values to the owner's player record. The reply is converted implicitly to
    ''' Integer, so an empty reply from Cancel or non-numeric text throws and ends in the failure
    ''' message. Entering the current value changes nothing.
    ''' </summary>
    Private Sub EnterMightToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnterMightToolStripMenuItem.Click
        Dim iMight As Integer
        Dim fromCity As CityData
        Dim tmpCords As Point
        Dim bFound As Boolean = False

        Try
            tmpCords.X = Integer.Parse(ListView1.SelectedItems(0).SubItems(1).Text)
            tmpCords.Y = Integer.Parse(ListView1.SelectedItems(0).SubItems(2).Text)

            For Each City As CityData In Citys
                If (City.CityCords = tmpCords) Then
                    fromCity = City
                    bFound = True
                    Exit For
                End If
            Next

            If Not (bFound) Then
                MsgBox("Failed to find city with cordinates of " & tmpCords.ToString)
                Exit Sub
            End If
            Me.TopMost = False
            iMight = InputBox("What is the new might for this city?", "Enter City Might", fromCity.Might)
            Me.TopMost = CheckBox1.Checked
            If (iMight <> fromCity.Might) Then
                Citys.Remove(fromCity)
                fromCity.LastMight = fromCity.Might
                fromCity.Might = iMight
                Citys.Add(fromCity)
                For Each ePerson As People In Players
                    If (ePerson.Name.ToUpper = fromCity.OwnerName.ToUpper) Then
                        Players.Remove(ePerson)
                        ePerson.LastMight = fromCity.LastMight
                        ePerson.CurrentMight = fromCity.Might
                        Players.Add(ePerson)
                        Exit For
                    End If
                Next

                SaveData()
                RefreshList()
                ' An old might of 100,000 and a new one of 85,000 report a change of "-15,000".
                MsgBox("City might has been updated.  It has changed " & (fromCity.Might - fromCity.LastMight).ToString("#,##0") & " might")
            End If
        Catch ex As Exception
            MsgBox("Failed to update city might. Description: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Stores a new owner name for the selected city and rebuilds the list, so the active, farm and
    ''' alliance lookups use the new name. The prompt is pre-filled with the row's first column, and
    ''' an empty reply or one equal to that text leaves the city unchanged.
    ''' </summary>
    Private Sub SetOwnerNameToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetOwnerNameToolStripMenuItem.Click
        Dim sMessage As String
        Dim fromCity As CityData
        Dim tmpCords As Point
        Dim bFound As Boolean = False

        Try
            tmpCords.X = Integer.Parse(ListView1.SelectedItems(0).SubItems(1).Text)
            tmpCords.Y = Integer.Parse(ListView1.SelectedItems(0).SubItems(2).Text)

            For Each City As CityData In Citys
                If (City.CityCords = tmpCords) Then
                    fromCity = City
                    bFound = True
                    Exit For
                End If
            Next

            If Not (bFound) Then
                MsgBox("Failed to find city with cordinates of " & tmpCords.ToString)
                Exit Sub
            End If

            Me.TopMost = False
            sMessage = InputBox("What is the owner of the selected city?", "Modify City Name", ListView1.SelectedItems(0).Text)
            Me.TopMost = CheckBox1.Checked
            If (sMessage.Length > 0 AndAlso sMessage <> ListView1.SelectedItems(0).Text) Then
                Citys.Remove(fromCity)
                fromCity.OwnerName = sMessage
                Citys.Add(fromCity)
                SaveData()
                RefreshList()
                MsgBox("City owner has been modified")
            End If

        Catch ex As Exception
            MsgBox("Failed to update city owner. Description: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Switches the current realm. On OK the user chooses whether to save the current realm's data
    ''' first: Yes saves, No switches without saving, and Cancel keeps the old realm. The new
    ''' realm's data is then loaded, the list rebuilt and settings saved, so the choice survives a
    ''' restart.
    ''' </summary>
    Private Sub SelectRealmToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectRealmToolStripMenuItem.Click
        Dim frmRealm As New frmSelectRealm
        frmRealm.TopMost = True

        frmRealm.StartPosition = FormStartPosition.Manual
        frmRealm.Location = Me.Location
        Dim tmpScreen As Screen = Screen.FromPoint(Me.Location)
        ' Keeps the dialog on the screen that holds this form, pulling it left when it would pass
        ' the working area's right edge.
        If (frmRealm.Location.X + frmRealm.Width > tmpScreen.WorkingArea.Left + tmpScreen.WorkingArea.Width) Then
            frmRealm.Location = New Point(tmpScreen.WorkingArea.Width - frmRealm.Width + tmpScreen.WorkingArea.Left, Me.Top)
        End If

        frmRealm.SelectedRealm = CurrentRealm

        If (frmRealm.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            frmRealm.Hide()
            Select Case MsgBox("Do you wish to save updated information?", MsgBoxStyle.YesNoCancel)
                Case MsgBoxResult.Yes
                    SaveData()
                Case MsgBoxResult.Cancel
                    frmRealm.Dispose()
                    Exit Sub
            End Select
            CurrentRealm = frmRealm.SelectedRealm
            frmRealm.Dispose()

            'Show the Data Loading panel...
            pnlLoading.Visible = True
            pnlLoading.BringToFront()
            Label1.Text = "Loading Realm Data"
            Label1.Refresh()
            ProgressBar1.Value = 0
            LoadData(ProgressBar1, Label2)

            Label1.Text = "Populating List"
            ProgressBar1.Value = 0
            ProgressBar1.Maximum = Citys.Count
            RefreshList()
            SaveSettings()
            pnlLoading.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Opens the options dialog with the player's own cities from MyCities listed by name, X and Y.
    ''' Settings are saved only when the dialog returns OK.
    ''' </summary>
    Private Sub RealmSettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RealmSettingsToolStripMenuItem.Click
        Dim frmOpt As New frmOptions
        Dim tmpItem As ListViewItem
        frmOpt.TopMost = True

        frmOpt.StartPosition = FormStartPosition.Manual
        frmOpt.Location = Me.Location
        Dim tmpScreen As Screen = Screen.FromPoint(Me.Location)
        If (frmOpt.Location.X + frmOpt.Width > tmpScreen.WorkingArea.Left + tmpScreen.WorkingArea.Width) Then
            frmOpt.Location = New Point(tmpScreen.WorkingArea.Width - frmOpt.Width + tmpScreen.WorkingArea.Left, Me.Top)
        End If

        For Each Entry As CityData In MyCities
            tmpItem = New ListViewItem(Entry.CityName)
            tmpItem.SubItems.Add(Entry.CityCords.X)
            tmpItem.SubItems.Add(Entry.CityCords.Y)
            frmOpt.lstCities.Items.Add(tmpItem)
        Next
        If (frmOpt.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            SaveSettings()
        End If
    End Sub

    ''' <summary>
    ''' Marks every selected city as having a scout or attack on the way, stamps the time, and moves
    ''' the row into Sent in purple without rebuilding the list; a row with no stored city is left
    ''' as it is. RefreshList keeps such cities in Sent until EnterSingleReport records a new report
    ''' for them and clears the flag.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        Dim fromCity As CityData
        Dim tmpCords As Point

        ListView1.BeginUpdate()
        Dim bFound As Boolean = False
        For Each Item As ListViewItem In ListView1.SelectedItems
            With Item
                Try
                    tmpCords.X = Integer.Parse(.SubItems(1).Text)
                    tmpCords.Y = Integer.Parse(.SubItems(2).Text)
                    bFound = False

                    For Each City As CityData In Citys
                        If (City.CityCords = tmpCords) Then
                            fromCity = City
                            bFound = True
                            Exit For
                        End If
                    Next
                    If Not (bFound) Then
                        MsgBox("Failed to find city with cordinates of " & tmpCords.ToString)
                        Continue For
                    End If
                    Citys.Remove(fromCity)
                    fromCity.ScoutOrAttackSent = True
                    fromCity.DateAttackSent = Now
                    Citys.Add(fromCity)
                    .Group = ListView1.Groups("Sent")
                    .ForeColor = Color.Purple
                Catch ex As Exception
                    MsgBox("Failed to mark Scout or Attack against city. Description: " & ex.Message)
                End Try
            End With
        Next
        ' Group counts are recomputed once after all rows have moved.
        ListView1.EndUpdate()
        RefreshGroupCounts()
        ListView1.Refresh()
    End Sub

    Private Sub ReComputeListingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReComputeListingToolStripMenuItem.Click
        ' Rebuilding also re-evaluates the 18-hour and 7-day windows against the current time.
        RefreshList()
    End Sub

    ''' <summary>
    ''' After confirmation, removes the stored report whose number matches _LastReport, saves,
    ''' disables the undo item and rebuilds the list. Exit For right after Remove stops enumerating
    ''' Reports once it has changed.
    ''' </summary>
    Private Sub UndoLastReportToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UndoLastReportToolStripMenuItem1.Click
        Me.TopMost = False
        If (MsgBox("Are you sure you want to remove the last report you entered? Report Number " & _LastReport.ToString, MsgBoxStyle.YesNo) = MsgBoxResult.No) Then
            Exit Sub
        End If
        For Each Entry As Report In Reports
            If Entry.ReportNumber = _LastReport Then
                Reports.Remove(Entry)
                SaveData()
                UndoLastReportToolStripMenuItem1.Enabled = False
                RefreshList()
                Exit For
            End If
        Next
        Me.TopMost = CheckBox1.Checked
    End Sub

    ''' <summary>
    ''' Deletes each selected city and every report at its coordinates, asking for confirmation per
    ''' city. Answering No saves the deletions made so far, rebuilds the list and returns, leaving
    ''' that city and the rest of the selection in place. Otherwise data is saved and the list
    ''' rebuilt once at the end.
    ''' </summary>
    Private Sub DeleteCityToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteCityToolStripMenuItem.Click
        Dim tmpCords As Point
        Dim bFound As Boolean = False

        ListView1.BeginUpdate()
        For Each Item As ListViewItem In ListView1.SelectedItems
            With Item
                Try
                    tmpCords.X = Integer.Parse(.SubItems(1).Text)
                    tmpCords.Y = Integer.Parse(.SubItems(2).Text)

                    If (MsgBox("Are you sure you want to delete the city located at: ", MsgBoxStyle.YesNo) = MsgBoxResult.No) Then
                        ListView1.EndUpdate()
                        SaveData()
                        RefreshList()
                        Exit Sub
                    End If
                    For Each City As CityData In Citys
                        If (City.CityCords = tmpCords) Then
                            Citys.Remove(City)
                            Exit For
                        End If
                    Next
                    'Delete the associated reports.
                    Dim i As Integer = 0
                    Dim iTotal As Integer = Reports.Count
                    ' Uses an index because Reports shrinks as it goes. On [A at the city, B
                    ' elsewhere, C at the city], A is removed (i stays 0, total 2), B is kept (i
                    ' becomes 1), C is removed (total 1), and the loop ends.
                    While (i < iTotal)
                        If (Reports(i).CityCords = tmpCords) Then
                            Reports.RemoveAt(i)
                            iTotal = iTotal - 1
                        Else
                            i = i + 1
                        End If
                    End While

                Catch ex As Exception
                    MsgBox("Failed to delete city. Description: " & ex.Message)
                End Try
            End With
        Next
        ListView1.EndUpdate()
        SaveData()
        RefreshList()
        MsgBox("The item(s) have been deleted.")
    End Sub

    ''' <summary>
    ''' Sums the loot of all attack reports for all time and for today, then shows both totals and
    ''' today's share of each resource in a city report window. A report counts as today's when its
    ''' year and day of year match the current date. Any error is swallowed, and the form is
    ''' re-enabled either way.
    ''' </summary>
    Private Sub GetTodaysLootTotalsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetTodaysLootTotalsToolStripMenuItem.Click
        Me.Enabled = False
        Me.Cursor = Cursors.WaitCursor

        Try
            'Tally Attack reports only
            Dim TodaysLootTotal As New Loot
            Dim AllLootTotal As New Loot
            Dim ItemCount As Integer = 0
            Dim TodaysItemCount As Integer = 0

            For Each Entry As Report In Reports
                If (Entry.ReportType = ReportType.Attack) Then
                    AllLootTotal.Food = AllLootTotal.Food + Entry.Loot.Food
                    AllLootTotal.Gold = AllLootTotal.Gold + Entry.Loot.Gold
                    AllLootTotal.Ore = AllLootTotal.Ore + Entry.Loot.Ore
                    AllLootTotal.Stone = AllLootTotal.Stone + Entry.Loot.Stone
                    AllLootTotal.Wood = AllLootTotal.Wood + Entry.Loot.Wood
                    ItemCount = ItemCount + 1
                    If (Entry.ReportDate.Year = Now.Year) Then
                        If (Entry.ReportDate.DayOfYear = Now.DayOfYear) Then
                            TodaysLootTotal.Food = TodaysLootTotal.Food + Entry.Loot.Food
                            TodaysLootTotal.Gold = TodaysLootTotal.Gold + Entry.Loot.Gold
                            TodaysLootTotal.Ore = TodaysLootTotal.Ore + Entry.Loot.Ore
                            TodaysLootTotal.Stone = TodaysLootTotal.Stone + Entry.Loot.Stone
                            TodaysLootTotal.Wood = TodaysLootTotal.Wood + Entry.Loot.Wood
                            TodaysItemCount = TodaysItemCount + 1
                        End If
                    End If
                End If
            Next

            Dim frmReport As New frmCityReports
            Dim tmpItem As ListViewItem
            frmReport.Text = "Todays Total Loot Report"
            frmReport.StartPosition = FormStartPosition.Manual
            frmReport.Location = Me.Location
            frmReport.ParentListing = Me
            ' The window reuses the remembered report rectangle and the same screen clamp as the
            ' double-click path.
            If (_CityReportWindowRect.X + _CityReportWindowRect.Y + _CityReportWindowRect.Width + _CityReportWindowRect.Height > 0) Then
                frmReport.Location = New Point(_CityReportWindowRect.X, _CityReportWindowRect.Y)
                frmReport.Width = _CityReportWindowRect.Width
                frmReport.Height = _CityReportWindowRect.Height
            End If

            Dim tmpScreen As Screen = Screen.FromPoint(Me.Location)
            If (frmReport.Location.X + frmReport.Width > tmpScreen.WorkingArea.Left + tmpScreen.WorkingArea.Width) Then
                frmReport.Location = New Point(tmpScreen.WorkingArea.Width - frmReport.Width + tmpScreen.WorkingArea.Left, Me.Top)
            End If
            frmReport.ListView1.Items.Clear()
            tmpItem = New ListViewItem("Total Daily Loot")
            tmpItem.SubItems.Add(Now.ToShortDateString)
            tmpItem.SubItems.Add(TodaysLootTotal.Gold.ToString("#,##0"))
            tmpItem.SubItems.Add(TodaysLootTotal.Ore.ToString("#,##0"))
            tmpItem.SubItems.Add(TodaysLootTotal.Food.ToString("#,##0"))
            tmpItem.SubItems.Add(TodaysLootTotal.Wood.ToString("#,##0"))
            tmpItem.SubItems.Add(TodaysLootTotal.Stone.ToString("#,##0"))
            frmReport.ListView1.Items.Add(tmpItem)

            tmpItem = New ListViewItem("Total Loot")
            tmpItem.SubItems.Add("All Time")
            tmpItem.SubItems.Add(AllLootTotal.Gold.ToString("#,##0"))
            tmpItem.SubItems.Add(AllLootTotal.Ore.ToString("#,##0"))
            tmpItem.SubItems.Add(AllLootTotal.Food.ToString("#,##0"))
            tmpItem.SubItems.Add(AllLootTotal.Wood.ToString("#,##0"))
            tmpItem.SubItems.Add(AllLootTotal.Stone.ToString("#,##0"))
            frmReport.ListView1.Items.Add(tmpItem)

            tmpItem = New ListViewItem("Todays % of Total")
            tmpItem.SubItems.Add("All Time")
            ' "0.00 %" multiplies by 100, so 50,000 gold today out of 200,000 overall shows "25.00
            ' %".
            tmpItem.SubItems.Add((TodaysLootTotal.Gold / AllLootTotal.Gold).ToString("0.00 %"))
            tmpItem.SubItems.Add((TodaysLootTotal.Ore / AllLootTotal.Ore).ToString("0.00 %"))
            tmpItem.SubItems.Add((TodaysLootTotal.Food / AllLootTotal.Food).ToString("0.00 %"))
            tmpItem.SubItems.Add((TodaysLootTotal.Wood / AllLootTotal.Wood).ToString("0.00 %"))
            tmpItem.SubItems.Add((TodaysLootTotal.Stone / AllLootTotal.Stone).ToString("0.00 %"))
            frmReport.ListView1.Items.Add(tmpItem)

            frmReport.TextBox1.Text = "Your Total Daily Loot for Today Is:" & vbCrLf
            frmReport.TextBox1.Text &= "Gold:" & vbTab & TodaysLootTotal.Gold.ToString("#,##0") & vbCrLf
            frmReport.TextBox1.Text &= "Wood:" & vbTab & TodaysLootTotal.Wood.ToString("#,##0") & vbCrLf
            frmReport.TextBox1.Text &= "Ore:" & vbTab & TodaysLootTotal.Ore.ToString("#,##0") & vbCrLf
            frmReport.TextBox1.Text &= "Food:" & vbTab & TodaysLootTotal.Food.ToString("#,##0") & vbCrLf
            frmReport.TextBox1.Text &= "Stone:" & vbTab & TodaysLootTotal.Stone.ToString("#,##0") & vbCrLf & vbCrLf
            frmReport.TextBox1.Text &= "Your Total Loot for All Time Is:" & vbCrLf
            frmReport.TextBox1.Text &= "Gold:" & vbTab & AllLootTotal.Gold.ToString("#,##0") & vbCrLf
            frmReport.TextBox1.Text &= "Wood:" & vbTab & AllLootTotal.Wood.ToString("#,##0") & vbCrLf
            frmReport.TextBox1.Text &= "Ore:" & vbTab & AllLootTotal.Ore.ToString("#,##0") & vbCrLf
            frmReport.TextBox1.Text &= "Food:" & vbTab & AllLootTotal.Food.ToString("#,##0") & vbCrLf
            frmReport.TextBox1.Text &= "Stone:" & vbTab & AllLootTotal.Stone.ToString("#,##0")

            tmpItem.SubItems.Add(TodaysLootTotal.Ore.ToString("#,##0"))
            tmpItem.SubItems.Add(TodaysLootTotal.Food.ToString("#,##0"))
            tmpItem.SubItems.Add(TodaysLootTotal.Wood.ToString("#,##0"))
            tmpItem.SubItems.Add(TodaysLootTotal.Stone.ToString("#,##0"))

            frmReport.TopMost = True
            frmReport.Show()

        Catch ex As Exception

        End Try
        Me.Enabled = True
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Decides whether a scouted city is worth attacking by testing the scout's loot against the
    ''' first LootRules entry whose might range contains the city. Before testing, if there is an
    ''' attack earlier than the scout and a scout earlier than that attack, the scout loot is
    ''' replaced per resource by the absolute difference between the older scout and this scout,
    ''' plus that attack's loot. Any exception, or a city that no rule covers, gives False.
    ''' </summary>
    Private Function ShouldHilightCity(ByVal CityInfo As CityData, ByVal LastScoutReportInfo As Report, ByVal LastAttackLoot As Loot, Optional ByVal StorageLevel As Integer = 0) As Boolean
        Try
            Dim LastAttack As Date = Nothing
            Dim lLoot As Loot = Nothing
            Dim LootFound As Boolean = False

            ' Finds the newest attack on this city dated before the scout being judged.
            For Each Item As Report In Reports
                If Item.ReportType = ReportType.Attack AndAlso Item.CityCords = CityInfo.CityCords AndAlso Item.ReportDate < LastScoutReportInfo.ReportDate AndAlso Item.ReportDate > LastAttack Then
                    LastAttack = Item.ReportDate
                    lLoot = Item.Loot
                    LootFound = True
                End If
            Next
            Dim PrevScoutDate As Date = Nothing
            Dim PrevScoutLoot As Loot = Nothing
            Dim LastAttackLootFound As Boolean = False
            ' Finds the newest scout dated before that attack. With no attack found, LastAttack
            ' stays at its minimum value and no scout can qualify.
            For Each Entry As Report In Reports
                If (Entry.ReportType = ReportType.Scout AndAlso Entry.CityCords = CityInfo.CityCords AndAlso Entry.ReportDate < LastAttack AndAlso Entry.ReportDate > PrevScoutDate) Then
                    PrevScoutDate = Entry.ReportDate
                    PrevScoutLoot = Entry.Loot
                    LastAttackLootFound = True
                End If
            Next
            If (LootFound) Then
                If (LastAttackLootFound) Then
                    PrevScoutLoot.Food = PrevScoutLoot.Food - LastScoutReportInfo.Loot.Food
                    PrevScoutLoot.Gold = PrevScoutLoot.Gold - LastScoutReportInfo.Loot.Gold
                    PrevScoutLoot.Ore = PrevScoutLoot.Ore - LastScoutReportInfo.Loot.Ore
                    PrevScoutLoot.Stone = PrevScoutLoot.Stone - LastScoutReportInfo.Loot.Stone
                    PrevScoutLoot.Wood = PrevScoutLoot.Wood - LastScoutReportInfo.Loot.Wood
                    ' Food example: older scout 400,000, judged scout 250,000, attack between them
                    ' took 100,000. The result is |400,000 - 250,000| + 100,000 = 250,000.
                    PrevScoutLoot.Food = Math.Abs(PrevScoutLoot.Food) + lLoot.Food
                    PrevScoutLoot.Gold = Math.Abs(PrevScoutLoot.Gold) + lLoot.Gold
                    PrevScoutLoot.Ore = Math.Abs(PrevScoutLoot.Ore) + lLoot.Ore
                    PrevScoutLoot.Stone = Math.Abs(PrevScoutLoot.Stone) + lLoot.Stone
                    PrevScoutLoot.Wood = Math.Abs(PrevScoutLoot.Wood) + lLoot.Wood
                    LastScoutReportInfo.Loot = PrevScoutLoot
                    Application.DoEvents()
                End If
            End If


            ' Meet is not reset between rules, but every rule that matches the city's might
            ' returns at once, so only the first matching rule is ever counted.
            Dim Meet As Short = 0
            For Each Entry As LootNotifyOptions In LootRules
                ' A rule with only MinMight set covers cities above it, one with only MaxMight set
                ' covers cities below it, and one with both set covers cities strictly between. A
                ' rule with both at 0 never matches a positive might.
                If (Entry.MinMight > 0 And Entry.MaxMight = 0) Then
                    If (CityInfo.Might > Entry.MinMight) Then
                        ' Gold is tested against MinGoldAmount and the other four resources
                        ' against MinLootAmount, each needing to be strictly greater.
                        If Entry.MinGoldAmount < LastScoutReportInfo.Loot.Gold Then
                            Meet += 1
                        End If
                        If Entry.MinLootAmount < LastScoutReportInfo.Loot.Food Then
                            Meet += 1
                        End If
                        If Entry.MinLootAmount < LastScoutReportInfo.Loot.Ore Then
                            Meet += 1
                        End If
                        If Entry.MinLootAmount < LastScoutReportInfo.Loot.Wood Then
                            Meet += 1
                        End If
                        If Entry.MinLootAmount < LastScoutReportInfo.Loot.Stone Then
                            Meet += 1
                        End If
                        ' More than two of the five tests must pass. With MinLootAmount 100,000
                        ' and MinGoldAmount 50,000, a scout showing 60,000 gold, 150,000 food,
                        ' 120,000 wood, 20,000 ore and 0 stone passes three and returns True.
                        If Meet > 2 Then Return True
                        Return False
                    End If
                ElseIf (Entry.MinMight = 0 And Entry.MaxMight > 0) Then
                    ' The same five tests apply for the below-MaxMight range.
                    If (Entry.MaxMight > CityInfo.Might) Then
                        If Entry.MinGoldAmount < LastScoutReportInfo.Loot.Gold Then
                            Meet += 1
                        End If
                        If Entry.MinLootAmount < LastScoutReportInfo.Loot.Food Then
                            Meet += 1
                        End If
                        If Entry.MinLootAmount < LastScoutReportInfo.Loot.Ore Then
                            Meet += 1
                        End If
                        If Entry.MinLootAmount < LastScoutReportInfo.Loot.Wood Then
                            Meet += 1
                        End If
                        If Entry.MinLootAmount < LastScoutReportInfo.Loot.Stone Then
                            Meet += 1
                        End If
                        If Meet > 2 Then Return True
                        Return False
                    End If
                ElseIf (Entry.MaxMight > CityInfo.Might AndAlso Entry.MinMight < CityInfo.Might) Then
                    If Entry.MinGoldAmount < LastScoutReportInfo.Loot.Gold Then
                        Meet += 1
                    End If
                    If Entry.MinLootAmount < LastScoutReportInfo.Loot.Food Then
                        Meet += 1
                    End If
                    If Entry.MinLootAmount < LastScoutReportInfo.Loot.Ore Then
                        Meet += 1
                    End If
                    If Entry.MinLootAmount < LastScoutReportInfo.Loot.Wood Then
                        Meet += 1
                    End If
                    If Entry.MinLootAmount < LastScoutReportInfo.Loot.Stone Then
                        Meet += 1
                    End If
                    If Meet > 2 Then Return True
                    Return False
                End If
            Next

        Catch ex As Exception

        End Try
        Return False
    End Function

    Private Sub ViewQuickTipsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewQuickTipsToolStripMenuItem.Click
        ShowQuickTips()
    End Sub

    ''' <summary>
    ''' Shows the quick tips modally and disposes the window once it is closed.
    ''' </summary>
    Private Sub ShowQuickTips()
        Dim frm As New frmQuickHelp
        frm.TopMost = True
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' Shows barbarians.rtf from the program folder in a modal text window. A missing file only
    ''' produces a message. RichTextBox.LoadFile with a path alone expects RTF content.
    ''' </summary>
    Private Sub ViewBarbarianCampTableToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewBarbarianCampTableToolStripMenuItem.Click
        Dim sFile As String = My.Application.Info.DirectoryPath.TrimEnd(New Char() {"\"c}) & "\barbarians.rtf"
        If Not (File.Exists(sFile)) Then
            MsgBox("There is no Barbarian loot tables found.")
            Exit Sub
        End If

        Dim tmpFrm As New frmReportText
        tmpFrm.Text = "Barbarian Camp Tables"
        tmpFrm.RichTextBox1.LoadFile(sFile)
        tmpFrm.TopMost = True
        tmpFrm.ShowDialog()

    End Sub


    ''' <summary>
    ''' Same as the barbarian table, for wilderness.rtf.
    ''' </summary>
    Private Sub ViewWildernessTableToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewWildAttackTableToolStripMenuItem.Click
        Dim sFile As String = My.Application.Info.DirectoryPath.TrimEnd(New Char() {"\"c}) & "\wilderness.rtf"
        If Not (File.Exists(sFile)) Then
            MsgBox("There is no Wilderness loot tables found.")
            Exit Sub
        End If
        Dim tmpFrm As New frmReportText
        tmpFrm.Text = "Wilderness Tables"
        tmpFrm.RichTextBox1.LoadFile(sFile)
        tmpFrm.TopMost = True
        tmpFrm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Opens the notes editor for the single selected city, filled with its current notes. Only an
    ''' OK result writes the edited text back and saves.
    ''' </summary>
    Private Sub ToolStripMenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewNotesToolStipMenu.Click
        If (ListView1.SelectedItems.Count <> 1) Then Exit Sub
        Dim tmpCords As Point
        Dim bFound As Boolean
        Dim tmpCity As CityData
        Dim tmpFrm As New frmCityNotes
        tmpFrm.TopMost = True
        bFound = False
        Try


            tmpCords.X = Integer.Parse(ListView1.SelectedItems(0).SubItems(1).Text)
            tmpCords.Y = Integer.Parse(ListView1.SelectedItems(0).SubItems(2).Text)

            For Each City As CityData In Citys
                If (City.CityCords = tmpCords) Then
                    tmpCity = City
                    bFound = True
                    Exit For
                End If
            Next

            If Not (bFound) Then
                ' Reached when no city has the row's coordinates.
                MsgBox("You must select a city first.")
                Exit Sub
            End If

            If Not (tmpCity.Notes Is Nothing) Then tmpFrm.TextBox1.Text = tmpCity.Notes

            If (tmpFrm.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                Citys.Remove(tmpCity)
                tmpCity.Notes = tmpFrm.TextBox1.Text
                Citys.Add(tmpCity)
                SaveData()
            End If
        Catch ex As Exception
            MsgBox("Exception occured. Description=" & ex.Message & vbCrLf & "Stack: " & ex.StackTrace)
        End Try
    End Sub

    Private Sub ToolTip1_Draw(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawToolTipEventArgs)
        If (tmpUserControl Is Nothing) Then tmpUserControl = New UserControl1
        tmpUserControl.Parent = Me
        tmpUserControl.Label1.Text = e.ToolTipText
        tmpUserControl.Location = New Point(e.Bounds.Left, e.Bounds.Right)
        tmpUserControl.Size = New Point(e.Bounds.Width, e.Bounds.Height)
        tmpUserControl.Show()
    End Sub

    Private Sub ToolTip1_Popup(ByVal sender As Object, ByVal e As System.Windows.Forms.PopupEventArgs)
    End Sub


    ''' <summary>
    ''' Signature used to run UpdateString on the UI thread through Invoke.
    ''' </summary>
    Private Delegate Sub UpdateStringDelegate()

    ''' <summary>
    ''' Stops the hover timer so it fires once per rest, then shows the pop-up only if the cursor is
    ''' still over the list and there is text to show. This runs on a thread-pool thread, so the
    ''' update goes to the UI thread with Invoke, which waits until it has run.
    ''' </summary>
    Private Sub MouseHoverTimer_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) _
        Handles MouseHoverTimer.Elapsed

        MouseHoverTimer.Stop()
        If Not _ToolTipLocationGood Then Exit Sub


        If (_ToolTipText Is Nothing OrElse _ToolTipText.Length = 0) Then Exit Sub
        If (Me.InvokeRequired) Then
            Dim d As New UpdateStringDelegate(AddressOf UpdateString)
            Me.Invoke(d, Nothing)
        Else
            UpdateString()
        End If
    End Sub


    ''' <summary>
    ''' Custom pop-up shown instead of the list's tooltip. UpdateString creates it on first use, and
    ''' MouseMove hides it when the cursor moves away.
    ''' </summary>
    Private tmpUserControl As UserControl1
    ''' <summary>
    ''' Places the pop-up at the saved cursor position with the saved text and brings it above the
    ''' list. It touches controls, so it must run on the UI thread.
    ''' </summary>
    Private Sub UpdateString()
        If tmpUserControl Is Nothing Then
            tmpUserControl = New UserControl1
            tmpUserControl.Parent = Me
        End If
        tmpUserControl.Location = _ToolTipLocation
        tmpUserControl.Tip = _ToolTipText
        tmpUserControl.Visible = True
        tmpUserControl.BringToFront()
        tmpUserControl.Refresh()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Hides this form while the report-entry dialog is open. On OK it updates or creates the city
    ''' at the reported coordinates and stores the report. The city's scout or attack count and date
    ''' move forward, its sent flag is cleared, and its owner is filled in only if it had none.
    ''' </summary>
    Private Sub EnterSingleReportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnterSingleReportToolStripMenuItem.Click
        Me.Hide()
        Dim tmpFrm As New frmEnterReport
        tmpFrm.TopMost = True

        tmpFrm.StartPosition = FormStartPosition.Manual
        tmpFrm.Location = Me.Location
        Dim tmpScreen As Screen = Screen.FromPoint(Me.Location)
        If (tmpFrm.Location.X + tmpFrm.Width > tmpScreen.WorkingArea.Left + tmpScreen.WorkingArea.Width) Then
            tmpFrm.Location = New Point(tmpScreen.WorkingArea.Width - tmpFrm.Width + tmpScreen.WorkingArea.Left, Me.Top)
        End If
        If (tmpFrm.ShowDialog() = Windows.Forms.DialogResult.OK) Then

            Dim fromCity As CityData
            Dim bFound As Boolean = False

            For Each Entry As CityData In Citys
                If (Entry.CityCords = tmpFrm.CityPoint) Then
                    fromCity = Entry
                    bFound = True
                    Exit For
                End If
            Next

            If Not (bFound) Then
                ' No city exists at those coordinates, so a new record is started that holds only
                ' the coordinates.
                fromCity = Nothing
                fromCity.CityCords = tmpFrm.CityPoint
            End If

            Select Case tmpFrm.ReportType
                Case ReportType.Attack
                    fromCity.LastAttack = tmpFrm.ReportDate
                    fromCity.NumAttacks += 1
                Case ReportType.Scout
                    fromCity.LastScout = tmpFrm.ReportDate
                    fromCity.NumScouts += 1
            End Select
            fromCity.DateAttackSent = Nothing
            fromCity.ScoutOrAttackSent = False
            If (fromCity.OwnerName Is Nothing OrElse fromCity.OwnerName.Length = 0) Then
                If (tmpFrm.CityOwner.Length > 0) Then
                    fromCity.OwnerName = tmpFrm.CityOwner
                End If
            End If
            ' An existing city is replaced, matched by coordinates. A new one is simply added.
            If Not (bFound) Then
                Citys.Add(fromCity)
            Else
                For Each Entry As CityData In Citys
                    If (Entry.CityCords = tmpFrm.CityPoint) Then
                        Citys.Remove(Entry)
                        Exit For
                    End If
                Next
                Citys.Add(fromCity)
            End If

            'See if report number already exists.
            bFound = False
            ' Report numbers are kept unique: a number already stored is not added again, though
            ' the city counters above have already been updated and _LastReport still points at
            ' that number.
            For Each Entry As Report In Reports
                If (Entry.ReportNumber = tmpFrm.ReportNumber) Then
                    bFound = True
                    Exit For
                End If
            Next
            If Not (bFound) Then
                Dim NewReport As New Report
                NewReport.ReportType = tmpFrm.ReportType
                NewReport.ReportNumber = tmpFrm.ReportNumber
                NewReport.CityCords = tmpFrm.CityPoint
                NewReport.ReportDate = tmpFrm.ReportDate
                NewReport.Loot = tmpFrm.ReportedLoot
                NewReport.ReportText = tmpFrm.TextBox1.Text
                Reports.Add(NewReport)
            End If

            SaveData()
            ' Remembered so Undo Last Report can find this report.
            _LastReport = tmpFrm.ReportNumber
            UndoLastReportToolStripMenuItem1.Enabled = True
            RefreshList()
        End If
        ' The dialog is closed and disposed, and this form shown again, whether or not a report
        ' was entered.
        tmpFrm.Close()
        tmpFrm.Dispose()
        Me.Show()
    End Sub

    ''' <summary>
    ''' Hides this form and shows the clipboard watcher without a modal dialog. The While loop pumps
    ''' Application.DoEvents until the watcher hides itself, which keeps the watcher responsive. Its
    ''' tools are allowed only when the "AllowBotTools" feature licence can be acquired. Afterwards
    ''' the list is rebuilt and data saved, even if the watcher threw.
    ''' </summary>
    Private Sub EnterMultipleReportsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnterMultipleReportsToolStripMenuItem.Click
        Me.Visible = False
        Try
            Dim OverlayWindow As New frmClipboardWatcher
            OverlayWindow.StartPosition = FormStartPosition.Manual
            OverlayWindow.Location = Me.Location
            OverlayWindow.TopMost = True
            OverlayWindow.Text = OverlayWindow.Text & " -> " & CurrentRealm
            If (_Registration.AcquireFeatureLicense("AllowBotTools")) Then
                OverlayWindow.AllowTools = True
            Else
                OverlayWindow.AllowTools = False
            End If
            OverlayWindow.Show()
            While (OverlayWindow.Visible = True)
                Application.DoEvents()
            End While
            OverlayWindow.Dispose()
        Catch ex As Exception
            Application.DoEvents()
        End Try

        Me.Visible = True
        RefreshList()
        SaveData()
    End Sub

    ''' <summary>
    ''' Opens the known-wilds list without blocking, placed at this form and kept on its screen.
    ''' </summary>
    Private Sub ViewListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewListToolStripMenuItem.Click
        Dim tmpFrmWild As New frmWilds

        tmpFrmWild.StartPosition = FormStartPosition.Manual
        tmpFrmWild.Location = Me.Location
        Dim tmpScreen As Screen = Screen.FromPoint(Me.Location)
        If (tmpFrmWild.Location.X + tmpFrmWild.Width > tmpScreen.WorkingArea.Left + tmpScreen.WorkingArea.Width) Then
            tmpFrmWild.Location = New Point(tmpScreen.WorkingArea.Width - tmpFrmWild.Width + tmpScreen.WorkingArea.Left, Me.Top)
        End If
        tmpFrmWild.TopMost = True
        tmpFrmWild.Show()
    End Sub

    ''' <summary>
    ''' Opens the map without blocking, placed at this form and pulled left if it would pass the
    ''' screen's right edge.
    ''' </summary>
    Private Sub ToolStripMenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem9.Click
        Dim tmpMap As New frmMap

        tmpMap.StartPosition = FormStartPosition.Manual
        tmpMap.Location = Me.Location
        Dim tmpScreen As Screen = Screen.FromPoint(Me.Location)
        If (tmpMap.Location.X + tmpMap.Width > tmpScreen.WorkingArea.Left + tmpScreen.WorkingArea.Width) Then
            tmpMap.Location = New Point(tmpScreen.WorkingArea.Width - tmpMap.Width + tmpScreen.WorkingArea.Left, Me.Top)
        End If
        tmpMap.TopMost = True
        tmpMap.Show()
    End Sub

    ''' <summary>
    ''' Opens city lookup without blocking, gives it this form as ParentListing, and keeps it on
    ''' this form's screen.
    ''' </summary>
    Private Sub ToolStripMenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem10.Click
        Dim frm As New frmLookupCity

        frm.StartPosition = FormStartPosition.Manual
        frm.Location = Me.Location
        frm.ParentListing = Me

        Dim tmpScreen As Screen = Screen.FromPoint(Me.Location)
        If (frm.Location.X + frm.Width > tmpScreen.WorkingArea.Left + tmpScreen.WorkingArea.Width) Then
            frm.Location = New Point(tmpScreen.WorkingArea.Width - frm.Width + tmpScreen.WorkingArea.Left, Me.Top)
        End If
        frm.TopMost = True
        frm.Show()
    End Sub


    ''' <summary>
    ''' Opens the alliance list without blocking, placed at this form and kept on its screen.
    ''' </summary>
    Private Sub ViewAlliancesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewAlliancesToolStripMenuItem.Click
        Dim frm As New frmAllianceInfo

        frm.StartPosition = FormStartPosition.Manual
        frm.Location = Me.Location

        Dim tmpScreen As Screen = Screen.FromPoint(Me.Location)
        If (frm.Location.X + frm.Width > tmpScreen.WorkingArea.Left + tmpScreen.WorkingArea.Width) Then
            frm.Location = New Point(tmpScreen.WorkingArea.Width - frm.Width + tmpScreen.WorkingArea.Left, Me.Top)
        End If
        frm.TopMost = True
        frm.Show()
    End Sub

    ''' <summary>
    ''' Reuses the notes window, read-only, to show one farmed player per line. Nothing in it is
    ''' saved back.
    ''' </summary>
    Private Sub ViewPeopleIFarmToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewPeopleIFarmToolStripMenuItem.Click
        Dim frm As New frmCityNotes

        frm.StartPosition = FormStartPosition.Manual
        frm.Location = Me.Location

        Dim tmpScreen As Screen = Screen.FromPoint(Me.Location)
        If (frm.Location.X + frm.Width > tmpScreen.WorkingArea.Left + tmpScreen.WorkingArea.Width) Then
            frm.Location = New Point(tmpScreen.WorkingArea.Width - frm.Width + tmpScreen.WorkingArea.Left, Me.Top)
        End If
        frm.TopMost = True
        frm.Text = "People I farm"
        If Not (PeopleBeingFarmed Is Nothing) AndAlso PeopleBeingFarmed.Count > 0 Then
            For Each Person As String In PeopleBeingFarmed
                frm.TextBox1.Text &= Person & vbCrLf
            Next
        End If
        frm.TextBox1.ReadOnly = True
        frm.Show()
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then removes the report numbered _LastReport, disables the undo item
    ''' and rebuilds the list.
    ''' </summary>
    Private Sub UndoLastReportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.TopMost = False
        If (MsgBox("Are you sure you want to remove the last report you entered? Report Number " & _LastReport.ToString, MsgBoxStyle.YesNo) = MsgBoxResult.No) Then
            Exit Sub
        End If
        For Each Entry As Report In Reports
            If Entry.ReportNumber = _LastReport Then
                Reports.Remove(Entry)
                UndoLastReportToolStripMenuItem1.Enabled = False
                RefreshList()
                Exit For
            End If
        Next
        Me.TopMost = CheckBox1.Checked
    End Sub

    ''' <summary>
    ''' TopMost is turned off so the licence dialog is not covered, and this handler does not turn
    ''' it back on.
    ''' </summary>
    Private Sub LicensingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LicensingToolStripMenuItem.Click
        Me.TopMost = False
        _Registration.ShowLicenseDialog()
    End Sub

End Class
