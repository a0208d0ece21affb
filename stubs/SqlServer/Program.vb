' Stand-in for SQL Server: a small server that speaks TDS 7.4 on 127.0.0.1 and runs each T-SQL
' batch on SQLite, one database file per database name, each created from schema.sql.
' Usage: SqlServer --port N --data FOLDER [--seed FILE]
Imports System.IO
Imports System.Net
Imports System.Net.Sockets

Module Program
    Function Main(args As String()) As Integer
        Dim port = 1433
        Dim data = "data"
        Dim seed As String = Nothing
        For i = 0 To args.Length - 2
            Select Case args(i)
                Case "--port" : port = CInt(args(i + 1))
                Case "--data" : data = args(i + 1)
                Case "--seed" : seed = args(i + 1)
            End Select
        Next
        Dim store As New Store(Path.GetFullPath(data), Path.Combine(AppContext.BaseDirectory, "schema.sql"))
        If seed IsNot Nothing Then
            Using engine As New Engine(store, "master")
                For Each result In engine.RunScript(File.ReadAllText(seed))
                    If result.ErrorMessage IsNot Nothing Then
                        Console.Error.WriteLine("seed: " & result.ErrorMessage)
                        Return 1
                    End If
                Next
            End Using
        End If
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("listening on 127.0.0.1:" & port)
        Do
            Dim client = listener.AcceptTcpClient()
            Dim session As New Session(client, store)
            Dim worker As New Threading.Thread(AddressOf session.Run) With {.IsBackground = True}
            worker.Start()
        Loop
    End Function
End Module
