''' <summary>
''' Builds a grid of 14 rows by 6 columns. Each control's Tag is column * 14 + row. For example, the
''' third delete button is 5 * 14 + 2 = 72. Table row 0 is left free, so grid row r sits in table
''' row r + 1.
''' </summary>
Public Class DispArray : Inherits CollectionBase
    Private ReadOnly HostForm As Form
    Private ReadOnly HostTable As TableLayoutPanel

    Public Sub New(ByVal host_form As Form, ByVal host_table As TableLayoutPanel)
        MyBase.New()

        HostForm = host_form
        HostTable = host_table

        Dim btnFont As New Font("Wingdings 2", 13, FontStyle.Regular)
        Dim sborders As New Padding(0, 0, 0, 0)

        'Callsign
        For ctlsGroupThingCount As Integer = 0 To 13
            Dim tekst As New TextBox
            List.Add(tekst)
            HostForm.Controls.Add(tekst)
            ' The table add comes last, so the table ends up as the parent of each control.
            HostTable.Controls.Add(tekst, 0, ctlsGroupThingCount + 1)
            tekst.Dock = DockStyle.Fill
            tekst.ReadOnly = True
            tekst.TextAlign = HorizontalAlignment.Center
            tekst.BackColor = Color.White
            tekst.Tag = ctlsGroupThingCount
            tekst.TabStop = False
        Next

        For ctlsGroupThingCount As Integer = 0 To 13
            Dim tekst As New MaskedTextBox()
            List.Add(tekst)
            HostForm.Controls.Add(tekst)
            HostTable.Controls.Add(tekst, 1, ctlsGroupThingCount + 1)
            tekst.Dock = DockStyle.Fill
            tekst.ReadOnly = True
            tekst.TextAlign = HorizontalAlignment.Center
            tekst.BackColor = Color.White
            tekst.Mask = "##:## - ##:##"
            ' Text holds only the eight digits. For example, "14:00 - 14:30" reads as "14001430".
            tekst.TextMaskFormat = MaskFormat.ExcludePromptAndLiterals
            tekst.Tag = ctlsGroupThingCount + 14
            tekst.TabStop = False
        Next

        'name/loc
        For ctlsGroupThingCount As Integer = 0 To 13
            Dim tekst As New TextBox
            List.Add(tekst)
            HostForm.Controls.Add(tekst)
            HostTable.Controls.Add(tekst, 2, ctlsGroupThingCount + 1)
            tekst.Dock = DockStyle.Fill
            tekst.ReadOnly = True
            tekst.TextAlign = HorizontalAlignment.Center
            tekst.BackColor = Color.White
            tekst.Tag = ctlsGroupThingCount + 28
            tekst.TabStop = False
        Next

        'date
        For ctlsGroupThingCount As Integer = 0 To 13
            Dim tekst As New TextBox
            List.Add(tekst)
            HostForm.Controls.Add(tekst)
            HostTable.Controls.Add(tekst, 3, ctlsGroupThingCount + 1)
            tekst.Dock = DockStyle.Fill
            tekst.ReadOnly = True
            tekst.TextAlign = HorizontalAlignment.Center
            tekst.BackColor = Color.White
            tekst.Tag = ctlsGroupThingCount + 42
            tekst.TabStop = False
        Next

        'edit
        For ctlsGroupThingCount As Integer = 0 To 13
            Dim tekst As New Button
            List.Add(tekst)
            HostForm.Controls.Add(tekst)
            HostTable.Controls.Add(tekst, 4, ctlsGroupThingCount + 1)
            tekst.Dock = DockStyle.Fill
            tekst.Tag = ctlsGroupThingCount + 56
            AddHandler tekst.Click, AddressOf EditButtonClick
            AddHandler tekst.MouseEnter, AddressOf EditMouseMove
            tekst.TabStop = False
            tekst.Font = btnFont
            tekst.TextAlign = ContentAlignment.TopCenter
            tekst.Text = "$"
            tekst.Margin = sborders
            tekst.FlatStyle = FlatStyle.Popup
        Next 'ctlsGroupThingCount

        'delete
        For ctlsGroupThingCount As Integer = 0 To 13
            Dim tekst As New Button
            List.Add(tekst)
            HostForm.Controls.Add(tekst)
            HostTable.Controls.Add(tekst, 5, ctlsGroupThingCount + 1)
            tekst.Dock = DockStyle.Fill
            tekst.Tag = ctlsGroupThingCount + 70
            AddHandler tekst.Click, AddressOf DeleteButtonClick
            AddHandler tekst.MouseEnter, AddressOf DeleteMouseMove
            tekst.TabStop = False
            tekst.Margin = sborders
            tekst.Text = "O"
            tekst.FlatStyle = FlatStyle.Popup
            tekst.Font = btnFont
        Next 'ctlsGroupThingCount

    End Sub


    ''' <summary>
    ''' Indexes follow the Tag layout: 28-55 are the name and date boxes, and 56-83 are the edit and
    ''' delete buttons. Anything outside 0-83 returns -1 as an Object, not a control.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal Index As Integer) As Object
        Get
            Select Case Index
                Case 0 To 13
                    Return CType(List(Index), TextBox)
                Case 14 To 27
                    Return CType(List(Index), MaskedTextBox)
                Case 28 To 55
                    Return CType(List(Index), TextBox)
                Case 56 To 83
                    Return CType(List(Index), Button)
                Case Else
                    Return -1
            End Select
        End Get
    End Property

    Public Sub EditMouseMove(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmMain.tt.SetToolTip(CType(sender, Control), "Edit")
    End Sub

    Public Sub DeleteMouseMove(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmMain.tt.SetToolTip(CType(sender, Control), "Delete")
    End Sub
End Class
