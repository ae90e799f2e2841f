' Stand-in for the load-cell weighing transmitter, not the instrument: it answers Modbus RTU
' functions 3, 6 and 16 for its own address on one end of a pty pair, keeps holding registers 0 to
' 67 as they are written, and prints one line for every request it serves. It does not weigh,
' tare or reset.
'
'   Device.exe PTY [WORD|FILE ...]   WORD is REG=VALUE or addr=N; a FILE holds such words, one a line.
Imports System.IO

Module Device
    Dim regs(67) As Integer
    Dim addr As Integer = 1

    Sub Main(ByVal args() As String)
        regs(0) = 23 * 256
        For Each a As String In args.Skip(1)
            If File.Exists(a) Then
                For Each l As String In File.ReadAllLines(a)
                    If l.Split("#"c)(0).Trim() <> "" Then Imposta(l.Split("#"c)(0).Trim())
                Next
            Else
                Imposta(a)
            End If
        Next
        Using pty As New FileStream(args(0), FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite, 1)
            Dim buf As New List(Of Byte), chunk(255) As Byte
            Console.WriteLine("address {0}, firmware {1}: listening", addr, regs(1))
            Do
                Dim n As Integer = pty.Read(chunk, 0, chunk.Length)
                If n = 0 Then Exit Do
                buf.AddRange(chunk.Take(n))
                Serve(buf, pty)
            Loop
        End Using
    End Sub

    Sub Imposta(ByVal w As String)
        Dim kv() As String = w.Split("="c)
        If kv(0) = "addr" Then addr = CInt(kv(1)) Else regs(CInt(kv(0))) = CInt(kv(1))
    End Sub

    Function Crc(ByVal f As IList(Of Byte), ByVal n As Integer) As Integer
        Dim c As Integer = &HFFFF
        For i As Integer = 0 To n - 1
            c = c Xor f(i)
            For b As Integer = 1 To 8
                c = If((c And 1) <> 0, (c >> 1) Xor &HA001, c >> 1)
            Next
        Next
        Return c
    End Function

    ''' Serves every whole request in buf; a byte that starts no valid frame is dropped.
    Sub Serve(ByVal buf As List(Of Byte), ByVal pty As Stream)
        Do While buf.Count >= 8
            Dim fn As Integer = buf(1)
            Dim len As Integer = If(fn = 16, 9 + buf(6), 8)
            If buf.Count < len Then Exit Sub
            Dim c As Integer = Crc(buf, len - 2)
            If (fn <> 3 AndAlso fn <> 6 AndAlso fn <> 16) OrElse buf(len - 2) <> (c And 255) OrElse buf(len - 1) <> (c >> 8) Then
                buf.RemoveAt(0)
                Continue Do
            End If
            Dim f() As Byte = buf.Take(len).ToArray()
            buf.RemoveRange(0, len)
            If f(0) <> addr Then Continue Do
            Dim start As Integer = f(2) * 256 + f(3)
            Dim count As Integer = If(fn = 6, 1, f(4) * 256 + f(5))
            Dim reply As New List(Of Byte) From {f(0), CByte(fn)}
            If count < 1 OrElse start + count - 1 > 67 Then
                reply(1) = CByte(fn Or &H80)
                reply.Add(2)
                Console.WriteLine("fn {0}: {1} x{2} out of range", fn, start, count)
            ElseIf fn = 3 Then
                reply.Add(CByte(2 * count))
                For r As Integer = start To start + count - 1
                    reply.Add(CByte(regs(r) >> 8))
                    reply.Add(CByte(regs(r) And 255))
                Next
                Console.WriteLine("fn 3: {0} x{1}", start, count)
            Else
                Dim vals As New List(Of String)
                For i As Integer = 0 To count - 1
                    Dim p As Integer = If(fn = 6, 4, 7 + 2 * i)
                    regs(start + i) = f(p) * 256 + f(p + 1)
                    vals.Add(String.Format("{0}={1}", start + i, regs(start + i)))
                Next
                reply.AddRange(f.Skip(2).Take(4))
                Console.WriteLine("fn {0}: {1}", fn, String.Join(" ", vals))
            End If
            c = Crc(reply, reply.Count)
            reply.Add(CByte(c And 255))
            reply.Add(CByte(c >> 8))
            pty.Write(reply.ToArray(), 0, reply.Count)
            pty.Flush()
        Loop
    End Sub
End Module
