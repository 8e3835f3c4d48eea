''' <summary>
''' Searches the portal for each term in MyData.Termos, awaiting one download at a time, and hands
''' MainWindow.Callback one infoBase per term, in term order. MyData must be set before Shown.
''' </summary>
Public Class WorkerUI
    Public MyData As TaskList

    Private Async Sub WorkerUI_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.Text = "Worker" & MyData.id
        For Each termo In MyData.Termos
            Label1.Text = termo
            Dim data As New infoBase With {.wId = MyData.id, .Termo = termo}
            Dim relogio = Stopwatch.StartNew()
            Try
                Using wc As New System.Net.WebClient
                    ' A page with three <li> splits into four parts, so Result becomes "3".
                    Dim pagina = Await wc.DownloadStringTaskAsync(ConfigurationManager.AppSettings("Portal") & Uri.EscapeDataString(termo))
                    ' One <li> per result.
                    data.Result = (Split(pagina, "<li>").Length - 1).ToString
                    data.Success = True
                End Using
            Catch ex As Exception
                ' Success stays False and Result holds the error text.
                data.Result = ex.Message
            End Try
            data.Tempo = relogio.Elapsed.ToString
            ' A closed worker reports nothing more.
            If IsDisposed Then Return
            MainWindow.Callback(data)
        Next
    End Sub
End Class
