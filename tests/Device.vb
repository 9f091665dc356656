Imports System.Diagnostics
Imports System.IO

' Starts the device stand-in (stubs/device) on COM n and stops it.
Friend Class Device
    Implements IDisposable

    Private ReadOnly process As Process

    Friend Sub New(ByVal port As Integer, ByVal ParamArray args() As String)
        Dim info As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Device.exe") & """ " & port & " " & String.Join(" ", args.Select(Function(a) """" & a & """")))
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        process = Process.Start(info)
        ' The first line says it is listening.
        process.StandardOutput.ReadLine()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not process.HasExited Then process.Kill()
        process.WaitForExit()
    End Sub

End Class
