' Reads a device's configuration and live values over Modbus RTU and handles the wizard form's
' general settings. receiveModbus and the Timer4 tick each open the serial port with the COM, baud
' and parity chosen on the form, attach it to the Modbus client mRtu and unpack holding registers
' into controls. receiveModbus fills the editable setup controls, while the tick refreshes
' read-only live values and status LEDs. The shared field stato holds the current wizard step:
' handlers set it before calling nuovaTab, and showHelp uses it to pick a help topic. The
' constructor sets the thread culture from the ini file before building the controls, and other
' handlers cover the working folder, help, closing and an update check.
Imports System.ComponentModel
Imports System.Threading
Imports System.IO
Imports System.IO.Ports
Imports Controlli
Imports System.Xml

Partial Public Class Procedura_guidata
    Inherits System.Windows.Forms.Form

    'Variabili Globali
    Dim mCom As New clsSeriale
    ''' <summary>
    ''' Modbus client that uses mCom as its transport once Modbus_setSerial is called, so the port
    ''' must be open first.
    ''' </summary>
    Dim mRtu As New clsModbus
    Dim tabs() As TabPage = {}
    ''' <summary>
    ''' Current wizard step number; showHelp also uses it as the help-topic key.
    ''' </summary>
    Dim stato As Integer = 0
    Dim defaultBaudRateIndex As Integer = 4
    Dim lastBaudRateIndex As Integer = 4
    ''' <summary>
    ''' Full path of the ini file, built in the constructor before any INI_LEGGI call uses it.
    ''' </summary>
    Dim inifile As String
    ''' <summary>
    ''' Compared with 1008 and 2911 in receiveModbus to decide which fields of the condition
    ''' register are read.
    ''' </summary>
    Dim fw As Integer
    Dim ricautComs() As String = {}
    Dim ricautIndCom, ricautAddr, ricautBaud, ricautParity As Integer
    ''' <summary>
    ''' Returns True only if every register read succeeds. An empty reply or an exception goes
    ''' through rcvModbusError, which closes the port and shows the error, so callers only need to
    ''' check the result.
    ''' </summary>
    Private Function receiveModbus() As Boolean
        Try
            ' Closes any port left open so that it can be reopened with the current settings.
            If mCom.Serial_isOpen Then mCom.Serial_Close()

            ' Keeps the baud item's text up to its first space, e.g. "19200 bps" gives "19200". An
            ' item with no space makes Substring throw, and the Catch handles it.
            Dim str As String = cmbModbusBaud.Items(cmbModbusBaud.SelectedIndex)
            str = str.Substring(0, str.IndexOf(" "))
            Dim mParity As System.IO.Ports.Parity
            ' Parity index 0 is None and 2 is Even; index 1 and any other index give Odd.
            If cmbModbusParity.SelectedIndex = 0 Then

                mParity = Parity.None
            ElseIf cmbModbusParity.SelectedIndex = 2 Then
                mParity = Parity.Even
            Else
                mParity = Parity.Odd
            End If

            ' Opens the port with 8 data bits, one stop bit and no handshake.
            mCom.Serial_Open(cmbModbusCom.Items(cmbModbusCom.SelectedIndex), CInt(str), mParity, 8, StopBits.One, 300, Handshake.None)

            'Modbus init
            mRtu.Modbus_setSerial(mCom)
            ' Each read is retried up to three times at the address shown on the form.
            mRtu.nRetry = 3
            mRtu.Address = CInt(numModbusAddr.Value)
            mRtu.Timeout = 300

            ' The timeout is raised to 600 before the first read.
            Dim vals() As Integer = {}
            'Read condition register
            mRtu.Timeout = 600
            ' Firmware above 1008 and below 2911 reads only the polarity bit and forces FP config
            ' to 0. At 1008 or below the condition register is not read at all.
            If fw > 1008 And fw < 2911 Then
                vals = mRtu.Read_Holding_Registers(2, 1)
                If vals.Length = 0 Then
                    rcvModbusError(Nothing)
                    Return False
                End If
                ' Bit 0 of register 2 gives the combo index directly (0 or 1).
                ComboBoxADCPolarity.SelectedIndex = vals(0) And (1)
                ComboBoxFPConfig.SelectedIndex = 0
            ElseIf fw >= 2911 Then
                vals = mRtu.Read_Holding_Registers(2, 1)
                If vals.Length = 0 Then
                    rcvModbusError(Nothing)
                    Return False
                End If
                ComboBoxADCPolarity.SelectedIndex = vals(0) And (1)
                ' Bit 8 gives index 0 or 1. For example, 0x0101 sets polarity 1 and FP config 1.
                ComboBoxFPConfig.SelectedIndex = (vals(0) And 256) / 256
            End If

            'Read Modbus Line
            vals = mRtu.Read_Holding_Registers(3, 2)
            If vals.Length = 0 Then
                rcvModbusError(Nothing)
                Return False
            End If
            ' Register 3 packs the address in its high byte and the parity index in its low byte.
            ' For example, 0x0A02 gives address 10 and parity index 2.
            NumericUpDownModbusNewAddr.Value = vals(0) \ 256
            ComboBoxNewParity.SelectedIndex = vals(0) And 255
            ' Register 4 packs the baud index in its high byte and the response delay in its low
            ' byte.
            ComboBoxNewBaud.SelectedIndex = vals(1) \ 256
            NumericUpDownDelay.Value = vals(1) And 255

            'Read Fixed Parameters (setup parameters)
            ' Registers 43..56 hold seven 32-bit floats, two registers each, at offsets 0, 2, ...
            ' 12. Register 47 (offset 4) is the known weight, which the live reading also reads on
            ' its own.
            vals = mRtu.Read_Holding_Registers(43, 14)
            If vals.Length = 0 Then
                rcvModbusError(Nothing)
                Return False
            End If

            ' A Decimal, because NumericUpDown.Value takes one.
            Dim fval As Decimal

            ' Each float is clamped into its control's range before assignment, because setting
            ' Value out of range throws. For example, with Maximum 100 a read of 250 becomes 100.
            fval = getFloat(vals, 0)
            If fval <= SenseRatio.Maximum And fval >= SenseRatio.Minimum Then
                SenseRatio.Value = fval
            ElseIf fval > SenseRatio.Maximum Then
                SenseRatio.Value = SenseRatio.Maximum
            ElseIf fval < SenseRatio.Minimum Then
                SenseRatio.Value = SenseRatio.Minimum
            End If

            fval = getFloat(vals, 2)
            If fval <= CellFullScale.Maximum And fval >= CellFullScale.Minimum Then
                CellFullScale.Value = fval
            ElseIf fval > CellFullScale.Maximum Then
                CellFullScale.Value = CellFullScale.Maximum
            ElseIf fval < CellFullScale.Minimum Then
                CellFullScale.Value = CellFullScale.Minimum
            End If

            fval = getFloat(vals, 4)
            If fval <= KnownWeight.Maximum And fval >= KnownWeight.Minimum Then
                KnownWeight.Value = fval
            ElseIf fval > KnownWeight.Maximum Then
                KnownWeight.Value = KnownWeight.Maximum
            ElseIf fval < KnownWeight.Minimum Then
                KnownWeight.Value = KnownWeight.Minimum
            End If

            fval = getFloat(vals, 6)
            If fval <= MaxOutWeight.Maximum And fval >= MaxOutWeight.Minimum Then
                MaxOutWeight.Value = fval
            ElseIf fval > MaxOutWeight.Maximum Then
                MaxOutWeight.Value = MaxOutWeight.Maximum
            ElseIf fval < MaxOutWeight.Minimum Then
                MaxOutWeight.Value = MaxOutWeight.Minimum
            End If

            fval = getFloat(vals, 8)
            If fval <= MinOutWeight.Maximum And fval >= MinOutWeight.Minimum Then
                MinOutWeight.Value = fval
            ElseIf fval > MinOutWeight.Maximum Then
                MinOutWeight.Value = MinOutWeight.Maximum
            ElseIf fval < MinOutWeight.Minimum Then
                MinOutWeight.Value = MinOutWeight.Minimum
            End If

            fval = getFloat(vals, 10)
            If fval <= Threshold.Maximum And fval >= Threshold.Minimum Then
                Threshold.Value = fval
            ElseIf fval > Threshold.Maximum Then
                Threshold.Value = Threshold.Maximum
            ElseIf fval < Threshold.Minimum Then
                Threshold.Value = Threshold.Minimum
            End If

            fval = getFloat(vals, 12)
            If fval <= DWeight.Maximum And fval >= DWeight.Minimum Then
                DWeight.Value = fval
            ElseIf fval > DWeight.Maximum Then
                DWeight.Value = DWeight.Maximum
            ElseIf fval < DWeight.Minimum Then
                DWeight.Value = DWeight.Minimum
            End If

            ' Registers 57 to 60 hold the delta time, the output flags, the ADC speed code and the
            ' sample count.
            vals = mRtu.Read_Holding_Registers(57, 4)
            If vals.Length = 0 Then
                rcvModbusError(Nothing)
                Return False
            End If

            ' Register 57 is a plain integer, clamped like the floats.
            fval = vals(0)
            If fval <= DTime.Maximum And fval >= DTime.Minimum Then
                DTime.Value = fval
            ElseIf fval > DTime.Maximum Then
                DTime.Value = DTime.Maximum
            ElseIf fval < DTime.Minimum Then
                DTime.Value = DTime.Minimum
            End If

            ' In register 58, a set bit 15 selects hysteresis index 0; otherwise it is index 1.
            If (vals(1) And &H8000) Then 'bit 15
                ComboBoxHysteresis.SelectedIndex = 0
            Else
                ComboBoxHysteresis.SelectedIndex = 1
            End If

            ' Bits 8 to 14 are scaled by 1000. For example, 0x0300 gives 3, shown as 3000.
            NumericUpDownResolution.Value = CDec(((vals(1) And &H7F00) / 256) * 1000)

            ' Bit 7 set selects NO/NC index 1.
            If (vals(1) And &H80) Then 'bit 7
                ComboBoxNoNcOut.SelectedIndex = 1
            Else
                ComboBoxNoNcOut.SelectedIndex = 0
            End If

            ' Bits 0 to 6 are the output mode; values above 3 fall back to 0, e.g. 5 gives 0.
            Dim mode As Integer = vals(1) And &H7F
            ComboBoxOutMode.SelectedIndex = IIf(mode > 3, 0, mode)

            ' Seven exact codes in register 59 map to indices 0 to 6, and any other value maps to
            ' 7.
            If vals(2) = 27 Then
                ComboBoxADCSpeed.SelectedIndex = 0
            ElseIf vals(2) = 55 Then
                ComboBoxADCSpeed.SelectedIndex = 1
            ElseIf vals(2) = 82 Then
                ComboBoxADCSpeed.SelectedIndex = 2
            ElseIf vals(2) = 109 Then
                ComboBoxADCSpeed.SelectedIndex = 3
            ElseIf vals(2) = 155 Then
                ComboBoxADCSpeed.SelectedIndex = 4
            ElseIf vals(2) = 183 Then
                ComboBoxADCSpeed.SelectedIndex = 5
            ElseIf vals(2) = 210 Then
                ComboBoxADCSpeed.SelectedIndex = 6
            Else
                ComboBoxADCSpeed.SelectedIndex = 7
            End If

            ' Only the low 7 bits of register 60 count as the sample number, so the value is at
            ' most 127 before clamping.
            fval = vals(3) And &H7F
            If fval <= SampleNr.Maximum And fval >= SampleNr.Minimum Then
                SampleNr.Value = fval
            ElseIf fval > SampleNr.Maximum Then
                SampleNr.Value = SampleNr.Maximum
            ElseIf fval < SampleNr.Minimum Then
                SampleNr.Value = SampleNr.Minimum
            End If

            ' The progress bar jumps through its steps to 100 once the setup registers are
            ' decoded.
            pBar2.Value = 10
            pBar2.Value = 50
            pBar2.Value = 90
            pBar2.Value = 100
            mCom.Serial_Close()

            'read ratio and dip
            vals = mRtu.Read_Holding_Registers(66, 1)
            ' Register 66: bits 0 to 2 are the ratio. Values 0 to 6 replace the float read earlier
            ' with 2^n, e.g. 3 gives 8. Value 7 leaves the float value in place.
            If vals.Length = 0 Then
                rcvModbusError(Nothing)
                Return False
            End If
            If (vals(0) And 7) = 0 Then
                SenseRatio.Value = 1
            ElseIf (vals(0) And 7) = 1 Then
                SenseRatio.Value = 2
            ElseIf (vals(0) And 7) = 2 Then
                SenseRatio.Value = 4
            ElseIf (vals(0) And 7) = 3 Then
                SenseRatio.Value = 8
            ElseIf (vals(0) And 7) = 4 Then
                SenseRatio.Value = 16
            ElseIf (vals(0) And 7) = 5 Then
                SenseRatio.Value = 32
            ElseIf (vals(0) And 7) = 6 Then
                SenseRatio.Value = 64
            End If

            ' Any bit set in bits 3 to 4 selects mode index 1.
            If (vals(0) And (3 * 8)) = 0 Then
                ComboBoxMode.SelectedIndex = 0
            Else
                ComboBoxMode.SelectedIndex = 1
            End If

            ' Bits 5 to 6 select the output type: 0 gives index 0, 32 gives 1, 64 gives 2 and 96
            ' gives 3.
            If (vals(0) And (3 * 32)) = 0 Then
                ComboBoxOutType.SelectedIndex = 0
            ElseIf (vals(0) And (3 * 32)) = 2 * 32 Then
                ComboBoxOutType.SelectedIndex = 2
            ElseIf (vals(0) And (3 * 32)) = 1 * 32 Then
                ComboBoxOutType.SelectedIndex = 1
            ElseIf (vals(0) And (3 * 32)) = 3 * 32 Then
                ComboBoxOutType.SelectedIndex = 3
            End If
            ' Bit 7 set selects index 0.
            If (vals(0) And 128) = 128 Then
                ComboBoxInOutSelect.SelectedIndex = 0
            Else
                ComboBoxInOutSelect.SelectedIndex = 1
            End If

            ' A high byte of zero selects cmbMBon index 1, and any nonzero high byte selects 0.
            ' For example, 0x0100 gives 0.
            If (vals(0) And (255 * 256)) = 0 Then
                cmbMBon.SelectedIndex = 1
            Else
                cmbMBon.SelectedIndex = 0
            End If

            visualizzaMsg(My.Resources.ReadOk)
            Return True
        Catch ex As Exception
            rcvModbusError(ex)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Called with Nothing when a read returns an empty array, and with the exception otherwise.
    ''' Either way the port is closed before the message is shown.
    ''' </summary>
    Private Sub rcvModbusError(ex As Exception)
        If mCom.Serial_isOpen Then mCom.Serial_Close()
        visualizzaMsgErrore(My.Resources.ReadErr, ex)
    End Sub
    ''' <summary>
    ''' When not offline, or after a successful offline search, sends the configuration, then moves
    ''' to the next tab.
    ''' </summary>
    Private Sub btnSendStrum_Click(sender As Object, e As EventArgs) Handles btnSendStrum.Click
        'tab 1
        ' In offline mode, a successful offline search goes straight on to sending. Otherwise the
        ' wizard returns to the connection step and starts Timer2.
        If offline Then
            If ricercaOffline() Then
                GoTo parte_visuale
            Else
                GoTo parte_connessione
            End If
parte_connessione:
            ' Returns to step 1 with Back disabled and both modbus combos reset to their first
            ' entry before Timer2 runs once immediately and then periodically.
            stato = 1
            txtStato.Text = My.Resources.StNonConnesso
            nuovaTab()

            btnIndietro.Enabled = False
            btnAvanti.Enabled = True

            cmbModbusParity.SelectedIndex = 0
            cmbModbusBaud.SelectedIndex = 0

            Timer2_action()

            Timer2.Start()
            Exit Sub
        End If
parte_visuale:


        ' These buttons stay disabled while sendModbus runs synchronously with pBar3 as its
        ' progress bar.
        btnChangeCfg.Enabled = False
        btnSendStrum.Enabled = False
        ButtonSendConfigurationAndCell.Enabled = False

        pBar3.Value = 0
        pBar3.Visible = True

        sendModbus(pBar3, True)

        btnChangeCfg.Enabled = True
        btnSendStrum.Enabled = True

        pBar3.Value = 0
        pBar3.Visible = False

        nuovaTab()
    End Sub

    ''' <summary>
    ''' Moves the wizard to step 3 and enables both navigation buttons.
    ''' </summary>
    Private Sub btnChangeCfg_Click(sender As Object, e As EventArgs) Handles btnChangeCfg.Click
        'tab 2
        stato = 3
        stato3()
        nuovaTab()
        btnIndietro.Enabled = True
        btnAvanti.Enabled = True
    End Sub
    ''' <summary>
    ''' Treats val as a 16-bit two's complement value. For example, 0xFFFF gives -1 and 0x8000 gives
    ''' -32768, while 0x7FFF is unchanged.
    ''' </summary>
    Private Function getint(ByVal val As Integer) As Integer
        If (val And (&H8000)) Then
            getint = val - (65536)
        Else
            getint = val
        End If
    End Function
    ''' <summary>
    ''' Periodic live reading. Each tick reopens the port with the form's settings, checks the
    ''' device still answers, then reads the condition, known weight, ADC, configuration and status
    ''' registers into read-only fields.
    ''' </summary>
    Private Sub Timer4_Tick(sender As Object, e As EventArgs) Handles Timer4.Tick
        Try
            Dim str As String = cmbModbusBaud.Items(cmbModbusBaud.SelectedIndex)
            str = str.Substring(0, str.IndexOf(" "))
            pBarReading.Value = 0
            ProgressBarWithout.Value = 0
            ProgressBarWith.Value = 0

            Dim mParity As System.IO.Ports.Parity
            If cmbModbusParity.SelectedIndex = 0 Then
                mParity = Parity.None
            ElseIf cmbModbusParity.SelectedIndex = 2 Then
                mParity = Parity.Even
            Else
                mParity = Parity.Odd
            End If
            If mCom.Serial_isOpen Then mCom.Serial_Close()

            mCom.Serial_Open(cmbModbusCom.Items(cmbModbusCom.SelectedIndex), CInt(str), mParity, 8, StopBits.One, 300, Handshake.None)

            'Modbus init
            mRtu.Modbus_setSerial(mCom)
            mRtu.nRetry = 3
            mRtu.Address = CInt(numModbusAddr.Value)
            ' The timeout here is 1000, longer than the one used by receiveModbus.
            mRtu.Timeout = 1000

            ' If the device no longer answers, the timer is stopped first so that no further tick
            ' runs, and the wizard returns to step 1 with both navigation buttons off.
            If Not checkConnected(cmbModbusCom.Items(cmbModbusCom.SelectedIndex), CInt(str), mParity, CInt(numModbusAddr.Value)) Then
                Timer4.Stop()
                visualizzaMsg(My.Resources.CambioParModbus)
                txtStato.Text = My.Resources.StNonConnesso
                stato = 1
                txtStato.Text = My.Resources.StNonConnesso
                btnAvanti.Enabled = False
                btnIndietro.Enabled = False
                nuovaTab()
                Exit Sub
            End If

            'Zero condition register
            pBarReading.Value = 0

            If mCom.Serial_isOpen Then mCom.Serial_Close()

            'read condition register
            pBarReading.Value = 20
            ProgressBarWithout.Value = 20
            ProgressBarWith.Value = 20

            ' Register 1 is compared against the same 1008 and 2911 limits as fw, and register 2
            ' is the condition register.
            Dim vals() As Integer = mRtu.Read_Holding_Registers(1, 2)

            Dim polInt As Integer
            If vals(0) > 1008 Then
                ' Bit 0 of the condition register is the polarity; bit 8 is the float order.
                If (vals(1) And 1) = 0 Then
                    TextBoxADCPolarity.Text = My.Resources.Bipolar
                    polInt = 0
                Else
                    TextBoxADCPolarity.Text = My.Resources.Unipolar
                    polInt = 1
                End If
            Else
                TextBoxADCPolarity.Text = My.Resources.Bipolar
                polInt = 0
            End If
            If vals(0) >= 2911 Then
                If (vals(1) And 256) = 256 Then
                    TextBoxFPConfig.Text = "FP L/H"
                    ComboBoxFPConfig.SelectedIndex = 1
                Else
                    TextBoxFPConfig.Text = "FP H/L STANDARD"
                    ComboBoxFPConfig.SelectedIndex = 0
                End If
            End If

            'read known weight
            vals = mRtu.Read_Holding_Registers(47, 2)

            ' Registers 47 to 48 hold the known weight as a float.
            NumericUpDownKnownWeight.Value = CDec(getFloat(vals, 0))
            'read ADC Val
            vals = mRtu.Read_Holding_Registers(61, 4)


            ' Registers 61 to 64 hold the raw ADC value, an integer value and the net weight as a
            ' float at offset 2.
            TextBoxADCVAL.Text = CStr(vals(0))

            'display the reading
            TextBoxADCVALWithout.Text = CStr(vals(0))
            TextBoxADCVALWith.Text = CStr(vals(0))

            ' In bipolar mode, register 62 is signed and scaled by 0.00333. In unipolar mode it is
            ' unsigned and scaled by 0.001667, e.g. 3000 gives 5.001, shown as "5.00". Negative
            ' results are shown as 0.
            If (polInt = 0) Then
                str = CStr(getint(vals(1)) * 0.00333)
            Else
                str = CStr((vals(1)) * 0.001667)
            End If

            If str < 0 Then str = 0

            TextBoxInteger.Text = String.Format("{0:0.00}", CDbl(str))

            TextBoxNETWeight.Text = String.Format("{0:0.0000}", getFloat(vals, 2))
            TextBoxNetWithout.Text = String.Format("{0:0.0000}", getFloat(vals, 2))
            TextBoxNETWEIGHTwith.Text = String.Format("{0:0.0000}", getFloat(vals, 2))

            'Reading information configured
            pBarReading.Value = 60
            ProgressBarWithout.Value = 60
            ProgressBarWith.Value = 60

            Dim ftemp As Integer()
            'Read ratio and DIP
            vals = mRtu.Read_Holding_Registers(66, 1)
            ' Codes 0 to 6 show 2^n as coming from the DIPs. Code 7 reads the float at registers
            ' 43 to 44 and labels it EEPROM.
            If (vals(0) And 7) = 0 Then 'DIP
                TextBoxRatioVal.Text = "1"
                TextBoxRatioFrom.Text = "DIPs"
            ElseIf (vals(0) And 7) = 1 Then 'DIP
                TextBoxRatioVal.Text = "2"
                TextBoxRatioFrom.Text = "DIPs"
            ElseIf (vals(0) And 7) = 2 Then 'DIP
                TextBoxRatioVal.Text = "4"
                TextBoxRatioFrom.Text = "DIPs"
            ElseIf (vals(0) And 7) = 3 Then 'DIP
                TextBoxRatioVal.Text = "8"
                TextBoxRatioFrom.Text = "DIPs"
            ElseIf (vals(0) And 7) = 4 Then 'DIP
                TextBoxRatioVal.Text = "16"
                TextBoxRatioFrom.Text = "DIPs"
            ElseIf (vals(0) And 7) = 5 Then 'DIP
                TextBoxRatioVal.Text = "32"
                TextBoxRatioFrom.Text = "DIPs"
            ElseIf (vals(0) And 7) = 6 Then 'DIP
                TextBoxRatioVal.Text = "64"
                TextBoxRatioFrom.Text = "DIPs"
            ElseIf (vals(0) And 7) = 7 Then 'eeprom
                ftemp = mRtu.Read_Holding_Registers(43, 2)

                TextBoxRatioVal.Text = CStr(getFloat(ftemp, 0))
                TextBoxRatioFrom.Text = "EEPROM"
            End If


            If (vals(0) And (3 * 8)) = 0 Then
                TextBoxFuncMode.Text = My.Resources.ModeSenzaPesonoto
                mode = 0
            Else
                TextBoxFuncMode.Text = My.Resources.ModePesonoto
                mode = 1
            End If

            If (vals(0) And (3 * 32)) = 0 Then
                TextBoxAnalogOut.Text = "0-10V"
            ElseIf (vals(0) And (3 * 32)) = 2 * 32 Then
                TextBoxAnalogOut.Text = "0-20mA"
            ElseIf (vals(0) And (3 * 32)) = 1 * 32 Then
                TextBoxAnalogOut.Text = "0-5V"
            ElseIf (vals(0) And (3 * 32)) = 3 * 32 Then
                TextBoxAnalogOut.Text = "4-20mA"
            End If

            ' Bit 7 set shows OUTPUT, the same bit that selects index 0 in receiveModbus.
            If (vals(0) And 128) Then
                TextBoxDigitalInOut.Text = "OUTPUT"
            Else
                TextBoxDigitalInOut.Text = "INPUT"
            End If
            ' Register 65 status bits: 16 is stable, 4 is negative, 2 is overweight and 1 is the
            ' threshold. Each lights its LED when set.
            vals = mRtu.Read_Holding_Registers(65, 1)
            If vals(0) And (16) Then

                PictureBoxStable.BackgroundImage = My.Resources.led_acceso

            Else
                PictureBoxStable.BackgroundImage = My.Resources.led_spento

            End If
            If vals(0) And (4) Then

                PictureBoxNegative.BackgroundImage = My.Resources.led_acceso

            Else
                PictureBoxNegative.BackgroundImage = My.Resources.led_spento

            End If
            If vals(0) And (2) Then

                PictureBoxOverweight.BackgroundImage = My.Resources.led_acceso

            Else

                PictureBoxOverweight.BackgroundImage = My.Resources.led_spento

            End If

            If vals(0) And (1) Then

                PictureBoxThreshold.BackgroundImage = My.Resources.led_acceso

            Else

                PictureBoxThreshold.BackgroundImage = My.Resources.led_spento

            End If
            pBarReading.Value = 100
            ProgressBarWithout.Value = 100
            ProgressBarWith.Value = 100
            mCom.Serial_Close()
        Catch ex As Exception
            ' Errors only close the port; the timer keeps running, so the next tick tries again.
            If mCom.Serial_isOpen Then mCom.Serial_Close()
        End Try

    End Sub

    ''' <summary>
    ''' Closing is cancelled unless the user confirms.
    ''' </summary>
    Private Sub Procedura_guidata_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Not visualizzaConfermaMsg(My.Resources.FinePrg) Then e.Cancel = True
    End Sub

    ''' <summary>
    ''' Leaves only the file menu item on the menu strip.
    ''' </summary>
    Public Sub EasySetupInit()

        MenuStrip1.Items.Clear()
        MenuStrip1.Items.AddRange({FileToolStripMenuItem1})
    End Sub


    ''' <summary>
    ''' The culture is set before InitializeComponent so that localized resources load in the chosen
    ''' language. If the ini read or the culture name fails, it falls back to "en".
    ''' </summary>
    Sub New()
        ' The ini file lives under the user's Documents folder, in Dratefen\Easy_FENNERIA.
        inifile = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        inifile = Path.Combine(inifile, "Dratefen")
        inifile = Path.Combine(inifile, "Easy_FENNERIA")
        inifile = Path.Combine(inifile, "Easy_FENNERIA.ini")
        Try
            cult = INI_LEGGI(inifile, sezGenerale, keyLang, "en")
            Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.CreateSpecificCulture(cult)
            Thread.CurrentThread.CurrentUICulture = Globalization.CultureInfo.CreateSpecificCulture(cult)
        Catch ex As Exception
            cult = "en"
            Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.CreateSpecificCulture(cult)
            Thread.CurrentThread.CurrentUICulture = Globalization.CultureInfo.CreateSpecificCulture(cult)
        End Try
        InitializeComponent()
        ' Double buffering with all painting in WM_PAINT reduces flicker during redraws.
        Me.SetStyle(ControlStyles.EnableNotifyMessage Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
        Me.UpdateStyles()

    End Sub
    ' a default
    Dim cult As String

    Dim sezMain As String = "CONFIGURATION"
    Dim KeySampleNr As String = "SAMPLES NR"
    Dim KeyMode As String = "FUNCTIONING MODE"
    Dim KeyNoNcOut As String = "NC/NA OUT"
    Dim KeyOutMode As String = "DIG OUT MODE"
    Dim KeyInOutSelect As String = "IN/OUT SELECT"
    Dim KeySenseRatio As String = "SENSE RATIO"
    Dim KeyCellFullScale As String = "CELL FULL SCALE"
    Dim KeyKnownWeight As String = "KNOWN WEIGHT"
    Dim KeyMaxOutWeight As String = "NET WEIGHT FOR MAX OUT"
    Dim KeyMinOutWeight As String = "NET WEIGHT FOR MIN OUT"
    Dim KeyThreshold As String = "THRESHOLD"
    Dim KeyDWeight As String = "DELTA WEIGHT"
    Dim KeyDTime As String = "DELTA TIME"
    Dim KeyADCSpeed As String = "ADC SPEED"
    Dim KeyHysteresis As String = "RESOLUTION MAX"
    Dim KeyNumericUpDownResolution As String = "RESOLUTION VAL"
    Dim keyModConfiguration As String = "MODBUS CONFIGURATION"
    Dim keyModAddr As String = "MODBUS ADDRESS"
    Dim keyModBaud As String = "MODBUS BAUD"
    Dim keyModParity As String = "MODBUS PARITY"
    Dim keyModResponse As String = "MODBUS RESPONSE"
    Dim keyAnalogOutputType As String = "ANALOG OUTPUT TYPE"
    Dim KeyMeasureUnit As String = "MEASURE UNIT"
    Dim KeyADCPolarity As String = "ADC POLARITY"
    Dim KeyFPConfig As String = "FLOATING POINT CONFIG"


    Dim VALIs() As Integer = {}
    Dim dimVALIS As Integer = 0

    Dim wkdir As String = ""

    ''' <summary>
    ''' Opens the folder browser at the stored working folder and saves the new path to the ini only
    ''' when the user presses OK.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        wkdir = INI_LEGGI(inifile, sezGenerale, keyWkDir, "")
        Dim FBD As New FolderBrowserDialog
        FBD.Description = My.Resources.WorkDir
        FBD.SelectedPath = wkdir
        If (FBD.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            wkdir = FBD.SelectedPath
            INI_SCRIVI(inifile, sezGenerale, keyWkDir, wkdir)
        End If
    End Sub


#Region "riconoscimento automatico"
    Dim ra_values() As String = {"0,0,1-15", "4,0,1-15", "2,0,1-15", "6,0,1-15"}
    Dim ra_index As Integer = 0
    Dim ra_addr As Integer = 0
    Dim ra_addr_max As Integer = 0
    Dim ra_total As Integer = 0
    Dim ra_tent As Integer = 0
    Dim ra_newAddr As Boolean = True
    ''' <summary>
    ''' Stops Timer3 and returns to step 1 with both navigation buttons disabled.
    ''' </summary>
    Private Sub btnStopRicAut_Click(sender As Object, e As EventArgs) Handles btnStopRicAut.Click
        Timer3.Stop()
        stato = 1
        txtStato.Text = My.Resources.StNonConnesso
        nuovaTab()

        btnIndietro.Enabled = False
        btnAvanti.Enabled = False
    End Sub
#End Region
    ''' <summary>
    ''' When True, btnSendStrum_Click runs ricercaOffline before deciding whether to send.
    ''' </summary>
    Private offline As Boolean = False

    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        showHelp()
    End Sub

    ''' <summary>
    ''' Stops all three timers so that none fires after returning to step 1, then re-enables both
    ''' navigation buttons.
    ''' </summary>
    Private Sub ButtonHome_Click(sender As Object, e As EventArgs) Handles ButtonHome.Click
        Timer4.Stop()
        Timer3.Stop()
        Timer2.Stop()
        stato = 1
        txtStato.Text = My.Resources.StNonConnesso
        btnAvanti.Enabled = True
        btnIndietro.Enabled = True
        nuovaTab()
    End Sub

    ''' <summary>
    ''' Takes the characters at positions 1 to 3 as single-digit major, minor and build, e.g. "v123"
    ''' gives 1.2.3.0. It needs at least four characters, each of them a digit.
    ''' </summary>
    Private Function convertVersionDratefen(ByVal s As String) As Version
        Return New Version(CInt(s.Substring(1, 1)), CInt(s.Substring(2, 1)), CInt(s.Substring(3, 1)), 0)
    End Function

    ''' <summary>
    ''' Reads the update XML location and its expected root name from the ini. If the published
    ''' version is newer than this assembly, it offers to open the link; otherwise it reports that
    ''' the program is up to date.
    ''' </summary>
    Private Sub checkVersione()
        Dim versione As Version = Nothing
        Dim link As String = ""
        Try
            Dim update As String = INI_LEGGI(inifile, sezGenerale, keyUpdate, "")
            Using local As New XmlTextReader(update)
                ' With no resolver, the reader does not fetch external DTDs or entities.
                local.XmlResolver = Nothing

                'controlliamo che l'xml sia corretto e che il root sia quello corretto
                local.MoveToContent()

                Dim key As String = ""
                ' Elements are read only when the root element matches the name stored in the ini.
                ' The text under "version" and "url" is kept, and a later occurrence overwrites an
                ' earlier one.
                If local.NodeType = XmlNodeType.Element And local.Name = INI_LEGGI(inifile, sezGenerale, keyUpdateName, "") Then
                    While local.Read
                        'se l'elemento e' un inizio tag allora memorizziamolo
                        If local.NodeType = XmlNodeType.Element Then
                            key = local.Name
                            'l'elemento e' un testo allora recuperiamo il valore e memorizziamolo nelle proprieta
                        ElseIf local.NodeType = XmlNodeType.Text And local.HasValue Then
                            If key = "version" Then
                                versione = convertVersionDratefen(local.Value)
                            ElseIf key = "url" Then
                                link = local.Value
                            End If
                        End If
                    End While
                End If

            End Using

            ' CompareTo returns a negative value only when the running assembly's version is lower
            ' than the published one.
            If (Reflection.Assembly.GetExecutingAssembly().GetName().Version.CompareTo(versione) < 0) Then
                If visualizzaConfermaMsg(My.Resources.nuovaVersione) Then Process.Start(link)
            Else
                visualizzaMsg(My.Resources.versioneAggiornata)
            End If
        Catch ex As Exception
            visualizzaMsgErrore(My.Resources.Aggiornamento, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Looks up the help keyword in the ini section sezHelp plus the culture, keyed by the step
    ''' number. For example, step 3 with culture "en" reads key "3" from sezHelp &amp; "en".
    ''' </summary>
    Private Sub showHelp()
        Dim helpFile As String = Path.Combine(Path.GetDirectoryName(Application.ExecutablePath), My.Resources.HelpFile)
        Dim keyword As String
        Try
            'leggiamo dall'ini l'argomento di aiuto
            keyword = INI_LEGGI(inifile, sezHelp & cult, String.Format("{0}", stato), "")
            Help.ShowHelp(Me, helpFile, HelpNavigator.KeywordIndex, keyword)
        Catch ex As Exception
            ' Any failure falls back to opening the help file without a keyword.
            Help.ShowHelp(Me, helpFile)
        End Try
    End Sub



End Class
