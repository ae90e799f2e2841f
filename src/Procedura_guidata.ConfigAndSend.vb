' Saves, loads and sends the weighing-instrument settings shown in the wizard's controls. A
' settings file is written as key/value entries under section sezMain. Each combo box is stored as
' "text,index" by encodeCmb and restored from the index alone by decodeCmb. sendModbus opens the
' serial port from the Modbus combo boxes, writes the settings to fixed holding registers in a set
' order, then writes register 67 and waits for the instrument to answer again. Float values are
' split into two 16-bit registers by setFloat, and ComboBoxFPConfig chooses which register holds
' the high half; getFloat reads them back the same way.
Imports System.IO
Imports System.Threading
Imports System.IO.Ports
Imports System.Text
Imports Controlli

Partial Public Class Procedura_guidata
    Inherits System.Windows.Forms.Form

#Region "Config"
    ''' <summary>
    ''' Asks for a .fenneria file in wkdir and writes every wizard setting into it; the key list
    ''' here must match the one in btnLoadFile_Click and loadCfgDefFromFile.
    ''' </summary>
    Private Sub btnSaveCfgFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveCfgFile.Click
        Try
            Dim Dialogo As New SaveFileDialog
            Dialogo.Title = My.Resources.SelSaveFile
            Dialogo.InitialDirectory = wkdir
            Dim Ext As String = "fenneria"
            Dialogo.Filter = "(*." & Ext & ") | *." & Ext
            If Dialogo.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim Fname As String = Dialogo.FileName
                ' Deleting and recreating the file leaves it empty, so no keys from an earlier
                ' save of the same name survive.
                If System.IO.File.Exists(Fname) Then System.IO.File.Delete(Fname)
                System.IO.File.Create(Fname).Close()
                ' encodeCmb reads Items(SelectedIndex), which throws when nothing is selected, so
                ' the measure unit is forced to index 6 first; any error goes to the Catch and is
                ' shown as a save error.
                If ComboBoxMeasureUnit.SelectedIndex = -1 Then ComboBoxMeasureUnit.SelectedIndex = 6

                INI_SCRIVI(Fname, sezMain, KeySampleNr, SampleNr.Value)
                INI_SCRIVI(Fname, sezMain, KeyMode, encodeCmb(ComboBoxMode))
                INI_SCRIVI(Fname, sezMain, KeyNoNcOut, encodeCmb(ComboBoxNoNcOut))
                INI_SCRIVI(Fname, sezMain, KeyOutMode, encodeCmb(ComboBoxOutMode))
                INI_SCRIVI(Fname, sezMain, KeyInOutSelect, encodeCmb(ComboBoxInOutSelect))
                INI_SCRIVI(Fname, sezMain, KeySenseRatio, SenseRatio.Value)
                INI_SCRIVI(Fname, sezMain, KeyCellFullScale, CellFullScale.Value)
                INI_SCRIVI(Fname, sezMain, KeyKnownWeight, KnownWeight.Value)
                INI_SCRIVI(Fname, sezMain, keyModConfiguration, encodeCmb(cmbMBon))
                INI_SCRIVI(Fname, sezMain, KeyMaxOutWeight, MaxOutWeight.Value)
                INI_SCRIVI(Fname, sezMain, KeyMinOutWeight, MinOutWeight.Value)
                INI_SCRIVI(Fname, sezMain, KeyThreshold, Threshold.Value)
                INI_SCRIVI(Fname, sezMain, KeyDWeight, DWeight.Value)
                INI_SCRIVI(Fname, sezMain, KeyDTime, DTime.Value)
                INI_SCRIVI(Fname, sezMain, KeyADCSpeed, encodeCmb(ComboBoxADCSpeed))
                INI_SCRIVI(Fname, sezMain, KeyHysteresis, encodeCmb(ComboBoxHysteresis))
                INI_SCRIVI(Fname, sezMain, KeyNumericUpDownResolution, NumericUpDownResolution.Value)
                INI_SCRIVI(Fname, sezMain, keyModAddr, NumericUpDownModbusNewAddr.Value)
                INI_SCRIVI(Fname, sezMain, keyModBaud, encodeCmb(ComboBoxNewBaud))
                INI_SCRIVI(Fname, sezMain, keyModParity, encodeCmb(ComboBoxNewParity))
                INI_SCRIVI(Fname, sezMain, keyModResponse, NumericUpDownDelay.Value)
                INI_SCRIVI(Fname, sezMain, keyAnalogOutputType, encodeCmb(ComboBoxOutType))
                INI_SCRIVI(Fname, sezMain, KeyMeasureUnit, encodeCmb(ComboBoxMeasureUnit))
                INI_SCRIVI(Fname, sezMain, KeyADCPolarity, encodeCmb(ComboBoxADCPolarity))
                INI_SCRIVI(Fname, sezMain, KeyFPConfig, encodeCmb(ComboBoxFPConfig))
            End If
        Catch ex As Exception
            visualizzaMsgErrore(My.Resources.ErrSaveFile, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Builds "text,index" from the current selection, for example "kg,2" for an item "kg" at index
    ''' 2; only the index part is used when loading.
    ''' </summary>
    Private Function encodeCmb(ByRef c As System.Windows.Forms.ComboBox) As String
        Return CStr(c.Items(c.SelectedIndex)) & "," & String.Format("{0}", c.SelectedIndex)
    End Function

    ''' <summary>
    ''' Restores a combo box from the text after the first comma, so "kg,2" selects index 2; the
    ''' converted string must be a valid index for the box's items.
    ''' </summary>
    Private Sub decodeCmb(ByRef c As System.Windows.Forms.ComboBox, ByVal s As String)
        ' With no comma IndexOf gives -1, so the whole string is used; an empty value then fails
        ' conversion and the caller's Catch reports it.
        Dim splitSel As String = s.Substring(s.IndexOf(",") + 1)
        c.SelectedIndex = splitSel
    End Sub

    ''' <summary>
    ''' Lets the user pick an existing .fenneria file, fills the controls from its keys, and jumps
    ''' to the same wizard state 9 that a successful instrument read reaches.
    ''' </summary>
    Private Sub btnLoadFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadFile.Click
        Try
            Dim Dialogo As New OpenFileDialog
            Dim Result As System.Windows.Forms.DialogResult

            Dialogo.CheckFileExists = True
            Dialogo.Multiselect = False
            Dialogo.Title = My.Resources.SelLoadFile
            Dialogo.InitialDirectory = wkdir
            Dim Ext As String = "fenneria"
            Dialogo.Filter = "(*." & Ext & ") | *." & Ext

            Result = Dialogo.ShowDialog
            If Result = Windows.Forms.DialogResult.OK Then
                Dim Fname As String = Dialogo.FileName

                ' Strings read from the file are converted implicitly to each control's Value; the
                ' default "" for a missing key cannot convert, so the first missing or
                ' out-of-range key stops loading and shows ErrLoadFile, leaving earlier controls
                ' already changed.
                SampleNr.Value = INI_LEGGI(Fname, sezMain, KeySampleNr, "")
                decodeCmb(ComboBoxMode, INI_LEGGI(Fname, sezMain, KeyMode, ""))
                decodeCmb(ComboBoxNoNcOut, INI_LEGGI(Fname, sezMain, KeyNoNcOut, ""))
                decodeCmb(ComboBoxOutMode, INI_LEGGI(Fname, sezMain, KeyOutMode, ""))
                decodeCmb(ComboBoxInOutSelect, INI_LEGGI(Fname, sezMain, KeyInOutSelect, ""))
                SenseRatio.Value = INI_LEGGI(Fname, sezMain, KeySenseRatio, "")
                CellFullScale.Value = INI_LEGGI(Fname, sezMain, KeyCellFullScale, "")
                KnownWeight.Value = INI_LEGGI(Fname, sezMain, KeyKnownWeight, "")
                MaxOutWeight.Value = INI_LEGGI(Fname, sezMain, KeyMaxOutWeight, "")
                MinOutWeight.Value = INI_LEGGI(Fname, sezMain, KeyMinOutWeight, "")
                Threshold.Value = INI_LEGGI(Fname, sezMain, KeyThreshold, "")
                DWeight.Value = INI_LEGGI(Fname, sezMain, KeyDWeight, "")
                DTime.Value = INI_LEGGI(Fname, sezMain, KeyDTime, "")
                decodeCmb(ComboBoxADCSpeed, INI_LEGGI(Fname, sezMain, KeyADCSpeed, ""))
                decodeCmb(ComboBoxHysteresis, INI_LEGGI(Fname, sezMain, KeyHysteresis, ""))
                NumericUpDownResolution.Value = INI_LEGGI(Fname, sezMain, KeyNumericUpDownResolution, "")
                decodeCmb(cmbMBon, INI_LEGGI(Fname, sezMain, keyModConfiguration, ""))
                NumericUpDownModbusNewAddr.Value = INI_LEGGI(Fname, sezMain, keyModAddr, "")
                decodeCmb(ComboBoxNewBaud, INI_LEGGI(Fname, sezMain, keyModBaud, ""))
                decodeCmb(ComboBoxMeasureUnit, INI_LEGGI(Fname, sezMain, KeyMeasureUnit, ""))
                decodeCmb(ComboBoxNewParity, INI_LEGGI(Fname, sezMain, keyModParity, ""))
                NumericUpDownDelay.Value = INI_LEGGI(Fname, sezMain, keyModResponse, "")
                decodeCmb(ComboBoxOutType, INI_LEGGI(Fname, sezMain, keyAnalogOutputType, ""))
                decodeCmb(ComboBoxMeasureUnit, INI_LEGGI(Fname, sezMain, KeyMeasureUnit, ""))
                decodeCmb(ComboBoxADCPolarity, INI_LEGGI(Fname, sezMain, KeyADCPolarity, ""))
                decodeCmb(ComboBoxFPConfig, INI_LEGGI(Fname, sezMain, KeyFPConfig, ""))

                ' Only reached when every key loaded; Avanti is disabled and Indietro enabled, as
                ' in btnLoadStrum_Click.
                stato = 9
                nuovaTab()
                btnIndietro.Enabled = True
                btnAvanti.Enabled = False
            End If
        Catch ex As Exception
            visualizzaMsgErrore(My.Resources.ErrLoadFile, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the controls from default_ini using the same keys as btnLoadFile_Click, but leaves the
    ''' wizard state and buttons as they are and reports failures with ErrLoadFileDef.
    ''' </summary>
    Private Sub loadCfgDefFromFile()
        Try
            Dim Fname As String = default_ini

            SampleNr.Value = INI_LEGGI(Fname, sezMain, KeySampleNr, "")
            decodeCmb(ComboBoxMode, INI_LEGGI(Fname, sezMain, KeyMode, ""))
            decodeCmb(ComboBoxNoNcOut, INI_LEGGI(Fname, sezMain, KeyNoNcOut, ""))
            decodeCmb(ComboBoxOutMode, INI_LEGGI(Fname, sezMain, KeyOutMode, ""))
            decodeCmb(ComboBoxInOutSelect, INI_LEGGI(Fname, sezMain, KeyInOutSelect, ""))
            SenseRatio.Value = INI_LEGGI(Fname, sezMain, KeySenseRatio, "")
            CellFullScale.Value = INI_LEGGI(Fname, sezMain, KeyCellFullScale, "")
            KnownWeight.Value = INI_LEGGI(Fname, sezMain, KeyKnownWeight, "")
            MaxOutWeight.Value = INI_LEGGI(Fname, sezMain, KeyMaxOutWeight, "")
            MinOutWeight.Value = INI_LEGGI(Fname, sezMain, KeyMinOutWeight, "")
            Threshold.Value = INI_LEGGI(Fname, sezMain, KeyThreshold, "")
            DWeight.Value = INI_LEGGI(Fname, sezMain, KeyDWeight, "")
            DTime.Value = INI_LEGGI(Fname, sezMain, KeyDTime, "")
            decodeCmb(ComboBoxADCSpeed, INI_LEGGI(Fname, sezMain, KeyADCSpeed, ""))
            decodeCmb(ComboBoxHysteresis, INI_LEGGI(Fname, sezMain, KeyHysteresis, ""))
            NumericUpDownResolution.Value = INI_LEGGI(Fname, sezMain, KeyNumericUpDownResolution, "")
            decodeCmb(cmbMBon, INI_LEGGI(Fname, sezMain, keyModConfiguration, ""))
            NumericUpDownModbusNewAddr.Value = INI_LEGGI(Fname, sezMain, keyModAddr, "")
            decodeCmb(ComboBoxNewBaud, INI_LEGGI(Fname, sezMain, keyModBaud, ""))
            decodeCmb(ComboBoxMeasureUnit, INI_LEGGI(Fname, sezMain, KeyMeasureUnit, ""))
            decodeCmb(ComboBoxNewParity, INI_LEGGI(Fname, sezMain, keyModParity, ""))
            NumericUpDownDelay.Value = INI_LEGGI(Fname, sezMain, keyModResponse, "")
            decodeCmb(ComboBoxOutType, INI_LEGGI(Fname, sezMain, keyAnalogOutputType, ""))
            decodeCmb(ComboBoxMeasureUnit, INI_LEGGI(Fname, sezMain, KeyMeasureUnit, ""))
            decodeCmb(ComboBoxADCPolarity, INI_LEGGI(Fname, sezMain, KeyADCPolarity, ""))
            decodeCmb(ComboBoxFPConfig, INI_LEGGI(Fname, sezMain, KeyFPConfig, ""))

        Catch ex As Exception
            visualizzaMsgErrore(My.Resources.ErrLoadFileDef, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Moves the wizard to state 10 and then starts Timer4, so the timer's work runs after the new
    ''' tab is shown.
    ''' </summary>
    Private Sub btnTestCfg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTestCfg.Click
        stato = 10
        nuovaTab()
        btnAvanti.Enabled = False
        btnIndietro.Enabled = True
        Timer4.Start()
    End Sub

#End Region

#Region "Modbus"
    ''' <summary>
    ''' Splits a value into two 16-bit registers, high word first: 70000 gives 1 at ind and 4464 at
    ''' ind + 1.
    ''' </summary>
    Private Sub setUnsignedLong(ByRef reply() As Integer, ByVal ind As Integer, ByVal v As ULong)
        reply(ind) = v \ 65536
        reply(ind + 1) = v Mod 65536
    End Sub

    ''' <summary>
    ''' Writes the configuration to the instrument over Modbus RTU and returns True only if every
    ''' checked write answered; sh controls whether success and error messages are shown. pBar1 is
    ''' advanced between steps.
    ''' </summary>
    Public Function sendModbus(ByRef pBar1 As ProgressBar, Optional ByVal sh As Boolean = True) As Boolean
        Try
            ' The port is closed and reopened so that the currently selected port, baud and parity
            ' always apply.
            If mCom.Serial_isOpen Then mCom.Serial_Close()
            Dim sp As String = CStr(cmbModbusBaud.Items(cmbModbusBaud.SelectedIndex))
            ' The baud rate is the text before the first space of the selected item, so an item
            ' such as "19200 bps" gives 19200.
            sp = sp.Substring(0, sp.IndexOf(" "))

            Dim pty As Parity
            ' Parity index 0 is None and 2 is Even; any other index, including 1, is Odd.
            If cmbModbusParity.SelectedIndex = 0 Then
                pty = Parity.None
            ElseIf cmbModbusParity.SelectedIndex = 2 Then
                pty = Parity.Even
            Else
                pty = Parity.Odd
            End If

            ' 8 data bits, one stop bit, no handshake.
            mCom.Serial_Open(CStr(cmbModbusCom.Items(cmbModbusCom.SelectedIndex)), CInt(sp), pty, 8, StopBits.One, 300, Handshake.None)
            mRtu.Modbus_setSerial(mCom)
            mRtu.nRetry = 3
            mRtu.Address = CInt(numModbusAddr.Value)
            mRtu.Timeout = 1000
            ' Each write below reports failure by returning an empty array; on the first failure
            ' the port is closed, an error is shown if sh is set, and the function returns False
            ' without sending the remaining registers.
            Dim req(-1) As Integer
            ReDim req(0)

            ' Register 2 is written only for fw above 1008. From 2911 it also carries the float
            ' word order in the high byte: polarity index 1 with FPConfig index 1 gives 1 + 256 =
            ' 257. For fw up to 1008 it is not written.
            If (fw > 1008 And fw < 2911) Then
                req(0) = ComboBoxADCPolarity.SelectedIndex
                If mRtu.Write_Single_Register(2, req(0)).Length = 0 Then
                    sendModbusError(Nothing, sh)
                    Return False
                End If
            ElseIf (fw >= 2911) Then
                req(0) = ComboBoxADCPolarity.SelectedIndex
                req(0) = req(0) + (ComboBoxFPConfig.SelectedIndex * 256)
                If mRtu.Write_Single_Register(2, req(0)).Length = 0 Then
                    sendModbusError(Nothing, sh)
                    Return False
                End If
            End If

            ReDim req(0)
            req(0) = CInt(SampleNr.Value)
            If mRtu.Write_Single_Register(60, req(0)).Length = 0 Then
                sendModbusError(Nothing, sh)
                Return False
            End If


            pBar1.Value = 10
            ' Register 58 packs several settings: resolution scaled by 256/1000, bit 15 when
            ' hysteresis index is 0, the output mode index in the low bits, and bit 7 for NoNc
            ' index 1. Resolution 1000, hysteresis 0, mode 2, NoNc 1 give 256 Or 32768 Or 2 Or 128
            ' = 33154.
            req(0) = CInt(NumericUpDownResolution.Value / 1000 * 256)
            If ComboBoxHysteresis.SelectedIndex = 0 Then req(0) = req(0) Or &H8000
            req(0) = req(0) Or ComboBoxOutMode.SelectedIndex
            If ComboBoxNoNcOut.SelectedIndex = 1 Then req(0) = req(0) Or &H80
            If mRtu.Write_Single_Register(58, req(0)).Length = 0 Then
                sendModbusError(Nothing, sh)
                Return False
            End If

            ' Three floats take six registers, 43 to 48; setFloat fills pairs, so req needs at
            ' least six elements.
            ReDim req(6)

            setFloat(req, 0, CSng(SenseRatio.Value))
            setFloat(req, 2, CSng(CellFullScale.Value))
            setFloat(req, 4, CSng(KnownWeight.Value))

            If mRtu.Write_Multiple_Register(43, 6, req).Length = 0 Then
                sendModbusError(Nothing, sh)
                Return False
            End If

            pBar1.Value = 20

            ' Two floats go to registers 49 to 52.
            ReDim req(4)

            setFloat(req, 0, CSng(MaxOutWeight.Value))
            setFloat(req, 2, CSng(MinOutWeight.Value))

            If mRtu.Write_Multiple_Register(49, 4, req).Length = 0 Then
                sendModbusError(Nothing, sh)
                Return False
            End If

            pBar1.Value = 30
            ReDim req(4)

            ' Threshold and DWeight go to registers 53 to 56.
            setFloat(req, 0, CSng(Threshold.Value))
            setFloat(req, 2, CSng(DWeight.Value))

            If mRtu.Write_Multiple_Register(53, 4, req).Length = 0 Then
                sendModbusError(Nothing, sh)
                Return False
            End If

            pBar1.Value = 50
            ReDim req(0)
            ' Each ADC speed index 0 to 6 maps to its own register value; any other index,
            ' including 7, sends 237.
            If ComboBoxADCSpeed.SelectedIndex = 0 Then
                req(0) = 27

            ElseIf ComboBoxADCSpeed.SelectedIndex = 1 Then
                req(0) = 55

            ElseIf ComboBoxADCSpeed.SelectedIndex = 2 Then
                req(0) = 82

            ElseIf ComboBoxADCSpeed.SelectedIndex = 3 Then
                req(0) = 109

            ElseIf ComboBoxADCSpeed.SelectedIndex = 4 Then
                req(0) = 155
            ElseIf ComboBoxADCSpeed.SelectedIndex = 5 Then
                req(0) = 183
            ElseIf ComboBoxADCSpeed.SelectedIndex = 6 Then
                req(0) = 210
            Else
                req(0) = 237
            End If


            If mRtu.Write_Single_Register(59, req(0)).Length = 0 Then
                sendModbusError(Nothing, sh)
                Return False
            End If

            pBar1.Value = 70
            ReDim req(0)
            req(0) = CInt(DTime.Value)
            If mRtu.Write_Single_Register(57, req(0)).Length = 0 Then
                sendModbusError(Nothing, sh)
                Return False
            End If

            pBar1.Value = 80
            ReDim req(1)
            ' Register 3 holds the new address in the high byte and parity index in the low byte,
            ' so address 5 with parity index 2 gives 1282; register 4 holds baud index in the high
            ' byte and the response delay in the low byte.
            req(0) = NumericUpDownModbusNewAddr.Value * 256
            req(0) = req(0) + ComboBoxNewParity.SelectedIndex
            req(1) = ComboBoxNewBaud.SelectedIndex * 256
            req(1) = req(1) + NumericUpDownDelay.Value

            If mRtu.Write_Multiple_Register(3, 2, req).Length = 0 Then
                sendModbusError(Nothing, sh)
                Return False
            End If
            ' Register 67 gets the same value that sendReset writes; its reply is not checked,
            ' unlike the writes above.
            mRtu.Write_Single_Register(67, 43948)

            mRtu.Timeout = 4000 'Longer timeout in order to wait for scale reset
            ' This read waits for the instrument to answer before the port is closed; its result
            ' is not checked, and success is reported either way.
            mRtu.Read_Holding_Registers(0, 1)
            pBar1.Value = 100
            mCom.Serial_Close()
            If sh Then visualizzaMsg(My.Resources.SendOk)
            Return True
        Catch ex As Exception
            sendModbusError(ex, sh)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Opens the port with the same settings as sendModbus and writes only register 67. Any
    ''' exception is swallowed after closing the port, so callers get no indication of failure.
    ''' </summary>
    Public Sub sendReset()
        Try
            If mCom.Serial_isOpen Then mCom.Serial_Close()
            Dim sp As String = CStr(cmbModbusBaud.Items(cmbModbusBaud.SelectedIndex))
            sp = sp.Substring(0, sp.IndexOf(" "))

            Dim pty As Parity
            If cmbModbusParity.SelectedIndex = 0 Then
                pty = Parity.None
            ElseIf cmbModbusParity.SelectedIndex = 2 Then
                pty = Parity.Even
            Else
                pty = Parity.Odd
            End If

            mCom.Serial_Open(CStr(cmbModbusCom.Items(cmbModbusCom.SelectedIndex)), CInt(sp), pty, 8, StopBits.One, 300, Handshake.None)
            mRtu.Modbus_setSerial(mCom)
            mRtu.nRetry = 3
            mRtu.Address = CInt(numModbusAddr.Value)
            mRtu.Timeout = 1000
            mRtu.Write_Single_Register(67, 43948)
            mCom.Serial_Close()
        Catch ex As Exception
            If mCom.Serial_isOpen Then mCom.Serial_Close()
        End Try
    End Sub



    ''' <summary>
    ''' Rebuilds a Single from two registers at ind and ind + 1, using the word order from
    ''' ComboBoxFPConfig; an empty reply gives 0. With index 0, registers 16256 and 0 give 1.0, and
    ''' with any other index the same value comes from 0 and 16256.
    ''' </summary>
    Private Function getFloat(ByRef reply() As Integer, ByVal ind As Integer) As Single
        Dim v As Single
        Dim lst(3) As Byte

        ' Length is used as a Boolean, so only a zero-length array takes the 0 path; ind + 1 must
        ' still be inside the array.
        If reply.Length Then
            If ComboBoxFPConfig.SelectedIndex = 0 Then
                'little
                lst(1) = reply(ind + 1) \ 256
                lst(0) = reply(ind + 1) Mod 256

                lst(3) = reply(ind + 0) \ 256
                lst(2) = reply(ind + 0) Mod 256

                v = BitConverter.ToSingle(lst, 0)

            Else
                'big
                lst(1) = reply(ind + 0) \ 256
                lst(0) = reply(ind + 0) Mod 256
                lst(3) = reply(ind + 1) \ 256
                lst(2) = reply(ind + 1) Mod 256
                v = BitConverter.ToSingle(lst, 0)

            End If
            Return v
        Else
            Return 0
        End If

    End Function

    ''' <summary>
    ''' Inverse of getFloat: BitConverter.GetBytes gives the platform's byte order, and the two byte
    ''' pairs go to the registers in the order chosen by ComboBoxFPConfig. 1.0 becomes 16256 at ind
    ''' and 0 at ind + 1 with index 0, otherwise 0 and 16256.
    ''' </summary>
    Private Sub setFloat(ByRef reply() As Integer, ByVal ind As Integer, ByVal s As Single)
        Dim lst() As Byte = BitConverter.GetBytes(s)

        If ComboBoxFPConfig.SelectedIndex = 0 Then
            'little
            reply(ind + 1) = (lst(1) * 256) + (lst(0))
            reply(ind + 0) = (lst(3) * 256) + (lst(2))
        Else
            'big
            reply(ind + 0) = (lst(1) * 256) + (lst(0))
            reply(ind + 1) = (lst(3) * 256) + (lst(2))

        End If
    End Sub

    ''' <summary>
    ''' Shared failure exit for sendModbus: always closes the port, and shows SendErr only when sh
    ''' is set. ex is Nothing for a write that returned no data.
    ''' </summary>
    Private Sub sendModbusError(ByRef ex As Exception, ByVal sh As Boolean)
        If mCom.Serial_isOpen Then mCom.Serial_Close()
        If sh Then visualizzaMsgErrore(My.Resources.SendErr, ex)
    End Sub

    ''' <summary>
    ''' Both load buttons are disabled and pBar2 is shown while receiveModbus runs on the UI thread.
    ''' Success goes to state 9 and failure to state 1 with the not-connected status. Either way the
    ''' buttons are re-enabled and the bar hidden afterwards.
    ''' </summary>
    Private Sub btnLoadStrum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadStrum.Click
        btnLoadFile.Enabled = False
        btnLoadStrum.Enabled = False
        pBar2.Value = 0
        pBar2.Visible = True

        If receiveModbus() Then
            stato = 9
            nuovaTab()
            btnIndietro.Enabled = True
            btnAvanti.Enabled = False
        Else
            stato = 1
            txtStato.Text = My.Resources.StNonConnesso
            nuovaTab()
            btnIndietro.Enabled = True
            btnAvanti.Enabled = False

        End If
        btnLoadFile.Enabled = True
        btnLoadStrum.Enabled = True
        pBar2.Value = 0
        pBar2.Visible = False

    End Sub

    ''' <summary>
    ''' Joins a high and a low 16-bit register into one value, the inverse of setUnsignedLong: 1 and
    ''' 4464 give 70000; the 65536L literal keeps the multiplication in 64-bit arithmetic.
    ''' </summary>
    Private Function getUnsignedLong(ByRef reply() As Integer, ByVal ind As Integer) As ULong
        Return (reply(ind) * 65536L) + reply(ind + 1)
    End Function


#End Region

End Class
