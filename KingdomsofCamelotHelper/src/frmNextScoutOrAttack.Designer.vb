<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNextScoutOrAttack
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblCords = New System.Windows.Forms.Label
        Me.cmdSkip = New System.Windows.Forms.Button
        Me.optAttacks = New System.Windows.Forms.RadioButton
        Me.Label3 = New System.Windows.Forms.Label
        Me.optScouts = New System.Windows.Forms.RadioButton
        Me.cmdSent = New System.Windows.Forms.Button
        Me.cmdFinished = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblNotes = New System.Windows.Forms.Label
        Me.cmdMarkActive = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "List Type:"
        '
        'lblCords
        '
        Me.lblCords.AutoSize = True
        Me.lblCords.Location = New System.Drawing.Point(101, 36)
        Me.lblCords.Name = "lblCords"
        Me.lblCords.Size = New System.Drawing.Size(22, 13)
        Me.lblCords.TabIndex = 1
        Me.lblCords.Text = "0,0"
        '
        'cmdSkip
        '
        Me.cmdSkip.Location = New System.Drawing.Point(299, 8)
        Me.cmdSkip.Name = "cmdSkip"
        Me.cmdSkip.Size = New System.Drawing.Size(112, 23)
        Me.cmdSkip.TabIndex = 2
        Me.cmdSkip.Text = "Skip This One"
        Me.cmdSkip.UseVisualStyleBackColor = True
        '
        'optAttacks
        '
        Me.optAttacks.AutoSize = True
        Me.optAttacks.Location = New System.Drawing.Point(186, 11)
        Me.optAttacks.Name = "optAttacks"
        Me.optAttacks.Size = New System.Drawing.Size(56, 17)
        Me.optAttacks.TabIndex = 3
        Me.optAttacks.Text = "Attack"
        Me.optAttacks.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(13, 36)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(66, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Coordinates:"
        '
        'optScouts
        '
        Me.optScouts.AutoSize = True
        Me.optScouts.Checked = True
        Me.optScouts.Location = New System.Drawing.Point(104, 11)
        Me.optScouts.Name = "optScouts"
        Me.optScouts.Size = New System.Drawing.Size(53, 17)
        Me.optScouts.TabIndex = 5
        Me.optScouts.TabStop = True
        Me.optScouts.Text = "Scout"
        Me.optScouts.UseVisualStyleBackColor = True
        '
        'cmdSent
        '
        Me.cmdSent.Location = New System.Drawing.Point(299, 45)
        Me.cmdSent.Name = "cmdSent"
        Me.cmdSent.Size = New System.Drawing.Size(112, 23)
        Me.cmdSent.TabIndex = 6
        Me.cmdSent.Text = "Troops Sent"
        Me.cmdSent.UseVisualStyleBackColor = True
        '
        'cmdFinished
        '
        Me.cmdFinished.Location = New System.Drawing.Point(299, 133)
        Me.cmdFinished.Name = "cmdFinished"
        Me.cmdFinished.Size = New System.Drawing.Size(112, 23)
        Me.cmdFinished.TabIndex = 7
        Me.cmdFinished.Text = "Finished"
        Me.cmdFinished.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(82, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Location Notes:"
        '
        'lblNotes
        '
        Me.lblNotes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNotes.Location = New System.Drawing.Point(13, 71)
        Me.lblNotes.Name = "lblNotes"
        Me.lblNotes.Size = New System.Drawing.Size(280, 85)
        Me.lblNotes.TabIndex = 9
        Me.lblNotes.Text = "..."
        '
        'cmdMarkActive
        '
        Me.cmdMarkActive.Location = New System.Drawing.Point(299, 86)
        Me.cmdMarkActive.Name = "cmdMarkActive"
        Me.cmdMarkActive.Size = New System.Drawing.Size(112, 23)
        Me.cmdMarkActive.TabIndex = 10
        Me.cmdMarkActive.Text = "Mark Active"
        Me.cmdMarkActive.UseVisualStyleBackColor = True
        '
        'frmNextScoutOrAttack
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(423, 165)
        Me.Controls.Add(Me.cmdMarkActive)
        Me.Controls.Add(Me.lblNotes)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmdFinished)
        Me.Controls.Add(Me.cmdSent)
        Me.Controls.Add(Me.optScouts)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.optAttacks)
        Me.Controls.Add(Me.cmdSkip)
        Me.Controls.Add(Me.lblCords)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmNextScoutOrAttack"
        Me.Text = "KOC - Where to Attack or Scout"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblCords As System.Windows.Forms.Label
    Friend WithEvents cmdSkip As System.Windows.Forms.Button
    Friend WithEvents optAttacks As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents optScouts As System.Windows.Forms.RadioButton
    Friend WithEvents cmdSent As System.Windows.Forms.Button
    Friend WithEvents cmdFinished As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblNotes As System.Windows.Forms.Label
    Friend WithEvents cmdMarkActive As System.Windows.Forms.Button
End Class
