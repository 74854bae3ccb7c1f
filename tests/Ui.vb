Imports System.IO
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

    Function Find(Of T As Control)(ByVal form As Form, ByVal name As String) As T
        Return CType(form.Controls(name), T)
    End Function
End Module
