''' <summary>
''' The hover pop-up of the city list: a bordered box whose Label1 holds the summary text. Setting
''' Tip puts the text in Label1 and sizes the control to it.
''' </summary>
Public Class UserControl1

    Public Property Tip() As String
        Get
            Return Label1.Text
        End Get
        Set(ByVal value As String)
            Label1.Text = value
            Me.Size = New Size(Label1.PreferredWidth + Label1.Left * 2, Label1.PreferredHeight + Label1.Top * 2)
        End Set
    End Property

End Class
