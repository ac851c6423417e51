''' <summary>
''' Builds a 750 by 750 tile grid from the Citys and Wilds collections and paints it into
''' PictureBox1, ZoomScale pixels per tile. Load, Refresh and the auto-refresh timer all run
''' LoadMapData before RedrawMap, because drawing reads only MapData. The zoom buttons change
''' ZoomScale and repaint from the existing grid without reloading it. MouseMove turns the cursor
''' position back into a tile index with the same ZoomScale and lists that tile's details.
''' </summary>
Public Class frmMap

    ''' <summary>
    ''' Pixels per tile side, kept between 1 and 8 by the zoom buttons.
    ''' </summary>
    Private ZoomScale As Short = 1

    ''' <summary>
    ''' A tile counts as occupied only when Name is non-empty; Type is 1 for a city, 3 to 8 for
    ''' known wild kinds and 0 otherwise.
    ''' </summary>
    Private Structure MapItem
        Dim Type As Integer
        Dim Name As String
        Dim LocX As Short
        Dim LocY As Short
        Dim Color As Color
    End Structure

    Private MapData(,) As MapItem

    ''' <summary>
    ''' Sum of Citys.Count and Wilds.Count at the last auto refresh; it starts at 0, so the first
    ''' timer tick reloads whenever any data exists.
    ''' </summary>
    Private _LastUpdateCount As Long


    Private Sub frmMap_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ZoomScale = 1
        LoadMapData()
        Me.Show()
        RedrawMap()
    End Sub

    Private Sub LoadMapData()
        ' ReDim without Preserve clears the grid, so entries gone from the collections vanish; a
        ' wild at a city's coordinate overwrites the city, because wilds are added last.
        ReDim MapData(749, 749)
        Dim Data As MapItem
        For Each c In Citys
            Data = New MapItem
            Data.Name = c.CityName & " - " & c.OwnerName & " - " & c.Might.ToString
            Data.Type = 1
            Data.LocX = c.CityCords.X
            Data.LocY = c.CityCords.Y
            Data.Color = Color.DarkOrange
            MapData(Data.LocX, Data.LocY) = Data
        Next
        For Each w In Wilds
            Data = New MapItem
            Data.Name = w.WildType & " " & w.Level.ToString & " - " & w.Owner
            Data.LocX = w.Cords.X
            Data.LocY = w.Cords.Y
            ' The wild type is lowercased, so "Woods" and "woods" match; unrecognised types are
            ' still drawn, in MediumSeaGreen with Type 0.
            Select Case w.WildType.ToLower
                Case "woods"
                    Data.Color = Color.SaddleBrown
                    Data.Type = 3
                Case "mountain"
                    Data.Color = Color.LightSlateGray
                    Data.Type = 4
                Case "grassland"
                    Data.Color = Color.YellowGreen
                    Data.Type = 5
                Case "lake"
                    Data.Color = Color.RoyalBlue
                    Data.Type = 6
                Case "plain"
                    Data.Color = Color.Moccasin
                    Data.Type = 7
                Case "hills"
                    Data.Color = Color.Gold
                    Data.Type = 8
                Case Else
                    Data.Color = Color.MediumSeaGreen
                    Data.Type = 0
            End Select
            MapData(Data.LocX, Data.LocY) = Data
        Next
    End Sub

    Private Sub RedrawMap()
        Me.Enabled = False
        ' The bitmap grows with zoom, for example 750 * 4 = 3000 pixels square at scale 4;
        ' AutoSize resizes the PictureBox so Panel1 scrolls. The bitmap it replaces is released.
        If PictureBox1.Image IsNot Nothing Then PictureBox1.Image.Dispose()
        PictureBox1.Image = New Bitmap(750 * ZoomScale, 750 * ZoomScale)
        Using G As Graphics = Graphics.FromImage(PictureBox1.Image)
            With G
                .Clear(Color.White)

                Dim x As Short
                Dim y As Short

                For x = 0 To 749
                    For y = 0 To 749
                        ' Empty tiles are skipped and stay white.
                        If MapData(x, y).Name IsNot Nothing AndAlso MapData(x, y).Name.Length > 0 Then
                            ' At scale 1, a fill of ZoomScale - 1 would be zero pixels, so a
                            ' one-pixel outline is drawn instead; above 1, a one-pixel gap is left
                            ' between tiles, e.g. at scale 4 tile (10, 5) fills a 3 by 3 square at
                            ' (40, 20).
                            If ZoomScale > 1 Then
                                Using TileBox As New SolidBrush(MapData(x, y).Color)
                                    .FillRectangle(TileBox, New Rectangle(x * ZoomScale, y * ZoomScale, ZoomScale - 1, ZoomScale - 1))
                                End Using
                            Else
                                Using TilePen As New Pen(MapData(x, y).Color)
                                    .DrawRectangle(TilePen, New Rectangle(x * ZoomScale, y * ZoomScale, ZoomScale, ZoomScale))
                                End Using
                            End If
                        End If
                    Next
                Next
            End With
        End Using
        Me.Enabled = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Label1 shows the raw pixel position, not the tile index.
        Dim Loc As Point = PictureBox1.PointToClient(Cursor.Position)
        Label1.Text = Loc.ToString

        If Loc.X < 10 Then Loc.X = 10
        If Loc.Y < 10 Then Loc.Y = 10
        If Loc.X > 739 Then Loc.X = 739
        If Loc.Y > 739 Then Loc.Y = 739

        Dim TmpRect As New Rectangle
        TmpRect.X = Loc.X - 10
        TmpRect.Y = Loc.Y - 10
        TmpRect.Width = 20
        TmpRect.Height = 20
    End Sub

    Private Sub cmdZoomIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZoomIn.Click
        ZoomScale += 1S
        If ZoomScale > 8 Then ZoomScale = 8
        RedrawMap()
    End Sub

    Private Sub cmdZoomOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZoomOut.Click
        ZoomScale += -1S
        If ZoomScale < 1 Then ZoomScale = 1
        RedrawMap()
    End Sub


    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub

    Private Sub PictureBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove
        ' Errors skip to the next line: a point outside the grid leaves the list cleared, and an
        ' empty tile's Nothing Name drops the Name line and shows "Unknown Map Tile".
        On Error Resume Next
        Dim CurPoint As Point = PictureBox1.PointToClient(Cursor.Position)
        ' Pixel to tile, e.g. at scale 3 pixel (100, 47) becomes tile (33, 15).
        CurPoint = New Point(Math.Floor(CurPoint.X / ZoomScale), Math.Floor(CurPoint.Y / ZoomScale))
        Label1.Text = CurPoint.ToString
        ListBox1.Items.Clear()
        Dim Tile As MapItem = MapData(CurPoint.X, CurPoint.Y)
        ListBox1.Items.Add("X: " & CurPoint.X.ToString)
        ListBox1.Items.Add("Y: " & CurPoint.Y.ToString)
        ListBox1.Items.Add("Name: " & Tile.Name.ToString)
        Select Case Tile.Type
            Case 1
                ListBox1.Items.Add("Player City")
            Case 3
                ListBox1.Items.Add("Wild: Woods")
            Case 4
                ListBox1.Items.Add("Wild: Mountain")
            Case 5
                ListBox1.Items.Add("Wild: Grassland")
            Case 6
                ListBox1.Items.Add("Wild: Lake")
            Case 7
                ListBox1.Items.Add("Wild: Plains")
            Case 8
                ListBox1.Items.Add("Wild: Hills")
            Case Else
                ListBox1.Items.Add("Unknown Map Tile")
        End Select


    End Sub

    Private Sub DoRefresh()
        Me.Cursor = Cursors.WaitCursor
        ' RedrawMap re-enables the form when it finishes, so it is already enabled again before
        ' the cursor is reset.
        Me.Enabled = False
        LoadMapData()
        RedrawMap()
        Me.Cursor = Cursors.Default
        Me.Enabled = True
    End Sub


    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        DoRefresh()
    End Sub

    Private Sub optAutoRefresh_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAutoRefresh.CheckedChanged
        ' Timer2 ticks every 20 seconds only while the box is checked.
        Timer2.Enabled = optAutoRefresh.Checked
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        ' Skips a tick while an earlier one is still running.
        Static Busy As Boolean = False
        If Busy Then Exit Sub
        Busy = True
        Dim UpdateCount As Long = Citys.Count + Wilds.Count
        ' Only a change in the combined total triggers a reload, e.g. 120 cities and 300 wilds
        ' give 420; removing one wild and adding one city keeps 420 and causes no refresh.
        If UpdateCount <> _LastUpdateCount Then
            DoRefresh()
            _LastUpdateCount = UpdateCount
        End If
        Busy = False
    End Sub

End Class
