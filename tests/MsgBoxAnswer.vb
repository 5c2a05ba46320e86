Imports System.Reflection
Imports System.Windows.Forms

''' <summary>
''' Answers the message boxes that the code under test shows, with the button named, and keeps
''' their texts. Its timer ticks inside the message box's own loop.
''' </summary>
Public Class MsgBoxAnswer
    Implements IDisposable

    Public ReadOnly Texts As New List(Of String)
    Private ReadOnly Answer As String
    Private ReadOnly Answered As New HashSet(Of Form)
    Private WithEvents tmrAnswer As New Timer With {.Interval = 50}

    Public Sub New(Optional ByVal answer As String = "OK")
        Me.Answer = answer
        tmrAnswer.Start()
    End Sub

    Private Sub tmrAnswer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrAnswer.Tick
        For Each box As Form In Application.OpenForms.Cast(Of Form).ToList()
            If box.GetType.Name = "MessageBoxForm" AndAlso Answered.Add(box) Then
                Texts.Add(CStr(box.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)))
                box.Controls.OfType(Of Button).First(Function(b) b.Text = Answer Or b.Text = "OK").PerformClick()
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        tmrAnswer.Dispose()
    End Sub
End Class
