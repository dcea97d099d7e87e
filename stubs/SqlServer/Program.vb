' A small stand-in for Microsoft SQL Server for LORDEREL's tests and local runs: speaks the part of TDS
' that System.Data.SqlClient uses and hands the SQL to SQLite.
'
' Program.vb: the command line, the creation of a new database from .sql files, and the TCP listener
' (one thread per client connection; the Engine serializes access to SQLite).
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Module Program
    Function Main(args As String()) As Integer
        If args.Length < 2 Then
            Console.Error.WriteLine("usage: dotnet SqlServer.dll <port> <database file> [sql file ...]")
            Return 2
        End If
        Encoding.RegisterProvider(CodePagesEncodingProvider.Instance)   ' varchar parameters arrive in code page 1252
        Dim port = Integer.Parse(args(0))
        Dim dbFile = Path.GetFullPath(args(1))
        Dim isNew = Not File.Exists(dbFile)
        If isNew Then
            For Each leftover In {"-journal", "-wal", "-shm"} : File.Delete(dbFile & leftover) : Next   ' of an older file
        End If
        Dim db As New Engine(dbFile)
        If isNew Then
            For Each script In args.Skip(2)
                Dim err = db.RunScript(File.ReadAllText(script))
                If err IsNot Nothing Then
                    Console.Error.WriteLine($"{script}: {err.Message}")
                    db.Close()
                    File.Delete(dbFile)   ' so that the next start creates it again from the fixed scripts
                    Return 1
                End If
            Next
        End If
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine($"listening on 127.0.0.1:{port}")
        Do
            Dim client = listener.AcceptTcpClient()
            Dim session As New TdsSession(client, db)
            Dim worker As New Thread(AddressOf session.Run) With {.IsBackground = True}
            worker.Start()
        Loop
    End Function
End Module
