Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

''' <summary>
''' Keeps uMark Professional to one running instance. The first start listens on a loopback port
''' and raises StartUpEvent with NewInstance True; a later start hands its arguments to that port
''' and returns, and the first instance raises StartUpEvent again with them and NewInstance False.
''' </summary>
Public Class SingleInstanceHandler
    Public Delegate Sub StartUpEventHandler(ByVal sender As Object, ByVal e As StartUpEventArgs)
    Public Event StartUpEvent As StartUpEventHandler

    Public Port As Integer = 47315
    Private Listener As TcpListener

    Public Sub Run(ByVal args() As String)
        Try
            Dim Client As New TcpClient
            Client.Connect(IPAddress.Loopback, Port)
            Dim Writer As New StreamWriter(Client.GetStream())
            Writer.Write(String.Join(vbLf, args))
            Writer.Close()
            Client.Close()
            Exit Sub
        Catch ex As SocketException
            ' Nothing listens: this is the first instance.
        End Try
        Listener = New TcpListener(IPAddress.Loopback, Port)
        Listener.Start()
        Dim ListenThread As New Thread(AddressOf Listen)
        ListenThread.IsBackground = True
        ListenThread.Start()
        RaiseEvent StartUpEvent(Me, New StartUpEventArgs(args, True))
        Listener.Stop()
    End Sub

    Private Sub Listen()
        Try
            Do
                Dim Client As TcpClient = Listener.AcceptTcpClient()
                Dim Reader As New StreamReader(Client.GetStream())
                Dim Text As String = Reader.ReadToEnd()
                Client.Close()
                RaiseEvent StartUpEvent(Me, New StartUpEventArgs(Text.Split(New String() {vbLf}, StringSplitOptions.RemoveEmptyEntries), False))
            Loop
        Catch ex As SocketException
            ' Listener.Stop at the end of Run ends the wait.
        End Try
    End Sub
End Class

Public Class StartUpEventArgs
    Inherits EventArgs
    Public ReadOnly Args() As String
    Public ReadOnly NewInstance As Boolean

    Public Sub New(ByVal Args() As String, ByVal NewInstance As Boolean)
        Me.Args = Args
        Me.NewInstance = NewInstance
    End Sub
End Class
