<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmClipboardWatcher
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmClipboardWatcher))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblLastLocation = New System.Windows.Forms.Label()
        Me.pnlMapBot = New System.Windows.Forms.GroupBox()
        Me.txtMaxX = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtMapY = New System.Windows.Forms.NumericUpDown()
        Me.txtMapX = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtYOffset = New System.Windows.Forms.NumericUpDown()
        Me.txtXOffset = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.pnlMapBot.SuspendLayout()
        CType(Me.txtMaxX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMapY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMapX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtYOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtXOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(6, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(279, 77)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = resources.GetString("Label1.Text")
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 81)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(268, 50)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "No report found..."
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(15, 138)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(122, 23)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Close"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 500
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(152, 143)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(74, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Last Location:"
        '
        'lblLastLocation
        '
        Me.lblLastLocation.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblLastLocation.AutoSize = True
        Me.lblLastLocation.Location = New System.Drawing.Point(232, 143)
        Me.lblLastLocation.Name = "lblLastLocation"
        Me.lblLastLocation.Size = New System.Drawing.Size(27, 13)
        Me.lblLastLocation.TabIndex = 4
        Me.lblLastLocation.Text = "N/A"
        Me.lblLastLocation.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'pnlMapBot
        '
        Me.pnlMapBot.Controls.Add(Me.txtMaxX)
        Me.pnlMapBot.Controls.Add(Me.Label11)
        Me.pnlMapBot.Controls.Add(Me.Label7)
        Me.pnlMapBot.Controls.Add(Me.Label10)
        Me.pnlMapBot.Controls.Add(Me.Button2)
        Me.pnlMapBot.Controls.Add(Me.Label6)
        Me.pnlMapBot.Controls.Add(Me.txtMapY)
        Me.pnlMapBot.Controls.Add(Me.txtMapX)
        Me.pnlMapBot.Controls.Add(Me.Label8)
        Me.pnlMapBot.Controls.Add(Me.Label9)
        Me.pnlMapBot.Controls.Add(Me.txtYOffset)
        Me.pnlMapBot.Controls.Add(Me.txtXOffset)
        Me.pnlMapBot.Controls.Add(Me.Label4)
        Me.pnlMapBot.Controls.Add(Me.Label5)
        Me.pnlMapBot.Location = New System.Drawing.Point(291, 4)
        Me.pnlMapBot.Name = "pnlMapBot"
        Me.pnlMapBot.Size = New System.Drawing.Size(358, 157)
        Me.pnlMapBot.TabIndex = 5
        Me.pnlMapBot.TabStop = False
        Me.pnlMapBot.Text = "Map Bot"
        '
        'txtMaxX
        '
        Me.txtMaxX.Location = New System.Drawing.Point(292, 97)
        Me.txtMaxX.Maximum = New Decimal(New Integer() {750, 0, 0, 0})
        Me.txtMaxX.Name = "txtMaxX"
        Me.txtMaxX.Size = New System.Drawing.Size(53, 20)
        Me.txtMaxX.TabIndex = 27
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(200, 94)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(77, 27)
        Me.Label11.TabIndex = 26
        Me.Label11.Text = "Map X Stop Location:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 120)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(123, 13)
        Me.Label7.TabIndex = 25
        Me.Label7.Text = "Current Mouse Location:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(44, 138)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(45, 13)
        Me.Label10.TabIndex = 24
        Me.Label10.Text = "Label10"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(184, 128)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(161, 23)
        Me.Button2.TabIndex = 23
        Me.Button2.Text = "Start"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(200, 12)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(152, 41)
        Me.Label6.TabIndex = 22
        Me.Label6.Text = "Start Offset should be a point within the middle of the X text box on the Map vie" & _
            "w."
        '
        'txtMapY
        '
        Me.txtMapY.Location = New System.Drawing.Point(129, 97)
        Me.txtMapY.Maximum = New Decimal(New Integer() {750, 0, 0, 0})
        Me.txtMapY.Name = "txtMapY"
        Me.txtMapY.Size = New System.Drawing.Size(65, 20)
        Me.txtMapY.TabIndex = 21
        '
        'txtMapX
        '
        Me.txtMapX.Location = New System.Drawing.Point(129, 73)
        Me.txtMapX.Maximum = New Decimal(New Integer() {750, 0, 0, 0})
        Me.txtMapX.Name = "txtMapX"
        Me.txtMapX.Size = New System.Drawing.Size(65, 20)
        Me.txtMapX.TabIndex = 20
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 99)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(110, 13)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "Map Y Start Location:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 75)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(110, 13)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "Map X Start Location:"
        '
        'txtYOffset
        '
        Me.txtYOffset.Location = New System.Drawing.Point(129, 36)
        Me.txtYOffset.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.txtYOffset.Minimum = New Decimal(New Integer() {2000, 0, 0, -2147483648})
        Me.txtYOffset.Name = "txtYOffset"
        Me.txtYOffset.Size = New System.Drawing.Size(65, 20)
        Me.txtYOffset.TabIndex = 17
        '
        'txtXOffset
        '
        Me.txtXOffset.Location = New System.Drawing.Point(129, 12)
        Me.txtXOffset.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.txtXOffset.Minimum = New Decimal(New Integer() {2000, 0, 0, -2147483648})
        Me.txtXOffset.Name = "txtXOffset"
        Me.txtXOffset.Size = New System.Drawing.Size(65, 20)
        Me.txtXOffset.TabIndex = 16
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(117, 13)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "Mouse Y Start Position:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(117, 13)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Mouse X Start Position:"
        '
        'frmClipboardWatcher
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(658, 173)
        Me.Controls.Add(Me.pnlMapBot)
        Me.Controls.Add(Me.lblLastLocation)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmClipboardWatcher"
        Me.Text = "KOC Helper - Report Watcher"
        Me.pnlMapBot.ResumeLayout(False)
        Me.pnlMapBot.PerformLayout()
        CType(Me.txtMaxX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMapY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMapX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtYOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtXOffset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblLastLocation As System.Windows.Forms.Label
    Friend WithEvents pnlMapBot As System.Windows.Forms.GroupBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtMapY As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtMapX As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtYOffset As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtXOffset As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtMaxX As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label11 As System.Windows.Forms.Label
End Class
