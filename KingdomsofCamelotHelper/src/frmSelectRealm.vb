Public Class frmSelectRealm

    ''' <summary>
    ''' Holds the chosen realm. It is updated only by OK or by the SelectedRealm setter, so Cancel
    ''' leaves the previous value for the caller to read. Load selects it in the refilled list.
    ''' </summary>
    Dim _Realm As String

    Public Property SelectedRealm() As String
        Get
            Return _Realm
        End Get
        Set(ByVal value As String)
            _Realm = value
            ComboBox1.Text = value
        End Set
    End Property

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Takes whatever the combo box shows, which is an empty string if nothing was selected.
        _Realm = ComboBox1.Text
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmSelectRealm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Refills the list from the shared Realms collection each time the form loads.
        ComboBox1.Items.Clear()

        Dim stemp As String
        For Each stemp In Realms
            ComboBox1.Items.Add(stemp)
        Next
        ' Selects the realm the caller set before the list was filled.
        ComboBox1.Text = _Realm
    End Sub

    Private Sub cmdAddRealm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddRealm.Click
        Try
            Dim newRealm As String = InputBox("What is the name of the realm you would like to add?", "Add Realm", "")

            ' InputBox returns an empty string when the user cancels, so a cancel adds nothing.
            If newRealm IsNot Nothing AndAlso newRealm.Length > 0 Then
                Dim storedRealm As String

                For Each storedRealm In Realms
                    ' The comparison ignores case, so "Avalon" matches "avalon". The stored entry
                    ' is then selected, and nothing is added or written.
                    If newRealm.ToLower = storedRealm.ToLower Then
                        MsgBox("This realm already exists on the list.")
                        ComboBox1.Text = storedRealm
                        Return
                    End If
                Next

                Realms.Add(newRealm)
                ComboBox1.Items.Add(newRealm)
                ComboBox1.Text = newRealm

                ' TrimEnd prevents a doubled backslash when the directory path already ends with
                ' one.
                Dim fileName As String = My.Application.Info.DirectoryPath.TrimEnd("\"c) + "\realms.data"

                ' File.Copy throws if the target exists, so the old backup is removed first. Only
                ' the file as it was just before this save is kept.
                If System.IO.File.Exists(fileName + ".backup") = True Then
                    System.IO.File.Delete(fileName + ".backup")
                End If

                System.IO.File.Copy(fileName, fileName + ".backup")

                ' False overwrites the file, rewriting every realm (including the new one) one
                ' name per line.
                Dim sw As System.IO.StreamWriter = New System.IO.StreamWriter(fileName, False)

                For Each newRealm In Realms
                    sw.WriteLine(newRealm)
                Next

                sw.Close()
                sw.Dispose()

                MsgBox("Realm has been added.")
            End If
        Catch ex As Exception
            ' Errors such as realms.data being absent when File.Copy runs end up here, after the
            ' realm was already added to Realms and the combo box.
            MsgBox("An error occured while adding the realm. Description=" + ex.Message)
        End Try
    End Sub
End Class
