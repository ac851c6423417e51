Imports System.Text.RegularExpressions

''' <summary>
''' Public fields carry the parsed report out of the dialog. UpdateReport fills them each time the
''' pasted text changes, and OK_Button_Click then overwrites the date, type, number and loot with
''' whatever the controls hold.
''' </summary>
Public Class frmEnterReport
    ''' <summary>
    ''' Parsed from the "Report No:" line, or typed into txtReportNumber; 0 when no number is found.
    ''' </summary>
    Public ReportNumber As Long
    ''' <summary>
    ''' Set to Scout when the text mentions a scouting report, otherwise to Attack; OK_Button_Click
    ''' sets it again from the option buttons.
    ''' </summary>
    Public ReportType As ReportType
    ''' <summary>
    ''' Gold, wood, stone, food and ore amounts; reset to 0 at the start of every parse.
    ''' </summary>
    Public ReportedLoot As Loot
    ''' <summary>
    ''' Per-level building counts (levels 1 to 10) read from a scout report; they are not shown in
    ''' any control.
    ''' </summary>
    Public Farms As Building
    Public Mines As Building
    Public Sawmills As Building
    Public Quarrys As Building
    ''' <summary>
    ''' Falls back to the date picker's current value when the report text has no recognisable date
    ''' line.
    ''' </summary>
    Public ReportDate As Date
    ''' <summary>
    ''' Filled from the first "(x,y)" pair in the text; each coordinate becomes 0 if it cannot be
    ''' read.
    ''' </summary>
    Public CityPoint As Point

    ''' <summary>
    ''' Stays Nothing until an attack report is parsed; it then holds one entry per "Name Before
    ''' After" line found.
    ''' </summary>
    Public TroopData() As TroopData
    ''' <summary>
    ''' Text inside "Defenders (...)"; empty when the text has no such line.
    ''' </summary>
    Public CityOwner As String

    ''' <summary>
    ''' The player may have corrected values by hand, so the date, type, report number and loot are
    ''' read back from the controls and take precedence over what was parsed.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.ReportDate = Me.txtReportDate.Value


        If optAttack.Checked = True Then
            ReportType = ReportType.Attack
        ElseIf optScout.Checked = True Then
            ReportType = ReportType.Scout
        End If

        ' NumericUpDown.Value is a Decimal and is narrowed to Long here; the control's Maximum of
        ' 999999999 keeps it in range.
        ReportNumber = Me.txtReportNumber.Value
        ReportedLoot.Gold = Me.txtGold.Value
        ReportedLoot.Wood = Me.txtWood.Value
        ReportedLoot.Stone = Me.txtStone.Value
        ReportedLoot.Food = Me.txtFood.Value
        ReportedLoot.Ore = Me.txtOre.Value

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Cancel_Button also has DialogResult Cancel and is the form's CancelButton, so Esc takes the
    ''' same path.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub TextBox1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.GotFocus
        ' Selecting everything on focus lets a fresh paste replace the old report rather than
        ' append to it.
        Me.TextBox1.SelectAll()
    End Sub

    ''' <summary>
    ''' Fires on every edit as well as on paste and on the Text assignments in Load and
    ''' Button1_Click. The 100-character threshold keeps the 43-character placeholder and partial
    ''' typing from being parsed.
    ''' </summary>
    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        'This should take the report text and guess at the report values.

        If Me.TextBox1.TextLength > 100 Then
            'Lets start trying some values then
            'prepare all data values
            Me.UpdateReport()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds all parsed fields from scratch from TextBox1 with a series of regular expressions,
    ''' then pushes the results into the controls. Coordinates, owner, date and report number are
    ''' read the same way for both report types. After that, the text decides between the scout
    ''' branch (building levels and resources) and the attack branch (troop before/after counts and
    ''' loot).
    ''' </summary>
    Private Sub UpdateReport()
        ' Reused for each regular expression in turn.
        Dim data As Match


        'Reset all loot values
        Me.ReportedLoot.Food = 0
        Me.ReportedLoot.Gold = 0
        Me.ReportedLoot.Ore = 0
        Me.ReportedLoot.Stone = 0
        Me.ReportedLoot.Wood = 0

        ' The level counts below are incremented with += while scanning, so they must start at 0
        ' on each parse or repeated text changes would pile up counts.
        Me.Farms.NumberOf1 = 0
        Me.Farms.NumberOf2 = 0
        Me.Farms.NumberOf3 = 0
        Me.Farms.NumberOf4 = 0
        Me.Farms.NumberOf5 = 0
        Me.Farms.NumberOf6 = 0
        Me.Farms.NumberOf7 = 0
        Me.Farms.NumberOf8 = 0
        Me.Farms.NumberOf9 = 0
        Me.Farms.NumberOf10 = 0

        Me.Mines.NumberOf1 = 0
        Me.Mines.NumberOf2 = 0
        Me.Mines.NumberOf3 = 0
        Me.Mines.NumberOf4 = 0
        Me.Mines.NumberOf5 = 0
        Me.Mines.NumberOf6 = 0
        Me.Mines.NumberOf7 = 0
        Me.Mines.NumberOf8 = 0
        Me.Mines.NumberOf9 = 0
        Me.Mines.NumberOf10 = 0

        Me.Quarrys.NumberOf1 = 0
        Me.Quarrys.NumberOf2 = 0
        Me.Quarrys.NumberOf3 = 0
        Me.Quarrys.NumberOf4 = 0
        Me.Quarrys.NumberOf5 = 0
        Me.Quarrys.NumberOf6 = 0
        Me.Quarrys.NumberOf7 = 0
        Me.Quarrys.NumberOf8 = 0
        Me.Quarrys.NumberOf9 = 0
        Me.Quarrys.NumberOf10 = 0

        Me.Sawmills.NumberOf1 = 0
        Me.Sawmills.NumberOf2 = 0
        Me.Sawmills.NumberOf3 = 0
        Me.Sawmills.NumberOf4 = 0
        Me.Sawmills.NumberOf5 = 0
        Me.Sawmills.NumberOf6 = 0
        Me.Sawmills.NumberOf7 = 0
        Me.Sawmills.NumberOf8 = 0
        Me.Sawmills.NumberOf9 = 0
        Me.Sawmills.NumberOf10 = 0

        ''Match for the coordinates.
        data = Regex.Match(Me.TextBox1.Text, "\(\d+,\d+\)")


        'Set my city Point
        Try
            ' Example: a match of "(123,456)" splits into "(123" and "456)". Trimming gives "123"
            ' and "456", which convert implicitly to the coordinates. With no match the value is
            ' empty, the converted string is empty, the conversion throws, and the catch resets X
            ' to 0.
            Me.CityPoint.X = data.Value.Split(",")(0).TrimStart("(")
        Catch ex As Exception
            Me.CityPoint.X = 0
            MsgBox("Could not find the X point for this city. Please correct.")
        End Try

        Try
            ' With no match, Split yields a single element, so index 1 throws and Y falls back to
            ' 0 with a prompt.
            Me.CityPoint.Y = data.Value.Split(",")(1).TrimEnd(")")
        Catch
            Me.CityPoint.Y = 0
            MsgBox("Could not find the Y point for this city. Please correct.")
        End Try

        'Match for the City owner name
        data = Regex.Match(Me.TextBox1.Text, "Defenders\s\((?<Name>[a-zA-Z0-9].*)\)")
        Try
            ' The pattern has only the named group, so Groups(1) is Name. The greedy ".*" runs to
            ' the last ")" on that line, because "." stops at a newline. With no match the group
            ' value is empty.
            Me.CityOwner = data.Groups(1).Value

        Catch ex As Exception
            Me.CityOwner = ""
            MsgBox("Could not find the owner for this city. Please correct.")
        End Try

        'This is the single line of text that holds the date, time, time config, name of city, and report number.
        data = Regex.Match(Me.TextBox1.Text, "\n(?<Month>[a-zA-Z]{3})\s(?<Day>\d{1,2}),\s(?<Hour>\d{2}):(?<Minute>\d{2})\s(?<AMPM>\wM)")

        Try
            ' The pattern needs the date to start a line, e.g. "Jan 5, 03:45 PM". The report
            ' carries no year, so the current year is inserted after the comma before Date.Parse,
            ' which uses the current culture. No match leaves an empty string, Parse throws, and
            ' the picker's value is kept.
            Me.ReportDate = Date.Parse(data.Value.Replace(",", "," & Now.Year.ToString))
        Catch
            Me.ReportDate = Me.txtReportDate.Value
        End Try

        'Find the report number in the string. This may remain consistent between regions.

        data = Regex.Match(Me.TextBox1.Text, "Report\sNo:\s+(\d+)")

        Try
            ' Example: "Report No:   4821" captures "4821". With no match the empty group makes
            ' Parse throw, so the number becomes 0.
            Me.ReportNumber = Double.Parse(data.Groups(1).Value)
        Catch
            Me.ReportNumber = 0
        End Try

        'Lets set the rest of my form information.
        Me.txtReportNumber.Value = Me.ReportNumber
        ' These assignments must stay within each control's range (default Minimum 0, Maximum
        ' 999999999), or setting Value throws.
        Me.txtReportDate.Value = Me.ReportDate
        Me.txtX.Value = Me.CityPoint.X
        Me.txtY.Value = Me.CityPoint.Y

        ''Check to see if I am working with a Scout style or Attack style report.
        If Me.TextBox1.Text.Contains("Scouting Report") Or Me.TextBox1.Text.Contains("Scouting Failed") Then
            '' Scouting report.
            Me.optScout.Checked = True
            Me.ReportType = Kingdoms_of_Camelot_Helper.ReportType.Scout

            ' Matches a word followed by digits, commas and whitespace, e.g. "Farm 3, 5, 10".
            ' Because the data part allows whitespace, it can run across line breaks up to the
            ' next letter.
            data = Regex.Match(Me.TextBox1.Text, "(?<Name>[a-zA-Z]+)\s+(?<Data>[0-9,\s]+)")

            While data.Success
                Dim name As String
                Dim values As String
                Dim valuesSplit() As String


                name = data.Groups(1).Value
                values = data.Groups(2).Value
                ' Building lines list one level per building, so "Farm 3, 5, 10" counts one farm
                ' each at levels 3, 5 and 10. Levels outside 1 to 10 and empty pieces are skipped
                ' by the Select Case.
                valuesSplit = values.Split(",")


                Select Case name.ToUpper
                    Case "FARM"
                        For Each s As String In valuesSplit
                            Select Case s.Trim
                                Case "10"
                                    Me.Farms.NumberOf10 += 1
                                Case "9"
                                    Me.Farms.NumberOf9 += 1
                                Case "8"
                                    Me.Farms.NumberOf8 += 1
                                Case "7"
                                    Me.Farms.NumberOf7 += 1
                                Case "6"
                                    Me.Farms.NumberOf6 += 1
                                Case "5"
                                    Me.Farms.NumberOf5 += 1
                                Case "4"
                                    Me.Farms.NumberOf4 += 1
                                Case "3"
                                    Me.Farms.NumberOf3 += 1
                                Case "2"
                                    Me.Farms.NumberOf2 += 1
                                Case "1"
                                    Me.Farms.NumberOf1 += 1
                            End Select
                        Next
                    Case "SAWMILL"
                        For Each s As String In valuesSplit
                            Select Case s.Trim
                                Case "10"
                                    Me.Sawmills.NumberOf10 += 1
                                Case "9"
                                    Me.Sawmills.NumberOf9 += 1
                                Case "8"
                                    Me.Sawmills.NumberOf8 += 1
                                Case "7"
                                    Me.Sawmills.NumberOf7 += 1
                                Case "6"
                                    Me.Sawmills.NumberOf6 += 1
                                Case "5"
                                    Me.Sawmills.NumberOf5 += 1
                                Case "4"
                                    Me.Sawmills.NumberOf4 += 1
                                Case "3"
                                    Me.Sawmills.NumberOf3 += 1
                                Case "2"
                                    Me.Sawmills.NumberOf2 += 1
                                Case "1"
                                    Me.Sawmills.NumberOf1 += 1
                            End Select
                        Next
                    Case "QUARRY"
                        For Each s As String In valuesSplit
                            Select Case s.Trim
                                Case "10"
                                    Me.Quarrys.NumberOf10 += 1
                                Case "9"
                                    Me.Quarrys.NumberOf9 += 1
                                Case "8"
                                    Me.Quarrys.NumberOf8 += 1
                                Case "7"
                                    Me.Quarrys.NumberOf7 += 1
                                Case "6"
                                    Me.Quarrys.NumberOf6 += 1
                                Case "5"
                                    Me.Quarrys.NumberOf5 += 1
                                Case "4"
                                    Me.Quarrys.NumberOf4 += 1
                                Case "3"
                                    Me.Quarrys.NumberOf3 += 1
                                Case "2"
                                    Me.Quarrys.NumberOf2 += 1
                                Case "1"
                                    Me.Quarrys.NumberOf1 += 1
                            End Select
                        Next
                    Case "MINE"
                        For Each s As String In valuesSplit
                            Select Case s.Trim
                                Case "10"
                                    Me.Mines.NumberOf10 += 1
                                Case "9"
                                    Me.Mines.NumberOf9 += 1
                                Case "8"
                                    Me.Mines.NumberOf8 += 1
                                Case "7"
                                    Me.Mines.NumberOf7 += 1
                                Case "6"
                                    Me.Mines.NumberOf6 += 1
                                Case "5"
                                    Me.Mines.NumberOf5 += 1
                                Case "4"
                                    Me.Mines.NumberOf4 += 1
                                Case "3"
                                    Me.Mines.NumberOf3 += 1
                                Case "2"
                                    Me.Mines.NumberOf2 += 1
                                Case "1"
                                    Me.Mines.NumberOf1 += 1
                            End Select
                        Next
                    Case "ORE"
                        Try
                            ' Here the commas are thousands separators: "12,345" parses as 12345
                            ' under a culture that uses comma grouping. Trailing whitespace or a
                            ' newline captured by the pattern is tolerated, and anything
                            ' unparseable gives 0.
                            Me.ReportedLoot.Ore = Double.Parse(values)
                        Catch
                            Me.ReportedLoot.Ore = 0
                        End Try
                    Case "WOOD"
                        Try
                            Me.ReportedLoot.Wood = Double.Parse(values)
                        Catch
                            Me.ReportedLoot.Wood = 0
                        End Try
                    Case "GOLD"
                        Try
                            Me.ReportedLoot.Gold = Double.Parse(values)
                        Catch
                            Me.ReportedLoot.Gold = 0
                        End Try
                    Case "FOOD"
                        Try
                            Me.ReportedLoot.Food = Double.Parse(values)
                        Catch
                            Me.ReportedLoot.Food = 0
                        End Try
                    Case "STONE"
                        Try
                            Me.ReportedLoot.Stone = Double.Parse(values)
                        Catch
                            Me.ReportedLoot.Stone = 0
                        End Try
                End Select

                ' Processes pending window messages between matches so the dialog keeps repainting
                ' while a long report is scanned.
                Application.DoEvents()

                data = data.NextMatch
            End While

        Else
            'attack report
            Me.optAttack.Checked = True
            Me.ReportType = Kingdoms_of_Camelot_Helper.ReportType.Attack

            Dim Counter As Short

            ' Matches a word followed by two whitespace-separated integers, e.g. "Scout 500 320"
            ' gives name Scout, before 500 and after 320.
            data = Regex.Match(Me.TextBox1.Text, "(?<Name>[a-zA-Z]+)\s+(?<Before>[0-9]+)\s+(?<After>[0-9]+)")
            ''This will result in a group of matches that need tobe broken down into 3 groups.
            'Name is Group(1) Before is Group(2) and After is Group(3).
            ReDim Me.TroopData(20)
            While data.Success
                ' Counter starts at 0, and ReDim TroopData(20) gives slots 0 to 20, i.e. room for
                ' 21 matches; each match past them adds a slot.
                If Counter > UBound(Me.TroopData) Then ReDim Preserve Me.TroopData(Counter)
                Me.TroopData(Counter).Name = data.Groups(1).Value
                Me.TroopData(Counter).BeforeValue = data.Groups(2).Value
                Me.TroopData(Counter).AfterValue = data.Groups(3).Value

                data = data.NextMatch
                Counter += 1
            End While

            ' Trims the array to the matches actually found; with none, Counter is 0 and
            ' TroopData becomes an empty array.
            ReDim Preserve TroopData(Counter - 1)

            For Each troop As TroopData In Me.TroopData
                ' Only SCOUT is copied into controls, and those controls sit on the Forces tab,
                ' which Load removes from view.
                Select Case troop.Name.ToUpper
                    Case "SCOUT"
                        Me.txtScouts_Before.Value = troop.BeforeValue
                        Me.txtScouts_After.Value = troop.AfterValue
                    Case "ARCHER"

                    Case "SWORDSMAN"

                    Case "TROUP"

                End Select

            Next


            ''====================
            'Name Amount
            data = Regex.Match(Me.TextBox1.Text, "(?<Name>[a-zA-Z]+):\s+(?<Amount>[0-9,]+)")

            While data.Success
                Dim name As String
                Dim values As String

                name = data.Groups(1).Value
                values = data.Groups(2).Value

                Select Case name.ToUpper
                    Case "ORE"
                        Me.ReportedLoot.Ore = Double.Parse(values)
                    Case "WOOD"
                        Me.ReportedLoot.Wood = Double.Parse(values)
                    Case "GOLD"
                        Me.ReportedLoot.Gold = Double.Parse(values)
                    Case "FOOD"
                        Me.ReportedLoot.Food = Double.Parse(values)
                    Case "STONE"
                        Me.ReportedLoot.Stone = Double.Parse(values)
                End Select


                data = data.NextMatch
            End While
        End If

        'Lets put our databack into the NumericUpDown
        Me.txtGold.Value = Me.ReportedLoot.Gold

        ' Both branches end here, so the loot controls always show the latest parse, or 0 for
        ' anything not found.
        Me.txtFood.Value = Me.ReportedLoot.Food
        Me.txtWood.Value = Me.ReportedLoot.Wood
        Me.txtOre.Value = Me.ReportedLoot.Ore
        Me.txtStone.Value = Me.ReportedLoot.Stone

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Assigning the same text again would not raise TextChanged, so clearing first forces a
        ' re-parse even when the clipboard matches what is already shown.
        Me.TextBox1.Text = ""
        Me.TextBox1.Text = Clipboard.GetText
    End Sub

    Private Sub frmEnterReport_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        ' Forwards focus to the report box so the player can paste straight away.
        Me.TextBox1.Focus()
    End Sub


    Private Sub frmEnterReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The Forces and Defenses tabs are hidden, leaving only Loot. Their controls still exist,
        ' and UpdateReport still writes the scout counts into them.
        Me.TabControl1.TabPages.Remove(Me.TabPage2)
        Me.TabControl1.TabPages.Remove(Me.TabPage3)

        If System.Windows.Forms.Clipboard.ContainsText Then
            ' Setting Text here raises TextChanged, so a clipboard report over 100 characters is
            ' parsed before the form first appears.
            Me.TextBox1.Text = System.Windows.Forms.Clipboard.GetText
        End If


        ' Covers both an empty clipboard and short unrelated text, replacing them with a prompt
        ' that is too short to trigger parsing.
        If Me.TextBox1.TextLength < 100 Then
            Me.TextBox1.Text = "Please copy and paste the report text here."

        End If


        Me.TextBox1.Focus()
        Me.TextBox1.SelectAll()

    End Sub

    Private Sub frmEnterReport_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Repeats the Load-time focus and selection now that the form is visible, since focus can
        ' only move to a visible control.
        Me.TextBox1.Focus()
        Me.TextBox1.SelectAll()

    End Sub

End Class
