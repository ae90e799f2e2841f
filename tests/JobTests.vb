''' <summary>
''' One test for each job of the wizard, run as a user runs it.
''' </summary>
Public Class JobTests

    ''' <summary>
    ''' Compares only the top-left pixel of the image with the top-left pixel of the on-state dip
    ''' switch image, so any image whose first pixel matches counts as on.
    ''' </summary>
    Private Shared Function IsOn(ByVal img As Image) As Boolean
        Return CType(img, Bitmap).GetPixel(0, 0) = Res.dip_generic_on.GetPixel(0, 0)
    End Function

    ''' <summary>
    ''' Clicks the Next button n times in a row; the tests use it to walk the configuration pages
    ''' without checking each one.
    ''' </summary>
    Private Shared Sub NextPages(ByVal w As Wizard, ByVal n As Integer)
        For i As Integer = 1 To n
            w.Click(w.F.btnAvanti)
        Next
    End Sub

    <Fact>
    Sub Start_ShowsTheVersionOnPageZeroInTheIniLanguage()
        ' The INI text given to the constructor sets the language and working folder; the test
        ' expects the status text in Italian and the working folder taken from the INI.
        Using w As New Wizard("[GENERAL]" & vbLf & "LANGUAGE=it" & vbLf & "WORKING DIR=/tmp/qn-wd" & vbLf)
            Assert.Same(w.F.TabPage35, w.Page())
            Assert.Matches("^VER \d+\.\d+$", w.F.Label_versione.Text)
            Assert.Equal("Non connesso", w.F.txtStato.Text)
            Assert.Equal("/tmp/qn-wd", w.Field("wkdir"))
        End Using
    End Sub

    <Fact>
    Sub AutomaticSearch_FindsTheInstrumentAtItsAddress()
        ' The device answers at address 3, and the automatic search has to find it there. The wait
        ' ends only when the menu page is shown and exactly one message has been raised.
        Using d As New Device("addr=3"), w As New Wizard()
            w.Click(w.F.btnAvanti)
            w.Click(w.F.btnRicercaAut)
            w.WaitFor(Function() w.Page() Is w.F.TabPage27 AndAlso w.Messages.Count = 1)
            Assert.StartsWith(Res.ConnessoaFENNERIA, w.Messages(0))
            ' The address field is expected to hold the address the search found, not the one it
            ' started from.
            Assert.Equal(3D, w.F.numModbusAddr.Value)
            Assert.Equal(Res.StConnesso & "2911", w.F.txtStato.Text)
        End Using
    End Sub

    <Fact>
    Sub AutomaticSearch_RefusesOldFirmwareStopsAndReportsNothingFound()
        ' Register 1 set to 1000 gives the device an older firmware number than the 1009 that the
        ' offline test expects. The search has to refuse it and leave the wizard on the connection
        ' page.
        Using d As New Device("1=1000"), w As New Wizard()
            w.Click(w.F.btnAvanti)
            w.Click(w.F.btnRicercaAut)
            w.WaitFor(Function() w.Messages.Count = 1)
            Assert.Equal(Res.FwError, w.Messages(0))
            Assert.Same(w.F.TabPage30, w.Page())
        End Using
        Using d As New Device("addr=20"), w As New Wizard()
            w.Click(w.F.btnAvanti)
            w.Click(w.F.btnRicercaAut)
            ' The stop button is clicked only once the progress bar has moved, so the search is
            ' stopped while it runs rather than before it starts.
            w.WaitFor(Function() w.F.pBarRicercaAut.Value > 0)
            w.Click(w.F.btnStopRicAut)
            Assert.Same(w.F.TabPage30, w.Page())
            Assert.False(w.F.Timer3.Enabled)
            w.Click(w.F.btnRicercaAut)
            ' The second search is left to run to its end, so the wait allows a longer limit; with
            ' the device at address 20, the only message expected is the one saying nothing was
            ' found.
            w.WaitFor(Function() w.Messages.Count = 1, 120)
            Assert.Equal(Res.NonTrovatoFENNERIA, w.Messages(0))
            Assert.Same(w.F.TabPage30, w.Page())
        End Using
    End Sub

    <Fact>
    Sub ManualConnection_ConnectsWithTheChosenSettingsOnly()
        Using d As New Device("addr=7"), w As New Wizard()
            ' The first connection try uses address 5 while the device sits at 7, so it must fail
            ' and stay on the settings page. The second try succeeds only after the address is set
            ' to 7.
            w.Connect(5)
            Assert.Equal(Res.NonConnessoaFENNERIA, w.Messages.Single())
            Assert.Same(w.F.TabPage1, w.Page())
            w.F.numModbusAddr.Value = 7
            w.Click(w.F.btnAvanti)
            Assert.Same(w.F.TabPage27, w.Page())
            Assert.StartsWith(Res.ConnessoaFENNERIA, w.Messages(1))
            ' After a successful manual connection, Timer2 must be off; the navigation test shows
            ' the manual search turns it on.
            Assert.False(w.F.Timer2.Enabled)
        End Using
    End Sub

    <Fact>
    Sub Offline_OpensTheMenuWithTheDeviceButtonsOff()
        Using w As New Wizard()
            w.Click(w.F.btnAvanti)
            ' With no instrument, the menu still opens, but every button that needs the device is
            ' disabled, and the firmware field holds 1009.
            w.Click(w.F.btnOffline)
            Assert.Same(w.F.TabPage27, w.Page())
            Assert.False(w.F.btnTestCfg.Enabled)
            Assert.False(w.F.btnLoadStrum.Enabled)
            Assert.False(w.F.Btn_InviaCfg.Enabled)
            Assert.Equal(1009, w.Field("fw"))
        End Using
    End Sub

    <Fact>
    Sub NewConfiguration_WalksThePagesWithTheDefaultsAndTheirEnabling()
        Using w As New Wizard()
            w.Click(w.F.btnAvanti)
            w.Click(w.F.btnOffline)
            ' A new configuration starts from defaults with no messages. Each group's Enabled
            ' state is checked before and after one combo box changes, so the rule that links them
            ' is tested both ways.
            w.Click(w.F.btnNuovaCfg)
            Assert.Same(w.F.TabPage2, w.Page())
            Assert.Empty(w.Messages)
            Assert.Equal(1000D, w.F.CellFullScale.Value)
            Assert.True(w.F.DratefenGroupBoxCellFullScale.Enabled)
            Assert.False(w.F.GroupBoxKnownWeight.Enabled)
            Assert.False(w.F.GroupBoxADCPolarity.Enabled)
            ' Mode index 1 swaps the groups: the cell full scale group turns off, and the known
            ' weight and ADC polarity groups turn on, with the known weight unit shown as kg.
            w.F.ComboBoxMode.SelectedIndex = 1
            Assert.False(w.F.DratefenGroupBoxCellFullScale.Enabled)
            Assert.True(w.F.GroupBoxKnownWeight.Enabled)
            Assert.True(w.F.GroupBoxADCPolarity.Enabled)
            Assert.Equal("kg", w.F.TextBoxKnonWeight.Text)

            ' The pages come in this order: 2, 3, 4, 9, 7, 10 and then 8. Each NextPages call
            ' moves exactly one page, so an added or reordered page breaks the page checks that
            ' follow.
            NextPages(w, 1)
            Assert.Same(w.F.TabPage3, w.Page())
            Assert.False(w.F.DratefenGroupBoxResolution.Enabled)
            w.F.ComboBoxHysteresis.SelectedIndex = 1
            Assert.True(w.F.DratefenGroupBoxResolution.Enabled)

            NextPages(w, 1)
            Assert.Same(w.F.TabPage4, w.Page())
            Assert.True(w.F.GroupBoxThreshold.Enabled)
            w.F.ComboBoxInOutSelect.SelectedIndex = 1
            Assert.False(w.F.GroupBoxDigOutConf.Enabled)
            Assert.False(w.F.GroupBoxNCNO.Enabled)
            Assert.False(w.F.GroupBoxThreshold.Enabled)

            NextPages(w, 1)
            Assert.Same(w.F.TabPage9, w.Page())
            Assert.Equal("4", w.F.TextBox0Out.Text)
            ' Output type index 1 changes the default range text: the 100% value becomes 5 with
            ' unit V, while the 0% value had been 4.
            w.F.ComboBoxOutType.SelectedIndex = 1
            Assert.Equal("5", w.F.TextBox100Out.Text)
            Assert.Equal("V", w.F.TextBoxUnitMis100Out.Text)

            NextPages(w, 1)
            Assert.Same(w.F.TabPage7, w.Page())
            Assert.False(w.F.DratefenGroupBoxProtocol.Enabled)
            w.F.cmbMBon.SelectedIndex = 1
            Assert.True(w.F.DratefenGroupBoxProtocol.Enabled)

            NextPages(w, 1)
            Assert.Same(w.F.TabPage10, w.Page())
            ' Five dip switch pictures are read through IsOn; only switches 3 and 5 are expected
            ' on for the settings chosen on the earlier pages.
            Assert.Equal({False, False, True, False, True}, {w.F.PictureBoxDip1, w.F.PictureBoxDip2, w.F.PictureBoxDip3, w.F.PictureBoxDip4, w.F.PictureBoxDip5}.Select(Function(p) IsOn(p.BackgroundImage)))

            NextPages(w, 1)
            Assert.Same(w.F.TabPage8, w.Page())
            ' Page 8 is the last page, so Next is disabled there, and Back must return to page 10.
            Assert.False(w.F.btnAvanti.Enabled)
            Assert.True(w.F.PictureBoxDip8Completed.Visible)
            Assert.False(w.F.LabelBaud.Visible)
            w.Click(w.F.btnIndietro)
            Assert.Same(w.F.TabPage10, w.Page())
        End Using
    End Sub

    <Fact>
    Sub SavedConfiguration_LoadsBackUnchanged()
        ' A unique temporary file name keeps parallel or repeated runs from reading each other's
        ' saved configuration.
        Dim file As String = Path.Combine(Path.GetTempPath(), "qn-" & Guid.NewGuid().ToString("N") & ".fenneria")
        Using w As New Wizard()
            Dim f As Procedura_guidata = w.F
            ' Builds one string from 12 numeric values and 13 combo box indexes. Comparing two
            ' snapshots then checks every field at once, and a mismatch shows the whole set.
            Dim values As Func(Of String) = Function() String.Join(";", New Object() {f.SampleNr.Value, f.SenseRatio.Value, f.CellFullScale.Value, f.KnownWeight.Value,
                f.MaxOutWeight.Value, f.MinOutWeight.Value, f.Threshold.Value, f.DWeight.Value, f.DTime.Value, f.NumericUpDownResolution.Value,
                f.NumericUpDownModbusNewAddr.Value, f.NumericUpDownDelay.Value}.Concat({f.ComboBoxMode, f.ComboBoxNoNcOut, f.ComboBoxOutMode,
                f.ComboBoxInOutSelect, f.cmbMBon, f.ComboBoxADCSpeed, f.ComboBoxHysteresis, f.ComboBoxNewBaud, f.ComboBoxNewParity, f.ComboBoxOutType,
                f.ComboBoxMeasureUnit, f.ComboBoxADCPolarity, f.ComboBoxFPConfig}.Select(Function(c) CObj(c.SelectedIndex))))
            w.Click(f.btnAvanti)
            w.Click(f.btnOffline)
            w.Click(f.btnNuovaCfg)
            ' Every field gets a value different from its default, so a load that left any field
            ' at its default would make the final comparison fail.
            f.SampleNr.Value = 16 : f.SenseRatio.Value = 2.5D : f.CellFullScale.Value = 1234.5D : f.KnownWeight.Value = 50
            f.MaxOutWeight.Value = 900 : f.MinOutWeight.Value = -10 : f.Threshold.Value = 7.25D : f.DWeight.Value = 0.5D : f.DTime.Value = 30
            f.NumericUpDownResolution.Value = 3000 : f.NumericUpDownModbusNewAddr.Value = 9 : f.NumericUpDownDelay.Value = 20
            f.ComboBoxMode.SelectedIndex = 1 : f.ComboBoxNoNcOut.SelectedIndex = 1 : f.ComboBoxOutMode.SelectedIndex = 2
            f.ComboBoxInOutSelect.SelectedIndex = 1 : f.cmbMBon.SelectedIndex = 1 : f.ComboBoxADCSpeed.SelectedIndex = 5
            f.ComboBoxHysteresis.SelectedIndex = 1 : f.ComboBoxNewBaud.SelectedIndex = 3 : f.ComboBoxNewParity.SelectedIndex = 2
            f.ComboBoxOutType.SelectedIndex = 2 : f.ComboBoxMeasureUnit.SelectedIndex = 3 : f.ComboBoxADCPolarity.SelectedIndex = 1
            f.ComboBoxFPConfig.SelectedIndex = 1
            ' Six Next clicks reach the last page, where the save button is used.
            NextPages(w, 6)
            Dim saved As String = values()
            w.DialogPath = file
            w.Click(f.btnSaveCfgFile)
            ' Checks one line of the saved file directly. The ADC speed line holds the text of the
            ' chosen entry, a comma, and its index 5.
            Assert.Contains("ADC SPEED=Speed 6 (code 183),5", IO.File.ReadAllLines(file))

            w.Click(f.ButtonHome)
            w.Click(f.btnOffline)
            w.Click(f.btnNuovaCfg)
            ' A fresh new configuration must differ from the saved snapshot; otherwise the
            ' equality after loading would prove nothing.
            Assert.NotEqual(saved, values())
            w.Click(f.ButtonHome)
            w.Click(f.btnOffline)
            w.Click(f.btnModCfg)
            w.Click(f.btnLoadFile)
            Assert.Same(f.TabPage29, w.Page())
            Assert.Equal(saved, values())
            Assert.Empty(w.Messages)
        End Using
    End Sub

    <Fact>
    Sub LoadFile_ReportsABadFileAndStays()
        Dim file As String = Path.Combine(Path.GetTempPath(), "qn-" & Guid.NewGuid().ToString("N") & ".fenneria")
        ' SAMPLES NR holds text that is not a number, so loading must report the error and stay on
        ' page 28 instead of moving to the pages.
        IO.File.WriteAllText(file, "[CONFIGURATION]" & vbLf & "SAMPLES NR=many" & vbLf)
        Using w As New Wizard()
            w.Click(w.F.btnAvanti)
            w.Click(w.F.btnOffline)
            w.Click(w.F.btnModCfg)
            w.DialogPath = file
            w.Click(w.F.btnLoadFile)
            Assert.Equal(Res.ErrLoadFile, w.Messages(0))
            Assert.Same(w.F.TabPage28, w.Page())
        End Using
    End Sub

    <Fact>
    Sub ReadFromInstrument_FillsThePagesOrReportsTheError()
        Using w As New Wizard()
            Using d As New Device()
                w.Connect()
                w.Click(w.F.btnModCfg)
                w.Click(w.F.btnLoadStrum)
            End Using
            Assert.Same(w.F.TabPage29, w.Page())
            Assert.Equal(Res.ReadOk, w.Messages.Last())
            Dim f As Procedura_guidata = w.F
            ' These are the values the default device holds after being read, checked field by
            ' field in a fixed order that pairs with the array of controls.
            Assert.Equal({2D, 1000D, 100D, 1000D, 0D, 500D, 1D, 10D, 8D, 1000D, 1D, 0D},
                         {f.SenseRatio.Value, f.CellFullScale.Value, f.KnownWeight.Value, f.MaxOutWeight.Value, f.MinOutWeight.Value, f.Threshold.Value,
                          f.DWeight.Value, f.DTime.Value, f.SampleNr.Value, f.NumericUpDownResolution.Value, f.NumericUpDownModbusNewAddr.Value, f.NumericUpDownDelay.Value})
            Assert.Equal({0, 0, 0, 4, 0, 3, 0, 1, 0, 3, 0, 1},
                         {f.ComboBoxADCPolarity, f.ComboBoxFPConfig, f.ComboBoxNewParity, f.ComboBoxNewBaud, f.ComboBoxHysteresis, f.ComboBoxADCSpeed,
                          f.ComboBoxNoNcOut, f.ComboBoxOutMode, f.ComboBoxMode, f.ComboBoxOutType, f.ComboBoxInOutSelect, f.cmbMBon}.Select(Function(c) c.SelectedIndex))

            w.Click(w.F.btnIndietro)
            w.Click(w.F.btnLoadStrum)
            Assert.Contains(Res.ReadErr, w.Messages)
            Assert.Same(w.F.TabPage30, w.Page())
        End Using
    End Sub

    <Fact>
    Sub SendToInstrument_WritesTheConfigurationOrFirstLooksForOne()
        Using d As New Device(), w As New Wizard()
            w.Connect()
            w.Click(w.F.btnModCfg)
            w.Click(w.F.btnLoadStrum)
            w.F.SampleNr.Value = 20
            w.F.CellFullScale.Value = 2000
            w.Click(w.F.btnSendStrum)
            Assert.Equal(Res.SendOk, w.Messages.Last())
            ' Registers 60, 45, 46 and 67 must hold the changed sample count, the words of the new
            ' cell full scale, and the command word written after the send.
            Assert.Equal({20, 17658, 0, 43948}, {60, 45, 46, 67}.Select(Function(r) d.Written(r)))
        End Using
        Using w As New Wizard()
            w.Click(w.F.btnAvanti)
            w.Click(w.F.btnOffline)
            w.Click(w.F.btnModCfg)
            ' Loads the default file that ships beside the program. With no connection, sending
            ' moves to the connection page and starts Timer2 instead of writing.
            w.DialogPath = Path.Combine(Path.GetDirectoryName(Application.ExecutablePath), "default.fenneria")
            w.Click(w.F.btnLoadFile)
            w.Click(w.F.btnSendStrum)
            Assert.Same(w.F.TabPage30, w.Page())
            Assert.True(w.F.Timer2.Enabled)
        End Using
    End Sub

    <Fact>
    Sub SendAndCalibrate_TaresThenReturnsToTheLastPage()
        Using d As New Device(), w As New Wizard()
            w.Connect()
            w.Click(w.F.btnNuovaCfg)
            ' Walks to the last page before sending, because the send-and-calibrate button is used
            ' from there.
            NextPages(w, 6)
            w.Click(w.F.ButtonSendConfigurationAndCell)
            Assert.Equal(Res.SendOk, w.Messages.Last())
            Assert.Same(w.F.TabPage5, w.Page())
            ' The live ADC reading is polled, so the test waits for the device's value before
            ' taring.
            w.WaitFor(Function() w.F.TextBoxADCVALWithout.Text = "12345")
            w.Click(w.F.ButtonGetTareFLASHUNKNOWN)
            Assert.Equal(Res.TaraAcquisita, w.Messages.Last())
            ' Taring must leave its command word in register 67; the test only compares it with a
            ' fixed value.
            Assert.Equal(49914, d.Written(67))
            w.Click(w.F.ButtonEndCalWithout)
            Assert.Same(w.F.TabPage8, w.Page())
            ' Ending calibration without a known weight returns to the last page and stops Timer4.
            Assert.False(w.F.Timer4.Enabled)
        End Using
    End Sub

    <Fact>
    Sub Test_ShowsLiveValuesTaresAndCalibrates()
        ' Register 66 at 239 puts the device in known weight mode, which the function mode text
        ' and the known weight field default of 100 confirm.
        Using d As New Device("66=239"), w As New Wizard()
            Dim f As Procedura_guidata = w.F
            w.Connect()
            w.Click(f.btnTestCfg)
            w.WaitFor(Function() f.TextBoxDigitalInOut.Text <> "")
            Assert.Equal({"12345", "49.95", "12.5000", Res.Bipolar, "FP H/L STANDARD", "2", "EEPROM", Res.ModePesonoto, "4-20mA", "OUTPUT"},
                         {f.TextBoxADCVAL, f.TextBoxInteger, f.TextBoxNETWeight, f.TextBoxADCPolarity, f.TextBoxFPConfig, f.TextBoxRatioVal,
                          f.TextBoxRatioFrom, f.TextBoxFuncMode, f.TextBoxAnalogOut, f.TextBoxDigitalInOut}.Select(Function(t) t.Text))
            Dim lit As Color = Res.led_acceso.GetPixel(0, 0)
            ' Each status LED is judged by comparing its top-left pixel with that of the lit LED
            ' image, so only the stable and threshold LEDs are expected lit.
            Assert.Equal({True, False, False, True}, {f.PictureBoxStable, f.PictureBoxNegative, f.PictureBoxOverweight, f.PictureBoxThreshold}.Select(Function(p) CType(p.BackgroundImage, Bitmap).GetPixel(0, 0) = lit))
            Assert.Equal(100D, f.NumericUpDownKnownWeight.Value)

            w.Click(f.ButtonGetTareRAM)
            Assert.Equal(49594, d.Written(67))
            f.NumericUpDownKnownWeight.Value = 250
            w.Click(f.ButtonSetKnown)
            ' Setting a known weight of 250 writes registers 47 and 48 and then a command word to
            ' register 67.
            Assert.Equal({17274, 0, 43948}, {47, 48, 67}.Select(Function(r) d.Written(r)))
            Assert.Equal(Res.PesoCampioneImpostato, w.Messages.Last())

            ' The mode text is refreshed by polling, so the test waits until it shows known weight
            ' mode again before starting cell calibration.
            w.WaitFor(Function() f.TextBoxFuncMode.Text = Res.ModePesonoto)
            w.Click(f.ButtonCellCalibration)
            Assert.Same(f.TabPage6, w.Page())
            w.Click(f.ButtonGetKnown)
            Assert.Equal(50700, d.Written(67))
            w.Click(f.ButtonEndCalWith)
            Assert.Same(f.TabPage33, w.Page())
        End Using
        ' Register 2 at 256 changes the float word order to FP L/H. The integer reading must still
        ' be 49.95, so the floats are read in the changed order.
        Using d As New Device("2=256"), w As New Wizard()
            w.Connect()
            w.Click(w.F.btnTestCfg)
            w.WaitFor(Function() w.F.TextBoxFPConfig.Text = "FP L/H")
            Assert.Equal({Res.Bipolar, "49.95"}, {w.F.TextBoxADCPolarity.Text, w.F.TextBoxInteger.Text})
        End Using
    End Sub

    <Fact>
    Sub Clone_SendsTheConfigurationWithTheChosenAddress()
        Using d As New Device(), w As New Wizard()
            w.Connect()
            w.Click(w.F.btnNuovaCfg)
            NextPages(w, 6)
            w.Click(w.F.ButtonTornaMenuCfg)
            w.Click(w.F.btnSendMultipleStrum)
            Assert.Same(w.F.TabPage26, w.Page())
            w.F.numAddrSendMult.Value = 9
            w.Click(w.F.btn_sendClone)
            Assert.Equal(Res.SendOk, w.Messages.Last())
            ' The chosen address 9 must land in the high byte of register 3, so the expected value
            ' is 9 * 256 = 2304.
            Assert.Equal(9 * 256, d.Written(3))
        End Using
    End Sub

    <Fact>
    Sub Navigation_BackAndHomeLeadToTheirPages()
        Using w As New Wizard()
            Dim f As Procedura_guidata = w.F
            w.Click(f.btnAvanti)
            ' Back from the first page after start returns to the start page.
            w.Click(f.btnIndietro)
            Assert.Same(f.TabPage35, w.Page())
            w.Click(f.btnAvanti)
            w.Click(f.btnRicercaMan)
            ' The manual search runs on Timer2, and Back must stop it as it leaves.
            Assert.True(f.Timer2.Enabled)
            w.Click(f.btnIndietro)
            Assert.Same(f.TabPage30, w.Page())
            Assert.False(f.Timer2.Enabled)
            w.Click(f.btnOffline)
            w.Click(f.btnSendMultipleStrum)
            ' From the clone page, Back steps through pages 29, 28 and 30 in turn. ButtonHome from
            ' the menu also leads to page 30.
            w.Click(f.btnIndietro)
            Assert.Same(f.TabPage29, w.Page())
            w.Click(f.btnIndietro)
            Assert.Same(f.TabPage28, w.Page())
            w.Click(f.btnIndietro)
            Assert.Same(f.TabPage30, w.Page())
            w.Click(f.btnOffline)
            w.Click(f.ButtonHome)
            Assert.Same(f.TabPage30, w.Page())
        End Using
    End Sub

    <Fact>
    Sub Language_IsWrittenToTheIniForTheNextStart()
        Using w As New Wizard()
            ' Setting Language to 1 and clicking the menu item stores "it" in the INI and warns
            ' that a restart is needed, so the language is read only at start.
            w.Language = 1
            w.Click(w.F.LinguaToolStripMenuItem)
            Assert.Equal(Res.avvertimentoRestart, w.Messages.Single())
            Assert.Equal("it", INI_LEGGI(Wizard.IniFile, "GENERAL", "LANGUAGE", ""))
        End Using
    End Sub

    <Fact>
    Sub WorkingFolder_IsWrittenAndStartsTheFileDialogs()
        Dim dir As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "qn-" & Guid.NewGuid().ToString("N"))).FullName
        Using w As New Wizard()
            w.DialogPath = dir
            ' The folder chosen in the menu is written to the INI, and a later load dialog must
            ' open in that same folder.
            w.Click(w.F.ToolStripMenuItem1)
            Assert.Equal(dir, INI_LEGGI(Wizard.IniFile, "GENERAL", "WORKING DIR", ""))
            w.Click(w.F.btnAvanti)
            w.Click(w.F.btnOffline)
            w.Click(w.F.btnModCfg)
            w.DialogPath = Path.Combine(Path.GetDirectoryName(Application.ExecutablePath), "default.fenneria")
            w.Click(w.F.btnLoadFile)
            Assert.Equal(dir, w.DialogDir)
        End Using
    End Sub

    <Fact>
    Sub UpdateCheck_ComparesTheVersionAndReportsErrors()
        Dim xml As String = Path.Combine(Device.Root, "stubs", "update.xml")
        Using w As New Wizard("[GENERAL]" & vbLf & "UPDATE=" & xml & vbLf & "UPDATE-NAME=update" & vbLf)
            ' The single queued False answers the question raised when a newer version is found,
            ' so no update is started.
            w.Answers.Enqueue(False)
            w.Click(w.F.ControllaAggiornamentoToolStripMenuItem)
            Assert.Equal(Res.nuovaVersione, w.Messages.Single())
            ' Changing UPDATE-NAME alone turns the result into "up to date", and pointing UPDATE
            ' at a file that does not exist must give the update error message.
            INI_SCRIVI(Wizard.IniFile, "GENERAL", "UPDATE-NAME", "other")
            w.Click(w.F.ControllaAggiornamentoToolStripMenuItem)
            Assert.Equal(Res.versioneAggiornata, w.Messages(1))
            INI_SCRIVI(Wizard.IniFile, "GENERAL", "UPDATE", xml & ".missing")
            w.Click(w.F.ControllaAggiornamentoToolStripMenuItem)
            Assert.Equal(Res.Aggiornamento, w.Messages(2))
        End Using
    End Sub

    <Fact>
    Sub Help_FileShipsBesideTheProgram()
        ' The INI maps help page 0 to p1, and the help file beside the program must contain a
        ' heading with that id; opening help must raise no message.
        Using w As New Wizard("[HELP-en]" & vbLf & "0=p1" & vbLf)
            w.Click(w.F.btnHelp)
            w.Click(w.F.HelpToolStripMenuItem1)
            Assert.Empty(w.Messages)
            Assert.Contains("<h2 id=""p1"">", IO.File.ReadAllText(Path.Combine(Path.GetDirectoryName(Application.ExecutablePath), Res.HelpFile)))
        End Using
    End Sub

    <Fact>
    Sub Exit_AsksFirstAndReleasesThePort()
        Using d As New Device(), w As New Wizard()
            w.Connect()
            w.Click(w.F.btnTestCfg)
            ' Taring from the test page opens the serial port, so the test has an open port to
            ' watch being released.
            w.Click(w.F.ButtonGetTareRAM)
            Dim com As clsSeriale = w.Field("mCom")
            Assert.True(com.Serial_isOpen())
            ' The queued False declines the first exit, which leaves the form visible. With no
            ' answer queued, the second exit goes through, hides the form and closes the port.
            w.Answers.Enqueue(False)
            w.Click(w.F.ExitToolStripMenuItem)
            Assert.Equal(Res.FinePrg, w.Messages.Last())
            Assert.True(w.F.Visible)
            w.Click(w.F.ExitToolStripMenuItem)
            Assert.False(w.F.Visible)
            Assert.False(com.Serial_isOpen())
        End Using
    End Sub

End Class
