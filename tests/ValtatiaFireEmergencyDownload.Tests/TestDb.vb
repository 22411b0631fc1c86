' Test helper: the tests run one at a time (WinForms under Mono wants one thread) and reach the
' SQL Server stand-in that tests/run.sh starts on the loopback port in SQLSERVER_PORT.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Friend Module TestDb
    Friend Function ConnectionString(ByVal strDatabase As String) As String
        Return "Data Source=127.0.0.1," & Environment.GetEnvironmentVariable("SQLSERVER_PORT") & _
            ";Initial Catalog=" & strDatabase & ";User ID=sa;Password=test"
    End Function
End Module
