Imports System.IO

''' <summary>
''' A new empty working folder for a test; the programs keep ServerData.ini in the folder they run
''' in. Dispose goes back to the folder before.
''' </summary>
Public Class TempFolder
    Implements IDisposable

    Public ReadOnly FolderPath As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly Before As String = Environment.CurrentDirectory

    Public Sub New()
        Directory.CreateDirectory(FolderPath)
        Environment.CurrentDirectory = FolderPath
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.CurrentDirectory = Before
        Directory.Delete(FolderPath, True)
    End Sub
End Class
