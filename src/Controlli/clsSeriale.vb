Imports System.IO.Ports

Namespace Global.Controlli

    ''' <summary>
    ''' One serial port at a time. The settings of the last Serial_Open are kept, so a write on a
    ''' closed port opens that port again with the same settings.
    ''' </summary>
    Public Class clsSeriale

        Private port As SerialPort

        ''' <summary>The names of this machine's serial ports.</summary>
        Public Function Get_Serial() As String()
            Return SerialPort.GetPortNames()
        End Function

        Public Sub Serial_Open(ByVal name As String, ByVal baud As Integer, ByVal parity As Parity, ByVal dataBits As Integer, ByVal stopBits As StopBits, ByVal readTimeout As Integer, ByVal handshake As Handshake)
            Serial_Close()
            port = New SerialPort(name, baud, parity, dataBits, stopBits)
            port.ReadTimeout = readTimeout
            port.Handshake = handshake
            port.Open()
        End Sub

        Public ReadOnly Property Serial_isOpen As Boolean
            Get
                Return port IsNot Nothing AndAlso port.IsOpen
            End Get
        End Property

        Public Sub Serial_Close()
            If Serial_isOpen Then port.Close()
        End Sub

        ''' <summary>
        ''' Drops what is waiting from an earlier answer and sends data, reopening the last port
        ''' when it is closed.
        ''' </summary>
        Public Sub Serial_Write(ByVal data() As Byte)
            If Not Serial_isOpen Then port.Open()
            port.DiscardInBuffer()
            port.Write(data, 0, data.Length)
        End Sub

        ''' <summary>
        ''' Reads until count bytes have come or timeout milliseconds have passed, and returns the
        ''' bytes that came.
        ''' </summary>
        Public Function Serial_Read(ByVal count As Integer, ByVal timeout As Integer) As Byte()
            Dim data(count - 1) As Byte
            Dim n As Integer = 0
            Dim deadline As Long = Environment.TickCount + timeout
            While n < count AndAlso deadline > Environment.TickCount
                port.ReadTimeout = CInt(deadline - Environment.TickCount)
                Try
                    n += port.Read(data, n, count - n)
                Catch ex As TimeoutException
                    Exit While
                End Try
            End While
            ReDim Preserve data(n - 1)
            Return data
        End Function

    End Class

End Namespace
