''' <summary>
''' Carries one term's outcome from a worker to MainWindow: result or error, and time.
''' </summary>
Public Class infoBase
    Public wId As Integer
    Public Result, Tempo, Termo As String
    Public Success As Boolean
End Class
