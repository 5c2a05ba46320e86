<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditSked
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditSked))
        Me.lblDuration = New System.Windows.Forms.Label()
        Me.mskDuration = New System.Windows.Forms.MaskedTextBox()
        Me.cmbFrequency = New System.Windows.Forms.ComboBox()
        Me.cmbSkedDate = New System.Windows.Forms.ComboBox()
        Me.lblSkedDate = New System.Windows.Forms.Label()
        Me.mskTime = New System.Windows.Forms.MaskedTextBox()
        Me.lblTime = New System.Windows.Forms.Label()
        Me.txtCallsign = New System.Windows.Forms.TextBox()
        Me.lblCallsign = New System.Windows.Forms.Label()
        Me.lblFrequency = New System.Windows.Forms.Label()
        Me.lblStation = New System.Windows.Forms.Label()
        Me.cmbStation = New System.Windows.Forms.ComboBox()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblDuration
        '
        Me.lblDuration.AutoSize = True
        Me.lblDuration.Location = New System.Drawing.Point(12, 144)
        Me.lblDuration.Name = "lblDuration"
        Me.lblDuration.Size = New System.Drawing.Size(50, 13)
        Me.lblDuration.TabIndex = 48
        Me.lblDuration.Text = "Duration:"
        '
        'mskDuration
        '
        Me.mskDuration.InsertKeyMode = System.Windows.Forms.InsertKeyMode.Overwrite
        Me.mskDuration.Location = New System.Drawing.Point(82, 141)
        Me.mskDuration.Mask = "99 minutes"
        Me.mskDuration.Name = "mskDuration"
        Me.mskDuration.Size = New System.Drawing.Size(121, 20)
        Me.mskDuration.TabIndex = 5
        Me.mskDuration.Text = "05"
        Me.mskDuration.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'cmbFrequency
        '
        Me.cmbFrequency.FormattingEnabled = True
        Me.cmbFrequency.Location = New System.Drawing.Point(82, 35)
        Me.cmbFrequency.Name = "cmbFrequency"
        Me.cmbFrequency.Size = New System.Drawing.Size(121, 21)
        Me.cmbFrequency.TabIndex = 1
        '
        'cmbSkedDate
        '
        Me.cmbSkedDate.FormattingEnabled = True
        Me.cmbSkedDate.Items.AddRange(New Object() {"Saturday", "Sunday", "Monday"})
        Me.cmbSkedDate.Location = New System.Drawing.Point(82, 88)
        Me.cmbSkedDate.Name = "cmbSkedDate"
        Me.cmbSkedDate.Size = New System.Drawing.Size(121, 21)
        Me.cmbSkedDate.TabIndex = 3
        Me.cmbSkedDate.Text = "Saturday"
        '
        'lblSkedDate
        '
        Me.lblSkedDate.AutoSize = True
        Me.lblSkedDate.Location = New System.Drawing.Point(12, 91)
        Me.lblSkedDate.Name = "lblSkedDate"
        Me.lblSkedDate.Size = New System.Drawing.Size(29, 13)
        Me.lblSkedDate.TabIndex = 44
        Me.lblSkedDate.Text = "Day:"
        '
        'mskTime
        '
        Me.mskTime.Location = New System.Drawing.Point(82, 115)
        Me.mskTime.Mask = "90:00"
        Me.mskTime.Name = "mskTime"
        Me.mskTime.Size = New System.Drawing.Size(121, 20)
        Me.mskTime.TabIndex = 4
        Me.mskTime.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'lblTime
        '
        Me.lblTime.AutoSize = True
        Me.lblTime.Location = New System.Drawing.Point(12, 118)
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Size = New System.Drawing.Size(64, 13)
        Me.lblTime.TabIndex = 41
        Me.lblTime.Text = "Time (UTC):"
        '
        'txtCallsign
        '
        Me.txtCallsign.Location = New System.Drawing.Point(82, 62)
        Me.txtCallsign.Name = "txtCallsign"
        Me.txtCallsign.Size = New System.Drawing.Size(121, 20)
        Me.txtCallsign.TabIndex = 2
        '
        'lblCallsign
        '
        Me.lblCallsign.AutoSize = True
        Me.lblCallsign.Location = New System.Drawing.Point(12, 65)
        Me.lblCallsign.Name = "lblCallsign"
        Me.lblCallsign.Size = New System.Drawing.Size(46, 13)
        Me.lblCallsign.TabIndex = 39
        Me.lblCallsign.Text = "Callsign:"
        '
        'lblFrequency
        '
        Me.lblFrequency.AutoSize = True
        Me.lblFrequency.Location = New System.Drawing.Point(12, 39)
        Me.lblFrequency.Name = "lblFrequency"
        Me.lblFrequency.Size = New System.Drawing.Size(60, 13)
        Me.lblFrequency.TabIndex = 38
        Me.lblFrequency.Text = "Frequency:"
        '
        'lblStation
        '
        Me.lblStation.AutoSize = True
        Me.lblStation.Location = New System.Drawing.Point(12, 12)
        Me.lblStation.Name = "lblStation"
        Me.lblStation.Size = New System.Drawing.Size(43, 13)
        Me.lblStation.TabIndex = 37
        Me.lblStation.Text = "Station:"
        '
        'cmbStation
        '
        Me.cmbStation.FormattingEnabled = True
        Me.cmbStation.Location = New System.Drawing.Point(82, 9)
        Me.cmbStation.Name = "cmbStation"
        Me.cmbStation.Size = New System.Drawing.Size(121, 21)
        Me.cmbStation.TabIndex = 0
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(120, 167)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(75, 23)
        Me.cmdCancel.TabIndex = 7
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(12, 167)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(75, 23)
        Me.cmdSave.TabIndex = 6
        Me.cmdSave.Text = "Save"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'frmEditSked
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(207, 200)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.lblDuration)
        Me.Controls.Add(Me.mskDuration)
        Me.Controls.Add(Me.cmbFrequency)
        Me.Controls.Add(Me.cmbSkedDate)
        Me.Controls.Add(Me.lblSkedDate)
        Me.Controls.Add(Me.mskTime)
        Me.Controls.Add(Me.lblTime)
        Me.Controls.Add(Me.txtCallsign)
        Me.Controls.Add(Me.lblCallsign)
        Me.Controls.Add(Me.lblFrequency)
        Me.Controls.Add(Me.lblStation)
        Me.Controls.Add(Me.cmbStation)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmEditSked"
        Me.Text = "Edit Sked"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblDuration As System.Windows.Forms.Label
    Friend WithEvents mskDuration As System.Windows.Forms.MaskedTextBox
    Friend WithEvents cmbFrequency As System.Windows.Forms.ComboBox
    Friend WithEvents cmbSkedDate As System.Windows.Forms.ComboBox
    Friend WithEvents lblSkedDate As System.Windows.Forms.Label
    Friend WithEvents mskTime As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lblTime As System.Windows.Forms.Label
    Friend WithEvents txtCallsign As System.Windows.Forms.TextBox
    Friend WithEvents lblCallsign As System.Windows.Forms.Label
    Friend WithEvents lblFrequency As System.Windows.Forms.Label
    Friend WithEvents lblStation As System.Windows.Forms.Label
    Friend WithEvents cmbStation As System.Windows.Forms.ComboBox
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
End Class
