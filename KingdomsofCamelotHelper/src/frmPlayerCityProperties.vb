''' <summary>
''' Edits a city's name and two coordinates (each kept between 0 and 9999 by the designer) and
''' closes with an OK or Cancel DialogResult, leaving the entered values on the form.
''' </summary>
Public Class frmPlayerCityProperties

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Setting DialogResult ends a modal ShowDialog by itself; Close also ends a modeless
        ' display.
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class
