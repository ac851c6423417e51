''' <summary>
''' Tells the user that LiveUpdate found a newer version. LiveUpdate.NotifyUpdate fills the version
''' boxes and the release notes page, then waits while this window is visible; either button sets
''' DoUpdate and hides it. Panel1 with ProgressBar1 shows the download's progress.
''' </summary>
Public Class frmUpdateFound

    ''' <summary>
    ''' True once the user accepted the update, False when it was declined.
    ''' </summary>
    Public DoUpdate As Boolean

    Private Sub cmdUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdate.Click
        DoUpdate = True
        Me.Hide()
    End Sub

    Private Sub cmdSkip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSkip.Click
        DoUpdate = False
        Me.Hide()
    End Sub

End Class
