Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class m_scanPlus
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Handles OK. Each click scans one document, the one picked by num_fin, using the front and
	''' rear options on the form. It then either moves num_fin on (fl = 1) or shows the results. In
	''' memory mode it also copies the driver's image blocks into files.
	''' </summary>
	Private Sub OK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OK.Click
		Dim toFile As Boolean
		' mode keeps the raw combo index and goes unchanged to ScanRead_Plus as its mode argument,
		' so the driver gets the same number that decides toFile and the extension. For example,
		' index 3 means the driver gets file names ending in .jpg.
		Dim mode As Integer
		' The same fileExt is used for the names the driver writes in file mode and for the pr2mem
		' copies in memory mode, so one click never mixes two extensions.
		Dim fileExt As String
		' bytesWritten receives the byte count from every WriteFile call below and is reused for all of
		' them.
		Dim bytesWritten As Integer
		' memFileName is rebuilt for each side just before its CreateFile call, so it only holds
		' the path of the copy being written at that moment.
		Dim memFileName As String

        'Generazione Memory Map 16/03/2008
        'API
        'CreateFile
        'CloseHandle
        'GlobalLock
        'GlobalUnlock
        'GlobalFree
        Dim lockedPtr As Object
        ' These API results are declared As Object, so with Option Strict Off every later test on
        ' them, such as the comparison with INVALID_HANDLE_VALUE or with 0, is resolved at run
        ' time on the boxed value.
        Dim hFile As Object
        ' WriteFile returns nonzero when the write succeeds and 0 when it fails, which is what the
        ' tests below check.
        Dim writeResult As Object
        Dim unlockResult As Object
        ' GlobalFree works the other way round from the other calls: it returns 0 on success and
        ' gives the handle back on failure, which is why its test is <> 0.
        Dim freeResult As Object
        ' CloseHandle returns nonzero on success, so only a 0 result triggers the message.
        Dim closeResult As Object

        ' The result boxes are cleared first so a click that ends early or runs no scan shows
        ' nothing stale.
        rc1.Text = ""
        ' tot shows the elapsed seconds and rc1 shows the reply. Both are written again at the end
        ' of every click that gets past the side check.
        tot.Text = ""
        ' All nine structs have their image pointers, lengths, line count and reply code set to
        ' zero on every click, not just the one about to be scanned. The display and copy steps at
        ' the end rely on this: only the struct filled by this click can have a nonzero length.
        ' Threshold, brightness, depth, mode and corner fields are not reset.
        rdscaFR_PLUS1.pImageF = 0
        rdscaFR_PLUS1.llImageF = 0
        rdscaFR_PLUS1.pImageR = 0
        rdscaFR_PLUS1.llImageR = 0
        rdscaFR_PLUS1.NumLinesRead = 0
        rdscaFR_PLUS1.ReplyCode = 0
        ' Each document's handle and length boxes are blanked along with its struct. On the memory
        ' path they are refilled from the structs before copying. On the sequence path, and when
        ' the handler exits early, they stay blank.
        memh1F.Text = ""
        limg1F.Text = ""
        memh1R.Text = ""
        limg1R.Text = ""

        rdscaFR_PLUS2.pImageF = 0
        rdscaFR_PLUS2.llImageF = 0
        rdscaFR_PLUS2.pImageR = 0
        rdscaFR_PLUS2.llImageR = 0
        rdscaFR_PLUS2.NumLinesRead = 0
        rdscaFR_PLUS2.ReplyCode = 0
        memh2F.Text = ""
        limg2F.Text = ""
        memh2R.Text = ""
        limg2R.Text = ""

        rdscaFR_PLUS3.pImageF = 0
        rdscaFR_PLUS3.llImageF = 0
        rdscaFR_PLUS3.pImageR = 0
        rdscaFR_PLUS3.llImageR = 0
        rdscaFR_PLUS3.NumLinesRead = 0
        rdscaFR_PLUS3.ReplyCode = 0
        memh3F.Text = ""
        limg3F.Text = ""
        memh3R.Text = ""
        limg3R.Text = ""

        rdscaFR_PLUS4.pImageF = 0
        rdscaFR_PLUS4.llImageF = 0
        rdscaFR_PLUS4.pImageR = 0
        rdscaFR_PLUS4.llImageR = 0
        rdscaFR_PLUS4.NumLinesRead = 0
        rdscaFR_PLUS4.ReplyCode = 0
        memh4F.Text = ""
        limg4F.Text = ""
        memh4R.Text = ""
        limg4R.Text = ""

        rdscaFR_PLUS5.pImageF = 0
        rdscaFR_PLUS5.llImageF = 0
        rdscaFR_PLUS5.pImageR = 0
        rdscaFR_PLUS5.llImageR = 0
        rdscaFR_PLUS5.NumLinesRead = 0
        rdscaFR_PLUS5.ReplyCode = 0
        memh5F.Text = ""
        limg5F.Text = ""
        memh5R.Text = ""
        limg5R.Text = ""

        rdscaFR_PLUS6.pImageF = 0
        rdscaFR_PLUS6.llImageF = 0
        rdscaFR_PLUS6.pImageR = 0
        rdscaFR_PLUS6.llImageR = 0
        rdscaFR_PLUS6.NumLinesRead = 0
        rdscaFR_PLUS6.ReplyCode = 0
        memh6F.Text = ""
        limg6F.Text = ""
        memh6R.Text = ""
        limg6R.Text = ""

        rdscaFR_PLUS7.pImageF = 0
        rdscaFR_PLUS7.llImageF = 0
        rdscaFR_PLUS7.pImageR = 0
        rdscaFR_PLUS7.llImageR = 0
        rdscaFR_PLUS7.NumLinesRead = 0
        rdscaFR_PLUS7.ReplyCode = 0
        memh7F.Text = ""
        limg7F.Text = ""
        memh7R.Text = ""
        limg7R.Text = ""

        rdscaFR_PLUS8.pImageF = 0
        rdscaFR_PLUS8.llImageF = 0
        rdscaFR_PLUS8.pImageR = 0
        rdscaFR_PLUS8.llImageR = 0
        rdscaFR_PLUS8.NumLinesRead = 0
        rdscaFR_PLUS8.ReplyCode = 0
        memh8F.Text = ""
        limg8F.Text = ""
        memh8R.Text = ""
        limg8R.Text = ""

        ' Struct 9 is the last slot. A num_fin above 9 reaches none of the scan blocks, but all
        ' nine structs are still cleared here.
        rdscaFR_PLUS9.pImageF = 0
        rdscaFR_PLUS9.llImageF = 0
        rdscaFR_PLUS9.pImageR = 0
        rdscaFR_PLUS9.llImageR = 0
        rdscaFR_PLUS9.NumLinesRead = 0
        rdscaFR_PLUS9.ReplyCode = 0
        memh9F.Text = ""
        limg9F.Text = ""
        memh9R.Text = ""
        limg9R.Text = ""

        ' fine and iniz start equal, so the elapsed time shows 0 when no scan runs on this click.
        fine = VB.Timer
        iniz = VB.Timer

        ' The handler holds the UI thread until it returns. Without this repaint, the cleared
        ' boxes would not appear until all the work below is done.
        Me.Refresh()

        ' At least one side must be enabled. This guarantees that one of the two side blocks below
        ' runs and sets ScanMode.
        If (CheckF.CheckState = System.Windows.Forms.CheckState.Unchecked And CheckR.CheckState = System.Windows.Forms.CheckState.Unchecked) Then
            ' The struct reset and box clearing above have already run, so even a rejected click
            ' wipes the previous results from the form.
            MsgBox("Enable a scan option ( front/rear) !")
            Exit Sub
        Else
        End If

        ' SelectedIndex is -1 when nothing is chosen. In that case toFile stays False, the
        ' extension stays .bmp, and -1 is passed to the driver as the mode.
        mode = (CmbMode.SelectedIndex)
        ' The default covers any index the three tests below do not match.
        fileExt = ".bmp"
        ' toFile is False at the start of each click and becomes True only for odd modes (1, 3, 5).
        ' When True, the driver is given file names. When False, the driver's memory blocks are
        ' copied to files at the end.
        If mode = 1 Or mode = 3 Or mode = 5 Then
            ' Modes 0, 2 and 4 leave toFile False. When fl is not 1, that sends the click down the
            ' memory-copy path at the end.
            toFile = True
        End If
        If mode = 1 Or mode = 3 Or mode = 5 Then
            toFile = True
        End If
        ' Modes come in pairs per format: 0 and 1 give .bmp, 2 and 3 give .jpg, 4 and 5 give .pdf.
        ' The same extension is used for both the name-buffer files and the memory-copy files.
        If CmbMode.SelectedIndex = 0 Or CmbMode.SelectedIndex = 1 Then
            fileExt = ".bmp"
        End If
        If CmbMode.SelectedIndex = 2 Or CmbMode.SelectedIndex = 3 Then
            ' For example, index 3 first gets .bmp from the default, fails the first test and
            ' matches this one, so its driver file names end in .jpg.
            fileExt = ".jpg"
        End If
        If CmbMode.SelectedIndex = 4 Or CmbMode.SelectedIndex = 5 Then
            ' Index 5 gives toFile True and .pdf, so the driver is handed names such as
            ' pr2fileFront_1.pdf. Index 4 gives the same extension but uses the memory path.
            fileExt = ".pdf"
        End If
        ' With Option Strict Off, the text is converted to a number for this test, so non-numeric
        ' text raises an error here. A value of 0 skips the scan entirely: rc keeps whatever an
        ' earlier click left in it, and that value is what gets displayed.
        If nw.Text <> 0 Then
            ' num_fin does not change inside these blocks, so exactly one of the nine runs (or
            ' none if it is outside 1 to 9). Blocks 2 to 9 repeat this one with their own struct
            ' pair and file suffix, so any change here must be made in all nine.
            If num_fin = 1 Then

                ' Under Option Strict Off the CheckState value is used as a condition and any
                ' nonzero value counts as true. Both Checked and Indeterminate therefore enable
                ' the front side here, while the earlier check rejects only Unchecked.
                If CheckF.CheckState Then
                    ' CInt raises an error if the box does not hold a number. These settings are
                    ' written only when the side is checked; otherwise the struct keeps values
                    ' from an earlier click.
                    rdscaFR_PLUS1.SogliaF = (CInt(soF.Text))
                    ' luF feeds LuminF in the same way. An empty or non-numeric box makes the
                    ' conversion fail, and that exception ends the handler before ScanRead_Plus
                    ' runs.
                    rdscaFR_PLUS1.LuminF = (CInt(luF.Text))
                    ' Index 0 gives 8 bits, 1 gives 24, 2 gives 4 and 3 gives 1. Any other index
                    ' leaves the struct's previous depth in place.
                    If CmbBPPFront.SelectedIndex = 0 Then
                        rdscaFR_PLUS1.BitsPerPixelF = 8
                    ElseIf CmbBPPFront.SelectedIndex = 1 Then
                        rdscaFR_PLUS1.BitsPerPixelF = 24
                    ElseIf CmbBPPFront.SelectedIndex = 2 Then
                        rdscaFR_PLUS1.BitsPerPixelF = 4
                    ElseIf CmbBPPFront.SelectedIndex = 3 Then
                        rdscaFR_PLUS1.BitsPerPixelF = 1
                    End If
                    If toFile Then

                        ' The generated path replaces whatever was in nmF, so afterwards the box
                        ' shows the exact name handed to the driver. With mode 1 the name ends in
                        ' \pr2fileFront_1.bmp.
                        nmF.Text = ApplicationData & "\pr2fileFront_1" & fileExt
                        ' This builds a fixed 512-character buffer: the box text followed by NUL
                        ' characters to fill it. For example, a 40-character path gets 472 NULs.
                        ' Text longer than 512 characters makes the Append count negative, which
                        ' raises an exception.
                        Dim Slicef As New System.Text.StringBuilder
                        Slicef.EnsureCapacity(512)
                        ' Insert with a count of 1 puts a single copy of the text at position 0 of
                        ' the empty builder, so the buffer begins with the path itself.
                        Slicef.Insert(0, nmF.Text, 1)
                        Slicef.Append(Chr(0), 512 - nmF.Text.Length)
                        ' ToCharArray turns the padded string into an array of exactly 512
                        ' characters. When toFile is False this step is skipped and nameF keeps
                        ' whatever an earlier file-mode click stored, because the name structs are
                        ' not reset at the top.
                        rdscaFR_BmpName_PLUS1.nameF = Slicef.ToString().ToCharArray

                    End If
                    ' This front-only value is overwritten by the rear block when the rear side is
                    ' also checked, so the rear block must stay after this one.
                    rdscaFR_PLUS1.ScanMode = 0
                End If
                ' For example, with both sides checked the front block sets ScanMode to 0, and
                ' this block then finds CheckF still set and changes it to 2. With only the rear
                ' checked, ScanMode goes straight to 1.
                If CheckR.CheckState Then
                    rdscaFR_PLUS1.SogliaR = (CInt(soR.Text))
                    rdscaFR_PLUS1.LuminR = (CInt(luR.Text))
                    If CmbBPPRear.SelectedIndex = 0 Then
                        rdscaFR_PLUS1.BitsPerPixelR = 8
                    ElseIf CmbBPPRear.SelectedIndex = 1 Then
                        rdscaFR_PLUS1.BitsPerPixelR = 24
                    ElseIf CmbBPPRear.SelectedIndex = 2 Then
                        rdscaFR_PLUS1.BitsPerPixelR = 4
                    ElseIf CmbBPPRear.SelectedIndex = 3 Then
                        rdscaFR_PLUS1.BitsPerPixelR = 1
                    End If
                    If toFile Then
                        ' The rear name differs from the front name only in the word Rear. Both
                        ' files for one document therefore sit together under ApplicationData with
                        ' the same suffix, _1.
                        nmR.Text = ApplicationData & "\pr2fileRear_1" & fileExt
                        Dim SliceR As New System.Text.StringBuilder
                        SliceR.EnsureCapacity(512)
                        SliceR.Insert(0, nmR.Text, 1)
                        ' For example, a 60-character rear path gets 452 NUL characters, which
                        ' makes 512 in total.
                        SliceR.Append(Chr(0), 512 - nmR.Text.Length)
                        rdscaFR_BmpName_PLUS1.nameR = SliceR.ToString().ToCharArray
                    End If
                    ' 2 means both sides and 1 means rear only. Together with the 0 set above,
                    ' these are the only three values ScanMode can take.
                    If CheckF.CheckState Then
                        rdscaFR_PLUS1.ScanMode = 2
                    Else
                        rdscaFR_PLUS1.ScanMode = 1
                    End If
                End If
                ' The corner fields are rewritten on every scan whichever sides are checked. The
                ' threshold, brightness and depth fields, by contrast, change only for a checked
                ' side.
                rdscaFR_PLUS1.sx = sx.Text
                rdscaFR_PLUS1.sy = sy.Text
                rdscaFR_PLUS1.ex = ex.Text
                rdscaFR_PLUS1.ey = ey.Text
                ' iniz is reset here so the elapsed time covers only the progress bar setup and
                ' the driver call. VB.Timer counts seconds since midnight, so a scan that crosses
                ' midnight shows a negative time.
                iniz = VB.Timer
                ' The progress bar gets this form's window handle and a red solid brush.
                rc = DrvProgressBar(cha, Me.Handle.ToInt32, 480, 415, 100, 20, CreateSolidBrush(RGB(255, 0, 0)))
                ' The driver fills the struct's pImage, llImage, NumLinesRead and ReplyCode
                ' fields. The display and memory-copy steps below read from these fields.
                rc = ScanRead_Plus(cha, rdscaFR_PLUS1, rdscaFR_BmpName_PLUS1, nw.Text, mode, fl.Text)
                ' For example, if iniz read 36000.25 and fine reads 36003.709 here, the difference
                ' is 3.459 and tot later shows 3.46.
                fine = VB.Timer
            End If

            ' Same steps as document 1, using struct pair 2 and the suffix _2.
            If num_fin = 2 Then

                ' Document 2 reads the front settings from the same soF, luF and CmbBPPFront
                ' controls as document 1. If the controls are unchanged, two documents scanned one
                ' after the other get identical front settings.
                If CheckF.CheckState Then
                    rdscaFR_PLUS2.SogliaF = (CInt(soF.Text))
                    rdscaFR_PLUS2.LuminF = (CInt(luF.Text))
                    If CmbBPPFront.SelectedIndex = 0 Then
                        rdscaFR_PLUS2.BitsPerPixelF = 8
                    ElseIf CmbBPPFront.SelectedIndex = 1 Then
                        rdscaFR_PLUS2.BitsPerPixelF = 24
                    ElseIf CmbBPPFront.SelectedIndex = 2 Then
                        rdscaFR_PLUS2.BitsPerPixelF = 4
                    ElseIf CmbBPPFront.SelectedIndex = 3 Then
                        rdscaFR_PLUS2.BitsPerPixelF = 1
                    End If

                    If toFile Then

                        ' With mode 3 this name becomes pr2fileFront_2.jpg under ApplicationData,
                        ' and nmF shows that path afterwards.
                        nmF.Text = ApplicationData & "\pr2fileFront_2" & fileExt
                        Dim SliceF As New System.Text.StringBuilder
                        SliceF.EnsureCapacity(512)
                        SliceF.Insert(0, nmF.Text, 1)
                        SliceF.Append(Chr(0), 512 - nmF.Text.Length)
                        rdscaFR_BmpName_PLUS2.nameF = SliceF.ToString().ToCharArray

                    End If
                    rdscaFR_PLUS2.ScanMode = 0
                End If
                ' The rear settings for document 2 also come from the shared soR, luR and
                ' CmbBPPRear controls. Only the target struct differs.
                If CheckR.CheckState Then
                    rdscaFR_PLUS2.SogliaR = (CInt(soR.Text))
                    rdscaFR_PLUS2.LuminR = (CInt(luR.Text))
                    If CmbBPPRear.SelectedIndex = 0 Then
                        rdscaFR_PLUS2.BitsPerPixelR = 8
                    ElseIf CmbBPPRear.SelectedIndex = 1 Then
                        rdscaFR_PLUS2.BitsPerPixelR = 24
                    ElseIf CmbBPPRear.SelectedIndex = 2 Then
                        rdscaFR_PLUS2.BitsPerPixelR = 4
                    ElseIf CmbBPPRear.SelectedIndex = 3 Then
                        rdscaFR_PLUS2.BitsPerPixelR = 1
                    End If

                    If toFile Then
                        ' For example, a 30-character path gets 482 NUL characters here.
                        nmR.Text = ApplicationData & "\pr2fileRear_2" & fileExt
                        Dim SliceR As New System.Text.StringBuilder
                        SliceR.EnsureCapacity(512)
                        SliceR.Insert(0, nmR.Text, 1)
                        SliceR.Append(Chr(0), 512 - nmR.Text.Length)
                        rdscaFR_BmpName_PLUS2.nameR = SliceR.ToString().ToCharArray
                    End If
                    If CheckF.CheckState Then
                        rdscaFR_PLUS2.ScanMode = 2
                    Else
                        rdscaFR_PLUS2.ScanMode = 1
                    End If
                End If
                rdscaFR_PLUS2.sx = sx.Text
                rdscaFR_PLUS2.sy = sy.Text
                rdscaFR_PLUS2.ex = ex.Text
                rdscaFR_PLUS2.ey = ey.Text
                iniz = VB.Timer
                rc = DrvProgressBar(cha, Me.Handle.ToInt32, 480, 415, 100, 20, CreateSolidBrush(RGB(255, 0, 0)))
                ' Struct pair 2 receives the driver's output. The memory-copy section reads these
                ' pImage and llImage values only through the memh2 and limg2 boxes.
                rc = ScanRead_Plus(cha, rdscaFR_PLUS2, rdscaFR_BmpName_PLUS2, nw.Text, mode, fl.Text)
                fine = VB.Timer

            End If

            ' Document 3 runs the same steps with struct pair 3 and the suffix _3.
            If num_fin = 3 Then

                If CheckF.CheckState Then
                    rdscaFR_PLUS3.SogliaF = (CInt(soF.Text))
                    rdscaFR_PLUS3.LuminF = (CInt(luF.Text))
                    If CmbBPPFront.SelectedIndex = 0 Then
                        rdscaFR_PLUS3.BitsPerPixelF = 8
                    ElseIf CmbBPPFront.SelectedIndex = 1 Then
                        rdscaFR_PLUS3.BitsPerPixelF = 24
                    ElseIf CmbBPPFront.SelectedIndex = 2 Then
                        rdscaFR_PLUS3.BitsPerPixelF = 4
                    ElseIf CmbBPPFront.SelectedIndex = 3 Then
                        rdscaFR_PLUS3.BitsPerPixelF = 1
                    End If
                    If toFile Then
                        ' With mode 5 this gives pr2fileFront_3.pdf, which is handed to the driver
                        ' through nameF.
                        nmF.Text = ApplicationData & "\pr2fileFront_3" & fileExt
                        Dim SliceF As New System.Text.StringBuilder
                        SliceF.EnsureCapacity(512)
                        SliceF.Insert(0, nmF.Text, 1)
                        SliceF.Append(Chr(0), 512 - nmF.Text.Length)
                        rdscaFR_BmpName_PLUS3.nameF = SliceF.ToString().ToCharArray
                    End If
                    ' If only the front side is checked, this 0 stays, because the rear block
                    ' below is skipped.
                    rdscaFR_PLUS3.ScanMode = 0
                End If
                If CheckR.CheckState Then
                    rdscaFR_PLUS3.SogliaR = (CInt(soR.Text))
                    rdscaFR_PLUS3.LuminR = (CInt(luR.Text))
                    If CmbBPPRear.SelectedIndex = 0 Then
                        rdscaFR_PLUS3.BitsPerPixelR = 8
                    ElseIf CmbBPPRear.SelectedIndex = 1 Then
                        rdscaFR_PLUS3.BitsPerPixelR = 24
                    ElseIf CmbBPPRear.SelectedIndex = 2 Then
                        rdscaFR_PLUS3.BitsPerPixelR = 4
                    ElseIf CmbBPPRear.SelectedIndex = 3 Then
                        rdscaFR_PLUS3.BitsPerPixelR = 1
                    End If
                    If toFile Then
                        nmR.Text = ApplicationData & "\pr2fileRear_3" & fileExt
                        Dim SliceR As New System.Text.StringBuilder
                        SliceR.EnsureCapacity(512)
                        SliceR.Insert(0, nmR.Text, 1)
                        SliceR.Append(Chr(0), 512 - nmR.Text.Length)
                        rdscaFR_BmpName_PLUS3.nameR = SliceR.ToString().ToCharArray
                    End If
                    ' CheckF is read again here rather than stored earlier, so its state at this
                    ' moment decides between 2 and 1.
                    If CheckF.CheckState Then
                        rdscaFR_PLUS3.ScanMode = 2
                    Else
                        rdscaFR_PLUS3.ScanMode = 1
                    End If
                End If
                rdscaFR_PLUS3.sx = sx.Text
                rdscaFR_PLUS3.sy = sy.Text
                rdscaFR_PLUS3.ex = ex.Text
                rdscaFR_PLUS3.ey = ey.Text
                iniz = VB.Timer
                rc = DrvProgressBar(cha, Me.Handle.ToInt32, 480, 415, 100, 20, CreateSolidBrush(RGB(255, 0, 0)))
                rc = ScanRead_Plus(cha, rdscaFR_PLUS3, rdscaFR_BmpName_PLUS3, nw.Text, mode, fl.Text)
                fine = VB.Timer

            End If

            ' Document 4 runs the same steps with struct pair 4 and the suffix _4.
            If num_fin = 4 Then

                If CheckF.CheckState Then
                    rdscaFR_PLUS4.SogliaF = (CInt(soF.Text))
                    rdscaFR_PLUS4.LuminF = (CInt(luF.Text))
                    ' For example, CmbBPPFront index 2 stores 4 bits per pixel in BitsPerPixelF of
                    ' struct 4, and index 3 stores 1.
                    If CmbBPPFront.SelectedIndex = 0 Then
                        rdscaFR_PLUS4.BitsPerPixelF = 8
                    ElseIf CmbBPPFront.SelectedIndex = 1 Then
                        rdscaFR_PLUS4.BitsPerPixelF = 24
                    ElseIf CmbBPPFront.SelectedIndex = 2 Then
                        rdscaFR_PLUS4.BitsPerPixelF = 4
                    ElseIf CmbBPPFront.SelectedIndex = 3 Then
                        rdscaFR_PLUS4.BitsPerPixelF = 1
                    End If

                    If toFile Then
                        nmF.Text = ApplicationData & "\pr2fileFront_4" & fileExt
                        Dim SliceF As New System.Text.StringBuilder
                        SliceF.EnsureCapacity(512)
                        SliceF.Insert(0, nmF.Text, 1)
                        SliceF.Append(Chr(0), 512 - nmF.Text.Length)
                        rdscaFR_BmpName_PLUS4.nameF = SliceF.ToString().ToCharArray
                    End If

                    rdscaFR_PLUS4.ScanMode = 0
                End If
                If CheckR.CheckState Then
                    rdscaFR_PLUS4.SogliaR = (CInt(soR.Text))
                    rdscaFR_PLUS4.LuminR = (CInt(luR.Text))
                    If CmbBPPRear.SelectedIndex = 0 Then
                        rdscaFR_PLUS4.BitsPerPixelR = 8
                    ElseIf CmbBPPRear.SelectedIndex = 1 Then
                        rdscaFR_PLUS4.BitsPerPixelR = 24
                    ElseIf CmbBPPRear.SelectedIndex = 2 Then
                        rdscaFR_PLUS4.BitsPerPixelR = 4
                    ElseIf CmbBPPRear.SelectedIndex = 3 Then
                        rdscaFR_PLUS4.BitsPerPixelR = 1
                    End If
                    If toFile Then
                        nmR.Text = ApplicationData & "\pr2fileRear_4" & fileExt
                        Dim SliceR As New System.Text.StringBuilder
                        SliceR.EnsureCapacity(512)
                        SliceR.Insert(0, nmR.Text, 1)
                        SliceR.Append(Chr(0), 512 - nmR.Text.Length)
                        rdscaFR_BmpName_PLUS4.nameR = SliceR.ToString().ToCharArray
                    End If
                    If CheckF.CheckState Then
                        rdscaFR_PLUS4.ScanMode = 2
                    Else
                        ' Rear only, so struct 4 is left with ScanMode 1 when the driver is
                        ' called.
                        rdscaFR_PLUS4.ScanMode = 1
                    End If
                End If
                rdscaFR_PLUS4.sx = sx.Text
                rdscaFR_PLUS4.sy = sy.Text
                rdscaFR_PLUS4.ex = ex.Text
                rdscaFR_PLUS4.ey = ey.Text
                iniz = VB.Timer
                rc = DrvProgressBar(cha, Me.Handle.ToInt32, 480, 415, 100, 20, CreateSolidBrush(RGB(255, 0, 0)))
                ' Only struct pair 4 is passed here. The other eight structs keep the zero image
                ' fields from the reset.
                rc = ScanRead_Plus(cha, rdscaFR_PLUS4, rdscaFR_BmpName_PLUS4, nw.Text, mode, fl.Text)
                fine = VB.Timer

            End If

            ' Document 5 runs the same steps with struct pair 5 and the suffix _5.
            If num_fin = 5 Then

                If CheckF.CheckState Then
                    rdscaFR_PLUS5.SogliaF = (CInt(soF.Text))
                    rdscaFR_PLUS5.LuminF = (CInt(luF.Text))
                    If CmbBPPFront.SelectedIndex = 0 Then
                        rdscaFR_PLUS5.BitsPerPixelF = 8
                    ElseIf CmbBPPFront.SelectedIndex = 1 Then
                        rdscaFR_PLUS5.BitsPerPixelF = 24
                    ElseIf CmbBPPFront.SelectedIndex = 2 Then
                        rdscaFR_PLUS5.BitsPerPixelF = 4
                    ElseIf CmbBPPFront.SelectedIndex = 3 Then
                        rdscaFR_PLUS5.BitsPerPixelF = 1
                    End If
                    If toFile Then
                        ' With mode 1 this gives pr2fileFront_5.bmp.
                        nmF.Text = ApplicationData & "\pr2fileFront_5" & fileExt
                        Dim SliceF As New System.Text.StringBuilder
                        SliceF.EnsureCapacity(512)
                        SliceF.Insert(0, nmF.Text, 1)
                        SliceF.Append(Chr(0), 512 - nmF.Text.Length)
                        rdscaFR_BmpName_PLUS5.nameF = SliceF.ToString().ToCharArray
                    End If
                    rdscaFR_PLUS5.ScanMode = 0
                End If
                If CheckR.CheckState Then
                    rdscaFR_PLUS5.SogliaR = (CInt(soR.Text))
                    rdscaFR_PLUS5.LuminR = (CInt(luR.Text))
                    If CmbBPPRear.SelectedIndex = 0 Then
                        rdscaFR_PLUS5.BitsPerPixelR = 8
                    ElseIf CmbBPPRear.SelectedIndex = 1 Then
                        rdscaFR_PLUS5.BitsPerPixelR = 24
                    ElseIf CmbBPPRear.SelectedIndex = 2 Then
                        rdscaFR_PLUS5.BitsPerPixelR = 4
                    ElseIf CmbBPPRear.SelectedIndex = 3 Then
                        rdscaFR_PLUS5.BitsPerPixelR = 1
                    End If
                    If toFile Then
                        nmR.Text = ApplicationData & "\pr2fileRear_5" & fileExt
                        Dim SliceR As New System.Text.StringBuilder
                        SliceR.EnsureCapacity(512)
                        SliceR.Insert(0, nmR.Text, 1)
                        SliceR.Append(Chr(0), 512 - nmR.Text.Length)
                        rdscaFR_BmpName_PLUS5.nameR = SliceR.ToString().ToCharArray
                    End If
                    If CheckF.CheckState Then
                        rdscaFR_PLUS5.ScanMode = 2
                    Else
                        rdscaFR_PLUS5.ScanMode = 1
                    End If
                End If
                rdscaFR_PLUS5.sx = sx.Text
                rdscaFR_PLUS5.sy = sy.Text
                rdscaFR_PLUS5.ex = ex.Text
                rdscaFR_PLUS5.ey = ey.Text
                iniz = VB.Timer
                rc = DrvProgressBar(cha, Me.Handle.ToInt32, 480, 415, 100, 20, CreateSolidBrush(RGB(255, 0, 0)))
                ' fl.Text is passed unchanged. It is the same value that later decides whether
                ' num_fin moves on.
                rc = ScanRead_Plus(cha, rdscaFR_PLUS5, rdscaFR_BmpName_PLUS5, nw.Text, mode, fl.Text)
                fine = VB.Timer

            End If

            ' Document 6 runs the same steps with struct pair 6 and the suffix _6.
            If num_fin = 6 Then

                If CheckF.CheckState Then
                    rdscaFR_PLUS6.SogliaF = (CInt(soF.Text))
                    rdscaFR_PLUS6.LuminF = (CInt(luF.Text))
                    If CmbBPPFront.SelectedIndex = 0 Then
                        rdscaFR_PLUS6.BitsPerPixelF = 8
                    ElseIf CmbBPPFront.SelectedIndex = 1 Then
                        rdscaFR_PLUS6.BitsPerPixelF = 24
                    ElseIf CmbBPPFront.SelectedIndex = 2 Then
                        rdscaFR_PLUS6.BitsPerPixelF = 4
                    ElseIf CmbBPPFront.SelectedIndex = 3 Then
                        rdscaFR_PLUS6.BitsPerPixelF = 1
                    End If
                    If toFile Then
                        nmF.Text = ApplicationData & "\pr2fileFront_6" & fileExt
                        Dim SliceF As New System.Text.StringBuilder
                        SliceF.EnsureCapacity(512)
                        SliceF.Insert(0, nmF.Text, 1)
                        SliceF.Append(Chr(0), 512 - nmF.Text.Length)
                        rdscaFR_BmpName_PLUS6.nameF = SliceF.ToString().ToCharArray
                    End If
                    rdscaFR_PLUS6.ScanMode = 0
                End If
                If CheckR.CheckState Then
                    rdscaFR_PLUS6.SogliaR = (CInt(soR.Text))
                    rdscaFR_PLUS6.LuminR = (CInt(luR.Text))
                    If CmbBPPRear.SelectedIndex = 0 Then
                        rdscaFR_PLUS6.BitsPerPixelR = 8
                    ElseIf CmbBPPRear.SelectedIndex = 1 Then
                        rdscaFR_PLUS6.BitsPerPixelR = 24
                    ElseIf CmbBPPRear.SelectedIndex = 2 Then
                        rdscaFR_PLUS6.BitsPerPixelR = 4
                    ElseIf CmbBPPRear.SelectedIndex = 3 Then
                        rdscaFR_PLUS6.BitsPerPixelR = 1
                    End If
                    If toFile Then
                        ' With mode 3 this gives pr2fileRear_6.jpg.
                        nmR.Text = ApplicationData & "\pr2fileRear_6" & fileExt
                        Dim SliceR As New System.Text.StringBuilder
                        SliceR.EnsureCapacity(512)
                        SliceR.Insert(0, nmR.Text, 1)
                        SliceR.Append(Chr(0), 512 - nmR.Text.Length)
                        rdscaFR_BmpName_PLUS6.nameR = SliceR.ToString().ToCharArray
                    End If
                    If CheckF.CheckState Then
                        rdscaFR_PLUS6.ScanMode = 2
                    Else
                        rdscaFR_PLUS6.ScanMode = 1
                    End If
                End If
                rdscaFR_PLUS6.sx = sx.Text
                rdscaFR_PLUS6.sy = sy.Text
                rdscaFR_PLUS6.ex = ex.Text
                rdscaFR_PLUS6.ey = ey.Text
                iniz = VB.Timer
                rc = DrvProgressBar(cha, Me.Handle.ToInt32, 480, 415, 100, 20, CreateSolidBrush(RGB(255, 0, 0)))
                rc = ScanRead_Plus(cha, rdscaFR_PLUS6, rdscaFR_BmpName_PLUS6, nw.Text, mode, fl.Text)
                fine = VB.Timer

            End If

            ' Document 7 runs the same steps with struct pair 7 and the suffix _7.
            If num_fin = 7 Then

                If CheckF.CheckState Then
                    rdscaFR_PLUS7.SogliaF = (CInt(soF.Text))
                    rdscaFR_PLUS7.LuminF = (CInt(luF.Text))
                    If CmbBPPFront.SelectedIndex = 0 Then
                        rdscaFR_PLUS7.BitsPerPixelF = 8
                    ElseIf CmbBPPFront.SelectedIndex = 1 Then
                        rdscaFR_PLUS7.BitsPerPixelF = 24
                    ElseIf CmbBPPFront.SelectedIndex = 2 Then
                        rdscaFR_PLUS7.BitsPerPixelF = 4
                    ElseIf CmbBPPFront.SelectedIndex = 3 Then
                        rdscaFR_PLUS7.BitsPerPixelF = 1
                    End If
                    If toFile Then

                        nmF.Text = ApplicationData & "\pr2fileFront_7" & fileExt
                        Dim SliceF As New System.Text.StringBuilder
                        SliceF.EnsureCapacity(512)
                        SliceF.Insert(0, nmF.Text, 1)
                        SliceF.Append(Chr(0), 512 - nmF.Text.Length)
                        rdscaFR_BmpName_PLUS7.nameF = SliceF.ToString().ToCharArray

                    End If
                    rdscaFR_PLUS7.ScanMode = 0
                End If
                If CheckR.CheckState Then
                    rdscaFR_PLUS7.SogliaR = (CInt(soR.Text))
                    rdscaFR_PLUS7.LuminR = (CInt(luR.Text))
                    If CmbBPPRear.SelectedIndex = 0 Then
                        rdscaFR_PLUS7.BitsPerPixelR = 8
                    ElseIf CmbBPPRear.SelectedIndex = 1 Then
                        rdscaFR_PLUS7.BitsPerPixelR = 24
                    ElseIf CmbBPPRear.SelectedIndex = 2 Then
                        rdscaFR_PLUS7.BitsPerPixelR = 4
                    ElseIf CmbBPPRear.SelectedIndex = 3 Then
                        rdscaFR_PLUS7.BitsPerPixelR = 1
                    End If
                    If toFile Then

                        ' With mode 5 this gives pr2fileRear_7.pdf.
                        nmR.Text = ApplicationData & "\pr2fileRear_7" & fileExt
                        Dim SliceR As New System.Text.StringBuilder
                        SliceR.EnsureCapacity(512)
                        SliceR.Insert(0, nmR.Text, 1)
                        SliceR.Append(Chr(0), 512 - nmR.Text.Length)
                        rdscaFR_BmpName_PLUS7.nameR = SliceR.ToString().ToCharArray

                    End If
                    If CheckF.CheckState Then
                        rdscaFR_PLUS7.ScanMode = 2
                    Else
                        rdscaFR_PLUS7.ScanMode = 1
                    End If
                End If
                rdscaFR_PLUS7.sx = sx.Text
                rdscaFR_PLUS7.sy = sy.Text
                rdscaFR_PLUS7.ex = ex.Text
                rdscaFR_PLUS7.ey = ey.Text
                iniz = VB.Timer
                rc = DrvProgressBar(cha, Me.Handle.ToInt32, 480, 415, 100, 20, CreateSolidBrush(RGB(255, 0, 0)))
                rc = ScanRead_Plus(cha, rdscaFR_PLUS7, rdscaFR_BmpName_PLUS7, nw.Text, mode, fl.Text)
                fine = VB.Timer

            End If

            ' Document 8 runs the same steps with struct pair 8 and the suffix _8.
            If num_fin = 8 Then

                If CheckF.CheckState Then
                    rdscaFR_PLUS8.SogliaF = (CInt(soF.Text))
                    rdscaFR_PLUS8.LuminF = (CInt(luF.Text))
                    If CmbBPPFront.SelectedIndex = 0 Then
                        rdscaFR_PLUS8.BitsPerPixelF = 8
                    ElseIf CmbBPPFront.SelectedIndex = 1 Then
                        rdscaFR_PLUS8.BitsPerPixelF = 24
                    ElseIf CmbBPPFront.SelectedIndex = 2 Then
                        rdscaFR_PLUS8.BitsPerPixelF = 4
                    ElseIf CmbBPPFront.SelectedIndex = 3 Then
                        rdscaFR_PLUS8.BitsPerPixelF = 1
                    End If
                    If toFile Then
                        nmF.Text = ApplicationData & "\pr2fileFront_8" & fileExt
                        Dim SliceF As New System.Text.StringBuilder
                        SliceF.EnsureCapacity(512)
                        SliceF.Insert(0, nmF.Text, 1)
                        SliceF.Append(Chr(0), 512 - nmF.Text.Length)
                        rdscaFR_BmpName_PLUS8.nameF = SliceF.ToString().ToCharArray
                    End If
                    rdscaFR_PLUS8.ScanMode = 0
                End If
                If CheckR.CheckState Then
                    rdscaFR_PLUS8.SogliaR = (CInt(soR.Text))
                    rdscaFR_PLUS8.LuminR = (CInt(luR.Text))
                    If CmbBPPRear.SelectedIndex = 0 Then
                        rdscaFR_PLUS8.BitsPerPixelR = 8
                    ElseIf CmbBPPRear.SelectedIndex = 1 Then
                        rdscaFR_PLUS8.BitsPerPixelR = 24
                    ElseIf CmbBPPRear.SelectedIndex = 2 Then
                        rdscaFR_PLUS8.BitsPerPixelR = 4
                    ElseIf CmbBPPRear.SelectedIndex = 3 Then
                        rdscaFR_PLUS8.BitsPerPixelR = 1
                    End If
                    If toFile Then
                        nmR.Text = ApplicationData & "\pr2fileRear_8" & fileExt
                        Dim SliceR As New System.Text.StringBuilder
                        SliceR.EnsureCapacity(512)
                        SliceR.Insert(0, nmR.Text, 1)
                        SliceR.Append(Chr(0), 512 - nmR.Text.Length)
                        rdscaFR_BmpName_PLUS8.nameR = SliceR.ToString().ToCharArray
                    End If
                    If CheckF.CheckState Then
                        rdscaFR_PLUS8.ScanMode = 2
                    Else
                        rdscaFR_PLUS8.ScanMode = 1
                    End If
                End If
                rdscaFR_PLUS8.sx = sx.Text
                rdscaFR_PLUS8.sy = sy.Text
                rdscaFR_PLUS8.ex = ex.Text
                rdscaFR_PLUS8.ey = ey.Text
                iniz = VB.Timer
                rc = DrvProgressBar(cha, Me.Handle.ToInt32, 480, 415, 100, 20, CreateSolidBrush(RGB(255, 0, 0)))
                ' Only struct pair 8 goes to the driver on this click, so only memh8 and limg8 can
                ' be nonzero afterwards.
                rc = ScanRead_Plus(cha, rdscaFR_PLUS8, rdscaFR_BmpName_PLUS8, nw.Text, mode, fl.Text)
                fine = VB.Timer

            End If

            ' Document 9 is the last slot. Once num_fin reaches 10, none of these blocks matches
            ' and the click scans nothing.
            If num_fin = 9 Then

                If CheckF.CheckState Then
                    rdscaFR_PLUS9.SogliaF = (CInt(soF.Text))
                    rdscaFR_PLUS9.LuminF = (CInt(luF.Text))
                    If CmbBPPFront.SelectedIndex = 0 Then
                        rdscaFR_PLUS9.BitsPerPixelF = 8
                    ElseIf CmbBPPFront.SelectedIndex = 1 Then
                        rdscaFR_PLUS9.BitsPerPixelF = 24
                    ElseIf CmbBPPFront.SelectedIndex = 2 Then
                        rdscaFR_PLUS9.BitsPerPixelF = 4
                    ElseIf CmbBPPFront.SelectedIndex = 3 Then
                        rdscaFR_PLUS9.BitsPerPixelF = 1
                    End If
                    If toFile Then
                        nmF.Text = ApplicationData & "\pr2fileFront_9" & fileExt
                        Dim SliceF As New System.Text.StringBuilder
                        SliceF.EnsureCapacity(512)
                        SliceF.Insert(0, nmF.Text, 1)
                        SliceF.Append(Chr(0), 512 - nmF.Text.Length)
                        rdscaFR_BmpName_PLUS9.nameF = SliceF.ToString().ToCharArray
                    End If
                    rdscaFR_PLUS9.ScanMode = 0
                End If
                If CheckR.CheckState Then
                    rdscaFR_PLUS9.SogliaR = (CInt(soR.Text))
                    rdscaFR_PLUS9.LuminR = (CInt(luR.Text))
                    If CmbBPPRear.SelectedIndex = 0 Then
                        rdscaFR_PLUS9.BitsPerPixelR = 8
                    ElseIf CmbBPPRear.SelectedIndex = 1 Then
                        rdscaFR_PLUS9.BitsPerPixelR = 24
                    ElseIf CmbBPPRear.SelectedIndex = 2 Then
                        rdscaFR_PLUS9.BitsPerPixelR = 4
                    ElseIf CmbBPPRear.SelectedIndex = 3 Then
                        rdscaFR_PLUS9.BitsPerPixelR = 1
                    End If
                    If toFile Then
                        nmR.Text = ApplicationData & "\pr2fileRear_9" & fileExt
                        Dim SliceR As New System.Text.StringBuilder
                        SliceR.EnsureCapacity(512)
                        SliceR.Insert(0, nmR.Text, 1)
                        SliceR.Append(Chr(0), 512 - nmR.Text.Length)
                        rdscaFR_BmpName_PLUS9.nameR = SliceR.ToString().ToCharArray
                    End If
                    If CheckF.CheckState Then
                        rdscaFR_PLUS9.ScanMode = 2
                    Else
                        rdscaFR_PLUS9.ScanMode = 1
                    End If
                End If
                rdscaFR_PLUS9.sx = sx.Text
                rdscaFR_PLUS9.sy = sy.Text
                rdscaFR_PLUS9.ex = ex.Text
                rdscaFR_PLUS9.ey = ey.Text
                iniz = VB.Timer
                rc = DrvProgressBar(cha, Me.Handle.ToInt32, 480, 415, 100, 20, CreateSolidBrush(RGB(255, 0, 0)))
                ' After this call num_fin is still 9. With fl at 1 the next line raises it to 10,
                ' so every click after that skips the scan.
                rc = ScanRead_Plus(cha, rdscaFR_PLUS9, rdscaFR_BmpName_PLUS9, nw.Text, mode, fl.Text)
                fine = VB.Timer

            End If
        End If

        ' Sequence path: num_fin moves on so the next click scans the next document. No memory is
        ' copied and the handle and length boxes stay blank.
        If fl.Text = 1 Then

            ' This handler never lowers num_fin. Once it passes 9, no block above matches and
            ' clicks run no scan.
            num_fin = num_fin + 1
            ' "##0.##" keeps up to two decimals and drops trailing zeros: 3.456 shows as 3.46, and
            ' 0.5 shows as 0.5.
            tot.Text = VB6.Format((fine - iniz), "##0.##")

            Dim st As String = New String(" ", 20)
            ' For example, a reply of 0 becomes the text 0, followed in the box by two spaces and
            ' Getrc's text for 0.
            st = CStr(rc)
            ' The box shows the numeric reply code followed by Getrc's text for it.
            rc1.Text = st & "  " & Getrc(rc)

        Else

            ' Any fl value other than 1 lands here and leaves num_fin unchanged, so the next click
            ' scans the same document slot again.
            tot.Text = VB6.Format((fine - iniz), "##0.##")
            Dim st As String = New String(" ", 20)

            st = CStr(rc)
            rc1.Text = st & "  " & Getrc(rc)

            ' Memory path only: the driver returned global memory handles instead of writing
            ' files.
            If Not toFile Then
                ' The handles and lengths go into the boxes first, because the copy steps below
                ' read them back from the box text. All nine sets are shown, but thanks to the
                ' reset at the top, only the set scanned on this click is nonzero.
                memh1F.Text = CStr(CInt(rdscaFR_PLUS1.pImageF))
                ' The length boxes filled here are what the tests below read. Under Option Strict
                ' Off each test converts the box text back to a number before comparing it with 0,
                ' so a zero length such as 0 skips that side's copy.
                limg1F.Text = CStr(rdscaFR_PLUS1.llImageF)
                memh1R.Text = CStr(CInt(rdscaFR_PLUS1.pImageR))
                limg1R.Text = CStr(rdscaFR_PLUS1.llImageR)

                memh2F.Text = CStr(CInt(rdscaFR_PLUS2.pImageF))
                limg2F.Text = CStr(rdscaFR_PLUS2.llImageF)
                memh2R.Text = CStr(CInt(rdscaFR_PLUS2.pImageR))
                limg2R.Text = CStr(rdscaFR_PLUS2.llImageR)

                memh3F.Text = CStr(CInt(rdscaFR_PLUS3.pImageF))
                limg3F.Text = CStr(rdscaFR_PLUS3.llImageF)
                memh3R.Text = CStr(CInt(rdscaFR_PLUS3.pImageR))
                limg3R.Text = CStr(rdscaFR_PLUS3.llImageR)

                memh4F.Text = CStr(CInt(rdscaFR_PLUS4.pImageF))
                limg4F.Text = CStr(rdscaFR_PLUS4.llImageF)
                memh4R.Text = CStr(CInt(rdscaFR_PLUS4.pImageR))
                limg4R.Text = CStr(rdscaFR_PLUS4.llImageR)

                memh5F.Text = CStr(CInt(rdscaFR_PLUS5.pImageF))
                limg5F.Text = CStr(rdscaFR_PLUS5.llImageF)
                memh5R.Text = CStr(CInt(rdscaFR_PLUS5.pImageR))
                limg5R.Text = CStr(rdscaFR_PLUS5.llImageR)

                memh6F.Text = CStr(CInt(rdscaFR_PLUS6.pImageF))
                limg6F.Text = CStr(rdscaFR_PLUS6.llImageF)
                memh6R.Text = CStr(CInt(rdscaFR_PLUS6.pImageR))
                limg6R.Text = CStr(rdscaFR_PLUS6.llImageR)

                memh7F.Text = CStr(CInt(rdscaFR_PLUS7.pImageF))
                limg7F.Text = CStr(rdscaFR_PLUS7.llImageF)
                memh7R.Text = CStr(CInt(rdscaFR_PLUS7.pImageR))
                limg7R.Text = CStr(rdscaFR_PLUS7.llImageR)

                memh8F.Text = CStr(CInt(rdscaFR_PLUS8.pImageF))
                limg8F.Text = CStr(rdscaFR_PLUS8.llImageF)
                memh8R.Text = CStr(CInt(rdscaFR_PLUS8.pImageR))
                limg8R.Text = CStr(rdscaFR_PLUS8.llImageR)

                memh9F.Text = CStr(CInt(rdscaFR_PLUS9.pImageF))
                limg9F.Text = CStr(rdscaFR_PLUS9.llImageF)
                memh9R.Text = CStr(CInt(rdscaFR_PLUS9.pImageR))
                limg9R.Text = CStr(rdscaFR_PLUS9.llImageR)

                ' A zero length means the driver returned no image for this side, so the copy is
                ' skipped.
                If limg1F.Text <> 0 Then
                    ' GlobalLock returns a pointer to the block's data, or 0 on failure. Every
                    ' failure in this sequence only shows a message; the following steps still run
                    ' with whatever value came back.
                    lockedPtr = GlobalLock(CInt(memh1F.Text))
                    If lockedPtr = 0 Then MsgBox("Error on GlobalLock(1)")

                    ' For example, mode 2 gives pr2memFront_1.jpg. The bytes are written exactly
                    ' as the driver left them in memory.
                    memFileName = ApplicationData & "\pr2memFront_1" & fileExt
                    ' Opens for write only (GENERIC_WRITE), with no sharing. CREATE_ALWAYS always
                    ' creates the file, replacing any existing one.
                    hFile = CreateFile(memFileName, GENERIC_WRITE, 0, 0, CREATE_ALWAYS, FILE_ATTRIBUTE_NORMAL, 0)
                    ' INVALID_HANDLE_VALUE (-1) is returned when CreateFile fails.
                    If hFile = INVALID_HANDLE_VALUE Then MsgBox("Error on CreateFile(1)")
                    ' Writes llImage bytes, taken from the box text, starting at the locked
                    ' pointer.
                    writeResult = WriteFile(hFile, lockedPtr, CInt(limg1F.Text), bytesWritten, 0)
                    ' On success, bytesWritten receives the number of bytes written. For example,
                    ' a 120000-byte image should give 120000.
                    If writeResult = 0 Then MsgBox("Error on WriteFile(1)")
                    ' The file is closed before the block is unlocked and freed, so WriteFile has
                    ' finished reading from lockedPtr before the memory is released.
                    closeResult = CloseHandle(hFile)
                    If closeResult = 0 Then MsgBox("Error on CloseHandle(1)")
                    ' The block must be unlocked before it is freed, and not used again once
                    ' unlocked.
                    unlockResult = GlobalUnlock(CInt(memh1F.Text))
                    ' GlobalUnlock returns 0 both when the block becomes fully unlocked and when
                    ' the call fails. The message is therefore shown only when the last DLL error
                    ' is also nonzero.
                    If unlockResult = 0 AndAlso Err.LastDllError <> 0 Then MsgBox("Error on GlobalUnlock(1)")
                    ' GlobalFree returns 0 on success. After this call, the handle still shown in
                    ' the box and held in the struct no longer refers to valid memory, so any
                    ' second copy must happen before this line.
                    freeResult = GlobalFree(CInt(memh1F.Text))
                    If freeResult <> 0 Then MsgBox("Error on GlobalFree(1)")
                End If
                ' Same sequence for the rear image, written to pr2memRear_1.
                If limg1R.Text <> 0 Then
                    ' The rear copy does not depend on the front one. It runs whenever limg1R is
                    ' nonzero, even if the front copy showed error messages, and it reuses
                    ' lockedPtr, hFile and the result variables.
                    lockedPtr = GlobalLock(CInt(memh1R.Text))
                    ' This message has the same text as the front block's, so the number
                    ' identifies the document but not the side.
                    If lockedPtr = 0 Then MsgBox("Error on GlobalLock(1)")
                    memFileName = ApplicationData & "\pr2memRear_1" & fileExt
                    hFile = CreateFile(memFileName, GENERIC_WRITE, 0, 0, CREATE_ALWAYS, FILE_ATTRIBUTE_NORMAL, 0)
                    ' This multi-line If behaves the same as the single-line form used for the
                    ' front side.
                    If hFile = INVALID_HANDLE_VALUE Then
                        MsgBox("Error on CreateFile(1)")
                    End If
                    ' The byte count comes from limg1R. For example, a rear image of 95000 bytes
                    ' becomes a 95000-byte file named pr2memRear_1 with the click's extension.
                    writeResult = WriteFile(hFile, lockedPtr, CInt(limg1R.Text), bytesWritten, 0)
                    If writeResult = 0 Then
                        MsgBox("Error on WriteFile(1)")

                    End If
                    closeResult = CloseHandle(hFile)
                    If closeResult = 0 Then MsgBox("Error on CloseHandle(1)")
                    unlockResult = GlobalUnlock(CInt(memh1R.Text))
                    If unlockResult = 0 AndAlso Err.LastDllError <> 0 Then MsgBox("Error on GlobalUnlock(1)")
                    ' The rear handle is freed separately from the front one. Each side's block is
                    ' released in its own GlobalFree call.
                    freeResult = GlobalFree(CInt(memh1R.Text))
                    If freeResult <> 0 Then MsgBox("Error on GlobalFree(1)")
                End If

                ''''''''SECONDA '''''''''''''''''''

                If limg2F.Text <> 0 Then
                    ' Documents 2 to 9 repeat the document 1 copy sequence with their own boxes
                    ' and file suffix. Any change must be made in all eighteen blocks.
                    lockedPtr = GlobalLock(CInt(memh2F.Text))
                    If lockedPtr = 0 Then MsgBox("Error on GlobalLock(2)")
                    ' For example, with mode 2 on document 2 this writes pr2memFront_2.jpg.
                    memFileName = ApplicationData & "\pr2memFront_2" & fileExt
                    hFile = CreateFile(memFileName, GENERIC_WRITE, 0, 0, CREATE_ALWAYS, FILE_ATTRIBUTE_NORMAL, 0)
                    If hFile = INVALID_HANDLE_VALUE Then MsgBox("Error on CreateFile(2)")
                    writeResult = WriteFile(hFile, lockedPtr, CInt(limg2F.Text), bytesWritten, 0)
                    If writeResult = 0 Then MsgBox("Error on WriteFile(2)")
                    closeResult = CloseHandle(hFile)
                    If closeResult = 0 Then MsgBox("Error on CloseHandle(2)")
                    unlockResult = GlobalUnlock(CInt(memh2F.Text))
                    If unlockResult = 0 AndAlso Err.LastDllError <> 0 Then MsgBox("Error on GlobalUnlock(2)")
                    freeResult = GlobalFree(CInt(memh2F.Text))
                    If freeResult <> 0 Then MsgBox("Error on GlobalFree(2)")
                End If
                ' limg2R is nonzero only when num_fin was 2 during this click's scan, because of
                ' the reset at the top.
                If limg2R.Text <> 0 Then
                    lockedPtr = GlobalLock(CInt(memh2R.Text))
                    If lockedPtr = 0 Then MsgBox("Error on GlobalLock(2)")

                    ' For example, mode 0 gives pr2memRear_2.bmp.
                    memFileName = ApplicationData & "\pr2memRear_2" & fileExt
                    hFile = CreateFile(memFileName, GENERIC_WRITE, 0, 0, CREATE_ALWAYS, FILE_ATTRIBUTE_NORMAL, 0)
                    If hFile = INVALID_HANDLE_VALUE Then
                        MsgBox("Error on CreateFile(2)")
                    End If


                    writeResult = WriteFile(hFile, lockedPtr, CInt(limg2R.Text), bytesWritten, 0)
                    If writeResult = 0 Then
                        MsgBox("Error on WriteFile(2)")
                    End If

                    closeResult = CloseHandle(hFile)
                    If closeResult = 0 Then MsgBox("Error on CloseHandle(2)")
                    unlockResult = GlobalUnlock(CInt(memh2R.Text))
                    If unlockResult = 0 AndAlso Err.LastDllError <> 0 Then MsgBox("Error on GlobalUnlock(2)")
                    freeResult = GlobalFree(CInt(memh2R.Text))
                    If freeResult <> 0 Then MsgBox("Error on GlobalFree(2)")
                End If


                ''''''''TERZA '''''''''''''''''''

                If limg3F.Text <> 0 Then
                    ' This lock can run only when the scan on this click used struct pair 3.
                    lockedPtr = GlobalLock(CInt(memh3F.Text))
                    If lockedPtr = 0 Then MsgBox("Error on GlobalLock(3)")
                    ' For example, mode 4 gives pr2memFront_3.pdf.
                    memFileName = ApplicationData & "\pr2memFront_3" & fileExt
                    hFile = CreateFile(memFileName, GENERIC_WRITE, 0, 0, CREATE_ALWAYS, FILE_ATTRIBUTE_NORMAL, 0)
                    If hFile = INVALID_HANDLE_VALUE Then MsgBox("Error on CreateFile(3)")
                    writeResult = WriteFile(hFile, lockedPtr, CInt(limg3F.Text), bytesWritten, 0)
                    If writeResult = 0 Then MsgBox("Error on WriteFile(3)")
                    closeResult = CloseHandle(hFile)
                    If closeResult = 0 Then MsgBox("Error on CloseHandle(3)")
                    unlockResult = GlobalUnlock(CInt(memh3F.Text))
                    If unlockResult = 0 AndAlso Err.LastDllError <> 0 Then MsgBox("Error on GlobalUnlock(3)")
                    freeResult = GlobalFree(CInt(memh3F.Text))
                    If freeResult <> 0 Then MsgBox("Error on GlobalFree(3)")
                End If
                If limg3R.Text <> 0 Then
                    lockedPtr = GlobalLock(CInt(memh3R.Text))
                    If lockedPtr = 0 Then MsgBox("Error on GlobalLock(3)")
                    ' For example, mode 2 gives pr2memRear_3.jpg.
                    memFileName = ApplicationData & "\pr2memRear_3" & fileExt
                    hFile = CreateFile(memFileName, GENERIC_WRITE, 0, 0, CREATE_ALWAYS, FILE_ATTRIBUTE_NORMAL, 0)
                    If hFile = INVALID_HANDLE_VALUE Then
                        MsgBox("Error on CreateFile(3)")
                    End If
                    writeResult = WriteFile(hFile, lockedPtr, CInt(limg3R.Text), bytesWritten, 0)
                    If writeResult = 0 Then
                        MsgBox("Error on WriteFile(3)")
                    End If
                    closeResult = CloseHandle(hFile)
                    If closeResult = 0 Then MsgBox("Error on CloseHandle(3)")
                    unlockResult = GlobalUnlock(CInt(memh3R.Text))
                    If unlockResult = 0 AndAlso Err.LastDllError <> 0 Then MsgBox("Error on GlobalUnlock(3)")
                    freeResult = GlobalFree(CInt(memh3R.Text))
                    If freeResult <> 0 Then MsgBox("Error on GlobalFree(3)")
                End If


                ''''''''Quarta '''''''''''''''''''

                If limg4F.Text <> 0 Then
                    ' Document 4's front copy uses the same lock, create, write, close, unlock and
                    ' free order as document 1.
                    lockedPtr = GlobalLock(CInt(memh4F.Text))
                    If lockedPtr = 0 Then MsgBox("Error on GlobalLock(4)")
                    memFileName = ApplicationData & "\pr2memFront_4" & fileExt
                    hFile = CreateFile(memFileName, GENERIC_WRITE, 0, 0, CREATE_ALWAYS, FILE_ATTRIBUTE_NORMAL, 0)
                    If hFile = INVALID_HANDLE_VALUE Then MsgBox("Error on CreateFile(4)")
                    writeResult = WriteFile(hFile, lockedPtr, CInt(limg4F.Text), bytesWritten, 0)
                    If writeResult = 0 Then MsgBox("Error on WriteFile(4)")
                    closeResult = CloseHandle(hFile)
                    If closeResult = 0 Then MsgBox("Error on CloseHandle(4)")
                    unlockResult = GlobalUnlock(CInt(memh4F.Text))
                    If unlockResult = 0 AndAlso Err.LastDllError <> 0 Then MsgBox("Error on GlobalUnlock(4)")
                    freeResult = GlobalFree(CInt(memh4F.Text))
                    If freeResult <> 0 Then MsgBox("Error on GlobalFree(4)")
                End If
                If limg4R.Text <> 0 Then
                    lockedPtr = GlobalLock(CInt(memh4R.Text))
                    If lockedPtr = 0 Then MsgBox("Error on GlobalLock(4)")
                    ' For example, mode 0 gives pr2memRear_4.bmp.
                    memFileName = ApplicationData & "\pr2memRear_4" & fileExt
                    hFile = CreateFile(memFileName, GENERIC_WRITE, 0, 0, CREATE_ALWAYS, FILE_ATTRIBUTE_NORMAL, 0)
                    If hFile = INVALID_HANDLE_VALUE Then
                        MsgBox("Error on CreateFile(4)")
                    End If
                    writeResult = WriteFile(hFile, lockedPtr, CInt(limg4R.Text), bytesWritten, 0)
                    If writeResult = 0 Then
                        MsgBox("Error on WriteFile(4)")
                    End If
                    closeResult = CloseHandle(hFile)
                    If closeResult = 0 Then MsgBox("Error on CloseHandle(4)")
                    unlockResult = GlobalUnlock(CInt(memh4R.Text))
                    If unlockResult = 0 AndAlso Err.LastDllError <> 0 Then MsgBox("Error on GlobalUnlock(4)")
                    freeResult = GlobalFree(CInt(memh4R.Text))
                    If freeResult <> 0 Then MsgBox("Error on GlobalFree(4)")
                End If

                ''''''''Quinta '''''''''''''''''''
                If limg5F.Text <> 0 Then
                    ' This block only runs when num_fin was 5 at scan time and the driver returned
                    ' a nonzero front length.
                    lockedPtr = GlobalLock(CInt(memh5F.Text))
                    If lockedPtr = 0 Then MsgBox("Error on GlobalLock(5)")
                    memFileName = ApplicationData & "\pr2memFront_5" & fileExt
                    hFile = CreateFile(memFileName, GENERIC_WRITE, 0, 0, CREATE_ALWAYS, FILE_ATTRIBUTE_NORMAL, 0)
                    If hFile = INVALID_HANDLE_VALUE Then MsgBox("Error on CreateFile(5)")
                    writeResult = WriteFile(hFile, lockedPtr, CInt(limg5F.Text), bytesWritten, 0)
                    If writeResult = 0 Then MsgBox("Error on WriteFile(5)")
                    closeResult = CloseHandle(hFile)
                    If closeResult = 0 Then MsgBox("Error on CloseHandle(5)")
                    unlockResult = GlobalUnlock(CInt(memh5F.Text))
                    If unlockResult = 0 AndAlso Err.LastDllError <> 0 Then MsgBox("Error on GlobalUnlock(5)")
                    freeResult = GlobalFree(CInt(memh5F.Text))
                    If freeResult <> 0 Then MsgBox("Error on GlobalFree(5)")
                End If
                If limg5R.Text <> 0 Then
                    lockedPtr = GlobalLock(CInt(memh5R.Text))
                    If lockedPtr = 0 Then MsgBox("Error on GlobalLock(5)")
                    ' For example, mode 4 gives pr2memRear_5.pdf.
                    memFileName = ApplicationData & "\pr2memRear_5" & fileExt
                    hFile = CreateFile(memFileName, GENERIC_WRITE, 0, 0, CREATE_ALWAYS, FILE_ATTRIBUTE_NORMAL, 0)
                    If hFile = INVALID_HANDLE_VALUE Then
                        MsgBox("Error on CreateFile(5)")
                    End If
                    writeResult = WriteFile(hFile, lockedPtr, CInt(limg5R.Text), bytesWritten, 0)
                    If writeResult = 0 Then
                        MsgBox("Error on WriteFile(5)")
                    End If
                    closeResult = CloseHandle(hFile)
                    If closeResult = 0 Then MsgBox("Error on CloseHandle(5)")
                    unlockResult = GlobalUnlock(CInt(memh5R.Text))
                    If unlockResult = 0 AndAlso Err.LastDllError <> 0 Then MsgBox("Error on GlobalUnlock(5)")
                    freeResult = GlobalFree(CInt(memh5R.Text))
                    If freeResult <> 0 Then MsgBox("Error on GlobalFree(5)")
                End If
                ''''''''Sesta '''''''''''''''''''
                If limg6F.Text <> 0 Then
                    lockedPtr = GlobalLock(CInt(memh6F.Text))
                    If lockedPtr = 0 Then MsgBox("Error on GlobalLock(6)")
                    ' For example, mode 2 gives pr2memFront_6.jpg.
                    memFileName = ApplicationData & "\pr2memFront_6" & fileExt
                    hFile = CreateFile(memFileName, GENERIC_WRITE, 0, 0, CREATE_ALWAYS, FILE_ATTRIBUTE_NORMAL, 0)
                    If hFile = INVALID_HANDLE_VALUE Then MsgBox("Error on CreateFile(6)")
                    writeResult = WriteFile(hFile, lockedPtr, CInt(limg6F.Text), bytesWritten, 0)
                    If writeResult = 0 Then MsgBox("Error on WriteFile(6)")
                    closeResult = CloseHandle(hFile)
                    If closeResult = 0 Then MsgBox("Error on CloseHandle(6)")
                    unlockResult = GlobalUnlock(CInt(memh6F.Text))
                    If unlockResult = 0 AndAlso Err.LastDllError <> 0 Then MsgBox("Error on GlobalUnlock(6)")
                    freeResult = GlobalFree(CInt(memh6F.Text))
                    If freeResult <> 0 Then MsgBox("Error on GlobalFree(6)")
                End If
                If limg6R.Text <> 0 Then
                    lockedPtr = GlobalLock(CInt(memh6R.Text))
                    If lockedPtr = 0 Then MsgBox("Error on GlobalLock(6)")
                    ' The rear file for document 6 uses the same extension as its front file,
                    ' because fileExt is set once per click.
                    memFileName = ApplicationData & "\pr2memRear_6" & fileExt
                    hFile = CreateFile(memFileName, GENERIC_WRITE, 0, 0, CREATE_ALWAYS, FILE_ATTRIBUTE_NORMAL, 0)
                    If hFile = INVALID_HANDLE_VALUE Then
                        MsgBox("Error on CreateFile(6)")
                    End If
                    writeResult = WriteFile(hFile, lockedPtr, CInt(limg6R.Text), bytesWritten, 0)
                    If writeResult = 0 Then
                        MsgBox("Error on WriteFile(6)")
                    End If
                    closeResult = CloseHandle(hFile)
                    If closeResult = 0 Then MsgBox("Error on CloseHandle(6)")
                    unlockResult = GlobalUnlock(CInt(memh6R.Text))
                    If unlockResult = 0 AndAlso Err.LastDllError <> 0 Then MsgBox("Error on GlobalUnlock(6)")
                    freeResult = GlobalFree(CInt(memh6R.Text))
                    If freeResult <> 0 Then MsgBox("Error on GlobalFree(6)")
                End If
                ''''''''Settima '''''''''''''''''''

                If limg7F.Text <> 0 Then
                    lockedPtr = GlobalLock(CInt(memh7F.Text))
                    If lockedPtr = 0 Then MsgBox("Error on GlobalLock(7)")
                    ' For example, mode 0 gives pr2memFront_7.bmp.
                    memFileName = ApplicationData & "\pr2memFront_7" & fileExt
                    hFile = CreateFile(memFileName, GENERIC_WRITE, 0, 0, CREATE_ALWAYS, FILE_ATTRIBUTE_NORMAL, 0)
                    If hFile = INVALID_HANDLE_VALUE Then MsgBox("Error on CreateFile(7)")
                    writeResult = WriteFile(hFile, lockedPtr, CInt(limg7F.Text), bytesWritten, 0)
                    If writeResult = 0 Then MsgBox("Error on WriteFile(7)")
                    closeResult = CloseHandle(hFile)
                    If closeResult = 0 Then MsgBox("Error on CloseHandle(7)")
                    unlockResult = GlobalUnlock(CInt(memh7F.Text))
                    If unlockResult = 0 AndAlso Err.LastDllError <> 0 Then MsgBox("Error on GlobalUnlock(7)")
                    freeResult = GlobalFree(CInt(memh7F.Text))
                    If freeResult <> 0 Then MsgBox("Error on GlobalFree(7)")
                End If
                If limg7R.Text <> 0 Then
                    lockedPtr = GlobalLock(CInt(memh7R.Text))
                    If lockedPtr = 0 Then MsgBox("Error on GlobalLock(7)")
                    ' For example, mode 4 gives pr2memRear_7.pdf.
                    memFileName = ApplicationData & "\pr2memRear_7" & fileExt
                    hFile = CreateFile(memFileName, GENERIC_WRITE, 0, 0, CREATE_ALWAYS, FILE_ATTRIBUTE_NORMAL, 0)
                    If hFile = INVALID_HANDLE_VALUE Then
                        MsgBox("Error on CreateFile(7)")
                    End If
                    writeResult = WriteFile(hFile, lockedPtr, CInt(limg7R.Text), bytesWritten, 0)
                    If writeResult = 0 Then
                        MsgBox("Error on WriteFile(7)")
                    End If
                    closeResult = CloseHandle(hFile)
                    If closeResult = 0 Then MsgBox("Error on CloseHandle(7)")
                    unlockResult = GlobalUnlock(CInt(memh7R.Text))
                    If unlockResult = 0 AndAlso Err.LastDllError <> 0 Then MsgBox("Error on GlobalUnlock(7)")
                    freeResult = GlobalFree(CInt(memh7R.Text))
                    If freeResult <> 0 Then MsgBox("Error on GlobalFree(7)")
                End If

                ''''''''Ottava '''''''''''''''''''

                If limg8F.Text <> 0 Then
                    lockedPtr = GlobalLock(CInt(memh8F.Text))
                    If lockedPtr = 0 Then MsgBox("Error on GlobalLock(8)")
                    ' For example, mode 2 gives pr2memFront_8.jpg.
                    memFileName = ApplicationData & "\pr2memFront_8" & fileExt
                    hFile = CreateFile(memFileName, GENERIC_WRITE, 0, 0, CREATE_ALWAYS, FILE_ATTRIBUTE_NORMAL, 0)
                    If hFile = INVALID_HANDLE_VALUE Then MsgBox("Error on CreateFile(8)")
                    writeResult = WriteFile(hFile, lockedPtr, CInt(limg8F.Text), bytesWritten, 0)
                    If writeResult = 0 Then MsgBox("Error on WriteFile(8)")
                    closeResult = CloseHandle(hFile)
                    If closeResult = 0 Then MsgBox("Error on CloseHandle(8)")
                    unlockResult = GlobalUnlock(CInt(memh8F.Text))
                    If unlockResult = 0 AndAlso Err.LastDllError <> 0 Then MsgBox("Error on GlobalUnlock(8)")
                    freeResult = GlobalFree(CInt(memh8F.Text))
                    If freeResult <> 0 Then MsgBox("Error on GlobalFree(8)")
                End If
                If limg8R.Text <> 0 Then
                    lockedPtr = GlobalLock(CInt(memh8R.Text))
                    If lockedPtr = 0 Then MsgBox("Error on GlobalLock(8)")
                    ' For example, mode 0 gives pr2memRear_8.bmp.
                    memFileName = ApplicationData & "\pr2memRear_8" & fileExt
                    hFile = CreateFile(memFileName, GENERIC_WRITE, 0, 0, CREATE_ALWAYS, FILE_ATTRIBUTE_NORMAL, 0)
                    If hFile = INVALID_HANDLE_VALUE Then
                        MsgBox("Error on CreateFile(8)")
                    End If
                    writeResult = WriteFile(hFile, lockedPtr, CInt(limg8R.Text), bytesWritten, 0)
                    If writeResult = 0 Then
                        MsgBox("Error on WriteFile(8)")
                    End If
                    closeResult = CloseHandle(hFile)
                    If closeResult = 0 Then MsgBox("Error on CloseHandle(8)")
                    unlockResult = GlobalUnlock(CInt(memh8R.Text))
                    If unlockResult = 0 AndAlso Err.LastDllError <> 0 Then MsgBox("Error on GlobalUnlock(8)")
                    freeResult = GlobalFree(CInt(memh8R.Text))
                    If freeResult <> 0 Then MsgBox("Error on GlobalFree(8)")
                End If

                ''''''''Nona '''''''''''''''''''

                If limg9F.Text <> 0 Then
                    lockedPtr = GlobalLock(CInt(memh9F.Text))
                    If lockedPtr = 0 Then MsgBox("Error on GlobalLock(9)")
                    ' For example, mode 4 gives pr2memFront_9.pdf.
                    memFileName = ApplicationData & "\pr2memFront_9" & fileExt
                    hFile = CreateFile(memFileName, GENERIC_WRITE, 0, 0, CREATE_ALWAYS, FILE_ATTRIBUTE_NORMAL, 0)
                    If hFile = INVALID_HANDLE_VALUE Then MsgBox("Error on CreateFile(9)")
                    writeResult = WriteFile(hFile, lockedPtr, CInt(limg9F.Text), bytesWritten, 0)
                    If writeResult = 0 Then MsgBox("Error on WriteFile(9)")
                    closeResult = CloseHandle(hFile)
                    If closeResult = 0 Then MsgBox("Error on CloseHandle(9)")
                    unlockResult = GlobalUnlock(CInt(memh9F.Text))
                    If unlockResult = 0 AndAlso Err.LastDllError <> 0 Then MsgBox("Error on GlobalUnlock(9)")
                    freeResult = GlobalFree(CInt(memh9F.Text))
                    If freeResult <> 0 Then MsgBox("Error on GlobalFree(9)")
                End If
                ' This is the last of the eighteen copy tests. Only one struct pair was scanned on
                ' this click, so at most one front file and one rear file are written in total.
                If limg9R.Text <> 0 Then
                    lockedPtr = GlobalLock(CInt(memh9R.Text))
                    If lockedPtr = 0 Then MsgBox("Error on GlobalLock(9)")
                    memFileName = ApplicationData & "\pr2memRear_9" & fileExt
                    hFile = CreateFile(memFileName, GENERIC_WRITE, 0, 0, CREATE_ALWAYS, FILE_ATTRIBUTE_NORMAL, 0)
                    If hFile = INVALID_HANDLE_VALUE Then
                        MsgBox("Error on CreateFile(9)")
                    End If
                    writeResult = WriteFile(hFile, lockedPtr, CInt(limg9R.Text), bytesWritten, 0)
                    If writeResult = 0 Then
                        MsgBox("Error on WriteFile(9)")
                    End If
                    closeResult = CloseHandle(hFile)
                    If closeResult = 0 Then MsgBox("Error on CloseHandle(9)")
                    unlockResult = GlobalUnlock(CInt(memh9R.Text))
                    If unlockResult = 0 AndAlso Err.LastDllError <> 0 Then MsgBox("Error on GlobalUnlock(9)")
                    ' After this free the handler ends. The memh9R box still shows the old handle
                    ' number until the next click clears it.
                    freeResult = GlobalFree(CInt(memh9R.Text))
                    If freeResult <> 0 Then MsgBox("Error on GlobalFree(9)")
                End If
            End If

        End If

    End Sub
End Class
