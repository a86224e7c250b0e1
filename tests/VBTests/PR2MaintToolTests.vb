Imports System.IO
Imports System.Reflection
Imports Xunit
Imports System.Windows.Forms

''' <summary>
''' PR2MaintTool's jobs through its own frmStart (the default instance that PortWR reports to),
''' frmMsg and PortWR, against the LAN printer stand-in on 127.0.0.1.
''' </summary>
Public Class PR2MaintToolTests
    Implements IDisposable

    ''' <summary>
    ''' The assembly is loaded by name once for the whole class. Static state in the program, such
    ''' as PublicVar fields and My.Forms default instances, therefore persists from test to test.
    ''' Each constructor rewrites MyPath and writes a fresh INI so that every test starts from its
    ''' own files.
    ''' </summary>
    Private Shared ReadOnly Asm As Assembly = Assembly.Load("PR2MaintTool")
    ''' <summary>
    ''' The printer is started first in the constructor and disposed in Dispose. Its Port value is
    ''' written into the INI as TCP_PORT, which is how the program finds it.
    ''' </summary>
    Private ReadOnly Printer As New PrinterSim.LanPrinter(0)
    ''' <summary>
    ''' Each test instance gets a unique temporary folder, named with a GUID in "N" format (32 hex
    ''' digits, no dashes), so runs do not share the INI or saved reports. The folder is deleted
    ''' recursively in Dispose.
    ''' </summary>
    Private ReadOnly Dir As String = Path.Combine(Path.GetTempPath(), "pr2maint" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' Because this is a field, its timer is created and enabled before the constructor body runs.
    ''' It keeps answering dialogs until Dispose.
    ''' </summary>
    Private ReadOnly Answers As New DialogAnswerer
    ''' <summary>
    ''' The form is held as Object so that controls such as txtMaintMem, cmdRead and sbStart can be
    ''' reached by name through late binding.
    ''' </summary>
    Private ReadOnly Frm As Object

    Public Sub New()
        ' The printer must be listening before the INI is written, because its Port value goes
        ' into TCP_PORT.
        Printer.Start()
        Directory.CreateDirectory(Dir)
        ' MyProject is the program's My class. Its Application and Forms properties are non-public
        ' and static, hence these BindingFlags and Nothing as the target.
        Dim proj As Type = Asm.GetType("PR2MaintTool.My.MyProject")
        Dim app As Object = proj.GetProperty("Application", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        ' The program reads <its folder>\<assembly name>.INI: point its LAN port at the stand-in.
        File.WriteAllText(Path.Combine(Dir, app.Info.AssemblyName & ".INI"),
            "[PORT SETTING]" & vbCrLf & "PORT=LAN" & vbCrLf & "[LAN_SETTING]" & vbCrLf &
            "TCP_ADDR=127.0.0.1" & vbCrLf & "TCP_PORT=" & Printer.Port & vbCrLf)
        ' Taking frmStart from My.Forms rather than creating a new form keeps the test on the
        ' default instance. Status-bar text written through that instance then appears on Frm.
        Dim forms As Object = proj.GetProperty("Forms", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        Frm = forms.GetType().GetProperty("frmStart").GetValue(forms)
        ' Show runs the form's Load code, and DoEvents lets the messages it posted be processed
        ' before any handler is invoked.
        Frm.Show()
        Application.DoEvents()
        ' MyPath is set after Show so that the Load code cannot overwrite it. It keeps its
        ' trailing backslash, the form MyPath takes in this program.
        SetVar("MyPath", Dir & "\")
    End Sub

    ''' <summary>
    ''' The form is closed first, then the dialog timer is stopped, then the printer is disposed.
    ''' Last, the folder is deleted together with everything the program wrote there.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Frm.Close()
        Frm.Dispose()
        Answers.Dispose()
        Printer.Dispose()
        Directory.Delete(Dir, True)
    End Sub

    ''' <summary>
    ''' Writes a public static field of the PublicVar module by name. The target is Nothing because
    ''' module members are static.
    ''' </summary>
    Private Shared Sub SetVar(name As String, value As Object)
        Asm.GetType("PR2MaintTool.PublicVar").GetField(name).SetValue(Nothing, value)
    End Sub

    ''' <summary>
    ''' Invokes a static method of the named module, public or private, and returns its result
    ''' boxed. For example, PublicVar.LoadLibrary returns the handle that SetVar then stores.
    ''' </summary>
    Private Shared Function CallModule(moduleName As String, name As String, ParamArray args() As Object) As Object
        Return Asm.GetType("PR2MaintTool." & moduleName).GetMethod(name, BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Static).Invoke(Nothing, args)
    End Function

    ''' <summary>
    ''' Calls a private event handler directly, with the form as sender and EventArgs.Empty. The
    ''' handler runs regardless of whether its button is enabled.
    ''' </summary>
    Private Sub Click(handler As String)
        Frm.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Frm, New Object() {Frm, EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Returns the text of element i of the txtMaintMem control array. Boxes 1 to 17 show counters
    ''' 0 to 16: Counters(0) goes to box 1 and Counters(2) to box 3.
    ''' </summary>
    Private Function Box(i As Integer) As String
        Return Frm.txtMaintMem(i).Text
    End Function

    <Fact>
    Public Sub Start_CaptionsComeFromTheLanguageLibrary()
        ' The language libraries sit in the program's build folder, one level up from the test
        ' assembly and then into PR2MaintTool.
        Dim shipped As String = Path.Combine(Path.GetDirectoryName(GetType(PR2MaintToolTests).Assembly.Location), "..", "PR2MaintTool")
        ' Italian is loaded first and US English second. The final asserts therefore prove that a
        ' second pass of GetCtlCaption replaces the captions the first library set.
        For Each lang In New String() {"ITALang.dll", "USALang.dll"}
            ' The handle from LoadLibrary goes into hLangLibInst. The caption text read afterwards
            ' changes with the library loaded.
            SetVar("hLangLibInst", CallModule("PublicVar", "LoadLibrary", Path.Combine(shipped, lang)))
            ' GetCtlCaption receives the container picLayer1 as its argument. The captions checked
            ' below come out in the loaded language.
            Frm.GetType().GetMethod("GetCtlCaption", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Frm, New Object() {Frm.picLayer1})
            If lang = "ITALang.dll" Then Assert.Equal("Leggi", Frm.cmdRead.Text)
        Next
        Assert.Equal("Read", Frm.cmdRead.Text)
        Assert.Equal("Maintenance memory", Frm.frmMaintMemCurVal.Text)
        ' lblMaintMem is indexed from 1 like txtMaintMem: label 1 belongs to the first counter and
        ' label 17 to the last.
        Assert.Equal("Printed characters (full)", Frm.lblMaintMem(1).Text)
        Assert.Equal("Magnetic readings/writings", Frm.lblMaintMem(17).Text)
    End Sub

    <Fact>
    Public Sub ReadCounters_ShowsTheSeventeenCountersAndKeepsTheVersion()
        ' 4294967295 is UInteger.MaxValue, so box 1 must show the counter as unsigned,
        ' 4,294,967,295, and not as a negative number.
        Printer.Counters(0) = 4294967295UI
        ' The password is set before the click. The timer types it into frmMsg's input box when
        ' the read asks for one.
        Answers.Password = "1B521B52"
        Click("cmdRead_Click")
        ' The expected text uses the same Format pattern, so the culture's group separator cannot
        ' break the comparison.
        Assert.Equal(Format(4294967295.0, "#,##0"), Box(1))
        Assert.Equal(Format(Printer.Counters(2), "#,##0"), Box(3))
        ' Box 15 shows both MICR counts, box 17 both magnetic counts.
        Assert.Equal(Format(CDbl(Printer.Counters(13)) + Printer.Counters(14), "#,##0"), Box(15))
        Assert.Equal(Format(CDbl(Printer.Counters(15)) + Printer.Counters(16), "#,##0"), Box(17))
        ' MyMaintMem is the program's record of the last read. The check is that its Version bytes
        ' equal the printer's.
        Dim mem As Object = Asm.GetType("PR2MaintTool.PublicVar").GetField("MyMaintMem").GetValue(Nothing)
        Assert.Equal(Printer.Version, CType(mem.Version, Byte()))
        ' cmdWrite is enabled only after an accepted read. The wrong-password test shows it stays
        ' disabled otherwise.
        Assert.True(Frm.cmdWrite.Enabled)
    End Sub

    <Fact>
    Public Sub ResetCounters_ZeroesTheMarkedCountersOnly()
        Answers.Password = "1B521B52"
        Click("cmdRead_Click")
        ' The counters are copied before any write so that the loop below can tell which counters
        ' the write changed.
        Dim before As UInteger() = CType(Printer.Counters.Clone(), UInteger())
        ' Any edit turns a box into 0 and marks it; the MICR box also marks its hidden twin.
        Frm.txtMaintMem(3).Text = "5"
        Frm.txtMaintMem(15).Text = "5"
        Assert.Equal("0", Box(3))
        ' The write asks for a different password than the read does.
        Answers.Password = "1B571B57"
        Click("cmdWrite_Click")
        Assert.Equal("nLF", Frm.txtMaintMem(3).Tag)
        ' The printer serves one connection after the other: a read shows what the resets did.
        Answers.Password = "1B521B52"
        Click("cmdRead_Click")
        Assert.Equal("0", Box(3))
        ' Box 3 is counter 2, and box 15 with its hidden twin covers counters 13 and 14. Only
        ' those three counters may become 0; every other counter must keep the value it had before
        ' the write.
        For i As Integer = 0 To 16
            ' The version byte 0xC8 goes out as one byte, or the printer refuses the reset.
            Assert.Equal(If(i = 2 OrElse i = 13 OrElse i = 14, 0UI, before(i)), Printer.Counters(i))
        Next
    End Sub

    <Fact>
    Public Sub FactoryId_ReadAndWriteWithPassword()
        ' No password is set here, so the factory ID read goes through without one.
        Click("cmdReadFactoryID_Click")
        Assert.Equal(Printer.FactoryId, Frm.txtFactoryID.Text)
        Frm.txtFactoryID.Text = "FAC-123"
        ' Writing the factory ID asks for a password. This one is accepted, while the read's
        ' password is refused, as the wrong-password test shows.
        Answers.Password = "1B571B57"
        Click("cmdWriteFactoryID_Click")
        ' The box is cleared first so that the next read proves the value really comes back from
        ' the printer.
        Frm.txtFactoryID.Text = ""
        Click("cmdReadFactoryID_Click")
        Assert.Equal("FAC-123", Frm.txtFactoryID.Text)
        ' The printer's own stored ID is checked as well, not only the round trip shown on the
        ' form.
        Assert.Equal("FAC-123", Printer.FactoryId)
    End Sub

    <Fact>
    Public Sub DeviceId_ReadAndWrite()
        ' The password stays empty for the whole test, so reading and writing the device ID need
        ' no password.
        Click("cmdReadID_Click")
        Assert.Equal(Printer.DeviceId, Frm.txtID.Text)
        Frm.txtID.Text = "ABCDEFGHIJKL"
        Click("cmdWriteID_Click")
        ' The box is cleared so that the following read has to refill it from the printer.
        Frm.txtID.Text = ""
        Click("cmdReadID_Click")
        Assert.Equal("ABCDEFGHIJKL", Frm.txtID.Text)
        Assert.Equal("ABCDEFGHIJKL", Printer.DeviceId)
    End Sub

    <Fact>
    Public Sub SaveReport_WritesIdFirmwareAndCounters()
        Answers.Password = "1B521B52"
        Click("cmdRead_Click")
        ' FolderBrowserDialog1 is a private form property. Presetting SelectedPath sends the saved
        ' report into the test folder.
        Dim folder As FolderBrowserDialog = Frm.GetType().GetProperty("FolderBrowserDialog1", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Frm)
        folder.SelectedPath = Dir
        Click("cmdSave_Click")
        ' The report is named PR2_<factory ID>_<variable part>.txt. Assert.Single proves that a
        ' single save writes exactly one file.
        Dim files As String() = Directory.GetFiles(Dir, "PR2_" & Printer.FactoryId & "_*.txt")
        Assert.Single(files)
        Dim lines As String() = File.ReadAllLines(files(0))
        Assert.Contains("FW REL. 1.02 VER. 3 PNS45", lines)
        Assert.Contains(Frm.lblMaintMem(1).Text & ": " & Box(1), lines)
        ' Box 14 (counter 13) is not written as its own line. Its count is already part of box
        ' 15's sum.
        Assert.DoesNotContain(Frm.lblMaintMem(14).Text & ": " & Box(14), lines)
        ' After the save, the sbINFO status item ends in " OK".
        Assert.EndsWith(" OK", Frm.sbStart.Items("sbINFO").Text)
    End Sub

    <Fact>
    Public Sub WrongPassword_EndsInPasswordErrorWithoutPortTraffic()
        ' A read given the write password ends in "Password error.".
        Answers.Password = "1B571B57"
        Click("cmdRead_Click")
        Assert.Contains("Password error.", Answers.Messages)
        ' The boxes stay empty and cmdWrite stays disabled, so a refused read leaves nothing that
        ' could be written back.
        Assert.Equal("", Box(1))
        Assert.False(Frm.cmdWrite.Enabled)
        Dim id As String = Printer.FactoryId
        Frm.txtFactoryID.Text = "X"
        ' In the reverse case, the read password given to the factory ID write is refused as well.
        Answers.Password = "1B521B52"
        ' The messages are cleared so that the next check sees only what this write produced.
        Answers.Messages.Clear()
        Click("cmdWriteFactoryID_Click")
        Assert.Contains("Password error.", Answers.Messages)
        ' Reading again shows the printer still holds the old ID and not "X".
        Click("cmdReadFactoryID_Click")
        Assert.Equal(id, Frm.txtFactoryID.Text)
    End Sub

    <Fact>
    Public Sub PrinterNotAnswering_EndsInOpenPortError()
        ' Disposing the printer closes its listener, so opening the LAN port fails on the next
        ' click.
        Printer.Dispose()
        Click("cmdReadID_Click")
        Assert.Equal("", Frm.txtID.Text)
        ' sbINFO names the step that failed and sbREPLY shows the printer answer code.
        Assert.Equal("OpenPort Error", Frm.sbStart.Items("sbINFO").Text)
        Assert.Equal("Printer answer: ERROR_OPEN", Frm.sbStart.Items("sbREPLY").Text)
    End Sub

    ''' <summary>
    ''' Answers the program's modal dialogs while their message loop runs: frmMsg gets the password
    ''' (when it asks for one) and OK, and its text is kept; the folder dialog gets OK.
    ''' </summary>
    Private Class DialogAnswerer
        Implements IDisposable
        ''' <summary>
        ''' The password is typed into frmMsg's txtInput only when that box is visible.
        ''' </summary>
        Public Password As String = ""
        ''' <summary>
        ''' The text of each frmMsg seen is kept in the order it appeared, so tests can search it.
        ''' </summary>
        Public ReadOnly Messages As New List(Of String)
        ''' <summary>
        ''' This is a WinForms timer, so its ticks run on the UI thread inside a modal dialog's
        ''' message loop. A handler waiting in ShowDialog can therefore still be answered, at 50 ms
        ''' intervals.
        ''' </summary>
        Private WithEvents Tmr As New Timer With {.Interval = 50, .Enabled = True}

        Private Sub Tmr_Tick(sender As Object, e As EventArgs) Handles Tmr.Tick
            ' ToArray copies OpenForms first, because answering a dialog can close it while the
            ' loop is still running.
            For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
                ' Only visible modal forms are answered; the main form and hidden forms are
                ' skipped.
                If Not f.Visible OrElse Not f.Modal Then Continue For
                If f.GetType().Name = "frmMsg" Then
                    Dim m As Object = f
                    ' lblMsg, txtInput and cmdOK are reached by name through late binding on
                    ' frmMsg.
                    Messages.Add(m.lblMsg.Text)
                    If m.txtInput.Visible Then m.txtInput.Text = Password
                    ' PerformClick runs cmdOK's Click handler, just as a real click would.
                    m.cmdOK.PerformClick()
                Else
                    ' Setting DialogResult on any other modal form ends its ShowDialog with OK.
                    f.DialogResult = DialogResult.OK
                End If
            Next
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            ' Stopping the timer means no later dialog is answered by the timer of a finished
            ' test.
            Tmr.Dispose()
        End Sub
    End Class
End Class
