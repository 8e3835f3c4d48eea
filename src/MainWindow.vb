''' <summary>
''' Loads search terms from termos.txt when the form loads; Button1 then opens NumericUpDown1.Value
''' + 1 WorkerUI windows, each given a TaskList with its 1-based id and the terms list. Results come
''' back through Callback, which adds one ListView1 row per infoBase and colours failed ones red.
''' Every spawned worker stays in Workers so that Button2, which also runs when this form closes,
''' can close them all.
''' </summary>
Public Class MainWindow
    Dim termos As New List(Of String)
    Dim Workers As New List(Of WorkerUI)

    Private Sub MainWindow_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Configuração da InterFace
        With ListView1
            .View = View.Details
            .FullRowSelect = True
            .Columns.Add("Worker", 100)
            .Columns.Add("Resultados", 100)
            .Columns.Add("Tempo", 150)
            .Columns.Add("Termo", 100)
            .Columns.Add("Status", 100)
            .Columns.Add("Hora")
        End With
        Try
            ' Any error while opening or reading the file is swallowed, leaving termos empty,
            ' which Button1 then reports.
            Dim sr As System.IO.StreamReader = My.Computer.FileSystem.OpenTextFileReader("termos.txt", System.Text.Encoding.Default)
            Dim Ler As String
            Do
                Ler = sr.ReadLine()
                If Ler IsNot Nothing Then termos.Add(Ler)
            Loop Until Ler Is Nothing
            sr.Close()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub MainWindow_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing this form closes every spawned worker through Button2's handler.
        Button2.PerformClick()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If termos.Count > 0 Then
            ListView1.Items.Clear()
            ' The upper bound is inclusive, so a value of 2 spawns three workers with ids 1, 2 and
            ' 3.
            For index As Integer = 0 To CInt(NumericUpDown1.Value)
                SpawnWorker(index + 1)
            Next
            Me.BringToFront()
            Me.Show()
        Else
            MsgBox("Favor criar o arquivo termos.txt e reiniciar o programa.", vbInformation)
        End If
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        For Each w In Workers
            w.Close()
        Next
    End Sub

#Region "Functions"
    Sub SpawnWorker(ByVal id As Integer)
        Dim w As New WorkerUI
        ' TaskList keeps a reference to termos rather than a copy, so every worker shares this one
        ' list.
        w.MyData = New TaskList(termos, id)
        Workers.Add(w)
        w.Show()
    End Sub
    Friend Sub Callback(ByVal data As infoBase)
        ListView1.Items.Add(New ListViewItem(New String() {"Worker" & data.wId.ToString, data.Result, data.Tempo, data.Termo, data.Success.ToString, FormatDateTime(Date.Now, DateFormat.LongTime)}))
        If data.Success = False Then
            ' The row just added is the last one, so Count - 1 indexes it.
            ListView1.Items(ListView1.Items.Count - 1).ForeColor = Color.Red
        End If
        ListView1.Items(ListView1.Items.Count - 1).EnsureVisible()
    End Sub
#End Region
End Class
