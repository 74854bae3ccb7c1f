' Stand-in for the COM object WinHttp.WinHttpRequest.5.1 (Windows only): the members that MainForm.GoLogin
' calls late-bound, doing real, synchronous HTTP through System.Net. CreateObject finds it by its ProgId when
' WinHttp.dll lies beside the program.
Imports System.Net
Imports System.Runtime.InteropServices

<ProgId("WinHttp.WinHttpRequest.5.1")>
Public Class WinHttpRequest
    Private Const EnableRedirects As Integer = 6
    Private FollowRedirects As Boolean = True
    Private Method, Url As String
    Private Response As HttpWebResponse

    Public WriteOnly Property [Option](ByVal index As Integer) As Object
        Set(ByVal value As Object)
            If index = EnableRedirects Then FollowRedirects = CBool(value)
        End Set
    End Property

    Public Sub Open(ByVal method As String, ByVal url As String, Optional ByVal async As Boolean = False)
        Me.Method = method
        Me.Url = url
        Response = Nothing
    End Sub

    Public Sub Send()
        Dim Request As HttpWebRequest = CType(WebRequest.Create(Url), HttpWebRequest)
        Request.Method = Method
        Request.AllowAutoRedirect = FollowRedirects
        Try
            Response = CType(Request.GetResponse(), HttpWebResponse)
        Catch ex As WebException When ex.Response IsNot Nothing
            ' A 3xx or 4xx answer is a status to read.
            Response = CType(ex.Response, HttpWebResponse)
        End Try
        Response.Close()
    End Sub

    Public ReadOnly Property Status As Integer
        Get
            Return CInt(Response.StatusCode)
        End Get
    End Property

    Public ReadOnly Property StatusText As String
        Get
            Return Response.StatusDescription
        End Get
    End Property

    Public Function GetResponseHeader(ByVal name As String) As String
        Return Response.Headers(name)
    End Function
End Class
