''' <summary>
''' Builds a 14-row grid of controls inside a TableLayoutPanel. The grid has four read-only columns
''' (a text box, a masked time box and two more text boxes), then a column of edit buttons and a
''' column of delete buttons. The constructor fills the inherited list one column at a time, so each
''' control's list position equals its Tag, and the indexer returns a control by that number. Clicks
''' go to EditButtonClick and DeleteButtonClick, and entering a button passes "Edit" or "Delete" to
''' frmMain.tt.SetToolTip.
''' </summary>
Public Class DispArray : Inherits CollectionBase
    Private ReadOnly HostForm As Form
    Private ReadOnly HostTable As TableLayoutPanel

    Public Sub New(ByVal host_form As Form, ByVal host_table As TableLayoutPanel)
        MyBase.New()

        HostForm = host_form
        HostTable = host_table

        ' One font and one zero Padding are shared by all 28 buttons instead of being made per
        ' button.
        Dim btnFont As New Font("Wingdings 2", 13, FontStyle.Regular)
        Dim noMargin As New Padding(0, 0, 0, 0)

        'day
        For row As Integer = 0 To 13
            Dim cell As New TextBox
            ' Each loop adds 14 controls in row order, so column c, row r lands at list index 14*c
            ' + r, which is the Tag it gets. For example, column 3, row 5 is index 47.
            List.Add(cell)
            ' The control ends up in the table, because a control has one parent and the table add
            ' that follows moves it there.
            HostForm.Controls.Add(cell)
            ' Grid rows start at table row 1, so this class never fills table row 0.
            HostTable.Controls.Add(cell, 0, row + 1)
            cell.Dock = DockStyle.Fill
            cell.ReadOnly = True
            cell.TextAlign = HorizontalAlignment.Center
            cell.BackColor = Color.White
            cell.Tag = row
            cell.TabStop = False
        Next

        For row As Integer = 0 To 13
            Dim cell As New MaskedTextBox()
            List.Add(cell)
            HostForm.Controls.Add(cell)
            HostTable.Controls.Add(cell, 1, row + 1)
            cell.Dock = DockStyle.Fill
            cell.ReadOnly = True
            cell.TextAlign = HorizontalAlignment.Center
            cell.BackColor = Color.White
            cell.Mask = "##:## - ##:##"
            ' With prompts and literals excluded, Text holds only the digits, so a box showing
            ' "09:30 - 10:15" reads back as "09301015".
            cell.TextMaskFormat = MaskFormat.ExcludePromptAndLiterals
            cell.Tag = row + 14
            cell.TabStop = False
        Next

        'freq/mode
        For row As Integer = 0 To 13
            Dim cell As New TextBox
            List.Add(cell)
            HostForm.Controls.Add(cell)
            HostTable.Controls.Add(cell, 2, row + 1)
            cell.Dock = DockStyle.Fill
            cell.ReadOnly = True
            cell.TextAlign = HorizontalAlignment.Center
            cell.BackColor = Color.White
            cell.Tag = row + 28
            cell.TabStop = False
        Next

        'call/grid
        For row As Integer = 0 To 13
            Dim cell As New TextBox
            List.Add(cell)
            HostForm.Controls.Add(cell)
            HostTable.Controls.Add(cell, 3, row + 1)
            cell.Dock = DockStyle.Fill
            cell.ReadOnly = True
            cell.TextAlign = HorizontalAlignment.Center
            cell.BackColor = Color.White
            cell.Tag = row + 42
            cell.TabStop = False
        Next

        'edit
        For row As Integer = 0 To 13
            Dim button As New Button
            List.Add(button)
            HostForm.Controls.Add(button)
            HostTable.Controls.Add(button, 4, row + 1)
            button.Dock = DockStyle.Fill
            ' Row r's edit button carries Tag 56 + r, so its row is Tag - 56.
            button.Tag = row + 56
            AddHandler button.Click, AddressOf EditButtonClick
            AddHandler button.MouseEnter, AddressOf EditMouseMove
            button.TabStop = False
            button.Font = btnFont
            button.TextAlign = ContentAlignment.TopCenter
            button.Text = "$"
            button.Margin = noMargin
            button.FlatStyle = FlatStyle.Popup
        Next 'row

        'delete
        For row As Integer = 0 To 13
            Dim button As New Button
            List.Add(button)
            HostForm.Controls.Add(button)
            HostTable.Controls.Add(button, 5, row + 1)
            button.Dock = DockStyle.Fill
            ' Row r's delete button carries Tag 70 + r, so its row is Tag - 70.
            button.Tag = row + 70
            AddHandler button.Click, AddressOf DeleteButtonClick
            AddHandler button.MouseEnter, AddressOf DeleteMouseMove
            button.TabStop = False
            button.Margin = noMargin
            button.Text = "O"
            button.FlatStyle = FlatStyle.Popup
            button.Font = btnFont
        Next 'row

    End Sub


    ''' <summary>
    ''' Indexes follow the Tag layout: 28-55 are the frequency and callsign boxes, and 56-83 are the
    ''' edit and delete buttons. Anything outside 0-83 returns -1 as an Object, not a control.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal Index As Integer) As Object
        Get
            ' Each range is cast to the type its loop created: 0-13 are the first column and 14-27
            ' are the masked boxes. The result is still typed Object, so callers must cast again.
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
        ' Runs on every MouseEnter and sets the text for the sender again each time.
        frmMain.tt.SetToolTip(CType(sender, Control), "Edit")
    End Sub

    Public Sub DeleteMouseMove(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmMain.tt.SetToolTip(CType(sender, Control), "Delete")
    End Sub
End Class
