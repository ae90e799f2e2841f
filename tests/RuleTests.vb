''' <summary>
''' The rules the jobs rest on: Modbus framing, the INI file, and the packing of the registers.
''' </summary>
Public Class RuleTests

    ''' <summary>
    ''' The far end of a pty pair whose near end is /dev/ttyUSB0: each request read gets the next
    ''' reply given (Nothing: none).
    ''' </summary>
    Private Class Peer
        Implements IDisposable
        ''' <summary>
        ''' Each request is stored as its own byte array in the order read. The list is locked while
        ''' adding because the reading task runs on another thread.
        ''' </summary>
        Public ReadOnly Requests As New List(Of Byte())
        Private ReadOnly socat As Process
        Private ReadOnly pty As FileStream

        Sub New(ByVal ParamArray replies()() As Byte)
            Dim link As String = Path.Combine(Path.GetTempPath(), "qn-peer")
            ' A link left over from an earlier run is removed first; otherwise the wait loop below
            ' would stop at once on the stale link.
            If File.Exists(link) Then File.Delete(link)
            socat = Process.Start("socat", "pty,raw,echo=0,link=/dev/ttyUSB0 pty,raw,echo=0,link=" & link)
            Do Until File.Exists(link)
                Threading.Thread.Sleep(20)
            Loop
            ' A buffer size of 1 means each byte goes straight through the pty without waiting in
            ' a buffer.
            pty = New FileStream(link, FileMode.Open, FileAccess.Read, FileShare.ReadWrite, 1)
            Dim answer As New FileStream(link, FileMode.Open, FileAccess.Write, FileShare.ReadWrite, 1)
            Threading.Tasks.Task.Run(
                Sub()
                    ' The replies are used in order, one per request. When the list runs out, the
                    ' writing end is closed and later requests get no answer.
                    For Each reply As Byte() In replies
                        Dim req As New List(Of Byte)
                        ' A request is 8 bytes unless its function code is 16. For function 16,
                        ' byte 6 holds the data length, so a byte count of 4 gives 9 + 4 = 13
                        ' bytes. Until 7 bytes are in, the target stays 8, so byte 6 is never read
                        ' early.
                        Do Until req.Count = If(req.Count > 6 AndAlso req(1) = 16, 9 + req(6), 8)
                            req.Add(CByte(pty.ReadByte()))
                        Loop
                        SyncLock Requests : Requests.Add(req.ToArray()) : End SyncLock
                        ' A Nothing reply still records the request but writes nothing, so the
                        ' master runs into its timeout.
                        If reply IsNot Nothing Then
                            answer.Write(reply, 0, reply.Length)
                            answer.Flush()
                        End If
                    Next
                    answer.Dispose()
                End Sub)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            ' Closing the near end and ending socat also removes both pty links.
            pty.Dispose()
            socat.Kill()
            socat.WaitForExit()
        End Sub
    End Class

    ''' <summary>
    ''' Adds the CRC of the given bytes with the low byte first, the order a Modbus RTU frame uses.
    ''' </summary>
    Private Shared Function Framed(ByVal ParamArray b() As Byte) As Byte()
        Dim crc As Integer = clsModbus.CRC16(b, b.Length)
        Return b.Concat({CByte(crc And 255), CByte(crc >> 8)}).ToArray()
    End Function

    ''' <summary>
    ''' Opens the near end of the pty pair at 9600 baud and makes a Modbus master for slave address
    ''' 1, with a 300 ms timeout and the given retry count.
    ''' </summary>
    Private Shared Function Master(ByVal nRetry As Integer) As clsModbus
        Dim com As New clsSeriale
        com.Serial_Open("/dev/ttyUSB0", 9600, Parity.None, 8, StopBits.One, 100, Handshake.None)
        Dim rtu As New clsModbus With {.Address = 1, .Timeout = 300, .nRetry = nRetry}
        rtu.Modbus_setSerial(com)
        Return rtu
    End Function

    <Fact>
    Sub Modbus_FramesWithCrcAndRefusesBadReplies()
        ' Flipping one bit of a data byte makes the CRC check fail while the frame length stays
        ' right.
        Dim bad() As Byte = Framed(1, 3, 2, 0, 7)
        bad(5) = bad(5) Xor 1
        ' The replies in order are a good value, an exception reply (function 0x83), a bad CRC, a
        ' reply from address 2, and two silences. Each failed reply must give an empty result.
        Using p As New Peer(Framed(1, 3, 2, &H16, &HA), Framed(1, &H83, 2), bad, Framed(2, 3, 2, 0, 7), Nothing, Nothing)
            Dim rtu As clsModbus = Master(1)
            ' The reply bytes 0x16 and 0x0A make 0x16 * 256 + 0x0A = 5642.
            Assert.Equal({5642}, rtu.Read_Holding_Registers(0, 1))
            Assert.Equal(New Byte() {1, 3, 0, 0, 0, 1, &H84, &HA}, p.Requests(0))
            Assert.Empty(rtu.Read_Holding_Registers(99, 1))
            Assert.Empty(rtu.Read_Holding_Registers(0, 1))
            Assert.Empty(rtu.Read_Holding_Registers(0, 1))
            rtu.nRetry = 2
            Dim started As Date = Date.Now
            ' With two tries and no reply to either, the call must wait at least 2 * 300 ms. That
            ' brings the request total to 4 + 2 = 6.
            Assert.Empty(rtu.Read_Holding_Registers(0, 1))
            Assert.InRange((Date.Now - started).TotalMilliseconds, 600, 2000)
            Assert.Equal(6, p.Requests.Count)
        End Using
    End Sub

    <Fact>
    Sub Modbus_WritesGiveTheReplysFields()
        Using p As New Peer(Framed(1, 6, 0, 67, &HAB, &HAC), Framed(1, 16, 0, 43, 0, 2))
            Dim rtu As clsModbus = Master(1)
            ' The results come from the reply's fields: 0 and 67 give 67, and 0xAB and 0xAC give
            ' 43948. For the multiple write, the reply gives start 43 and count 2.
            Assert.Equal({67, 43948}, rtu.Write_Single_Register(67, 43948))
            Assert.Equal({43, 2}, rtu.Write_Multiple_Register(43, 2, {16256, 0, 99}))
        End Using
    End Sub

    <Fact>
    Sub Ini_GivesDefaultsForWhatIsMissingAndReplacesOnlyItsKey()
        ' The file sits in folders that do not exist yet, so the first read must give the default
        ' and the first write must create the path.
        Dim file As String = Path.Combine(Path.GetTempPath(), "qn-" & Guid.NewGuid().ToString("N"), "sub", "a.ini")
        Assert.Equal("def", INI_LEGGI(file, "S", "K", "def"))
        INI_SCRIVI(file, "S", "K", "1")
        INI_SCRIVI(file, "T", "K", "2")
        INI_SCRIVI(file, "S", "J", "3")
        ' Section and key are matched without regard to case, so writing s/k replaces S/K in place
        ' with the new spelling, leaving J and section T untouched.
        INI_SCRIVI(file, "s", "k", "4")
        Assert.Equal({"[S]", "k=4", "J=3", "[T]", "K=2"}, IO.File.ReadAllLines(file))
        Assert.Equal("4", INI_LEGGI(file, "S", "K", "def"))
        Assert.Equal("2", INI_LEGGI(file, "T", "K", "def"))
        ' A key missing from an existing section, or a section missing altogether, both give the
        ' default.
        Assert.Equal("def", INI_LEGGI(file, "T", "J", "def"))
        Assert.Equal("def", INI_LEGGI(file, "U", "K", "def"))
    End Sub

    ''' <summary>
    ''' Register 2 (polarity, FP order), 3-4 (address | parity, baud | delay) and 58 (resolution
    ''' flags) read from the instrument and sent back unchanged; floats low word first in FP L/H.
    ''' Known weight mode (66=239) keeps the polarity, which cell full scale mode forces bipolar.
    ''' </summary>
    <Fact>
    Sub Registers_AreReadAndSentBackPacked()
        ' Register 3 at 1282 = 0x0502 gives address 5 and parity index 2. Register 4 at 968 =
        ' 0x03C8 gives baud index 3 and delay 200. Registers 43 and 44 in FP L/H give 0x40200000,
        ' which is 2.5.
        Using d As New Device("2=257", "3=1282", "4=968", "58=34178", "43=0", "44=16416", "66=239"), w As New Wizard()
            Dim f As Procedura_guidata = w.F
            w.Connect()
            w.Click(f.btnModCfg)
            w.Click(f.btnLoadStrum)
            Assert.Equal({1, 1, 2, 3, 0, 1, 2}, {f.ComboBoxADCPolarity, f.ComboBoxFPConfig, f.ComboBoxNewParity, f.ComboBoxNewBaud,
                                                 f.ComboBoxHysteresis, f.ComboBoxNoNcOut, f.ComboBoxOutMode}.Select(Function(c) c.SelectedIndex))
            Assert.Equal({5D, 200D, 5000D, 2.5D}, {f.NumericUpDownModbusNewAddr.Value, f.NumericUpDownDelay.Value, f.NumericUpDownResolution.Value, f.SenseRatio.Value})
            w.Click(f.btnSendStrum)
            ' Sending straight after reading must give back the same words, so the unpacking and
            ' the packing must be exact inverses.
            Assert.Equal({257, 1282, 968, 34178, 0, 16416}, {2, 3, 4, 58, 43, 44}.Select(Function(r) d.Written(r)))
        End Using
        For Each fw As String In {"1009", "1008"}
            Using d As New Device("1=" & fw, "2=257", "66=239"), w As New Wizard()
                w.Connect()
                w.Click(w.F.btnModCfg)
                w.Click(w.F.btnLoadStrum)
                w.Click(w.F.btnSendStrum)
                ' With firmware 1009, register 2 must be written as 1; with firmware 1008, the
                ' expected value is -1.
                Assert.Equal(If(fw = "1009", 1, -1), d.Written(2))
            End Using
        Next
    End Sub

    <Fact>
    Sub ReadFromInstrument_OpensThePortWithTheChosenParity()
        Using d As New Device(), w As New Wizard()
            w.Connect()
            ' The parity is changed on the connection settings after connecting, and reading from
            ' the instrument must reopen the port with that parity.
            w.F.cmbModbusParity.SelectedIndex = 1
            w.Click(w.F.btnModCfg)
            w.Click(w.F.btnLoadStrum)
            Assert.Equal(Parity.Odd, CType(w.Field("mCom"), clsSeriale).Serial_Port().Parity)
        End Using
    End Sub

End Class
