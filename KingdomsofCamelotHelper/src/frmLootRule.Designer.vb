<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLootRule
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
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtMightLow = New System.Windows.Forms.NumericUpDown()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtMightHigh = New System.Windows.Forms.NumericUpDown()
        Me.txtResources = New System.Windows.Forms.NumericUpDown()
        Me.txtGold = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.txtMightLow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMightHigh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtResources, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtGold, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(162, 128)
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
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 87)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(87, 13)
        Me.Label7.TabIndex = 31
        Me.Label7.Text = "Resources Over:"
        '
        'txtMightLow
        '
        Me.txtMightLow.Location = New System.Drawing.Point(134, 9)
        Me.txtMightLow.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.txtMightLow.Name = "txtMightLow"
        Me.txtMightLow.Size = New System.Drawing.Size(98, 20)
        Me.txtMightLow.TabIndex = 30
        Me.txtMightLow.ThousandsSeparator = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 9)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(98, 13)
        Me.Label9.TabIndex = 29
        Me.Label9.Text = "Might is More Than"
        '
        'txtMightHigh
        '
        Me.txtMightHigh.Location = New System.Drawing.Point(134, 35)
        Me.txtMightHigh.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.txtMightHigh.Name = "txtMightHigh"
        Me.txtMightHigh.Size = New System.Drawing.Size(98, 20)
        Me.txtMightHigh.TabIndex = 28
        Me.txtMightHigh.ThousandsSeparator = True
        Me.txtMightHigh.Value = New Decimal(New Integer() {200000, 0, 0, 0})
        '
        'txtResources
        '
        Me.txtResources.Location = New System.Drawing.Point(134, 87)
        Me.txtResources.Maximum = New Decimal(New Integer() {10000000, 0, 0, 0})
        Me.txtResources.Name = "txtResources"
        Me.txtResources.Size = New System.Drawing.Size(98, 20)
        Me.txtResources.TabIndex = 26
        Me.txtResources.ThousandsSeparator = True
        Me.txtResources.Value = New Decimal(New Integer() {300000, 0, 0, 0})
        '
        'txtGold
        '
        Me.txtGold.Location = New System.Drawing.Point(134, 61)
        Me.txtGold.Maximum = New Decimal(New Integer() {10000000, 0, 0, 0})
        Me.txtGold.Name = "txtGold"
        Me.txtGold.Size = New System.Drawing.Size(98, 20)
        Me.txtGold.TabIndex = 25
        Me.txtGold.ThousandsSeparator = True
        Me.txtGold.Value = New Decimal(New Integer() {100000, 0, 0, 0})
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 63)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(66, 13)
        Me.Label8.TabIndex = 24
        Me.Label8.Text = "Gold is over:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(99, 13)
        Me.Label1.TabIndex = 35
        Me.Label1.Text = "Might is Less Than:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(238, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 13)
        Me.Label2.TabIndex = 36
        Me.Label2.Text = "( 0 = no limit )"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(239, 37)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(69, 13)
        Me.Label3.TabIndex = 37
        Me.Label3.Text = "( 0 = no limit )"
        '
        'frmLootRule
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(320, 169)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtMightLow)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtMightHigh)
        Me.Controls.Add(Me.txtResources)
        Me.Controls.Add(Me.txtGold)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLootRule"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Loot Rule"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.txtMightLow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMightHigh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtResources, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtGold, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtMightLow As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtMightHigh As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtResources As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtGold As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label

End Class
