<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCityListing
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCityListing))
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.REGISTERToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnterReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnterSingleReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnterMultipleReportsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator()
        Me.UndoLastReportToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModifyCityToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ViewNotesToolStipMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.SetNameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SetOwnerNameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnterMightToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MarkActiveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MarkInactiveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.DeleteCityToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewAlliancesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewPeopleIFarmToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WildsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewWildAttackTableToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetTodaysLootTotalsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReComputeListingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.SelectRealmToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RealmSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewQuickTipsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewBarbarianCampTableToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.LicensingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BotsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.pnlLoading = New System.Windows.Forms.Panel()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        Me.pnlLoading.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListView1
        '
        Me.ListView1.AllowColumnReorder = True
        Me.ListView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12})
        Me.ListView1.FullRowSelect = True
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(0, 27)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.ShowItemToolTips = True
        Me.ListView1.Size = New System.Drawing.Size(715, 196)
        Me.ListView1.TabIndex = 0
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Name"
        Me.ColumnHeader1.Width = 94
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "X"
        Me.ColumnHeader2.Width = 38
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Y"
        Me.ColumnHeader3.Width = 31
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Last Scout"
        Me.ColumnHeader4.Width = 94
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Last Attack"
        Me.ColumnHeader5.Width = 92
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Might"
        Me.ColumnHeader6.Width = 61
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Distance"
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Active"
        Me.ColumnHeader8.Width = 50
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "*Attacked"
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Owner"
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "Alliance"
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Last Loot Total (In thousands)"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.REGISTERToolStripMenuItem, Me.EnterReportToolStripMenuItem, Me.ModifyCityToolStripMenuItem, Me.ToolStripMenuItem11, Me.WildsToolStripMenuItem, Me.OptionsToolStripMenuItem, Me.BotsToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(715, 24)
        Me.MenuStrip1.TabIndex = 6
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'REGISTERToolStripMenuItem
        '
        Me.REGISTERToolStripMenuItem.Name = "REGISTERToolStripMenuItem"
        Me.REGISTERToolStripMenuItem.Size = New System.Drawing.Size(68, 20)
        Me.REGISTERToolStripMenuItem.Text = "RE&GISTER"
        '
        'EnterReportToolStripMenuItem
        '
        Me.EnterReportToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EnterSingleReportToolStripMenuItem, Me.EnterMultipleReportsToolStripMenuItem, Me.ToolStripMenuItem7, Me.UndoLastReportToolStripMenuItem1})
        Me.EnterReportToolStripMenuItem.Name = "EnterReportToolStripMenuItem"
        Me.EnterReportToolStripMenuItem.Size = New System.Drawing.Size(81, 20)
        Me.EnterReportToolStripMenuItem.Text = "&Enter Report"
        '
        'EnterSingleReportToolStripMenuItem
        '
        Me.EnterSingleReportToolStripMenuItem.Name = "EnterSingleReportToolStripMenuItem"
        Me.EnterSingleReportToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.EnterSingleReportToolStripMenuItem.Text = "Enter &Single Report"
        '
        'EnterMultipleReportsToolStripMenuItem
        '
        Me.EnterMultipleReportsToolStripMenuItem.Name = "EnterMultipleReportsToolStripMenuItem"
        Me.EnterMultipleReportsToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.EnterMultipleReportsToolStripMenuItem.Text = "Enter &Multiple Reports"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(188, 6)
        '
        'UndoLastReportToolStripMenuItem1
        '
        Me.UndoLastReportToolStripMenuItem1.Name = "UndoLastReportToolStripMenuItem1"
        Me.UndoLastReportToolStripMenuItem1.Size = New System.Drawing.Size(191, 22)
        Me.UndoLastReportToolStripMenuItem1.Text = "&Undo Last Report"
        '
        'ModifyCityToolStripMenuItem
        '
        Me.ModifyCityToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem2, Me.ToolStripSeparator1, Me.ToolStripMenuItem10, Me.ToolStripSeparator2, Me.ViewNotesToolStipMenu, Me.SetNameToolStripMenuItem, Me.SetOwnerNameToolStripMenuItem, Me.EnterMightToolStripMenuItem, Me.ToolStripMenuItem1, Me.MarkActiveToolStripMenuItem, Me.MarkInactiveToolStripMenuItem, Me.ToolStripMenuItem4, Me.DeleteCityToolStripMenuItem})
        Me.ModifyCityToolStripMenuItem.Name = "ModifyCityToolStripMenuItem"
        Me.ModifyCityToolStripMenuItem.Size = New System.Drawing.Size(45, 20)
        Me.ModifyCityToolStripMenuItem.Text = "&Cities"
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
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(213, 22)
        Me.ToolStripMenuItem10.Text = "&Lookup City"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(210, 6)
        '
        'ViewNotesToolStipMenu
        '
        Me.ViewNotesToolStipMenu.Name = "ViewNotesToolStipMenu"
        Me.ViewNotesToolStipMenu.Size = New System.Drawing.Size(213, 22)
        Me.ViewNotesToolStipMenu.Text = "&View City Notes"
        '
        'SetNameToolStripMenuItem
        '
        Me.SetNameToolStripMenuItem.Name = "SetNameToolStripMenuItem"
        Me.SetNameToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.SetNameToolStripMenuItem.Text = "Set City &Name"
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
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(210, 6)
        '
        'DeleteCityToolStripMenuItem
        '
        Me.DeleteCityToolStripMenuItem.Name = "DeleteCityToolStripMenuItem"
        Me.DeleteCityToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.DeleteCityToolStripMenuItem.Text = "&Delete City"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ViewAlliancesToolStripMenuItem, Me.ViewPeopleIFarmToolStripMenuItem})
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(54, 20)
        Me.ToolStripMenuItem11.Text = "&Players"
        '
        'ViewAlliancesToolStripMenuItem
        '
        Me.ViewAlliancesToolStripMenuItem.Name = "ViewAlliancesToolStripMenuItem"
        Me.ViewAlliancesToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.ViewAlliancesToolStripMenuItem.Text = "&Alliance List"
        '
        'ViewPeopleIFarmToolStripMenuItem
        '
        Me.ViewPeopleIFarmToolStripMenuItem.Name = "ViewPeopleIFarmToolStripMenuItem"
        Me.ViewPeopleIFarmToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.ViewPeopleIFarmToolStripMenuItem.Text = "People I &Farm"
        '
        'WildsToolStripMenuItem
        '
        Me.WildsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ViewListToolStripMenuItem, Me.ViewWildAttackTableToolStripMenuItem})
        Me.WildsToolStripMenuItem.Name = "WildsToolStripMenuItem"
        Me.WildsToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.WildsToolStripMenuItem.Text = "&Wilds"
        '
        'ViewListToolStripMenuItem
        '
        Me.ViewListToolStripMenuItem.Name = "ViewListToolStripMenuItem"
        Me.ViewListToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.ViewListToolStripMenuItem.Text = "&View Known Wilds"
        '
        'ViewWildAttackTableToolStripMenuItem
        '
        Me.ViewWildAttackTableToolStripMenuItem.Name = "ViewWildAttackTableToolStripMenuItem"
        Me.ViewWildAttackTableToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.ViewWildAttackTableToolStripMenuItem.Text = "View &Wild Attack Table"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GetTodaysLootTotalsToolStripMenuItem, Me.ReComputeListingToolStripMenuItem, Me.ToolStripMenuItem3, Me.SelectRealmToolStripMenuItem, Me.RealmSettingsToolStripMenuItem, Me.ToolStripMenuItem6, Me.ToolStripMenuItem9, Me.ViewQuickTipsToolStripMenuItem, Me.ViewBarbarianCampTableToolStripMenuItem, Me.ToolStripMenuItem5, Me.LicensingToolStripMenuItem})
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(58, 20)
        Me.OptionsToolStripMenuItem.Text = "&Settings"
        '
        'GetTodaysLootTotalsToolStripMenuItem
        '
        Me.GetTodaysLootTotalsToolStripMenuItem.Name = "GetTodaysLootTotalsToolStripMenuItem"
        Me.GetTodaysLootTotalsToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.GetTodaysLootTotalsToolStripMenuItem.Text = "Get &Todays Loot Totals"
        '
        'ReComputeListingToolStripMenuItem
        '
        Me.ReComputeListingToolStripMenuItem.Name = "ReComputeListingToolStripMenuItem"
        Me.ReComputeListingToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.ReComputeListingToolStripMenuItem.Text = "Re-&Compute Listing"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(246, 6)
        '
        'SelectRealmToolStripMenuItem
        '
        Me.SelectRealmToolStripMenuItem.Name = "SelectRealmToolStripMenuItem"
        Me.SelectRealmToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.SelectRealmToolStripMenuItem.Text = "&Select Realm"
        '
        'RealmSettingsToolStripMenuItem
        '
        Me.RealmSettingsToolStripMenuItem.Name = "RealmSettingsToolStripMenuItem"
        Me.RealmSettingsToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.RealmSettingsToolStripMenuItem.Text = "&Realm Settings"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(246, 6)
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(249, 22)
        Me.ToolStripMenuItem9.Text = "View &Map"
        '
        'ViewQuickTipsToolStripMenuItem
        '
        Me.ViewQuickTipsToolStripMenuItem.Name = "ViewQuickTipsToolStripMenuItem"
        Me.ViewQuickTipsToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.ViewQuickTipsToolStripMenuItem.Text = "View &Quick Tips"
        '
        'ViewBarbarianCampTableToolStripMenuItem
        '
        Me.ViewBarbarianCampTableToolStripMenuItem.Name = "ViewBarbarianCampTableToolStripMenuItem"
        Me.ViewBarbarianCampTableToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.ViewBarbarianCampTableToolStripMenuItem.Text = "View &Barbarian Camp Attack Table"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(246, 6)
        '
        'LicensingToolStripMenuItem
        '
        Me.LicensingToolStripMenuItem.Name = "LicensingToolStripMenuItem"
        Me.LicensingToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.LicensingToolStripMenuItem.Text = "&Licensing"
        '
        'BotsToolStripMenuItem
        '
        Me.BotsToolStripMenuItem.Name = "BotsToolStripMenuItem"
        Me.BotsToolStripMenuItem.Size = New System.Drawing.Size(40, 20)
        Me.BotsToolStripMenuItem.Text = "&Bots"
        Me.BotsToolStripMenuItem.Visible = False
        '
        'CheckBox1
        '
        Me.CheckBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Location = New System.Drawing.Point(620, 230)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(90, 17)
        Me.CheckBox1.TabIndex = 7
        Me.CheckBox1.Text = "Keep On Top"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Checked = True
        Me.CheckBox2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox2.Location = New System.Drawing.Point(12, 230)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(83, 17)
        Me.CheckBox2.TabIndex = 8
        Me.CheckBox2.Text = "Group Items"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'pnlLoading
        '
        Me.pnlLoading.BackColor = System.Drawing.Color.White
        Me.pnlLoading.Controls.Add(Me.Label2)
        Me.pnlLoading.Controls.Add(Me.ProgressBar1)
        Me.pnlLoading.Controls.Add(Me.Label1)
        Me.pnlLoading.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlLoading.Location = New System.Drawing.Point(0, 24)
        Me.pnlLoading.Name = "pnlLoading"
        Me.pnlLoading.Size = New System.Drawing.Size(715, 226)
        Me.pnlLoading.TabIndex = 9
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar1.Location = New System.Drawing.Point(33, 46)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(658, 20)
        Me.ProgressBar1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(33, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(658, 28)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Label1"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(33, 78)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(658, 28)
        Me.Label2.TabIndex = 2
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmCityListing
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(715, 250)
        Me.Controls.Add(Me.pnlLoading)
        Me.Controls.Add(Me.CheckBox2)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(300, 181)
        Me.Name = "frmCityListing"
        Me.Text = "Kingdoms of Camelot Helper"
        Me.TopMost = True
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.pnlLoading.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents EnterReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ModifyCityToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetNameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnterMightToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MarkActiveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MarkInactiveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents REGISTERToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetOwnerNameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RealmSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectRealmToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ReComputeListingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DeleteCityToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetTodaysLootTotalsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ViewQuickTipsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewBarbarianCampTableToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewNotesToolStipMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnterSingleReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnterMultipleReportsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WildsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewWildAttackTableToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewAlliancesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewPeopleIFarmToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents UndoLastReportToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BotsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LicensingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pnlLoading As System.Windows.Forms.Panel
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label

End Class
