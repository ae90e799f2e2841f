' Runs a step-by-step configuration wizard for a device reached over a serial Modbus RTU link, and
' shows one tab page per step. At load, every designer tab page is moved into the tabs array, and
' TabControl1 keeps only tabs(stato). The back and forward handlers change stato and run that
' step's stato* routine, which enables or fills controls from earlier choices; nuovaTab then swaps
' the visible page. Connecting goes through checkConnected, which probes register 0, and then
' check_fw_rel, which reads register 1 into fw; both share the single mCom port and the mRtu
' client. Automatic search does one probe per Timer3 tick over every port, every ra_values
' baud/parity entry and every address in that entry's range, while offline mode skips the device
' and sets fw by hand.
Imports System.IO

Imports System.IO.Ports


Partial Public Class Procedura_guidata
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These are INI section and key names; clsINI.INI_LEGGI and INI_SCRIVI take the section first
    ''' and then the key, as the load handler and cambiaLingua show.
    ''' </summary>
    Public Shared sezGenerale As String = "GENERAL"
    Public Shared sezHelp As String = "HELP-"

    Public Shared keyWkDir As String = "WORKING DIR"
    Public Shared keyLang As String = "LANGUAGE"
    Public Shared keyStart As String = "FIRSTSTART"
    Public Shared keyUpdate As String = "UPDATE"
    Public Shared keyUpdateName As String = "UPDATE-NAME"

    ''' <summary>
    ''' This path is built once, when the class is first used, from the folder of the running
    ''' executable, so the default file is looked for beside the program and not in the current
    ''' directory.
    ''' </summary>
    Public Shared default_ini As String = IO.Path.Combine(IO.Path.GetDirectoryName(Application.ExecutablePath), "default.fenneria")


    ''' <summary>
    ''' Returns True only when the dialog closes with DialogResult.OK; Cancel, closing the window or
    ''' any other result counts as a refusal.
    ''' </summary>
    Public Function visualizzaConfermaMsg(ByVal s As String) As Boolean

        Dim vl As New frmVisualizzaMessaggio(2, s, Me.Location, Me.Size)
        If vl.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Return True
        Else
            Return False
        End If

    End Function

    Public Sub visualizzaMsg(ByVal s As String)
        Dim vl As New frmVisualizzaMessaggio(1, s, Me.Location, Me.Size)
        vl.ShowDialog()
    End Sub

    ''' <summary>
    ''' Shows the message first and then, only when ex is not Nothing, a second dialog with
    ''' ex.ToString, which holds the exception type, message and stack trace; passing Nothing
    ''' behaves like visualizzaMsg.
    ''' </summary>
    Public Sub visualizzaMsgErrore(ByVal s As String, ByVal ex As Exception)
        Dim vl As New frmVisualizzaMessaggio(1, s, Me.Location, Me.Size)
        vl.ShowDialog()

        If ex IsNot Nothing Then
            vl = New frmVisualizzaMessaggio(1, ex.ToString, Me.Location, Me.Size)
            vl.ShowDialog()
        End If

    End Sub

    Private Sub Procedura_guidata_Load(ByVal sender As System.Object, _
                            ByVal e As System.EventArgs) Handles MyBase.Load

        ' The array is sized to the designer page count, and each page's index here becomes the
        ' step number kept in stato, so every stato value used below must be lower than this count
        ' and the page order must follow the step numbers.
        tabs = New TabPage(TabControl1.TabCount - 1) {}

        Dim i As Integer
        ' Index 0 is always the one removed, so pages are collected in designer order while the
        ' control empties.
        For i = 0 To TabControl1.TabCount - 1
            tabs(i) = TabControl1.TabPages(0)
            TabControl1.TabPages.RemoveAt(0)
        Next i

        ' From here on TabControl1 holds exactly one page, which nuovaTab relies on when it
        ' removes index 0.
        stato = 0
        TabControl1.TabPages.Add(tabs(stato))
        TabControl1.TabPages(0).Text = ""
        btnIndietro.Enabled = False
        btnAvanti.Enabled = True
        ButtonHome.Enabled = True

        cmbModbusParity.SelectedIndex = 0
        cmbModbusBaud.SelectedIndex = 0

        txtStato.Text = My.Resources.StNonConnesso

        Dim v As Version = System.Reflection.Assembly.GetExecutingAssembly.GetName.Version
        ' Minor and Build are joined with no separator, so version 1.2.3 shows as VER 1.23.
        Label_versione.Text = String.Format("VER {0}.{1}{2}", v.Major, v.Minor, v.Build)

        ' An empty string is returned when the key is absent.
        wkdir = clsINI.INI_LEGGI(inifile, sezGenerale, keyWkDir, "")
    End Sub

    ''' <summary>
    ''' Only stores the chosen culture in the INI file and does not apply it to the running form; b
    ''' decides whether the user is told that a restart is needed.
    ''' </summary>
    Private Sub cambiaLingua(ByVal b As Boolean)
        Dim v As New frmSelezioneLinguaggio(cult)
        If v.ShowDialog() = DialogResult.OK Then
            clsINI.INI_SCRIVI(inifile, sezGenerale, keyLang, v.cult)
            If b Then
                visualizzaMsg(My.Resources.avvertimentoRestart)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Packs s into 16-bit values two characters at a time, the first character in the low byte and
    ''' the second in the high byte, from reply(pos) onward; reply must already have room for
    ''' (length+1)\2 entries. For example, 'ABC' is padded to four characters and gives reply(pos) =
    ''' 66*256+65 = 16961 and reply(pos+1) = 0*256+67 = 67.
    ''' </summary>
    Private Sub buildWord(ByRef reply() As Integer, ByVal pos As Integer, ByVal s As String)
        If s.Length Mod 2 <> 0 Then
            s = s & Chr(0)
        End If

        For i As Integer = 0 To (s.Length / 2) - 1
            reply(pos + i) = Asc(s(2 * i + 1)) * 256 + Asc(s(2 * i))
        Next
    End Sub

    ''' <summary>
    ''' Shifts by integer division by 2^nr_bit, which drops the low bits: 4660 shifted by 8 gives
    ''' 4660 \ 256 = 18.
    ''' </summary>
    Private Function Right_Shift(ByVal valore As UInt32, ByVal nr_bit As Integer) As UInt32
        Return valore \ Math.Pow(2, nr_bit)
    End Function

    ''' <summary>
    ''' Multiplies by 2^nr_bit as a Double and converts the result back to UInt32, so bits moved
    ''' past bit 31 are not dropped: 18 shifted by 8 gives 4608, but a product above UInt32.MaxValue
    ''' raises OverflowException on the conversion.
    ''' </summary>
    Private Function Left_Shift(ByVal valore As UInt32, ByVal nr_bit As Integer) As UInt32
        Return valore * Math.Pow(2, nr_bit)
    End Function

    ''' <summary>
    ''' Every probe in this form uses the same port, and a successful checkConnected leaves it open,
    ''' so it is closed here.
    ''' </summary>
    Private Sub Procedura_guidata_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If mCom.Serial_isOpen Then
            mCom.Serial_Close()
        End If
    End Sub

    ''' <summary>
    ''' Moves forward through the configuration steps in the order 3, 4, 5, 16, 12, 15, 6 and runs
    ''' each step's routine before its page appears. Step 0 goes to 1, step 11 tries a manual
    ''' connection, and any other step keeps its value. nuovaTab at the end always reloads
    ''' tabs(stato), even when stato did not change.
    ''' </summary>
    Private Sub btnAvanti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAvanti.Click

        If stato = 0 Then
            stato = 1
            btnIndietro.Enabled = True
            btnAvanti.Enabled = False

            txtStato.Text = My.Resources.StNonConnesso

        ElseIf stato = 3 Then
            stato = 4
            stato4()
            btnIndietro.Enabled = True
            btnAvanti.Enabled = True
        ElseIf stato = 4 Then
            stato = 5
            stato5()
            btnAvanti.Enabled = True
            btnIndietro.Enabled = True
        ElseIf stato = 5 Then
            stato = 16
            stato16()
            btnAvanti.Enabled = True
            btnIndietro.Enabled = True
        ElseIf stato = 16 Then
            stato = 12
            stato12()
            btnAvanti.Enabled = True
            btnIndietro.Enabled = True
        ElseIf stato = 12 Then
            stato = 15
            stato15()
            btnAvanti.Enabled = True
            btnIndietro.Enabled = True
        ElseIf stato = 15 Then
            stato = 6
            stato6()
            ' Step 6 is the last configuration page, so forward is disabled there.
            btnAvanti.Enabled = False
            btnIndietro.Enabled = True
        ElseIf stato = 11 Then
            ' A manual connection is a live device session, so offline mode is cleared before
            ' probing.
            setOffline(False)

            Try
                ' The index is saved before the probe, so it is kept even when the connection
                ' fails.
                lastBaudRateIndex = cmbModbusBaud.SelectedIndex
                Dim s As String = cmbModbusBaud.Items(cmbModbusBaud.SelectedIndex)
                ' Baud item text is read up to its first space, so it must start with the number;
                ' an item with no space makes Substring throw, and the Catch below reports that as
                ' not connected.
                s = s.Substring(0, s.IndexOf(" "))

                ' Both probes must pass: checkConnected identifies the device, and check_fw_rel
                ' sets fw and rejects firmware below 1007. The parity combo index is passed as p,
                ' so its item order must match the 0/2/other mapping in those functions.
                If checkConnected(cmbModbusCom.Items(cmbModbusCom.SelectedIndex), CInt(s), cmbModbusParity.SelectedIndex, numModbusAddr.Value) Then

                    If check_fw_rel(cmbModbusCom.Items(cmbModbusCom.SelectedIndex), CInt(s), cmbModbusParity.SelectedIndex, numModbusAddr.Value) Then
                        Timer2.Stop()
                        stato = 7
                        btnAvanti.Enabled = False
                        btnIndietro.Enabled = True
                        visualizzaMsg(My.Resources.ConnessoaFENNERIA + " : " + cmbModbusCom.SelectedItem + " Addr : " + String.Format("{0}", numModbusAddr.Value) + " Baud : " + s + " Parity : " + cmbModbusParity.SelectedItem)
                        showStatoConnesso()
                    Else
                        visualizzaMsg(My.Resources.FwError)
                        txtStato.Text = My.Resources.StNonConnesso
                        ' Staying on step 11 lets the user change port, baud, parity or address
                        ' and try again.
                        stato = 11
                        btnAvanti.Enabled = True
                        btnIndietro.Enabled = True
                    End If

                Else
                    visualizzaMsg(My.Resources.NonConnessoaFENNERIA)

                    txtStato.Text = My.Resources.StNonConnesso
                    stato = 11
                    btnAvanti.Enabled = True
                    btnIndietro.Enabled = True
                End If
            Catch ex As Exception
                visualizzaMsg(My.Resources.NonConnessoaFENNERIA)

                txtStato.Text = My.Resources.StNonConnesso
            End Try

        End If

        nuovaTab()
    End Sub

    ''' <summary>
    ''' Enables exactly one of the two calibration groups from ComboBoxMode: index 0 uses the cell
    ''' full-scale group, and any other index uses the known-weight group.
    ''' </summary>
    Private Sub stato3()
        If ComboBoxMode.SelectedIndex = 0 Then
            GroupBoxKnownWeight.Enabled = False
            DratefenGroupBoxCellFullScale.Enabled = True
        Else
            GroupBoxKnownWeight.Enabled = True
            DratefenGroupBoxCellFullScale.Enabled = False
        End If

        ' The ADC polarity group appears only from firmware 1009. Offline mode sets fw to 1009 and
        ' therefore shows it.
        If fw > 1008 Then
            GroupBoxADCPolarity.Visible = True
            If ComboBoxMode.SelectedIndex = 0 Then
                GroupBoxADCPolarity.Enabled = False
                ' With mode 0 the polarity box is locked and reset to its first entry, so a value
                ' picked in another mode does not carry over.
                ComboBoxADCPolarity.SelectedIndex = 0
            Else
                GroupBoxADCPolarity.Enabled = True
            End If
        Else
            GroupBoxADCPolarity.Visible = False
        End If

        ' The unit labels copy the current measure unit each time the step is entered.
        TextBoxUnitCellFullScale.Text = ComboBoxMeasureUnit.SelectedItem
        TextBoxKnonWeight.Text = ComboBoxMeasureUnit.SelectedItem
    End Sub

    ''' <summary>
    ''' Resolution can be edited only when hysteresis index 1 is selected.
    ''' </summary>
    Private Sub stato4()
        If ComboBoxHysteresis.SelectedIndex = 1 Then
            DratefenGroupBoxResolution.Enabled = True
        Else
            DratefenGroupBoxResolution.Enabled = False
        End If

    End Sub

    Private Sub stato5()
        ' In/out index 0 enables the digital output groups. The threshold group also needs output
        ' mode 1, so with any other in/out choice it stays disabled whatever the mode.
        If ComboBoxInOutSelect.SelectedIndex = 0 Then
            GroupBoxDigOutConf.Enabled = True
            GroupBoxNCNO.Enabled = True

        Else
            GroupBoxDigOutConf.Enabled = False
            GroupBoxNCNO.Enabled = False
        End If


        TextBoxThreshold.Text = ComboBoxMeasureUnit.SelectedItem

        If ComboBoxOutMode.SelectedIndex = 1 And ComboBoxInOutSelect.SelectedIndex = 0 Then
            GroupBoxThreshold.Enabled = True
        Else
            GroupBoxThreshold.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Refreshes the unit labels and enables the protocol group only when cmbMBon is not at index
    ''' 0; step 6 uses the same index 0 to hide the DIP-switch diagram.
    ''' </summary>
    Private Sub stato12()
        TextBox100Out.Text = ComboBoxMeasureUnit.SelectedItem
        TextBox0Out.Text = ComboBoxMeasureUnit.SelectedItem
        TextBoxDPeso.Text = ComboBoxMeasureUnit.SelectedItem

        If cmbMBon.SelectedIndex = 0 Then
            DratefenGroupBoxProtocol.Enabled = False
        Else
            DratefenGroupBoxProtocol.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Timer4 is stopped before the shared port is closed and started again afterwards, so its next
    ''' tick comes a full interval after the close.
    ''' </summary>
    Private Sub stato14()
        Timer4.Stop()
        If mCom.Serial_isOpen Then
            mCom.Serial_Close()
        End If
        Timer4.Start()
    End Sub

    ''' <summary>
    ''' Draws the DIP switches from earlier choices. DIP1 is on for in/out index 0, and DIP2 and
    ''' DIP3 show the output type index as two bits with DIP2 as the high bit, so index 2 gives
    ''' on/off. DIP4 is always off, and DIP5 is on for any mode other than 0; a type index outside 0
    ''' to 3 leaves DIP2 and DIP3 as they were.
    ''' </summary>
    Private Sub stato15()
        If ComboBoxInOutSelect.SelectedIndex = 0 Then
            PictureBoxDip1.BackgroundImage = My.Resources.dip_generic_on
        Else
            PictureBoxDip1.BackgroundImage = My.Resources.dip_generic_off
        End If

        If ComboBoxOutType.SelectedIndex = 0 Then
            PictureBoxDip2.BackgroundImage = My.Resources.dip_generic_off
            PictureBoxDip3.BackgroundImage = My.Resources.dip_generic_off
        ElseIf ComboBoxOutType.SelectedIndex = 1 Then
            PictureBoxDip2.BackgroundImage = My.Resources.dip_generic_off
            PictureBoxDip3.BackgroundImage = My.Resources.dip_generic_on
        ElseIf ComboBoxOutType.SelectedIndex = 2 Then
            PictureBoxDip2.BackgroundImage = My.Resources.dip_generic_on
            PictureBoxDip3.BackgroundImage = My.Resources.dip_generic_off
        ElseIf ComboBoxOutType.SelectedIndex = 3 Then
            PictureBoxDip2.BackgroundImage = My.Resources.dip_generic_on
            PictureBoxDip3.BackgroundImage = My.Resources.dip_generic_on
        End If

        If ComboBoxMode.SelectedIndex = 0 Then
            PictureBoxDip4.BackgroundImage = My.Resources.dip_generic_off
            PictureBoxDip5.BackgroundImage = My.Resources.dip_generic_off
        Else
            PictureBoxDip4.BackgroundImage = My.Resources.dip_generic_off
            PictureBoxDip5.BackgroundImage = My.Resources.dip_generic_on
        End If
    End Sub

    Private Sub stato16()

        ' Presets the output range for the selected type; the final Else treats index 3, and any
        ' other index including -1 for no selection, as 4-20mA.
        If ComboBoxOutType.SelectedIndex = 0 Then ' 0-10V
            TextBox100Out.Text = "10"
            TextBox0Out.Text = "0"
            TextBoxUnitMis100Out.Text = "V"
            TextBoxUnitMis0Out.Text = "V"
        ElseIf ComboBoxOutType.SelectedIndex = 1 Then ' 0-5V
            TextBox100Out.Text = "5"
            TextBox0Out.Text = "0"
            TextBoxUnitMis100Out.Text = "V"
            TextBoxUnitMis0Out.Text = "V"
        ElseIf ComboBoxOutType.SelectedIndex = 2 Then ' 0-20mA
            TextBox100Out.Text = "20"
            TextBox0Out.Text = "0"
            TextBoxUnitMis100Out.Text = "mA"
            TextBoxUnitMis0Out.Text = "mA"
        Else ' 4-20mA
            TextBox100Out.Text = "20"
            TextBox0Out.Text = "4"
            TextBoxUnitMis100Out.Text = "mA"
            TextBoxUnitMis0Out.Text = "mA"
        End If

        TextBoxUnitMeasOut100.Text = ComboBoxMeasureUnit.SelectedItem
        TextBoxUnitMeasOut0.Text = ComboBoxMeasureUnit.SelectedItem
    End Sub

    ''' <summary>
    ''' On the final page, cmbMBon index 0 hides all eight DIP pictures and labels and shows the
    ''' baud and address labels instead; any other index does the opposite.
    ''' </summary>
    Private Sub stato6()
        If cmbMBon.SelectedIndex = 0 Then

            PictureBoxDip1Completed.Visible = False
            PictureBoxDip2Completed.Visible = False
            PictureBoxDip3Completed.Visible = False
            PictureBoxDip4Completed.Visible = False
            PictureBoxDip5Completed.Visible = False
            PictureBoxDip6Completed.Visible = False
            PictureBoxDip7Completed.Visible = False
            PictureBoxDip8Completed.Visible = False
            LabelDIP1.Visible = False
            LabelDIP2.Visible = False
            LabelDIP3.Visible = False
            LabelDIP4.Visible = False
            LabelDIP5.Visible = False
            LabelDIP6.Visible = False
            LabelDIP7.Visible = False
            LabelDIP8.Visible = False

            LabelBaud.Visible = True
            LabelAddr.Visible = True
        Else
            PictureBoxDip1Completed.Visible = True
            PictureBoxDip2Completed.Visible = True
            PictureBoxDip3Completed.Visible = True
            PictureBoxDip4Completed.Visible = True
            PictureBoxDip5Completed.Visible = True
            PictureBoxDip6Completed.Visible = True
            PictureBoxDip7Completed.Visible = True
            PictureBoxDip8Completed.Visible = True
            LabelDIP1.Visible = True
            LabelDIP2.Visible = True
            LabelDIP3.Visible = True
            LabelDIP4.Visible = True
            LabelDIP5.Visible = True
            LabelDIP6.Visible = True
            LabelDIP7.Visible = True
            LabelDIP8.Visible = True
            LabelBaud.Visible = False
            LabelAddr.Visible = False

        End If

    End Sub

    Private Sub showStatoConnesso()

        txtStato.Text = My.Resources.StConnesso

        ' The firmware number from check_fw_rel, or 1009 in offline mode, is appended straight
        ' after the status text with no separator.
        txtStato.Text = txtStato.Text + String.Format("{0}", fw)

    End Sub

    Private Sub showStatoDisconnesso()
        txtStato.Text = My.Resources.StNonConnesso
    End Sub

    ''' <summary>
    ''' Expects exactly one visible page, as set up at load: it removes that page and shows
    ''' tabs(stato) with a blank caption. A stato outside the array's range throws after the old
    ''' page is already removed.
    ''' </summary>
    Private Sub nuovaTab()
        TabControl1.TabPages.RemoveAt(0)
        TabControl1.TabPages.Add(tabs(stato))
        TabControl1.TabPages(0).Text = ""
    End Sub

    ''' <summary>
    ''' Fills the port list in reverse-sorted order, selects the first port, and probes each port at
    ''' 2400 baud, no parity, address 1, stopping at the first answer. Every path returns False and
    ''' resets the status text, and a port that answered is left open by checkConnected.
    ''' </summary>
    Private Function ricercaOffline() As Boolean
        Dim s() As String = mCom.Get_Serial()

        Array.Sort(s)
        Array.Reverse(s)
        If s.Length > 0 Then
            cmbModbusCom.Items.Clear()
            cmbModbusCom.Items.AddRange(s)
            cmbModbusCom.SelectedIndex = 0
            For i = 0 To s.Length - 1
                If checkConnected(s(i), 2400, 0, 1) Then
                    txtStato.Text = My.Resources.StNonConnesso
                    Return False
                End If
            Next
        End If
        txtStato.Text = My.Resources.StNonConnesso
        Return False
    End Function

    ''' <summary>
    ''' Starts the automatic search at step 2 with both navigation buttons disabled; ports are tried
    ''' in reverse-sorted order, and Timer3 then does one probe per tick.
    ''' </summary>
    Private Sub btnRicercaAut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRicercaAut.Click
        stato = 2

        nuovaTab()
        setOffline(False)
        btnIndietro.Enabled = False
        btnAvanti.Enabled = False

        pBarRicercaAut.Value = 0

        ricautAddr = 1
        ricautBaud = 0
        ricautParity = 0
        ricautComs = mCom.Get_Serial()
        Array.Sort(ricautComs)
        Array.Reverse(ricautComs)
        If ricautComs.Length > 0 Then
            ricautIndCom = 0

            ra_index = 0
            ra_newAddr = False

            Dim tmp As String
            Dim a As String, b As String

            Dim tot_conf As Integer = 0
            ' Each ra_values entry holds a baud index, a parity index and an address range written
            ' as first-last, separated by commas. Skipping the first two fields leaves the range,
            ' whose size is last-first+1. For example, ranges 1-5 and 1-3 give tot_conf = 8, and
            ' two ports make ra_total 16.
            For i = 0 To ra_values.Length - 1
                tmp = ra_values(i)

                tmp = tmp.Substring(tmp.IndexOf(",") + 1)
                tmp = tmp.Substring(tmp.IndexOf(",") + 1)

                a = tmp.Substring(0, tmp.IndexOf("-"))
                b = tmp.Substring(tmp.IndexOf("-") + 1)

                tot_conf = tot_conf + CInt(b) - CInt(a) + 1
            Next

            ra_total = ricautComs.Length * tot_conf
            ' Attempts are counted from 1, so the progress bar shows the share of probes started.
            ra_tent = 1

            Timer3.Start()
        Else
            ' With no ports found, the wizard goes straight back to step 1.
            stato = 1
            txtStato.Text = My.Resources.StNonConnesso
            nuovaTab()
            btnIndietro.Enabled = True
            btnAvanti.Enabled = False
        End If

    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Timer2_action()
    End Sub

    ''' <summary>
    ''' Closes any open port first, because mCom is one port shared by all probes, then opens com
    ''' with 8 data bits and one stop bit. It reads one holding register at address 0 with a single
    ''' retry and a 300 timeout, short enough for scanning. p maps 0 to None, 2 to Even and every
    ''' other value to Odd.
    ''' </summary>
    Private Function checkConnected(ByVal com As String, ByVal baud As Integer, ByVal p As Integer, ByVal addr As Integer) As Boolean

        Try
            If mCom.Serial_isOpen Then
                mCom.Serial_Close()
            End If

            Dim pp As Parity
            If p = 0 Then
                pp = Parity.None
            ElseIf p = 2 Then
                pp = Parity.Even
            Else
                pp = Parity.Odd
            End If

            mCom.Serial_Open(com, baud, pp, 8, StopBits.One, 100, Handshake.None)

            mRtu.Modbus_setSerial(mCom)
            mRtu.nRetry = 1
            mRtu.Timeout = 300
            mRtu.Address = addr

            Dim reply() As Integer = mRtu.Read_Holding_Registers(0, 1)

            ' CInt rounds the division rather than truncating it, and uses banker's rounding, so
            ' raw values 5761 to 6015 pass this test. On success the port stays open; exceptions
            ' and every other failure close it and return False.
            If reply.Length = 1 AndAlso CInt(reply(0) / 256) = 23 Then
                Return True
            End If

            mCom.Serial_Close()

            Return False

        Catch ex As Exception
            If mCom.Serial_isOpen Then
                mCom.Serial_Close()
            End If
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Reopens the port with more retries (3) and a longer timeout (800) than checkConnected, and
    ''' reads holding register 1 as the firmware number. fw is stored before the test, so it keeps
    ''' the read value even when that value is below 1007 and the function returns False; 1007 and
    ''' above return True, and both outcomes close the port.
    ''' </summary>
    Private Function check_fw_rel(ByVal com As String, ByVal baud As Integer, ByVal p As Integer, ByVal addr As Integer) As Boolean

        Try

            If mCom.Serial_isOpen Then
                mCom.Serial_Close()
            End If

            Dim pp As Parity
            If p = 0 Then
                pp = Parity.None
            ElseIf p = 2 Then
                pp = Parity.Even
            Else
                pp = Parity.Odd
            End If

            mCom.Serial_Open(com, baud, pp, 8, StopBits.One, 100, Handshake.None)

            mRtu.Modbus_setSerial(mCom)
            mRtu.nRetry = 3
            mRtu.Timeout = 800
            mRtu.Address = addr

            Dim reply() As Integer = mRtu.Read_Holding_Registers(1, 1)

            ' When the reply is not exactly one value, execution reaches the end of the function
            ' and VB returns the Boolean default, False, leaving fw unchanged.
            If reply.Length = 1 Then
                fw = reply(0)

                If reply(0) < 1007 Then
                    mCom.Serial_Close()
                    Return False
                Else
                    mCom.Serial_Close()
                    Return True
                End If
            End If

        Catch ex As Exception
            If mCom.Serial_isOpen Then
                mCom.Serial_Close()
            End If

            Return False

        End Try

    End Function

    ''' <summary>
    ''' Steps back through the configuration order in reverse (6 to 15, 15 to 12 and so on down to 4
    ''' to 3) and reruns the target step's routine. Steps 7, 8 and 11 go back to step 1, and a step
    ''' not listed keeps its value.
    ''' </summary>
    Private Sub btnIndietro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIndietro.Click

        ' Step 0 has no earlier page, so only the buttons are reset.
        If stato = 0 Then
            stato = 0
            btnIndietro.Enabled = False
            btnAvanti.Enabled = True

        ElseIf stato = 1 Then
            stato = 0
            btnIndietro.Enabled = False
            btnAvanti.Enabled = True

            txtStato.Text = My.Resources.StNonConnesso

        ElseIf stato = 3 Then
            stato = 1
            btnIndietro.Enabled = True
            btnAvanti.Enabled = False

            txtStato.Text = My.Resources.StNonConnesso

        ElseIf stato = 4 Then
            stato = 3
            stato3()
            btnIndietro.Enabled = True
            btnAvanti.Enabled = True
        ElseIf stato = 5 Then
            stato = 4
            stato4()
            btnIndietro.Enabled = True
            btnAvanti.Enabled = True
        ElseIf stato = 16 Then
            stato = 5
            stato5()
            btnIndietro.Enabled = True
            btnAvanti.Enabled = True
        ElseIf stato = 12 Then
            stato = 16
            stato16()
            btnIndietro.Enabled = True
            btnAvanti.Enabled = True
        ElseIf stato = 15 Then
            stato = 12
            stato12()
            btnIndietro.Enabled = True
            btnAvanti.Enabled = True
        ElseIf stato = 14 Then
            stato = 15
            stato15()
            btnIndietro.Enabled = True
            btnAvanti.Enabled = True
        ElseIf stato = 7 Then
            stato = 1
            btnIndietro.Enabled = True
            btnAvanti.Enabled = True

            txtStato.Text = My.Resources.StNonConnesso
        ElseIf stato = 8 Then
            stato = 1
            btnIndietro.Enabled = True
            btnAvanti.Enabled = False

            txtStato.Text = My.Resources.StNonConnesso
        ElseIf stato = 9 Then
            stato = 8
            btnIndietro.Enabled = True
            btnAvanti.Enabled = False
        ElseIf stato = 10 Then
            stato = 7
            btnIndietro.Enabled = True
            btnAvanti.Enabled = False
            Timer2.Stop()
            Timer3.Stop()
            Timer4.Stop()
        ElseIf stato = 11 Then
            stato = 1
            btnIndietro.Enabled = True
            btnAvanti.Enabled = False
            Timer2.Stop()
        ElseIf stato = 6 Then
            stato = 15
            stato15()
            btnAvanti.Enabled = True
            btnIndietro.Enabled = True
        ElseIf stato = 17 Then
            stato = 9
            btnAvanti.Enabled = False
            btnIndietro.Enabled = True
        End If


        nuovaTab()
    End Sub

    ''' <summary>
    ''' Lands on step 7, the same step a successful connection reaches, without any device. fw is
    ''' set to the value the firmware gate in stato3 accepts, and setOffline(True) locks the buttons
    ''' that need a live device.
    ''' </summary>
    Private Sub btnOffline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOffline.Click
        stato = 7
        fw = 1009
        nuovaTab()
        btnIndietro.Enabled = True
        btnAvanti.Enabled = False
        setOffline(True)
    End Sub

    ''' <summary>
    ''' offline records the mode for other code. In offline mode the test, load and both
    ''' send-configuration buttons are disabled, while btnSendStrum stays enabled in both modes.
    ''' </summary>
    Private Sub setOffline(ByVal b As Boolean)

        offline = b
        If b Then
            btnTestCfg.Enabled = False
            btnLoadStrum.Enabled = False
            btnSendStrum.Enabled = True

            ButtonSendConfigurationAndCell.Enabled = False
            Btn_InviaCfg.Enabled = False

        Else
            Btn_InviaCfg.Enabled = True
            ButtonSendConfigurationAndCell.Enabled = True

            btnTestCfg.Enabled = True
            btnLoadStrum.Enabled = True
            btnSendStrum.Enabled = True

        End If

    End Sub

    ''' <summary>
    ''' Does one probe per tick. The timer is stopped first and restarted only when the search goes
    ''' on, so no further tick fires during a probe or during a modal message, and a found device or
    ''' the end of the search leaves it stopped.
    ''' </summary>
    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        Timer3.Stop()

        ' The value is stored as an integer: with ra_total 16, the first tick computes 1*100/16 =
        ' 6.25 and the bar shows 6.
        pBarRicercaAut.Value = (ra_tent * 100) / ra_total
        ra_tent = ra_tent + 1

        Dim tmp As String = ra_values(ra_index)
        ' The entry is parsed again on every tick: the baud index picks the item text in
        ' cmbModbusBaud, read up to its first space, and the parity field stays text that is
        ' converted implicitly wherever an Integer is expected.
        Dim baudIndex As String = tmp.Substring(0, tmp.IndexOf(","))
        Dim baudInt As Integer = Integer.Parse(baudIndex)
        tmp = tmp.Substring(tmp.IndexOf(",") + 1)

        Dim baud As String = cmbModbusBaud.Items(Integer.Parse(baudIndex))
        baud = baud.Substring(0, baud.IndexOf(" "))

        Dim parityStr As String = tmp.Substring(0, tmp.IndexOf(","))
        tmp = tmp.Substring(tmp.IndexOf(",") + 1)

        Dim a As String = tmp.Substring(0, tmp.IndexOf("-"))
        Dim b As String = tmp.Substring(tmp.IndexOf("-") + 1)

        ' The address range is loaded only when a new entry starts, and ra_newAddr stays True
        ' while the addresses of that entry are tried.
        If Not ra_newAddr Then
            ra_addr = CInt(a)
            ra_addr_max = CInt(b)

            ra_newAddr = True

        End If

        If checkConnected(ricautComs(ricautIndCom), baud, parityStr, ra_addr) Then

            ' A device whose firmware is too old ends the search on step 1 instead of trying more
            ' combinations.
            If check_fw_rel(ricautComs(ricautIndCom), baud, parityStr, ra_addr) Then
                Timer2.Stop()
                cmbModbusCom.Items.Clear()
                cmbModbusCom.Items.AddRange(ricautComs)
                cmbModbusCom.SelectedIndex = ricautIndCom

                cmbModbusBaud.SelectedIndex = baudInt
                cmbModbusParity.SelectedIndex = parityStr
                numModbusAddr.Value = ra_addr

                stato = 7
                btnIndietro.Enabled = True
                btnAvanti.Enabled = True
                nuovaTab()
                visualizzaMsg(My.Resources.ConnessoaFENNERIA + " : " + cmbModbusCom.SelectedItem + " Addr : " + String.Format("{0}", numModbusAddr.Value) + " Baud : " + baud + " Parity : " + cmbModbusParity.SelectedItem)
                showStatoConnesso()
            Else
                visualizzaMsg(My.Resources.FwError)
                txtStato.Text = My.Resources.StNonConnesso
                stato = 1
                nuovaTab()
                btnIndietro.Enabled = True
                btnAvanti.Enabled = False
            End If
        Else
            ' The search tries addresses within the current entry first, then the next ra_values
            ' entry, then the next port with entries restarting from the first. After the last
            ' port the not-found message appears and the timer stays stopped.
            ra_addr = ra_addr + 1

            If ra_addr > ra_addr_max Then
                ra_index = ra_index + 1

                If ra_index = ra_values.Length Then
                    ricautIndCom = ricautIndCom + 1

                    If ricautIndCom = ricautComs.Length Then
                        visualizzaMsg(My.Resources.NonTrovatoFENNERIA)
                        txtStato.Text = My.Resources.StNonConnesso
                        stato = 1
                        nuovaTab()
                        btnIndietro.Enabled = True
                        btnAvanti.Enabled = False
                        Exit Sub
                    Else
                        ra_index = 0
                    End If
                End If

                ' Makes the next tick load the address range of the new entry.
                ra_newAddr = False
            End If

            Timer3.Start()

        End If

    End Sub

    ''' <summary>
    ''' Starts a new configuration at step 3. stato3 applies its enable rules to the current combo
    ''' values before loadCfgDefFromFile runs, and the page is shown last.
    ''' </summary>
    Private Sub btnNuovaCfg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNuovaCfg.Click
        stato = 3
        stato3()
        btnIndietro.Enabled = True
        btnAvanti.Enabled = True

        loadCfgDefFromFile()
        nuovaTab()
    End Sub

End Class
