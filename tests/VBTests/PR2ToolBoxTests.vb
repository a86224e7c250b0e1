Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Microsoft.VisualBasic.ApplicationServices
Imports Xunit

' PR2ToolBox (001): the toolbox window frmStart, driven through its own handlers. Each test works
' in a folder of its own that stands for the toolbox's folder (MyPath) and for the drive that holds
' PR2_ToolKit+\InstallToolkit.ini; messages are answered on the program's own frmMsg.
Public Class PR2ToolBoxTests
    Implements IDisposable

    ''' <summary>
    ''' This is the full path of the PR2ToolBox build folder, one level up from the test assembly.
    ''' It holds the language library and the manuals.
    ''' </summary>
    Private Shared ReadOnly ToolBoxDir As String = Path.GetFullPath(Path.Combine(Path.GetDirectoryName(GetType(PR2ToolBoxTests).Assembly.Location), "..", "PR2ToolBox"))
    ''' <summary>
    ''' LoadFrom loads the executable by path. Because the assembly is Shared, every test shares the
    ''' program's static state, so each constructor resets the environment, the device switches and
    ''' MyPath.
    ''' </summary>
    Private Shared ReadOnly ToolBox As Assembly = Assembly.LoadFrom(Path.Combine(ToolBoxDir, "PR2ToolBox.exe"))

    ''' <summary>
    ''' This is the per-test root. MyPath, the WIN32_DRIVE folder with
    ''' PR2_ToolKit+\InstallToolkit.ini, the install folders and the log files all live under it.
    ''' </summary>
    Private ReadOnly Tmp As String
    Private ReadOnly Frm As Object
    ''' <summary>
    ''' The text of each answered frmMsg is kept in order, and tests compare the whole list with
    ''' Messages.ToArray().
    ''' </summary>
    Private ReadOnly Messages As New List(Of String)
    ''' <summary>
    ''' These are the names of the buttons to press on successive message forms. When the queue is
    ''' empty, cmdOK is pressed.
    ''' </summary>
    Private ReadOnly Answers As New Queue(Of String)
    ''' <summary>
    ''' The timer is created stopped and started in the constructor before the form is created, so
    ''' messages raised while the form loads are answered too.
    ''' </summary>
    Private WithEvents MsgTimer As New Timer With {.Interval = 50}

    Public Sub New()
        Tmp = Path.Combine(Path.GetTempPath(), "pr2toolbox_" & Guid.NewGuid().ToString("N"))
        ' PR2_ToolKit+ holds the install ini. The folders under rk match the tool folders whose
        ' INI files the port apply writes.
        Directory.CreateDirectory(Path.Combine(Tmp, "PR2_ToolKit+"))
        For Each d In {"rk/Setup+", "rk/Macro", "rk/Flash", "rk/Flash_micr", "rk/MAINT", "demo"}
            Directory.CreateDirectory(Path.Combine(Tmp, d))
        Next
        ' Resource kit and demo install paths point into Tmp. Scan2File is listed with a folder
        ' that is not created here.
        File.WriteAllText(Path.Combine(Tmp, "PR2_ToolKit+/InstallToolkit.ini"),
            "[COMPONENTS]" & vbLf & "ResourceKit=1" & vbLf & "ResourceKitInstallPath=" & Tmp & "/rk" & vbLf &
            "Demo=1" & vbLf & "DemoInstallPath=" & Tmp & "/demo" & vbLf & "Scan2File=1" & vbLf & "Scan2FileInstallPath=" & Tmp & "/scan" & vbLf)
        ' WIN32_DRIVE is where the toolbox finds PR2_ToolKit+. The two log paths are the journals
        ' that Journal() reads back.
        Environment.SetEnvironmentVariable("WIN32_DRIVE", Tmp)
        Environment.SetEnvironmentVariable("WIN32_LOG", Path.Combine(Tmp, "win32.log"))
        Environment.SetEnvironmentVariable("PR2W32_LOG", Path.Combine(Tmp, "pr2w32.log"))
        ' Clearing PR2_UILANG makes the form load the English captions. The Italian test sets it
        ' itself.
        Environment.SetEnvironmentVariable("PR2_UILANG", Nothing)
        ' This clears any failure that an earlier test switched on with Stub_SetFail.
        Stub_Reset()
        ' My.Application.Info names the running program; under the test runner it is pointed at the
        ' toolbox's assembly, so MyPath is the toolbox's folder with its language library.
        Dim app As Object = ToolBox.GetType("PR2ToolBox.My.MyProject").GetProperty("Application", AnyMember).GetValue(Nothing, Nothing)
        ' Replacing ApplicationBase's private m_AssemblyInfo field with an AssemblyInfo for the
        ' toolbox redirects My.Application.Info. This has to happen before the form is created,
        ' because its load code uses Info.
        GetType(ApplicationBase).GetField("m_AssemblyInfo", AnyMember).SetValue(app, New AssemblyInfo(ToolBox))
        MsgTimer.Start()
        ' A new instance is created rather than a default one, so each test has its own window.
        Frm = Activator.CreateInstance(ToolBox.GetType("PR2ToolBox.frmStart"))
        Frm.Show()
        ' Detection is switched off right after Show so that its ticks do not open ports during a
        ' test. The detection tests call the tick handler themselves.
        Frm.tmrDevDetection.Enabled = False
        ' From here on the toolbox's settings file is the test's own.
        ToolBox.GetType("PR2ToolBox.PublicVar").GetField("MyPath").SetValue(Nothing, Tmp & "/")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The message timer is stopped before the form closes. Resetting the device switches and
        ' clearing the variables keeps the next test from inheriting failures or paths.
        MsgTimer.Stop()
        Frm.Close()
        Frm.Dispose()
        Stub_Reset()
        For Each v In {"WIN32_DRIVE", "WIN32_LOG", "PR2W32_LOG", "PR2_UILANG"}
            Environment.SetEnvironmentVariable(v, Nothing)
        Next
        Directory.Delete(Tmp, True)
    End Sub

    ' Answers the program's message form: records its text and presses the next queued button.
    Private Sub MsgTimer_Tick(sender As Object, e As EventArgs) Handles MsgTimer.Tick
        ' The loop handles at most one message per tick. Exit For after the click keeps the loop
        ' from going on over OpenForms once a form has closed.
        For Each f As Object In Application.OpenForms
            If f.Name = "frmMsg" AndAlso f.Modal AndAlso f.Visible Then
                Messages.Add(f.lblMsg.Text)
                ' CallByName fetches the named button property from frmMsg, for example cmdOK,
                ' cmdYes or cmdNo, and PerformClick presses it.
                CType(CallByName(f, If(Answers.Count > 0, Answers.Dequeue(), "cmdOK"), CallType.Get), Button).PerformClick()
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Invokes a form method by name, public or private. Without arguments it passes (Frm,
    ''' EventArgs.Empty), as a click would, and it returns the method's result.
    ''' </summary>
    Private Function Handler(name As String, ParamArray args() As Object) As Object
        If args.Length = 0 Then args = {Frm, EventArgs.Empty}
        Return Frm.GetType().GetMethod(name, AnyMember).Invoke(Frm, args)
    End Function

    ''' <summary>
    ''' Reads a private form field by name, for example PicIconInfo, chkECPPrevVal or UnloadReq.
    ''' </summary>
    Private Function Field(name As String) As Object
        Return Frm.GetType().GetField(name, AnyMember).GetValue(Frm)
    End Function

    ''' <summary>
    ''' Searches the picIcon control array for the element whose Tag matches, such as "DEMO". An
    ''' unknown tag throws, so a mistyped tag fails the test instead of picking some other icon.
    ''' </summary>
    Private Function IconIndex(tag As String) As Short
        For i As Short = Frm.picIcon.LBound To Frm.picIcon.UBound
            If Frm.picIcon(i).Tag = tag Then Return i
        Next
        Throw New ArgumentException(tag)
    End Function

    ' PicIconInfo of an icon: which picture is loaded and whether it is enabled.
    Private Function Loaded(tag As String) As String
        ' PicIconInfo runs parallel to picIcon and is indexed the same way.
        Dim info As Object = CType(Field("PicIconInfo"), Array).GetValue(IconIndex(tag))
        ' ResPicLoaded names the picture currently shown, for example "DEMO_SEL" when the icon is
        ' selected or "SCAN_TO_FILE_GRAY" when it is disabled.
        Return info.GetType().GetField("ResPicLoaded").GetValue(info)
    End Function

    Private Function IconEnabled(tag As String) As Boolean
        Dim info As Object = CType(Field("PicIconInfo"), Array).GetValue(IconIndex(tag))
        Return info.GetType().GetField("Enabled_Renamed").GetValue(info)
    End Function

    Private Sub ClickIcon(tag As String)
        ' The clicked picIcon element is passed as the sender.
        Handler("picIcon_Click", Frm.picIcon(IconIndex(tag)), EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Each "[...]" line decides whether the following lines belong to the wanted section. The
    ''' first line starting with key= in that section gives the trimmed value. For example, "[PORT
    ''' SETTING]" followed by "PORT=COM3" yields "COM3". If the key is absent the result is Nothing,
    ''' and a missing file throws.
    ''' </summary>
    Private Function Ini(file As String, section As String, key As String) As String
        Dim inSection As Boolean = False
        ' System.IO.File is spelled out because the parameter named file hides the File class
        ' here.
        For Each line In System.IO.File.ReadAllLines(Path.Combine(Tmp, file))
            If line.StartsWith("[") Then
                inSection = line.Trim() = "[" & section & "]"
            ElseIf inSection AndAlso line.StartsWith(key & "=") Then
                Return line.Substring(key.Length + 1).Trim()
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns "" when the log does not exist yet, so DoesNotContain checks still work before
    ''' anything was logged.
    ''' </summary>
    Private Function Journal(name As String) As String
        Dim p As String = Path.Combine(Tmp, name)
        Return If(File.Exists(p), File.ReadAllText(p), "")
    End Function

    ''' <summary>
    ''' Checks the radio button in a control array whose caption equals text, for example
    ''' Check(Frm.Port, "LAN").
    ''' </summary>
    Private Sub Check(radios As Object, text As String)
        For Each r As RadioButton In radios
            If r.Text = text Then r.Checked = True
        Next
    End Sub

    ' Opens the port panel and selects a port; the COM settings stay those of the settings file.
    Private Sub PortPanel(port As String)
        ' A fresh settings file is written first so the panel shows COM2, 19200, E, 7 and 2, and
        ' every port test starts from the same stored port.
        File.WriteAllText(Path.Combine(Tmp, "PR2ToolBox.INI"), "[PORT SETTING]" & vbLf & "PORT=COM2" & vbLf & "BAUD=19200" & vbLf & "PARITY=E" & vbLf & "SIZE=7" & vbLf & "STOP=2" & vbLf)
        ClickIcon("PRINTER_PORT")
        ' Selecting a radio runs its change handler. It shows the COM or LAN frame and enables
        ' Apply only when the choice differs from the stored port.
        Check(Frm.Port, port)
    End Sub

    <Fact> Public Sub Start_FillsCaptionsAndIconsFromLanguageLibraryAndInstallIni()
        ' No message was raised while the form loaded.
        Assert.Empty(Messages)
        Assert.Equal("Programmer's Guide", Frm.lblIcon(IconIndex("PRG_MANUAL")).Text)
        Assert.Equal("Demo", Frm.lblIcon(IconIndex("DEMO")).Text)
        Assert.Equal("Device port", Frm.frmPort.Text)
        Assert.Equal("Apply", Frm.cmdApply.Text)
        Assert.True(IconEnabled("DEMO"))
        Assert.True(IconEnabled("RES_KIT"))
        ' Scan2File is listed in the install ini but starts disabled. Device detection enables it
        ' once it finds a device.
        Assert.False(IconEnabled("SCAN_TO_FILE"))
        Assert.Equal("SCAN_TO_FILE_GRAY", Loaded("SCAN_TO_FILE"))
        Assert.NotNull(Frm.picIcon(IconIndex("DEMO")).Image)
    End Sub

    <Fact> Public Sub Start_ItalianUserLanguageLoadsItalianLibrary()
        ' The variable is set before a second frmStart is created, because the language is chosen
        ' when that form loads.
        Environment.SetEnvironmentVariable("PR2_UILANG", "0x0410")
        ' This form is separate from Frm and is closed in Finally, so a failing assert does not
        ' leave a second window open.
        Dim f As Object = Activator.CreateInstance(ToolBox.GetType("PR2ToolBox.frmStart"))
        Try
            f.Show()
            f.tmrDevDetection.Enabled = False
            Assert.Equal("Porta dispositivo", f.frmPort.Text)
        Finally
            f.Close()
            f.Dispose()
        End Try
    End Sub

    <Fact> Public Sub Hover_SelectsEnabledIconAndShowsItsHelp()
        ' A mouse move with no button pressed counts as hovering. The icon is the sender.
        Handler("picIcon_MouseMove", Frm.picIcon(IconIndex("DEMO")), New MouseEventArgs(MouseButtons.None, 0, 1, 1, 0))
        Assert.Equal("DEMO_SEL", Loaded("DEMO"))
        ' The icon that is not hovered keeps its plain picture.
        Assert.Equal("PRG_MANUAL", Loaded("PRG_MANUAL"))
        ' The help text starts with the caption, a colon and two vbCr.
        Assert.StartsWith("Demo:" & vbCr & vbCr & "Starts the demo program", Frm.lblHelp(0).Text)

        ' A disabled icon cannot be selected: the previous selection and help stay.
        Handler("picIcon_MouseMove", Frm.picIcon(IconIndex("SCAN_TO_FILE")), New MouseEventArgs(MouseButtons.None, 0, 1, 1, 0))
        Assert.Equal("DEMO_SEL", Loaded("DEMO"))
        Assert.Equal("SCAN_TO_FILE_GRAY", Loaded("SCAN_TO_FILE"))
    End Sub

    <Fact> Public Sub PortPanel_ShowsStoredSettingsAndCancelGoesBack()
        PortPanel("COM2")
        Assert.True(Frm.picLayer3.Visible)
        Assert.False(Frm.picLayer1.Visible)
        Assert.True(Frm.Port(1).Checked)
        Assert.True(Frm.BaudRate(4).Checked) ' 19200
        Assert.True(Frm.Parity(1).Checked)   ' E
        Assert.True(Frm.DataBit(0).Checked)  ' 7
        Assert.True(Frm.StopBit(1).Checked)  ' 2
        Assert.True(Frm.frmCOMSettings.Visible)
        ' COM2 is the port already stored, so there is nothing to apply yet.
        Assert.False(Frm.cmdApply.Enabled)

        ' Switching to LAN swaps the frames and enables Apply, because the choice now differs from
        ' the file.
        Check(Frm.Port, "LAN")
        Assert.True(Frm.frmLANSettings.Visible)
        Assert.False(Frm.frmCOMSettings.Visible)
        Assert.True(Frm.cmdApply.Enabled)

        Handler("cmdCancel3_Click")
        Assert.True(Frm.picLayer1.Visible)
        Assert.False(Frm.picLayer3.Visible)
        ' Cancel leaves the settings file unchanged.
        Assert.Equal("COM2", Ini("PR2ToolBox.INI", "PORT SETTING", "PORT"))
    End Sub

    <Fact> Public Sub Apply_COM_TestsThePortAndWritesEveryToolsSettings()
        PortPanel("COM3")
        ' cmdOK3 applies the settings and returns to the main panel on success. When the port
        ' fails to open, it stays on the port panel, as the later test shows.
        Handler("cmdOK3_Click")

        Assert.Empty(Messages)
        Assert.True(Frm.picLayer1.Visible)
        ' Before anything is written, the chosen port is opened silently and closed again. The
        ' journal records both calls with the channel name.
        Assert.Contains("DrvOpenSilent(cha=""COM3""", Journal("pr2w32.log"))
        Assert.Contains("DrvCloseAndRestoreMode(cha=""COM3"")", Journal("pr2w32.log"))
        ' The toolbox's own format (also PR2Demo's and the maintenance tool's): letters and counts.
        For Each f In {"PR2ToolBox.INI", "demo/PR2Demo.INI", "rk/MAINT/PR2MaintTool.INI"}
            Assert.Equal("COM3", Ini(f, "PORT SETTING", "PORT"))
            Assert.Equal("19200", Ini(f, "PORT SETTING", "BAUD"))
            Assert.Equal("E", Ini(f, "PORT SETTING", "PARITY"))
            Assert.Equal("7", Ini(f, "PORT SETTING", "SIZE"))
            Assert.Equal("2", Ini(f, "PORT SETTING", "STOP"))
        Next
        ' The resource kit tools' format: parity and stop bits as codes.
        For Each f In {"rk/Setup+/setup.ini", "rk/Macro/macro.ini", "rk/Flash/flash.ini", "rk/Flash_micr/flash_micr.ini"}
            ' These files get the same PORT. E parity and 2 stop bits are written here as PARITY=2
            ' and STOP=2.
            Assert.Equal("COM3", Ini(f, "PORT SETTING", "PORT"))
            Assert.Equal("2", Ini(f, "PORT SETTING", "PARITY"))
            Assert.Equal("2", Ini(f, "PORT SETTING", "STOP"))
        Next
    End Sub

    <Theory>
    <InlineData("USB", "USB01")>
    <InlineData("LPT2", "LPT2")>
    Public Sub Apply_USBAndLPT_WritePortName(radio As String, written As String)
        PortPanel(radio)
        Handler("cmdApply_Click")
        ' The silent open uses the same name that is then written to the files.
        Assert.Contains("DrvOpenSilent(cha=""" & written & """", Journal("pr2w32.log"))
        Assert.Equal(written, Ini("PR2ToolBox.INI", "PORT SETTING", "PORT"))
        Assert.Equal(written, Ini("rk/Macro/macro.ini", "PORT SETTING", "PORT"))
    End Sub

    <Fact> Public Sub Apply_LAN_WritesAddressAndPortButNotToMacroAndMicrFlash()
        PortPanel("LAN")
        Frm.txtIPAddress.Text = "127.0.0.1"
        Frm.txtLANPort.Text = ""
        Handler("cmdApply_Click")

        Assert.Equal("9100", Frm.txtLANPort.Text)
        Assert.Contains("DrvOpenSilent(cha=""IP_127.0.0.1,9100""", Journal("pr2w32.log"))
        For Each f In {"PR2ToolBox.INI", "rk/Flash/flash.ini", "rk/Setup+/setup.ini"}
            Assert.Equal("LAN", Ini(f, "PORT SETTING", "PORT"))
            Assert.Equal("127.0.0.1", Ini(f, "LAN_SETTING", "TCP_ADDR"))
            Assert.Equal("9100", Ini(f, "LAN_SETTING", "TCP_PORT"))
        Next
        ' The macro tool and the MICR flash tool get no LAN settings: their INI files are not even
        ' created.
        Assert.False(File.Exists(Path.Combine(Tmp, "rk/Macro/macro.ini")))
        Assert.False(File.Exists(Path.Combine(Tmp, "rk/Flash_micr/flash_micr.ini")))
    End Sub

    <Fact> Public Sub Apply_PortThatDoesNotOpen_ShowsErrorAndWritesNothing()
        PortPanel("COM4")
        ' From here on DrvOpenSilent returns 711, so the test open fails.
        Stub_SetFail("DrvOpenSilent", 711)
        Handler("cmdOK3_Click")

        ' Exactly one message appears, the device-not-found text.
        Assert.Equal({"Device not found on the selected port." & vbCrLf & "Check the cable and the port settings."}, Messages.ToArray())
        ' Nothing was written: the file still holds COM2 from PortPanel.
        Assert.Equal("COM2", Ini("PR2ToolBox.INI", "PORT SETTING", "PORT"))
        ' Apply stays enabled and the port panel stays open, so the user can choose again.
        Assert.True(Frm.cmdApply.Enabled)
        Assert.True(Frm.picLayer3.Visible)
    End Sub

    <Fact> Public Sub DigitFilters_KeepOnlyDigitsAndDots()
        Frm.txtIPAddress.Text = "127.0a.0.1"
        Frm.txtLANPort.Text = "91x00"
        Assert.Equal("127.0.0.1", Frm.txtIPAddress.Text)
        Assert.Equal("9100", Frm.txtLANPort.Text)

        ' In the KeyPress handlers, Handled set to True means the key is refused. The address box
        ' accepts a dot, while the port box refuses it.
        Dim dot As New KeyPressEventArgs("."c), letter As New KeyPressEventArgs("a"c)
        Handler("txtIPAddress_KeyPress", Frm.txtIPAddress, dot)
        Handler("txtIPAddress_KeyPress", Frm.txtIPAddress, letter)
        Assert.False(dot.Handled)
        Assert.True(letter.Handled)
        Dim portDot As New KeyPressEventArgs("."c), digit As New KeyPressEventArgs("7"c)
        Handler("txtLANPort_KeyPress", Frm.txtLANPort, portDot)
        Handler("txtLANPort_KeyPress", Frm.txtLANPort, digit)
        Assert.True(portDot.Handled)
        Assert.False(digit.Handled)
    End Sub

    <Fact> Public Sub ResourceKit_ShowsItsPanelAndCancelGoesBack()
        ClickIcon("RES_KIT")
        Assert.True(Frm.picLayer4.Visible)
        Assert.False(Frm.picLayer1.Visible)
        ' Opening the resource kit panel starts no process.
        Assert.DoesNotContain("CreateProcessA", Journal("win32.log"))
        Handler("cmdCancel4_Click")
        Assert.True(Frm.picLayer1.Visible)
        Assert.False(Frm.picLayer4.Visible)
    End Sub

    <Fact> Public Sub Launch_StartsTheToolWithTbSwitchAndWaitsForIt()
        ' The demo's folder holds a file that mono cannot run, so the tool ends at once.
        File.Copy(Path.Combine(ToolBoxDir, "USALang.dll"), Path.Combine(Tmp, "demo/PR2Demo.exe"))
        ' Detection is switched on before the click, to check that it is running again once the
        ' tool has ended.
        Frm.tmrDevDetection.Enabled = True
        ClickIcon("DEMO")
        ' The command line quotes the executable path and adds /tb. The path joins the install
        ' ini's "/" with the "\" the toolbox adds.
        Assert.Contains("CreateProcessA """"" & Tmp & "/demo\PR2Demo.exe"" /tb""", Journal("win32.log"))
        Assert.Empty(Messages)
        Assert.True(Frm.tmrDevDetection.Enabled)
    End Sub

    <Fact> Public Sub Launch_HidesWhileTheToolRunsAndShowsAgainAfter()
        Dim ini As String = Path.Combine(Tmp, "PR2_ToolKit+/InstallToolkit.ini")
        ' The demo path now points at the PR2Demo build, so a real process starts and keeps
        ' running until it is killed.
        File.WriteAllText(ini, File.ReadAllText(ini).Replace(Tmp & "/demo", Path.Combine(ToolBoxDir, "..", "PR2Demo")))
        Dim hidden As Boolean, waited As Stopwatch = Stopwatch.StartNew()
        ' This second WinForms timer ticks while the click handler waits for the tool, so it can
        ' watch Frm.Visible during the wait.
        Dim watch As New Timer With {.Interval = 100}
        ' The demo is ended once the toolbox has hidden behind its window (or after 30 s without).
        AddHandler watch.Tick, Sub()
                                   hidden = hidden OrElse Not Frm.Visible
                                   ' The watch.Enabled check keeps a later tick from killing the
                                   ' process a second time.
                                   If (hidden OrElse waited.ElapsedMilliseconds > 30000) AndAlso watch.Enabled Then
                                       watch.Stop()
                                       ' The process id is read from the "pid <n>" entry in the
                                       ' win32 journal. Killing that process ends the wait, after
                                       ' which the toolbox shows itself again.
                                       Process.GetProcessById(CInt(System.Text.RegularExpressions.Regex.Match(Journal("win32.log"), "pid (\d+)").Groups(1).Value)).Kill()
                                   End If
                               End Sub
        watch.Start()
        ClickIcon("DEMO")
        Assert.True(hidden)
        Assert.True(Frm.Visible)
    End Sub

    <Fact> Public Sub Launch_ToolNotInstalledShowsError()
        ClickIcon("MAINT")
        ' The message carries the process error code and the path built from
        ' ResourceKitInstallPath plus \MAINT\PR2MaintTool.exe.
        Assert.Equal({"Error 2 creating process " & Tmp & "/rk\MAINT\PR2MaintTool.exe"}, Messages.ToArray())
    End Sub

    <Fact> Public Sub Manual_OpensThroughShellAndReportsMissingFile()
        ClickIcon("PRG_MANUAL")
        ' The manual opens through ShellExecute with "open" on MyPath plus PrgMan.pdf. The result
        ' logged with it becomes the not-found message, and no process is created directly.
        Assert.Equal({"File " & Tmp & "/PrgMan.pdf was not found."}, Messages.ToArray())
        Assert.Contains("ShellExecuteA open """ & Tmp & "/PrgMan.pdf"" -> 2", Journal("win32.log"))
        Assert.DoesNotContain("CreateProcessA", Journal("win32.log"))
    End Sub

    <Fact> Public Sub Manual_OpensTheShippedFile()
        ' MyPath points at the shipped folder, where UserMan.pdf is present, so no message
        ' appears.
        ToolBox.GetType("PR2ToolBox.PublicVar").GetField("MyPath").SetValue(Nothing, ToolBoxDir & "/")
        ClickIcon("USER_MANUAL")
        Assert.Empty(Messages)
        Assert.Contains("ShellExecuteA open """ & ToolBoxDir & "/UserMan.pdf"" params", Journal("win32.log"))
    End Sub

    <Fact> Public Sub DeviceDetection_FoundDeviceWithScannerEnablesScanToFile()
        ' Calling the tick handler directly runs one detection pass.
        Handler("tmrDevDetection_Tick")
        Assert.Equal("Device state: device detected", Frm.lblDevState.Text)
        Assert.True(IconEnabled("SCAN_TO_FILE"))
        ' Once a device is found the detection timer stops. With no device, as in the next test,
        ' it keeps running.
        Assert.False(Frm.tmrDevDetection.Enabled)
        ' No settings file yet: the code's default port.
        Assert.Contains("DrvOpenSilent(cha=""COM1""", Journal("pr2w32.log"))
        Assert.Contains("PrtGetstatus(cha=""COM1""", Journal("pr2w32.log"))
    End Sub

    <Fact> Public Sub DeviceDetection_NoDeviceKeepsLookingAndScanToFileOff()
        ' The open fails, so the pass reports that no device was detected.
        Stub_SetFail("DrvOpenSilent", 711)
        Handler("tmrDevDetection_Tick")
        Assert.Equal("Device state: no device detected", Frm.lblDevState.Text)
        Assert.False(IconEnabled("SCAN_TO_FILE"))
        Assert.True(Frm.tmrDevDetection.Enabled)
    End Sub

    <Fact> Public Sub ECP_ChangeOffersRestart_DecliningKeepsTheWindow_AcceptingRestartsAndCloses()
        PortPanel("LPT1")
        ' On the LPT1 panel, unchecking chkECP makes the ECP choice differ from chkECPPrevVal.
        Frm.chkECP.CheckState = CheckState.Unchecked
        ' Two answers are queued: OK for the registry key error, then No for the restart question.
        Answers.Enqueue("cmdOK")
        Answers.Enqueue("cmdNo")
        Handler("cmdApply_Click")
        Assert.Equal(2, Messages.Count)
        ' The key named is the one for XP, the system the stand-in reports.
        Assert.Equal("Error while creating ""SYSTEM\CurrentControlSet\Services\Parport\Parameters\"" key!!", Messages(0))
        Assert.Equal("The new port settings take effect after a restart." & vbCrLf & "Restart the computer now?", Messages(1))
        ' After the restart is declined, chkECPPrevVal already holds the new value, UnloadReq
        ' stays False, and no shutdown call is logged.
        Assert.Equal(CheckState.Unchecked, Field("chkECPPrevVal"))
        Assert.False(Field("UnloadReq"))
        Assert.DoesNotContain("ExitWindowsEx", Journal("win32.log"))

        ' Changed back, the restart is offered again.
        Frm.chkECP.CheckState = CheckState.Checked
        ' Answering Yes to the restart question logs ExitWindowsEx with flags 0x2 and sets
        ' UnloadReq.
        Answers.Enqueue("cmdYes")
        Handler("cmdApply_Click")
        Assert.Contains("ExitWindowsEx flags 0x2", Journal("win32.log"))
        Assert.True(Field("UnloadReq"))
    End Sub
End Class
