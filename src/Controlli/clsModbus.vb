Namespace Global.Controlli

    ''' <summary>
    ''' Modbus RTU master on a clsSeriale: read holding registers (03) and write multiple
    ''' registers (16). Registers are 0-based addresses. A request is tried nRetry times; an
    ''' answer that does not come within Timeout ms, fails the CRC, comes from another address or
    ''' function, or is an exception answer is a failed attempt, and after the last one the
    ''' functions return an empty array.
    ''' </summary>
    Public Class clsModbus

        Public Address As Integer = 1
        Public Timeout As Integer = 1000
        Public nRetry As Integer = 1

        Private serial As clsSeriale

        Public Sub Modbus_setSerial(ByVal s As clsSeriale)
            serial = s
        End Sub

        ''' <summary>The values (0-65535) of count registers from start, or an empty array.</summary>
        Public Function Read_Holding_Registers(ByVal start As Integer, ByVal count As Integer) As Int32()
            Dim answer() As Byte = Request(New Byte() {Address, 3, start \ 256, start Mod 256, count \ 256, count Mod 256}, 5 + 2 * count)
            If answer.Length = 0 Then Return New Int32() {}
            Dim values(count - 1) As Int32
            For i As Integer = 0 To values.Length - 1
                values(i) = answer(3 + 2 * i) * 256 + answer(4 + 2 * i)
            Next
            Return values
        End Function

        ''' <summary>
        ''' Writes the first count values from start; returns the start and count the slave echoes,
        ''' or an empty array.
        ''' </summary>
        Public Function Write_Multiple_Register(ByVal start As Integer, ByVal count As Integer, ByVal values() As Int32) As Int32()
            Dim frame As New List(Of Byte) From {Address, 16, start \ 256, start Mod 256, count \ 256, count Mod 256, 2 * count}
            For i As Integer = 0 To count - 1
                frame.Add(values(i) \ 256)
                frame.Add(values(i) Mod 256)
            Next
            Dim answer() As Byte = Request(frame.ToArray(), 8)
            If answer.Length = 0 Then Return New Int32() {}
            Return New Int32() {answer(2) * 256 + answer(3), answer(4) * 256 + answer(5)}
        End Function

        ' Sends the frame with its CRC and returns the first answer of the expected length from the
        ' same address and function with a good CRC, or an empty array after nRetry attempts.
        Private Function Request(ByVal frame() As Byte, ByVal length As Integer) As Byte()
            Dim crc As Integer = Crc16(frame, frame.Length)
            Dim message() As Byte = frame.Concat(New Byte() {crc Mod 256, crc \ 256}).ToArray()
            For attempt As Integer = 1 To nRetry
                serial.Serial_Write(message)
                Dim answer() As Byte = serial.Serial_Read(length, Timeout)
                If answer.Length = length AndAlso answer(0) = frame(0) AndAlso answer(1) = frame(1) AndAlso _
                    Crc16(answer, length - 2) = answer(length - 2) + answer(length - 1) * 256 Then
                    Return answer
                End If
            Next
            Return New Byte() {}
        End Function

        ' Modbus CRC-16 (polynomial A001, start FFFF) of the first length bytes; its low byte is
        ' sent first.
        Private Shared Function Crc16(ByVal data() As Byte, ByVal length As Integer) As Integer
            Dim crc As Integer = &HFFFF
            For i As Integer = 0 To length - 1
                crc = crc Xor data(i)
                For b As Integer = 1 To 8
                    If (crc And 1) <> 0 Then
                        crc = (crc >> 1) Xor &HA001
                    Else
                        crc = crc >> 1
                    End If
                Next
            Next
            Return crc
        End Function

    End Class

End Namespace
