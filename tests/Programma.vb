' Punto d'ingresso dei test, al posto di quello generato da xunit v3: dopo i test il runner mette in
' coda un controllo che parte con Task.Delay, e Mono 6.8 a volte si interrompe (SIGABRT) se il processo
' termina mentre quel controllo crea il suo timer. Una breve attesa, molto sotto il secondo del
' controllo, lo lascia in attesa prima dell'uscita.
Friend Module Programma

    Function Main(ByVal args As String()) As Integer
        Dim esito As Integer = Xunit.Runner.InProc.SystemConsole.ConsoleRunner.Run(args).GetAwaiter().GetResult()
        Threading.Thread.Sleep(200)
        Return esito
    End Function

End Module
