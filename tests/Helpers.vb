''' <summary>
''' Drives Procedura_guidata as a user does: starts it as the program does, clicks, answers its
''' modal windows (messages, language, file and folder dialogs) and waits for its pages.
''' </summary>
Friend Class Wizard
    Implements IDisposable

    Public Shared ReadOnly IniFile As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "Dratefen", "Easy_FENNERIA", "Easy_FENNERIA.ini")
    Public ReadOnly F As Procedura_guidata
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>Answers to the next confirmations: True OK, False Cancel. OK when empty.</summary>
    Public ReadOnly Answers As New Queue(Of Boolean)
    ''' <summary>What the next file or folder dialog is given; its starting folder lands in DialogDir.</summary>
    Public DialogPath As String
    Public DialogDir As String
    Public Language As Integer
    Private WithEvents responder As New Timer With {.Interval = 30}

    ''' <summary>A fresh start: the user ini holds ini (none when Nothing).</summary>
    Sub New(Optional ByVal ini As String = Nothing)
        If File.Exists(IniFile) Then File.Delete(IniFile)
        If ini IsNot Nothing Then
            Directory.CreateDirectory(Path.GetDirectoryName(IniFile))
            File.WriteAllText(IniFile, ini)
        End If
        F = New Procedura_guidata()
        F.EasySetupInit()
        F.Show()
        responder.Start()
        Application.DoEvents()
    End Sub

    Function Page() As TabPage
        Return F.TabControl1.TabPages(0)
    End Function

    ''' <summary>Like a mouse click: a button takes the focus first.</summary>
    Sub Click(ByVal item As Object)
        If TypeOf item Is Control Then item.Focus()
        item.PerformClick()
        Application.DoEvents()
    End Sub

    Sub WaitFor(ByVal cond As Func(Of Boolean), Optional ByVal seconds As Integer = 40)
        Dim fine As Date = Date.Now.AddSeconds(seconds)
        Do Until cond()
            If Date.Now > fine Then Throw New TimeoutException("waited in vain")
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>A private field of the form, read as the program holds it.</summary>
    Function Field(ByVal name As String) As Object
        Return Hidden(F, GetType(Procedura_guidata), name)
    End Function

    ''' <summary>Connects to the stand-in on /dev/ttyUSB0 through the manual connection page.</summary>
    Sub Connect(Optional ByVal address As Integer = 1)
        Click(F.btnAvanti)
        Click(F.btnRicercaMan)
        WaitFor(Function() F.cmbModbusCom.Items.Contains("/dev/ttyUSB0"))
        F.cmbModbusCom.SelectedItem = "/dev/ttyUSB0"
        F.numModbusAddr.Value = address
        Click(F.btnAvanti)
    End Sub

    Private Shared Function Hidden(ByVal o As Object, ByVal t As Type, ByVal name As String) As Object
        Return t.GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(o)
    End Function

    Private Sub responder_Tick(sender As Object, e As EventArgs) Handles responder.Tick
        For Each w As Form In Application.OpenForms
            If Not w.Visible OrElse w Is F Then Continue For
            If TypeOf w Is frmVisualizzaMessaggio Then
                Dim m As frmVisualizzaMessaggio = w
                Messages.Add(m.txtMessaggio.Text)
                If Answers.Count > 0 AndAlso Not Answers.Dequeue() Then m.btnAnnulla.PerformClick() Else m.btnOK.PerformClick()
            ElseIf TypeOf w Is frmSelezioneLinguaggio Then
                Dim l As frmSelezioneLinguaggio = w
                l.lstLingua.SelectedIndex = Language
                l.btnOK.PerformClick()
            ElseIf w.GetType().Name = "DialogForm" Then
                Dim owner As Object = Hidden(w, w.GetType(), "owner")
                If TypeOf owner Is FileDialog Then
                    DialogDir = Hidden(owner, GetType(FileDialog), "initialDirectory")
                    CType(Hidden(owner, GetType(FileDialog), "fileNameComboBox"), ComboBox).Text = DialogPath
                    CType(Hidden(owner, GetType(FileDialog), "openSaveButton"), Button).PerformClick()
                Else
                    GetType(FolderBrowserDialog).GetField("selectedPath", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(owner, DialogPath)
                    CType(Hidden(owner, GetType(FolderBrowserDialog), "okButton"), Button).PerformClick()
                End If
            Else
                Continue For
            End If
            Exit For
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Answers.Clear()
        If F.Visible Then F.Close()
        responder.Stop()
        F.Dispose()
    End Sub
End Class

''' <summary>
''' The instrument stand-in of stubs/, started by its own script; Lines holds what it printed.
''' </summary>
Friend Class Device
    Implements IDisposable

    Public Shared ReadOnly Root As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", ".."))
    Public ReadOnly Lines As New List(Of String)
    Private ReadOnly p As Process

    Sub New(ByVal ParamArray words() As String)
        p = New Process With {.StartInfo = New ProcessStartInfo("bash", "stubs/start-device.sh " & String.Join(" ", words)) With
            {.WorkingDirectory = Root, .UseShellExecute = False, .RedirectStandardOutput = True}}
        AddHandler p.OutputDataReceived, Sub(s, e)
                                             If e.Data IsNot Nothing Then SyncLock Lines : Lines.Add(e.Data) : End SyncLock
                                         End Sub
        p.Start()
        p.BeginOutputReadLine()
        Dim fine As Date = Date.Now.AddSeconds(60)
        Do Until Printed("listening")
            If Date.Now > fine Then Throw New TimeoutException("the stand-in did not start")
            Threading.Thread.Sleep(50)
        Loop
    End Sub

    Function Printed(ByVal text As String) As Boolean
        SyncLock Lines
            Return Lines.Any(Function(l) l.Contains(text))
        End SyncLock
    End Function

    ''' <summary>The last value the program wrote to reg, or -1.</summary>
    Function Written(ByVal reg As Integer) As Integer
        SyncLock Lines
            For Each l As String In Enumerable.Reverse(Lines)
                If Not l.StartsWith("fn 6:") AndAlso Not l.StartsWith("fn 16:") Then Continue For
                For Each w As String In l.Split(" "c)
                    If w.StartsWith(reg & "=") Then Return CInt(w.Substring(w.IndexOf("=") + 1))
                Next
            Next
        End SyncLock
        Return -1
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Process.Start("kill", p.Id.ToString()).WaitForExit()
        p.WaitForExit(10000)
    End Sub
End Class
