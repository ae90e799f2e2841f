Imports System.IO.Ports

Namespace Global.Controlli

    ''' <summary>
    ''' Modbus RTU master over a clsSeriale. Every frame carries CRC-16/Modbus. A call gives an
    ''' empty array on an exception reply, or when after nRetry tries no reply came within Timeout
    ''' (ms) with a good CRC from Address.
    ''' </summary>
    Public Class clsModbus
        Public Address As Integer = 1
        Public Timeout As Integer = 1000
        Public nRetry As Integer = 1
        Private seriale As clsSeriale

        Public Sub Modbus_setSerial(ByVal s As clsSeriale)
            seriale = s
        End Sub

        ''' <summary>
        ''' Function 3: the unsigned 16-bit values of count registers from start.
        ''' </summary>
        Public Function Read_Holding_Registers(ByVal start As Integer, ByVal count As Integer) As Integer()
            Dim reply() As Byte = Transfer({3, start \ 256, start, count \ 256, count})
            Dim vals(count - 1) As Integer
            If reply.Length <> 5 + 2 * count Then Return New Integer(-1) {}
            For i As Integer = 0 To count - 1
                vals(i) = reply(3 + 2 * i) * 256 + reply(4 + 2 * i)
            Next
            Return vals
        End Function

        ''' <summary>
        ''' Function 6: the register and the value that the reply echoes.
        ''' </summary>
        Public Function Write_Single_Register(ByVal reg As Integer, ByVal value As Integer) As Integer()
            Return Campi(Transfer({6, reg \ 256, reg, value \ 256, value}))
        End Function

        ''' <summary>
        ''' Function 16 with the first count values: the start and the count that the reply gives.
        ''' </summary>
        Public Function Write_Multiple_Register(ByVal start As Integer, ByVal count As Integer, ByVal values() As Integer) As Integer()
            Dim pdu As New List(Of Integer) From {16, start \ 256, start, count \ 256, count, 2 * count}
            For i As Integer = 0 To count - 1
                pdu.Add(values(i) \ 256)
                pdu.Add(values(i))
            Next
            Return Campi(Transfer(pdu.ToArray()))
        End Function

        Private Function Campi(ByVal reply() As Byte) As Integer()
            If reply.Length <> 8 Then Return New Integer(-1) {}
            Return {reply(2) * 256 + reply(3), reply(4) * 256 + reply(5)}
        End Function

        ''' <summary>
        ''' CRC-16/Modbus of the first n bytes, low byte first on the line.
        ''' </summary>
        Public Shared Function CRC16(ByVal frame() As Byte, ByVal n As Integer) As Integer
            Dim crc As Integer = &HFFFF
            For i As Integer = 0 To n - 1
                crc = crc Xor frame(i)
                For b As Integer = 1 To 8
                    If (crc And 1) <> 0 Then crc = (crc >> 1) Xor &HA001 Else crc = crc >> 1
                Next
            Next
            Return crc
        End Function

        ''' <summary>
        ''' Sends Address, the PDU (each value's low byte) and the CRC; gives the whole reply frame,
        ''' or an empty array.
        ''' </summary>
        Private Function Transfer(ByVal pdu() As Integer) As Byte()
            Dim req(pdu.Length + 2) As Byte
            req(0) = CByte(Address And &HFF)
            For i As Integer = 0 To pdu.Length - 1
                req(i + 1) = CByte(pdu(i) And &HFF)
            Next
            Dim crc As Integer = CRC16(req, pdu.Length + 1)
            req(pdu.Length + 1) = CByte(crc And &HFF)
            req(pdu.Length + 2) = CByte(crc >> 8)

            For tent As Integer = 1 To Math.Max(1, nRetry)
                Dim port As SerialPort = seriale.Serial_Port()
                port.DiscardInBuffer()
                port.Write(req, 0, req.Length)
                Dim reply() As Byte = Risposta(port, req(1))
                If reply IsNot Nothing Then
                    If (reply(1) And &H80) <> 0 Then Exit For
                    Return reply
                End If
            Next
            Return New Byte(-1) {}
        End Function

        ''' <summary>
        ''' Reads one reply frame to function fn until Timeout runs out; Nothing when none came,
        ''' or when its address, function or CRC is wrong.
        ''' </summary>
        Private Function Risposta(ByVal port As SerialPort, ByVal fn As Byte) As Byte()
            Dim buf As New List(Of Byte)
            Dim attesi As Integer = 5
            Dim fine As Date = Date.Now.AddMilliseconds(Timeout)
            Try
                Do While buf.Count < attesi
                    Dim resto As Integer = CInt((fine - Date.Now).TotalMilliseconds)
                    If resto <= 0 Then Return Nothing
                    port.ReadTimeout = resto
                    buf.Add(CByte(port.ReadByte()))
                    If buf.Count = 3 AndAlso buf(1) = fn Then attesi = If(fn = 3, 5 + buf(2), 8)
                Loop
            Catch ex As TimeoutException
                Return Nothing
            End Try
            Dim frame() As Byte = buf.ToArray()
            Dim crc As Integer = CRC16(frame, frame.Length - 2)
            If frame(0) <> (Address And &HFF) OrElse (frame(1) And &H7F) <> fn OrElse
               frame(frame.Length - 2) <> (crc And &HFF) OrElse frame(frame.Length - 1) <> (crc >> 8) Then Return Nothing
            Return frame
        End Function
    End Class

End Namespace
