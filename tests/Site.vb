' Runs the leboncoin.fr stand-in on the http_proxy port with an ads file of its own, then stops it.
Public Class Site
    Implements IDisposable

    Public ReadOnly Ads As String = IO.Path.GetTempFileName()
    Private ReadOnly server As Process

    Public Sub New()
        Dim port = New Uri(Environment.GetEnvironmentVariable("http_proxy")).Port
        server = Process.Start(New ProcessStartInfo("mono", IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "site.exe") & " " & port & " " & Ads) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        server.StandardOutput.ReadLine()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        server.Kill()
        IO.File.Delete(Ads)
    End Sub
End Class
