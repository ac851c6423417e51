Public Class frmNextScoutOrAttack


    ''' <summary>
    ''' Must be set before GetNextScout runs, because that method reads its ListView1 items and this
    ''' form never assigns the field itself.
    ''' </summary>
    Public MasterForm As frmCityListing

    ''' <summary>
    ''' The Load handler resets both offsets to zero.
    ''' </summary>
    Dim ScoutOffset As Integer
    Dim AttackOffset As Integer

    Private Sub cmdSkip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSkip.Click

    End Sub

    Private Sub frmNextScoutOrAttack_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ScoutOffset = 0
        AttackOffset = 0
    End Sub

    Private Sub GetNextScout()
        Dim lItem As ListViewItem

        For Each lItem In MasterForm.ListView1.Items

            ' Compares the group's Name, not its header text.
            If lItem.Group.Name = "SCOUT" Then

            End If

        Next

    End Sub

End Class
