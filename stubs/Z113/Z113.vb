' Stand-in for the Z113 instrument, a device this machine lacks: a Modbus RTU slave at address 1
' (or N, with the option address=N) on a serial port (the device side of the socat pair that
' stubs/z113-line makes). It holds registers 0-199 in memory: register 0 is 22784 (89 x 256),
' register 1 the firmware, 2700.
' Function 03 answers from the table, function 16 stores and echoes; another address gets no
' answer, a frame with a bad CRC is ignored, another function or a register beyond 199 gets an
' exception answer. It does nothing else of the instrument.
'
' Z113.exe <port> [address=N | register=value | register=fvalue] ...
'   register=value sets one register; register=fvalue sets the register and the next one to a
'   float, high word first (e.g. 133=f25.5).
Imports System.IO.Ports
Imports System.Threading

Public Module Strumento

    Public ReadOnly Registri(199) As Integer
    Private indirizzo As Integer
    Private porta As SerialPort
    Private servitore As Thread
    Private attivo As Boolean

    Sub Main(ByVal args() As String)
        Avvia(args(0), args.Skip(1).ToArray())
        servitore.Join()
    End Sub

    ''' <summary>Sets the registers from the options and answers on the port until Ferma.</summary>
    Public Sub Avvia(ByVal nomePorta As String, ByVal opzioni() As String)
        Array.Clear(Registri, 0, Registri.Length)
        Registri(0) = 89 * 256
        Registri(1) = 2700
        indirizzo = 1
        For Each opzione As String In opzioni
            Dim valore As String = opzione.Split("="c)(1)
            If opzione.StartsWith("address=") Then
                indirizzo = CInt(valore)
                Continue For
            End If
            Dim registro As Integer = CInt(opzione.Split("="c)(0))
            If valore.StartsWith("f") Then
                Dim b() As Byte = BitConverter.GetBytes(Single.Parse(valore.Substring(1), Globalization.CultureInfo.InvariantCulture))
                Registri(registro) = b(3) * 256 + b(2)
                Registri(registro + 1) = b(1) * 256 + b(0)
            Else
                Registri(registro) = CInt(valore)
            End If
        Next
        porta = New SerialPort(nomePorta, 9600, Parity.None, 8, StopBits.One) With {.ReadTimeout = 20}
        porta.Open()
        ' What the program sent while no instrument listened is not a request to this one.
        porta.DiscardInBuffer()
        attivo = True
        servitore = New Thread(AddressOf Servi) With {.IsBackground = True}
        servitore.Start()
    End Sub

    Public Sub Ferma()
        attivo = False
        servitore.Join()
        porta.Close()
    End Sub

    ' A frame ends when the line stays silent for the read timeout.
    Private Sub Servi()
        Dim trama As New List(Of Byte)
        Dim buffer(255) As Byte
        While attivo
            Try
                trama.AddRange(buffer.Take(porta.Read(buffer, 0, buffer.Length)))
            Catch ex As TimeoutException
                If trama.Count > 0 Then Rispondi(trama.ToArray())
                trama.Clear()
            End Try
        End While
    End Sub

    Private Sub Rispondi(ByVal t() As Byte)
        If t.Length < 8 OrElse t(0) <> indirizzo OrElse Not Crc(t.Take(t.Length - 2)).SequenceEqual(t.Skip(t.Length - 2)) Then Return
        Dim inizio As Integer = t(2) * 256 + t(3)
        Dim quanti As Integer = t(4) * 256 + t(5)
        Dim risposta As New List(Of Byte) From {CByte(indirizzo), t(1)}
        If (t(1) <> 3 AndAlso t(1) <> 16) OrElse inizio + quanti > Registri.Length Then
            risposta(1) = t(1) Or &H80
            risposta.Add(If(t(1) = 3 OrElse t(1) = 16, 2, 1))
        ElseIf t(1) = 3 Then
            risposta.Add(2 * quanti)
            For r As Integer = inizio To inizio + quanti - 1
                risposta.AddRange({CByte(Registri(r) >> 8), CByte(Registri(r) And 255)})
            Next
        Else
            For i As Integer = 0 To quanti - 1
                Registri(inizio + i) = t(7 + 2 * i) * 256 + t(8 + 2 * i)
            Next
            risposta.AddRange(t.Skip(2).Take(4))
        End If
        risposta.AddRange(Crc(risposta))
        porta.Write(risposta.ToArray(), 0, risposta.Count)
    End Sub

    Private Function Crc(ByVal dati As IEnumerable(Of Byte)) As Byte()
        Dim c As UInteger = &HFFFFUI
        For Each b As Byte In dati
            c = c Xor b
            For i As Integer = 1 To 8
                c = If((c And 1UI) = 1UI, (c >> 1) Xor &HA001UI, c >> 1)
            Next
        Next
        Return {CByte(c And 255), CByte(c >> 8)}
    End Function

End Module
