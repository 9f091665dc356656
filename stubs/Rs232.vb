' Stand-in for the outside Rs232 serial-port class: only the members the program calls.
' Mono's SerialPort cannot open a pseudo-terminal, so COM n is carried over TCP to
' 127.0.0.1 port 50000 + n, where the device stand-in (stubs/device) listens. Where nothing
' listens, Open throws, as for an absent COM port.
Imports System.Net.Sockets

Public Class Rs232

    Public Enum DataParity
        Parity_None
    End Enum

    Public Enum DataStopBit
        StopBit_1
    End Enum

    Private m_Client As TcpClient
    Private m_InputStream(0) As Byte

    ' Baud rate, data bits, parity, stop bits and buffer size mean nothing over TCP.
    Public Sub Open(ByVal Port As Integer, ByVal BaudRate As Integer, ByVal DataBit As Integer, ByVal Parity As DataParity, ByVal StopBit As DataStopBit, ByVal BufferSize As Integer)
        Close()
        m_Client = New TcpClient()
        m_Client.NoDelay = True
        m_Client.Connect("127.0.0.1", 50000 + Port)
    End Sub

    Public Sub Close()
        If Not m_Client Is Nothing Then
            m_Client.Close()
            m_Client = Nothing
        End If
    End Sub

    Public Sub Write(ByVal Buffer() As Byte)
        m_Client.GetStream().Write(Buffer, 0, Buffer.Length)
    End Sub

    ' Returns the number of bytes read into InputStream, or -1 when nothing is waiting.
    Public Function Read(ByVal Bytes As Integer) As Integer
        If m_Client.Available = 0 Then Return -1
        ReDim m_InputStream(Bytes - 1)
        Return m_Client.GetStream().Read(m_InputStream, 0, Bytes)
    End Function

    Public ReadOnly Property InputStream() As Byte()
        Get
            Return m_InputStream
        End Get
    End Property

End Class
