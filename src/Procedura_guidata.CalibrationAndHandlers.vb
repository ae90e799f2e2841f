' Drives the calibration steps and most button, menu and timer events of a Modbus RTU setup wizard
' form. Each calibration helper closes the serial port, reopens it from the baud, parity, port and
' address controls, sets up mRtu, and writes one command to the device. The click handlers stop
' Timer4 around these writes and then show a result message. Navigation handlers set stato, call
' nuovaTab to show the matching page, and set which of btnAvanti and btnIndietro is enabled.
' flag_test_configurazione is set when calibration is entered and read when it ends, to pick the
' page that follows.
Imports System.IO.Ports

Partial Public Class Procedura_guidata
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Chooses the page opened by ButtonCellCalibration_Click: 0 leads to page 13, any other value
    ''' to page 14 through stato14().
    ''' </summary>
    Private mode As Integer
    ''' <summary>
    ''' True when calibration was opened with ButtonCellCalibration and False after
    ''' ButtonSendConfigurationAndCell. The two end-of-calibration handlers read it to choose page
    ''' 10 or page 6.
    ''' </summary>
    Private flag_test_configurazione As Boolean
    ' Variabile che memorizza lo stato attuale della procedura guidata.
    'Variabile che tiene traccia dei secondi di attesa durante le fasi di calibrazione.
    Private contatore_secondi As Integer
    ''' <summary>
    ''' Disposed in Dispose only when it is not Nothing.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Progress bar for btn_sendClone; it is shown only while sendModbus runs.
    ''' </summary>
    Friend WithEvents pBarMult As System.Windows.Forms.ProgressBar
    ''' <summary>
    ''' Modbus address copied into NumericUpDownModbusNewAddr before the clone send.
    ''' </summary>
    Friend WithEvents numAddrSendMult As System.Windows.Forms.NumericUpDown

    ''' <summary>
    ''' Swallows every exception, so a failed port query leaves the list as it was or half rebuilt,
    ''' and the timer keeps ticking.
    ''' </summary>
    Private Sub Timer2_action()
        Try

            ' The selection is restored by port name, so a port plugged in or removed between ticks
            ' does not move it. A chosen port that is gone leaves nothing selected.
            Dim porta As Object = cmbModbusCom.SelectedItem
            Dim Porte_seriale As String() = mCom.Get_Serial()
            Array.Sort(Porte_seriale)
            ' Sorting and then reversing gives descending string order, e.g. COM1, COM10, COM3
            ' becomes COM3, COM10, COM1.
            Array.Reverse(Porte_seriale)

            cmbModbusCom.Items.Clear()
            For i As Integer = 0 To Porte_seriale.Length - 1

                cmbModbusCom.Items.Add(Porte_seriale(i))
            Next
            If Porte_seriale.Length > 0 Then
                cmbModbusCom.SelectedIndex = cmbModbusCom.Items.IndexOf(porta)
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Refreshes the port list on every tick, keeping the user's current pick by name.
    ''' </summary>
    Private Sub Timer2_Tick_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Timer2_action()
    End Sub

    Private Sub btnModCfg_Click(sender As Object, e As EventArgs) Handles btnModCfg.Click
        stato = 8
        btnAvanti.Enabled = False
        btnIndietro.Enabled = True

        nuovaTab()
    End Sub

    Private Sub ButtonTornaMenuCfg_Click(sender As Object, e As EventArgs) Handles ButtonTornaMenuCfg.Click
        stato = 7
        btnAvanti.Enabled = False
        btnIndietro.Enabled = True
        nuovaTab()
    End Sub

    ''' <summary>
    ''' Unlike the flash handlers, this shows no message after the write.
    ''' </summary>
    Private Sub ButtonGetTareRAM_Click(sender As Object, e As EventArgs) Handles ButtonGetTareRAM.Click
        Timer4.Stop()
        GetTareRAM()
        Timer4.Start()

    End Sub

    ''' <summary>
    ''' Same setup as the other three helpers below: close the port if open, reopen it from the
    ''' form's settings, point mRtu at it with 3 retries, a 1000 timeout and the chosen address,
    ''' then write one value to register 67.
    ''' </summary>
    Private Sub GetTareRAM()
        If mCom.Serial_isOpen() Then
            mCom.Serial_Close()
        End If
        ' Needs a baud item selected (index -1 makes Items.Item throw) and a space after the
        ' number. An item "9600 " followed by any text yields "9600"; without a space,
        ' Substring(0, -1) throws.
        Dim x As String = cmbModbusBaud.Items.Item(cmbModbusBaud.SelectedIndex)
        x = x.Substring(0, x.IndexOf(" "))

        Dim p As Parity
        ' Index 0 maps to None and 2 to Even. Index 1, or any other index, falls through to Odd.
        If cmbModbusParity.SelectedIndex = 0 Then
            p = Parity.None
        ElseIf cmbModbusParity.SelectedIndex = 2 Then
            p = Parity.Even
        Else
            p = Parity.Odd
        End If
        ' A port must be selected; the port name is the item text that Timer2_action put into the
        ' list.
        mCom.Serial_Open(cmbModbusCom.Items.Item(cmbModbusCom.SelectedIndex), x, p, 8, StopBits.One, 300, Handshake.None)
        mRtu.Modbus_setSerial(mCom)
        mRtu.nRetry = 3
        mRtu.Address = numModbusAddr.Value
        mRtu.Timeout = 1000
        'set tare ram
        mRtu.Write_Single_Register(67, 49594)

    End Sub
    ''' <summary>
    ''' Identical to GetTareRAM apart from the value written to register 67.
    ''' </summary>
    Private Sub GetTareFLASH()
        If mCom.Serial_isOpen() Then
            mCom.Serial_Close()
        End If
        Dim x As String = cmbModbusBaud.Items.Item(cmbModbusBaud.SelectedIndex)
        x = x.Substring(0, x.IndexOf(" "))

        Dim p As Parity
        If cmbModbusParity.SelectedIndex = 0 Then
            p = Parity.None
        ElseIf cmbModbusParity.SelectedIndex = 2 Then
            p = Parity.Even
        Else
            p = Parity.Odd
        End If
        mCom.Serial_Open(cmbModbusCom.Items.Item(cmbModbusCom.SelectedIndex), x, p, 8, StopBits.One, 300, Handshake.None)
        mRtu.Modbus_setSerial(mCom)
        mRtu.nRetry = 3
        mRtu.Address = numModbusAddr.Value
        mRtu.Timeout = 1000
        'set tare flash done 
        mRtu.Write_Single_Register(67, 49914)
    End Sub
    ''' <summary>
    ''' Identical to GetTareRAM apart from the value written to register 67.
    ''' </summary>
    Private Sub GetFullScaleFLASH()
        If mCom.Serial_isOpen() Then
            mCom.Serial_Close()
        End If
        Dim x As String = cmbModbusBaud.Items.Item(cmbModbusBaud.SelectedIndex)
        x = x.Substring(0, x.IndexOf(" "))

        Dim p As Parity
        If cmbModbusParity.SelectedIndex = 0 Then
            p = Parity.None
        ElseIf cmbModbusParity.SelectedIndex = 2 Then
            p = Parity.Even
        Else
            p = Parity.Odd
        End If
        mCom.Serial_Open(cmbModbusCom.Items.Item(cmbModbusCom.SelectedIndex), x, p, 8, StopBits.One, 300, Handshake.None)
        mRtu.Modbus_setSerial(mCom)
        mRtu.nRetry = 3
        mRtu.Address = numModbusAddr.Value
        mRtu.Timeout = 1000
        'set full scale flash
        mRtu.Write_Single_Register(67, 50700)
    End Sub
    ''' <summary>
    ''' Same port and mRtu setup as GetTareRAM. It then writes NumericUpDownKnownWeight as a float
    ''' over two registers starting at 47.
    ''' </summary>
    Private Sub SetKnownWeight()
        If mCom.Serial_isOpen() Then
            mCom.Serial_Close()
        End If
        Dim x As String = cmbModbusBaud.Items.Item(cmbModbusBaud.SelectedIndex)
        x = x.Substring(0, x.IndexOf(" "))

        Dim p As Parity
        If cmbModbusParity.SelectedIndex = 0 Then
            p = Parity.None
        ElseIf cmbModbusParity.SelectedIndex = 2 Then
            p = Parity.Even
        Else
            p = Parity.Odd
        End If
        mCom.Serial_Open(cmbModbusCom.Items.Item(cmbModbusCom.SelectedIndex), x, p, 8, StopBits.One, 300, Handshake.None)
        mRtu.Modbus_setSerial(mCom)
        mRtu.nRetry = 3
        mRtu.Address = numModbusAddr.Value
        mRtu.Timeout = 1000

        ' dati(2) has indexes 0 to 2. setFloat fills from index 0, and two registers are sent.
        Dim dati(2) As Integer
        setFloat(dati, 0, NumericUpDownKnownWeight.Value)
        mRtu.Write_Multiple_Register(47, 2, dati)

    End Sub

    ''' <summary>
    ''' Runs the same steps as ButtonGetTareFLASHUNKNOWN_Click; no Handles clause is attached here.
    ''' </summary>
    Private Sub ButtonResetContatori_Click(sender As Object, e As EventArgs)
        Timer4.Stop()
        GetTareFLASH()
        visualizzaMsg(My.Resources.TaraAcquisita)
        Timer4.Start()
    End Sub

    ''' <summary>
    ''' Runs the same steps as ButtonGetKnown_Click; no Handles clause is attached here.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs)
        Timer4.Stop()
        GetFullScaleFLASH()
        visualizzaMsg(My.Resources.PesoCampioneAcquisito)
        Timer4.Start()
    End Sub

    ''' <summary>
    ''' Stopping Timer4 first and starting it at the end means no Timer4 tick runs while the port is
    ''' being reopened and written.
    ''' </summary>
    Private Sub ButtonGetTareFLASHUNKNOWN_Click(sender As Object, e As EventArgs) Handles ButtonGetTareFLASHUNKNOWN.Click
        Timer4.Stop()
        GetTareFLASH()
        visualizzaMsg(My.Resources.TaraAcquisita)
        Timer4.Start()

    End Sub

    ''' <summary>
    ''' Same tare-to-flash sequence as the unknown-weight button, used on the known-weight page.
    ''' </summary>
    Private Sub ButtonGetTareKnown_Click(sender As Object, e As EventArgs) Handles ButtonGetTareKnown.Click
        Timer4.Stop()
        GetTareFLASH()
        visualizzaMsg(My.Resources.TaraAcquisita)
        Timer4.Start()
    End Sub

    ''' <summary>
    ''' Writes the full-scale command after the tare step on the same page.
    ''' </summary>
    Private Sub ButtonGetKnown_Click(sender As Object, e As EventArgs) Handles ButtonGetKnown.Click
        Timer4.Stop()
        GetFullScaleFLASH()
        visualizzaMsg(My.Resources.PesoCampioneAcquisito)
        Timer4.Start()
    End Sub

    ''' <summary>
    ''' Sends the weight, then sendReset, and closes the port itself so that Timer4 finds it closed
    ''' when it restarts.
    ''' </summary>
    Private Sub ButtonSetKnown_Click(sender As Object, e As EventArgs) Handles ButtonSetKnown.Click
        Timer4.Stop()
        SetKnownWeight()
        sendReset()
        visualizzaMsg(My.Resources.PesoCampioneImpostato)
        If mCom.Serial_isOpen() Then
            mCom.Serial_Close()
        End If
        ' Blocks the form's thread for 3000 ms before Timer4 resumes.
        System.Threading.Thread.Sleep(3000)
        Timer4.Start()

    End Sub

    ''' <summary>
    ''' The mode and unit combos both re-run stato3, so the page is refreshed on every change.
    ''' </summary>
    Private Sub ComboBoxMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxMode.SelectedIndexChanged
        stato3()

    End Sub

    Private Sub ComboBoxMeasureUnit_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxMeasureUnit.SelectedIndexChanged
        stato3()
    End Sub

    ''' <summary>
    ''' Input/output select and output mode both re-run stato5.
    ''' </summary>
    Private Sub ComboBoxInOutSelect_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxInOutSelect.SelectedIndexChanged
        stato5()
    End Sub

    Private Sub ComboBoxOutMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxOutMode.SelectedIndexChanged
        stato5()

    End Sub

    ''' <summary>
    ''' The flag is set before the branch, so the extra assignment in the mode-0 branch changes
    ''' nothing.
    ''' </summary>
    Private Sub ButtonCellCalibration_Click(sender As Object, e As EventArgs) Handles ButtonCellCalibration.Click
        flag_test_configurazione = True
        If mode = 0 Then
            stato = 13
            flag_test_configurazione = True
            btnAvanti.Enabled = False
            btnIndietro.Enabled = True
        Else
            ' stato14() runs before nuovaTab shows page 14.
            stato = 14
            stato14()
            btnAvanti.Enabled = False
            btnIndietro.Enabled = True
        End If
        nuovaTab()

    End Sub

    ''' <summary>
    ''' Has the same body as ButtonEndCalWith_Click. With the flag set it returns to page 10;
    ''' otherwise it goes to page 6 and stops the Timer4 polling started after the send.
    ''' </summary>
    Private Sub ButtonEndCalWithout_Click(sender As Object, e As EventArgs) Handles ButtonEndCalWithout.Click

        If flag_test_configurazione = True Then
            stato = 10
            btnAvanti.Enabled = False
            btnIndietro.Enabled = True
        Else

            stato = 6
            stato6()

            Timer4.Stop()


            btnAvanti.Enabled = False
            btnIndietro.Enabled = True
        End If
        nuovaTab()
    End Sub

    ''' <summary>
    ''' Same flag-driven choice as ButtonEndCalWithout_Click.
    ''' </summary>
    Private Sub ButtonEndCalWith_Click(sender As Object, e As EventArgs) Handles ButtonEndCalWith.Click

        If flag_test_configurazione = True Then
            stato = 10
            btnAvanti.Enabled = False
            btnIndietro.Enabled = True
        Else
            stato = 6
            stato6()

            Timer4.Stop()


            btnAvanti.Enabled = False
            btnIndietro.Enabled = True
        End If
        nuovaTab()
    End Sub

    ''' <summary>
    ''' Clears the flag, so ending calibration later leads to page 6 and not page 10.
    ''' </summary>
    Private Sub ButtonSendConfigurationAndCell_Click(sender As Object, e As EventArgs) Handles ButtonSendConfigurationAndCell.Click
        flag_test_configurazione = False
        pBar1.Visible = True
        ' The bar steps 0, 2, 5 before the send; sendModbus then drives it through the pBar1
        ' argument.
        pBar1.Value = 0
        'disactivate for test pBar1
        pBar1.Value = 2


        pBar1.Value = 5

        ' When offline and ricercaOffline fails, the wizard falls back to page 6. Parity and baud
        ' default to index 0 if nothing was chosen, and the port list is filled at once instead of
        ' waiting for the first Timer2 tick.
        If offline Then
            If Not ricercaOffline() Then
                stato = 6
                stato6()
                nuovaTab()
                btnIndietro.Enabled = True
                btnAvanti.Enabled = True
                If cmbModbusParity.SelectedIndex = -1 Then
                    cmbModbusParity.SelectedIndex = 0

                End If
                If cmbModbusBaud.SelectedIndex = -1 Then
                    cmbModbusBaud.SelectedIndex = 0

                End If
                Timer2_action()
                Timer2.Start()
                Exit Sub
            End If
        End If

        ' A failed send has already been reported by sendModbus, so the wizard stays on this page.
        Dim inviato As Boolean = sendModbus(pBar1, True)
        pBar1.Value = 0
        pBar1.Visible = False
        If Not inviato Then Exit Sub
        'Parsa alla stato successivo
        If ComboBoxMode.SelectedIndex = 0 Then
            stato = 13
            btnAvanti.Enabled = False
            btnIndietro.Enabled = True
        Else
            stato = 14
            btnAvanti.Enabled = False
            btnIndietro.Enabled = True
            stato14()
        End If
        'Avvia il Timer4 per aggiornare lo stato della bilancia
        Timer4.Start()
        nuovaTab()
    End Sub

    ''' <summary>
    ''' Same offline fallback as above. It then sends the configuration but ignores the result and
    ''' stays on the current page.
    ''' </summary>
    Private Sub Btn_InviaCfg_Click(sender As Object, e As EventArgs) Handles Btn_InviaCfg.Click

        If offline Then
            If Not ricercaOffline() Then

                stato = 6
                stato6()
                nuovaTab()
                btnIndietro.Enabled = True
                btnAvanti.Enabled = True
                If cmbModbusParity.SelectedIndex = -1 Then
                    cmbModbusParity.SelectedIndex = 0

                End If
                If cmbModbusBaud.SelectedIndex = -1 Then
                    cmbModbusBaud.SelectedIndex = 0

                End If
                Timer2_action()
                Timer2.Start()
                Exit Sub
            End If
        End If
        pBar1.Value = 0
        pBar1.Visible = True
        sendModbus(pBar1, True)
        pBar1.Value = 0
        pBar1.Visible = False

    End Sub

    Private Sub LinguaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LinguaToolStripMenuItem.Click
        cambiaLingua(True)
    End Sub

    Private Sub ControllaAggiornamentoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ControllaAggiornamentoToolStripMenuItem.Click
        checkVersione()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        Close()

    End Sub
    ''' <summary>
    ''' Manual detection page: parity starts at None and the port list is filled at once, then
    ''' refreshed by Timer2.
    ''' </summary>
    Private Sub btnRicercaMan_Click(sender As Object, e As EventArgs) Handles btnRicercaMan.Click
        'Passa allo stato di rilevamento manuale ( permette la scelta della porta COM e del baud rate
        stato = 11
        'Visualizza lo stato corrente ( Rilevamento manuale dell'interfaccia
        nuovaTab()
        btnIndietro.Enabled = True
        btnAvanti.Enabled = True
        cmbModbusParity.SelectedIndex = 0
        ' IIf evaluates both branches and returns Object. Default 6 with last 3 gives 3; both 6
        ' gives 6, so the last-used index is applied.
        cmbModbusBaud.SelectedIndex = IIf(defaultBaudRateIndex = lastBaudRateIndex, defaultBaudRateIndex, lastBaudRateIndex)

        Timer2_action()
        Timer2.Start()
        ' Leaves offline mode, so later sends skip the ricercaOffline branch.
        setOffline(False)
    End Sub

    Private Sub TabPage3_Click(sender As Object, e As EventArgs) Handles TabPage3.Click

    End Sub

    ''' <summary>
    ''' Each of these three combos re-runs the handler for its own page on a change.
    ''' </summary>
    Private Sub ComboBoxHysteresis_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxHysteresis.SelectedIndexChanged
        stato4()
    End Sub

    Private Sub cmbMBon_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbMBon.SelectedIndexChanged
        stato12()

    End Sub

    Private Sub ComboBoxOutType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxOutType.SelectedIndexChanged
        stato16()
    End Sub

    ''' <summary>
    ''' When offline and the search fails, only a message is shown and nothing is sent.
    ''' </summary>
    Private Sub btn_sendClone_Click(sender As Object, e As EventArgs) Handles btn_sendClone.Click

        If offline Then
            If Not ricercaOffline() Then

                visualizzaMsg(My.Resources.impostaAddrModbus1)
                Exit Sub
            End If
        End If
        ' Setting the index raises cmbMBon_SelectedIndexChanged when it differs, which runs
        ' stato12 before the send.
        cmbMBon.SelectedIndex = 1
        NumericUpDownModbusNewAddr.Value = numAddrSendMult.Value
        pBarMult.Value = 0
        pBarMult.Visible = True
        Dim returnVal As Boolean = sendModbus(pBarMult, True)
        pBarMult.Value = 0
        pBarMult.Visible = False
        'Parsa alla stato successivo

        If returnVal = False Then
            ' On a failed send the wizard returns to page 2 as not connected, resets parity to 0
            ' and baud to index 6, and restarts port polling.
            stato = 2
            txtStato.Text = My.Resources.StNonConnesso
            nuovaTab()
            btnIndietro.Enabled = True
            btnAvanti.Enabled = True
            cmbModbusParity.SelectedIndex = 0
            cmbModbusBaud.SelectedIndex = 6
            Timer2_action()
            Timer2.Start()
        End If
    End Sub

    ''' <summary>
    ''' Opens page 17 with btnAvanti disabled; the clone send happens from that page.
    ''' </summary>
    Private Sub btnSendMultipleStrum_Click(sender As Object, e As EventArgs) Handles btnSendMultipleStrum.Click
        stato = 17
        nuovaTab()
        btnIndietro.Enabled = True
        btnAvanti.Enabled = False
    End Sub

    ''' <summary>
    ''' Has no Handles clause here, so contatore_secondi grows only if the handler is attached
    ''' elsewhere.
    ''' </summary>
    Private Sub Timer_attese_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'incrementa il contatore di secondi
        contatore_secondi += 1
    End Sub

    Private Sub TabPage8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage8.Click

    End Sub

    Private Sub HelpToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HelpToolStripMenuItem1.Click
        showHelp()
    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Releases the designer components before the base form dispose; with disposing False only
        ' the base call runs.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
