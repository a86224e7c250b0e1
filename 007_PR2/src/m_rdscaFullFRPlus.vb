' A form that runs a front and/or rear scan through ScanReadFull_Plus and saves what it returns.
' It fills the shared rdscaFR_FULL_PLUS structure with each side's settings: bits per pixel,
' luminosity, threshold, scan mode and, for some modes, a file name. After the call it shows the
' return code, elapsed time, memory handles and lengths. For each side that returned data, it
' locks the global memory block, writes it to a pr2mem file under ApplicationData, then unlocks
' and frees it. The mode combo picks both the output extension and the default names that the view
' buttons open.
Option Strict Off
Option Explicit On
Imports System.IO
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Friend Class m_rdscaFullFRPlus
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every edit updates the shared cha variable, and Load copies cha back into the box, so the
    ''' channel carries over between openings of the form.
    ''' </summary>
    Private Sub canale_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles canale.TextChanged
        cha = canale.Text
    End Sub

    Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Setting CmbMode to index 1 raises SelectedIndexChanged, which already fills the name boxes
    ''' with the pr2file .bmp paths; the next two assignments set the same values. Txt_Flag's 0 is
    ''' the default flag passed to the scan call.
    ''' </summary>
    Private Sub m_rdscaFullFRPlus_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        canale.Text = cha
        luF.Text = 100
        soF.Text = 100

        luR.Text = 100
        soR.Text = 100
        Dim flag As Object = 1
        Dim lum As Object = 0
        ex.Text = 0
        ey.Text = 0
        CmbMode.SelectedIndex = 1
        CmbBPPFront.SelectedIndex = 0
        CmbBPPRear.SelectedIndex = 0
        nmF.Text = ApplicationData & "\pr2fileFront.bmp"
        nmR.Text = ApplicationData & "\pr2fileRear.bmp"
        Txt_Flag.Text = 0
    End Sub
    Private Sub MemTxt_Change()

    End Sub
    Private Sub OK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OK.Click
        Dim risp As String
        rc1.Text = ""
        tot.Text = ""
        Me.Refresh()
        Dim extImageF As String
        Dim pathF, tipo As Integer
        Dim stringa As String
        Dim datoslimg1R As Boolean
        Dim memh1Ftemp, limg1Ftemp, wrt, handle, ris, rit As Object

        ' Both sides unchecked would give the scan call nothing to do, so the click stops here.
        If CheckF.CheckState = CheckState.Unchecked And CheckR.CheckState = CheckState.Unchecked Then
            MsgBox("Enable a scan option ( front/rear) !")
            Exit Sub
        End If
        datoslimg1R = False
        ' The mode index is passed unchanged as the last argument of ScanReadFull_Plus. Indices 1,
        ' 3 and 5 also set datoslimg1R, so the name buffers are filled; for example index 3 gives
        ' extension .jpg with names passed.
        tipo = CmbMode.SelectedIndex
        extImageF = ".bmp"
        If tipo = 1 Or tipo = 3 Or tipo = 5 Then
            datoslimg1R = True
        End If
        ' Modes come in pairs: 0/1 bmp, 2/3 jpg, 4/5 pdf. Any other index keeps the .bmp default.
        If CmbMode.SelectedIndex = 0 Or CmbMode.SelectedIndex = 1 Then
            extImageF = ".bmp"
        End If
        If CmbMode.SelectedIndex = 2 Or CmbMode.SelectedIndex = 3 Then
            extImageF = ".jpg"
        End If
        If CmbMode.SelectedIndex = 4 Or CmbMode.SelectedIndex = 5 Then
            extImageF = ".pdf"
        End If
        ' Output pointers and lengths are cleared first, so a side that is not scanned reads back
        ' as 0 and the save blocks below skip it.
        rdscaFR_FULL_PLUS.pImageF = CType(0, IntPtr)
        rdscaFR_FULL_PLUS.llImageF = 0
        rdscaFR_FULL_PLUS.pImageR = CType(0, IntPtr)
        rdscaFR_FULL_PLUS.llImageR = 0
        ' With Option Strict Off, CheckState is used as a Boolean: Unchecked (0) is False, and
        ' Checked or Indeterminate is True.
        If CheckF.CheckState Then
            ' Index to depth: 0→8, 1→24, 2→4, 3→1. Any other index leaves BitsPerPixelF as it was.
            If CmbBPPFront.SelectedIndex = 0 Then
                rdscaFR_FULL_PLUS.BitsPerPixelF = 8
            End If
            If CmbBPPFront.SelectedIndex = 1 Then
                rdscaFR_FULL_PLUS.BitsPerPixelF = 24
            End If
            If CmbBPPFront.SelectedIndex = 2 Then
                rdscaFR_FULL_PLUS.BitsPerPixelF = 4
            End If
            If CmbBPPFront.SelectedIndex = 3 Then
                rdscaFR_FULL_PLUS.BitsPerPixelF = 1
            End If
            ' The text is converted implicitly to the field's type, so non-numeric input throws
            ' here before any scan.
            rdscaFR_FULL_PLUS.LuminF = luF.Text
            rdscaFR_FULL_PLUS.SogliaF = soF.Text
            If (datoslimg1R = True) Then
                '******************** SCRITTURA NOME FILE *************************
                Dim sb As New System.Text.StringBuilder()
                sb.EnsureCapacity(512)
                sb.Insert(0, nmF.Text)
                sb.Append(Chr(0), 512 - nmF.Text.Length)

                rdscaFR_FULL_PLUS.nameF = sb.ToString.ToCharArray
                '******************************************************************
            End If
            ' 0 means front only. The rear block below changes it to 2 when both sides are
            ' checked, or sets 1 when only rear is checked.
            rdscaFR_FULL_PLUS.ScanMode = 0
        End If
        If CheckR.CheckState Then
            If CmbBPPRear.SelectedIndex = 0 Then
                rdscaFR_FULL_PLUS.BitsPerPixelR = 8
            End If
            If CmbBPPRear.SelectedIndex = 1 Then
                rdscaFR_FULL_PLUS.BitsPerPixelR = 24
            End If
            If CmbBPPRear.SelectedIndex = 2 Then
                rdscaFR_FULL_PLUS.BitsPerPixelR = 4
            End If
            If CmbBPPRear.SelectedIndex = 3 Then
                rdscaFR_FULL_PLUS.BitsPerPixelR = 1
            End If
            rdscaFR_FULL_PLUS.LuminR = luR.Text
            rdscaFR_FULL_PLUS.SogliaR = soR.Text
            If (datoslimg1R = True) Then
                '******************** SCRITTURA NOME FILE *************************
                Dim sb As New System.Text.StringBuilder()
                sb.EnsureCapacity(512)
                sb.Insert(0, nmR.Text)
                sb.Append(Chr(0), 512 - nmR.Text.Length)

                rdscaFR_FULL_PLUS.nameR = sb.ToString.ToCharArray
                '******************************************************************
            End If

            If CheckF.CheckState Then
                rdscaFR_FULL_PLUS.ScanMode = 2
            Else
                rdscaFR_FULL_PLUS.ScanMode = 1
            End If
        End If
        ' Timer is seconds since midnight. The difference is shown with at most two decimals, e.g.
        ' 1.234 shows as "1.23".
        iniz = Microsoft.VisualBasic.Timer

        ' The progress bar result is assigned to rc but immediately replaced by the scan result,
        ' so only the scan's code is reported.
        rc = DrvProgressBar(cha, Me.Handle.ToInt32, 480, 415, 100, 20, CreateSolidBrush(RGB(255, 0, 0)))
        ' Txt_Flag is converted with CInt, so non-numeric text throws before the scan runs.
        rc = ScanReadFull_Plus(cha, rdscaFR_FULL_PLUS, CInt(Txt_Flag.Text), tipo)
        fine = Microsoft.VisualBasic.Timer
        tot.Text = VB6.Format(fine - iniz, "##0.##")
        ' The 20-space string is replaced by the code text on the next line. The label shows the
        ' numeric code followed by Getrc's description.
        risp = New String(CType(" ", Char), 20)
        risp = CStr(rc)
        rc1.Text = risp & "  " & Getrc(rc)
        ' These text boxes are more than a display. The save blocks read the handles and lengths
        ' back from them for GlobalLock, WriteFile, GlobalUnlock and GlobalFree.
        memh1F.Text = CType(rdscaFR_FULL_PLUS.pImageF, Integer).ToString
        limg1F.Text = rdscaFR_FULL_PLUS.llImageF.ToString
        memh1R.Text = CType(rdscaFR_FULL_PLUS.pImageR, Integer).ToString

        limg1R.Text = rdscaFR_FULL_PLUS.llImageR.ToString
        ' On a non-zero code the dimensions are not shown, no file is written and the returned
        ' blocks are not freed here.
        If rc <> 0 Then
            Exit Sub
        End If

        ex.Text = CStr(rdscaFR_FULL_PLUS.Width)
        ey.Text = CStr(rdscaFR_FULL_PLUS.Height)
        ' The text is compared numerically, so a non-zero length means front data came back.
        If Not limg1F.Text = 0 Then
            ' GlobalLock turns the handle, converted from the text box, into a pointer to the
            ' image bytes for WriteFile.
            memh1Ftemp = GlobalLock(memh1F.Text)
            If memh1Ftemp = 0 Then
                MsgBox("Error on GlobalLock(1)")
            End If
            stringa = ApplicationData & "\pr2memFront" & extImageF
            ' CREATE_ALWAYS overwrites any earlier pr2memFront file. Share mode 0 keeps other
            ' openers out while it is written.
            handle = CreateFile(stringa, GENERIC_WRITE, 0, 0, CREATE_ALWAYS, FILE_ATTRIBUTE_NORMAL, 0)
            If handle = -1 Then
                MsgBox("Error on CreateFile(1)")
            End If
            ' Writes exactly the returned length from the locked pointer. pathF receives the
            ' number of bytes written.
            wrt = WriteFile(handle, memh1Ftemp, limg1F.Text, pathF, 0)
            If wrt = 0 Then
                MsgBox("Error on WriteFile(1)")
            End If
            ris = CloseHandle(handle)
            If ris = 0 Then
                MsgBox("Error on CloseHandle(1)")
            End If
            ' GlobalUnlock also returns 0 when the lock count reaches zero, so only a non-zero
            ' LastDllError is reported as an error.
            rit = GlobalUnlock(memh1F.Text)
            If rit = 0 AndAlso Err.LastDllError <> 0 Then
                MsgBox("Error on GlobalUnlock(1)")
            End If
            ' GlobalFree returns 0 on success and the handle on failure, hence the <> 0 test.
            ' memh1F still shows the freed handle value afterwards.
            limg1Ftemp = GlobalFree(memh1F.Text)
            If limg1Ftemp <> 0 Then
                MsgBox("Error on GlobalFree(1)")
            End If
        End If
        ' Same sequence for the rear block. It reuses memh1Ftemp and pathF and shows the same
        ' "(1)" messages as the front.
        If Not limg1R.Text = 0 Then
            memh1Ftemp = GlobalLock(memh1R.Text)
            If memh1Ftemp = 0 Then
                MsgBox("Error on GlobalLock(1)")
            End If
            stringa = ApplicationData & "\pr2memRear" & extImageF
            handle = CreateFile(stringa, GENERIC_WRITE, 0, 0, CREATE_ALWAYS, FILE_ATTRIBUTE_NORMAL, 0)
            If handle = -1 Then
                MsgBox("Error on CreateFile(1)")
            End If
            wrt = WriteFile(handle, memh1Ftemp, limg1R.Text, pathF, 0)
            If wrt = 0 Then
                MsgBox("Error on WriteFile(1)")
            End If
            ris = CloseHandle(handle)
            If ris = 0 Then
                MsgBox("Error on CloseHandle(1)")
            End If
            rit = GlobalUnlock(memh1R.Text)
            If rit = 0 AndAlso Err.LastDllError <> 0 Then
                MsgBox("Error on GlobalUnlock(1)")
            End If
            limg1Ftemp = GlobalFree(memh1R.Text)
            If limg1Ftemp <> 0 Then
                MsgBox("Error on GlobalFree(1)")
            End If
        End If
    End Sub
    ''' <summary>
    ''' The filter is preselected from nmF's extension (.bmp→1, .jpg→2), so by default the dialog
    ''' points at the file the current mode names.
    ''' </summary>
    Private Sub viewF_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles viewF.Click
        OpenFileDialog1.InitialDirectory = ApplicationData
        OpenFileDialog1.Filter = "Bitmap files (*.bmp)|*.bmp|JPEG files (*.jpg)|*.jpg"
        Dim filename As String = Path.GetFileNameWithoutExtension(nmF.Text)
        OpenFileDialog1.FileName = filename
        If Path.GetExtension(nmF.Text) = ".bmp" Then
            OpenFileDialog1.FilterIndex = 1
        End If
        If Path.GetExtension(nmF.Text) = ".jpg" Then
            OpenFileDialog1.FilterIndex = 2
        End If
        Dim FR As DialogResult = OpenFileDialog1.ShowDialog()
        If FR = Windows.Forms.DialogResult.OK Then
            If Not OpenFileDialog1.FileName Is Nothing Or OpenFileDialog1.FileName <> String.Empty Then
                Dim fs As New FileStream(OpenFileDialog1.FileName, FileMode.Open, FileAccess.Read)

                ' Contains matches "pdf" anywhere in the full path, including folder names, not
                ' only the extension.
                If OpenFileDialog1.FileName.Contains("pdf") Then
                    MsgBox("Use Adobe Reader to view PDF file.", MsgBoxStyle.OkOnly, "Warning")
                    fs.Close()
                    Exit Sub
                End If
                ' The image built by ImageCopy from the stream becomes the stretched background of
                ' the Image1 control on the visua form.
                visua.Image1.BackgroundImage = ImageCopy(fs)
                visua.Image1.BackgroundImageLayout = ImageLayout.Stretch
                visua.Show()


            End If
        End If
    End Sub
    ''' <summary>
    ''' Mirror of viewF_Click driven by nmR.
    ''' </summary>
    Private Sub viewR_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles viewR.Click
        OpenFileDialog1.InitialDirectory = ApplicationData
        OpenFileDialog1.Filter = "Bitmap files (*.bmp)|*.bmp|JPEG files (*.jpg)|*.jpg"
        Dim filename As String = Path.GetFileNameWithoutExtension(nmR.Text)
        OpenFileDialog1.FileName = filename
        If Path.GetExtension(nmR.Text) = ".bmp" Then
            OpenFileDialog1.FilterIndex = 1
        End If
        If Path.GetExtension(nmR.Text) = ".jpg" Then
            OpenFileDialog1.FilterIndex = 2
        End If
        Dim FR As DialogResult = OpenFileDialog1.ShowDialog()
        If FR = Windows.Forms.DialogResult.OK Then
            If Not OpenFileDialog1.FileName Is Nothing Or OpenFileDialog1.FileName <> String.Empty Then
                Dim fs As New FileStream(OpenFileDialog1.FileName, FileMode.Open, FileAccess.Read)

                If OpenFileDialog1.FileName.Contains("pdf") Then
                    MsgBox("Use Adobe Reader to view PDF file.", MsgBoxStyle.OkOnly, "Warning")
                    fs.Close()
                    Exit Sub
                End If
                visua.Image1.BackgroundImage = ImageCopy(fs)
                visua.Image1.BackgroundImageLayout = ImageLayout.Stretch
                visua.Show()


            End If
        End If
    End Sub
    ''' <summary>
    ''' Even indices give the pr2mem names, the same paths OK_Click writes from memory, so the view
    ''' buttons open the saved output by default. Odd indices give the pr2file names that are copied
    ''' into the structure's 512-char name buffers. Refresh repaints the form.
    ''' </summary>
    Private Sub CmbMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbMode.SelectedIndexChanged
        If CmbMode.SelectedIndex = 0 Then
            nmF.Text = ApplicationData & "\pr2memFront.bmp"
            nmR.Text = ApplicationData & "\pr2memRear.bmp"
        End If
        If CmbMode.SelectedIndex = 1 Then
            nmF.Text = ApplicationData & "\pr2fileFront.bmp"
            nmR.Text = ApplicationData & "\pr2fileRear.bmp"
        End If
        If CmbMode.SelectedIndex = 2 Then
            nmF.Text = ApplicationData & "\pr2memFront.jpg"
            nmR.Text = ApplicationData & "\pr2memRear.jpg"
        End If
        If CmbMode.SelectedIndex = 3 Then
            nmF.Text = ApplicationData & "\pr2fileFront.jpg"
            nmR.Text = ApplicationData & "\pr2fileRear.jpg"
        End If
        If CmbMode.SelectedIndex = 4 Then
            nmF.Text = ApplicationData & "\pr2memFront.pdf"
            nmR.Text = ApplicationData & "\pr2memRear.pdf"
        End If
        If CmbMode.SelectedIndex = 5 Then
            nmF.Text = ApplicationData & "\pr2fileFront.pdf"
            nmR.Text = ApplicationData & "\pr2fileRear.pdf"
        End If
        Me.Refresh()
    End Sub
End Class
