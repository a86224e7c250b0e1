' Runs a scan into one of nine numbered memory slots on each press of OK, then saves any captured
' front and rear images to bitmap files. The handler first zeroes the handle and length fields of
' all nine scamemNFR structures and clears their text boxes. It then fills the slot chosen by nw
' and num_fin with the front/rear options and the sx, sy, ex, ey area, and calls ScanReadMemFR.
' Afterwards it copies every slot's handle and length into the text boxes, shows the elapsed time
' and the return code, and moves num_fin forward when several slots are in use. Only when rc is
' zero does it write each non-empty memory block to pr2memNF.bmp or pr2memNR.bmp under
' ApplicationData and then release that block.
Imports Microsoft.VisualBasic.Compatibility

Partial Friend Class m_scamemFR
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each press starts from a blank result state, because all nine slots are zeroed before any
    ''' slot is scanned. As a result, the saving code at the end finds nonzero lengths only in the
    ''' slot or slots filled by this press. Example: with nw at 2 and num_fin at 3, slots 1, 2 and 4
    ''' to 9 keep length 0 and are skipped, so only the images of scamem3FR are written.
    ''' </summary>
    Private Sub OK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OK.Click
        ' rc1 and tot are blanked so that an old return code or time is not shown while the new
        ' scan runs.
        rc1.Text = ""
        tot.Text = ""
        ' hwF/hwR and llimgF/llimgR are set to 0 for every slot. The later "<> 0" tests depend on
        ' this reset: a length left over from an earlier press would send that old handle through
        ' lock, write and free again.
        scamem1FR.fin.hwF = 0 : scamem1FR.fin.llimgF = 0
        scamem1FR.fin.hwR = 0 : scamem1FR.fin.llimgR = 0
        ' The boxes are emptied as well. They are refilled from the fin fields only after the
        ' scan, and the saving code reads handles and lengths back from these boxes, not from the
        ' structures.
        memh1F.Text = "" : limg1F.Text = ""
        memh1R.Text = "" : limg1R.Text = ""
        scamem2FR.fin.hwF = 0 : scamem2FR.fin.llimgF = 0
        scamem2FR.fin.hwR = 0 : scamem2FR.fin.llimgR = 0
        memh2F.Text = "" : limg2F.Text = ""
        memh2R.Text = "" : limg2R.Text = ""
        scamem3FR.fin.hwF = 0 : scamem3FR.fin.llimgF = 0
        scamem3FR.fin.hwR = 0 : scamem3FR.fin.llimgR = 0
        memh3F.Text = "" : limg3F.Text = ""
        memh3R.Text = "" : limg3R.Text = ""
        scamem4FR.fin.hwF = 0 : scamem4FR.fin.llimgF = 0
        scamem4FR.fin.hwR = 0 : scamem4FR.fin.llimgR = 0
        memh4F.Text = "" : limg4F.Text = ""
        memh4R.Text = "" : limg4R.Text = ""
        scamem5FR.fin.hwF = 0 : scamem5FR.fin.llimgF = 0
        scamem5FR.fin.hwR = 0 : scamem5FR.fin.llimgR = 0
        memh5F.Text = "" : limg5F.Text = ""
        memh5R.Text = "" : limg5R.Text = ""
        scamem6FR.fin.hwF = 0 : scamem6FR.fin.llimgF = 0
        scamem6FR.fin.hwR = 0 : scamem6FR.fin.llimgR = 0
        memh6F.Text = "" : limg6F.Text = ""
        memh6R.Text = "" : limg6R.Text = ""
        scamem7FR.fin.hwF = 0 : scamem7FR.fin.llimgF = 0
        scamem7FR.fin.hwR = 0 : scamem7FR.fin.llimgR = 0
        memh7F.Text = "" : limg7F.Text = ""
        memh7R.Text = "" : limg7R.Text = ""
        scamem8FR.fin.hwF = 0 : scamem8FR.fin.llimgF = 0
        scamem8FR.fin.hwR = 0 : scamem8FR.fin.llimgR = 0
        memh8F.Text = "" : limg8F.Text = ""
        memh8R.Text = "" : limg8R.Text = ""
        scamem9FR.fin.hwF = 0 : scamem9FR.fin.llimgF = 0
        scamem9FR.fin.hwR = 0 : scamem9FR.fin.llimgR = 0
        memh9F.Text = "" : limg9F.Text = ""
        memh9R.Text = "" : limg9R.Text = ""

        ' Refresh repaints the form at once, so the emptied boxes are visible before the scan call
        ' runs inside this same handler.
        Me.Refresh()
        ' fine and iniz both start at almost the same Timer value. If no slot block runs, the time
        ' shown in tot is then about 0 and not a leftover difference.
        fine = Microsoft.VisualBasic.Timer()
        iniz = Microsoft.VisualBasic.Timer
        Dim a As String
        ' These are declared As Object, so the comparisons with 0 and INVALID_HANDLE_VALUE below
        ' are resolved at run time from whatever the API declarations return.
        Dim lpBuffer, ret1, ret2, ret3, hf, freeResult As Object
        ' WriteFile fills this with its byte count. Success is judged from the WriteFile return
        ' value, not from this count.
        Dim NumberOfBytesWritten As Integer
        Dim szFilename As String
        ' At least one side must be enabled. When both boxes are unchecked the handler only shows
        ' a message and leaves everything cleared, because all scanning and saving code sits in
        ' the Else branch.
        If CheckF.CheckState = System.Windows.Forms.CheckState.Unchecked And CheckR.CheckState = System.Windows.Forms.CheckState.Unchecked Then
            MsgBox("Enable a scan option ( front/rear) !")

        Else
            ' Slot 1 is chosen when nw is 1 or when the counter num_fin is 1; the blocks for slots
            ' 2 to 9 test only num_fin. CDbl converts nw.Text, so a non-numeric entry raises a
            ' conversion error at this line.
            If CDbl(nw.Text) = 1 Or num_fin = 1 Then
                ' CheckState is used as a truth value. Unchecked is 0 and so False, while Checked
                ' and Indeterminate are nonzero and count as enabled.
                If CheckF.CheckState Then
                    scamem1FR.scF = scF.Text
                    scamem1FR.luF = luF.Text
                    scamem1FR.soF = soF.Text
                    ' ScanMode starts at 0 (front only) here; the rear block below may overwrite
                    ' it.
                    scamem1FR.ScanMode = 0
                End If
                ' The rear block must come after the front block because it sets the final mode: 2
                ' when front is also checked, 1 when only rear is checked. Example: with both
                ' checked the mode goes 0 then 2; with rear only, the front block is skipped and
                ' the mode is set to 1.
                If CheckR.CheckState Then
                    scamem1FR.scR = scR.Text
                    scamem1FR.luR = luR.Text
                    scamem1FR.soR = soR.Text
                    If CheckF.CheckState Then
                        scamem1FR.ScanMode = 2
                    Else
                        scamem1FR.ScanMode = 1
                    End If
                End If

                ' The scan area corners come from the sx, sy, ex, ey boxes. They are stored in
                ' fin, the same sub-structure whose hw and llimg fields are read back after the
                ' call.
                scamem1FR.fin.sx = sx.Text
                scamem1FR.fin.sy = sy.Text
                scamem1FR.fin.ex = ex.Text
                scamem1FR.fin.ey = ey.Text
                ' iniz is taken again just before the call, so tot measures only ScanReadMemFR and
                ' not the setup above.
                iniz = Microsoft.VisualBasic.Timer
                ' cha, nw.Text and fl.Text are passed to ScanReadMemFR along with the slot
                ' structure. After the call the handler reads that slot's fin.hwF, fin.llimgF,
                ' fin.hwR and fin.llimgR to find the images, and rc decides whether saving
                ' happens.
                rc = ScanReadMemFR(cha, nw.Text, scamem1FR, fl.Text)
                fine = Microsoft.VisualBasic.Timer
            End If
            ' The blocks for slots 2 to 9 differ only in which scamemNFR they fill. With nw at 1
            ' and num_fin at 2, both the slot 1 block and this block run, and tot then reflects
            ' only the last call because iniz is taken again before it.
            If num_fin = 2 Then
                If CheckF.CheckState Then
                    scamem2FR.scF = scF.Text
                    scamem2FR.luF = luF.Text
                    scamem2FR.soF = soF.Text
                    scamem2FR.ScanMode = 0
                End If
                If CheckR.CheckState Then
                    scamem2FR.scR = scR.Text
                    scamem2FR.luR = luR.Text
                    scamem2FR.soR = soR.Text
                    If CheckF.CheckState Then
                        scamem2FR.ScanMode = 2
                    Else
                        scamem2FR.ScanMode = 1
                    End If
                End If
                scamem2FR.fin.sx = sx.Text
                scamem2FR.fin.sy = sy.Text
                scamem2FR.fin.ex = ex.Text
                scamem2FR.fin.ey = ey.Text
                iniz = Microsoft.VisualBasic.Timer
                rc = ScanReadMemFR(cha, nw.Text, scamem2FR, fl.Text)
                fine = Microsoft.VisualBasic.Timer
            End If
            If num_fin = 3 Then
                If CheckF.CheckState Then
                    scamem3FR.scF = scF.Text
                    scamem3FR.luF = luF.Text
                    scamem3FR.soF = soF.Text
                    scamem3FR.ScanMode = 0
                End If
                If CheckR.CheckState Then
                    scamem3FR.scR = scR.Text
                    scamem3FR.luR = luR.Text
                    scamem3FR.soR = soR.Text
                    If CheckF.CheckState Then
                        scamem3FR.ScanMode = 2
                    Else
                        scamem3FR.ScanMode = 1
                    End If
                End If
                scamem3FR.fin.sx = sx.Text
                scamem3FR.fin.sy = sy.Text
                scamem3FR.fin.ex = ex.Text
                scamem3FR.fin.ey = ey.Text
                iniz = Microsoft.VisualBasic.Timer
                rc = ScanReadMemFR(cha, nw.Text, scamem3FR, fl.Text)
                fine = Microsoft.VisualBasic.Timer
            End If

            If num_fin = 4 Then
                If CheckF.CheckState Then
                    scamem4FR.scF = scF.Text
                    scamem4FR.luF = luF.Text
                    scamem4FR.soF = soF.Text
                    scamem4FR.ScanMode = 0
                End If
                If CheckR.CheckState Then
                    scamem4FR.scR = scR.Text
                    scamem4FR.luR = luR.Text
                    scamem4FR.soR = soR.Text
                    If CheckF.CheckState Then
                        scamem4FR.ScanMode = 2
                    Else
                        scamem4FR.ScanMode = 1
                    End If
                End If
                scamem4FR.fin.sx = sx.Text
                scamem4FR.fin.sy = sy.Text
                scamem4FR.fin.ex = ex.Text
                scamem4FR.fin.ey = ey.Text
                iniz = Microsoft.VisualBasic.Timer
                rc = ScanReadMemFR(cha, nw.Text, scamem4FR, fl.Text)
                fine = Microsoft.VisualBasic.Timer
            End If
            If num_fin = 5 Then
                If CheckF.CheckState Then
                    scamem5FR.scF = scF.Text
                    scamem5FR.luF = luF.Text
                    scamem5FR.soF = soF.Text
                    scamem5FR.ScanMode = 0
                End If
                If CheckR.CheckState Then
                    scamem5FR.scR = scR.Text
                    scamem5FR.luR = luR.Text
                    scamem5FR.soR = soR.Text
                    If CheckF.CheckState Then
                        scamem5FR.ScanMode = 2
                    Else
                        scamem5FR.ScanMode = 1
                    End If
                End If
                scamem5FR.fin.sx = sx.Text
                scamem5FR.fin.sy = sy.Text
                scamem5FR.fin.ex = ex.Text
                scamem5FR.fin.ey = ey.Text
                iniz = Microsoft.VisualBasic.Timer
                rc = ScanReadMemFR(cha, nw.Text, scamem5FR, fl.Text)
                fine = Microsoft.VisualBasic.Timer
            End If
            If num_fin = 6 Then
                If CheckF.CheckState Then
                    scamem6FR.scF = scF.Text
                    scamem6FR.luF = luF.Text
                    scamem6FR.soF = soF.Text
                    scamem6FR.ScanMode = 0
                End If
                If CheckR.CheckState Then
                    scamem6FR.scR = scR.Text
                    scamem6FR.luR = luR.Text
                    scamem6FR.soR = soR.Text
                    If CheckF.CheckState Then
                        scamem6FR.ScanMode = 2
                    Else
                        scamem6FR.ScanMode = 1
                    End If
                End If
                scamem6FR.fin.sx = sx.Text
                scamem6FR.fin.sy = sy.Text
                scamem6FR.fin.ex = ex.Text
                scamem6FR.fin.ey = ey.Text
                iniz = Microsoft.VisualBasic.Timer
                rc = ScanReadMemFR(cha, nw.Text, scamem6FR, fl.Text)
                fine = Microsoft.VisualBasic.Timer
            End If
            If num_fin = 7 Then
                If CheckF.CheckState Then
                    scamem7FR.scF = scF.Text
                    scamem7FR.luF = luF.Text
                    scamem7FR.soF = soF.Text
                    scamem7FR.ScanMode = 0
                End If
                If CheckR.CheckState Then
                    scamem7FR.scR = scR.Text
                    scamem7FR.luR = luR.Text
                    scamem7FR.soR = soR.Text
                    If CheckF.CheckState Then
                        scamem7FR.ScanMode = 2
                    Else
                        scamem7FR.ScanMode = 1
                    End If
                End If
                scamem7FR.fin.sx = sx.Text
                scamem7FR.fin.sy = sy.Text
                scamem7FR.fin.ex = ex.Text
                scamem7FR.fin.ey = ey.Text
                iniz = Microsoft.VisualBasic.Timer
                rc = ScanReadMemFR(cha, nw.Text, scamem7FR, fl.Text)
                fine = Microsoft.VisualBasic.Timer
            End If
            If num_fin = 8 Then
                If CheckF.CheckState Then
                    scamem8FR.scF = scF.Text
                    scamem8FR.luF = luF.Text
                    scamem8FR.soF = soF.Text
                    scamem8FR.ScanMode = 0
                End If
                If CheckR.CheckState Then
                    scamem8FR.scR = scR.Text
                    scamem8FR.luR = luR.Text
                    scamem8FR.soR = soR.Text
                    If CheckF.CheckState Then
                        scamem8FR.ScanMode = 2
                    Else
                        scamem8FR.ScanMode = 1
                    End If
                End If
                scamem8FR.fin.sx = sx.Text
                scamem8FR.fin.sy = sy.Text
                scamem8FR.fin.ex = ex.Text
                scamem8FR.fin.ey = ey.Text
                iniz = Microsoft.VisualBasic.Timer
                rc = ScanReadMemFR(cha, nw.Text, scamem8FR, fl.Text)
                fine = Microsoft.VisualBasic.Timer
            End If
            ' 9 is the highest value of num_fin that selects a block in this chain.
            If num_fin = 9 Then
                If CheckF.CheckState Then
                    scamem9FR.scF = scF.Text
                    scamem9FR.luF = luF.Text
                    scamem9FR.soF = soF.Text
                    scamem9FR.ScanMode = 0
                End If
                If CheckR.CheckState Then
                    scamem9FR.scR = scR.Text
                    scamem9FR.luR = luR.Text
                    scamem9FR.soR = soR.Text
                    If CheckF.CheckState Then
                        scamem9FR.ScanMode = 2
                    Else
                        scamem9FR.ScanMode = 1
                    End If
                End If
                scamem9FR.fin.sx = sx.Text
                scamem9FR.fin.sy = sy.Text
                scamem9FR.fin.ex = ex.Text
                scamem9FR.fin.ey = ey.Text
                iniz = Microsoft.VisualBasic.Timer
                rc = ScanReadMemFR(cha, nw.Text, scamem9FR, fl.Text)
                fine = Microsoft.VisualBasic.Timer
            End If
            ' Each slot's handle and length are copied into its pair of boxes, including slots not
            ' scanned this time, which show 0 from the reset at the top. From here on these boxes
            ' are the only source the saving steps use.
            memh1F.Text = scamem1FR.fin.hwF : limg1F.Text = scamem1FR.fin.llimgF
            memh1R.Text = scamem1FR.fin.hwR : limg1R.Text = scamem1FR.fin.llimgR
            memh2F.Text = scamem2FR.fin.hwF : limg2F.Text = scamem2FR.fin.llimgF
            memh2R.Text = scamem2FR.fin.hwR : limg2R.Text = scamem2FR.fin.llimgR
            memh3F.Text = scamem3FR.fin.hwF : limg3F.Text = scamem3FR.fin.llimgF
            memh3R.Text = scamem3FR.fin.hwR : limg3R.Text = scamem3FR.fin.llimgR
            memh4F.Text = scamem4FR.fin.hwF : limg4F.Text = scamem4FR.fin.llimgF
            memh4R.Text = scamem4FR.fin.hwR : limg4R.Text = scamem4FR.fin.llimgR
            memh5F.Text = scamem5FR.fin.hwF : limg5F.Text = scamem5FR.fin.llimgF
            memh5R.Text = scamem5FR.fin.hwR : limg5R.Text = scamem5FR.fin.llimgR
            memh6F.Text = scamem6FR.fin.hwF : limg6F.Text = scamem6FR.fin.llimgF
            memh6R.Text = scamem6FR.fin.hwR : limg6R.Text = scamem6FR.fin.llimgR
            memh7F.Text = scamem7FR.fin.hwF : limg7F.Text = scamem7FR.fin.llimgF
            memh7R.Text = scamem7FR.fin.hwR : limg7R.Text = scamem7FR.fin.llimgR
            memh8F.Text = scamem8FR.fin.hwF : limg8F.Text = scamem8FR.fin.llimgF
            memh8R.Text = scamem8FR.fin.hwR : limg8R.Text = scamem8FR.fin.llimgR
            memh9F.Text = scamem9FR.fin.hwF : limg9F.Text = scamem9FR.fin.llimgF
            memh9R.Text = scamem9FR.fin.hwR : limg9R.Text = scamem9FR.fin.llimgR
            ' The elapsed seconds are shown with at most two decimals. Example: iniz 100.25 and
            ' fine 103.5 give 3.25; a difference of 3.256 is rounded to 3.26.
            tot.Text = VB6.Format(fine - iniz, "##0.##")
            a = Space(20)
            a = rc
            ' rc1 shows the numeric return code, two spaces, then the text that Getrc returns for
            ' that code.
            rc1.Text = a & "  " & Getrc(rc)
            ' When several slots are in use (nw above 1) and fl is 1, num_fin moves to the next
            ' slot so the next press fills it. Example: with nw 3 and fl 1, num_fin goes from 1 to
            ' 2, then to 3 on the following press. This step runs before the rc test, so the
            ' counter moves on even when the scan returned an error.
            If CDbl(nw.Text) > 1 And CDbl(fl.Text) = 1 Then
                num_fin = num_fin + 1
            End If
            ' A nonzero rc ends the handler here. No file is written, and the memory blocks whose
            ' handles appear in the boxes are left as they are.
            If rc <> 0 Then Exit Sub
            ' With fl at 0 the counter goes back to 1, so the next press uses slot 1 again. This
            ' line is reached only after a scan with rc 0.
            If CDbl(fl.Text) = 0 Then
                num_fin = 1
            End If
            ' scamem1 Area memoria fronte
            If limg1F.Text <> 0 Then 'Ci sono immagini?
                ' The handle is read from the text box, so it goes through a string and back to a
                ' number. GlobalLock turns it into a pointer to the image bytes, or returns 0 on
                ' failure.
                lpBuffer = GlobalLock(memh1F.Text)
                ' Each API check only reports with a message box. The following steps still run,
                ' using whatever value the failed call returned.
                If lpBuffer = 0 Then MsgBox("Error on GlobalLock(1)")
                ' The file name holds the slot number and the side (here slot 1, front), so a
                ' given slot and side always write the same file.
                szFilename = ApplicationData & "\pr2mem1F.bmp"
                ' CREATE_ALWAYS replaces any existing file of that name. Share mode 0 keeps other
                ' openers out until CloseHandle.
                hf = CreateFile(szFilename, GENERIC_WRITE, 0, 0, _
                        CREATE_ALWAYS, FILE_ATTRIBUTE_NORMAL, 0)
                If hf = INVALID_HANDLE_VALUE Then MsgBox("Error on CreateFile(1)")
                ' The count comes from limg1F.Text, so exactly llimgF bytes are copied from the
                ' locked block. The bytes are written unchanged, so the file holds exactly what
                ' the scan left in memory, under a .bmp name.
                ret2 = WriteFile(hf, lpBuffer, limg1F.Text, NumberOfBytesWritten, 0)
                If ret2 = 0 Then MsgBox("Error on WriteFile(1)")
                ' The file is closed before the memory is unlocked, so the write is finished with
                ' lpBuffer before the block can be released.
                ret1 = CloseHandle(hf)
                If ret1 = 0 Then MsgBox("Error on CloseHandle(1)")
                ret3 = GlobalUnlock(memh1F.Text)
                ' GlobalUnlock returns 0 both on failure and when the lock count reaches zero.
                ' Only a nonzero Err.LastDllError is therefore treated as an error.
                If ret3 = 0 AndAlso Err.LastDllError <> 0 Then MsgBox("Error on GlobalUnlock(1)")
                freeResult = GlobalFree(memh1F.Text)
                ' GlobalFree returns 0 on success and returns the handle itself on failure, so
                ' this test is the reverse of the other checks. The block must be unlocked first
                ' because it is freed here.
                If freeResult <> 0 Then MsgBox("Error on GlobalFree(1)")
            End If
            ' scamem1 Area memoria retro
            If limg1R.Text <> 0 Then 'Ci sono immagini?
                ' The rear image of slot 1 follows the same steps with memh1R and limg1R. Front
                ' and rear are handled separately, so after a front-only scan this part is skipped
                ' because its length is 0.
                lpBuffer = GlobalLock(memh1R.Text)
                If lpBuffer = 0 Then MsgBox("Error on GlobalLock(1)")
                szFilename = ApplicationData & "\pr2mem1R.bmp"
                hf = CreateFile(szFilename, GENERIC_WRITE, 0, 0, _
                        CREATE_ALWAYS, FILE_ATTRIBUTE_NORMAL, 0)
                If hf = INVALID_HANDLE_VALUE Then MsgBox("Error on CreateFile(1)")
                ret2 = WriteFile(hf, lpBuffer, limg1R.Text, NumberOfBytesWritten, 0)
                If ret2 = 0 Then MsgBox("Error on WriteFile(1)")
                ret1 = CloseHandle(hf)
                If ret1 = 0 Then MsgBox("Error on CloseHandle(1)")
                ret3 = GlobalUnlock(memh1R.Text)
                If ret3 = 0 AndAlso Err.LastDllError <> 0 Then MsgBox("Error on GlobalUnlock(1)")
                freeResult = GlobalFree(memh1R.Text)
                If freeResult <> 0 Then MsgBox("Error on GlobalFree(1)")
            End If
            ' scamem2 Area memoria fronte
            If limg2F.Text <> 0 Then 'Ci sono immagini?
                ' From here on, the number in each message names the slot. The F and R blocks of a
                ' slot use the same number, so a message does not show which side failed.
                lpBuffer = GlobalLock(memh2F.Text)
                If lpBuffer = 0 Then MsgBox("Error on GlobalLock(2)")
                szFilename = ApplicationData & "\pr2mem2F.bmp"
                hf = CreateFile(szFilename, GENERIC_WRITE, 0, 0, _
                        CREATE_ALWAYS, FILE_ATTRIBUTE_NORMAL, 0)
                If hf = INVALID_HANDLE_VALUE Then MsgBox("Error on CreateFile(2)")
                ret2 = WriteFile(hf, lpBuffer, limg2F.Text, NumberOfBytesWritten, 0)
                If ret2 = 0 Then MsgBox("Error on WriteFile(2)")
                ret1 = CloseHandle(hf)
                If ret1 = 0 Then MsgBox("Error on CloseHandle(2)")
                ret3 = GlobalUnlock(memh2F.Text)
                If ret3 = 0 AndAlso Err.LastDllError <> 0 Then MsgBox("Error on GlobalUnlock(2)")
                freeResult = GlobalFree(memh2F.Text)
                If freeResult <> 0 Then MsgBox("Error on GlobalFree(2)")
            End If
            ' scamem2 Area memoria retro
            If limg2R.Text <> 0 Then 'Ci sono immagini?
                lpBuffer = GlobalLock(memh2R.Text)
                If lpBuffer = 0 Then MsgBox("Error on GlobalLock(2)")
                szFilename = ApplicationData & "\pr2mem2R.bmp"
                hf = CreateFile(szFilename, GENERIC_WRITE, 0, 0, _
                        CREATE_ALWAYS, FILE_ATTRIBUTE_NORMAL, 0)
                If hf = INVALID_HANDLE_VALUE Then MsgBox("Error on CreateFile(2)")
                ret2 = WriteFile(hf, lpBuffer, limg2R.Text, NumberOfBytesWritten, 0)
                If ret2 = 0 Then MsgBox("Error on WriteFile(2)")
                ret1 = CloseHandle(hf)
                If ret1 = 0 Then MsgBox("Error on CloseHandle(2)")
                ret3 = GlobalUnlock(memh2R.Text)
                If ret3 = 0 AndAlso Err.LastDllError <> 0 Then MsgBox("Error on GlobalUnlock(2)")
                freeResult = GlobalFree(memh2R.Text)
                If freeResult <> 0 Then MsgBox("Error on GlobalFree(2)")
            End If
            ' scamem3 Area memoria fronte
            If limg3F.Text <> 0 Then 'Ci sono immagini?
                lpBuffer = GlobalLock(memh3F.Text)
                If lpBuffer = 0 Then MsgBox("Error on GlobalLock(3)")
                szFilename = ApplicationData & "\pr2mem3F.bmp"
                hf = CreateFile(szFilename, GENERIC_WRITE, 0, 0, _
                        CREATE_ALWAYS, FILE_ATTRIBUTE_NORMAL, 0)
                If hf = INVALID_HANDLE_VALUE Then MsgBox("Error on CreateFile(3)")
                ret2 = WriteFile(hf, lpBuffer, limg3F.Text, NumberOfBytesWritten, 0)
                If ret2 = 0 Then MsgBox("Error on WriteFile(3)")
                ret1 = CloseHandle(hf)
                If ret1 = 0 Then MsgBox("Error on CloseHandle(3)")
                ret3 = GlobalUnlock(memh3F.Text)
                If ret3 = 0 AndAlso Err.LastDllError <> 0 Then MsgBox("Error on GlobalUnlock(3)")
                freeResult = GlobalFree(memh3F.Text)
                If freeResult <> 0 Then MsgBox("Error on GlobalFree(3)")
            End If
            ' scamem3 Area memoria retro
            If limg3R.Text <> 0 Then 'Ci sono immagini?
                lpBuffer = GlobalLock(memh3R.Text)
                If lpBuffer = 0 Then MsgBox("Error on GlobalLock(3)")
                szFilename = ApplicationData & "\pr2mem3R.bmp"
                hf = CreateFile(szFilename, GENERIC_WRITE, 0, 0, _
                        CREATE_ALWAYS, FILE_ATTRIBUTE_NORMAL, 0)
                If hf = INVALID_HANDLE_VALUE Then MsgBox("Error on CreateFile(3)")
                ret2 = WriteFile(hf, lpBuffer, limg3R.Text, NumberOfBytesWritten, 0)
                If ret2 = 0 Then MsgBox("Error on WriteFile(3)")
                ret1 = CloseHandle(hf)
                If ret1 = 0 Then MsgBox("Error on CloseHandle(3)")
                ret3 = GlobalUnlock(memh3R.Text)
                If ret3 = 0 AndAlso Err.LastDllError <> 0 Then MsgBox("Error on GlobalUnlock(3)")
                freeResult = GlobalFree(memh3R.Text)
                If freeResult <> 0 Then MsgBox("Error on GlobalFree(3)")
            End If
            ' scamem4 Area memoria fronte
            If limg4F.Text <> 0 Then 'Ci sono immagini?
                lpBuffer = GlobalLock(memh4F.Text)
                If lpBuffer = 0 Then MsgBox("Error on GlobalLock(4)")
                szFilename = ApplicationData & "\pr2mem4F.bmp"
                hf = CreateFile(szFilename, GENERIC_WRITE, 0, 0, _
                        CREATE_ALWAYS, FILE_ATTRIBUTE_NORMAL, 0)
                If hf = INVALID_HANDLE_VALUE Then MsgBox("Error on CreateFile(4)")
                ' Each WriteFile call overwrites NumberOfBytesWritten, so after the handler it
                ' holds only the count for the last file written.
                ret2 = WriteFile(hf, lpBuffer, limg4F.Text, NumberOfBytesWritten, 0)
                If ret2 = 0 Then MsgBox("Error on WriteFile(4)")
                ' Close the .BMP file.
                ret1 = CloseHandle(hf)
                If ret1 = 0 Then MsgBox("Error on CloseHandle(4)")

                ' Unlock the image memory block.
                ret3 = GlobalUnlock(memh4F.Text)
                If ret3 = 0 AndAlso Err.LastDllError <> 0 Then MsgBox("Error on GlobalUnlock(4)")

                ' Release the image memory block.
                freeResult = GlobalFree(memh4F.Text)
                If freeResult <> 0 Then MsgBox("Error on GlobalFree(4)")
            End If
            ' scamem4 Area memoria retro
            If limg4R.Text <> 0 Then 'Ci sono immagini?
                lpBuffer = GlobalLock(memh4R.Text)
                If lpBuffer = 0 Then MsgBox("Error on GlobalLock(4)")
                szFilename = ApplicationData & "\pr2mem4R.bmp"
                hf = CreateFile(szFilename, GENERIC_WRITE, 0, 0, _
                        CREATE_ALWAYS, FILE_ATTRIBUTE_NORMAL, 0)
                If hf = INVALID_HANDLE_VALUE Then MsgBox("Error on CreateFile(4)")
                ret2 = WriteFile(hf, lpBuffer, limg4R.Text, NumberOfBytesWritten, 0)
                If ret2 = 0 Then MsgBox("Error on WriteFile(4)")
                ' Close the .BMP file.
                ret1 = CloseHandle(hf)
                If ret1 = 0 Then MsgBox("Error on CloseHandle(4)")

                ' Unlock the image memory block.
                ret3 = GlobalUnlock(memh4R.Text)
                If ret3 = 0 AndAlso Err.LastDllError <> 0 Then MsgBox("Error on GlobalUnlock(4)")

                ' Release the image memory block.
                freeResult = GlobalFree(memh4R.Text)
                If freeResult <> 0 Then MsgBox("Error on GlobalFree(4)")
            End If
            ' scamem5 Area memoria fronte
            If limg5F.Text <> 0 Then 'Ci sono immagini?
                ' lpBuffer, hf and the ret values are shared by every block. Each check therefore
                ' reads the value set just above it, not one left from an earlier slot.
                lpBuffer = GlobalLock(memh5F.Text)
                If lpBuffer = 0 Then MsgBox("Error on GlobalLock(5)")
                szFilename = ApplicationData & "\pr2mem5F.bmp"
                hf = CreateFile(szFilename, GENERIC_WRITE, 0, 0, _
                        CREATE_ALWAYS, FILE_ATTRIBUTE_NORMAL, 0)
                If hf = INVALID_HANDLE_VALUE Then MsgBox("Error on CreateFile(5)")
                ret2 = WriteFile(hf, lpBuffer, limg5F.Text, NumberOfBytesWritten, 0)
                If ret2 = 0 Then MsgBox("Error on WriteFile(5)")
                ' Close the .BMP file.
                ret1 = CloseHandle(hf)
                If ret1 = 0 Then MsgBox("Error on CloseHandle(5)")

                ' Unlock the image memory block.
                ret3 = GlobalUnlock(memh5F.Text)
                If ret3 = 0 AndAlso Err.LastDllError <> 0 Then MsgBox("Error on GlobalUnlock(5)")

                ' Release the image memory block.
                freeResult = GlobalFree(memh5F.Text)
                If freeResult <> 0 Then MsgBox("Error on GlobalFree(5)")
            End If
            ' scamem5 Area memoria retro
            If limg5R.Text <> 0 Then 'Ci sono immagini?
                lpBuffer = GlobalLock(memh5R.Text)
                If lpBuffer = 0 Then MsgBox("Error on GlobalLock(5)")
                szFilename = ApplicationData & "\pr2mem5R.bmp"
                hf = CreateFile(szFilename, GENERIC_WRITE, 0, 0, _
                        CREATE_ALWAYS, FILE_ATTRIBUTE_NORMAL, 0)
                If hf = INVALID_HANDLE_VALUE Then MsgBox("Error on CreateFile(5)")
                ret2 = WriteFile(hf, lpBuffer, limg5R.Text, NumberOfBytesWritten, 0)
                If ret2 = 0 Then MsgBox("Error on WriteFile(5)")
                ' Close the .BMP file.
                ret1 = CloseHandle(hf)
                If ret1 = 0 Then MsgBox("Error on CloseHandle(5)")

                ' Unlock the image memory block.
                ret3 = GlobalUnlock(memh5R.Text)
                If ret3 = 0 AndAlso Err.LastDllError <> 0 Then MsgBox("Error on GlobalUnlock(5)")

                ' Release the image memory block.
                freeResult = GlobalFree(memh5R.Text)
                If freeResult <> 0 Then MsgBox("Error on GlobalFree(5)")
            End If
            ' scamem6 Area memoria fronte
            If limg6F.Text <> 0 Then 'Ci sono immagini?
                lpBuffer = GlobalLock(memh6F.Text)
                If lpBuffer = 0 Then MsgBox("Error on GlobalLock(6)")
                szFilename = ApplicationData & "\pr2mem6F.bmp"
                hf = CreateFile(szFilename, GENERIC_WRITE, 0, 0, _
                        CREATE_ALWAYS, FILE_ATTRIBUTE_NORMAL, 0)
                If hf = INVALID_HANDLE_VALUE Then MsgBox("Error on CreateFile(6)")
                ret2 = WriteFile(hf, lpBuffer, limg6F.Text, NumberOfBytesWritten, 0)
                If ret2 = 0 Then MsgBox("Error on WriteFile(6)")
                ' Close the .BMP file.
                ret1 = CloseHandle(hf)
                If ret1 = 0 Then MsgBox("Error on CloseHandle(6)")

                ' Unlock the image memory block.
                ret3 = GlobalUnlock(memh6F.Text)
                If ret3 = 0 AndAlso Err.LastDllError <> 0 Then MsgBox("Error on GlobalUnlock(6)")

                ' Release the image memory block.
                freeResult = GlobalFree(memh6F.Text)
                If freeResult <> 0 Then MsgBox("Error on GlobalFree(6)")
            End If
            ' scamem6 Area memoria retro
            If limg6R.Text <> 0 Then 'Ci sono immagini?
                lpBuffer = GlobalLock(memh6R.Text)
                If lpBuffer = 0 Then MsgBox("Error on GlobalLock(6)")
                ' Rear files use the R suffix, so a scan of both sides (ScanMode 2) in slot 6
                ' produces pr2mem6F.bmp and pr2mem6R.bmp next to each other.
                szFilename = ApplicationData & "\pr2mem6R.bmp"
                hf = CreateFile(szFilename, GENERIC_WRITE, 0, 0, _
                        CREATE_ALWAYS, FILE_ATTRIBUTE_NORMAL, 0)
                If hf = INVALID_HANDLE_VALUE Then MsgBox("Error on CreateFile(6)")
                ret2 = WriteFile(hf, lpBuffer, limg6R.Text, NumberOfBytesWritten, 0)
                If ret2 = 0 Then MsgBox("Error on WriteFile(6)")
                ' Close the .BMP file.
                ret1 = CloseHandle(hf)
                If ret1 = 0 Then MsgBox("Error on CloseHandle(6)")

                ' Unlock the image memory block.
                ret3 = GlobalUnlock(memh6R.Text)
                If ret3 = 0 AndAlso Err.LastDllError <> 0 Then MsgBox("Error on GlobalUnlock(6)")

                ' Release the image memory block.
                freeResult = GlobalFree(memh6R.Text)
                If freeResult <> 0 Then MsgBox("Error on GlobalFree(6)")
            End If
            ' scamem7 Area memoria fronte
            If limg7F.Text <> 0 Then 'Ci sono immagini?
                lpBuffer = GlobalLock(memh7F.Text)
                If lpBuffer = 0 Then MsgBox("Error on GlobalLock(7)")
                szFilename = ApplicationData & "\pr2mem7F.bmp"
                hf = CreateFile(szFilename, GENERIC_WRITE, 0, 0, _
                        CREATE_ALWAYS, FILE_ATTRIBUTE_NORMAL, 0)
                If hf = INVALID_HANDLE_VALUE Then MsgBox("Error on CreateFile(7)")
                ret2 = WriteFile(hf, lpBuffer, limg7F.Text, NumberOfBytesWritten, 0)
                If ret2 = 0 Then MsgBox("Error on WriteFile(7)")
                ' Close the .BMP file.
                ret1 = CloseHandle(hf)
                If ret1 = 0 Then MsgBox("Error on CloseHandle(7)")

                ' Unlock the image memory block.
                ret3 = GlobalUnlock(memh7F.Text)
                If ret3 = 0 AndAlso Err.LastDllError <> 0 Then MsgBox("Error on GlobalUnlock(7)")

                ' Release the image memory block.
                freeResult = GlobalFree(memh7F.Text)
                If freeResult <> 0 Then MsgBox("Error on GlobalFree(7)")
            End If
            ' scamem7 Area memoria retro
            If limg7R.Text <> 0 Then 'Ci sono immagini?
                lpBuffer = GlobalLock(memh7R.Text)
                If lpBuffer = 0 Then MsgBox("Error on GlobalLock(7)")
                szFilename = ApplicationData & "\pr2mem7R.bmp"
                hf = CreateFile(szFilename, GENERIC_WRITE, 0, 0, _
                        CREATE_ALWAYS, FILE_ATTRIBUTE_NORMAL, 0)
                If hf = INVALID_HANDLE_VALUE Then MsgBox("Error on CreateFile(7)")
                ret2 = WriteFile(hf, lpBuffer, limg7R.Text, NumberOfBytesWritten, 0)
                If ret2 = 0 Then MsgBox("Error on WriteFile(7)")
                ' Close the .BMP file.
                ret1 = CloseHandle(hf)
                If ret1 = 0 Then MsgBox("Error on CloseHandle(7)")

                ' Unlock the image memory block.
                ret3 = GlobalUnlock(memh7R.Text)
                If ret3 = 0 AndAlso Err.LastDllError <> 0 Then MsgBox("Error on GlobalUnlock(7)")

                ' Release the image memory block.
                freeResult = GlobalFree(memh7R.Text)
                If freeResult <> 0 Then MsgBox("Error on GlobalFree(7)")
            End If
            ' scamem8 Area memoria fronte
            If limg8F.Text <> 0 Then 'Ci sono immagini?
                ' GlobalLock, GlobalUnlock and GlobalFree each convert the text of the same box,
                ' so all three receive the same handle value.
                lpBuffer = GlobalLock(memh8F.Text)
                If lpBuffer = 0 Then MsgBox("Error on GlobalLock(8)")
                szFilename = ApplicationData & "\pr2mem8F.bmp"
                hf = CreateFile(szFilename, GENERIC_WRITE, 0, 0, _
                        CREATE_ALWAYS, FILE_ATTRIBUTE_NORMAL, 0)
                If hf = INVALID_HANDLE_VALUE Then MsgBox("Error on CreateFile(8)")
                ret2 = WriteFile(hf, lpBuffer, limg8F.Text, NumberOfBytesWritten, 0)
                If ret2 = 0 Then MsgBox("Error on WriteFile(8)")
                ' Close the .BMP file.
                ret1 = CloseHandle(hf)
                If ret1 = 0 Then MsgBox("Error on CloseHandle(8)")

                ' Unlock the image memory block.
                ret3 = GlobalUnlock(memh8F.Text)
                If ret3 = 0 AndAlso Err.LastDllError <> 0 Then MsgBox("Error on GlobalUnlock(8)")

                ' Release the image memory block.
                freeResult = GlobalFree(memh8F.Text)
                If freeResult <> 0 Then MsgBox("Error on GlobalFree(8)")
            End If
            ' scamem8 Area memoria retro
            If limg8R.Text <> 0 Then 'Ci sono immagini?
                lpBuffer = GlobalLock(memh8R.Text)
                If lpBuffer = 0 Then MsgBox("Error on GlobalLock(8)")
                szFilename = ApplicationData & "\pr2mem8R.bmp"
                hf = CreateFile(szFilename, GENERIC_WRITE, 0, 0, _
                        CREATE_ALWAYS, FILE_ATTRIBUTE_NORMAL, 0)
                If hf = INVALID_HANDLE_VALUE Then MsgBox("Error on CreateFile(8)")
                ret2 = WriteFile(hf, lpBuffer, limg8R.Text, NumberOfBytesWritten, 0)
                If ret2 = 0 Then MsgBox("Error on WriteFile(8)")
                ' Close the .BMP file.
                ret1 = CloseHandle(hf)
                If ret1 = 0 Then MsgBox("Error on CloseHandle(8)")

                ' Unlock the image memory block.
                ret3 = GlobalUnlock(memh8R.Text)
                If ret3 = 0 AndAlso Err.LastDllError <> 0 Then MsgBox("Error on GlobalUnlock(8)")

                ' Release the image memory block.
                freeResult = GlobalFree(memh8R.Text)
                If freeResult <> 0 Then MsgBox("Error on GlobalFree(8)")
            End If
            ' scamem9 Area memoria fronte
            If limg9F.Text <> 0 Then 'Ci sono immagini?
                lpBuffer = GlobalLock(memh9F.Text)
                If lpBuffer = 0 Then MsgBox("Error on GlobalLock(9)")
                ' pr2mem9F.bmp is the last front file name. With the nine R files, a single press
                ' can write at most 18 files.
                szFilename = ApplicationData & "\pr2mem9F.bmp"
                hf = CreateFile(szFilename, GENERIC_WRITE, 0, 0, _
                        CREATE_ALWAYS, FILE_ATTRIBUTE_NORMAL, 0)
                If hf = INVALID_HANDLE_VALUE Then MsgBox("Error on CreateFile(9)")
                ret2 = WriteFile(hf, lpBuffer, limg9F.Text, NumberOfBytesWritten, 0)
                If ret2 = 0 Then MsgBox("Error on WriteFile(9)")
                ' Close the .BMP file.
                ret1 = CloseHandle(hf)
                If ret1 = 0 Then MsgBox("Error on CloseHandle(9)")

                ' Unlock the image memory block.
                ret3 = GlobalUnlock(memh9F.Text)
                If ret3 = 0 AndAlso Err.LastDllError <> 0 Then MsgBox("Error on GlobalUnlock(9)")

                ' Release the image memory block.
                freeResult = GlobalFree(memh9F.Text)
                If freeResult <> 0 Then MsgBox("Error on GlobalFree(9)")
            End If
            ' scamem9 Area memoria retro
            If limg9R.Text <> 0 Then 'Ci sono immagini?
                ' This is the last block. Once GlobalFree has succeeded for a saved image, the
                ' handle numbers still shown in the boxes no longer refer to live memory.
                lpBuffer = GlobalLock(memh9R.Text)
                If lpBuffer = 0 Then MsgBox("Error on GlobalLock(9)")
                szFilename = ApplicationData & "\pr2mem9R.bmp"
                hf = CreateFile(szFilename, GENERIC_WRITE, 0, 0, _
                        CREATE_ALWAYS, FILE_ATTRIBUTE_NORMAL, 0)
                If hf = INVALID_HANDLE_VALUE Then MsgBox("Error on CreateFile(9)")
                ret2 = WriteFile(hf, lpBuffer, limg9R.Text, NumberOfBytesWritten, 0)
                If ret2 = 0 Then MsgBox("Error on WriteFile(9)")
                ' Close the .BMP file.
                ret1 = CloseHandle(hf)
                If ret1 = 0 Then MsgBox("Error on CloseHandle(9)")

                ' Unlock the image memory block.
                ret3 = GlobalUnlock(memh9R.Text)
                If ret3 = 0 AndAlso Err.LastDllError <> 0 Then MsgBox("Error on GlobalUnlock(9)")

                ' Release the image memory block.
                freeResult = GlobalFree(memh9R.Text)
                If freeResult <> 0 Then MsgBox("Error on GlobalFree(9)")
            End If
        End If
    End Sub

End Class
