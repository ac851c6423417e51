''' <summary>
''' Lists the shared Wilds, one row per wild, when it loads.
''' </summary>
Public Class frmWilds

    Private Sub frmWilds_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ListView1.Items.Clear()
        If Wilds Is Nothing Then Exit Sub
        For Each Wild As WildData In Wilds
            Dim lvi As New ListViewItem(Wild.WildType)
            lvi.SubItems.Add(Wild.Level.ToString)
            lvi.SubItems.Add(Wild.Cords.X.ToString)
            lvi.SubItems.Add(Wild.Cords.Y.ToString)
            lvi.SubItems.Add(Wild.Owner)
            lvi.SubItems.Add(Wild.NumAttacks.ToString("#,##0"))
            ' A date that was never set shows "Never", as in the city list.
            lvi.SubItems.Add(IIf(Wild.LastAttack = Nothing, "Never", Wild.LastAttack.ToShortDateString))
            lvi.SubItems.Add(IIf(Wild.LastUpdated = Nothing, "Never", Wild.LastUpdated.ToShortDateString))
            ListView1.Items.Add(lvi)
        Next
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.Close()
    End Sub

End Class
