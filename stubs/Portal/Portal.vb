' Stand-in for the connectivity-check server and the captive portal behind MainForm.GoLogin's two URLs:
' an HTTP server on 127.0.0.1. The check URL answers 302 to the login URL with NASip and NASpo until the
' client has logged in, then 200; the login URL without a user name is the login page (200), with a known
' account it logs the client in (200), else 401.
' Usage: Portal.exe <port> <ID>:<password> [<ID>:<password> ...]
Imports System.Net
Imports System.Threading

Public Class Portal
    Implements IDisposable

    Public ReadOnly CheckUrl, LoginUrl As String
    Public ReadOnly LoggedIn As New HashSet(Of String) ' client addresses
    Private ReadOnly Port As Integer
    Private ReadOnly Accounts As Dictionary(Of String, String)
    Private ReadOnly Listener As New HttpListener()

    Public Sub New(ByVal port As Integer, ByVal accounts As Dictionary(Of String, String))
        Me.Port = port
        Me.Accounts = accounts
        CheckUrl = "http://127.0.0.1:" & port & "/"
        LoginUrl = CheckUrl & "login"
        Listener.Prefixes.Add(CheckUrl)
        Listener.Start()
        Dim Server As New Thread(AddressOf Serve) With {.IsBackground = True}
        Server.Start()
    End Sub

    Private Sub Serve()
        Do
            Dim Context As HttpListenerContext
            Try
                Context = Listener.GetContext()
            Catch ex As Exception When TypeOf ex Is HttpListenerException OrElse TypeOf ex Is ObjectDisposedException
                Return ' closed
            End Try
            Answer(Context.Request, Context.Response)
        Loop
    End Sub

    Private Sub Answer(ByVal request As HttpListenerRequest, ByVal response As HttpListenerResponse)
        Dim Client As String = request.RemoteEndPoint.Address.ToString()
        Dim Query = request.QueryString
        Dim Password As String = Nothing
        SyncLock LoggedIn
            If request.Url.AbsolutePath = "/login" Then
                If Query("username") Is Nothing Then
                    response.StatusCode = 200 ' the login page
                ElseIf Query("NASip") = "127.0.0.1" AndAlso Query("NASpo") = CStr(Port) _
                   AndAlso Accounts.TryGetValue(Query("username"), Password) AndAlso Password = Query("password") Then
                    LoggedIn.Add(Client)
                    response.StatusCode = 200
                Else
                    response.StatusCode = 401
                End If
            ElseIf LoggedIn.Contains(Client) Then
                response.StatusCode = 200
            Else
                response.StatusCode = 302
                response.RedirectLocation = LoginUrl & "?NASip=127.0.0.1&NASpo=" & Port
            End If
        End SyncLock
        response.Close()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Listener.Close()
    End Sub

    Public Shared Sub Main(ByVal args() As String)
        Dim Accounts As New Dictionary(Of String, String)
        For Each Account As String In args.Skip(1)
            Dim Parts() As String = Account.Split(New Char() {":"c}, 2)
            Accounts(Parts(0)) = Parts(1)
        Next
        Dim Server As New Portal(CInt(args(0)), Accounts)
        Console.WriteLine("check URL " & Server.CheckUrl & ", login URL " & Server.LoginUrl)
        Thread.Sleep(Timeout.Infinite)
    End Sub
End Class
