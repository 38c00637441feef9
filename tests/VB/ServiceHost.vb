Imports System.Diagnostics
Imports System.Net
Imports System.Net.Sockets

''' <summary>
''' The fax service host (stubs/WebServiceHost) run from a copy in a temporary folder on a free port,
''' with the client's service URL pointed at it.
''' </summary>
Public Class ServiceHost
    Implements IDisposable

    Private proc As Process
    Public ReadOnly Dir As String

    Public Sub New(ByVal user As String, ByVal pwd As String, ByVal faxNum As String)
        Dim src As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../stubs/WebServiceHost/bin/Debug/net48"))
        Dir = Path.Combine(Path.GetTempPath(), "zrhost" & Guid.NewGuid.ToString("N"))
        CopyDir(src, Dir)
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim port As Integer = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        Dim cfg As String = Path.Combine(Dir, "WebServiceHost.exe.config")
        File.WriteAllText(cfg, File.ReadAllText(cfg).Replace("value=""8090""", "value=""" & port & """"))
        Run("adduser " & user & " " & pwd & " " & faxNum).WaitForExit()
        proc = Run("")
        UseService("http://127.0.0.1:" & port & "/YtFaxClientService.asmx")
        For i As Integer = 1 To 50
            If ZenroRel.basZenroRel.ServiceAnswers() Then Exit For
            Threading.Thread.Sleep(200)
        Next
    End Sub

    Private Function Run(ByVal args As String) As Process
        Dim psi As New ProcessStartInfo("mono", """" & Path.Combine(Dir, "WebServiceHost.exe") & """ " & args)
        psi.UseShellExecute = False
        psi.RedirectStandardOutput = True
        Return Process.Start(psi)
    End Function

    Private Shared Sub CopyDir(ByVal src As String, ByVal dst As String)
        Directory.CreateDirectory(dst)
        For Each f As String In Directory.GetFiles(src)
            File.Copy(f, Path.Combine(dst, Path.GetFileName(f)))
        Next
        For Each d As String In Directory.GetDirectories(src)
            CopyDir(d, Path.Combine(dst, Path.GetFileName(d)))
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If proc IsNot Nothing AndAlso Not proc.HasExited Then proc.Kill()
        Try
            Directory.Delete(Dir, True)
        Catch ex As Exception
        End Try
    End Sub
End Class
