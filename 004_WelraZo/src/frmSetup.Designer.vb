<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetup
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSetup))
        Me.lblStationName = New System.Windows.Forms.Label
        Me.txtStationName = New System.Windows.Forms.TextBox
        Me.lblStationIP = New System.Windows.Forms.Label
        Me.cmdAddStation = New System.Windows.Forms.Button
        Me.lstStations = New System.Windows.Forms.ListBox
        Me.cmdEdit = New System.Windows.Forms.Button
        Me.cmdRemove = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtBroadcastIP = New System.Windows.Forms.TextBox
        Me.txtServerSendPort = New System.Windows.Forms.TextBox
        Me.txtClientSendPort = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.mskStationIP = New System.Windows.Forms.TextBox
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblStationName
        '
        Me.lblStationName.AutoSize = True
        Me.lblStationName.Location = New System.Drawing.Point(6, 22)
        Me.lblStationName.Name = "lblStationName"
        Me.lblStationName.Size = New System.Drawing.Size(74, 13)
        Me.lblStationName.TabIndex = 0
        Me.lblStationName.Text = "Station Name:"
        '
        'txtStationName
        '
        Me.txtStationName.Location = New System.Drawing.Point(86, 19)
        Me.txtStationName.Name = "txtStationName"
        Me.txtStationName.Size = New System.Drawing.Size(100, 20)
        Me.txtStationName.TabIndex = 0
        '
        'lblStationIP
        '
        Me.lblStationIP.AutoSize = True
        Me.lblStationIP.Location = New System.Drawing.Point(6, 48)
        Me.lblStationIP.Name = "lblStationIP"
        Me.lblStationIP.Size = New System.Drawing.Size(56, 13)
        Me.lblStationIP.TabIndex = 3
        Me.lblStationIP.Text = "Station IP:"
        '
        'cmdAddStation
        '
        Me.cmdAddStation.Location = New System.Drawing.Point(111, 71)
        Me.cmdAddStation.Name = "cmdAddStation"
        Me.cmdAddStation.Size = New System.Drawing.Size(75, 23)
        Me.cmdAddStation.TabIndex = 2
        Me.cmdAddStation.Text = "Add"
        Me.cmdAddStation.UseVisualStyleBackColor = True
        '
        'lstStations
        '
        Me.lstStations.FormattingEnabled = True
        Me.lstStations.Location = New System.Drawing.Point(9, 100)
        Me.lstStations.Name = "lstStations"
        Me.lstStations.Size = New System.Drawing.Size(180, 173)
        Me.lstStations.TabIndex = 3
        '
        'cmdEdit
        '
        Me.cmdEdit.Location = New System.Drawing.Point(33, 279)
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Size = New System.Drawing.Size(75, 23)
        Me.cmdEdit.TabIndex = 4
        Me.cmdEdit.Text = "Edit"
        Me.cmdEdit.UseVisualStyleBackColor = True
        '
        'cmdRemove
        '
        Me.cmdRemove.Location = New System.Drawing.Point(114, 279)
        Me.cmdRemove.Name = "cmdRemove"
        Me.cmdRemove.Size = New System.Drawing.Size(75, 23)
        Me.cmdRemove.TabIndex = 5
        Me.cmdRemove.Text = "Remove"
        Me.cmdRemove.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtBroadcastIP)
        Me.GroupBox1.Controls.Add(Me.txtServerSendPort)
        Me.GroupBox1.Controls.Add(Me.txtClientSendPort)
        Me.GroupBox1.Location = New System.Drawing.Point(225, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(213, 104)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Network"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 74)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(86, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Client Send Port:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(91, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Server Send Port:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(11, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(71, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Broadcast IP:"
        '
        'txtBroadcastIP
        '
        Me.txtBroadcastIP.Location = New System.Drawing.Point(107, 19)
        Me.txtBroadcastIP.Name = "txtBroadcastIP"
        Me.txtBroadcastIP.Size = New System.Drawing.Size(100, 20)
        Me.txtBroadcastIP.TabIndex = 0
        '
        'txtServerSendPort
        '
        Me.txtServerSendPort.Location = New System.Drawing.Point(107, 45)
        Me.txtServerSendPort.Name = "txtServerSendPort"
        Me.txtServerSendPort.Size = New System.Drawing.Size(100, 20)
        Me.txtServerSendPort.TabIndex = 1
        '
        'txtClientSendPort
        '
        Me.txtClientSendPort.Location = New System.Drawing.Point(107, 71)
        Me.txtClientSendPort.Name = "txtClientSendPort"
        Me.txtClientSendPort.Size = New System.Drawing.Size(100, 20)
        Me.txtClientSendPort.TabIndex = 2
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.mskStationIP)
        Me.GroupBox2.Controls.Add(Me.lblStationIP)
        Me.GroupBox2.Controls.Add(Me.txtStationName)
        Me.GroupBox2.Controls.Add(Me.cmdEdit)
        Me.GroupBox2.Controls.Add(Me.cmdRemove)
        Me.GroupBox2.Controls.Add(Me.lblStationName)
        Me.GroupBox2.Controls.Add(Me.lstStations)
        Me.GroupBox2.Controls.Add(Me.cmdAddStation)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(207, 314)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Stations"
        '
        'mskStationIP
        '
        Me.mskStationIP.Location = New System.Drawing.Point(86, 45)
        Me.mskStationIP.Name = "mskStationIP"
        Me.mskStationIP.Size = New System.Drawing.Size(100, 20)
        Me.mskStationIP.TabIndex = 1
        '
        'frmSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(444, 331)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSetup"
        Me.Text = "Server Settings"
        Me.TopMost = True
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblStationName As System.Windows.Forms.Label
    Friend WithEvents txtStationName As System.Windows.Forms.TextBox
    Friend WithEvents lblStationIP As System.Windows.Forms.Label
    Friend WithEvents cmdAddStation As System.Windows.Forms.Button
    Friend WithEvents lstStations As System.Windows.Forms.ListBox
    Friend WithEvents cmdEdit As System.Windows.Forms.Button
    Friend WithEvents cmdRemove As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtClientSendPort As System.Windows.Forms.TextBox
    Friend WithEvents txtServerSendPort As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents mskStationIP As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtBroadcastIP As System.Windows.Forms.TextBox
End Class
