Imports System.Diagnostics
Imports System.IO

Public Class StartTests
    <Fact>
    Sub ProgramStaysOpenAfterTheStatusTimerTicks()
        Dim Exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "taldavo.exe")
        Dim Info As New ProcessStartInfo("mono", """" & Exe & """") With {.UseShellExecute = False, .RedirectStandardError = True}
        Using Program As Process = Process.Start(Info)
            ' The built program runs under mono as its own process and must still be running after
            ' 3 seconds. Its standard error is read only if it ended.
            Dim Exited As Boolean = Program.WaitForExit(3000)
            If Not Exited Then Program.Kill()
            Assert.False(Exited, "taldavo.exe ended: " & If(Exited, Program.StandardError.ReadToEnd(), ""))
        End Using
    End Sub
End Class
