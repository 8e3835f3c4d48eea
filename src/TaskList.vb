''' <summary>
''' Pairs a worker id with a terms list; the constructor stores the passed list itself, so later
''' changes to it show through Termos.
''' </summary>
Public Class TaskList
    Private _id As Integer
    Public ReadOnly Property id As Integer
        Get
            Return _id
        End Get
    End Property

    Private _Termos As List(Of String)
    Public ReadOnly Property Termos As List(Of String)
        Get
            Return _Termos
        End Get
    End Property
    Sub New(ByVal lt As List(Of String), ByVal wid As Integer)
        _id = wid
        _Termos = lt
    End Sub
End Class
