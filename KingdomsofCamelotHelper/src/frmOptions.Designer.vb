<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOptions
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmdEditRule = New System.Windows.Forms.Button()
        Me.cmdDeleteRule = New System.Windows.Forms.Button()
        Me.cmdAddRule = New System.Windows.Forms.Button()
        Me.lstLootRules = New System.Windows.Forms.ListView()
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cmdEditCity = New System.Windows.Forms.Button()
        Me.cmdDeleteCity = New System.Windows.Forms.Button()
        Me.cmdAddCity = New System.Windows.Forms.Button()
        Me.lstCities = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(545, 236)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmdEditRule)
        Me.GroupBox1.Controls.Add(Me.cmdDeleteRule)
        Me.GroupBox1.Controls.Add(Me.cmdAddRule)
        Me.GroupBox1.Controls.Add(Me.lstLootRules)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(418, 212)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Flag Cities for Attack if:"
        '
        'cmdEditRule
        '
        Me.cmdEditRule.Image = My.Resources.Resources.application_form_edit
        Me.cmdEditRule.Location = New System.Drawing.Point(55, 181)
        Me.cmdEditRule.Name = "cmdEditRule"
        Me.cmdEditRule.Size = New System.Drawing.Size(27, 23)
        Me.cmdEditRule.TabIndex = 11
        Me.cmdEditRule.UseVisualStyleBackColor = True
        '
        'cmdDeleteRule
        '
        Me.cmdDeleteRule.Image = My.Resources.Resources.delete
        Me.cmdDeleteRule.Location = New System.Drawing.Point(385, 181)
        Me.cmdDeleteRule.Name = "cmdDeleteRule"
        Me.cmdDeleteRule.Size = New System.Drawing.Size(27, 23)
        Me.cmdDeleteRule.TabIndex = 10
        Me.cmdDeleteRule.UseVisualStyleBackColor = True
        '
        'cmdAddRule
        '
        Me.cmdAddRule.Image = My.Resources.Resources.add
        Me.cmdAddRule.Location = New System.Drawing.Point(6, 181)
        Me.cmdAddRule.Name = "cmdAddRule"
        Me.cmdAddRule.Size = New System.Drawing.Size(27, 23)
        Me.cmdAddRule.TabIndex = 9
        Me.cmdAddRule.UseVisualStyleBackColor = True
        '
        'lstLootRules
        '
        Me.lstLootRules.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11})
        Me.lstLootRules.FullRowSelect = True
        Me.lstLootRules.HideSelection = False
        Me.lstLootRules.Location = New System.Drawing.Point(6, 21)
        Me.lstLootRules.Name = "lstLootRules"
        Me.lstLootRules.Size = New System.Drawing.Size(406, 156)
        Me.lstLootRules.TabIndex = 8
        Me.lstLootRules.UseCompatibleStateImageBehavior = False
        Me.lstLootRules.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Might is Over"
        Me.ColumnHeader8.Width = 80
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Might is Under"
        Me.ColumnHeader9.Width = 87
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Gold is  Over"
        Me.ColumnHeader10.Width = 107
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "A Resource is Over"
        Me.ColumnHeader11.Width = 125
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmdEditCity)
        Me.GroupBox2.Controls.Add(Me.cmdDeleteCity)
        Me.GroupBox2.Controls.Add(Me.cmdAddCity)
        Me.GroupBox2.Controls.Add(Me.lstCities)
        Me.GroupBox2.Location = New System.Drawing.Point(464, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(227, 212)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Your City Locations:"
        '
        'cmdEditCity
        '
        Me.cmdEditCity.Image = My.Resources.Resources.application_form_edit
        Me.cmdEditCity.Location = New System.Drawing.Point(54, 183)
        Me.cmdEditCity.Name = "cmdEditCity"
        Me.cmdEditCity.Size = New System.Drawing.Size(27, 23)
        Me.cmdEditCity.TabIndex = 12
        Me.cmdEditCity.UseVisualStyleBackColor = True
        '
        'cmdDeleteCity
        '
        Me.cmdDeleteCity.Image = My.Resources.Resources.delete
        Me.cmdDeleteCity.Location = New System.Drawing.Point(194, 181)
        Me.cmdDeleteCity.Name = "cmdDeleteCity"
        Me.cmdDeleteCity.Size = New System.Drawing.Size(27, 23)
        Me.cmdDeleteCity.TabIndex = 7
        Me.cmdDeleteCity.UseVisualStyleBackColor = True
        '
        'cmdAddCity
        '
        Me.cmdAddCity.Image = My.Resources.Resources.add
        Me.cmdAddCity.Location = New System.Drawing.Point(9, 183)
        Me.cmdAddCity.Name = "cmdAddCity"
        Me.cmdAddCity.Size = New System.Drawing.Size(27, 23)
        Me.cmdAddCity.TabIndex = 6
        Me.cmdAddCity.UseVisualStyleBackColor = True
        '
        'lstCities
        '
        Me.lstCities.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.lstCities.FullRowSelect = True
        Me.lstCities.HideSelection = False
        Me.lstCities.Location = New System.Drawing.Point(6, 19)
        Me.lstCities.Name = "lstCities"
        Me.lstCities.Size = New System.Drawing.Size(221, 156)
        Me.lstCities.TabIndex = 5
        Me.lstCities.UseCompatibleStateImageBehavior = False
        Me.lstCities.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Name"
        Me.ColumnHeader1.Width = 118
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "X"
        Me.ColumnHeader2.Width = 48
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Y"
        Me.ColumnHeader3.Width = 49
        '
        'frmOptions
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(703, 277)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOptions"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Options"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdDeleteCity As System.Windows.Forms.Button
    Friend WithEvents cmdAddCity As System.Windows.Forms.Button
    Friend WithEvents lstCities As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmdDeleteRule As System.Windows.Forms.Button
    Friend WithEvents cmdAddRule As System.Windows.Forms.Button
    Friend WithEvents lstLootRules As System.Windows.Forms.ListView
    Friend WithEvents cmdEditRule As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmdEditCity As System.Windows.Forms.Button

End Class
