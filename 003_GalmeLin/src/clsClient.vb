''' <summary>
''' Holds a client's IP address text and name as two public fields.
''' </summary>
Public Class clsClient
    Public ClientIP As String
    Public ClientName As String
End Class
