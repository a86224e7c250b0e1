' Drives a passbook printer and scanner from a Windows form. It crops a saved bitmap through the
' EasyView library, resets the printer settings, and reads and rewrites a magnetic-stripe counter.
' It then prints a line at a height taken from that counter. It also saves the active acquired
' image, optionally cropped, starts scans and clears acquired documents. The handlers share the
' channel cha, the settings record set1, the return code rc and the per-tab, per-document image
' array AcqImgLoad. The printer handlers apply set1 with PrtSet before moving paper, and treat a
' non-default cursor as a busy flag so clicks during a run are ignored.
#Region "Imports"

Imports System.Drawing.Imaging
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

#End Region

Partial Friend Class frmStart
    Inherits System.Windows.Forms.Form

    'Scanning variables

#Region "Windows Forms Designer"

#End Region


    ''' <summary>
    ''' Runs a chain of EasyView calls (init, create, license key, open, crop, rename, compression
    ''' mode, save), each one only if the previous returned 0, so errCode ends as the first failure
    ''' or 0. The cropped image is saved back to the path it was opened from. The status text,
    ''' Destroy and Free run whatever the outcome.
    ''' </summary>
    Private Sub BmpCrop(ByVal FilePath As String)
        Dim errCode As Integer
        Dim info As String
        Dim hnd As Integer
        Dim hndThis As Integer
        Dim command As String
        Dim value As String
        Dim Default_Value As Integer
        Dim app_name As String

        sbStart.Items("sbINFO").Text = "Cropping..."
        sbStart.Refresh()

        errCode = EasyView_Init(0)

        If errCode = 0 Then
            hnd = EasyView_Create()
            If hnd <> 0 Then
                hndThis = hnd
                command = "SETKEY2=<LICENSE_KEY>"
                errCode = EasyView_Process(hndThis, command)
                If errCode = 0 Then
                    errCode = EasyView_Open(hnd, FilePath)
                    If errCode = 0 Then
                        command = "SCAN_SETTINGS"
                        value = "CROP_VALUE"
                        Default_Value = 550
                        ' The crop value comes from the SCAN_SETTINGS section of "<assembly
                        ' name>.INI" under MyPath. GetPrivateProfileInt returns the 550 default
                        ' when the file or key is missing.
                        app_name = MyPath & My.Application.Info.AssemblyName & ".INI"
                        Default_Value = GetPrivateProfileInt(command, value, 550, app_name)
                        errCode = EasyView_Crop(hnd, Default_Value)
                        If errCode = 0 Then
                            errCode = EasyView_SetImageName(hnd, FilePath)
                            If errCode = 0 Then
                                errCode = EasyView_SetCompMode(hnd, -10)
                                If errCode = 0 Then
                                    errCode = EasyView_Save(hnd)
                                    If errCode = 0 Then

                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If

        info = New String(vbNullChar, 256)
        Call EasyView_GetErrorString(hnd, errCode, info, Len(info))

        info = info.Substring(0, info.IndexOf(Chr(0)))

        sbINFO.Text = info
        sbStart.Refresh()

        errCode = EasyView_Destroy(hnd)

        errCode = EasyView_Free()

    End Sub


    ''' <summary>
    ''' Sends an escape sequence made of two Esc-prefixed letters and resets the driver. It then
    ''' rebuilds set1 from fixed values and applies it with PrtSet, so later PrtSet(cha, set1) calls
    ''' in the handlers reuse these values.
    ''' </summary>
    Private Sub Printer_Reset()

        chars = EscChar + "l" + EscChar + "O"
        rc = DrvEscape2(cha, chars, -1, 0, esc)
        rc = DrvReset(cha)
        set1.doc = 64
        set1.CPI = 60
        set1.qua = 0
        set1.lpi = 0
        set1.line = 140
        ' The only setting that depends on the printer model is the step value: 70 for PR50TYPE,
        ' 43 for every other type.
        If PrType = PR_TYPE.PR50TYPE Then
            set1.step_Renamed = 70
        Else
            set1.step_Renamed = 43
        End If
        set1.mar = 0
        set1.inp = 1
        set1.out = 1
        rc = PrtSet(cha, set1)

    End Sub


    ''' <summary>
    ''' Prints one line on a passbook without touching the stripe. The arguments arrive as text-box
    ''' strings and are converted by late-bound arithmetic. Every path, failed positioning included,
    ''' ends by ejecting through the front slot.
    ''' </summary>
    Private Sub Fun_Write_Passbook(ByRef Top_Measure As Object, ByRef LineHeight_Measure As Object, ByRef Line_Number As Object, ByRef Pass_Width_Measure As Object, ByRef Passbook_string As Object)
        Dim Length_passbook As Double
        Dim Convert_String As String


        sbStart.Items("sbINFO").Text = "Waiting..."
        sbStart.Refresh()


        rc = PrtPosMetricV(cha, 76, Top_Measure * 10 + LineHeight_Measure * 10 * Line_Number)
        If rc Then
            sbStart.Items("sbINFO").Text = ""
            sbStart.Items("sbREPLY").Text = Demo_Getrc(rc)
            rc = PrtOutput(cha, FRONT_SLOT)     'output form feed
        Else

            rc = PrtPosMetricH(cha, 76, 35)
            If rc Then
                sbStart.Items("sbINFO").Text = ""
                sbStart.Items("sbREPLY").Text = Demo_Getrc(rc)
                rc = PrtOutput(cha, FRONT_SLOT)     'output form feed
            Else

                '****************************************************** Write ******************************************************
                '*******************************************************************************************************************
                Length_passbook = Pass_Width_Measure / 2.54
                ' The width is divided by 2.54 and reduced by 2 to get the line's character limit.
                ' Example: width 127 gives 50 - 2 = 48 characters. Mid rounds this Double to a
                ' whole count.
                Length_passbook = Length_passbook - 2

                Convert_String = Passbook_string
                Convert_String = Mid(Convert_String, 1, Length_passbook)
                ' The CRLF is appended, so the length sent is the trimmed text length plus 2.
                rc = PrtWrite(cha, (Convert_String + vbCrLf), Len(Convert_String) + 2)
                sbStart.Items("sbREPLY").Text = Demo_Getrc(rc)
                sbStart.Items("sbINFO").Text = ""
                rc = PrtOutput(cha, FRONT_SLOT)     'output form feed
            End If


        End If


    End Sub

    ''' <summary>
    ''' Clears all acquired documents first, so the process run that follows starts from an empty
    ''' thumbnail list.
    ''' </summary>
    Private Sub cmdProcessMICR_REC_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdProcessMICR_REC.Click
        Call ClearDocs()
        Call cmdProcess_Click(cmdProcess, New System.EventArgs())
    End Sub

    ''' <summary>
    ''' Feeds a passbook, reads its stripe counter and writes the counter back incremented. It logs
    ''' the written value, prints the text-box line at a height set by the counter, and ejects. Each
    ''' failure after the read ejects the book and restores the cursor before leaving.
    ''' </summary>
    Private Sub cmdRun_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRun.Click
        Dim adfStatus As Integer
        Dim ValoreLetto As String
        Dim Ch_Read As String
        Dim CharSequence As Short
        Dim n As Short
        Dim appo As Short
        Dim NumCar As Short
        Dim appo_Write As Short
        Dim Value_Write As String
        Dim WriteLen As Short


        ' A wait cursor means a run is already in progress, so a second click returns at once.
        If Me.Cursor <> Cursors.Default Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        'init printer
        If CheckCommErr(PrtSet(cha, set1)) Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        sbStart.Items("sbINFO").Text = "Starting..."
        sbStart.Items("sbREPLY").Text = ""
        sbStart.Items("sbLAST").Text = ""
        sbStart.Refresh()


        Call PrtADF(cha, DOC_FEEDER_TYPE.ADF_RESET)

        ' A nonzero ADF status from a successful status read is treated as an ADF error. If the
        ' status call itself fails, the check is skipped.
        If PrtGetADFStatus(cha, adfStatus) = 0 Then
            If adfStatus Then

                sbStart.Items("sbINFO").Text = "ADF error"
                Me.Cursor = Cursors.Default

                Exit Sub
            End If
        End If

        ' With the no-stripe option checked, the stripe steps are skipped entirely. The line is
        ' printed at the line number typed by the user.
        If chkNoMagStripe.CheckState = CheckState.Checked Then

            Call Fun_Write_Passbook(udTop.Text, udLineH.Text, udLineNumber.Text, udPassbookW.Text, Txt_Passbook_string.Text)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If


        Output_File = MyPath & "Magnetic Result.txt"

        'set read magnetic
        magnh.ty = 2 ' * < to read H. strip
        magnh.di = 0 ' * normal direction
        magnh.du = 0 ' * no duplex
        magnh.re = 16 ' * 16 characters
        magnh.eos = 0 ' * no eos
        magnh.wi = 200 ' * 2 oe

        ' op_out.strip chooses the stripe setup: 1 is vertical with den 0, 2 is vertical with den
        ' 2, and 3 is horizontal using magnh.
        If op_out.strip = 1 Then
            magnv.ret = 16 ' * Number of char
            magnv.den = 0 ' * Normal Direction
            rc = MagnSetV(cha, magnv)     ' * Function call
        Else
            If op_out.strip = 2 Then
                magnv.ret = 16 ' * Number of char
                magnv.den = 2
                rc = MagnSetV(cha, magnv)     ' * Function call
            Else
                If op_out.strip = 3 Then
                    rc = MagnSetH(cha, magnh)
                End If
            End If
        End If

        If rc <> 0 Then
            sbStart.Items("sbREPLY").Text = Demo_Getrc(rc)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If


        sbStart.Items("sbINFO").Text = "Waiting..."
        sbStart.Refresh()

        ValoreLetto = New String(Chr(32), 110)
        ream.ll = 110
        rc = MagnRead(cha, ValoreLetto, ream)
        sbStart.Items("sbINFO").Text = ""
        sbStart.Refresh()


        ' Return code 813 is not an error here. It is handled below as a blank, new passbook.
        If Not (rc = 0) And Not (rc = 813) Then
            sbStart.Items("sbREPLY").Text = Demo_Getrc(rc)
            Me.Cursor = Cursors.Default

            Exit Sub
        End If

        ' Declining to initialize a new passbook ejects it without writing.
        If rc = 813 Then
            If ShowMsg("The passbook is new. Do you want to initialize?", Me, MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                rc = PrtOutput(cha, FRONT_SLOT)
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

        End If

        sbStart.Items("sbLAST").Text = "Data read: " & Strings.Left(ValoreLetto, ream.ll)
        sbStart.Refresh()


        ' An empty read starts the counter at 1 and writes "01>1234567890".
        If Len(ValoreLetto) = 0 Then

            sbStart.Items("sbINFO").Text = "Writing..."
            sbStart.Refresh()

            Value_Write = "01" & ">" & "1234567890"
            CharSequence = 1
            WriteLen = Len(Value_Write)
            rc = MagnWrite(cha, Value_Write, WriteLen)

        ElseIf Len(ValoreLetto) Then

            appo_Write = CShort(InStr(1, ValoreLetto, ">", CompareMethod.Text))
            ' A valid stripe holds a two-digit counter, ">", then data, so ">" must sit at
            ' position 3 after a number. Example: "07>1234567890" is rewritten as "08>1234567890"
            ' and CharSequence becomes 8.
            If appo_Write = 3 AndAlso IsNumeric(Mid(ValoreLetto, 1, 2)) Then
                appo = CShort(Mid(ValoreLetto, 1, 2))
                CharSequence = CShort(appo + 1)
                ' The counter is zero-padded to two digits, so 8 becomes "09". A counter of 99
                ' becomes "100"; its ">" then sits at position 4, so the next run takes the
                ' invalid-value branch.
                If CharSequence < 10 Then
                    Value_Write = "0" & CharSequence.ToString
                Else
                    Value_Write = CharSequence.ToString
                End If


                sbStart.Items("sbINFO").Text = "Writing..."
                sbStart.Refresh()
                Value_Write = Value_Write & ">" & "1234567890"
                WriteLen = Len(Value_Write)
                rc = MagnWrite(cha, Value_Write, WriteLen)
            Else
                ' When the stripe is unreadable as a counter, the user may reinitialize it to
                ' "01>" or eject the book unchanged.
                If ShowMsg("Invalid magnetic value. Do you want to initialize the Passbook?", Me, MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    rc = PrtOutput(cha, FRONT_SLOT)
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
                sbStart.Items("sbINFO").Text = "Writing..."
                sbStart.Refresh()

                Value_Write = "01" & ">" & "1234567890"
                CharSequence = 1
                WriteLen = Len(Value_Write)

                rc = MagnWrite(cha, Value_Write, WriteLen)
            End If
        End If


        ' Only a successful write is recorded: the "Data written" text is appended to "Magnetic
        ' Result.txt" under MyPath.
        If rc Then
            sbStart.Items("sbREPLY").Text = Demo_Getrc(rc)
            rc = PrtOutput(cha, FRONT_SLOT)     'output form feed
            Me.Cursor = Cursors.Default

            Exit Sub
        Else
            sbStart.Items("sbLAST").Text = "Data written: " & Value_Write
            sbStart.Items("sbREPLY").Text = Demo_Getrc(rc)
            Call Write_File(Output_File, sbStart.Items("sbLAST").Text)
        End If

        sbStart.Items("sbINFO").Text = "Positioning..."
        sbStart.Refresh()


        '****************************************************** Top Value ******************************************************
        '***********************************************************************************************************************
        n = CShort(udTop.Text) * 10 + CShort(udLineH.Text) * CharSequence
        rc = PrtPosMetricV(cha, 76, n)

        ' With tracing on, each computed vertical position is appended to the debug trace file.
        If FInfo.Trace = 1 Then
            Trace_Msg = "------ PrtPosMetricV value = "
            Trace_Msg = Trace_Msg & Val(n) & vbCrLf
            Call Write_TraceFile("Pr2E_Demo_TraceFile.dbg", Trace_Msg)
        End If

        '****************************************************** Left Value *****************************************************
        '***********************************************************************************************************************

        If rc = 0 Then rc = PrtPosMetricH(cha, 76, 35)

        ' rc is nonzero if either the vertical move or the fixed horizontal move of 35 failed.
        ' Either failure ejects the book without printing.
        If rc <> 0 Then
            sbStart.Items("sbREPLY").Text = "Error"
            rc = PrtOutput(cha, FRONT_SLOT)     'output form feed
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        '****************************************************** Write ******************************************************
        '*******************************************************************************************************************
        sbStart.Items("sbINFO").Text = "Printing..."
        sbStart.Refresh()

        Ch_Read = Txt_Passbook_string.Text
        NumCar = Len(Ch_Read)
        ' The whole text-box string is printed with CRLF appended, so the length sent is its
        ' length plus 2.
        rc = PrtWrite(cha, (Ch_Read + ControlChars.CrLf), NumCar + 2)

        If rc <> 0 Then
            sbStart.Items("sbREPLY").Text = "Error"
            rc = PrtOutput(cha, FRONT_SLOT)     'output form feed
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        '****************************************************** Eject ******************************************************
        '*******************************************************************************************************************
        sbStart.Items("sbINFO").Text = "Ejecting..."
        sbStart.Refresh()

        rc = PrtOutput(cha, FRONT_SLOT)     'output form feed
        sbStart.Items("sbINFO").Text = ""
        Me.Cursor = Cursors.Default
        Exit Sub


    End Sub

    ''' <summary>
    ''' The active thumbnail is the first one whose padding is above zero. When none qualifies,
    ''' including an empty list, index 0 is returned.
    ''' </summary>
    Private Function GetActiveDocIdx() As Integer
        Dim i As Integer

        For i = 0 To AcqDocsCount - 1
            If AcqDocsThumbs(i).Padding.All > 0 Then Return i
        Next i

        Return 0
    End Function

    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click

        If Me.Cursor <> Cursors.Default Then Exit Sub
        Me.Cursor = Cursors.WaitCursor

        Dim activeDoc As Integer = GetActiveDocIdx()

        ' Nothing is saved when the active document has no image on the selected tab.
        If AcqImgLoad(tsImgAcq.SelectedIndex, activeDoc) Is Nothing Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        Acquisition_CDialogSave.OverwritePrompt = True
        Acquisition_CDialogSave.DefaultExt = "bmp"
        Acquisition_CDialogSave.Filter = "Image Files (*.BMP;*.JPG;*.TIFF;*.PNG)|*.BMP;*.JPG;*.TIFF;*.PNG|All files (*.*)|*.*"
        Acquisition_CDialogSave.FileName = ""

        If Acquisition_CDialogSave.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Dim sExt As String
            Dim imgFrmt As ImageFormat
            Dim imgOUT As Bitmap
            Dim cropRect As Rectangle

            ' The format is chosen from the text after the last dot, upper-cased. With no dot, the
            ' whole name is tested. Only BMP, JPG, TIFF and PNG are accepted, so ".jpeg" or ".tif"
            ' is rejected.
            sExt = Acquisition_CDialogSave.FileName.Substring(Acquisition_CDialogSave.FileName.LastIndexOf(".") + 1).ToUpper
            Select Case sExt
                Case "BMP" : imgFrmt = ImageFormat.Bmp
                Case "JPG" : imgFrmt = ImageFormat.Jpeg
                Case "TIFF" : imgFrmt = ImageFormat.Tiff
                Case "PNG" : imgFrmt = ImageFormat.Png
                Case Else
                    ShowMsg(Acquisition_CDialogSave.FileName & " is not valid." & vbCrLf _
                                 & "Please select a valid file type.", Me, MsgBoxStyle.OkOnly)
                    Me.Cursor = Cursors.Default
                    Exit Sub
            End Select

            Me.Refresh()
            Me.Cursor = Cursors.WaitCursor

            'exception
            Try
                ' A visible selection rectangle is in display coordinates. Dividing each edge by
                ' the tab's fScale maps it to image pixels. Example: Left 100 at scale 0.5 gives x
                ' = 200.
                If ZBRect(tsImgAcq.SelectedIndex).Visible Then
                    cropRect = New Rectangle( _
                        CInt(ZBRect(tsImgAcq.SelectedIndex).Left / fScale(tsImgAcq.SelectedIndex)), _
                        CInt(ZBRect(tsImgAcq.SelectedIndex).Top / fScale(tsImgAcq.SelectedIndex)), _
                        CInt(ZBRect(tsImgAcq.SelectedIndex).Width / fScale(tsImgAcq.SelectedIndex)), _
                        CInt(ZBRect(tsImgAcq.SelectedIndex).Height / fScale(tsImgAcq.SelectedIndex)))
                    ' Clone copies only the rectangle and keeps the source pixel format. The copy
                    ' is disposed after saving, while the loaded image stays in AcqImgLoad.
                    imgOUT = AcqImgLoad(tsImgAcq.SelectedIndex, activeDoc).Clone(cropRect, AcqImgLoad(tsImgAcq.SelectedIndex, activeDoc).PixelFormat)
                    imgOUT.Save(Acquisition_CDialogSave.FileName, imgFrmt)
                    imgOUT.Dispose()
                Else
                    AcqImgLoad(tsImgAcq.SelectedIndex, activeDoc).Save(Acquisition_CDialogSave.FileName, imgFrmt)
                End If

            Catch ex As Exception
                ShowMsg("Error:" & vbCrLf & ex.Message, Me, MsgBoxStyle.OkOnly)
            End Try

        End If

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' One handler serves several scan buttons and picks the ADF mode and loop from the sender. The
    ''' print-and-scan button skips applying set1 before scanning.
    ''' </summary>
    Private Sub cmdScan_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdScan.Click

        If Me.Cursor <> Cursors.Default Then Exit Sub
        Me.Cursor = Cursors.WaitCursor

        If Not eventSender Is Me.cmdPrintScan Then

            'init printer
            If CheckCommErr(PrtSet(cha, set1)) Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
        End If

        If eventSender Is Me.cmdScan Then
            Call DoScan(ADF_MODE.ADFModeEnabled, ADF_LOOP.ADFLoopInside)
        ElseIf eventSender Is Me.cmdScanProcess Then
            Call DoScan(ADF_MODE.ADFModeEnabled, ADF_LOOP.ADFLoopOutside)
        Else
            Call DoScan(ADF_MODE.ADFModeIgnore, ADF_LOOP.ADFLoopOutside)
        End If

        ' If the scan sets Close_Application, the printer information refresh is skipped.
        If Close_Application = True Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        Call InfoUpdate(ActiveModeIdx)       'update printer information

        Me.Cursor = Cursors.Default

    End Sub


    ''' <summary>
    ''' Releases every acquired document. It hides the picture controls, removes and disposes each
    ''' thumbnail, and disposes each document's image on every tab. It also turns off mouse cropping
    ''' for every tab. The arrays are then cut back to a single empty slot and the count is reset,
    ''' which GetActiveDocIdx and the save handler rely on.
    ''' </summary>
    Private Sub ClearDocs()

        Dim i As Integer
        Dim t As Integer

        ' With no documents, nothing is touched, including the picture visibility and crop flags.
        If AcqDocsCount <= 0 Then Exit Sub

        For i = picAcqImg.LBound To picAcqImg.UBound
            picAcqImg.Item(i).Visible = False
        Next i

        For i = AcqDocsCount - 1 To 0 Step -1
            pnlThumbs.Controls.Remove(AcqDocsThumbs(i))
            AcqDocsThumbs(i).Dispose()

            For t = 0 To tsImgAcq.TabCount - 1
                MouseCropEnabled(t) = False
                If Not AcqImgLoad(t, i) Is Nothing Then
                    AcqImgLoad(t, i).Dispose()
                    AcqImgLoad(t, i) = Nothing
                End If
            Next t

        Next i

        ReDim AcqDocsThumbs(0)
        ReDim AcqDocsStr(0)
        ' The image array keeps one row per tab, so indexing by tab stays valid after clearing.
        ' Its old references are dropped by the ReDim.
        ReDim AcqImgLoad(tsImgAcq.TabCount - 1, 0)

        AcqDocsCount = 0

    End Sub

End Class
