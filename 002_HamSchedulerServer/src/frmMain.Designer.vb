<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Me.lblServerIP = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Time = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdSchedule = New System.Windows.Forms.Button()
        Me.mskTime = New System.Windows.Forms.MaskedTextBox()
        Me.lblTime = New System.Windows.Forms.Label()
        Me.txtCallsign = New System.Windows.Forms.TextBox()
        Me.lblCallsign = New System.Windows.Forms.Label()
        Me.txtFrequency = New System.Windows.Forms.TextBox()
        Me.lblFrequency = New System.Windows.Forms.Label()
        Me.lblStation = New System.Windows.Forms.Label()
        Me.cmbStation = New System.Windows.Forms.ComboBox()
        Me.lblNewSked = New System.Windows.Forms.Label()
        Me.cmdStart = New System.Windows.Forms.Button()
        Me.cmdSetup = New System.Windows.Forms.Button()
        Me.lblSkedDate = New System.Windows.Forms.Label()
        Me.cmbSkedDate = New System.Windows.Forms.ComboBox()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblServerIP
        '
        Me.lblServerIP.AutoSize = True
        Me.lblServerIP.Location = New System.Drawing.Point(174, 10)
        Me.lblServerIP.Name = "lblServerIP"
        Me.lblServerIP.Size = New System.Drawing.Size(97, 13)
        Me.lblServerIP.TabIndex = 15
        Me.lblServerIP.Text = "Server IP: Uknown"
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Time})
        Me.DataGridView1.Location = New System.Drawing.Point(12, 34)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(543, 507)
        Me.DataGridView1.TabIndex = 29
        '
        'Time
        '
        Me.Time.HeaderText = "Time"
        Me.Time.Name = "Time"
        '
        'cmdSchedule
        '
        Me.cmdSchedule.Location = New System.Drawing.Point(677, 175)
        Me.cmdSchedule.Name = "cmdSchedule"
        Me.cmdSchedule.Size = New System.Drawing.Size(75, 23)
        Me.cmdSchedule.TabIndex = 28
        Me.cmdSchedule.Text = "Schedule"
        Me.cmdSchedule.UseVisualStyleBackColor = True
        '
        'mskTime
        '
        Me.mskTime.Location = New System.Drawing.Point(631, 149)
        Me.mskTime.Mask = "##:##"
        Me.mskTime.Name = "mskTime"
        Me.mskTime.Size = New System.Drawing.Size(121, 20)
        Me.mskTime.TabIndex = 27
        '
        'lblTime
        '
        Me.lblTime.AutoSize = True
        Me.lblTime.Location = New System.Drawing.Point(561, 152)
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Size = New System.Drawing.Size(64, 13)
        Me.lblTime.TabIndex = 26
        Me.lblTime.Text = "Time (UTC):"
        '
        'txtCallsign
        '
        Me.txtCallsign.Location = New System.Drawing.Point(631, 96)
        Me.txtCallsign.Name = "txtCallsign"
        Me.txtCallsign.Size = New System.Drawing.Size(121, 20)
        Me.txtCallsign.TabIndex = 25
        '
        'lblCallsign
        '
        Me.lblCallsign.AutoSize = True
        Me.lblCallsign.Location = New System.Drawing.Point(561, 99)
        Me.lblCallsign.Name = "lblCallsign"
        Me.lblCallsign.Size = New System.Drawing.Size(46, 13)
        Me.lblCallsign.TabIndex = 24
        Me.lblCallsign.Text = "Callsign:"
        '
        'txtFrequency
        '
        Me.txtFrequency.Location = New System.Drawing.Point(631, 70)
        Me.txtFrequency.Name = "txtFrequency"
        Me.txtFrequency.Size = New System.Drawing.Size(121, 20)
        Me.txtFrequency.TabIndex = 23
        '
        'lblFrequency
        '
        Me.lblFrequency.AutoSize = True
        Me.lblFrequency.Location = New System.Drawing.Point(561, 73)
        Me.lblFrequency.Name = "lblFrequency"
        Me.lblFrequency.Size = New System.Drawing.Size(60, 13)
        Me.lblFrequency.TabIndex = 22
        Me.lblFrequency.Text = "Frequency:"
        '
        'lblStation
        '
        Me.lblStation.AutoSize = True
        Me.lblStation.Location = New System.Drawing.Point(561, 46)
        Me.lblStation.Name = "lblStation"
        Me.lblStation.Size = New System.Drawing.Size(43, 13)
        Me.lblStation.TabIndex = 21
        Me.lblStation.Text = "Station:"
        '
        'cmbStation
        '
        Me.cmbStation.FormattingEnabled = True
        Me.cmbStation.Location = New System.Drawing.Point(631, 43)
        Me.cmbStation.Name = "cmbStation"
        Me.cmbStation.Size = New System.Drawing.Size(121, 21)
        Me.cmbStation.TabIndex = 20
        '
        'lblNewSked
        '
        Me.lblNewSked.AutoSize = True
        Me.lblNewSked.Location = New System.Drawing.Point(561, 18)
        Me.lblNewSked.Name = "lblNewSked"
        Me.lblNewSked.Size = New System.Drawing.Size(60, 13)
        Me.lblNewSked.TabIndex = 19
        Me.lblNewSked.Text = "New Sked:"
        '
        'cmdStart
        '
        Me.cmdStart.Location = New System.Drawing.Point(12, 5)
        Me.cmdStart.Name = "cmdStart"
        Me.cmdStart.Size = New System.Drawing.Size(75, 23)
        Me.cmdStart.TabIndex = 18
        Me.cmdStart.Text = "Start Server"
        Me.cmdStart.UseVisualStyleBackColor = True
        '
        'cmdSetup
        '
        Me.cmdSetup.Location = New System.Drawing.Point(93, 5)
        Me.cmdSetup.Name = "cmdSetup"
        Me.cmdSetup.Size = New System.Drawing.Size(75, 23)
        Me.cmdSetup.TabIndex = 30
        Me.cmdSetup.Text = "Setup"
        Me.cmdSetup.UseVisualStyleBackColor = True
        '
        'lblSkedDate
        '
        Me.lblSkedDate.AutoSize = True
        Me.lblSkedDate.Location = New System.Drawing.Point(561, 125)
        Me.lblSkedDate.Name = "lblSkedDate"
        Me.lblSkedDate.Size = New System.Drawing.Size(29, 13)
        Me.lblSkedDate.TabIndex = 31
        Me.lblSkedDate.Text = "Day:"
        '
        'cmbSkedDate
        '
        Me.cmbSkedDate.FormattingEnabled = True
        Me.cmbSkedDate.Items.AddRange(New Object() {"Saturday", "Sunday"})
        Me.cmbSkedDate.Location = New System.Drawing.Point(631, 122)
        Me.cmbSkedDate.Name = "cmbSkedDate"
        Me.cmbSkedDate.Size = New System.Drawing.Size(121, 21)
        Me.cmbSkedDate.TabIndex = 32
        Me.cmbSkedDate.Text = "Saturday"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(768, 563)
        Me.Controls.Add(Me.cmbSkedDate)
        Me.Controls.Add(Me.lblSkedDate)
        Me.Controls.Add(Me.cmdSetup)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.cmdSchedule)
        Me.Controls.Add(Me.mskTime)
        Me.Controls.Add(Me.lblTime)
        Me.Controls.Add(Me.txtCallsign)
        Me.Controls.Add(Me.lblCallsign)
        Me.Controls.Add(Me.txtFrequency)
        Me.Controls.Add(Me.lblFrequency)
        Me.Controls.Add(Me.lblStation)
        Me.Controls.Add(Me.cmbStation)
        Me.Controls.Add(Me.lblNewSked)
        Me.Controls.Add(Me.cmdStart)
        Me.Controls.Add(Me.lblServerIP)
        Me.Name = "frmMain"
        Me.Text = "HamScheduler - Server"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblServerIP As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Time As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdSchedule As System.Windows.Forms.Button
    Friend WithEvents mskTime As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lblTime As System.Windows.Forms.Label
    Friend WithEvents txtCallsign As System.Windows.Forms.TextBox
    Friend WithEvents lblCallsign As System.Windows.Forms.Label
    Friend WithEvents txtFrequency As System.Windows.Forms.TextBox
    Friend WithEvents lblFrequency As System.Windows.Forms.Label
    Friend WithEvents lblStation As System.Windows.Forms.Label
    Friend WithEvents cmbStation As System.Windows.Forms.ComboBox
    Friend WithEvents lblNewSked As System.Windows.Forms.Label
    Friend WithEvents cmdStart As System.Windows.Forms.Button
    Friend WithEvents cmdSetup As System.Windows.Forms.Button
    Friend WithEvents lblSkedDate As System.Windows.Forms.Label
    Friend WithEvents cmbSkedDate As System.Windows.Forms.ComboBox

End Class
