''' <summary>
''' The licence dialog that LicensingClient.ShowLicenseDialog opens. ConnectToLicenseControl hands
''' it the client, whose status, machine ID and key are shown; Register passes a typed key to
''' RegisterApplication, which checks it. The dialog makes no key of its own.
''' </summary>
Public Class frmLicensing

    Private _Client As LicensingClient

    Public Sub ConnectToLicenseControl(ByVal Client As LicensingClient)
        _Client = Client
        ShowStatus()
    End Sub

    Private Sub ShowStatus()
        If _Client.IsRegistered Then
            txtStatus.Text = "Registered"
        ElseIf _Client.IsEvalLicense AndAlso _Client.EvalDaysRemaining > 0 Then
            txtStatus.Text = "Evaluation - " & _Client.EvalDaysRemaining.ToString & " days remaining"
        Else
            txtStatus.Text = "Evaluation expired"
        End If
        txtMachineID.Text = _Client.MachineID
        txtLicenseKey.Text = _Client.LicenseKey
    End Sub

    Private Sub cmdRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRegister.Click
        If txtNewKey.Text.Trim.Length = 0 Then Exit Sub
        _Client.RegisterApplication(txtNewKey.Text.Trim)
        ShowStatus()
        If _Client.IsRegistered Then
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class
