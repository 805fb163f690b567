' Stand-in for Microsoft SQL Server (a small TDS listener over SQLite) for running this program on Linux.
' Accepts TDS connections on 127.0.0.1 and serves each one on its own thread.

Public Class TdsServer
    Implements IDisposable

    Private ReadOnly _port As Integer
    Private ReadOnly _databaseFile As String
    Private ReadOnly _scripts As String()
    Private ReadOnly _gate As New Object()
    Private ReadOnly _clients As New List(Of TcpClient)
    Private _listener As TcpListener

    ''' <summary>Port 0 picks a free loopback port; the scripts run only when the database file is new.</summary>
    Public Sub New(port As Integer, databaseFile As String, ParamArray scripts As String())
        _port = port
        _databaseFile = Path.GetFullPath(databaseFile)
        _scripts = If(scripts, New String() {})
    End Sub

    Public ReadOnly Property Port As Integer
        Get
            If _listener Is Nothing Then Return _port
            Return CType(_listener.LocalEndpoint, IPEndPoint).Port
        End Get
    End Property

    Public Sub Start()
        If Not File.Exists(_databaseFile) Then CreateDatabase()
        ' Listens on the loopback address only, so other machines cannot connect, unlike SQL
        ' Server, which can listen on every configured interface.
        _listener = New TcpListener(IPAddress.Loopback, _port)
        _listener.Start()
        Dim accepter As New Thread(AddressOf AcceptLoop)
        accepter.IsBackground = True
        accepter.Start()
    End Sub

    Public Sub [Stop]()
        If _listener IsNot Nothing Then _listener.Stop()
        SyncLock _clients
            For Each client In _clients
                client.Close()
            Next
            _clients.Clear()
        End SyncLock
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        [Stop]()
    End Sub

    Friend Function OpenDatabase() As SqliteConnection
        Dim connection As New SqliteConnection("Data Source=" & _databaseFile)
        connection.Open()
        Return connection
    End Function

    Private Sub CreateDatabase()
        Dim folder = Path.GetDirectoryName(_databaseFile)
        If folder <> "" Then Directory.CreateDirectory(folder)
        Using connection = OpenDatabase()
            For Each script In _scripts
                For Each statement In SqlText.Split(File.ReadAllText(script))
                    Using command As New SqliteCommand(statement, connection)
                        command.ExecuteNonQuery()
                    End Using
                Next
            Next
        End Using
    End Sub

    Private Sub AcceptLoop()
        Do
            Dim client As TcpClient
            Try
                client = _listener.AcceptTcpClient()
            Catch ex As Exception
                Return
            End Try
            SyncLock _clients
                _clients.Add(client)
            End SyncLock
            ' All sessions share one lock, so their batches run one at a time, where SQL Server
            ' runs the requests of different sessions concurrently.
            Dim session As New TdsSession(client, Me, _gate)
            Dim worker As New Thread(Sub()
                                         session.Run()
                                         SyncLock _clients
                                             _clients.Remove(client)
                                         End SyncLock
                                     End Sub)
            worker.IsBackground = True
            worker.Start()
        Loop
    End Sub

End Class
