<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEnterReport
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtReportDate = New System.Windows.Forms.DateTimePicker
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtReportNumber = New System.Windows.Forms.NumericUpDown
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtY = New System.Windows.Forms.NumericUpDown
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtX = New System.Windows.Forms.NumericUpDown
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtOre = New System.Windows.Forms.NumericUpDown
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtStone = New System.Windows.Forms.NumericUpDown
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtWood = New System.Windows.Forms.NumericUpDown
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtFood = New System.Windows.Forms.NumericUpDown
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtGold = New System.Windows.Forms.NumericUpDown
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.optAttack = New System.Windows.Forms.RadioButton
        Me.optScout = New System.Windows.Forms.RadioButton
        Me.Label2 = New System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Label32 = New System.Windows.Forms.Label
        Me.txtCatapult_After = New System.Windows.Forms.NumericUpDown
        Me.txtRams_After = New System.Windows.Forms.NumericUpDown
        Me.txtHeaveCavalry_After = New System.Windows.Forms.NumericUpDown
        Me.txtCatapult_Before = New System.Windows.Forms.NumericUpDown
        Me.Label24 = New System.Windows.Forms.Label
        Me.txtBallista_After = New System.Windows.Forms.NumericUpDown
        Me.txtRams_Before = New System.Windows.Forms.NumericUpDown
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.txtHeavyCavalry_Before = New System.Windows.Forms.NumericUpDown
        Me.txtBallista_Before = New System.Windows.Forms.NumericUpDown
        Me.Label23 = New System.Windows.Forms.Label
        Me.lblForces_After = New System.Windows.Forms.Label
        Me.txtScouts_After = New System.Windows.Forms.NumericUpDown
        Me.txtMilitia_After = New System.Windows.Forms.NumericUpDown
        Me.txtCavalry_After = New System.Windows.Forms.NumericUpDown
        Me.txtSwordsman_After = New System.Windows.Forms.NumericUpDown
        Me.txtArchers_After = New System.Windows.Forms.NumericUpDown
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtScouts_Before = New System.Windows.Forms.NumericUpDown
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtMilitia_Before = New System.Windows.Forms.NumericUpDown
        Me.txtCavalry_Before = New System.Windows.Forms.NumericUpDown
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtSwordsman_Before = New System.Windows.Forms.NumericUpDown
        Me.txtArchers_Before = New System.Windows.Forms.NumericUpDown
        Me.Label18 = New System.Windows.Forms.Label
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.Label33 = New System.Windows.Forms.Label
        Me.txtTrebuchet_After = New System.Windows.Forms.NumericUpDown
        Me.Label31 = New System.Windows.Forms.Label
        Me.txtTrebuchet_Before = New System.Windows.Forms.NumericUpDown
        Me.txtTraps_After = New System.Windows.Forms.NumericUpDown
        Me.txtCrossbows_After = New System.Windows.Forms.NumericUpDown
        Me.Label29 = New System.Windows.Forms.Label
        Me.txtTraps_Before = New System.Windows.Forms.NumericUpDown
        Me.Label30 = New System.Windows.Forms.Label
        Me.txtCrossbows_Before = New System.Windows.Forms.NumericUpDown
        Me.lblDefenses_After = New System.Windows.Forms.Label
        Me.txtSpikes_After = New System.Windows.Forms.NumericUpDown
        Me.txtCaltrops_After = New System.Windows.Forms.NumericUpDown
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.txtSpikes_Before = New System.Windows.Forms.NumericUpDown
        Me.Label28 = New System.Windows.Forms.Label
        Me.txtCaltrops_Before = New System.Windows.Forms.NumericUpDown
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.txtReportNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOre, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtStone, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtWood, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFood, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtGold, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.txtCatapult_After, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRams_After, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHeaveCavalry_After, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCatapult_Before, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBallista_After, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRams_Before, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHeavyCavalry_Before, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBallista_Before, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtScouts_After, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMilitia_After, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCavalry_After, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSwordsman_After, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtArchers_After, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtScouts_Before, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMilitia_Before, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCavalry_Before, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSwordsman_Before, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtArchers_Before, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.txtTrebuchet_After, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTrebuchet_Before, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTraps_After, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCrossbows_After, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTraps_Before, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCrossbows_Before, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSpikes_After, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCaltrops_After, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSpikes_Before, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCaltrops_Before, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(478, 317)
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
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(6, 38)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.Size = New System.Drawing.Size(301, 269)
        Me.TextBox1.TabIndex = 1
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(6, 313)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(92, 23)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "Paste"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(313, 342)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Report Text"
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label1.Location = New System.Drawing.Point(6, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(301, 19)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Copy and paste the Scout\Attack report text into this box."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'txtReportDate
        '
        Me.txtReportDate.CustomFormat = "MM/dd/yy hh:mm tt"
        Me.txtReportDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtReportDate.Location = New System.Drawing.Point(97, 37)
        Me.txtReportDate.Name = "txtReportDate"
        Me.txtReportDate.Size = New System.Drawing.Size(143, 20)
        Me.txtReportDate.TabIndex = 24
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(6, 41)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(68, 13)
        Me.Label13.TabIndex = 23
        Me.Label13.Text = "Report Date:"
        '
        'txtReportNumber
        '
        Me.txtReportNumber.Location = New System.Drawing.Point(97, 66)
        Me.txtReportNumber.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.txtReportNumber.Name = "txtReportNumber"
        Me.txtReportNumber.Size = New System.Drawing.Size(143, 20)
        Me.txtReportNumber.TabIndex = 22
        Me.txtReportNumber.ThousandsSeparator = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 66)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(52, 13)
        Me.Label12.TabIndex = 21
        Me.Label12.Text = "Report #:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(166, 14)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(17, 13)
        Me.Label11.TabIndex = 20
        Me.Label11.Text = "Y:"
        '
        'txtY
        '
        Me.txtY.Location = New System.Drawing.Point(189, 12)
        Me.txtY.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.txtY.Name = "txtY"
        Me.txtY.Size = New System.Drawing.Size(51, 20)
        Me.txtY.TabIndex = 19
        Me.txtY.ThousandsSeparator = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(74, 12)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(17, 13)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "X:"
        '
        'txtX
        '
        Me.txtX.Location = New System.Drawing.Point(97, 10)
        Me.txtX.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.txtX.Name = "txtX"
        Me.txtX.Size = New System.Drawing.Size(51, 20)
        Me.txtX.TabIndex = 17
        Me.txtX.ThousandsSeparator = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 12)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(51, 13)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Location:"
        '
        'txtOre
        '
        Me.txtOre.Location = New System.Drawing.Point(97, 222)
        Me.txtOre.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.txtOre.Name = "txtOre"
        Me.txtOre.Size = New System.Drawing.Size(110, 20)
        Me.txtOre.TabIndex = 15
        Me.txtOre.ThousandsSeparator = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 224)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(27, 13)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Ore:"
        '
        'txtStone
        '
        Me.txtStone.Location = New System.Drawing.Point(97, 196)
        Me.txtStone.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.txtStone.Name = "txtStone"
        Me.txtStone.Size = New System.Drawing.Size(110, 20)
        Me.txtStone.TabIndex = 13
        Me.txtStone.ThousandsSeparator = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 198)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(38, 13)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Stone:"
        '
        'txtWood
        '
        Me.txtWood.Location = New System.Drawing.Point(97, 170)
        Me.txtWood.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.txtWood.Name = "txtWood"
        Me.txtWood.Size = New System.Drawing.Size(110, 20)
        Me.txtWood.TabIndex = 11
        Me.txtWood.ThousandsSeparator = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 172)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(39, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Wood:"
        '
        'txtFood
        '
        Me.txtFood.Location = New System.Drawing.Point(97, 144)
        Me.txtFood.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.txtFood.Name = "txtFood"
        Me.txtFood.Size = New System.Drawing.Size(110, 20)
        Me.txtFood.TabIndex = 9
        Me.txtFood.ThousandsSeparator = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 146)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(34, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Food:"
        '
        'txtGold
        '
        Me.txtGold.Location = New System.Drawing.Point(97, 118)
        Me.txtGold.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.txtGold.Name = "txtGold"
        Me.txtGold.Size = New System.Drawing.Size(110, 20)
        Me.txtGold.TabIndex = 7
        Me.txtGold.ThousandsSeparator = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 120)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(32, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Gold:"
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label3.Location = New System.Drawing.Point(4, 254)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(286, 19)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "You can manually enter values if necessary."
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'optAttack
        '
        Me.optAttack.AutoSize = True
        Me.optAttack.Location = New System.Drawing.Point(166, 89)
        Me.optAttack.Name = "optAttack"
        Me.optAttack.Size = New System.Drawing.Size(56, 17)
        Me.optAttack.TabIndex = 2
        Me.optAttack.Text = "Attack"
        Me.optAttack.UseVisualStyleBackColor = True
        '
        'optScout
        '
        Me.optScout.AutoSize = True
        Me.optScout.Checked = True
        Me.optScout.Location = New System.Drawing.Point(97, 89)
        Me.optScout.Name = "optScout"
        Me.optScout.Size = New System.Drawing.Size(53, 17)
        Me.optScout.TabIndex = 1
        Me.optScout.TabStop = True
        Me.optScout.Text = "Scout"
        Me.optScout.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 90)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Type:"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(322, 4)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(304, 301)
        Me.TabControl1.TabIndex = 6
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.txtReportDate)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.txtReportNumber)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.optScout)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.optAttack)
        Me.TabPage1.Controls.Add(Me.txtY)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.txtGold)
        Me.TabPage1.Controls.Add(Me.txtX)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.txtFood)
        Me.TabPage1.Controls.Add(Me.txtOre)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.txtWood)
        Me.TabPage1.Controls.Add(Me.txtStone)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(296, 275)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Loot"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label32)
        Me.TabPage2.Controls.Add(Me.txtCatapult_After)
        Me.TabPage2.Controls.Add(Me.txtRams_After)
        Me.TabPage2.Controls.Add(Me.txtHeaveCavalry_After)
        Me.TabPage2.Controls.Add(Me.txtCatapult_Before)
        Me.TabPage2.Controls.Add(Me.Label24)
        Me.TabPage2.Controls.Add(Me.txtBallista_After)
        Me.TabPage2.Controls.Add(Me.txtRams_Before)
        Me.TabPage2.Controls.Add(Me.Label21)
        Me.TabPage2.Controls.Add(Me.Label22)
        Me.TabPage2.Controls.Add(Me.txtHeavyCavalry_Before)
        Me.TabPage2.Controls.Add(Me.txtBallista_Before)
        Me.TabPage2.Controls.Add(Me.Label23)
        Me.TabPage2.Controls.Add(Me.lblForces_After)
        Me.TabPage2.Controls.Add(Me.txtScouts_After)
        Me.TabPage2.Controls.Add(Me.txtMilitia_After)
        Me.TabPage2.Controls.Add(Me.txtCavalry_After)
        Me.TabPage2.Controls.Add(Me.txtSwordsman_After)
        Me.TabPage2.Controls.Add(Me.txtArchers_After)
        Me.TabPage2.Controls.Add(Me.Label19)
        Me.TabPage2.Controls.Add(Me.Label14)
        Me.TabPage2.Controls.Add(Me.txtScouts_Before)
        Me.TabPage2.Controls.Add(Me.Label15)
        Me.TabPage2.Controls.Add(Me.txtMilitia_Before)
        Me.TabPage2.Controls.Add(Me.txtCavalry_Before)
        Me.TabPage2.Controls.Add(Me.Label16)
        Me.TabPage2.Controls.Add(Me.Label17)
        Me.TabPage2.Controls.Add(Me.txtSwordsman_Before)
        Me.TabPage2.Controls.Add(Me.txtArchers_Before)
        Me.TabPage2.Controls.Add(Me.Label18)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(296, 275)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Forces"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Label32
        '
        Me.Label32.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label32.Location = New System.Drawing.Point(7, 254)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(286, 21)
        Me.Label32.TabIndex = 45
        Me.Label32.Text = "You can manually enter values if necessary."
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtCatapult_After
        '
        Me.txtCatapult_After.Location = New System.Drawing.Point(162, 231)
        Me.txtCatapult_After.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.txtCatapult_After.Name = "txtCatapult_After"
        Me.txtCatapult_After.Size = New System.Drawing.Size(65, 20)
        Me.txtCatapult_After.TabIndex = 44
        Me.txtCatapult_After.ThousandsSeparator = True
        '
        'txtRams_After
        '
        Me.txtRams_After.Location = New System.Drawing.Point(162, 205)
        Me.txtRams_After.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.txtRams_After.Name = "txtRams_After"
        Me.txtRams_After.Size = New System.Drawing.Size(65, 20)
        Me.txtRams_After.TabIndex = 41
        Me.txtRams_After.ThousandsSeparator = True
        '
        'txtHeaveCavalry_After
        '
        Me.txtHeaveCavalry_After.Location = New System.Drawing.Point(162, 153)
        Me.txtHeaveCavalry_After.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.txtHeaveCavalry_After.Name = "txtHeaveCavalry_After"
        Me.txtHeaveCavalry_After.Size = New System.Drawing.Size(65, 20)
        Me.txtHeaveCavalry_After.TabIndex = 39
        Me.txtHeaveCavalry_After.ThousandsSeparator = True
        '
        'txtCatapult_Before
        '
        Me.txtCatapult_Before.Location = New System.Drawing.Point(91, 231)
        Me.txtCatapult_Before.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.txtCatapult_Before.Name = "txtCatapult_Before"
        Me.txtCatapult_Before.Size = New System.Drawing.Size(65, 20)
        Me.txtCatapult_Before.TabIndex = 43
        Me.txtCatapult_Before.ThousandsSeparator = True
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(6, 233)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(49, 13)
        Me.Label24.TabIndex = 42
        Me.Label24.Text = "Catapult:"
        '
        'txtBallista_After
        '
        Me.txtBallista_After.Location = New System.Drawing.Point(162, 179)
        Me.txtBallista_After.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.txtBallista_After.Name = "txtBallista_After"
        Me.txtBallista_After.Size = New System.Drawing.Size(65, 20)
        Me.txtBallista_After.TabIndex = 40
        Me.txtBallista_After.ThousandsSeparator = True
        '
        'txtRams_Before
        '
        Me.txtRams_Before.Location = New System.Drawing.Point(91, 205)
        Me.txtRams_Before.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.txtRams_Before.Name = "txtRams_Before"
        Me.txtRams_Before.Size = New System.Drawing.Size(65, 20)
        Me.txtRams_Before.TabIndex = 38
        Me.txtRams_Before.ThousandsSeparator = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(6, 155)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(79, 13)
        Me.Label21.TabIndex = 33
        Me.Label21.Text = "Heavy Cavalry:"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(6, 207)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(77, 13)
        Me.Label22.TabIndex = 37
        Me.Label22.Text = "Battering Ram:"
        '
        'txtHeavyCavalry_Before
        '
        Me.txtHeavyCavalry_Before.Location = New System.Drawing.Point(91, 153)
        Me.txtHeavyCavalry_Before.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.txtHeavyCavalry_Before.Name = "txtHeavyCavalry_Before"
        Me.txtHeavyCavalry_Before.Size = New System.Drawing.Size(65, 20)
        Me.txtHeavyCavalry_Before.TabIndex = 34
        Me.txtHeavyCavalry_Before.ThousandsSeparator = True
        '
        'txtBallista_Before
        '
        Me.txtBallista_Before.Location = New System.Drawing.Point(91, 179)
        Me.txtBallista_Before.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.txtBallista_Before.Name = "txtBallista_Before"
        Me.txtBallista_Before.Size = New System.Drawing.Size(65, 20)
        Me.txtBallista_Before.TabIndex = 36
        Me.txtBallista_Before.ThousandsSeparator = True
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(6, 181)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(43, 13)
        Me.Label23.TabIndex = 35
        Me.Label23.Text = "Ballista:"
        '
        'lblForces_After
        '
        Me.lblForces_After.AutoSize = True
        Me.lblForces_After.Location = New System.Drawing.Point(159, 7)
        Me.lblForces_After.Name = "lblForces_After"
        Me.lblForces_After.Size = New System.Drawing.Size(32, 13)
        Me.lblForces_After.TabIndex = 32
        Me.lblForces_After.Text = "After:"
        '
        'txtScouts_After
        '
        Me.txtScouts_After.Location = New System.Drawing.Point(162, 23)
        Me.txtScouts_After.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.txtScouts_After.Name = "txtScouts_After"
        Me.txtScouts_After.Size = New System.Drawing.Size(65, 20)
        Me.txtScouts_After.TabIndex = 27
        Me.txtScouts_After.ThousandsSeparator = True
        '
        'txtMilitia_After
        '
        Me.txtMilitia_After.Location = New System.Drawing.Point(162, 49)
        Me.txtMilitia_After.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.txtMilitia_After.Name = "txtMilitia_After"
        Me.txtMilitia_After.Size = New System.Drawing.Size(65, 20)
        Me.txtMilitia_After.TabIndex = 28
        Me.txtMilitia_After.ThousandsSeparator = True
        '
        'txtCavalry_After
        '
        Me.txtCavalry_After.Location = New System.Drawing.Point(162, 127)
        Me.txtCavalry_After.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.txtCavalry_After.Name = "txtCavalry_After"
        Me.txtCavalry_After.Size = New System.Drawing.Size(65, 20)
        Me.txtCavalry_After.TabIndex = 31
        Me.txtCavalry_After.ThousandsSeparator = True
        '
        'txtSwordsman_After
        '
        Me.txtSwordsman_After.Location = New System.Drawing.Point(162, 75)
        Me.txtSwordsman_After.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.txtSwordsman_After.Name = "txtSwordsman_After"
        Me.txtSwordsman_After.Size = New System.Drawing.Size(65, 20)
        Me.txtSwordsman_After.TabIndex = 29
        Me.txtSwordsman_After.ThousandsSeparator = True
        '
        'txtArchers_After
        '
        Me.txtArchers_After.Location = New System.Drawing.Point(162, 101)
        Me.txtArchers_After.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.txtArchers_After.Name = "txtArchers_After"
        Me.txtArchers_After.Size = New System.Drawing.Size(65, 20)
        Me.txtArchers_After.TabIndex = 30
        Me.txtArchers_After.ThousandsSeparator = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(88, 7)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(41, 13)
        Me.Label19.TabIndex = 26
        Me.Label19.Text = "Before:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(6, 25)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(43, 13)
        Me.Label14.TabIndex = 16
        Me.Label14.Text = "Scouts:"
        '
        'txtScouts_Before
        '
        Me.txtScouts_Before.Location = New System.Drawing.Point(91, 23)
        Me.txtScouts_Before.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.txtScouts_Before.Name = "txtScouts_Before"
        Me.txtScouts_Before.Size = New System.Drawing.Size(65, 20)
        Me.txtScouts_Before.TabIndex = 17
        Me.txtScouts_Before.ThousandsSeparator = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(6, 51)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(36, 13)
        Me.Label15.TabIndex = 18
        Me.Label15.Text = "Militia:"
        '
        'txtMilitia_Before
        '
        Me.txtMilitia_Before.Location = New System.Drawing.Point(91, 49)
        Me.txtMilitia_Before.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.txtMilitia_Before.Name = "txtMilitia_Before"
        Me.txtMilitia_Before.Size = New System.Drawing.Size(65, 20)
        Me.txtMilitia_Before.TabIndex = 19
        Me.txtMilitia_Before.ThousandsSeparator = True
        '
        'txtCavalry_Before
        '
        Me.txtCavalry_Before.Location = New System.Drawing.Point(91, 127)
        Me.txtCavalry_Before.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.txtCavalry_Before.Name = "txtCavalry_Before"
        Me.txtCavalry_Before.Size = New System.Drawing.Size(65, 20)
        Me.txtCavalry_Before.TabIndex = 25
        Me.txtCavalry_Before.ThousandsSeparator = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(6, 77)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(65, 13)
        Me.Label16.TabIndex = 20
        Me.Label16.Text = "Swordsman:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(6, 129)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(45, 13)
        Me.Label17.TabIndex = 24
        Me.Label17.Text = "Cavalry:"
        '
        'txtSwordsman_Before
        '
        Me.txtSwordsman_Before.Location = New System.Drawing.Point(91, 75)
        Me.txtSwordsman_Before.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.txtSwordsman_Before.Name = "txtSwordsman_Before"
        Me.txtSwordsman_Before.Size = New System.Drawing.Size(65, 20)
        Me.txtSwordsman_Before.TabIndex = 21
        Me.txtSwordsman_Before.ThousandsSeparator = True
        '
        'txtArchers_Before
        '
        Me.txtArchers_Before.Location = New System.Drawing.Point(91, 101)
        Me.txtArchers_Before.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.txtArchers_Before.Name = "txtArchers_Before"
        Me.txtArchers_Before.Size = New System.Drawing.Size(65, 20)
        Me.txtArchers_Before.TabIndex = 23
        Me.txtArchers_Before.ThousandsSeparator = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(6, 103)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(46, 13)
        Me.Label18.TabIndex = 22
        Me.Label18.Text = "Archers:"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Label33)
        Me.TabPage3.Controls.Add(Me.txtTrebuchet_After)
        Me.TabPage3.Controls.Add(Me.Label31)
        Me.TabPage3.Controls.Add(Me.txtTrebuchet_Before)
        Me.TabPage3.Controls.Add(Me.txtTraps_After)
        Me.TabPage3.Controls.Add(Me.txtCrossbows_After)
        Me.TabPage3.Controls.Add(Me.Label29)
        Me.TabPage3.Controls.Add(Me.txtTraps_Before)
        Me.TabPage3.Controls.Add(Me.Label30)
        Me.TabPage3.Controls.Add(Me.txtCrossbows_Before)
        Me.TabPage3.Controls.Add(Me.lblDefenses_After)
        Me.TabPage3.Controls.Add(Me.txtSpikes_After)
        Me.TabPage3.Controls.Add(Me.txtCaltrops_After)
        Me.TabPage3.Controls.Add(Me.Label26)
        Me.TabPage3.Controls.Add(Me.Label27)
        Me.TabPage3.Controls.Add(Me.txtSpikes_Before)
        Me.TabPage3.Controls.Add(Me.Label28)
        Me.TabPage3.Controls.Add(Me.txtCaltrops_Before)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(296, 275)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Defenses"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Label33
        '
        Me.Label33.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label33.Location = New System.Drawing.Point(3, 253)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(286, 18)
        Me.Label33.TabIndex = 81
        Me.Label33.Text = "You can manually enter values if necessary."
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtTrebuchet_After
        '
        Me.txtTrebuchet_After.Location = New System.Drawing.Point(151, 129)
        Me.txtTrebuchet_After.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.txtTrebuchet_After.Name = "txtTrebuchet_After"
        Me.txtTrebuchet_After.Size = New System.Drawing.Size(65, 20)
        Me.txtTrebuchet_After.TabIndex = 80
        Me.txtTrebuchet_After.ThousandsSeparator = True
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(7, 131)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(59, 13)
        Me.Label31.TabIndex = 78
        Me.Label31.Text = "Trebuchet:"
        '
        'txtTrebuchet_Before
        '
        Me.txtTrebuchet_Before.Location = New System.Drawing.Point(80, 129)
        Me.txtTrebuchet_Before.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.txtTrebuchet_Before.Name = "txtTrebuchet_Before"
        Me.txtTrebuchet_Before.Size = New System.Drawing.Size(65, 20)
        Me.txtTrebuchet_Before.TabIndex = 79
        Me.txtTrebuchet_Before.ThousandsSeparator = True
        '
        'txtTraps_After
        '
        Me.txtTraps_After.Location = New System.Drawing.Point(151, 77)
        Me.txtTraps_After.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.txtTraps_After.Name = "txtTraps_After"
        Me.txtTraps_After.Size = New System.Drawing.Size(65, 20)
        Me.txtTraps_After.TabIndex = 76
        Me.txtTraps_After.ThousandsSeparator = True
        '
        'txtCrossbows_After
        '
        Me.txtCrossbows_After.Location = New System.Drawing.Point(151, 103)
        Me.txtCrossbows_After.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.txtCrossbows_After.Name = "txtCrossbows_After"
        Me.txtCrossbows_After.Size = New System.Drawing.Size(65, 20)
        Me.txtCrossbows_After.TabIndex = 77
        Me.txtCrossbows_After.ThousandsSeparator = True
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(7, 79)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(37, 13)
        Me.Label29.TabIndex = 72
        Me.Label29.Text = "Traps:"
        '
        'txtTraps_Before
        '
        Me.txtTraps_Before.Location = New System.Drawing.Point(80, 77)
        Me.txtTraps_Before.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.txtTraps_Before.Name = "txtTraps_Before"
        Me.txtTraps_Before.Size = New System.Drawing.Size(65, 20)
        Me.txtTraps_Before.TabIndex = 73
        Me.txtTraps_Before.ThousandsSeparator = True
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(7, 105)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(61, 13)
        Me.Label30.TabIndex = 74
        Me.Label30.Text = "Crossbows:"
        '
        'txtCrossbows_Before
        '
        Me.txtCrossbows_Before.Location = New System.Drawing.Point(80, 103)
        Me.txtCrossbows_Before.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.txtCrossbows_Before.Name = "txtCrossbows_Before"
        Me.txtCrossbows_Before.Size = New System.Drawing.Size(65, 20)
        Me.txtCrossbows_Before.TabIndex = 75
        Me.txtCrossbows_Before.ThousandsSeparator = True
        '
        'lblDefenses_After
        '
        Me.lblDefenses_After.AutoSize = True
        Me.lblDefenses_After.Location = New System.Drawing.Point(148, 9)
        Me.lblDefenses_After.Name = "lblDefenses_After"
        Me.lblDefenses_After.Size = New System.Drawing.Size(32, 13)
        Me.lblDefenses_After.TabIndex = 71
        Me.lblDefenses_After.Text = "After:"
        '
        'txtSpikes_After
        '
        Me.txtSpikes_After.Location = New System.Drawing.Point(151, 25)
        Me.txtSpikes_After.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.txtSpikes_After.Name = "txtSpikes_After"
        Me.txtSpikes_After.Size = New System.Drawing.Size(65, 20)
        Me.txtSpikes_After.TabIndex = 69
        Me.txtSpikes_After.ThousandsSeparator = True
        '
        'txtCaltrops_After
        '
        Me.txtCaltrops_After.Location = New System.Drawing.Point(151, 51)
        Me.txtCaltrops_After.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.txtCaltrops_After.Name = "txtCaltrops_After"
        Me.txtCaltrops_After.Size = New System.Drawing.Size(65, 20)
        Me.txtCaltrops_After.TabIndex = 70
        Me.txtCaltrops_After.ThousandsSeparator = True
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(77, 9)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(41, 13)
        Me.Label26.TabIndex = 68
        Me.Label26.Text = "Before:"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(7, 27)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(42, 13)
        Me.Label27.TabIndex = 64
        Me.Label27.Text = "Spikes:"
        '
        'txtSpikes_Before
        '
        Me.txtSpikes_Before.Location = New System.Drawing.Point(80, 25)
        Me.txtSpikes_Before.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.txtSpikes_Before.Name = "txtSpikes_Before"
        Me.txtSpikes_Before.Size = New System.Drawing.Size(65, 20)
        Me.txtSpikes_Before.TabIndex = 65
        Me.txtSpikes_Before.ThousandsSeparator = True
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(7, 53)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(48, 13)
        Me.Label28.TabIndex = 66
        Me.Label28.Text = "Caltrops:"
        '
        'txtCaltrops_Before
        '
        Me.txtCaltrops_Before.Location = New System.Drawing.Point(80, 51)
        Me.txtCaltrops_Before.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.txtCaltrops_Before.Name = "txtCaltrops_Before"
        Me.txtCaltrops_Before.Size = New System.Drawing.Size(65, 20)
        Me.txtCaltrops_Before.TabIndex = 67
        Me.txtCaltrops_Before.ThousandsSeparator = True
        '
        'frmEnterReport
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(636, 358)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEnterReport"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Enter Report"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.txtReportNumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOre, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtStone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtWood, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFood, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtGold, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.txtCatapult_After, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRams_After, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHeaveCavalry_After, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCatapult_Before, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBallista_After, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRams_Before, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHeavyCavalry_Before, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBallista_Before, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtScouts_After, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMilitia_After, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCavalry_After, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSwordsman_After, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtArchers_After, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtScouts_Before, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMilitia_Before, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCavalry_Before, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSwordsman_Before, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtArchers_Before, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.txtTrebuchet_After, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTrebuchet_Before, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTraps_After, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCrossbows_After, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTraps_Before, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCrossbows_Before, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSpikes_After, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCaltrops_After, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSpikes_Before, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCaltrops_Before, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents optAttack As System.Windows.Forms.RadioButton
    Friend WithEvents optScout As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtOre As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtStone As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtWood As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtFood As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtGold As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtReportNumber As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtY As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtX As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtReportDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents txtCatapult_After As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtCatapult_Before As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtRams_After As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtHeaveCavalry_After As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtBallista_After As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtRams_Before As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtHeavyCavalry_Before As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtBallista_Before As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents lblForces_After As System.Windows.Forms.Label
    Friend WithEvents txtScouts_After As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtMilitia_After As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtCavalry_After As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtSwordsman_After As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtArchers_After As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtScouts_Before As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtMilitia_Before As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtCavalry_Before As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtSwordsman_Before As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtArchers_Before As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents txtTrebuchet_After As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents txtTrebuchet_Before As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtTraps_After As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtCrossbows_After As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtTraps_Before As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtCrossbows_Before As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblDefenses_After As System.Windows.Forms.Label
    Friend WithEvents txtSpikes_After As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtCaltrops_After As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txtSpikes_Before As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtCaltrops_Before As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
End Class
