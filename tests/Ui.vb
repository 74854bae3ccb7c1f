Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

' Forms are driven on the test's own thread, one test at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module Ui
    ' Runs the message loop for the given time, so that timers tick.
    Sub Pump(ByVal milliseconds As Integer)
        Dim Until As DateTime = DateTime.Now.AddMilliseconds(milliseconds)
        Do While DateTime.Now < Until
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
    End Sub

    ' Points appdata, where MainForm keeps its INI file, at a new empty folder; returns the file's path.
    Function NewAppData() As String
        Dim Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(Folder)
        Environment.SetEnvironmentVariable("appdata", Folder)
        Return Path.Combine(Folder, "telriria", "telriria.ini")
    End Function

    ' A portal stand-in of the test's own, with one account, and MainForm's two URL settings pointed at it.
    Function NewPortal(ByVal id As String, ByVal password As String) As Portal.Portal
        Dim Probe As New TcpListener(IPAddress.Loopback, 0)
        Probe.Start()
        Dim Port As Integer = CType(Probe.LocalEndpoint, IPEndPoint).Port
        Probe.Stop()
        Dim Server As New Portal.Portal(Port, New Dictionary(Of String, String) From {{id, password}})
        PointSettingsAt(Server.CheckUrl, Server.LoginUrl)
        Return Server
    End Function

    Sub PointSettingsAt(ByVal checkUrl As String, ByVal loginUrl As String)
        Dim Settings As System.Configuration.SettingsBase = GetType(MainForm).Assembly.GetType("taldavo.My.MySettings").GetProperty("Default").GetValue(Nothing)
        Settings("CheckURL") = checkUrl
        Settings("LoginURL") = loginUrl
    End Sub

    ' Runs action while answering each message box that opens; returns each box's caption with the form's
    ' status text at that moment.
    Function Answering(ByVal form As Form, ByVal answer As DialogResult, ByVal action As Action) As List(Of String)
        Dim Seen As New List(Of String)
        Using Watch As New Windows.Forms.Timer With {.Interval = 100}
            AddHandler Watch.Tick,
                Sub()
                    For Each Box As Form In Application.OpenForms.Cast(Of Form)().ToList()
                        If Box IsNot form AndAlso Box.Visible Then
                            Seen.Add(Box.Text & " / " & Find(Of StatusStrip)(form, "StatusStrip1").Items(0).Text)
                            Box.DialogResult = answer
                        End If
                    Next
                End Sub
            Watch.Start()
            action()
            Pump(300)
        End Using
        Return Seen
    End Function

    Function Find(Of T As Control)(ByVal form As Form, ByVal name As String) As T
        Return CType(form.Controls(name), T)
    End Function
End Module
