''' <summary>
''' Shows tips from quicktips.txt in the program folder, one at a time, in a read-only box. Load
''' reads every usable line into Tips and then shows the first tip. Next moves TipNumber forward and
''' wraps back to the first tip after the last, and the title bar shows the position. If the file is
''' missing, the form warns and closes straight away.
''' </summary>
Public Class frmQuickHelp
    ''' <summary>
    ''' Zero-based index into Tips; ShowNextTip resets it to 0 once it passes the end.
    ''' </summary>
    Private TipNumber As Integer
    ''' <summary>
    ''' Stays Nothing when the file is missing, which ShowNextTip checks for.
    ''' </summary>
    Private Tips As List(Of String)

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' With 3 tips, index 2 becomes 3, ShowNextTip resets it to 0, and the title reads "Quick
        ' Tip #1".
        TipNumber += 1
        ShowNextTip()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmQuickHelp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim sr As IO.StreamReader
        Dim tip As String

        ' TrimEnd stops a doubled backslash when the folder path already ends in one.
        If IO.File.Exists(My.Application.Info.DirectoryPath.TrimEnd("\"c) & "\quicktips.txt") Then
            sr = New IO.StreamReader(My.Application.Info.DirectoryPath.TrimEnd("\"c) & "\quicktips.txt")
            Tips = New List(Of String)

            Do Until sr.EndOfStream

                tip = sr.ReadLine

                ' Blank lines and lines starting with # are skipped and never become tips.
                If tip.Length > 0 Then
                    If Not tip.StartsWith("#") Then
                        ' Turns the text escapes \\, \n and \t into a backslash, a line break and
                        ' a tab, so one file line can hold a multi-line tip.
                        ' The \\ escape is held as a null character until the others are read.
                        Tips.Add(tip.Replace("\\", vbNullChar).Replace("\n", vbCrLf).Replace("\t", vbTab).Replace(vbNullChar, "\"))
                    End If
                End If

            Loop

            sr.Close()
            sr.Dispose()
        Else
            ' Returning here skips ShowNextTip, so no tip is ever shown.
            MsgBox("There are no quick tips installed.")
            Me.Close()
            Exit Sub
        End If

        ShowNextTip()
    End Sub

    Private Sub ShowNextTip()
        If Tips Is Nothing OrElse Tips.Count = 0 Then Exit Sub

        If TipNumber > Tips.Count - 1 Then TipNumber = 0
        Me.Text = "Quick Tip #" & (TipNumber + 1).ToString

        TextBox1.Text = Tips(TipNumber)
    End Sub
End Class
