' Loads acquired document images into the per-side picture boxes, drives a preview scan, sends the
' print job chosen by the selected print tab to the device over the channel cha, and chains a
' print pass into a scan. LoadAcqImg keeps the bitmap store AcqImgLoad, the thumbnail array
' AcqDocsThumbs, AcqDocsCount and the per-side scale values fScale and fScaleMin in step with one
' another. The click handlers share two conventions: a non-default form cursor means an operation
' is already running, so a new click is ignored, and every failed printer call ends the handler
' after resetting the status text and cursor. cmdPrintScan_Click clears the shared cmdPrintFailed
' flag, then calls cmdPrint_Click with itself as sender, which limits printing to a single pass
' with no paper output. It reads the flag afterwards to decide whether to scan.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class frmStart
    Inherits System.Windows.Forms.Form

    '===========================================================================
    ' ACquisition variables declaration
    '===========================================================================

    '------------------------------------------------------
    ' DEVICE MODE
    '       Ogni volta che vado a toccare tale variabile
    ' devo vedere tutti i punti del pgm in cui compare tale
    ' variabile e fare le modifiche a seconda
    ' delle diverse richieste che mi sono fatto a mente
    '------------------------------------------------------

    '------------------------------------------------------
    ' Variables used for zoom management
    '------------------------------------------------------

    '------------------------------------------------------
    ' Variables used for printing  management
    '------------------------------------------------------
    '                                                        during job printing
    '------------------------------------------------------
    ' Variables used for ZB indication
    '------------------------------------------------------

    Private Sub LoadAcqImg(ByVal DocIdx As Integer, ByVal DocSide As Short, ByVal AcqImgFilePath As String)
        ' Every load first hides the ZB rectangle, goes back to selection zoom and sets the cross
        ' cursor, so a zoom or indication state left over from the previous image never carries
        ' over.
        ZBRect(DocSide).Visible = False
        ZoomMode = ZOOM_MODE.ZoomSel
        picAcqImg.Item(DocSide).Cursor = Cursors.Cross
        ' An empty path loads nothing, and the slot's current content (possibly Nothing) decides
        ' below whether the picture box is shown or hidden.
        If AcqImgFilePath <> "" Then

            ' Reloading a slot that already holds a bitmap disposes it first. If DocIdx is at or
            ' beyond the last thumbnail index, the last thumbnail is also removed and the count
            ' shrinks, so the check further down adds a fresh one. Example: AcqDocsCount 3 and
            ' DocIdx 2 remove thumb 2 and set the count to 2, then 2+1 > 2 re-adds it.
            If AcqImgLoad(DocSide, DocIdx) IsNot Nothing Then
                AcqImgLoad(DocSide, DocIdx).Dispose()
                AcqImgLoad(DocSide, DocIdx) = Nothing
                If DocIdx >= AcqDocsCount - 1 Then
                    pnlThumbs.Controls.Remove(AcqDocsThumbs(AcqDocsCount - 1))
                    AcqDocsThumbs(AcqDocsCount - 1).Dispose()
                    AcqDocsCount -= 1
                    ' ReDim Preserve to AcqDocsCount - 1 keeps the array length equal to the
                    ' count, and a count of 0 leaves an empty array.
                    ReDim Preserve AcqDocsThumbs(AcqDocsCount - 1)
                End If
            End If

            AcqImgLoad(DocSide, DocIdx) = CType(System.Drawing.Image.FromFile(AcqImgFilePath), Bitmap)
            ' libgdiplus (Mono) gives BMP files 0 dpi; as on Windows, the dpi comes from the file's
            ' header (pixels per metre at byte 38), or is 96 where the header holds none.
            If AcqImgLoad(DocSide, DocIdx).HorizontalResolution = 0 Then
                Using Hdr As New IO.BinaryReader(IO.File.OpenRead(AcqImgFilePath))
                    Hdr.BaseStream.Position = 38
                    ' BinaryReader reads little-endian values, as the BMP header stores them, and
                    ' the horizontal value comes before the vertical one.
                    Dim PpmX As Integer = Hdr.ReadInt32(), PpmY As Integer = Hdr.ReadInt32()
                    ' Pixels per metre times 0.0254 gives dots per inch. For example, 3780 becomes
                    ' about 96.0 dpi, and a zero or negative value falls back to 96.
                    AcqImgLoad(DocSide, DocIdx).SetResolution(If(PpmX > 0, PpmX * 0.0254!, 96), If(PpmY > 0, PpmY * 0.0254!, 96))
                End Using
            End If
        End If
        ' A failed or skipped load leaves Process and Save disabled and the picture hidden, so
        ' those commands never act on a missing image.
        If AcqImgLoad(DocSide, DocIdx) Is Nothing Then
            cmdProcess.Enabled = False
            cmdSave.Enabled = False
            picAcqImg.Item(DocSide).Visible = False
        Else
            ' A thumbnail is added only when DocIdx is past the current count, so reloading an
            ' existing document keeps its thumbnail.
            If DocIdx + 1 > AcqDocsCount Then
                AddThumb(AcqImgLoad(DocSide, DocIdx))
            End If
            Dim SX As Single, SY As Single
            ' The scale is the smaller of the width and height ratios, so the whole image fits in
            ' the tab. Example: tab 800x600 and image 1600x1000 give SX 0.5 and SY 0.6, so fScale
            ' is 0.5 and the picture is 800x500.
            SX = tsImgAcq.TabPages.Item(DocSide).Width / AcqImgLoad(DocSide, DocIdx).Width
            SY = tsImgAcq.TabPages.Item(DocSide).Height / AcqImgLoad(DocSide, DocIdx).Height
            fScale(DocSide) = VB.IIf(SX < SY, SX, SY)
            ' Scale is capped at 1, so small images are never enlarged, and fScaleMin records the
            ' fit scale as the lower bound for zooming out.
            If fScale(DocSide) > 1 Then
                fScale(DocSide) = 1
                fScaleMin(DocSide) = 1
            Else
                fScaleMin(DocSide) = fScale(DocSide)
            End If
            picAcqImg.Item(DocSide).Width = AcqImgLoad(DocSide, DocIdx).Width * fScale(DocSide)
            picAcqImg.Item(DocSide).Height = AcqImgLoad(DocSide, DocIdx).Height * fScale(DocSide)
            ' Centering uses the space left over: in the 800x500 example, Top is (600-500)/2 = 50
            ' and Left is 0. A picture larger than the tab is pinned at 0.
            picAcqImg.Item(DocSide).Top = VB.IIf(tsImgAcq.TabPages.Item(DocSide).Height > picAcqImg(DocSide).Height, (tsImgAcq.TabPages.Item(DocSide).Height - picAcqImg(DocSide).Height) / 2, 0)
            picAcqImg.Item(DocSide).Left = VB.IIf(tsImgAcq.TabPages.Item(DocSide).Width > picAcqImg(DocSide).Width, (tsImgAcq.TabPages.Item(DocSide).Width - picAcqImg(DocSide).Width) / 2, 0)
            picAcqImg.Item(DocSide).Image = AcqImgLoad(DocSide, DocIdx)
            picAcqImg.Item(DocSide).Visible = True
            picAcqImg.Item(DocSide).Refresh()
            cmdProcess.Enabled = True
            cmdSave.Enabled = True
        End If
    End Sub
    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		' OK applies pending changes only when Apply is enabled, then always takes the same exit
		' path as Cancel.
		If cmdApply.Enabled Then cmdApply_Click(cmdApply, New System.EventArgs())
		cmdCancel_Click(cmdCancel, New System.EventArgs())
	End Sub
	Private Sub cmdOK1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK1.Click
		' Same apply-then-cancel sequence for the second set of buttons.
		If cmdApply1.Enabled Then cmdApply1_Click(cmdApply1, New System.EventArgs())
		cmdCancel1_Click(cmdCancel1, New System.EventArgs())
	End Sub
    Private Sub cmdPreview_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPreview.Click
        Dim rc As Short
        ' A non-default cursor means another operation is running, so the click does nothing.
        If Me.Cursor = Cursors.Default Then

            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            ' The print settings are sent before scanning, and a communication error aborts before
            ' the scan starts.
            rc = PrtSet(cha, set1)
            If CheckCommErr(rc) Then
                Me.Cursor = System.Windows.Forms.Cursors.Default
                Exit Sub
            End If

            ' The preview flag is raised only for the duration of DoScan and is lowered
            ' afterwards, so only this scan sees it set.
            Variabili.b_Preview_Image = True
            ' With the ADF form enabled the scan runs with ADFModeDisabled, otherwise with
            ' ADFModeIgnore, and both use ADFLoopInside.
            If frmADF.Enabled Then
                DoScan(ADF_MODE.ADFModeDisabled, ADF_LOOP.ADFLoopInside)
            Else
                DoScan(ADF_MODE.ADFModeIgnore, ADF_LOOP.ADFLoopInside)
            End If
            Variabili.b_Preview_Image = False
            ' If the scan requested application close, the handler returns without refreshing the
            ' info panel.
            If Variabili.Close_Application Then
                Me.Cursor = System.Windows.Forms.Cursors.Default
                Exit Sub
            End If

            InfoUpdate(ActiveModeIdx)
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End If
    End Sub

	'******************************************************************************
	' Function Name:      cmdPrint_Click (sub)
    ' 	Inputs:
    ' 			NONE
    'Return Value:
    '			NONE
    'Date Written:
    '			2000-09-20
    'Purpose:
    '			Manages the printing operation.
	'******************************************************************************
    Private Sub cmdPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrint.Click
        Dim Stream As System.IO.StreamReader
        Dim itmp As Short
        Dim i As Integer
        Dim PrintStr As String
        Dim r As Integer
        Dim rc As Short
        Dim PrintFileName As String
        Dim PrintedChars As Short
        Dim BCTypeStr As String
        Dim BCStr As String
        Dim adfStatus As Integer

        ' Same busy guard as preview; cmdPrintScan_Click bypasses no part of it, so it also needs
        ' the default cursor.
        If Me.Cursor = Cursors.Default Then

            Me.Cursor = Cursors.WaitCursor
            sbStart.Items("sbREPLY").Text = ""
            sbStart.Items("sbINFO").Text = "Starting..."
            sbStart.Refresh()

            'Before starting to print, MUST set the following values with PrtSet
            rc = PrtSet(cha, set1)
            ' Every failure exit sets cmdPrintFailed to True. This handler never sets it back to
            ' False, so only a caller that clears it first, as cmdPrintScan_Click does, can read
            ' it as the result of this run.
            If CheckCommErr(rc) Then
                cmdPrintFailed = True
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' When called from cmdPrintScan the ADF and sorter setup is skipped, because that
            ' caller has already reset the ADF itself.
            If eventSender IsNot cmdPrintScan Then

                Select Case tsDocPrint.SelectedTab.Tag
                    Case "CHRONOPOST"   'No ADF use for CHORONOPOST
                        If frmADF.Enabled Then
                            ' For CHRONOPOST the ADF is reset and its status read back; if it
                            ' still reports enabled, or the status read fails, the job is refused.
                            PrtADF(cha, DOC_FEEDER_TYPE.ADF_RESET) 'Disable ADF for printing...
                            rc = PrtGetADFStatus(cha, adfStatus)
                            ' CheckCommErr returns nonzero on error, and the code uses it both as
                            ' a Boolean and compared with 0.
                            If CheckCommErr(rc) = 0 Then
                                If adfStatus = ADF_Enabled Then
                                    sbStart.Items("sbINFO").Text = "Task not manageable with ADF"
                                    sbStart.Refresh()
                                    cmdPrintFailed = True
                                    Me.Cursor = Cursors.Default
                                    Exit Sub
                                End If
                            Else
                                cmdPrintFailed = True
                                sbStart.Items("sbINFO").Text = ""
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            End If
                        End If
                    Case Else
                        ' The INI ADF key defaults to 0, meaning the ADF is off. SORTER defaults
                        ' to 1. An INI value of 1 sends SET_Sorter1 to PrtSetSorter, and any other
                        ' value sends SET_Sorter2.
                        If GetPrivateProfileInt("SETTINGS", "ADF", 0, MyPath & My.Application.Info.AssemblyName & ".INI") = 1 Then
                            Call PrtADF(cha, DOC_FEEDER_TYPE.ADF_SET)
                            If GetPrivateProfileInt("SETTINGS", "SORTER", 1, MyPath & My.Application.Info.AssemblyName & ".INI") = 1 Then
                                Call PrtSetSorter(cha, SET_Sorter1)
                            Else
                                Call PrtSetSorter(cha, SET_Sorter2)
                            End If
                        Else
                            Call PrtADF(cha, DOC_FEEDER_TYPE.ADF_RESET)
                        End If
                End Select
            End If

            ' The loop repeats the whole selected job only for the Print button with the ADF
            ' enabled, while PrtTestDoc succeeds and reports a nonzero PrintedChars. Any other
            ' outcome, including Print and Scan mode, ends after one pass.
            Do
       
                Select Case tsDocPrint.SelectedTab.Tag
                    Case "CHRONOPOST"
                        sbStart.Items("sbINFO").Text = "Printing..."
                        sbStart.Refresh()
                        rc = PrtPrintMacro(cha, 256)
                        If CheckCommErr(rc) Then
                            cmdPrintFailed = True
                            sbStart.Items("sbINFO").Text = ""
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If

                        If eventSender Is cmdPrint Then 'Don't output paper when we are in Print and Scan mode
                            rc = PrtOutput(cha, FRONT_SLOT) 'always front output
                            '5th, sept 2000 it seems that the PrtOutput is unuseful, but...
                            '...no effect with simple document!!
                            CheckCommErr(rc)
                        End If
                        sbStart.Items("sbINFO").Text = ""

                    Case "ECMA", "CREDIT", "STATEMENT"
                        Select Case tsDocPrint.SelectedTab.Tag
                            Case "ECMA"
                                ' The text for the ECMA, CREDIT and STATEMENT tabs comes from
                                ' fixed file names in the application folder.
                                PrintFileName = MyPath & "Ecma.txt"
                            Case "CREDIT"
                                PrintFileName = MyPath & "Credit Transfer.txt"
                            Case "STATEMENT"
                                PrintFileName = MyPath & "Statement.txt"
                        End Select

                        ' Any exception while opening the reader shows the message, marks the
                        ' print as failed and ends the handler.
                        Try
                            Stream = New System.IO.StreamReader(PrintFileName)
                        Catch
                            PrintStr = PrintFileName & ": file not found or empty."
                            PublicFunc.ShowMsg(PrintStr, Me, MsgBoxStyle.OkOnly)
                            cmdPrintFailed = True
                            sbStart.Items("sbINFO").Text = ""
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End Try

                        'Handling the text file like a sequential file...
                        PrintStr = Stream.ReadToEnd()
                        ' The whole file goes to the printer in one PrtWrite, with its length
                        ' taken from Len of the string.
                        Stream.Close()

                        sbStart.Items("sbINFO").Text = "Printing..."
                        sbStart.Refresh()
                        rc = PrtWrite(cha, PrintStr, Len(PrintStr))
                        ' The checked result is kept in the shared Pr2E_Scan.rc, which both the
                        ' trace line and the abort test read.
                        Pr2E_Scan.rc = CheckCommErr(rc)

                        ' Tracing happens only when FInfo.Trace is 1, and each entry is appended
                        ' to the same .dbg file.
                        If FInfo.Trace = 1 Then
                            Trace_Msg = " " & vbCrLf
                            Trace_Msg = Trace_Msg & "- PRTWRITE Function exit with value = "
                            Trace_Msg = Trace_Msg & Val(CStr(Pr2E_Scan.rc)) & vbCrLf
                            Write_TraceFile("Pr2E_Demo_TraceFile.dbg", Trace_Msg)
                        End If
                        If Pr2E_Scan.rc Then
                            cmdPrintFailed = True
                            sbStart.Items("sbINFO").Text = ""
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If

                        If eventSender Is cmdPrint Then 'Don't output paper when we are in Print and Scan mode
                            Dim OrrIn As Integer
                            'check the document sensor (if there is a document)
                            OrrIn = 1 'default if error
                            r = PrtGetADFStatus(cha, adfStatus)
                            If r = 0 And adfStatus = ADF_Enabled Then
                                OrrIn = 7
                            End If
                            rc = PrtOutput(cha, OrrIn) 'auto select output
                            CheckCommErr(rc)
                        End If
                        sbStart.Items("sbINFO").Text = ""


                    Case "CARD"
                        sbStart.Items("sbINFO").Text = "Printing..."
                        sbStart.Refresh()
                        ' Each of the eight name boxes is sent as its own line ending in cr and
                        ' lf. The first failing write aborts, and lines already sent stay sent.
                        For itmp = 1 To 8
                            PrintStr = Txt_Name(itmp).Text & cr & lf
                            r = Len(PrintStr)
                            rc = PrtWrite(cha, PrintStr, r)
                            Pr2E_Scan.rc = CheckCommErr(rc)
                            If FInfo.Trace = 1 Then
                                Trace_Msg = " " & vbCrLf
                                Trace_Msg = Trace_Msg & "- PRTWRITE (Card) Function exit with value = "
                                Trace_Msg = Trace_Msg & Val(CStr(Pr2E_Scan.rc)) & vbCrLf
                                Write_TraceFile("Pr2E_Demo_TraceFile.dbg", Trace_Msg)
                            End If
                            If Pr2E_Scan.rc Then
                                cmdPrintFailed = True
                                sbStart.Items("sbINFO").Text = ""
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            End If
                        Next itmp
                        If eventSender Is cmdPrint Then 'Don't output paper when we are in Print and Scan mode
                            'check the document sensor (if there is a document)
                            Dim OrrIn As Integer
                            OrrIn = 1 'default if error
                            r = PrtGetADFStatus(cha, adfStatus)
                            If r = 0 And adfStatus = ADF_Enabled Then
                                OrrIn = 7
                            End If
                            rc = PrtOutput(cha, OrrIn) 'auto select output
                            CheckCommErr(rc)
                        End If
                        sbStart.Items("sbINFO").Text = ""

                    Case "BARCODE"
                        ' Bar height and width come from the up-down controls; ba is set only from
                        ' the bar-line check box.
                        barwr.he = udBCHeight.Value
                        barwr.wi = udBCWidth.Value

                        If chkBarline.CheckState Then
                            barwr.ba = 1 '(only for Code 39)
                        Else
                            barwr.ba = 0
                        End If

                        ' GetPrivateProfileString fills the 32-NUL buffer and returns the number
                        ' of characters copied, which Left uses to trim. With the default, it
                        ' returns 6, giving "CODE39".
                        BCTypeStr = StrDup(32, Chr(0))
                        r = Len(BCTypeStr)
                        i = GetPrivateProfileString("DOC_PRINT", "BC_TYPE", "CODE39", BCTypeStr, r, MyPath & My.Application.Info.AssemblyName & ".INI")
                        BCTypeStr = VB.Left(BCTypeStr, i)
                        ' An INI value matching none of these cases leaves barwr.ty unchanged and
                        ' assigns no BCStr here.
                        Select Case BCTypeStr
                            Case "UPCA"
                                barwr.ty = 1
                                ' Each type has its own default sample, used only when the bar
                                ' code text box is empty.
                                BCStr = GetBCString("012345678901")
                            Case "UPCE"
                                barwr.ty = 2
                                BCStr = GetBCString("01234567")
                            Case "EAN13"
                                barwr.ty = 4
                                BCStr = GetBCString("0123456789012")
                            Case "CODE39"
                                barwr.ty = 5
                                BCStr = GetBCString("01234567899876543210")
                            Case "CODABAR"
                                barwr.ty = 6 'codabar (Inglese)
                                BCStr = GetBCString("01234567899876543210")
                            Case "INTERLEAVED"
                                barwr.ty = 7
                                BCStr = GetBCString("01234567899876543210")
                            Case "INDUSTRIAL"
                                barwr.ty = 8
                                BCStr = GetBCString("01234567899876543210")
                            Case "EAN8"
                                barwr.ty = 3
                                BCStr = GetBCString("01234567")
                            Case "CODE128"
                                barwr.ty = 9
                                ' The same buffer is reused to read the CODE128 character set. The
                                ' chosen set puts one leading character before the data, and an
                                ' unmatched set adds none, since concatenating Nothing yields just
                                ' the data.
                                BCTypeStr = StrDup(32, Chr(0))
                                r = Len(BCTypeStr)
                                i = GetPrivateProfileString("DOC_PRINT", "CODE128_CHARSET", "CODE128A", BCTypeStr, r, MyPath & My.Application.Info.AssemblyName & ".INI")
                                BCTypeStr = VB.Left(BCTypeStr, i)
                                Select Case BCTypeStr
                                    Case "CODE128A"
                                        BCStr = Chr(135)
                                    Case "CODE128B"
                                        BCStr = Chr(136)
                                    Case "CODE128C"
                                        BCStr = Chr(137)
                                End Select
                                BCStr = BCStr & GetBCString("01234567899876543210")
                        End Select

                        ' Positioning, then BarSetWr, then BarWrite must succeed in this order,
                        ' and each failure aborts before the next call.
                        rc = PrtPositionV(cha, 76, udfrmPrintingLine.Value)
                        If CheckCommErr(rc) Then
                            cmdPrintFailed = True
                            sbStart.Items("sbINFO").Text = ""
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If
                        rc = PrtPosMetricH(cha, 76, 100)
                        If CheckCommErr(rc) Then
                            cmdPrintFailed = True
                            sbStart.Items("sbINFO").Text = ""
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If
                        rc = BarSetWr(cha, barwr)
                        If CheckCommErr(rc) Then
                            cmdPrintFailed = True
                            sbStart.Items("sbINFO").Text = ""
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If
                        sbStart.Items("sbINFO").Text = "Printing..."
                        sbStart.Refresh()
                        rc = BarWrite(cha, BCStr)
                        If CheckCommErr(rc) Then
                            sbStart.Items("sbINFO").Text = ""
                            cmdPrintFailed = True
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If
                        sbStart.Items("sbINFO").Text = ""
                        If FInfo.Trace = 1 Then
                            Trace_Msg = "- BARWRITE Function exit with value = "
                            Trace_Msg = Trace_Msg & Val(CStr(rc)) & vbCrLf
                            Write_TraceFile("Pr2E_Demo_TraceFile.dbg", Trace_Msg)
                        End If
                        If eventSender Is cmdPrint Then 'Don't output paper when we are in Print and Scan mode
                            'check the document sensor (if there is a document)
                            Dim OrrIn As Integer
                            OrrIn = 1 'default if error
                            r = PrtGetADFStatus(cha, adfStatus)
                            If r = 0 And adfStatus = ADF_Enabled Then
                                OrrIn = 7
                            End If
                            rc = PrtOutput(cha, OrrIn) 'auto select output
                            CheckCommErr(rc)
                        End If
                End Select

                ' Continuing needs four things to hold in turn: the Print button as sender, a
                ' successful ADF status read, the ADF enabled, and a successful PrtTestDoc with a
                ' nonzero PrintedChars.
                If eventSender Is cmdPrint Then 'Don't output paper when we are in Print and Scan mode
                    If PrtGetADFStatus(cha, adfStatus) = 0 Then
                        If adfStatus = ADF_Enabled Then 'ADF Mode Enabled
                            If PrtTestDoc(cha, PrintedChars) = 0 Then
                                If PrintedChars = 0 Then 'whole document printed, so it's the end of printing
                                    Exit Do
                                End If
                            Else
                                Exit Do
                            End If
                        Else
                            Exit Do
                        End If
                    Else
                        Exit Do
                    End If
                Else
                    Exit Do
                End If
            Loop
            ' The cursor is restored only on the normal path; every early exit restores it itself.
            Me.Cursor = Cursors.Default

        End If
    End Sub
    ''' <summary>
    ''' Shows the default in the text box when it is empty, so the printed value and the displayed
    ''' one match. The argument is only read.
    ''' </summary>
    Private Function GetBCString(ByRef BCDefString As String) As String

        ' Len of an empty text is 0, so only a completely empty box is replaced; spaces are kept.
        If Len(txtBCString.Text) <= 0 Then
            txtBCString.Text = BCDefString
        End If
        GetBCString = txtBCString.Text

    End Function
    ''' <summary>
    ''' Bytes per scan line padded to a 32-bit boundary. Example: width 100 at depth 1 gives 131,
    ''' masked to 128 bits, so 16 bytes; width 10 at depth 24 gives 271, masked to 256 bits, so 32
    ''' bytes.
    ''' </summary>
    Private Function AlignScan(ByVal inWidth As Integer, ByVal inDepth As Short) As Integer
        AlignScan = (((inWidth * inDepth + 31) And &HFFFFFFE0) \ &H8)
    End Function

    '******************************************************************************
    ' Function Name:      cmdPrintScan_Click (sub)
    ' 	Inputs:
    ' 			NONE
    'Return Value:
    '			NONE
    'Date Written:
    '			2000-09-21
    'Purpose:
    '			Runs the printing and then the scanning..
    '******************************************************************************
    Private Sub cmdPrintScan_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrintScan.Click
        Dim adfStatus As Integer
        Dim PrintedChars As Short
        Dim rc As Short
        ' Print and Scan refuses to run when the ADF form is enabled and the device still reports
        ' the ADF enabled after a reset, or when the status cannot be read.
        If frmADF.Enabled Then
            Call PrtADF(cha, DOC_FEEDER_TYPE.ADF_RESET) 'Disable ADF for printing...
            rc = PrtGetADFStatus(cha, adfStatus)
            If CheckCommErr(rc) = 0 Then
                If adfStatus = ADF_Enabled Then
                    sbStart.Items("sbINFO").Text = "Task not manageable with ADF"
                    sbStart.Refresh()
                    Exit Sub
                End If
            Else
                sbStart.Items("sbINFO").Text = ""
                Exit Sub
            End If
        End If
        ' The flag is cleared here so that only failures in this print call can set it.
        cmdPrintFailed = False
        ' Passing cmdPrintScan as sender makes cmdPrint_Click skip ADF setup and paper output and
        ' run a single pass.
        cmdPrint_Click(cmdPrintScan, New System.EventArgs())
        If Not cmdPrintFailed Then
            ' The return code of PrtTestDoc is not checked; only a nonzero PrintedChars leads to
            ' clearing the documents and starting the scan.
            PrtTestDoc(cha, PrintedChars)
            If PrintedChars Then
                ClearDocs()
                cmdScan_Click(cmdPrintScan, New System.EventArgs())
            End If
        End If
    End Sub


End Class
