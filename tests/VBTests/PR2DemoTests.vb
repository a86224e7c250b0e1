Imports System.Drawing
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Microsoft.VisualBasic.ApplicationServices
Imports Xunit

' PR2Demo (005): the demo window frmStart, driven through its own handlers on the device stand-in.
' Each test works in a folder of its own holding a copy of the demo's data files (MyPath), with its
' own device journal; messages are answered on the program's own frmMsg.
Public Class PR2DemoTests
    Implements IDisposable

    ''' <summary>
    ''' Runs the demo's main window headless by loading the demo assembly, creating frmStart through
    ''' reflection and invoking its private event handlers directly, then checking the device
    ''' journal, status bar texts, files written in the test folder and the messages the demo
    ''' showed. The constructor builds a fresh per-test folder, redirects the journal into it, and
    ''' runs Load before pointing MyPath at that folder; Dispose undoes the library, the environment
    ''' variables and the folder. Shared state between handlers and assertions lives in the form's
    ''' members, read back with Member, and in module fields, read with GetVar. A 50 ms timer
    ''' answers modal dialogs while a handler is blocked in them.
    ''' </summary>
    Private Shared ReadOnly DemoDir As String = Path.GetFullPath(Path.Combine(Path.GetDirectoryName(GetType(PR2DemoTests).Assembly.Location), "..", "PR2Demo"))
    ''' <summary>
    ''' Loaded once for the whole class, so every test creates its form from the same assembly and
    ''' shares its module fields, which is why MyPath and other module variables are reset in each
    ''' constructor.
    ''' </summary>
    Private Shared ReadOnly Demo As Assembly = Assembly.LoadFrom(Path.Combine(DemoDir, "PR2Demo.exe"))

    ''' <summary>
    ''' Files Load needs beside the running program; they are copied next to the runner only for the
    ''' duration of Load.
    ''' </summary>
    Private Shared ReadOnly RunnerFiles() As String = {"USALang.dll", "ZOOM_IN.cur", "ZOOM_OUT.cur", "ZOOM_SEL.cur"}
    Private ReadOnly Tmp As String
    Private ReadOnly Frm As Form
    Private ReadOnly Messages As New List(Of String)
    ''' <summary>
    ''' Timer ticks keep firing while a handler waits in ShowDialog, because the modal loop pumps
    ''' messages; this is what keeps a handler that shows a message from blocking the test.
    ''' </summary>
    Private WithEvents MsgTimer As New Timer With {.Interval = 50}

    Public Sub New()
        ' The GUID in "N" format gives each test its own folder, so tests never read another
        ' test's INI, images or journal.
        Tmp = Path.Combine(Path.GetTempPath(), "pr2demo_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(Tmp, "Modelli"))
        For Each f In {"PR2Demo.INI", "USALang.dll", "Ecma.txt", "Credit Transfer.txt", "Statement.txt", "Modelli/Modelli.INI", "Modelli/Cheque.txt", "Modelli/Giro.txt"}
            File.Copy(Path.Combine(DemoDir, f), Path.Combine(Tmp, f))
        Next
        ' Set before the form exists, so every device call made from Load onward is journaled into
        ' this test's folder.
        Environment.SetEnvironmentVariable("PR2W32_LOG", Path.Combine(Tmp, "pr2w32.log"))
        Stub_Reset()
        ' My.Application.Info names the running program: under the test runner it is pointed at the
        ' demo's assembly, so the settings file is PR2Demo.INI.
        Dim app As Object = Demo.GetType("PR2Demo.My.MyProject").GetProperty("Application", AnyMember).GetValue(Nothing, Nothing)
        ' Must run before frmStart is created, since the settings file name is taken from the
        ' assembly info.
        GetType(ApplicationBase).GetField("m_AssemblyInfo", AnyMember).SetValue(app, New AssemblyInfo(Demo))
        ' Started before the form is created and loaded, so a message raised during Load is also
        ' answered instead of hanging the constructor.
        MsgTimer.Start()
        Frm = CType(Activator.CreateInstance(Demo.GetType("PR2Demo.frmStart"), True), Form)
        ' Load takes MyPath from the running program's folder, which here is the runner's: the
        ' language library and the cursors are put beside it for the Load; from there on the demo
        ' works in the test's folder.
        For Each f In RunnerFiles
            ' Overwrite is true so copies left over from an earlier test do not make File.Copy
            ' throw.
            File.Copy(Path.Combine(DemoDir, f), Path.Combine(Application.StartupPath, f), True)
        Next
        Handler("frmStart_Load")
        For Each f In RunnerFiles
            ' Removed right after Load so nothing the demo does later can depend on the runner's
            ' folder.
            File.Delete(Path.Combine(Application.StartupPath, f))
        Next
        ' The trailing separator matters: the demo builds file paths by appending names to MyPath.
        SetVar("PublicVar", "MyPath", Tmp & Path.DirectorySeparatorChar)
        ' Drops any text recorded during Load, so each test's Messages starts empty.
        Messages.Clear()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        MsgTimer.Stop()
        ' The language library loaded by Load is released before the form goes away; without this,
        ' each test would leave another instance loaded.
        Demo.GetType("PR2Demo.PublicVar").GetMethod("FreeLibrary").Invoke(Nothing, {GetVar("PublicVar", "hLangLibInst")})
        Frm.Dispose()
        Stub_Reset()
        ' Resets key acceptance to 0, which tests such as the licence-refusal one rely on as the
        ' default.
        Stub_AcceptKey(0)
        Environment.SetEnvironmentVariable("PR2W32_LOG", Nothing)
        ' Options and model type are cleared so a capability or model chosen in one test does not
        ' leak into the next detection.
        Environment.SetEnvironmentVariable("PR2W32_OPTIONS", Nothing)
        Environment.SetEnvironmentVariable("PR2W32_TYPE", Nothing)
        Directory.Delete(Tmp, True)
    End Sub

    ' Answers the program's message form: records its text and presses OK (or No).
    Private Sub MsgTimer_Tick(sender As Object, e As EventArgs) Handles MsgTimer.Tick
        ' Only the first visible dialog is handled per tick; a second stacked dialog is answered
        ' on a later tick, 50 ms on.
        For Each f As Form In Application.OpenForms
            If f.Name = "frmRFIDStr" AndAlso f.Visible Then
                ' The RFID string form: the operator completes the string it offers.
                Ctl(f, "txtlRFIDStr").Text &= "4711"
                CType(Ctl(f, "cmdOK"), Button).PerformClick()
                ' Clicking OK closes the form and changes Application.OpenForms, so enumeration
                ' must stop here or the next step would throw.
                Exit For
            End If
            If f.Name = "frmMsg" AndAlso f.Visible Then
                Messages.Add(Ctl(f, "lblMsg").Text)
                Dim b As Button = Ctl(f, "cmdOK")
                ' A question dialog hides OK, so No is pressed instead; tests that expect a
                ' question therefore see the demo's "No" path.
                If Not b.Visible Then b = Ctl(f, "cmdNo")
                b.PerformClick()
                Exit For
            End If
        Next
    End Sub

    Private Function Handler(name As String, Optional sender As Object = Nothing) As Object
        ' The sender defaults to the form itself and the arguments to EventArgs.Empty; handlers
        ' that look at their sender, such as the mode icons, must be given the control explicitly.
        Return Frm.GetType().GetMethod(name, AnyMember).Invoke(Frm, {If(sender, Frm), EventArgs.Empty})
    End Function

    Private Function Member(name As String) As Object
        Dim t As Type = Frm.GetType()
        ' Designer controls declared WithEvents are properties in VB, so properties are tried
        ' first and plain fields second; a name that is neither throws a NullReferenceException.
        Dim p As PropertyInfo = t.GetProperty(name, AnyMember)
        If p IsNot Nothing Then Return p.GetValue(Frm, Nothing)
        Return t.GetField(name, AnyMember).GetValue(Frm)
    End Function

    Private Shared Function Ctl(f As Object, name As String) As Object
        ' Looks up properties only, so it works for controls but not for plain fields of the
        ' dialog.
        Return f.GetType().GetProperty(name, AnyMember).GetValue(f, Nothing)
    End Function

    Private Shared Function GetVar(modName As String, name As String) As Object
        ' Reads a Shared field of a demo module; modName is the type name without the PR2Demo
        ' namespace.
        Return Demo.GetType("PR2Demo." & modName).GetField(name, AnyMember).GetValue(Nothing)
    End Function

    Private Shared Sub SetVar(modName As String, name As String, value As Object)
        Demo.GetType("PR2Demo." & modName).GetField(name, AnyMember).SetValue(Nothing, value)
    End Sub

    Private Function Journal() As String
        Dim p As String = Path.Combine(Tmp, "pr2w32.log")
        ' Returns an empty string when the device has written nothing yet, so Contains assertions
        ' fail instead of throwing.
        Return If(File.Exists(p), File.ReadAllText(p), "")
    End Function

    Private Function Status(item As String) As String
        ' Items are looked up by name, so a missing status panel gives a NullReferenceException
        ' rather than an empty text.
        Return CType(Member("sbStart"), StatusStrip).Items(item).Text
    End Function

    Private Function Mode(i As Integer) As Object
        ' ModeInfo is read as an untyped Array and its elements are used late-bound, so members
        ' such as IconEnabled and LayerVisible are resolved at run time.
        Return CType(Member("ModeInfo"), Array).GetValue(i)
    End Function

    ' Device detection on the port of PR2Demo.INI.
    Private Sub Detect()
        ' A single tick is one detection attempt; on success the handler disables the timer, on
        ' failure it stays enabled to retry.
        Handler("tmrDevDetection_Tick")
    End Sub

    ' A click on a mode's icon.
    Private Sub SelectMode(tag As String)
        For Each p As PictureBox In CType(Member("picIcon"), IEnumerable)
            ' Only the first icon with a matching Tag is clicked; an unknown tag clicks nothing
            ' and leaves the active mode unchanged.
            If p.Tag = tag Then Handler("picIcon_Click", p) : Return
        Next
    End Sub

    <Fact>
    Public Sub Start_DetectsDeviceOnIniPortAndEnablesModesByCapability()
        Detect()
        Dim j As String = Journal()
        Assert.Contains("DrvOpen(cha=""USB01""", j)
        Assert.Contains("PrtGetstatus(cha=""USB01""", j)
        Assert.Contains("PrtSet(cha=""USB01""", j)
        Assert.Equal("Device detected", Status("sbINFO"))
        For i = 2 To 5
            Assert.True(Mode(i).IconEnabled, "mode " & i)
        Next
        Assert.True(CType(Member("frmADF"), Control).Enabled)
        ' A stopped detection timer shows that no further retry is pending after a successful
        ' detection.
        Assert.False(CType(Member("tmrDevDetection"), Timer).Enabled)
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub Start_CapabilityBitsEnableOnlyTheirModes()
        ' 0x40 scanner only: image capture and OCR, no magnetic (0x01), ADF (0x04) or MICR (0x80).
        Environment.SetEnvironmentVariable("PR2W32_OPTIONS", "0x40")
        Detect()
        Assert.True(Mode(2).IconEnabled)
        Assert.True(Mode(3).IconEnabled)
        Assert.False(Mode(4).IconEnabled)
        Assert.False(Mode(5).IconEnabled)
        Assert.False(CType(Member("frmADF"), Control).Enabled)
    End Sub

    <Fact>
    Public Sub Start_NoDeviceAnswers_DetectionRetries()
        Stub_SetFail("DrvOpen", 608)
        Detect()
        Assert.Equal("No device detected", Status("sbINFO"))
        Assert.Contains("Printer Switched Off", Status("sbREPLY"))
        ' The timer staying enabled is what makes detection retry after a failed open.
        Assert.True(CType(Member("tmrDevDetection"), Timer).Enabled)
        Assert.False(Mode(2).IconEnabled)
    End Sub

    <Fact>
    Public Sub Modes_IconClickShowsTheModeLayer_DisabledModeStays()
        SelectMode("IMG_ACQ")
        ' Before detection every icon is disabled, so the click is ignored and the index stays at
        ' its initial 0.
        Assert.Equal(0S, Member("ActiveModeIdx"))
        Detect()
        SelectMode("IMG_ACQ")
        Assert.Equal(2S, Member("ActiveModeIdx"))
        Assert.True(Mode(2).LayerVisible)
        Assert.False(Mode(0).LayerVisible)
        SelectMode("MICR_REC")
        Assert.Equal(5S, Member("ActiveModeIdx"))
        Assert.False(Mode(2).LayerVisible)
    End Sub

    <Fact>
    Public Sub Settings_ApplyWritesTheIni_ReopenReadsItBack()
        Detect()
        SelectMode("IMG_ACQ")
        Handler("lblSettings_Click", Member("lblSettings"))
        For Each o As RadioButton In CType(Member("optScanMode"), IEnumerable)
            ' Exactly one scan-mode option ends up checked, the one tagged R.
            o.Checked = (o.Tag = "R")
        Next
        Assert.True(CType(Member("cmdApply"), Button).Enabled)
        Handler("cmdOK_Click", Member("cmdOK"))
        Assert.Contains("SCAN_MODE=R", File.ReadAllText(Path.Combine(Tmp, "PR2Demo.INI")))
        For Each o As RadioButton In CType(Member("optScanMode"), IEnumerable)
            ' Changing the options without applying leaves the INI at R; the reopen below must
            ' show R again, which proves it reads the file and not the controls' last state.
            o.Checked = (o.Tag = "F")
        Next
        Handler("lblSettings_Click", Member("lblSettings"))
        For Each o As RadioButton In CType(Member("optScanMode"), IEnumerable)
            Assert.Equal(o.Tag = "R", o.Checked)
        Next
    End Sub

    Private Sub PrintTab(tag As String, Optional print As Boolean = True)
        Detect()
        SelectMode("DOC_PRINT")
        Dim ts As TabControl = Member("tsDocPrint")
        For Each t As TabPage In ts.TabPages
            ' The tab is chosen by its Tag; with no match the previously selected tab stays, and
            ' the print goes to that tab.
            If t.Tag = tag Then ts.SelectedTab = t
        Next
        ' print is False for callers that press another button, such as Print & Scan, on the
        ' chosen tab.
        If print Then Handler("cmdPrint_Click", Member("cmdPrint"))
    End Sub

    <Theory>
    <InlineData("ECMA", "Ecma.txt")>
    Public Sub Print_TextDocumentsSendTheirFileAndEject(tag As String, file As String)
        PrintTab(tag)
        Dim text As String = IO.File.ReadAllText(Path.Combine(Tmp, file))
        Dim j As String = Journal()
        ' Only the text up to the first CR is matched, followed by the journal's escaped "\r\n";
        ' ll must equal the whole file's length.
        Assert.Contains("PrtWrite(cha=""USB01"", str=""" & text.Split(vbCr)(0) & "\r\n", j)
        Assert.Contains("ll=" & text.Length & ")", j)
        Assert.Contains("PrtOutput(cha=""USB01"", out=1)", j)
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub Print_CardSendsTheEightNameLines()
        Detect()
        Dim names As Object = Member("Txt_Name")
        For i = 1 To 8
            ' Txt_Name is a control array indexed by Short, hence the CShort.
            names(CShort(i)).Text = "Line" & i
        Next
        PrintTab("CARD")
        Dim j As String = Journal()
        For i = 1 To 8
            ' "LineN" is 5 characters plus CR LF, so each line is sent with ll=7.
            Assert.Contains("str=""Line" & i & "\r\n"", ll=7", j)
        Next
    End Sub

    <Fact>
    Public Sub Print_CardLineWithAccentsGoesOutInCodePage1252()
        Detect()
        CType(Member("Txt_Name"), Object)(2S).Text = "Café 5€ à Genève"
        PrintTab("CARD")
        ' Each of the 16 characters takes one byte in code page 1252, the euro sign included; 16
        ' plus CR LF gives ll=18.
        Assert.Contains("str=""Caf\xE9 5\x80 \xE0 Gen\xE8ve\r\n"", ll=18", Journal())
    End Sub

    <Fact>
    Public Sub Print_BarcodeSetsAndWritesTheDefaultCode39()
        PrintTab("BARCODE")
        Dim j As String = Journal()
        Assert.Contains("BarSetWr(cha=""USB01""", j)
        Assert.Contains("BarWrite(cha=""USB01"", dat=""01234567899876543210"")", j)
        Assert.Equal("01234567899876543210", CType(Member("txtBCString"), TextBox).Text)
    End Sub

    <Fact>
    Public Sub Print_ChronopostPrintsTheMacro()
        PrintTab("CHRONOPOST")
        Assert.True(Journal().Contains("PrtPrintMacro(cha=""USB01"", macro_id=256"), Journal())
    End Sub

    <Fact>
    Public Sub Print_DeviceError_ShowsTheAnswerAndStops()
        Stub_SetFail("PrtWrite", 713)
        PrintTab("ECMA")
        ' Exactly one message is expected, and no PrtOutput below shows the document is not
        ' ejected after the failure.
        Assert.Equal({"Printer answer: Error Paper Jam"}, Messages.ToArray())
        Assert.True(Member("cmdPrintFailed"))
        Assert.DoesNotContain("PrtOutput", Journal())
    End Sub

    <Fact>
    Public Sub PrintScan_PrintsThenScansTheSameDocument()
        PrintTab("ECMA", False)
        Handler("cmdPrintScan_Click", Member("cmdPrintScan"))
        Dim j As String = Journal()
        ' IndexOf returns -1 for a missing ScanRead, which also fails this check, so the scan must
        ' both happen and come after the print.
        Assert.True(j.IndexOf("PrtWrite(") < j.IndexOf("ScanRead"), j)
        Assert.NotNull(CType(Member("AcqImgLoad"), Bitmap(,))(0, 0))
    End Sub

    <Fact>
    Public Sub PrintScan_FailedPrint_ScansNothing()
        Stub_SetFail("PrtPrintMacro", 713)
        PrintTab("CHRONOPOST", False)
        Handler("cmdPrintScan_Click", Member("cmdPrintScan"))
        ' With Ecma.txt removed, the second attempt from the first tab is expected to fail as
        ' well, giving one message per failed print.
        File.Delete(Path.Combine(Tmp, "Ecma.txt"))
        CType(Member("tsDocPrint"), TabControl).SelectedIndex = 0
        Handler("cmdPrintScan_Click", Member("cmdPrintScan"))
        Assert.Equal(2, Messages.Count)
        ' Neither failed print may go on to its scan step.
        Assert.DoesNotContain("PrtTestDoc", Journal())
    End Sub

    Private Sub Scan()
        Detect()
        SelectMode("IMG_ACQ")
        Handler("cmdScan_Click", Member("cmdScan"))
    End Sub

    <Fact>
    Public Sub Scan_ReadsTheFrontAndShowsIt()
        Scan()
        Assert.Contains("ScanReadFull_Plus(cha=""USB01""", Journal())
        ' The front image is written under MyPath, which the constructor set to the test folder.
        Assert.True(File.Exists(Path.Combine(Tmp, "ScanFront0.bmp")))
        Dim img As Bitmap = CType(Member("AcqImgLoad"), Bitmap(,))(0, 0)
        Assert.NotNull(img)
        ' The same Bitmap object that was loaded is the one shown, not a copy.
        Assert.Same(img, CType(Member("picAcqImg"), Object)(0S).Image)
        Assert.Equal(1, Member("AcqDocsCount"))
    End Sub

    <Fact>
    Public Sub Scan_DeviceError_LoadsNothing()
        Stub_SetFail("ScanReadFull_Plus", 807)
        Scan()
        Assert.Null(CType(Member("AcqImgLoad"), Bitmap(,))(0, 0))
        Assert.Equal(0, Member("AcqDocsCount"))
    End Sub

    <Fact>
    Public Sub Scan_Pr2eModelReadsThroughItsOwnCalls()
        ' Set before Scan, whose Detect reads the model type, so the read goes through the other
        ' model's calls.
        Environment.SetEnvironmentVariable("PR2W32_TYPE", "4")
        Scan()
        Assert.True(Journal().Contains("ScanReadFullPaperFR(cha=""USB01"""), Journal())
        Assert.NotNull(CType(Member("AcqImgLoad"), Bitmap(,))(0, 0))
    End Sub

    <Fact>
    Public Sub Scan_DeskewCropsTheScannedImage()
        ' Recognition key accepted so that the deskew processing runs.
        Stub_AcceptKey(1)
        SetIni("DESKEW", "1")
        Scan()
        Dim img As Bitmap = CType(Member("AcqImgLoad"), Bitmap(,))(0, 0)
        Dim m = System.Text.RegularExpressions.Regex.Match(Journal(), "Width=(\d+), Height=(\d+)")
        ' The journal records the raw scan size; the deskewed image must be smaller in both
        ' dimensions.
        Assert.True(img.Width < CInt(m.Groups(1).Value) And img.Height < CInt(m.Groups(2).Value), img.Width & "x" & img.Height & " " & m.Value)
    End Sub

    <Fact>
    Public Sub Scan_UserAreaBothSides_WindowInPixelsOfTheResolution()
        SetIni("SCAN_MODE", "FR")
        SetIni("SCAN_AREA_MODE", "U")
        ' Appended as a new section; SetIni cannot add keys that are not already in the file.
        File.AppendAllText(Path.Combine(Tmp, "PR2Demo.INI"), "[SCAN_RECT]" & vbCrLf & "L=0" & vbCrLf & "T=0" & vbCrLf & "W=100" & vbCrLf & "H=60" & vbCrLf)
        Scan()
        Assert.Equal(3S, GetVar("Variabili", "Scan_Mode"))
        ' 100 x 60 mm at 300 dpi: 1181 x 709 pixels (the device aligns the window to its steps).
        Dim m = System.Text.RegularExpressions.Regex.Match(Journal(), "ScanRead_Plus\(.*mode=2,.*win=0,0-(\d+),(\d+)")
        Assert.True(m.Success, Journal())
        Assert.InRange(CInt(m.Groups(1).Value), 1176, 1188)
        Assert.InRange(CInt(m.Groups(2).Value), 704, 716)
        Dim imgs = CType(Member("AcqImgLoad"), Bitmap(,))
        Assert.NotNull(imgs(0, 0))
        ' Both front and back images are loaded, as asked for by the two-sided mode.
        Assert.NotNull(imgs(1, 0))
    End Sub

    Private Sub Mouse(handler As String, x As Integer, y As Integer)
        ' Events always go to the first picture box, with the left button, one click and no wheel
        ' delta.
        Dim pic As Object = CType(Member("picAcqImg"), Object)(0S)
        Frm.GetType().GetMethod(handler, AnyMember).Invoke(Frm, {pic, New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)})
    End Sub

    <Fact>
    Public Sub Scan_BoxDrawnOnTheImage_ScansOnlyThatWindow()
        Scan()
        Mouse("picAcqImg_MouseDown", 10, 20)
        Mouse("picAcqImg_MouseMove", 110, 80)
        Mouse("picAcqImg_MouseUp", 110, 80)
        ' Read before the new scan, because the box was drawn at the scale of the image shown
        ' then.
        Dim sc As Single = CType(Member("fScale"), Single())(0)
        Handler("cmdScan_Click", Member("cmdScan"))
        ' The box in pixels of the 300 dpi scan, to the device's steps of 8 across.
        Dim m = System.Text.RegularExpressions.Regex.Match(Journal(), "ScanRead_Plus\(.*win=(\d+),(\d+)-(\d+),(\d+)")
        Assert.True(m.Success, Journal())
        ' Screen positions divided by the display scale give scan pixels, e.g. with sc = 0.25 the
        ' box's left edge 10 becomes 40.
        Dim expected() As Single = {10 / sc, 20 / sc, 110 / sc, 80 / sc}
        For i = 0 To 3
            ' A tolerance of 8 pixels either side covers the device rounding to its steps of 8.
            Assert.InRange(CInt(m.Groups(i + 1).Value), expected(i) - 8, expected(i) + 8)
        Next
    End Sub

    <Fact>
    Public Sub Zoom_InEnlargesTheShownImage()
        Scan()
        Dim before As Single = CType(Member("fScale"), Single())(0)
        Handler("mnuZoomIn_Click", Member("mnuZoomIn"))
        Mouse("picAcqImg_MouseDown", 20, 20)
        ' Zoom In only arms the mode; the following click applies it, multiplying the scale by
        ' 1.25, compared to 3 decimal places.
        Assert.Equal(before * 1.25!, CType(Member("fScale"), Single())(0), 3)
    End Sub

    <Fact>
    Public Sub Select_DraggedBoxIsWhatRecognitionGets()
        Detect()
        SelectMode("OPT_REC")
        CType(Member("cmbForms"), ComboBox).SelectedIndex = 0
        Handler("cmdScan_Click", Member("cmdScan"))
        Mouse("picAcqImg_MouseDown", 10, 10)
        Mouse("picAcqImg_MouseMove", 110, 60)
        Mouse("picAcqImg_MouseUp", 110, 60)
        Dim zb As Object = CType(Member("ZBRect"), Array).GetValue(0)
        Assert.True(zb.Visible)
        Assert.Equal(100, zb.Width)
        ' The drag from (10,10) to (110,60) gives a 100 × 50 box in screen pixels.
        Assert.Equal(50, zb.Height)
        Handler("cmdProcess_Click", Member("cmdProcess"))
        Dim sc As Single = CType(Member("fScale"), Single())(0)
        Using b As New Bitmap(Path.Combine(Tmp, "ToProcess.bmp"))
            ' The saved crop is in scan pixels, e.g. with sc = 0.5 the 100-pixel-wide box becomes
            ' 200 pixels.
            Assert.Equal(CInt(100 / sc), b.Width)
            Assert.Equal(CInt(50 / sc), b.Height)
        End Using
    End Sub

    <Fact>
    Public Sub Preview_ScansWithManualEjectAndShowsIt()
        Detect()
        SelectMode("IMG_ACQ")
        Handler("cmdPreview_Click", Member("cmdPreview"))
        Assert.Contains("EjectType=1", Journal())
        Assert.NotNull(CType(Member("AcqImgLoad"), Bitmap(,))(0, 0))
        ' The preview flag is cleared again once the preview has been shown.
        Assert.False(GetVar("Variabili", "b_Preview_Image"))
    End Sub

    <Fact>
    Public Sub Eject_OnlyWhenADocumentIsIn()
        Detect()
        Handler("cmdEject_Click", Member("cmdEject"))
        ' With no document in, the eject does not reach the device.
        Assert.DoesNotContain("PrtOutput", Journal())
        ' A document is taken in, as the demo's own reads do.
        Demo.GetType("PR2Demo.Pr2E_Scan").GetMethod("PrtInput").Invoke(Nothing, {"USB01", 1})
        Handler("cmdEject_Click", Member("cmdEject"))
        Assert.Contains("PrtOutput(cha=""USB01"", out=0)", Journal())
    End Sub

    ' Scan & Process in the OCR mode, with its second form.
    Private Sub ScanAndProcess()
        Detect()
        SelectMode("OPT_REC")
        CType(Member("cmbForms"), ComboBox).SelectedIndex = 1
        Handler("cmdScanProcess_Click", Member("cmdScanProcess"))
    End Sub

    <Fact>
    Public Sub ScanAndProcess_RecognizesTheNewScan()
        Stub_AcceptKey(1)
        ScanAndProcess()
        ' With the key accepted, the result message is the only one shown.
        Assert.Single(Messages)
        Assert.Matches("Recognition result:\s+OCRA=\d{10}\s+E13B=\d{10}", Messages(0))
    End Sub

    <Fact>
    Public Sub ScanAndProcess_LicenceKeyRefused_EndsWithTheLicenceError()
        ScanAndProcess()
        ' With the key refused, no result message appears and the outcome is reported only in the
        ' status bar.
        Assert.Empty(Messages)
        Assert.Equal("Licence error: key not valid", Status("sbINFO"))
    End Sub

    <Fact>
    Public Sub Ocr_RecognizesTheFieldsOfTheChosenForm()
        Stub_AcceptKey(1)
        Detect()
        SelectMode("OPT_REC")
        Dim cmb As ComboBox = Member("cmbForms")
        ' The two entries come from the forms list copied into the test's Modelli folder.
        Assert.Equal(2, cmb.Items.Count)
        cmb.SelectedIndex = 0
        Handler("cmdScan_Click", Member("cmdScan"))
        Handler("cmdProcess_Click", Member("cmdProcess"))
        Assert.True(File.Exists(Path.Combine(Tmp, "ToProcess.bmp")))
        Assert.Single(Messages)
        Assert.Matches("Recognition result:\s+OCRB=\d{10}\s+BC1D=\d{10}", Messages(0))
    End Sub

    Private Sub SetIni(key As String, value As String)
        Dim ini As String = Path.Combine(Tmp, "PR2Demo.INI")
        ' Multiline mode rewrites every line that starts with key= in any section; a key not
        ' present leaves the file unchanged.
        File.WriteAllText(ini, System.Text.RegularExpressions.Regex.Replace(File.ReadAllText(ini), "(?m)^" & key & "=.*$", key & "=" & value))
    End Sub

    <Fact>
    Public Sub Micr_ReadsTheCodeLineAndPrintsTheValidation()
        SetIni("PROC_MODE", "RV")
        Detect()
        SelectMode("MICR_REC")
        Handler("cmdProcess_Click", Member("cmdProcess"))
        Dim j As String = Journal()
        Assert.Contains("MicrSet(cha=""USB01""", j)
        Dim code As String = File.ReadAllText(Path.Combine(Tmp, "MICR Result.txt"))
        Assert.NotEmpty(code)
        ' The code line read is both saved to the result file and shown in the status bar.
        Assert.Equal(code, Status("sbLAST"))
        Assert.Contains("str=""VALIDATED\r\n""", j)
        ' The validation print sends the word VALIDATED and then the code line itself.
        Assert.Contains("str=""" & code & "\r\n""", j)
    End Sub

    <Fact>
    Public Sub Micr_BpuVerticalReadError_LeavesProcessUsable()
        File.AppendAllText(Path.Combine(Tmp, "PR2Demo.INI"), "[PNS_SETTINGS]" & vbCrLf & "PNS_SELECTED=BPU" & vbCrLf)
        SetIni("MICR_POS", "V")
        Detect()
        SelectMode("MICR_REC")
        ' Set after detection so only the MICR read fails, not the device open.
        Stub_SetFail("DrvEscape", 713)
        Handler("cmdProcess_Click", Member("cmdProcess"))
        Assert.Equal("Printer answer: Error Paper Jam", Status("sbREPLY"))
        ' The cursor is back to default after the error, so the window is left usable for another
        ' Process.
        Assert.Same(Cursors.Default, Frm.Cursor)
    End Sub

    <Fact>
    Public Sub Micr_DataReadWritesTheVectorBytesToTheMasFile()
        File.AppendAllText(Path.Combine(Tmp, "PR2Demo.INI"), "[MICR_READ]" & vbCrLf & "DATA_READ=Y" & vbCrLf)
        Detect()
        SelectMode("MICR_REC")
        Handler("cmdProcess_Click", Member("cmdProcess"))
        ' The vector's bytes of 0x80 and above come through as their code page 1252 characters.
        Dim values = File.ReadAllLines(Directory.GetFiles(Tmp, "*.mas").Single()).Select(Function(l) CInt(l)).ToArray()
        ' One value per line; 6800 are expected, none of them zero and some of at least 128.
        Assert.Equal(6800, values.Length)
        Assert.DoesNotContain(0, values)
        Assert.Contains(values, Function(v) v >= 128)
    End Sub

    <Fact>
    Public Sub Magnetic_WrittenStripeIsReadBackIntoTheResultFile()
        Detect()
        SelectMode("MAG_REC")
        CType(Member("Magn_Numbers"), TextBox).Text = "1234567890"
        Handler("Magnetic_Write_Click", Member("Magnetic_Write"))
        Handler("Magnetic_Read_Click", Member("Magnetic_Read"))
        Dim j As String = Journal()
        Assert.Contains("MagnWrite(cha=""USB01"", str=""1234567890""", j)
        Assert.Contains("MagnRead(cha=""USB01""", j)
        ' What was written to the stripe is what comes back in the result file.
        Assert.Equal("Result: 1234567890", File.ReadAllText(Path.Combine(Tmp, "Magnetic Result.txt")))
    End Sub

    <Fact>
    Public Sub Magnetic_RfidWriteTakesTheStringFromItsForm()
        Detect()
        SelectMode("MAG_REC")
        For Each o As RadioButton In CType(Member("optPassbookHorVert"), IEnumerable)
            o.Checked = (o.Tag = "RFID")
        Next
        ' With an empty text, the write takes its string from the RFID dialog, which the timer
        ' completes with 4711.
        CType(Member("Magn_Numbers"), TextBox).Text = ""
        Handler("Magnetic_Write_Click", Member("Magnetic_Write"))
        Assert.Contains("MagnWrite(cha=""USB01"", str=""01>4711""", Journal())
    End Sub

    <Fact>
    Public Sub Magnetic_SetupError_ShowsTheDeviceAnswer()
        Detect()
        SelectMode("MAG_REC")
        Stub_SetFail("MagnSetH", 713)
        Handler("Magnetic_Read_Click", Member("Magnetic_Read"))
        Assert.Equal("Printer answer: Error Paper Jam", Status("sbREPLY"))
        ' Cleared between the two handlers so the second assertion proves Run reports the error
        ' again by itself.
        CType(Member("sbStart"), StatusStrip).Items("sbREPLY").Text = ""
        Handler("cmdRun_Click", Member("cmdRun"))
        Assert.Equal("Printer answer: Error Paper Jam", Status("sbREPLY"))
    End Sub

    <Fact>
    Public Sub Passbook_RunWritesThePassbookLines()
        Detect()
        SelectMode("MAG_REC")
        ' Checking this skips the stripe read, so Run goes straight to printing.
        CType(Member("chkNoMagStripe"), CheckBox).Checked = True
        Handler("cmdRun_Click", Member("cmdRun"))
        Assert.Contains("PrtWrite(cha=""USB01""", Journal())
    End Sub

    <Fact>
    Public Sub Passbook_StripeCounterNotANumberOrPositionError_StopsAndFreesTheButtons()
        Detect()
        SelectMode("MAG_REC")
        CType(Member("Magn_Numbers"), TextBox).Text = "AB>1234567890"
        Handler("Magnetic_Write_Click", Member("Magnetic_Write"))
        Handler("cmdRun_Click", Member("cmdRun"))
        ' The question is answered by the timer, with No since OK is hidden on questions; the
        ' cursor must be restored afterwards.
        Assert.Contains("Invalid magnetic value. Do you want to initialize the Passbook?", Messages)
        Assert.Equal(Cursors.Default, Frm.Cursor)

        ' A numeric counter gets past the stripe check, so the following failure comes from
        ' positioning.
        CType(Member("Magn_Numbers"), TextBox).Text = "07>1234567890"
        Handler("Magnetic_Write_Click", Member("Magnetic_Write"))
        Stub_SetFail("PrtPosMetricV", 713)
        Handler("cmdRun_Click", Member("cmdRun"))
        Assert.Equal("Error", Status("sbREPLY"))
        ' A failed positioning stops before any line is written.
        Assert.DoesNotContain("PrtWrite(", Journal())
    End Sub

    <Fact>
    Public Sub Passbook_NoStripeSendsTheComputedLinePosition()
        Detect()
        SelectMode("MAG_REC")
        CType(Member("chkNoMagStripe"), CheckBox).Checked = True
        CType(Member("udLineNumber"), NumericUpDown).Value = 3
        Dim top As Integer = Frm.Top
        Handler("cmdRun_Click", Member("cmdRun"))
        ' Vertical passbook defaults: top 23, line height 42; 23 * 10 + 42 * 10 * 3.
        Assert.Contains("PrtPosMetricV(cha=""USB01"", ty=76, num=1490)", Journal())
        ' The window must not move while running.
        Assert.Equal(top, Frm.Top)
    End Sub

    <Fact>
    Public Sub Close_RestoresTheDeviceMode()
        Detect()
        ' Invoked directly with UserClosing instead of closing the form, so the form stays
        ' available for Dispose.
        Frm.GetType().GetMethod("frmStart_FormClosed", AnyMember).Invoke(Frm, {Frm, New FormClosedEventArgs(CloseReason.UserClosing)})
        Assert.Contains("DrvCloseAndRestoreMode(cha=""USB01"")", Journal())
    End Sub

End Class
