Option Strict Off
''' <summary>
''' The driver test bench (007_PR2): each dialog is opened from the bench's start form, its boxes
''' filled, and its own OK handler run against the device stand-in.
''' </summary>
Public Class PR2BenchTests
	Implements IDisposable

	''' <summary>
	''' The bench assembly is loaded by name. Its folder is where the bench writes the image files
	''' that the scan tests look for, so every file path below is built on Folder.
	''' </summary>
	Private Shared ReadOnly Bench As System.Reflection.Assembly = System.Reflection.Assembly.Load("PR2")
	Private Shared ReadOnly Folder As String = System.IO.Path.GetDirectoryName(Bench.Location)
	''' <summary>
	''' The driver writes each call it receives to the file named by PR2W32_LOG. Logged reads that
	''' file back, so the tests can check both the function name and the channel that were sent.
	''' </summary>
	Private ReadOnly Journal As String = System.IO.Path.Combine(Folder, "pr2w32_bench.log")
	Private ReadOnly Opened As New System.Collections.Generic.List(Of System.Windows.Forms.Form)

	''' <summary>
	''' xUnit builds a new instance for every Fact. Clearing the driver state and deleting the
	''' journal here means each test reads only its own calls. File.Delete does nothing when the
	''' file is missing.
	''' </summary>
	Public Sub New()
		Stub_Reset()
		System.IO.File.Delete(Journal)
		Environment.SetEnvironmentVariable("PR2W32_LOG", Journal)
	End Sub

	''' <summary>
	''' xUnit calls Dispose after each test. Closing every opened form, including the start form,
	''' lets the next test's Dialog open a new start form as Opened(0).
	''' </summary>
	Public Sub Dispose() Implements IDisposable.Dispose
		For Each f As System.Windows.Forms.Form In Opened
			f.Dispose()
		Next
		' Undoes what Stub_SetFail set during the test, such as the 815 in
		' FailedMemoryScan_SavesNoFile, so a forced failure does not carry over into the next
		' test.
		Stub_SetFail("*", 0)
		Environment.SetEnvironmentVariable("PR2W32_LOG", Nothing)
		Environment.SetEnvironmentVariable("PR2W32_DOC_STRIPE", Nothing)
	End Sub

	' Opens the dialog with its button on the bench's start form (the dialog's Load fills the defaults).
	Private Function Dialog(ByVal name As String) As Object
		' The start form is opened once per test and must stay at index 0, because the button
		' search below reads Opened(0).
		If Opened.Count = 0 Then
			Opened.Add(Activator.CreateInstance(Bench.GetType("PR2.frmStart", True)))
			Opened(0).Show()
		End If
		' Funzioni and the other controls are reached through reflection. The Tag holds a Type, so
		' Tag.Name is the dialog's class name, read late-bound under Option Strict Off.
		' PerformClick runs the start form's Dialog_Click, which shows a new copy.
		For Each b As System.Windows.Forms.Button In Bx(Opened(0), "Funzioni").Controls
			If b.Tag.Name = name Then b.PerformClick()
		Next
		' A newly shown form is the last entry in OpenForms. If no button matched, that entry
		' would still be the start form, so the assertion also proves that the click opened the
		' named dialog.
		Dim f As System.Windows.Forms.Form = System.Windows.Forms.Application.OpenForms(System.Windows.Forms.Application.OpenForms.Count - 1)
		Xunit.Assert.Equal(name, f.GetType().Name)
		Opened.Add(f)
		Return f
	End Function

	' Runs a private handler of the dialog, as a click on that button does.
	Private Shared Sub Click(ByVal f As Object, Optional ByVal handler As String = "OK_Click")
		' The handlers are not public, so they are looked up with NonPublic and called the way a
		' click calls them: the form as sender and empty event arguments.
		f.GetType().GetMethod(handler, System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Public).Invoke(f, New Object() {f, EventArgs.Empty})
	End Sub

	Private Shared Function Bx(ByVal f As Object, ByVal name As String) As System.Windows.Forms.Control
		' WithEvents control variables become properties, so GetProperty finds them by the
		' designer name, whether or not they are public.
		Return f.GetType().GetProperty(name, System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Public).GetValue(f, Nothing)
	End Function

	' Opens the channel through the DrvOpenUSB dialog and gives its reply.
	Private Function OpenChannel(ByVal channel As String) As String
		Dim f As Object = Dialog("M_OpenUSB")
		Bx(f, "canale").Text = channel
		Click(f)
		' The rc1 box shows the reply as code, two blanks, then name, as in "0  PR_OK".
		Return Bx(f, "rc1").Text
	End Function

	Private Function Logged() As String
		Return System.IO.File.ReadAllText(Journal)
	End Function

	Private Shared Function Module_(ByVal name As String, ByVal member As String, ByVal ParamArray args As Object()) As Object
		' A module becomes a class with shared members, so a module function such as
		' Module1.Getrc1 is called as a static method with no target object.
		Return Bench.GetType("PR2." & name, True).InvokeMember(member, System.Reflection.BindingFlags.InvokeMethod Or System.Reflection.BindingFlags.Static Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.NonPublic, Nothing, Nothing, args)
	End Function

	<Xunit.Fact> Public Sub PrinterSettings_OK_SendsPrtSet_AndShowsTheReply()
		Xunit.Assert.Equal("0  PR_OK", OpenChannel("USB01"))
		Dim f As Object = Dialog("M_PrtSet")
		Click(f)
		Xunit.Assert.Equal("0  PR_OK", Bx(f, "rc1").Text)
		Xunit.Assert.Contains("PrtSet(cha=""USB01""", Logged())
	End Sub

	<Xunit.Fact> Public Sub Position_OK_SendsTheColumn()
		OpenChannel("USB01")
		Dim f As Object = Dialog("m_posh")
		Bx(f, "colo").Text = "12"
		Click(f)
		Xunit.Assert.Equal("0  PR_OK", Bx(f, "rc1").Text)
		' The regular expression requires the channel, then 76, then the column 12, in that order
		' on the logged line. After that, emptying the position type makes the dialog write its
		' own message into rc1 in place of a reply.
		Xunit.Assert.Matches("PrtPositionH\(cha=""USB01"".*76.*12", Logged())
		Bx(f, "pos").Text = ""
		Click(f)
		Xunit.Assert.Equal("Position type missing", Bx(f, "rc1").Text)
	End Sub

	<Xunit.Fact> Public Sub ReadWidth_OK_ShowsTheWidthInStepsAndMillimetres()
		OpenChannel("USB01")
		Dim f As Object = Dialog("readwidth")
		Click(f)
		Xunit.Assert.Equal("0  PR_OK", Bx(f, "rc1").Text)
		Dim steps As Integer = CInt(Bx(f, "alt").Text)
		Xunit.Assert.True(steps > 0)
		' A step is 1/240 inch, so the millimetres shown are steps times 25.4 / 240; for example,
		' 2400 steps give 254 mm. The comparison uses 3 decimal places.
		Xunit.Assert.Equal(steps * 25.4 / 240, CDbl(Bx(f, "altmm").Text), 3)
	End Sub

	<Xunit.Fact> Public Sub MicrRead_OK_ShowsTheCodeLineAndItsLength()
		OpenChannel("USB01")
		Dim f As Object = Dialog("m_remicr")
		Click(f)
		Xunit.Assert.Equal("0  PR_OK", Bx(f, "rc1").Text)
		Dim n As Integer = CInt(Bx(f, "llr").Text)
		Xunit.Assert.True(n > 0)
		' The text up to llr characters, trimmed, must equal the whole text trimmed, so nothing
		' but blanks may follow the reported length.
		Xunit.Assert.Equal(Bx(f, "buff").Text.Substring(0, n).Trim(), Bx(f, "buff").Text.Trim())
	End Sub

	<Xunit.Fact> Public Sub MagnRead_OK_ShowsTheStripeOfTheDocument()
		' The driver reads this stripe as the document's magnetic data; Dispose clears the
		' variable. The length "10" is the length of "0123456789".
		Environment.SetEnvironmentVariable("PR2W32_DOC_STRIPE", "0123456789")
		OpenChannel("USB01")
		Dim f As Object = Dialog("m_readm")
		Click(f)
		Xunit.Assert.Equal("0  PR_OK", Bx(f, "rc1").Text)
		Xunit.Assert.Equal("10", Bx(f, "llr").Text)
		Xunit.Assert.Equal("0123456789", Bx(f, "buff").Text)
	End Sub

	<Xunit.Fact> Public Sub BarSetWr_OK_SendsTheBoxValues()
		OpenChannel("USB01")
		Dim f As Object = Dialog("m_setwr")
		Click(f)
		Xunit.Assert.Equal("0  PR_OK", Bx(f, "rc1").Text)
		Xunit.Assert.Contains("BarSetWr(cha=""USB01""", Logged())
	End Sub

	<Xunit.Fact> Public Sub ResetCounter_ThenReadCounter_ShowsZero()
		OpenChannel("USB01")
		' POWER_ON_CYCLES is the eleventh entry; codes 9 and 10 are skipped, so it is counter 13.
		Dim r As Object = Dialog("m_ReadCounter")
		CType(Bx(r, "cmbCounter"), System.Windows.Forms.ComboBox).SelectedIndex = 10
		Click(r)
		' The same read dialog stays open and is clicked again after the reset, so both reads go
		' through one window.
		Xunit.Assert.Equal("1", Bx(r, "txtCounterValue").Text)
		Dim z As Object = Dialog("m_ResetCounter")
		' The reset dialog takes the counter code typed in the box, 13, not a list entry.
		Bx(z, "txtCounterValue").Text = "13"
		Click(z)
		Xunit.Assert.Equal("0  PR_OK", Bx(z, "rc1").Text)
		Click(r)
		Xunit.Assert.Equal("0", Bx(r, "txtCounterValue").Text)
		Xunit.Assert.Contains("MntReadCounter(cha=""USB01"", index=13", Logged())
	End Sub

	' Sends ScanSet_PlusEx through its dialog, one of its lists set to the given entry.
	Private Function ScanSetPlusEx(ByVal list As String, ByVal index As Integer) As Object
		' Opens the channel itself, so the tests that call this helper do not open it again.
		OpenChannel("USB01")
		Dim f As Object = Dialog("m_ScanSet_PlusEx")
		CType(Bx(f, list), System.Windows.Forms.ComboBox).SelectedIndex = index
		Click(f)
		Return f
	End Function

	<Xunit.Fact> Public Sub ScanSetPlusEx_OK_SendsTheChosenSettings_AndKeepsTheDpi()
		Dim f As Object = ScanSetPlusEx("CmbResolution", 1)
		Xunit.Assert.Equal("0  PR_OK", Bx(f, "rc1").Text)
		' Scanner_DPI is a public field of Pr2E_Bench. The value 3 is DPI_200_300, which the
		' dialog stores for resolution entry 1.
		Xunit.Assert.Equal(3, CInt(Bench.GetType("PR2.Pr2E_Bench").GetField("Scanner_DPI").GetValue(Nothing)))
		Xunit.Assert.Contains("ScanSet_PlusEx(cha=""USB01""", Logged())
	End Sub

	<Xunit.Fact> Public Sub ScanReadFR_OK_WritesTheNamedBitmaps()
		OpenChannel("USB01")
		Dim front As String = System.IO.Path.Combine(Folder, "pr2Front.bmp")
		Dim rear As String = System.IO.Path.Combine(Folder, "pr2Rear.bmp")
		' Both files are deleted first, so their presence after the scan comes from this run and
		' not from an earlier test.
		System.IO.File.Delete(front) : System.IO.File.Delete(rear)
		Dim f As Object = Dialog("m_rdscaFR")
		CType(Bx(f, "CheckF"), System.Windows.Forms.CheckBox).Checked = True
		CType(Bx(f, "CheckR"), System.Windows.Forms.CheckBox).Checked = True
		Click(f)
		Xunit.Assert.Equal("0  PR_OK", Bx(f, "rc1").Text)
		Using b As New System.Drawing.Bitmap(front)
			Xunit.Assert.Equal(1400, b.Width)
			Xunit.Assert.Equal(800, b.Height)
		End Using
		Xunit.Assert.True(System.IO.File.Exists(rear))
	End Sub

	' Deletes the file, then scans the front side with the dialog's OK.
	Private Function ScanFront(ByVal name As String, ByVal file As String) As Object
		' Deleting the file first means any check after the scan sees only what this scan wrote.
		System.IO.File.Delete(file)
		Dim f As Object = Dialog(name)
		CType(Bx(f, "CheckF"), System.Windows.Forms.CheckBox).Checked = True
		Click(f)
		Return f
	End Function

	<Xunit.Fact> Public Sub ScanReadMemFullPaperFR_OK_SavesTheImageMemoryToAFile()
		OpenChannel("USB01")
		Dim front As String = System.IO.Path.Combine(Folder, "pr2memF.bmp")
		Dim f As Object = ScanFront("m_scamemFRFull", front)
		Xunit.Assert.Equal("0  PR_OK", Bx(f, "rc1").Text)
		Dim bytes As Byte() = System.IO.File.ReadAllBytes(front)
		' The file must hold exactly the byte count the dialog shows and be as wide as its ex box,
		' so the whole memory image was saved with nothing added.
		Xunit.Assert.Equal(CInt(Bx(f, "limg1F").Text), bytes.Length)
		Using b As New System.Drawing.Bitmap(front)
			Xunit.Assert.Equal(CInt(Bx(f, "ex").Text), b.Width)
		End Using
	End Sub

	<Xunit.Fact> Public Sub ScanReadPlusEx_OK_FileJpeg_WritesTheFrontImage()
		OpenChannel("USB01")
		Dim f As Object = Dialog("M_ScanRead_PlusEx")
		' Entry 3 of the mode list is the file JPEG output that this test relies on; the front
		' image goes to pr2fileFront.jpg.
		CType(Bx(f, "CmbMode"), System.Windows.Forms.ComboBox).SelectedIndex = 3
		CType(Bx(f, "CheckF"), System.Windows.Forms.CheckBox).Checked = True
		CType(Bx(f, "CheckR"), System.Windows.Forms.CheckBox).Checked = False
		Dim front As String = System.IO.Path.Combine(Folder, "pr2fileFront.jpg")
		System.IO.File.Delete(front)
		Click(f)
		Xunit.Assert.Equal("0  PR_OK", Bx(f, "rc1").Text)
		Using b As New System.Drawing.Bitmap(front)
			Xunit.Assert.Equal(1400, b.Width)
		End Using
		' An empty number box makes the dialog catch the string conversion error and show its
		' message in rc1, in place of a reply.
		Bx(f, "luF").Text = ""
		Click(f)
		Xunit.Assert.StartsWith("Conversion from string", Bx(f, "rc1").Text)
	End Sub

	<Xunit.Fact> Public Sub ScanReadPlus_ThreeDocuments_WriteThreeFilePairs()
		OpenChannel("USB01")
		Dim f As Object = Dialog("m_scanPlus")
		Bx(f, "nw").Text = "3"
		Bx(f, "fl").Text = "1"
		CType(Bx(f, "CheckF"), System.Windows.Forms.CheckBox).Checked = True
		CType(Bx(f, "CheckR"), System.Windows.Forms.CheckBox).Checked = True
		' Each OK click scans one document, and the dialog numbers its file pair per click, so
		' three clicks give the pairs _1, _2 and _3.
		For d As Integer = 1 To 3
			System.IO.File.Delete(System.IO.Path.Combine(Folder, "pr2fileFront_" & d & ".bmp"))
			System.IO.File.Delete(System.IO.Path.Combine(Folder, "pr2fileRear_" & d & ".bmp"))
			Click(f)
			Xunit.Assert.Equal("0  PR_OK", Bx(f, "rc1").Text)
		Next
		For d As Integer = 1 To 3
			Xunit.Assert.True(System.IO.File.Exists(System.IO.Path.Combine(Folder, "pr2fileFront_" & d & ".bmp")))
			Xunit.Assert.True(System.IO.File.Exists(System.IO.Path.Combine(Folder, "pr2fileRear_" & d & ".bmp")))
		Next
	End Sub

	<Xunit.Fact> Public Sub ScanReadFullPlusEx_InfraredCis_WritesTheIrFileBeforeTheExtension()
		' CIS type entry 5 is sent through ScanSet_PlusEx first; the full-paper scan that follows
		' then writes an infrared front file, with IR inserted before .bmp.
		ScanSetPlusEx("CmbCisType", 5)
		Dim ir As String = System.IO.Path.Combine(Folder, "pr2fileFrontIR.bmp")
		Dim f As Object = ScanFront("M_ScanReadFull_PlusEx", ir)
		Xunit.Assert.Equal("0  PR_OK", Bx(f, "rc1").Text)
		Xunit.Assert.True(System.IO.File.Exists(ir))
	End Sub

	<Xunit.Fact> Public Sub Jpeg2Pdf_OK_MakesAPdfOfTheFolder()
		Dim dir As String = System.IO.Path.Combine(Folder, "bench_jpeg")
		System.IO.Directory.CreateDirectory(dir)
		Using b As New System.Drawing.Bitmap(40, 30)
			' One small JPEG in the folder is enough input. The output must start with "%PDF", the
			' header every PDF file begins with.
			b.Save(System.IO.Path.Combine(dir, "a.jpg"), System.Drawing.Imaging.ImageFormat.Jpeg)
		End Using
		Dim pdf As String = System.IO.Path.Combine(Folder, "bench.pdf")
		System.IO.File.Delete(pdf)
		Dim f As Object = Dialog("m_jpegtopdf")
		Bx(f, "TxtJpegFolder").Text = dir
		Bx(f, "TxtPDFName").Text = pdf
		Click(f)
		Xunit.Assert.Equal("0  PR_OK", Bx(f, "rc1").Text)
		Xunit.Assert.StartsWith("%PDF", System.IO.File.ReadAllText(pdf))
	End Sub

	<Xunit.Fact> Public Sub IcrInit_OK_AnswersFromTheConfigurationFile()
		Dim ini As String = System.IO.Path.Combine(Folder, "ICRXI_bench.INI")
		System.IO.File.WriteAllText(ini, "[ICRXI]" & vbCrLf & "Forms=Modelli" & vbCrLf)
		Dim f As Object = Dialog("m_init")
		Bx(f, "name_fil").Text = ini
		Click(f)
		' Reply names from Getrc1 can end in blanks, so the expected text keeps its trailing
		' blank.
		Xunit.Assert.Equal("0  RC_OK ", Bx(f, "risp").Text)
		Xunit.Assert.NotEqual("", Bx(f, "tot").Text)
	End Sub

	<Xunit.Fact> Public Sub IcrResult_NextAndPrevious_StepThroughTheFieldsOfTheConfiguration()
		Dim ini As String = System.IO.Path.Combine(Folder, "ICRXI_fields.INI")
		' The file describes three fields. F3 gives no TYPE, and the first two carry the texts
		' that the next and previous buttons must step through.
		System.IO.File.WriteAllText(ini, "[ICRXI]" & vbCrLf & "[F1]" & vbCrLf & "ID=11" & vbCrLf & "TYPE=7" & vbCrLf & "TEXT=0123 45" & vbCrLf & _
			"[F2]" & vbCrLf & "ID=12" & vbCrLf & "TYPE=5" & vbCrLf & "TEXT=1.250,00" & vbCrLf & "[F3]" & vbCrLf & "ID=13" & vbCrLf & "TEXT=ROSSI" & vbCrLf)
		Dim i As Object = Dialog("m_init")
		Bx(i, "name_fil").Text = ini
		Click(i)
		Dim f As Object = Dialog("m_result")
		Xunit.Assert.Equal("3", Bx(f, "num_cam").Text)
		Xunit.Assert.Equal("0123 45", Bx(f, "str_read").Text)
		Click(f, "Command2_Click")
		Xunit.Assert.Equal("1.250,00", Bx(f, "str_read").Text)
		Xunit.Assert.Equal("5  IMPORTO", Bx(f, "ty_cam").Text)
		Click(f, "Command2_Click")
		Xunit.Assert.Equal("13", Bx(f, "id_cam").Text)
		' After two steps the third and last field is shown, so next is off. Two steps back reach
		' field 1, where previous is off.
		Xunit.Assert.False(Bx(f, "Command2").Enabled)
		Click(f, "Command3_Click")
		Click(f, "Command3_Click")
		Xunit.Assert.Equal("1", Bx(f, "ind").Text)
		Xunit.Assert.False(Bx(f, "Command3").Enabled)
		' The rewritten file has no [ICRXI] section. The same init dialog, still open, runs again,
		' and a new result dialog is expected to show reply 106, 0 fields and next disabled.
		System.IO.File.WriteAllText(ini, "Forms=Modelli" & vbCrLf)
		Click(i)
		f = Dialog("m_result")
		Xunit.Assert.StartsWith("106", Bx(f, "risp").Text)
		Xunit.Assert.Equal("0", Bx(f, "num_cam").Text)
		Xunit.Assert.False(Bx(f, "Command2").Enabled)
	End Sub

	<Xunit.Fact> Public Sub ErrorReply_ShowsItsCodeAndName_Getrc1NamesTheIcrCodes()
		' This test opens no channel, so the reset on USB02 is expected to answer 600 PR_NO_OPEN.
		Dim f As Object = Dialog("M_Reset")
		Bx(f, "canale").Text = "USB02"
		Click(f)
		Xunit.Assert.Equal("600  PR_NO_OPEN", Bx(f, "rc1").Text)
		' Getrc1 returns names padded with blanks, and an unknown code returns question marks.
		' Both are compared exactly, blanks included.
		Xunit.Assert.Equal("RC_TEST_PROGRAM   ", Module_("Module1", "Getrc1", CShort(9999)))
		Xunit.Assert.Equal("??????          ", Module_("Module1", "Getrc1", CShort(4321)))
	End Sub

	<Xunit.Fact> Public Sub FailedMemoryScan_SavesNoFile()
		OpenChannel("USB01")
		Dim front As String = System.IO.Path.Combine(Folder, "pr2memF.bmp")
		' Forces reply 815 for this one driver function. The dialog must show the code with its
		' name and write no file; the file was deleted beforehand, so its absence counts.
		Stub_SetFail("ScanReadMemFullPaperFR", 815)
		Dim f As Object = ScanFront("m_scamemFRFull", front)
		Xunit.Assert.Equal("815  PR_NO_DOC", Bx(f, "rc1").Text)
		Xunit.Assert.False(System.IO.File.Exists(front))
	End Sub
End Class
