<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLookupCity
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
		Me.ListBox1 = New System.Windows.Forms.ListBox()
		Me.Button2 = New System.Windows.Forms.Button()
		Me.CheckBox1 = New System.Windows.Forms.CheckBox()
		Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
		Me.ModifyCityToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
		Me.SetNameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.SetOwnerNameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.EnterMightToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
		Me.MarkActiveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.MarkInactiveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.txtX = New System.Windows.Forms.NumericUpDown()
		Me.txtY = New System.Windows.Forms.NumericUpDown()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Button1 = New System.Windows.Forms.Button()
		Me.MenuStrip1.SuspendLayout()
		CType(Me.txtX, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtY, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'ListBox1
		'
		Me.ListBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.ListBox1.FormattingEnabled = True
		Me.ListBox1.IntegralHeight = False
		Me.ListBox1.Location = New System.Drawing.Point(7, 54)
		Me.ListBox1.Name = "ListBox1"
		Me.ListBox1.Size = New System.Drawing.Size(291, 268)
		Me.ListBox1.TabIndex = 16
		'
		'Button2
		'
		Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.Button2.Location = New System.Drawing.Point(192, 328)
		Me.Button2.Name = "Button2"
		Me.Button2.Size = New System.Drawing.Size(103, 23)
		Me.Button2.TabIndex = 17
		Me.Button2.Text = "Close"
		Me.Button2.UseVisualStyleBackColor = True
		'
		'CheckBox1
		'
		Me.CheckBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.CheckBox1.AutoSize = True
		Me.CheckBox1.Checked = True
		Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
		Me.CheckBox1.Location = New System.Drawing.Point(7, 332)
		Me.CheckBox1.Name = "CheckBox1"
		Me.CheckBox1.Size = New System.Drawing.Size(90, 17)
		Me.CheckBox1.TabIndex = 18
		Me.CheckBox1.Text = "Keep On Top"
		Me.CheckBox1.UseVisualStyleBackColor = True
		'
		'MenuStrip1
		'
		Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ModifyCityToolStripMenuItem})
		Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
		Me.MenuStrip1.Name = "MenuStrip1"
		Me.MenuStrip1.Size = New System.Drawing.Size(307, 24)
		Me.MenuStrip1.TabIndex = 19
		Me.MenuStrip1.Text = "MenuStrip1"
		'
		'ModifyCityToolStripMenuItem
		'
		Me.ModifyCityToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem2, Me.ToolStripSeparator1, Me.SetNameToolStripMenuItem, Me.SetOwnerNameToolStripMenuItem, Me.EnterMightToolStripMenuItem, Me.ToolStripMenuItem1, Me.MarkActiveToolStripMenuItem, Me.MarkInactiveToolStripMenuItem})
		Me.ModifyCityToolStripMenuItem.Name = "ModifyCityToolStripMenuItem"
		Me.ModifyCityToolStripMenuItem.Size = New System.Drawing.Size(73, 20)
		Me.ModifyCityToolStripMenuItem.Text = "&Modify City"
		'
		'ToolStripMenuItem2
		'
		Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
		Me.ToolStripMenuItem2.Size = New System.Drawing.Size(213, 22)
		Me.ToolStripMenuItem2.Text = "Sent &Scout or Attack Party"
		'
		'ToolStripSeparator1
		'
		Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
		Me.ToolStripSeparator1.Size = New System.Drawing.Size(210, 6)
		'
		'SetNameToolStripMenuItem
		'
		Me.SetNameToolStripMenuItem.Name = "SetNameToolStripMenuItem"
		Me.SetNameToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
		Me.SetNameToolStripMenuItem.Text = "Set &Name"
		'
		'SetOwnerNameToolStripMenuItem
		'
		Me.SetOwnerNameToolStripMenuItem.Name = "SetOwnerNameToolStripMenuItem"
		Me.SetOwnerNameToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
		Me.SetOwnerNameToolStripMenuItem.Text = "Set &Owner Name"
		'
		'EnterMightToolStripMenuItem
		'
		Me.EnterMightToolStripMenuItem.Name = "EnterMightToolStripMenuItem"
		Me.EnterMightToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
		Me.EnterMightToolStripMenuItem.Text = "&Enter Might"
		'
		'ToolStripMenuItem1
		'
		Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
		Me.ToolStripMenuItem1.Size = New System.Drawing.Size(210, 6)
		'
		'MarkActiveToolStripMenuItem
		'
		Me.MarkActiveToolStripMenuItem.Name = "MarkActiveToolStripMenuItem"
		Me.MarkActiveToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
		Me.MarkActiveToolStripMenuItem.Text = "Mark &Active"
		'
		'MarkInactiveToolStripMenuItem
		'
		Me.MarkInactiveToolStripMenuItem.Name = "MarkInactiveToolStripMenuItem"
		Me.MarkInactiveToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
		Me.MarkInactiveToolStripMenuItem.Text = "Mark &Inactive"
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.Location = New System.Drawing.Point(12, 31)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(17, 13)
		Me.Label1.TabIndex = 20
		Me.Label1.Text = "X:"
		'
		'txtX
		'
		Me.txtX.Location = New System.Drawing.Point(35, 29)
		Me.txtX.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
		Me.txtX.Name = "txtX"
		Me.txtX.Size = New System.Drawing.Size(66, 20)
		Me.txtX.TabIndex = 21
		'
		'txtY
		'
		Me.txtY.Location = New System.Drawing.Point(130, 28)
		Me.txtY.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
		Me.txtY.Name = "txtY"
		Me.txtY.Size = New System.Drawing.Size(66, 20)
		Me.txtY.TabIndex = 23
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.Location = New System.Drawing.Point(107, 30)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(17, 13)
		Me.Label2.TabIndex = 22
		Me.Label2.Text = "Y:"
		'
		'Button1
		'
		Me.Button1.Location = New System.Drawing.Point(223, 26)
		Me.Button1.Name = "Button1"
		Me.Button1.Size = New System.Drawing.Size(75, 23)
		Me.Button1.TabIndex = 24
		Me.Button1.Text = "Lookup"
		Me.Button1.UseVisualStyleBackColor = True
		'
		'frmLookupCity
		'
		Me.AcceptButton = Me.Button1
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.CancelButton = Me.Button2
		Me.ClientSize = New System.Drawing.Size(307, 356)
		Me.Controls.Add(Me.Button1)
		Me.Controls.Add(Me.txtY)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.txtX)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.CheckBox1)
		Me.Controls.Add(Me.Button2)
		Me.Controls.Add(Me.ListBox1)
		Me.Controls.Add(Me.MenuStrip1)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
		Me.MainMenuStrip = Me.MenuStrip1
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.MinimumSize = New System.Drawing.Size(315, 210)
		Me.Name = "frmLookupCity"
		Me.Text = "Lookup City"
		Me.MenuStrip1.ResumeLayout(False)
		Me.MenuStrip1.PerformLayout()
		CType(Me.txtX, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtY, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ModifyCityToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SetNameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetOwnerNameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnterMightToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MarkActiveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MarkInactiveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents txtX As System.Windows.Forms.NumericUpDown
	Friend WithEvents txtY As System.Windows.Forms.NumericUpDown
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
