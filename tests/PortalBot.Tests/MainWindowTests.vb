' Drives MainWindow as the program joins it, against the portal stand-in that .ci/run starts.
Public Class MainWindowTests
    Implements IDisposable
    ''' <summary>
    ''' The window under test, set by Abrir and closed by Dispose after every test.
    ''' </summary>
    Dim janela As PortalBot.MainWindow

    ' The default MainWindow, loaded with termos.txt of a new temp folder (none when no term is given).
    Function Abrir(ByVal workers As Integer, ByVal ParamArray termos() As String) As PortalBot.MainWindow
        ' A fresh random folder per test keeps one test's termos.txt from reaching another.
        Dim pasta = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        IO.Directory.CreateDirectory(pasta)
        If termos.Length > 0 Then IO.File.WriteAllLines(IO.Path.Combine(pasta, "termos.txt"), termos)
        Environment.CurrentDirectory = pasta
        janela = PortalBot.My.Forms.MainWindow
        janela.Show()
        ' The tests expect one WorkerUI more than this value: 1 gives Worker1 and Worker2, 2 gives
        ' three.
        janela.NumericUpDown1.Value = workers
        Return janela
    End Function

    Sub Esperar(ByVal ms As Integer, Optional ByVal ate As Func(Of Boolean) = Nothing)
        Dim relogio = Stopwatch.StartNew()
        ' Returns at the deadline or as soon as ate holds; DoEvents keeps the message loop running
        ' so awaited downloads resume and report on this thread.
        Do Until relogio.ElapsedMilliseconds > ms OrElse (ate IsNot Nothing AndAlso ate())
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    Function Workers() As Integer
        Return Application.OpenForms.OfType(Of PortalBot.WorkerUI).Count
    End Function

    Function Tabela() As String()()
        ' One array of subitem texts per row: the tests read 0 as worker, 1 as result, 3 as term
        ' and 4 as success.
        Return janela.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text).ToArray).ToArray
    End Function

    <Fact> Sub IniciarBuscaCadaTermoEmCadaWorker()
        Abrir(1, "portal", "mapa do site").Button1.PerformClick()
        ' Two workers times two terms gives four rows.
        Esperar(10000, Function() janela.ListView1.Items.Count >= 4)
        Dim linhas = Tabela()
        Assert.Equal(4, linhas.Length)
        ' paginas.txt has three titles with "Portal" and one with "Mapa do site".
        For Each w In {"Worker1", "Worker2"}
            ' Each worker awaits one term before the next, so its rows follow term order.
            Assert.Equal({"3", "1"}, linhas.Where(Function(l) l(0) = w).Select(Function(l) l(1)))
            Assert.Equal({"portal", "mapa do site"}, linhas.Where(Function(l) l(0) = w).Select(Function(l) l(3)))
        Next
        Assert.True(linhas.All(Function(l) l(4) = "True"))
    End Sub

    <Fact> Sub BuscaQueFalhaFicaVermelha()
        ' A term too long for an address: the search fails before it reaches the portal.
        Abrir(0, New String("x"c, 70000)).Button1.PerformClick()
        Esperar(10000, Function() janela.ListView1.Items.Count >= 1)
        Dim linha = Tabela().Single()
        Assert.Equal("False", linha(4))
        ' Result carries the exception message from WorkerUI's Catch.
        Assert.Contains("too long", linha(1))
        Assert.Equal(Drawing.Color.Red, janela.ListView1.Items(0).ForeColor)
    End Sub

    <Fact> Sub KillAllFechaOsWorkersQueNaoRespondemMais()
        Abrir(1, Enumerable.Repeat("portal", 50).ToArray).Button1.PerformClick()
        Esperar(10000, Function() janela.ListView1.Items.Count >= 1)
        janela.Button2.PerformClick()
        ' Counted right after the kill; no row may follow in the next second, as closed workers
        ' stop reporting.
        Dim linhas = janela.ListView1.Items.Count
        Esperar(1000)
        Assert.Equal(0, Workers())
        Assert.Equal(linhas, janela.ListView1.Items.Count)
        ' Two workers with fifty terms each would give 100 rows, so fewer shows the kill cut them
        ' short.
        Assert.True(linhas < 100)
    End Sub

    <Fact> Sub FecharAJanelaFechaOsWorkers()
        Abrir(2, "portal").Button1.PerformClick()
        ' Three forms are open straight after the click, before any download ends.
        Assert.Equal(3, Workers())
        janela.Close()
        Assert.Equal(0, Workers())
    End Sub

    <Fact> Sub SemTermosAvisaENaoIniciaWorkers()
        Dim avisos = 0
        ' Ticks run during the warning's modal loop; closing each modal form lets PerformClick
        ' return instead of waiting for a user.
        Dim relogio As New Timer With {.Interval = 300, .Enabled = True}
        AddHandler relogio.Tick, Sub()
                                     For Each aviso In Application.OpenForms.OfType(Of Form).Where(Function(f) f.Modal).ToList
                                         avisos += 1
                                         aviso.Close()
                                     Next
                                 End Sub
        Abrir(0).Button1.PerformClick()
        relogio.Dispose()
        Assert.Equal(1, avisos)
        Assert.Equal(0, Workers())
    End Sub

    Sub Dispose() Implements IDisposable.Dispose
        janela.Close()
    End Sub
End Class
