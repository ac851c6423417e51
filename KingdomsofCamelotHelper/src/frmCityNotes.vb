''' <summary>
''' Edits the notes of a city in a multi-line box; OK closes with an OK result and leaves the text
''' in TextBox1 for the caller. The People I Farm list reuses it read-only.
''' </summary>
Public Class frmCityNotes

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class
