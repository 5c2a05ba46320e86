<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNextSked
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNextSked))
        Me.txtSkedDate = New System.Windows.Forms.TextBox
        Me.mskTime = New System.Windows.Forms.MaskedTextBox
        Me.txtFrequemcy = New System.Windows.Forms.TextBox
        Me.txtCallsign = New System.Windows.Forms.TextBox
        Me.cmdEdit = New System.Windows.Forms.Button
        Me.cmdDelete = New System.Windows.Forms.Button
        Me.lblServerConnection = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'txtSkedDate
        '
        Me.txtSkedDate.BackColor = System.Drawing.SystemColors.Window
        Me.txtSkedDate.Location = New System.Drawing.Point(10, 10)
        Me.txtSkedDate.Name = "txtSkedDate"
        Me.txtSkedDate.ReadOnly = True
        Me.txtSkedDate.Size = New System.Drawing.Size(120, 20)
        Me.txtSkedDate.TabIndex = 0
        Me.txtSkedDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'mskTime
        '
        Me.mskTime.BackColor = System.Drawing.SystemColors.Window
        Me.mskTime.Location = New System.Drawing.Point(10, 36)
        Me.mskTime.Mask = "00:00 - 00:00"
        Me.mskTime.Name = "mskTime"
        Me.mskTime.ReadOnly = True
        Me.mskTime.Size = New System.Drawing.Size(120, 20)
        Me.mskTime.TabIndex = 1
        Me.mskTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtFrequemcy
        '
        Me.txtFrequemcy.BackColor = System.Drawing.SystemColors.Window
        Me.txtFrequemcy.Location = New System.Drawing.Point(10, 62)
        Me.txtFrequemcy.Name = "txtFrequemcy"
        Me.txtFrequemcy.ReadOnly = True
        Me.txtFrequemcy.Size = New System.Drawing.Size(120, 20)
        Me.txtFrequemcy.TabIndex = 2
        Me.txtFrequemcy.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCallsign
        '
        Me.txtCallsign.BackColor = System.Drawing.SystemColors.Window
        Me.txtCallsign.Location = New System.Drawing.Point(10, 88)
        Me.txtCallsign.Name = "txtCallsign"
        Me.txtCallsign.ReadOnly = True
        Me.txtCallsign.Size = New System.Drawing.Size(120, 20)
        Me.txtCallsign.TabIndex = 3
        Me.txtCallsign.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdEdit
        '
        Me.cmdEdit.Location = New System.Drawing.Point(10, 114)
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Size = New System.Drawing.Size(55, 20)
        Me.cmdEdit.TabIndex = 4
        Me.cmdEdit.Text = "Edit"
        Me.cmdEdit.UseVisualStyleBackColor = True
        '
        'cmdDelete
        '
        Me.cmdDelete.Location = New System.Drawing.Point(75, 114)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(55, 20)
        Me.cmdDelete.TabIndex = 5
        Me.cmdDelete.Text = "Delete"
        Me.cmdDelete.UseVisualStyleBackColor = True
        '
        'lblServerConnection
        '
        Me.lblServerConnection.BackColor = System.Drawing.Color.Red
        Me.lblServerConnection.Location = New System.Drawing.Point(-10, 137)
        Me.lblServerConnection.Name = "lblServerConnection"
        Me.lblServerConnection.Size = New System.Drawing.Size(162, 36)
        Me.lblServerConnection.TabIndex = 6
        '
        'frmNextSked
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(140, 141)
        Me.Controls.Add(Me.lblServerConnection)
        Me.Controls.Add(Me.cmdDelete)
        Me.Controls.Add(Me.cmdEdit)
        Me.Controls.Add(Me.txtCallsign)
        Me.Controls.Add(Me.txtFrequemcy)
        Me.Controls.Add(Me.mskTime)
        Me.Controls.Add(Me.txtSkedDate)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmNextSked"
        Me.Text = "Next Sked"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtSkedDate As System.Windows.Forms.TextBox
    Friend WithEvents mskTime As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtFrequemcy As System.Windows.Forms.TextBox
    Friend WithEvents txtCallsign As System.Windows.Forms.TextBox
    Friend WithEvents cmdEdit As System.Windows.Forms.Button
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents lblServerConnection As System.Windows.Forms.Label
End Class
