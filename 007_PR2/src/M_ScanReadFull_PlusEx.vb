' Collects scan settings from the user, fills the shared rdscanf_FULL_PLUS_EX structure, calls
' ScanReadFull_PlusEx on channel cha, and shows the return code, elapsed time and returned buffer
' handles and sizes. Load sets the defaults. CmbMode_SelectedIndexChanged keeps the default file
' names in step with the selected mode. OK_Click runs the scan and, when it returns zero, writes
' each nonzero-size front and rear buffer to a file in ApplicationData with Win32 calls and then
' frees that buffer. cha, rc, iniz, fine and ApplicationData are shared module-level state used
' across these handlers.
Imports System.IO
Imports System.Text
Imports Microsoft.VisualBasic.Compatibility

Friend Class M_ScanReadFull_PlusEx
    Inherits System.Windows.Forms.Form

    'active form ScanReadFull_PlusEx
    'functions: ScanReadFull_PlusEx


    Private Sub canale_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles canale.TextChanged
        ' cha is the channel that OK_Click passes to DrvProgressBar and ScanReadFull_PlusEx, so
        ' editing the box changes the channel used by the next scan.
        cha = canale.Text
    End Sub

    Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub

    Private Sub M_ScanReadFull_PlusEx_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        'Initialization of parameters
        canale.Text = cha
        ' Brightness and threshold default to 100 on both sides; OK_Click reads them with CInt, so
        ' non-numeric text throws there and not here.
        luF.Text = 100
        soF.Text = 100
        luR.Text = 100
        soR.Text = 100
        Dim ris As Object
        Dim Result As Object = 1
        ris = 0


        ex.Text = 0
        ey.Text = 0


        'default BitsPerPixel
        CmbMode.SelectedIndex = 1
        ' Index 0 maps to 8 bits per pixel in OK_Click; setting CmbMode above already fired
        ' CmbMode_SelectedIndexChanged, which wrote the same file names that are assigned below.
        CmbBPPFront.SelectedIndex = 0
        CmbBPPRear.SelectedIndex = 0

        'default Image Pathnames
        nmF.Text = ApplicationData & "\pr2fileFront.bmp"
        nmR.Text = ApplicationData & "\pr2fileRear.bmp"



    End Sub

    Private Sub MemTxt_Change()

    End Sub

    Private Sub OK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OK.Click

        Dim rcx As Integer
        Dim ss As String
        Dim estensione As String

        Dim j As Integer

        'Clear Control
        rc1.Text = ""
        ' Clears the previous result and refreshes the form so old values are gone before the scan
        ' call runs on the UI thread.
        tot.Text = ""
        Me.Refresh()

        'Check settings***********************************************************

        If CheckF.CheckState = System.Windows.Forms.CheckState.Unchecked And CheckR.CheckState = System.Windows.Forms.CheckState.Unchecked Then

            ' At least one side is required, because ScanMode is only assigned inside the front
            ' and rear blocks below.
            MsgBox("Enable a scan option ( front/rear) !")
            Exit Sub
        End If


        'Save Message to file------------------
        Dim saveresult As Boolean = False

        'Select Mode
        Dim modeselected As Integer

        saveresult = False
        modeselected = CmbMode.SelectedIndex
        estensione = ".bmp"
        ' Mode indexes 1, 3 and 5 are the "file" variants; only these fill the image name arrays
        ' passed to the scan call.
        If modeselected = 1 Or modeselected = 3 Or modeselected = 5 Then saveresult = True

        'Set estension
        If CmbMode.SelectedIndex = 0 Or CmbMode.SelectedIndex = 1 Then estensione = ".bmp"
        ' The extension only names the memory dump files written after the scan, for example index
        ' 2 gives pr2memFront.jpg.
        If CmbMode.SelectedIndex = 2 Or CmbMode.SelectedIndex = 3 Then estensione = ".jpg"
        If CmbMode.SelectedIndex = 4 Or CmbMode.SelectedIndex = 5 Then estensione = ".pdf"

        ' Clears every size and pointer so none of them keeps a value from an earlier run.
        rdscanf_FULL_PLUS_EX.dwImageHeight = 0
        rdscanf_FULL_PLUS_EX.dwImageWidth = 0
        rdscanf_FULL_PLUS_EX.dwImageSizeFront = 0
        rdscanf_FULL_PLUS_EX.dwImageSizeRear = 0
        rdscanf_FULL_PLUS_EX.dwIR_ImageSizeFront = 0
        rdscanf_FULL_PLUS_EX.dwIR_ImageSizeRear = 0
        rdscanf_FULL_PLUS_EX.dwUV_ImageSizeFront = 0
        rdscanf_FULL_PLUS_EX.dwUV_ImageSizeRear = 0
        rdscanf_FULL_PLUS_EX.pImageFront = 0
        rdscanf_FULL_PLUS_EX.pImageRear = 0
        rdscanf_FULL_PLUS_EX.pIR_ImageFront = 0
        rdscanf_FULL_PLUS_EX.pIR_ImageRear = 0
        rdscanf_FULL_PLUS_EX.pUV_ImageFront = 0
        rdscanf_FULL_PLUS_EX.pUV_ImageRear = 0


        ' CheckState converts to Boolean, so both Checked and Indeterminate count as enabled.
        If CheckF.CheckState Then
            'front
            'calculate bitsperpixel
            If CmbBPPFront.SelectedIndex = 0 Then rdscanf_FULL_PLUS_EX.BitsPerPixel = 8
            ' Front and rear share the single BitsPerPixel field, so when both sides are checked
            ' the rear selection is the one sent.
            If CmbBPPFront.SelectedIndex = 1 Then rdscanf_FULL_PLUS_EX.BitsPerPixel = 24
            If CmbBPPFront.SelectedIndex = 2 Then rdscanf_FULL_PLUS_EX.BitsPerPixel = 4
            If CmbBPPFront.SelectedIndex = 3 Then rdscanf_FULL_PLUS_EX.BitsPerPixel = 1
            '
            rdscanf_FULL_PLUS_EX.BrightnessFront = CInt(luF.Text)
            ' For example, "100" becomes 100, while empty or non-numeric text raises an
            ' InvalidCastException before any scan.
            rdscanf_FULL_PLUS_EX.ThresholdFront = CInt(soF.Text)
            If saveresult = True Then
                Dim sb1 As StringBuilder = New StringBuilder()
                Dim sb2 As StringBuilder = New StringBuilder()
                Dim sb3 As StringBuilder = New StringBuilder()
                ' The name is padded with NUL characters to exactly 512, for example a
                ' 40-character path plus 472 NULs; a path longer than 512 makes the Append count
                ' negative and throws.
                sb1.EnsureCapacity(512)
                sb1.Insert(0, nmF.Text, 1)
                sb1.Append(ControlChars.NullChar, 512 - nmF.Text.Length)
                rdscanf_FULL_PLUS_EX.ImageNameFront = sb1.ToString.ToCharArray

                'ImageNameIR
                rcx = sb1.ToString.LastIndexOf(".")
                ' "IR" is inserted before the extension's dot, so the IR name array is 514
                ' characters long.
                sb1.Insert(rcx, "IR")
                ' LastIndexOf finds the last dot in the padded text, so "...\pr2fileFront.bmp"
                ' becomes "...\pr2fileFrontIR.bmp"; a name without a dot gives -1 and Insert
                ' throws.
                rdscanf_FULL_PLUS_EX.IR_ImageNameFront = sb1.ToString.ToCharArray
            End If
            ' If rear is also checked, the rear block changes this to 2.
            rdscanf_FULL_PLUS_EX.ScanMode = 0 'front
        End If


        If CheckR.CheckState Then
            'rear

            'calculate bitsperpixel
            If CmbBPPRear.SelectedIndex = 0 Then rdscanf_FULL_PLUS_EX.BitsPerPixel = 8
            If CmbBPPRear.SelectedIndex = 1 Then rdscanf_FULL_PLUS_EX.BitsPerPixel = 24
            If CmbBPPRear.SelectedIndex = 2 Then rdscanf_FULL_PLUS_EX.BitsPerPixel = 4
            If CmbBPPRear.SelectedIndex = 3 Then rdscanf_FULL_PLUS_EX.BitsPerPixel = 1
            rdscanf_FULL_PLUS_EX.BrightnessRear = CInt(luR.Text)
            rdscanf_FULL_PLUS_EX.ThresholdRear = CInt(soR.Text)
            If saveresult = True Then

                Dim sb1 As StringBuilder = New StringBuilder()
                sb1.EnsureCapacity(512)
                sb1.Insert(0, nmR.Text, 1)
                sb1.Append(ControlChars.NullChar, 512 - nmR.Text.Length)
                ' Unlike the front block, no IR name is set for the rear side.
                rdscanf_FULL_PLUS_EX.ImageNameRear = sb1.ToString.ToCharArray
            End If

            If CheckF.CheckState Then
                rdscanf_FULL_PLUS_EX.ScanMode = 2 'front and rear
            Else
                rdscanf_FULL_PLUS_EX.ScanMode = 1 'rear
            End If
        End If


        ' Timer gives the seconds since midnight, so fine - iniz is the elapsed time, for example
        ' 1.234 shown as "1.23".
        iniz = Microsoft.VisualBasic.Timer
        ' Draws a 100x20 red progress bar at 480,415 on this form for the channel.
        rc = DrvProgressBar(cha, Me.Handle.ToInt32, 480, 415, 100, 20, CreateSolidBrush(RGB(255, 0, 0)))
        rdscanf_FULL_PLUS_EX.dwImageSizeFront = 11 'second parameters of ScanReadFull_PlusEx  ( it is different from Zero to allocate memory and read picture)
        rdscanf_FULL_PLUS_EX.dwImageSizeRear = 12 'second parameters of ScanReadFull_PlusEx  ( it is different from Zero to allocate memory and read picture)
        rdscanf_FULL_PLUS_EX.dwIR_ImageSizeFront = 13
        rdscanf_FULL_PLUS_EX.dwIR_ImageSizeRear = 14
        rdscanf_FULL_PLUS_EX.dwUV_ImageSizeFront = 15
        rdscanf_FULL_PLUS_EX.dwUV_ImageSizeRear = 16
        ' Sizes, pointers and image dimensions read after this call come from the structure filled
        ' here.
        rc = ScanReadFull_PlusEx(cha, rdscanf_FULL_PLUS_EX, modeselected)
        fine = Microsoft.VisualBasic.Timer
        tot.Text = VB6.Format(fine - iniz, "##0.##")

        ss = New String(" "c, 20)
        ss = CStr(rc)

        'Text region *************************************************************
        rc1.Text = ss & "  " & Getrc(rc)

        ' Handles and sizes are shown even on failure, and these text boxes are read again below
        ' as inputs to GlobalLock, WriteFile and GlobalFree.
        memh1F.Text = CStr(rdscanf_FULL_PLUS_EX.pImageFront.ToInt32)
        limg1F.Text = CStr(rdscanf_FULL_PLUS_EX.dwImageSizeFront)
        memh1R.Text = CStr(rdscanf_FULL_PLUS_EX.pImageRear.ToInt32)
        limg1R.Text = CStr(rdscanf_FULL_PLUS_EX.dwImageSizeRear)
        If rc <> 0 Then Exit Sub

        'Paper dimension

        ex.Text = CStr(rdscanf_FULL_PLUS_EX.dwImageWidth)
        ey.Text = CStr(rdscanf_FULL_PLUS_EX.dwImageHeight)

        '********************************************************************************
        ' WRITE IMAGE FILE ON DISK
        '********************************************************************************
        Dim Result As Object
        Dim hDestFile As Object


        ' The text is converted for the comparison, so a size of "0" skips writing the front file.
        If limg1F.Text <> 0 Then


            ' The handle text is converted back to a handle; the returned pointer is the source
            ' buffer for WriteFile.
            Result = GlobalLock(memh1F.Text)

            If Result = 0 Then
                MsgBox("Error on GlobalLock(1)")
            End If

            Dim SaveName As String = ApplicationData & "\pr2memFront" & estensione

            ' CREATE_ALWAYS replaces any existing file of the same name.
            hDestFile = CreateFile(SaveName, GENERIC_WRITE, 0, 0, CREATE_ALWAYS, FILE_ATTRIBUTE_NORMAL, 0)

            If hDestFile = INVALID_HANDLE_VALUE Then
                MsgBox("Error on CreateFile(1)")
            End If

            Dim Written As Object

            ' Writes limg1F bytes from the locked pointer; j receives the count actually written.
            Written = WriteFile(hDestFile, Result, limg1F.Text, j, 0)

            If Written = 0 Then
                MsgBox("Error on WriteFile(1)")
            End If

            Result = CloseHandle(hDestFile)

            If Result = 0 Then
                MsgBox("Error on CloseHandle(1)")
            End If

            '
            '
            ' Free memory
            '
            '
            Result = GlobalUnlock(memh1F.Text)
            ' GlobalUnlock returns zero both when the lock count reaches zero and on failure, so
            ' LastDllError tells the two apart.
            If Result = 0 AndAlso Err.LastDllError <> 0 Then
                MsgBox("Error on GlobalUnlock(1)")
            End If

            ' GlobalFree returns zero on success and the handle itself on failure.
            Result = GlobalFree(memh1F.Text)
            If Result <> 0 Then
                MsgBox("Error on GlobalFree(1)")
            End If
        End If

        ' The rear buffer follows the same lock, write, close, unlock and free sequence, with the
        ' same message texts.
        If limg1R.Text <> 0 Then
            Result = GlobalLock(memh1R.Text)

            If Result = 0 Then
                MsgBox("Error on GlobalLock(1)")
            End If

            Dim SaveName As String = ApplicationData & "\pr2memRear" & estensione

            hDestFile = CreateFile(SaveName, GENERIC_WRITE, 0, 0, CREATE_ALWAYS, FILE_ATTRIBUTE_NORMAL, 0)

            If hDestFile = INVALID_HANDLE_VALUE Then
                MsgBox("Error on CreateFile(1)")
            End If

            Dim Written As Object

            Written = WriteFile(hDestFile, Result, limg1R.Text, j, 0)

            If Written = 0 Then
                MsgBox("Error on WriteFile(1)")
            End If

            Result = CloseHandle(hDestFile)

            If Result = 0 Then
                MsgBox("Error on CloseHandle(1)")
            End If

            '
            '
            ' Free memory
            '
            '
            Result = GlobalUnlock(memh1R.Text)
            If Result = 0 AndAlso Err.LastDllError <> 0 Then
                MsgBox("Error on GlobalUnlock(1)")
            End If

            Result = GlobalFree(memh1R.Text)
            If Result <> 0 Then
                MsgBox("Error on GlobalFree(1)")
            End If
        End If
    End Sub

    Private Sub CmbMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbMode.SelectedIndexChanged

        'default Image Pathnames
        If CmbMode.SelectedIndex = 0 Then
            ' The indexes pair up by format (0–1 bmp, 2–3 jpg, 4–5 pdf); even indexes use "mem"
            ' names and odd ones "file" names, matching the extension and saveresult choices in
            ' OK_Click.
            nmF.Text = ApplicationData & "\pr2memFront" & ".bmp"
            nmR.Text = ApplicationData & "\pr2memRear" & ".bmp"
        End If
        If CmbMode.SelectedIndex = 1 Then
            nmF.Text = ApplicationData & "\pr2fileFront" & ".bmp"
            nmR.Text = ApplicationData & "\pr2fileRear" & ".bmp"
        End If
        If CmbMode.SelectedIndex = 2 Then
            nmF.Text = ApplicationData & "\pr2memFront" & ".jpg"
            nmR.Text = ApplicationData & "\pr2memRear" & ".jpg"
        End If
        If CmbMode.SelectedIndex = 3 Then
            nmF.Text = ApplicationData & "\pr2fileFront" & ".jpg"
            nmR.Text = ApplicationData & "\pr2fileRear" & ".jpg"
        End If

        If CmbMode.SelectedIndex = 4 Then
            nmF.Text = ApplicationData & "\pr2memFront" & ".pdf"
            nmR.Text = ApplicationData & "\pr2memRear" & ".pdf"
        End If
        If CmbMode.SelectedIndex = 5 Then
            nmF.Text = ApplicationData & "\pr2fileFront" & ".pdf"
            nmR.Text = ApplicationData & "\pr2fileRear" & ".pdf"
        End If

        Me.Refresh()

    End Sub

    Private Sub BtnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBrowse.Click


        ' Opens the dialog on the front image name, so the preview defaults to the last front
        ' file.
        OpenFileDialog1.InitialDirectory = ApplicationData
        OpenFileDialog1.Filter = "Bitmap files (*.bmp)|*.bmp|JPEG files (*.jpg)|*.jpg"
        Dim fn As String = Path.GetFileNameWithoutExtension(nmF.Text)
        OpenFileDialog1.FileName = fn

        ' Preselects the filter from the front extension; a .pdf name leaves the dialog's default
        ' filter.
        If Path.GetExtension(nmF.Text) = ".bmp" Then OpenFileDialog1.FilterIndex = 1
        If Path.GetExtension(nmF.Text) = ".jpg" Then OpenFileDialog1.FilterIndex = 2
        Dim DiagResult As DialogResult = OpenFileDialog1.ShowDialog

        If DiagResult = DialogResult.OK Then
            If Not OpenFileDialog1.FileName Is Nothing Or OpenFileDialog1.FileName <> String.Empty Then
                ' Contains checks the whole path, so any folder or file name containing "pdf" also
                ' stops the preview.
                If OpenFileDialog1.FileName.Contains("pdf") Then
                    MsgBox("Use Adobe Reader to view PDF file.", MsgBoxStyle.OkOnly, "Warning")
                    Exit Sub
                End If
                ' The chosen file is loaded through ImageCopy and shown zoomed in VisualNew.
                VisualNew.PictureBox1.BackgroundImage = ImageCopy(OpenFileDialog1.FileName)
                VisualNew.PictureBox1.BackgroundImageLayout = ImageLayout.Zoom

                VisualNew.Show()
            End If
        End If
    End Sub
End Class
