' Lets the user set up and run a full-page front and/or rear scan on the channel held in canale,
' then save and view the resulting images. The Load handler fills in default settings, and editing
' canale copies the channel into Pr2E_Scan.cha. OK_Click copies the form fields into the shared
' rdscaFR_FULL structure, starts a progress bar, calls ScanReadFullPaperFR and times it. If the
' call returns zero, each memory image it hands back is written to a file and its global memory
' block is released. The view buttons let the user pick a bitmap path, check that it exists and
' show it in visua.
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class m_rdscaFullFR
    Inherits System.Windows.Forms.Form

    Private Sub canale_TextChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles canale.TextChanged
        ' Keeps the module-level channel in step with the text box, so later driver calls use the
        ' edited value.
        Pr2E_Scan.cha = canale.Text
    End Sub

    Private Sub Cancel_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub

    Private Sub m_rdscaFullFR_Load(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim grayscaleF As Object
        Dim ScanMode As Object

        ' Setting canale.Text here raises canale_TextChanged, which writes the same value back
        ' into Pr2E_Scan.cha.
        canale.Text = cha
        scF.Text = 1
        luF.Text = 100
        soF.Text = 100
        scR.Text = 1
        luR.Text = 100
        soR.Text = 100

        grayscaleF = 1
        ScanMode = 0
        ex.Text = 0
        ey.Text = 0

        ' Default target bitmaps for the front and rear sides, both under the ApplicationData
        ' folder.
        nmF.Text = ApplicationData + "\pr2Front.bmp"
        nmR.Text = ApplicationData + "\pr2Rear.bmp"

        Txt_Flag.Text = 0
    End Sub

    Private Sub OK_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles OK.Click

        ' Declarations for image acquistion
        Dim pImageF As Object
        Dim pImageR As Object
        Dim llImageF As Object
        Dim llImageR As Object
        Dim hFile As Object
        Dim swrc As Object
        Dim unlockResult As Object
        Dim returnValue As Object

        Dim sTmp2 As String
        Dim bytesWritten As Integer
        Dim fname As String

        Dim lockedPtr As Object

        rc1.Text = ""
        tot.Text = ""

        Me.Refresh()

        ' A CheckState of 0 means unchecked, so at least one side must be selected before the
        ' driver is called.
        If CheckF.CheckState = 0 And CheckR.CheckState = 0 Then
            MsgBox("Enable a scan option ( front/rear) !")
            Exit Sub
        End If

        If CheckF.CheckState Then
            ' Reading Configuration ...................
            Dim par1 As New System.Text.StringBuilder
            rdscaFR_FULL.grayscaleF = scF.Text
            rdscaFR_FULL.LuminF = luF.Text
            rdscaFR_FULL.SogliaF = soF.Text
            rdscaFR_FULL.ScanMode = 0
            par1.EnsureCapacity(512) 'set the capacity
            par1.Insert(0, nmF.Text, 1) 'Add the image path name
            ' Pads the path with NUL characters to a fixed 512 characters. For example, a
            ' 30-character path gets 482 NULs, so BitmapNameF always receives a 512-element array.
            par1.Append(Chr(0), 512 - nmF.Text.Length) 'fill with 0
            rdscaFR_FULL.BitmapNameF = par1.ToString.ToCharArray
        End If

        If CheckR.CheckState Then
            ' Reading Configuration ...................

            Dim par2 As New System.Text.StringBuilder
            rdscaFR_FULL.grayscaleR = scR.Text
            rdscaFR_FULL.LuminR = luR.Text
            rdscaFR_FULL.SogliaR = soR.Text

            par2.EnsureCapacity(512) 'set the capacity
            par2.Insert(0, nmR.Text, 1) 'Add the image path name
            par2.Append(Chr(0), 512 - nmR.Text.Length) ' fill with 0
            rdscaFR_FULL.BitmapNameR = par2.ToString.ToCharArray
            If CheckF.CheckState Then rdscaFR_FULL.ScanMode = 2 Else rdscaFR_FULL.ScanMode = 1
        End If

        iniz = Microsoft.VisualBasic.Timer
        rc = DrvProgressBar(cha, Me.Handle.ToInt32, 480, 415, 100, 20, CreateSolidBrush(RGB(255, 0, 0)))

        ' Initialize acquisition variables
        rdscaFR_FULL.pImageF = 0
        rdscaFR_FULL.llImageF = 0
        rdscaFR_FULL.pImageR = 0
        rdscaFR_FULL.llImageR = 0

        ' The start time is taken again so that the progress-bar setup is left out of the measured
        ' time. Timer gives seconds since midnight.
        iniz = Microsoft.VisualBasic.Timer

        rc = ScanReadFullPaperFR(cha, rdscaFR_FULL, CInt(Txt_Flag.Text))

        fine = Microsoft.VisualBasic.Timer

        ' For example, a difference of 1.234 seconds is shown as "1.23".
        tot.Text = VB6.Format(fine - iniz, "##0.##")

        sTmp2 = New String(CChar(" "), 20)

        sTmp2 = CStr(rc)

        ' Shows the numeric return code followed by the text that Getrc gives for it.
        rc1.Text = sTmp2 + "  " + Getrc(rc)

        pImageF = rdscaFR_FULL.pImageF
        llImageF = rdscaFR_FULL.llImageF
        pImageR = rdscaFR_FULL.pImageR
        llImageR = rdscaFR_FULL.llImageR

        ' On any nonzero code the method returns before updating the size fields or touching the
        ' image buffers.
        If rc <> 0 Then
            Exit Sub
        End If

        ex.Text = rdscaFR_FULL.Width
        ey.Text = rdscaFR_FULL.Height

        ' A nonzero length means the driver returned a front image in a global memory block, which
        ' is saved and then released here.
        If llImageF <> 0 Then
            ' Saving front image

            lockedPtr = GlobalLock(pImageF)
            If lockedPtr = 0 Then MsgBox("Error on GlobalLock(1)")
            fname = ApplicationData + "\pr2memF.bmp"

            ' CREATE_ALWAYS overwrites any earlier pr2memF.bmp, and a share mode of 0 opens the
            ' file exclusively while it is being written.
            hFile = CreateFile(fname, GENERIC_WRITE, 0, 0, CREATE_ALWAYS, FILE_ATTRIBUTE_NORMAL, 0)

            If hFile = INVALID_HANDLE_VALUE Then
                MsgBox("Error on CreateFile(1)")
            End If

            swrc = WriteFile(hFile, lockedPtr, llImageF, bytesWritten, 0)

            If swrc = 0 Then
                MsgBox("Error on WriteFile(1)")
            End If

            returnValue = CloseHandle(hFile)

            If returnValue = 0 Then
                MsgBox("Error on CloseHandle(1)")
            End If

            ' The block is unlocked before it is freed. A zero result is also normal once the lock
            ' count reaches zero, so it counts as an error only when LastDllError is set.
            unlockResult = GlobalUnlock(pImageF)


            If unlockResult = 0 AndAlso Err.LastDllError <> 0 Then
                MsgBox("Error on GlobalUnlock(1)")
            End If

            returnValue = GlobalFree(pImageF)

            ' GlobalFree returns zero on success and the handle itself on failure.
            If returnValue <> 0 Then
                MsgBox("Error on GlobalFree(1)")
            End If

        End If

        ' The rear image follows the same lock, write, close, unlock and free sequence, but into
        ' pr2memR.bmp.
        If llImageR <> 0 Then
            ' Saving image rear

            lockedPtr = GlobalLock(pImageR)
            If lockedPtr = 0 Then MsgBox("Error on GlobalLock(1)")
            fname = ApplicationData + "\pr2memR.bmp"

            hFile = CreateFile(fname, GENERIC_WRITE, 0, 0, CREATE_ALWAYS, FILE_ATTRIBUTE_NORMAL, 0)

            If hFile = INVALID_HANDLE_VALUE Then
                MsgBox("Error on CreateFile(1)")
            End If

            swrc = WriteFile(hFile, lockedPtr, llImageR, bytesWritten, 0)

            If swrc = 0 Then
                MsgBox("Error on WriteFile(1)")
            End If

            returnValue = CloseHandle(hFile)

            If returnValue = 0 Then
                MsgBox("Error on CloseHandle(1)")
            End If

            unlockResult = GlobalUnlock(pImageR)
            If unlockResult = 0 AndAlso Err.LastDllError <> 0 Then
                MsgBox("Error on GlobalUnlock(1)")
            End If

            returnValue = GlobalFree(pImageR)

            If returnValue <> 0 Then
                MsgBox("Error on GlobalFree(1)")
            End If

        End If

    End Sub


    Private Sub viewF_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles viewF.Click

        Dim fname As String
        Dim fname1 As Object

        ' The default answer is the configured front path, and backslashes are turned into the
        ' platform's directory separator.
        fname1 = InputBox("Bitmap name", "View", nmF.Text).Replace("\"c, IO.Path.DirectorySeparatorChar)

        If fname1 <> "" Then
            ' Dir returns an empty string when no file matches, and that case is reported before
            ' anything is shown.
            fname = Dir(CStr(fname1))

            If fname = "" Then
                MsgBox("File not found")
                Exit Sub
            End If

            ShowBitmap(CStr(fname1))
            visua.Show()
        Else
            MsgBox("File front not defined")
        End If

    End Sub
    Private Sub viewR_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles viewR.Click

        Dim fname As String
        Dim fname1 As Object

        ' Same lookup as viewF_Click, but it starts from the rear bitmap path.
        fname1 = InputBox("Bitmap name", "View", nmR.Text).Replace("\"c, IO.Path.DirectorySeparatorChar)

        If fname1 <> "" Then
            fname = Dir(CStr(fname1))

            If fname = "" Then
                MsgBox("File not found")
                Exit Sub
            End If

            ShowBitmap(CStr(fname1))
            visua.Show()
        Else
            MsgBox("File rear not defined")
        End If

    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub
End Class
