' Runs one scan through the driver routine ScanRead_PlusEx, then shows and saves what comes back.
' The load handler fills in defaults. CmbMode's handler keeps the front and rear names in step
' with the chosen mode. OK_Click copies the boxes into the shared rdscanf_PLUS_EX structure and
' calls the driver. It then writes any image returned in memory to a file and frees that memory.
' The channel text is mirrored into the shared cha, which is passed to both the progress-bar call
' and the scan call. BtnBrowse only previews an existing image in the VisualNew form.
Option Strict Off
Option Explicit On
Imports System.IO
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Friend Class M_ScanRead_PlusEx
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Copies the channel box into cha on every edit, so the scan uses whatever is typed when OK is
	''' pressed.
	''' </summary>
	Private Sub canale_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles canale.TextChanged
        cha = canale.Text
    End Sub
    
  Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cancel.Click
    Me.Close()
  End Sub

	Private Sub M_ScanRead_PlusEx_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim okCode As Object
		Dim ko As Object

    canale.Text = cha

    luF.Text = 100
    soF.Text = 100
    luR.Text = 100
    soR.Text = 100

    okCode = 1
    ko = 0

    ' Setting index 1 raises CmbMode_SelectedIndexChanged, which already puts the pr2file .bmp
    ' names into nmF and nmR, so the two assignments below repeat the same values.
    CmbMode.SelectedIndex = 1
    CmbBPPFront.SelectedIndex = 0
    CmbBPPRear.SelectedIndex = 0

    nmF.Text = ApplicationData & "\pr2fileFront.bmp"
    nmR.Text = ApplicationData & "\pr2fileRear.bmp"


    ' Only settings 2, 3 and 4 relabel the end captions; any other Scanner_DPI keeps the
    ' designer's text. The default area of 0,0 to 1400,800 fits under each of the three limits
    ' shown.
    If Scanner_DPI = 2 Then
      Label12.Text = "End X ( max 1648 )"
      Label13.Text = "End Y ( max 2338 )"
    ElseIf Scanner_DPI = 3 Then
      Label12.Text = "End X ( max 2480 )"
      Label13.Text = "End Y ( max 3507 )"
    ElseIf Scanner_DPI = 4 Then
      Label12.Text = "End X ( max 4960 )"
      Label13.Text = "End Y ( max 7015 )"
    End If

    sx.Text = 0
    sy.Text = 0
    ex.Text = 1400
    ey.Text = 800

  End Sub

  Private Sub MemTxt_Change()
  End Sub

  Private Sub OK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OK.Click
    Dim i As Integer

    Dim hFile As Object
    Dim stringa As String

    Dim flm As Boolean
    Dim pt As Integer

    Dim res As Object

    Dim estensione As String


    rc1.Text = ""
    tot.Text = ""
    Me.Refresh()

    If CheckF.CheckState = System.Windows.Forms.CheckState.Unchecked And CheckR.CheckState = System.Windows.Forms.CheckState.Unchecked Then
      MsgBox("Enable a scan option ( front/rear) !")
      Exit Sub
    End If

    flm = False

    ' The odd modes (1, 3 and 5) are the only ones that send file names to the driver. The
    ' extension pairs modes 0 and 1 with .bmp, 2 and 3 with .jpg, and 4 and 5 with .pdf, and it
    ' only names the files written from memory further down.
    If CmbMode.SelectedIndex = 1 Or CmbMode.SelectedIndex = 3 Or CmbMode.SelectedIndex = 5 Then flm = True

    estensione = ".bmp"
    If CmbMode.SelectedIndex = 0 Or CmbMode.SelectedIndex = 1 Then estensione = ".bmp"
    If CmbMode.SelectedIndex = 2 Or CmbMode.SelectedIndex = 3 Then estensione = ".jpg"
    If CmbMode.SelectedIndex = 4 Or CmbMode.SelectedIndex = 5 Then estensione = ".pdf"

    ' pointer at zero
    rdscanf_PLUS_EX.dwImageSizeFront = 0
    rdscanf_PLUS_EX.dwImageSizeRear = 0
    rdscanf_PLUS_EX.dwIR_ImageSizeFront = 0
    rdscanf_PLUS_EX.dwIR_ImageSizeRear = 0
    rdscanf_PLUS_EX.dwUV_ImageSizeFront = 0
    rdscanf_PLUS_EX.dwUV_ImageSizeRear = 0

    ' The structure keeps its values between clicks, so clearing sizes and pointers means a
    ' nonzero size read after the call belongs to this scan, not to a handle a previous click
    ' already freed.
    rdscanf_PLUS_EX.pImageFront = 0
    rdscanf_PLUS_EX.pImageRear = 0
    rdscanf_PLUS_EX.pIR_ImageFront = 0
    rdscanf_PLUS_EX.pIR_ImageRear = 0
    rdscanf_PLUS_EX.pUV_ImageFront = 0
    rdscanf_PLUS_EX.pUV_ImageRear = 0


    ' CType throws on empty or non-numeric text: the message goes to rc1 and nothing is scanned.
    ' The same holds for the brightness and threshold boxes below.
    Try
      rdscanf_PLUS_EX.dwStartX = CType(sx.Text, Integer)       ' X location of scan area in pixels
      rdscanf_PLUS_EX.dwStartY = CType(sy.Text, Integer)       ' Y location of scan area in pixels
      rdscanf_PLUS_EX.dwEndX = CType(ex.Text, Integer)     ' X end of scan area in pixels
      rdscanf_PLUS_EX.dwEndY = CType(ey.Text, Integer)
    Catch e As Exception When TypeOf e Is InvalidCastException OrElse TypeOf e Is OverflowException
      rc1.Text = e.Message
      Exit Sub
    End Try

    ' CheckState converts to 0 when unchecked and 1 when checked. BitsPerPixel is a single field,
    ' so when both sides are ticked the rear combo's choice, set later, replaces the front one.
    If CType(CheckF.CheckState, Integer) Then

      If CmbBPPFront.SelectedIndex = 0 Then rdscanf_PLUS_EX.BitsPerPixel = 8  '  bits per pixel: 8 = 256 grey levels
      If CmbBPPFront.SelectedIndex = 1 Then rdscanf_PLUS_EX.BitsPerPixel = 24  '  bits per pixel: 24 = color
      If CmbBPPFront.SelectedIndex = 2 Then rdscanf_PLUS_EX.BitsPerPixel = 4  '  bits per pixel: 4 = 16 grey levels
      If CmbBPPFront.SelectedIndex = 3 Then rdscanf_PLUS_EX.BitsPerPixel = 1  '  bits per pixel: 1 = Black & White

      Try
        rdscanf_PLUS_EX.BrightnessFront = CType(luF.Text, Integer)       ' brightness level: 1(min) ... 255(max)
        rdscanf_PLUS_EX.ThresholdFront = CType(soF.Text, Integer)        ' threshold level: 1(Soglia min) ... 255(Soglia max)
      Catch e As Exception When TypeOf e Is InvalidCastException OrElse TypeOf e Is OverflowException
        rc1.Text = e.Message
        Exit Sub
      End Try


      If flm Then
        Dim MyImageNameBuilder As New System.Text.StringBuilder
        MyImageNameBuilder.EnsureCapacity(512)    ' Set the capacity.

        MyImageNameBuilder.Insert(0, CType(nmF.Text, String), 1)

        ' The name is padded with Chr(0) to 512 characters to fill the fixed char array. The name
        ' must contain a dot, otherwise pt below is -1 and Insert throws.
        MyImageNameBuilder.Append(Chr(0), 512 - nmF.Text.Length)

        rdscanf_PLUS_EX.ImageNameFront = CType(MyImageNameBuilder.ToString(), Char())

        ' transparency names for the files
        pt = MyImageNameBuilder.ToString().LastIndexOf(".")

        ' IR part
        MyImageNameBuilder.Insert(pt, "IR")
        ' LastIndexOf finds the extension dot, because the padding holds no dots, and Insert puts
        ' IR before it. For example, "pr2fileFront.bmp" becomes "pr2fileFrontIR.bmp", and Replace
        ' then gives "pr2fileFrontUV.bmp" for the UV copy.
        rdscanf_PLUS_EX.IR_ImageNameFront = CType(MyImageNameBuilder.ToString(), Char())

        ' UV part
        MyImageNameBuilder.Replace("IR", "UV")
        rdscanf_PLUS_EX.UV_ImageNameFront = CType(MyImageNameBuilder.ToString(), Char())
      End If


      ' This value stands only if rear is unticked; the rear block overwrites it with 2 when both
      ' are ticked.
      rdscanf_PLUS_EX.ScanMode = 0  ' only front

    End If

    If CType(CheckR.CheckState, Integer) Then

      If CmbBPPRear.SelectedIndex = 0 Then rdscanf_PLUS_EX.BitsPerPixel = 8  '  bits per pixel: 8 = 256 grey levels
      If CmbBPPRear.SelectedIndex = 1 Then rdscanf_PLUS_EX.BitsPerPixel = 24  '  bits per pixel: 24 = color
      If CmbBPPRear.SelectedIndex = 2 Then rdscanf_PLUS_EX.BitsPerPixel = 4  '  bits per pixel: 4 = 16 grey levels
      If CmbBPPRear.SelectedIndex = 3 Then rdscanf_PLUS_EX.BitsPerPixel = 1  '  bits per pixel: 1 = Black & White

      Try
        rdscanf_PLUS_EX.BrightnessRear = CType(luR.Text, Integer)       ' brightness level: 1(min) ... 255(max)
        rdscanf_PLUS_EX.ThresholdRear = CType(soR.Text, Integer)        ' threshold level: 1(Soglia min) ... 255(Soglia max)
      Catch e As Exception When TypeOf e Is InvalidCastException OrElse TypeOf e Is OverflowException
        rc1.Text = e.Message
        Exit Sub
      End Try

      If flm Then
        Dim MyImageNameBuilder As New System.Text.StringBuilder
        MyImageNameBuilder.EnsureCapacity(512)    ' Set the capacity.

        MyImageNameBuilder.Insert(0, CType(nmR.Text, String), 1)
        MyImageNameBuilder.Append(Chr(0), 512 - nmR.Text.Length)

        rdscanf_PLUS_EX.ImageNameRear = CType(MyImageNameBuilder.ToString(), Char())

        ' transparency names for the files
        pt = MyImageNameBuilder.ToString().LastIndexOf(".")

        ' IR part
        MyImageNameBuilder.Insert(pt, "IR")
        rdscanf_PLUS_EX.IR_ImageNameRear = CType(MyImageNameBuilder.ToString(), Char())

        ' UV part
        MyImageNameBuilder.Replace("IR", "UV")
        rdscanf_PLUS_EX.UV_ImageNameRear = CType(MyImageNameBuilder.ToString(), Char())
      End If

      ' The rear block runs after the front block, so it decides the final mode: 2 when both are
      ' ticked, 1 when only rear is.
      If CType(CheckF.CheckState, Integer) Then
        rdscanf_PLUS_EX.ScanMode = 2 ' both
      Else
        rdscanf_PLUS_EX.ScanMode = 1  ' only rear
      End If

    End If

    ' The progress bar is set up for this form's handle before the scan starts. Timer returns
    ' seconds since midnight, and the difference is shown with "##0.##", so 1.234 s appears as
    ' "1.23".
    iniz = Microsoft.VisualBasic.Timer
    rc = DrvProgressBar(cha, Me.Handle.ToInt32, 200, 520, 100, 20, CreateSolidBrush(RGB(255, 0, 0)))
    rc = ScanRead_PlusEx(cha, rdscanf_PLUS_EX, CmbMode.SelectedIndex)
    fine = Microsoft.VisualBasic.Timer
    tot.Text = VB6.Format(fine - iniz, "##0.##")

    stringa = New String(" ", 20)
    stringa = CStr(rc)
    ' Shows the code number followed by Getrc's text for it.
    rc1.Text = stringa & "  " & Getrc(rc)

    ' The handles and sizes go into text boxes and are read back from them below, so the memory
    ' that gets written and freed is the one displayed here.
    memh1F.Text = CType(rdscanf_PLUS_EX.pImageFront, Integer)
    limg1F.Text = rdscanf_PLUS_EX.dwImageSizeFront
    memh1R.Text = CType(rdscanf_PLUS_EX.pImageRear, Integer)
    limg1R.Text = rdscanf_PLUS_EX.dwImageSizeRear

    ' Verifica errore
    If rc <> 0 Then Exit Sub  ' Errore presente

    ' Runs only when the driver returned a nonzero size. GlobalLock's pointer is kept in res and
    ' passed to WriteFile as the buffer, which writes limg1F bytes. CREATE_ALWAYS replaces
    ' pr2memFront plus the mode's extension on every scan, and i receives the count of bytes
    ' written.
    If CDbl(limg1F.Text) <> 0 Then   ' Legge tavola PR2 immagine intera
      res = GlobalLock(CType(memh1F.Text, Integer))
      If res = 0 Then
        MsgBox("Error on GlobalLock(1)")
      End If

      stringa = ApplicationData & "\pr2memFront" & estensione
      hFile = CreateFile(stringa, GENERIC_WRITE, 0, 0, CREATE_ALWAYS, FILE_ATTRIBUTE_NORMAL, 0)
      If hFile = INVALID_HANDLE_VALUE Then
        MsgBox("Error on CreateFile(1)")
      End If

      res = WriteFile(hFile, res, CInt(limg1F.Text), i, 0)
      If res = 0 Then
        MsgBox("Error on WriteFile(1)")
      End If

      res = CloseHandle(hFile)
      If res = 0 Then
        MsgBox("Error on CloseHandle(1)")
      End If

      res = GlobalUnlock(CType(memh1F.Text, Integer))
      ' GlobalUnlock also returns 0 when the lock count just drops to zero, so only a nonzero
      ' LastDllError is treated as a failure.
      If res = 0 AndAlso Err.LastDllError <> 0 Then
        MsgBox("Error on GlobalUnlock(1)")
      End If

      res = GlobalFree(CType(memh1F.Text, Integer))
      ' GlobalFree returns 0 on success and the handle back on failure, hence the test for
      ' nonzero.
      If res <> 0 Then
        MsgBox("Error on GlobalFree(1)")
      End If

    End If

    If CDbl(limg1R.Text) <> 0 Then   ' Legge tavola PR2 immagine intera
      ' With Option Strict Off, the text is converted to the handle implicitly, giving the same
      ' value the front block gets with CType.
      res = GlobalLock(memh1R.Text)
      If res = 0 Then
        MsgBox("Error on GlobalLock(1)")
      End If

      stringa = ApplicationData & "\pr2memRear" & estensione
      hFile = CreateFile(stringa, GENERIC_WRITE, 0, 0, CREATE_ALWAYS, FILE_ATTRIBUTE_NORMAL, 0)
      If hFile = INVALID_HANDLE_VALUE Then
        MsgBox("Error on CreateFile(1)")
      End If

      res = WriteFile(hFile, res, CInt(limg1R.Text), i, 0)
      If res = 0 Then
        MsgBox("Error on WriteFile(1)")
      End If

      res = CloseHandle(hFile)
      If res = 0 Then
        MsgBox("Error on CloseHandle(1)")
      End If

      res = GlobalUnlock(memh1R.Text)
      If res = 0 AndAlso Err.LastDllError <> 0 Then
        MsgBox("Error on GlobalUnlock(1)")
      End If

      res = GlobalFree(CType(memh1R.Text, Integer))
      If res <> 0 Then
        MsgBox("Error on GlobalFree(1)")
      End If
    End If

  End Sub
    ''' <summary>
    ''' Each index picks a fixed pair of names in ApplicationData: even indices give pr2mem and odd
    ''' ones pr2file, with .bmp, .jpg and .pdf by pairs. Any name typed or browsed before is
    ''' overwritten.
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

  ''' <summary>
  ''' The dialog opens in ApplicationData with the front name's base name preset. A .bmp or .jpg
  ''' name selects the matching filter, while any other extension leaves the previous filter index.
  ''' The chosen file is read through ImageCopy into VisualNew's picture box and shown zoomed.
  ''' </summary>
  Private Sub BtnBrowse_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles BtnBrowse.Click

    OpenFileDialog1.InitialDirectory = ApplicationData
    OpenFileDialog1.Filter = "Bitmap files (*.bmp)|*.bmp|JPEG files (*.jpg)|*.jpg"

    Dim path1 As String = Path.GetFileNameWithoutExtension(nmF.Text)
    OpenFileDialog1.FileName = path1

    If Path.GetExtension(nmF.Text) = ".bmp" Then OpenFileDialog1.FilterIndex = 1
    If Path.GetExtension(nmF.Text) = ".jpg" Then OpenFileDialog1.FilterIndex = 2

    Dim MyDialogResult As DialogResult = OpenFileDialog1.ShowDialog()

    Dim stm1 As IO.FileStream

    If MyDialogResult = DialogResult.OK And _
    (Not OpenFileDialog1.FileName Is Nothing Or _
    OpenFileDialog1.FileName <> String.Empty) Then
      stm1 = New FileStream(OpenFileDialog1.FileName, _
      FileMode.Open, FileAccess.Read)

      VisualNew.PictureBox1.BackgroundImage = _
      ImageCopy(stm1)

      VisualNew.PictureBox1.BackgroundImageLayout = _
      ImageLayout.Zoom

      VisualNew.Show()
    End If

  End Sub

End Class
