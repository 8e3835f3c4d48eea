Public Class infoBase
    Public wId As Integer
    Public Result, Tempo, Termo As String
    Public Sucess As Boolean
End Class
