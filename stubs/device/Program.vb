' Stand-in for the battery charger / wattmeter on a COM port. It listens on 127.0.0.1 port
' 50000 + n for COM n, the mapping stubs/Rs232.vb uses, and serves one client at a time.
' Usage: Device.exe [n] update FILE
'        Device.exe [n] capture READINGS [interval ms]
Imports System.IO
Imports System.Net
Imports System.Net.Sockets

Module Program

    Function Main(ByVal args() As String) As Integer
        Dim port As Integer = 1
        Dim rest As New List(Of String)(args)
        If rest.Count > 0 AndAlso Integer.TryParse(rest(0), port) Then rest.RemoveAt(0) Else port = 1
        If rest.Count < 2 OrElse (rest(0) <> "update" AndAlso rest(0) <> "capture") Then
            Console.Error.WriteLine("usage: Device.exe [n] update FILE | Device.exe [n] capture READINGS [interval ms]")
            Return 2
        End If
        Dim interval As Integer = 1000
        If rest.Count > 2 Then interval = Integer.Parse(rest(2))

        Dim listener As New TcpListener(IPAddress.Loopback, 50000 + port)
        listener.Start()
        Console.WriteLine("COM" & port & " listening on 127.0.0.1:" & (50000 + port))
        Do
            Using client As TcpClient = listener.AcceptTcpClient()
                Try
                    If rest(0) = "update" Then
                        ServeUpdate(client.GetStream(), rest(1))
                    Else
                        ServeCapture(client, rest(1), interval)
                    End If
                Catch ex As IOException
                    ' The program closed the port; wait for the next one.
                End Try
            End Using
        Loop
    End Function

    ' Each block is two header bytes, the length's high then low byte, then that many bytes. The
    ' whole block is appended to the file and answered with XON (17).
    Sub ServeUpdate(ByVal stream As NetworkStream, ByVal file As String)
        Do
            Dim header() As Byte = ReadExactly(stream, 2)
            If header Is Nothing Then Return
            Dim body() As Byte = ReadExactly(stream, (CInt(header(0)) << 8) Or header(1))
            If body Is Nothing Then Return
            Using output As New FileStream(file, FileMode.Append)
                output.Write(header, 0, 2)
                output.Write(body, 0, body.Length)
            End Using
            stream.WriteByte(17)
        Loop
    End Sub

    ' Nothing when the program closes the port before the count is read.
    Function ReadExactly(ByVal stream As NetworkStream, ByVal count As Integer) As Byte()
        Dim buffer(count - 1) As Byte
        Dim done As Integer = 0
        While done < count
            Dim got As Integer = stream.Read(buffer, done, count - done)
            If got = 0 Then Return Nothing
            done += got
        End While
        Return buffer
    End Function

    ' Sends each reading as the device's serial line, one per interval, then waits for the
    ' program to close the port. A client that closes during the first pause (the port scan)
    ' gets nothing.
    Sub ServeCapture(ByVal client As TcpClient, ByVal readings As String, ByVal interval As Integer)
        Dim stream As NetworkStream = client.GetStream()
        Threading.Thread.Sleep(500)
        If client.Client.Poll(0, SelectMode.SelectRead) AndAlso client.Available = 0 Then Return
        For Each line As String In File.ReadAllLines(readings)
            If line.Trim() = "" Then Continue For
            Dim bytes() As Byte = Text.Encoding.ASCII.GetBytes(Chr(2) & Frame(line.Split(","c)))
            stream.Write(bytes, 0, bytes.Length)
            Threading.Thread.Sleep(interval)
        Next
        Dim rest(255) As Byte
        While stream.Read(rest, 0, rest.Length) > 0
        End While
    End Sub

    ' The type letter, then the fields in the fixed columns the program reads: 40 characters
    ' for a C line, 46 for a W line. The watt-hours field of a W line is left out.
    Function Frame(ByVal f() As String) As String
        If f(0) = "C" Then
            Return "C" & R(f(1), 5) & L(f(2), 8) & R(f(3), 5) & R(f(4), 4) & L(f(5), 1) & R(f(6), 4) & R(f(7), 4) &
                Time(f(8), f(9), f(10)) & " "
        End If
        Dim tail As String
        If f(9).Trim() = "[STORED]" Then tail = "[STORED]" Else tail = Time(f(9), f(10), f(11))
        Return "W" & R(f(1), 4) & L(f(2), 1) & L(f(3), 4) & R(f(4), 5) & L(f(5), 7) & R(f(6), 5) & R(f(7), 6) & R(f(8), 5) & tail & " "
    End Function

    Function Time(ByVal h As String, ByVal m As String, ByVal s As String) As String
        Return CInt(h).ToString("00") & ":" & CInt(m).ToString("00") & ":" & CInt(s).ToString("00")
    End Function

    ' Right-aligned in the width, for numbers.
    Function R(ByVal field As String, ByVal width As Integer) As String
        Return field.Trim().PadLeft(width).Substring(0, width)
    End Function

    ' Left-aligned in the width, for labels.
    Function L(ByVal field As String, ByVal width As Integer) As String
        Return field.PadRight(width).Substring(0, width)
    End Function

End Module
