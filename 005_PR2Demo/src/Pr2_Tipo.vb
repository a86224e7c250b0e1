''' <summary>
''' Drives a document scan on a printer-scanner along two parallel paths: the rdscaFR calls, and the
''' "Plus" calls on rdscaFR_PLUS and scsetplus. Pr2EScanner_Scan and Pr2EScanner_Scan_Plus load
''' brightness, threshold, image type and bitmap names, pick page limits from Sca_Resolution, and
''' build a scan window from the chosen format. They then query document width and left margin with
''' two escape sequences, round the window edges and read. Reads rejected with 816 or 841 are
''' re-fitted by Check_Alignement_32 or its Plus twin, which clamp and round the window held in
''' shared module state and may read again. Outcomes travel through the Scan_Exit_Error field into
''' ManageError, which ejects the document on failure and sets the status bar.
''' </summary>
Module Pr2_Tipo
    ''' <summary>
    ''' Declared with no type, so it is Object. It first receives the four reply characters read
    ''' after the width escape, then that value converted to pixels. The 816 and 841 paths compare
    ''' it against Max_Page_Width to place the left edge.
    ''' </summary>
    Public Document_Width
    ''' <summary>
    ''' Untyped like Document_Width: it holds the margin reply characters, then the margin in
    ''' pixels. Every window clamp in this module keeps Left_Margin plus the right edge at or below
    ''' Max_Page_Width.
    ''' </summary>
    Public Left_Margin
    ''' <summary>
    ''' Txt_Width.Text as it stood before the edges were rounded, converted to Short. It is written
    ''' back into the box whenever a fit or read fails, so the user's width survives the attempt.
    ''' </summary>
    Public Width_Orig As Short
    ''' <summary>
    ''' Result flag of the Check_Alignement routines: True on a negative window or a failed read.
    ''' Callers test it right after each call, and ManageError clears it after a failure. Cases 0
    ''' and 841 never assign it, so after those calls it keeps its earlier value.
    ''' </summary>
    Public Scan_Exit_Error As Boolean
    ''' <summary>
    ''' Third character of the margin escape reply. A q there stops the scan with an alignment
    ''' message instead of parsing a margin.
    ''' </summary>
    Public Doc_Position As String
    ''' <summary>
    ''' All three are Object. The scan routines copy them into luF/LuminF, soF/SogliaF and
    ''' luR/LuminR; 100 and 128 are only the values compared against, and either branch ends with
    ''' the user value in place.
    ''' </summary>
    Public User_Threshold_F, User_Brightness_F, User_Brightness_R As Object
    ''' <summary>
    ''' Copied into soR or SogliaR in the same way as the front threshold.
    ''' </summary>
    Public User_Threshold_R As Short
    ''' <summary>
    ''' Only the value 1 turns on PrtSetSpecialDoc option 1 in the Plus scan; any other value sends
    ''' 0.
    ''' </summary>
    Public User_Transparent As Integer
    ''' <summary>
    ''' Same rule for option 2 of PrtSetSpecialDoc: 1 sends 1, anything else sends 0.
    ''' </summary>
    Public User_SlowMotion As Integer 'Inserita Variabile Globale
    Public Acquisition_Front_Light
    Public Acquisition_Rear_Light As Short

    '*****************************************************************************
    'Write Right Edge Alignement for Front and Rear
    Sub Check_Alignement_32(ByRef Txt_Width As Control, ByRef Scan_Error As Short)
        ' Re-fits the rdscaFR window for the code in Scan_Error (816, 841 or 0). It makes the span
        ' from left edge sx to right edge ex a multiple of 32 pixels and keeps Left_Margin plus ex
        ' within Max_Page_Width. Txt_Width shows widths as ex / Sca_Resolution * 2.54. Any other
        ' code matches no case and changes nothing.
        Dim Front_Width, Width, Cicla, kk As Integer
        ' Holds ex / Sca_Resolution * 25.4 / 10. At 203.2, a right edge of 1680 gives 21.0, which
        ' is the threshold tested below.
        Dim MmResolution As Double
        ' Per-side copies of the left edge for the duplex path. The rear one is recomputed from
        ' the margin rather than kept.
        Dim Document_Width_Front, Document_Width_Rear As Integer


        ' 816 re-fits and reads, 841 only re-fits so the caller reads, and 0 trims the window the
        ' caller built before its first read.
        Select Case Scan_Error

            ' Reached when the user accepts an 816 reply, or an 841 reply in duplex mode. Duplex
            ' reads each side with its own window; single-side modes read once.
            Case 816
                If Scan_Mode = SCAN_MODE_TYPE.PR_DUPLEX Then 'Front and Rear Scan Option
                    ' Both sides start from the caller's sx and ex. Document_Width_Rear is
                    ' overwritten further down from the margin.
                    Document_Width_Front = rdscaFR.fin.sx 'x 
                    Document_Width_Rear = rdscaFR.fin.sx 'x
                    Front_Width = rdscaFR.fin.ex 'dx - width
                    Width = rdscaFR.fin.ex 'dx - width
                    ' Shrinks the right edge one pixel at a time until Left_Margin + width is at
                    ' most Max_Page_Width. With Max_Page_Width 1680, Left_Margin 60 and ex 1700,
                    ' it stops at 1620.
                    If (Left_Margin + Front_Width) > Max_Page_Width Then
                        Do While (Left_Margin + Front_Width) > Max_Page_Width
                            Front_Width -= 1
                        Loop
                    End If
                    'AllINEAMENTO DESTRO
                    If rdscaFR.scF = 0 Then 'Binary - Soglia
                        ' Rounds the left edge up to the next multiple of 8 when scF is 0, or up
                        ' to an even number when scF is 1; other scF values leave it alone. For
                        ' example, 13 becomes 16 or 14.
                        kk = Document_Width_Front Mod 8
                        While kk <> 0
                            Document_Width_Front += 1
                            kk = Document_Width_Front Mod 8
                        End While
                    ElseIf rdscaFR.scF = 1 Then 'Gray - 4 bit per Pixel
                        kk = Document_Width_Front Mod 2
                        While kk <> 0
                            Document_Width_Front += 1
                            kk = Document_Width_Front Mod 2
                        End While
                    End If
                    ' VB Mod keeps the sign of the dividend, so a negative result means the right
                    ' edge lies left of the rounded left edge. The guard below then aborts with
                    ' Scan_Exit_Error set and no read.
                    Cicla = (Front_Width - Document_Width_Front) Mod 32

                    If Cicla < 0 Then : Scan_Exit_Error = True : Exit Sub : End If
                    MmResolution = ((Front_Width / Sca_Resolution) * 25.4) / 10


                    ' Trims the right edge until the span ex - sx is a multiple of 32. With sx 16
                    ' and ex 1620, the span 1604 has remainder 4, so ex ends at 1616.
                    Cicla = (Front_Width - Document_Width_Front) Mod 32
                    Do While Cicla <> 0
                        Front_Width -= 1
                        Cicla = (Front_Width - Document_Width_Front) Mod 32
                        MmResolution = ((Front_Width / Sca_Resolution) * 25.4) / 10
                    Loop

                    ' The fitted front window is stored in rdscaFR before the front read, which
                    ' takes its window from there.
                    rdscaFR.fin.sx = Document_Width_Front
                    rdscaFR.fin.ex = Front_Width

                    rdscaFR.Mode = Scan_Front : 'front
                    ' The front read uses Mode 0 and passes 1 as the last argument. A failed front
                    ' read ends the routine with Scan_Exit_Error set, before the rear read.
                    rc = ScanReadFR(cha, 2, rdscaFR, 1)
                    If FInfo.Trace = 1 Then
                        Trace_Msg = "CHECK_ALIGNEMENT Error 816, ScanReadFR (Front) Function exit with value = "
                        Trace_Msg = Trace_Msg & Val(rc) & vbCrLf
                        Write_TraceFile("Pr2E_Demo_TraceFile.dbg", Trace_Msg)
                    End If
                    ' On failure, Mode is put back to SCAN_FRONT_REAR before leaving, so the
                    ' structure does not stay in front-only mode.
                    If rc <> 0 Then : rdscaFR.Mode = SCAN_FRONT_REAR : Scan_Exit_Error = True : Exit Sub : End If

                    '## Check Alignement Rear.. ##############################################################################
                    If (Document_Width + Left_Margin) > Max_Page_Width Then
                        ' The rear left edge is not taken from sx. When document plus margin
                        ' passes the page limit, it becomes the excess over Max_Page_Width - 40:
                        ' Document_Width 1700, Left_Margin 50 and Max 1680 give 1750 - 1640 = 110.
                        ' Otherwise it is 0.
                        Document_Width_Rear = (Document_Width + Left_Margin) - (Max_Page_Width - 40)
                    Else
                        Document_Width_Rear = 0
                    End If
                    ' Width was copied from the caller's ex before the front fit, so the rear
                    ' right edge is clamped and trimmed independently of the front one.
                    If (Left_Margin + Width) > Max_Page_Width Then
                        Do While (Left_Margin + Width) > Max_Page_Width
                            Width -= 1
                        Loop
                    End If
                    'AllINEAMENTO DESTRO
                    If rdscaFR.scR = 0 Then 'Binary - Soglia
                        ' Same rounding as the front, driven by scR: 110 becomes 112 for scR 0 and
                        ' stays 110 for scR 1.
                        kk = Document_Width_Rear Mod 8
                        While kk <> 0
                            Document_Width_Rear += 1
                            kk = Document_Width_Rear Mod 8
                        End While
                    ElseIf rdscaFR.scR = 1 Then 'Gray - 4 bit per Pixel
                        kk = Document_Width_Rear Mod 2
                        While kk <> 0
                            Document_Width_Rear += 1
                            kk = Document_Width_Rear Mod 2
                        End While
                    End If
                    Cicla = (Width - Document_Width_Rear) Mod 32

                    ' Same negative-span guard as the front, now checked after the front side has
                    ' already been read.
                    If Cicla < 0 Then : Scan_Exit_Error = True : Exit Sub : End If
                    MmResolution = ((Width / Sca_Resolution) * 25.4) / 10


                    ' Trims the rear span to a multiple of 32. A left edge of 112 and ex 1620 give
                    ' 1508, remainder 4, so ex becomes 1616.
                    Cicla = (Width - Document_Width_Rear) Mod 32
                    Do While Cicla <> 0
                        Width -= 1
                        Cicla = (Width - Document_Width_Rear) Mod 32
                        MmResolution = ((Width / Sca_Resolution) * 25.4) / 10
                    Loop

                    rdscaFR.fin.sx = Document_Width_Rear
                    rdscaFR.fin.ex = Width

                    rdscaFR.Mode = Scan_Rear 'rear
                    Dim jj As Integer
                    ' After the 32 fit, both rear edges are also rounded down to multiples of 8,
                    ' which can undo the upward rounding above. A gray left edge of 110 drops to
                    ' 104, while a right edge of 1616 stays.
                    jj = rdscaFR.fin.sx Mod 8
                    If jj <> 0 Then
                        While jj <> 0
                            rdscaFR.fin.sx -= 1
                            jj = rdscaFR.fin.sx Mod 8
                        End While
                    End If
                    ' The right edge goes down to the previous multiple of 8: 1615 would become
                    ' 1608.
                    jj = rdscaFR.fin.ex Mod 8
                    If jj <> 0 Then
                        While jj <> 0
                            rdscaFR.fin.ex -= 1   'sx
                            jj = rdscaFR.fin.ex Mod 8
                        End While
                    End If
                    ' Rear read with 0 as the last argument, using the window just written.
                    rc = ScanReadFR(cha, 2, rdscaFR, 0)
                    If FInfo.Trace = 1 Then
                        Trace_Msg = "CHECK_ALIGNEMENT Error 816, ScanReadFR (Rear) Function exit with value = "
                        Trace_Msg = Trace_Msg & Val(rc) & vbCrLf
                        Write_TraceFile("Pr2E_Demo_TraceFile.dbg", Trace_Msg)
                    End If

                    ' Mode goes back to 2 so the structure again describes both sides.
                    ' Scan_Exit_Error follows the rear read's rc, the front one having passed.
                    rdscaFR.Mode = SCAN_FRONT_REAR 'both
                    If rc <> 0 Then : Scan_Exit_Error = True : Exit Sub
                    Else : Scan_Exit_Error = False : End If

            ' Leaves the Sub at once after the duplex re-fit and both reads.
            Return

                Else

                    'Calcolo del margine sinistro per la corretta area di taglio della immagine anteriore.
                    If (Document_Width + Left_Margin) > Max_Page_Width Then
                        ' Single-side 816 replaces the caller's sx with the overflow of document
                        ' plus margin past Max_Page_Width - 40, or with 0 when there is none.
                        rdscaFR.fin.sx = (Document_Width + Left_Margin) - (Max_Page_Width - 40)
                    Else
                        rdscaFR.fin.sx = 0
                    End If
                    ' Clamps the right edge so that Left_Margin + ex is at most Max_Page_Width.
                    If (Left_Margin + rdscaFR.fin.ex) > Max_Page_Width Then
                        Do While (Left_Margin + rdscaFR.fin.ex) > Max_Page_Width
                            rdscaFR.fin.ex -= 1
                        Loop
                    End If
                    'AllINEAMENTO SINISTRO
                    If Scan_Mode = SCAN_MODE_TYPE.PR_SINGLE_FRONT Then
                        ' Front-only scans round by scF and rear-only scans by scR: up to a
                        ' multiple of 8 for 0, up to even for 1. Duplex never reaches this branch.
                        If rdscaFR.scF = 0 Then 'Binary - Soglia
                            kk = rdscaFR.fin.sx Mod 8
                            While kk <> 0
                                rdscaFR.fin.sx += 1
                                kk = rdscaFR.fin.sx Mod 8
                            End While
                        ElseIf rdscaFR.scF = 1 Then 'Gray - 4 bit per Pixel
                            kk = rdscaFR.fin.sx Mod 2
                            While kk <> 0
                                rdscaFR.fin.sx += 1
                                kk = rdscaFR.fin.sx Mod 2
                            End While
                        End If
                    ElseIf Scan_Mode = SCAN_MODE_TYPE.PR_SINGLE_REAR Then
                        If rdscaFR.scR = 0 Then 'Binary - Soglia
                            kk = rdscaFR.fin.sx Mod 8
                            While kk <> 0
                                rdscaFR.fin.sx += 1
                                kk = rdscaFR.fin.sx Mod 8
                            End While
                        ElseIf rdscaFR.scR = 1 Then 'Gray - 4 bit per Pixel
                            kk = rdscaFR.fin.sx Mod 2
                            While kk <> 0
                                rdscaFR.fin.sx += 1
                                kk = rdscaFR.fin.sx Mod 2
                            End While
                        End If
                    End If
                    ' Same negative-span guard as the duplex path; it exits before any read.
                    Cicla = (rdscaFR.fin.ex - rdscaFR.fin.sx) Mod 32
                    If Cicla < 0 Then : Scan_Exit_Error = True : Exit Sub : End If
                    MmResolution = ((rdscaFR.fin.ex / Sca_Resolution) * 25.4) / 10

                    ' Unlike the duplex path, this grows the right edge to reach a 32-pixel span.
                    ' At 200 dpi with Left_Margin 0, sx 0 and ex clamped to 1648, the remainder is
                    ' 16, so ex rises to 1664.
                    Cicla = (rdscaFR.fin.ex - rdscaFR.fin.sx) Mod 32
                    If Cicla <> 0 Then
                        Do While Cicla <> 0
                            rdscaFR.fin.ex += 1
                            Cicla = (rdscaFR.fin.ex - rdscaFR.fin.sx) Mod 32
                            MmResolution = ((rdscaFR.fin.ex / Sca_Resolution) * 25.4) / 10
                        Loop
                    End If
                    ' Continuing that case, 1664 / 200 * 2.54 = 21.13, and Max_Page_Width 1648 -
                    ' sx 0 leaves remainder 16. The right edge then steps down until the span is
                    ' again a multiple of 32, ending at 1632 after 32 steps. When Max_Page_Width -
                    ' sx is itself a multiple of 32, the edge stays where it is.
                    If MmResolution >= 21 Then
                        Cicla = (Max_Page_Width - rdscaFR.fin.sx) Mod 32
                        Do While Cicla <> 0
                            rdscaFR.fin.ex -= 1
                            Cicla = (rdscaFR.fin.ex - rdscaFR.fin.sx) Mod 32
                            If Scan_Mode <> SCAN_MODE_TYPE.PR_DUPLEX Then
                                ' Txt_Width is refreshed after every step with the same width
                                ' formula, so it holds the final value when the loop ends.
                                Txt_Width.Text = ((rdscaFR.fin.ex / Sca_Resolution) * 25.4) / 10
                            End If
                        Loop

                        '##########################################################################

                    Else
                        ' Below 21 the right edge is kept and only the box is updated.
                        If Scan_Mode <> SCAN_MODE_TYPE.PR_DUPLEX Then
                            Txt_Width.Text = ((rdscaFR.fin.ex / Sca_Resolution) * 25.4) / 10
                        End If
                    End If
                    ' Single read with 1 as the second argument, against the window fitted above.
                    ' Its rc alone decides Scan_Exit_Error.
                    rc = ScanReadFR(cha, 1, rdscaFR, 0)
                    If rc = 0 Then
                    End If
                    If FInfo.Trace = 1 Then
                        Trace_Msg = "CHECK_ALIGNEMENT Error 816, ScanReadFR Function exit with value = "
                        Trace_Msg = Trace_Msg & Val(rc) & vbCrLf
                        Write_TraceFile("Pr2E_Demo_TraceFile.dbg", Trace_Msg)
                    End If
                    If rc <> 0 Then : Scan_Exit_Error = True : Exit Sub
                    Else : Scan_Exit_Error = False : End If


                End If

            ' 841 only reshapes the window: it does no read and leaves Scan_Exit_Error untouched,
            ' since Pr2EScanner_Scan reads again right after this call.
            Case 841
                ' The clamp runs first, so the 32 trim below starts from an edge already inside
                ' the page.
                If (Left_Margin + rdscaFR.fin.ex) > Max_Page_Width Then
                    Do While (Left_Margin + rdscaFR.fin.ex) > Max_Page_Width
                        rdscaFR.fin.ex -= 1
                    Loop
                End If
                '*******************************************************
                If Scan_Mode = SCAN_MODE_TYPE.PR_SINGLE_REAR Then
                    'Calcolo del margine sinistro per la corretta area di taglio della immagine anteriore.
                    If (Document_Width + Left_Margin) > Max_Page_Width Then
                        ' Only rear-only scans recompute the left edge from the overflow. A
                        ' front-only scan keeps the caller's sx, which was already rounded to 8
                        ' before the first read.
                        rdscaFR.fin.sx = (Document_Width + Left_Margin) - (Max_Page_Width - 40)
                    Else
                        rdscaFR.fin.sx = 0
                    End If


                End If

                '*******************************************************
                If Scan_Mode = SCAN_MODE_TYPE.PR_SINGLE_FRONT Then
                    ' Rounding by the scanned side, as in case 816. A left edge that is already a
                    ' multiple of 8 passes unchanged.
                    If rdscaFR.scF = 0 Then 'Binary - Soglia
                        kk = rdscaFR.fin.sx Mod 8
                        While kk <> 0
                            rdscaFR.fin.sx += 1
                            kk = rdscaFR.fin.sx Mod 8
                        End While
                    ElseIf rdscaFR.scF = 1 Then 'Gray - 4 bit per Pixel
                        kk = rdscaFR.fin.sx Mod 2
                        While kk <> 0
                            rdscaFR.fin.sx += 1
                            kk = rdscaFR.fin.sx Mod 2
                        End While
                    End If
                ElseIf Scan_Mode = SCAN_MODE_TYPE.PR_SINGLE_REAR Then
                    If rdscaFR.scR = 0 Then 'Binary - Soglia
                        kk = rdscaFR.fin.sx Mod 8
                        While kk <> 0
                            rdscaFR.fin.sx += 1
                            kk = rdscaFR.fin.sx Mod 8
                        End While
                    ElseIf rdscaFR.scR = 1 Then 'Gray - 4 bit per Pixel
                        kk = rdscaFR.fin.sx Mod 2
                        While kk <> 0
                            rdscaFR.fin.sx += 1
                            kk = rdscaFR.fin.sx Mod 2
                        End While
                    End If
                End If
                ' Here the span is trimmed downward to a multiple of 32, as in the duplex path.
                ' MmResolution is taken before the loop, so it is set even when no step is needed.
                Cicla = (rdscaFR.fin.ex - rdscaFR.fin.sx) Mod 32
                MmResolution = ((rdscaFR.fin.ex / Sca_Resolution) * 25.4) / 10
                Do While Cicla <> 0
                    rdscaFR.fin.ex -= 1
                    Cicla = (rdscaFR.fin.ex - rdscaFR.fin.sx) Mod 32
                    MmResolution = ((rdscaFR.fin.ex / Sca_Resolution) * 25.4) / 10
                Loop
                ' Same extra 32-pixel reduction as in 816 when the width value is at least 21,
                ' with the box following each step.
                If MmResolution >= 21 Then
                    Cicla = (Max_Page_Width - rdscaFR.fin.sx) Mod 32
                    Do While Cicla <> 0
                        rdscaFR.fin.ex -= 1
                        Cicla = (rdscaFR.fin.ex - rdscaFR.fin.sx) Mod 32
                        If Scan_Mode <> SCAN_MODE_TYPE.PR_DUPLEX Then
                            Txt_Width.Text = ((rdscaFR.fin.ex / Sca_Resolution) * 25.4) / 10
                        End If
                    Loop
                Else
                    If Scan_Mode <> SCAN_MODE_TYPE.PR_DUPLEX Then
                        Txt_Width.Text = ((rdscaFR.fin.ex / Sca_Resolution) * 25.4) / 10
                    End If
                End If

            ' Reached before the first read, with the window just rounded to multiples of 8 by the
            ' caller.
            Case 0
                'Viene eseguito questo ramo in due casi (Errore 816 definitivo senza intervento dell'utente, oppure Errore 841 definitivo senza intervento dell'utente ma immagine allineata)
                If Document_Width > Max_Page_Width Then
                    If (rdscaFR.fin.ex + Left_Margin) > Max_Page_Width Then
                        If (rdscaFR.fin.ex + Left_Margin) - Max_Page_Width > 10 Then
                        End If
                    End If
                End If

                ' The 32 trim applies only when both scF and scR are 0. Otherwise MmResolution
                ' keeps its default of 0, so the else branch below only shows the width.
                If (rdscaFR.scF = 0 And rdscaFR.scR = 0) Then
                    Cicla = (rdscaFR.fin.ex - rdscaFR.fin.sx) Mod 32
                    MmResolution = ((rdscaFR.fin.ex / Sca_Resolution) * 25.4) / 10
                    Do While Cicla <> 0
                        rdscaFR.fin.ex -= 1
                        Cicla = (rdscaFR.fin.ex - rdscaFR.fin.sx) Mod 32
                        MmResolution = ((rdscaFR.fin.ex / Sca_Resolution) * 25.4) / 10
                    Loop
                End If
                ' With both sides binary and a width value of at least 21, the same extra
                ' reduction applies as in cases 816 and 841.
                If MmResolution >= 21 Then
                    Cicla = (Max_Page_Width - rdscaFR.fin.sx) Mod 32
                    Do While Cicla <> 0
                        rdscaFR.fin.ex -= 1
                        Cicla = (rdscaFR.fin.ex - rdscaFR.fin.sx) Mod 32
                        If Scan_Mode <> SCAN_MODE_TYPE.PR_DUPLEX Then
                            Txt_Width.Text = ((rdscaFR.fin.ex / Sca_Resolution) * 25.4) / 10
                        End If
                    Loop
                Else
                    If Scan_Mode <> SCAN_MODE_TYPE.PR_DUPLEX Then
                        Txt_Width.Text = ((rdscaFR.fin.ex / Sca_Resolution) * 25.4) / 10
                    End If
                End If
        End Select
    End Sub

    '###########################################################################################
    'Write Right Edge Alignement for Front and Rear (PLUS funtions)
    Sub Check_Alignement_32_Plus(ByRef Txt_Width As Control, ByRef Scan_Error As Short)
        ' Same re-fit as Check_Alignement_32, but on rdscaFR_PLUS, whose edges are sx and ex
        ' directly. BitsPerPixelF and BitsPerPixelR replace scF and scR: 1 rounds left edges to
        ' multiples of 8, 4 rounds them to even, and 8 or 24 leave them as they are. Reads go
        ' through ScanRead_Plus, with the file names in rdscaFR_BmpName_PLUS.
        Dim Front_Width, Width, Cicla, kk As Integer
        ' Width value in the same units as Txt_Width; 21 is the threshold for the extra reduction.
        Dim MmResolution As Double
        Dim Document_Width_Front, Document_Width_Rear As Integer

        ' Same code meanings as the older routine: 816 fits and reads, 841 fits only, and 0 trims
        ' before the first read.
        Select Case Scan_Error
            Case 816
                If Scan_Mode = SCAN_MODE_TYPE.PR_DUPLEX Then 'Front and Rear Scan Option
                    ' Both sides begin from the current window; the rear left edge is replaced
                    ' further down.
                    Document_Width_Front = rdscaFR_PLUS.sx 'x 
                    Document_Width_Rear = rdscaFR_PLUS.sx 'x
                    Front_Width = rdscaFR_PLUS.ex 'dx - width
                    Width = rdscaFR_PLUS.ex 'dx - width
                    ' Clamp example: Left_Margin 100 and ex 2400 at 300 dpi (Max 2480) stop at
                    ' 2380.
                    If (Left_Margin + Front_Width) > Max_Page_Width Then
                        Do While (Left_Margin + Front_Width) > Max_Page_Width
                            Front_Width -= 1
                        Loop
                    End If
                    'AllINEAMENTO DESTRO
                    If rdscaFR_PLUS.BitsPerPixelF = 1 Then 'Black and White
                        ' Front left edge goes up to a multiple of 8 for 1 bit per pixel and up to
                        ' even for 4; 8 and 24 bits keep it.
                        kk = Document_Width_Front Mod 8
                        While kk <> 0
                            Document_Width_Front += 1
                            kk = Document_Width_Front Mod 8
                        End While
                    ElseIf rdscaFR_PLUS.BitsPerPixelF = 4 Then 'Gray
                        kk = Document_Width_Front Mod 2
                        While kk <> 0
                            Document_Width_Front += 1
                            kk = Document_Width_Front Mod 2
                        End While
                    End If
                    ' A negative span means ex lies left of sx. It is reported through
                    ' Scan_Exit_Error with no read.
                    Cicla = (Front_Width - Document_Width_Front) Mod 32

                    If Cicla < 0 Then
                        Scan_Exit_Error = True
                        Exit Sub
                    End If

                    MmResolution = ((Front_Width / Sca_Resolution) * 25.4) / 10

                    ' Right edge trimmed until the span is a multiple of 32: sx 8 and ex 2380 give
                    ' 2372, remainder 4, so ex becomes 2376.
                    Cicla = (Front_Width - Document_Width_Front) Mod 32
                    Do While Cicla <> 0
                        Front_Width -= 1
                        Cicla = (Front_Width - Document_Width_Front) Mod 32
                        MmResolution = ((Front_Width / Sca_Resolution) * 25.4) / 10
                    Loop

                    ' The fitted front window is stored before the front ScanRead_Plus call reads
                    ' it.
                    rdscaFR_PLUS.sx = Document_Width_Front
                    rdscaFR_PLUS.ex = Front_Width
                    rdscaFR_PLUS.ScanMode = Scan_Front 'front
                    ' The front read passes 1 as the last argument and the rear read passes 0. A
                    ' failed front read ends the routine, as a failed rear read does.
                    rc = ScanRead_Plus(cha, rdscaFR_PLUS, rdscaFR_BmpName_PLUS, 2, 1, 1)

                    If FInfo.Trace = 1 Then
                        Trace_Msg = "CHECK_ALIGNEMENT Error 816, ScanReadFR (Front) Function exit with value = "
                        Trace_Msg = Trace_Msg & Val(rc) & vbCrLf
                        Write_TraceFile("Pr2E_Demo_TraceFile.dbg", Trace_Msg)
                    End If
                    ' ScanMode is put back to SCAN_FRONT_REAR before leaving, so the structure
                    ' does not stay front-only.
                    If rc <> 0 Then
                        rdscaFR_PLUS.ScanMode = SCAN_FRONT_REAR
                        Scan_Exit_Error = True
                        Exit Sub
                    End If

                    '## Check Alignement Rear.. ##############################################################################
                    If (Document_Width + Left_Margin) > Max_Page_Width Then
                        ' Rear left edge from the overflow: Document_Width 2500, Left_Margin 60
                        ' and Max 2480 give 2560 - 2440 = 120. Without overflow it is 0.
                        Document_Width_Rear = (Document_Width + Left_Margin) - (Max_Page_Width - 40)
                    Else
                        Document_Width_Rear = 0
                    End If
                    ' The rear right edge starts again from the original ex kept in Width, not
                    ' from the trimmed front edge.
                    If (Left_Margin + Width) > Max_Page_Width Then
                        Do While (Left_Margin + Width) > Max_Page_Width
                            Width -= 1
                        Loop
                    End If
                    'AllINEAMENTO DESTRO
                    If rdscaFR_PLUS.BitsPerPixelR = 1 Then 'Black and white
                        ' Rear left edge rounded by BitsPerPixelR, with the same rules as the
                        ' front.
                        kk = Document_Width_Rear Mod 8
                        While kk <> 0
                            Document_Width_Rear += 1
                            kk = Document_Width_Rear Mod 8
                        End While
                    ElseIf rdscaFR_PLUS.BitsPerPixelR = 4 Then 'Gray
                        kk = Document_Width_Rear Mod 2
                        While kk <> 0
                            Document_Width_Rear += 1
                            kk = Document_Width_Rear Mod 2
                        End While
                    End If
                    ' Same negative-span guard, now after the front side has been read.
                    Cicla = (Width - Document_Width_Rear) Mod 32

                    If Cicla < 0 Then
                        Scan_Exit_Error = True
                        Exit Sub
                    End If

                    MmResolution = ((Width / Sca_Resolution) * 25.4) / 10


                    ' Rear trim to a 32-pixel span: 120 and 2380 give 2260, remainder 20, so ex
                    ' becomes 2360.
                    Cicla = (Width - Document_Width_Rear) Mod 32
                    Do While Cicla <> 0
                        Width -= 1
                        Cicla = (Width - Document_Width_Rear) Mod 32
                        MmResolution = ((Width / Sca_Resolution) * 25.4) / 10
                    Loop

                    rdscaFR_PLUS.sx = Document_Width_Rear
                    rdscaFR_PLUS.ex = Width
                    rdscaFR_PLUS.ScanMode = Scan_Rear 'rear
                    Dim jj As Integer
                    ' Both rear edges are then rounded down to multiples of 8. A right edge of
                    ' 2360 stays, and a left edge of 122 would fall to 120.
                    jj = rdscaFR_PLUS.sx Mod 8
                    If jj <> 0 Then
                        While jj <> 0
                            rdscaFR_PLUS.sx -= 1
                            jj = rdscaFR_PLUS.sx Mod 8
                        End While
                    End If
                    jj = rdscaFR_PLUS.ex Mod 8
                    If jj <> 0 Then
                        While jj <> 0
                            rdscaFR_PLUS.ex -= 1   'sx
                            jj = rdscaFR_PLUS.ex Mod 8
                        End While
                    End If
                    ' Rear read: same arguments as the front read except the last, which is 0.
                    rc = ScanRead_Plus(cha, rdscaFR_PLUS, rdscaFR_BmpName_PLUS, 2, 1, 0)

                    If FInfo.Trace = 1 Then
                        Trace_Msg = "CHECK_ALIGNEMENT Error 816, ScanReadFR (Rear) Function exit with value = "
                        Trace_Msg = Trace_Msg & Val(rc) & vbCrLf
                        Write_TraceFile("Pr2E_Demo_TraceFile.dbg", Trace_Msg)
                    End If

                    ' ScanMode goes back to 2 (both). The rear read's rc decides Scan_Exit_Error,
                    ' the front one having passed.
                    rdscaFR_PLUS.ScanMode = SCAN_FRONT_REAR 'both
                    If rc <> 0 Then
                        Scan_Exit_Error = True
                        Exit Sub
                    Else
                        Scan_Exit_Error = False
                    End If

                Else

                    'Calcolo del margine sinistro per la corretta area di taglio della immagine anteriore.
                    If (Document_Width + Left_Margin) > Max_Page_Width Then
                        ' Single-side 816 replaces sx with the overflow past Max_Page_Width - 40,
                        ' or with 0.
                        rdscaFR_PLUS.sx = (Document_Width + Left_Margin) - (Max_Page_Width - 40)
                    Else
                        rdscaFR_PLUS.sx = 0
                    End If

                    ' Clamps ex so that Left_Margin + ex stays within Max_Page_Width before any
                    ' rounding.
                    If (Left_Margin + rdscaFR_PLUS.ex) > Max_Page_Width Then
                        Do While (Left_Margin + rdscaFR_PLUS.ex) > Max_Page_Width
                            rdscaFR_PLUS.ex -= 1
                        Loop
                    End If

                    'AllINEAMENTO SINISTRO
                    If Scan_Mode = SCAN_MODE_TYPE.PR_SINGLE_FRONT Then
                        ' Only the scanned side's bits per pixel drives the rounding; duplex never
                        ' reaches here.
                        If rdscaFR_PLUS.BitsPerPixelF = 1 Then 'Black and White
                            kk = rdscaFR_PLUS.sx Mod 8
                            While kk <> 0
                                rdscaFR_PLUS.sx += 1
                                kk = rdscaFR_PLUS.sx Mod 8
                            End While
                        ElseIf rdscaFR_PLUS.BitsPerPixelF = 4 Then 'Gray
                            kk = rdscaFR_PLUS.sx Mod 2
                            While kk <> 0
                                rdscaFR_PLUS.sx += 1
                                kk = rdscaFR_PLUS.sx Mod 2
                            End While
                        End If
                    ElseIf Scan_Mode = SCAN_MODE_TYPE.PR_SINGLE_REAR Then
                        If rdscaFR_PLUS.BitsPerPixelR = 1 Then 'Black and White
                            kk = rdscaFR_PLUS.sx Mod 8
                            While kk <> 0
                                rdscaFR_PLUS.sx += 1
                                kk = rdscaFR_PLUS.sx Mod 8
                            End While
                        ElseIf rdscaFR_PLUS.BitsPerPixelR = 4 Then 'Gray
                            kk = rdscaFR_PLUS.sx Mod 2
                            While kk <> 0
                                rdscaFR_PLUS.sx += 1
                                kk = rdscaFR_PLUS.sx Mod 2
                            End While
                        End If
                    End If

                    ' Negative-span guard; it exits with the flag set before any read.
                    Cicla = (rdscaFR_PLUS.ex - rdscaFR_PLUS.sx) Mod 32

                    If Cicla < 0 Then
                        Scan_Exit_Error = True
                        Exit Sub
                    End If

                    MmResolution = ((rdscaFR_PLUS.ex / Sca_Resolution) * 25.4) / 10

                    ' The span is grown, not cut, to the next multiple of 32: sx 0 and ex 2370
                    ' leave remainder 2, so ex rises to 2400.
                    Cicla = (rdscaFR_PLUS.ex - rdscaFR_PLUS.sx) Mod 32
                    If Cicla <> 0 Then
                        Do While Cicla <> 0
                            rdscaFR_PLUS.ex += 1
                            Cicla = (rdscaFR_PLUS.ex - rdscaFR_PLUS.sx) Mod 32
                            MmResolution = ((rdscaFR_PLUS.ex / Sca_Resolution) * 25.4) / 10
                        Loop
                    End If
                    ' Example at 203.2 dpi, Left_Margin 0, sx 8, ex 1680: the span 1672 has
                    ' remainder 8, so the step above grows ex to 1704, a width value of 21.3. Max
                    ' 1680 - sx 8 also leaves remainder 8, so this loop steps ex back to 1672.
                    ' When Max_Page_Width - sx is a multiple of 32, nothing changes.
                    If MmResolution >= 21 Then
                        Cicla = (Max_Page_Width - rdscaFR_PLUS.sx) Mod 32
                        Do While Cicla <> 0
                            rdscaFR_PLUS.ex -= 1
                            Cicla = (rdscaFR_PLUS.ex - rdscaFR_PLUS.sx) Mod 32
                            If Scan_Mode <> SCAN_MODE_TYPE.PR_DUPLEX Then
                                Txt_Width.Text = ((rdscaFR_PLUS.ex / Sca_Resolution) * 25.4) / 10
                            End If
                        Loop
                    Else
                        ' Below 21 only the box is updated.
                        If Scan_Mode <> SCAN_MODE_TYPE.PR_DUPLEX Then
                            Txt_Width.Text = ((rdscaFR_PLUS.ex / Sca_Resolution) * 25.4) / 10
                        End If
                    End If

                    ' Single read with 1 as the fourth argument; its rc alone then sets
                    ' Scan_Exit_Error.
                    rc = ScanRead_Plus(cha, rdscaFR_PLUS, rdscaFR_BmpName_PLUS, 1, 1, 0)
                    If rc = 0 Then
                    End If
                    If FInfo.Trace = 1 Then
                        Trace_Msg = "CHECK_ALIGNEMENT Error 816, ScanReadFR Function exit with value = "
                        Trace_Msg = Trace_Msg & Val(rc) & vbCrLf
                        Write_TraceFile("Pr2E_Demo_TraceFile.dbg", Trace_Msg)
                    End If
                    If rc <> 0 Then
                        Scan_Exit_Error = True
                        Exit Sub
                    Else
                        Scan_Exit_Error = False
                    End If
                End If

            ' 841 fits only, with no read and no change to Scan_Exit_Error; the Plus scan routine
            ' reads right after this call.
            Case 841
                If (Left_Margin + rdscaFR_PLUS.ex) > Max_Page_Width Then
                    Do While (Left_Margin + rdscaFR_PLUS.ex) > Max_Page_Width
                        rdscaFR_PLUS.ex -= 1
                    Loop
                End If
                '*******************************************************
                If Scan_Mode = SCAN_MODE_TYPE.PR_SINGLE_REAR Then
                    'Calcolo del margine sinistro per la corretta area di taglio della immagine anteriore.
                    If (Document_Width + Left_Margin) > Max_Page_Width Then
                        ' Rear-only scans take the left edge from the overflow; front-only scans
                        ' keep their already rounded sx.
                        rdscaFR_PLUS.sx = (Document_Width + Left_Margin) - (Max_Page_Width - 40)
                    Else
                        rdscaFR_PLUS.sx = 0
                    End If

                End If

                '*******************************************************
                If Scan_Mode = SCAN_MODE_TYPE.PR_SINGLE_FRONT Then
                    ' Rounding by the scanned side's bits per pixel, as in 816.
                    If rdscaFR_PLUS.BitsPerPixelF = 1 Then
                        kk = rdscaFR_PLUS.sx Mod 8
                        While kk <> 0
                            rdscaFR_PLUS.sx += 1
                            kk = rdscaFR_PLUS.sx Mod 8
                        End While
                    ElseIf rdscaFR_PLUS.BitsPerPixelF = 4 Then
                        kk = rdscaFR_PLUS.sx Mod 2
                        While kk <> 0
                            rdscaFR_PLUS.sx += 1
                            kk = rdscaFR_PLUS.sx Mod 2
                        End While
                    End If
                ElseIf Scan_Mode = SCAN_MODE_TYPE.PR_SINGLE_REAR Then
                    If rdscaFR_PLUS.BitsPerPixelR = 1 Then
                        kk = rdscaFR_PLUS.sx Mod 8
                        While kk <> 0
                            rdscaFR_PLUS.sx += 1
                            kk = rdscaFR_PLUS.sx Mod 8
                        End While
                    ElseIf rdscaFR_PLUS.BitsPerPixelR = 4 Then
                        kk = rdscaFR_PLUS.sx Mod 2
                        While kk <> 0
                            rdscaFR_PLUS.sx += 1
                            kk = rdscaFR_PLUS.sx Mod 2
                        End While
                    End If
                End If

                ' The span is trimmed downward to a multiple of 32 here, with MmResolution taken
                ' before the loop so it is set when no step is needed.
                Cicla = (rdscaFR_PLUS.ex - rdscaFR_PLUS.sx) Mod 32
                MmResolution = ((rdscaFR_PLUS.ex / Sca_Resolution) * 25.4) / 10
                Do While Cicla <> 0
                    rdscaFR_PLUS.ex -= 1
                    Cicla = (rdscaFR_PLUS.ex - rdscaFR_PLUS.sx) Mod 32
                    MmResolution = ((rdscaFR_PLUS.ex / Sca_Resolution) * 25.4) / 10
                Loop
                ' Extra 32-pixel reduction, the rule shared with cases 816 and 0.
                If MmResolution >= 21 Then
                    Cicla = (Max_Page_Width - rdscaFR_PLUS.sx) Mod 32
                    Do While Cicla <> 0
                        rdscaFR_PLUS.ex -= 1
                        Cicla = (rdscaFR_PLUS.ex - rdscaFR_PLUS.sx) Mod 32
                        If Scan_Mode <> SCAN_MODE_TYPE.PR_DUPLEX Then
                            Txt_Width.Text = ((rdscaFR_PLUS.ex / Sca_Resolution) * 25.4) / 10
                        End If
                    Loop
                Else
                    If Scan_Mode <> SCAN_MODE_TYPE.PR_DUPLEX Then
                        Txt_Width.Text = ((rdscaFR_PLUS.ex / Sca_Resolution) * 25.4) / 10
                    End If
                End If

            ' Runs before the first read, on the window already rounded to multiples of 8.
            Case 0
                'Viene eseguito questo ramo in due casi (Errore 816 definitivo senza intervento dell'utente, oppure Errore 841 definitivo senza intervento dell'utente ma immagine allineata)
                If Document_Width > Max_Page_Width Then
                    If (rdscaFR_PLUS.ex + Left_Margin) > Max_Page_Width Then
                        If (rdscaFR_PLUS.ex + Left_Margin) - Max_Page_Width > 10 Then
                        End If
                    End If
                End If

                ' The span is trimmed to 32 only when both sides are 1 bit per pixel. For any
                ' other mix, MmResolution stays 0 and the else branch below just shows the width.
                If (rdscaFR_PLUS.BitsPerPixelF = 1 And rdscaFR_PLUS.BitsPerPixelR = 1) Then
                    Cicla = (rdscaFR_PLUS.ex - rdscaFR_PLUS.sx) Mod 32
                    MmResolution = ((rdscaFR_PLUS.ex / Sca_Resolution) * 25.4) / 10
                    Do While Cicla <> 0
                        rdscaFR_PLUS.ex -= 1
                        Cicla = (rdscaFR_PLUS.ex - rdscaFR_PLUS.sx) Mod 32
                        MmResolution = ((rdscaFR_PLUS.ex / Sca_Resolution) * 25.4) / 10
                    Loop
                End If

                ' With both sides binary, a width value of 21 or more triggers the same extra
                ' reduction.
                If MmResolution >= 21 Then
                    Cicla = (Max_Page_Width - rdscaFR_PLUS.sx) Mod 32
                    Do While Cicla <> 0
                        rdscaFR_PLUS.ex -= 1
                        Cicla = (rdscaFR_PLUS.ex - rdscaFR_PLUS.sx) Mod 32
                        If Scan_Mode <> SCAN_MODE_TYPE.PR_DUPLEX Then
                            Txt_Width.Text = ((rdscaFR_PLUS.ex / Sca_Resolution) * 25.4) / 10
                        End If
                    Loop
                Else
                    If Scan_Mode <> SCAN_MODE_TYPE.PR_DUPLEX Then
                        Txt_Width.Text = ((rdscaFR_PLUS.ex / Sca_Resolution) * 25.4) / 10
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Turns the Scan_Exit_Error flag into an outcome. Scan_Exit_Error and Close_Application are
    ''' ByRef Object, so the caller's variables, including the module field of the same name,
    ''' receive the new values when the Sub returns.
    ''' </summary>
    Sub ManageError(ByRef Scan_Reply As System.Windows.Forms.StatusStrip, ByRef Form_Used As System.Windows.Forms.Form, ByRef Close_Application As Object, ByRef Scan_Exit_Error As Object)

        ' On failure the document goes out through the front slot, the status shows
        ' Demo_Getrc(1001), and the application is flagged to close. The flag is then cleared so a
        ' later scan does not see the old True.
        If Scan_Exit_Error = True Then
            If FInfo.Trace = 1 Then
                Trace_Msg = " " & vbCrLf
                Trace_Msg = Trace_Msg + "- ManageError Error - (Scan_Exit_Error = True)" & vbCrLf
                Write_TraceFile("Pr2E_Demo_TraceFile.dbg", Trace_Msg)
            End If
            rc = PrtOutput(cha, FRONT_SLOT)
            Scan_Reply.Items("sbREPLY").Text = Demo_Getrc(1001)
            Scan_Reply.Refresh()
            Close_Application = True
            Scan_Exit_Error = False

        ElseIf Scan_Exit_Error = False Then

            ' On success only the status text changes, to Demo_Getrc(1000).
            Scan_Reply.Items("sbREPLY").Text = Demo_Getrc(1000)
            Scan_Reply.Refresh()

        End If

    End Sub

    '################################################################################
    '########################## Pr2EScanner_Scan ####################################
    Sub Pr2EScanner_Scan(ByRef Scan_Img_Type As Object, ByRef Scan_Img_Type_Rear As Object, ByRef Format_Type As Object, ByRef Txt_Left As Control, ByRef Txt_Width As Control, _
                         ByRef Txt_Top As Control, ByRef Txt_Height As Control, ByRef Scan_Reply As System.Windows.Forms.StatusStrip, ByRef Scan_Mode As Object, ByRef Form_Used As System.Windows.Forms.Form)
        ' Scans with the rdscaFR calls in a fixed order. It loads image settings per side, sets
        ' page limits from Sca_Resolution, and builds the window from Format_Type. It then queries
        ' width and margin by escape, rounds edges to 8, trims with Check_Alignement_32(…, 0), and
        ' calls ScanSet and ScanReadFR. Codes 814, 816 and 841 are handled and the result reported
        ' through ManageError. Scan_Mode here is the parameter; Check_Alignement_32 reads a
        ' Scan_Mode that is not this parameter, so the two must agree.
        Dim Reply_Pos As Short
        Dim Document_WidthInt As Integer

        ' Each side's bitmap name is a null-terminated char array under MyPath. Duplex fills both
        ' names and both sets of settings.
        Select Case Scan_Mode
            Case SCAN_MODE_TYPE.PR_SINGLE_FRONT
                rdscaFR.fin.nameF = (MyPath & "ScanFront.bmp" & vbNullChar).ToCharArray
                ' Both branches leave luF equal to User_Brightness_F; the same pattern follows for
                ' the threshold and for the rear values.
                If User_Brightness_F <> 100 Then
                    rdscaFR.luF = User_Brightness_F
                ElseIf User_Brightness_F = 100 Then
                    rdscaFR.luF = 100
                End If
                If User_Threshold_F <> 128 Then
                    rdscaFR.soF = User_Threshold_F
                ElseIf User_Threshold_F = 128 Then
                    rdscaFR.soF = 128
                End If
                rdscaFR.Mode = Scan_Front
                ' Image type to scF: 1 and 3 give 0, 2 gives 1, and 4 gives 2. Any other type
                ' leaves scF as it was. The 816 and 841 fits round left edges to 8 for scF 0 and
                ' to even for 1.
                Select Case Scan_Img_Type
                    Case 1 'Binary Image
                        rdscaFR.scF = 0 'Non usare questa opzione ma 23
                    Case 2 ' | 2'Bilevel | 2'Gray 4 Bit per Pixel
                        rdscaFR.scF = 1
                    Case 3 'Gray Image 
                        rdscaFR.scF = 0
                    Case 4 'Toned Bilevel
                        rdscaFR.scF = 2
                End Select
            Case SCAN_MODE_TYPE.PR_SINGLE_REAR
                rdscaFR.fin.nameR = (MyPath & "ScanRear.bmp" & vbNullChar).ToCharArray
                If User_Brightness_R <> 100 Then
                    rdscaFR.luR = User_Brightness_R
                ElseIf User_Brightness_R = 100 Then
                    rdscaFR.luR = 100
                End If
                If User_Threshold_R <> 128 Then
                    rdscaFR.soR = User_Threshold_R
                ElseIf User_Threshold_R = 128 Then
                    rdscaFR.soR = 128
                End If
                rdscaFR.Mode = Scan_Rear
                ' Same mapping for the rear side, into scR.
                Select Case Scan_Img_Type_Rear
                    Case 1 'Binary Image
                        rdscaFR.scR = 0
                    Case 2 ' | 2'Bilevel | 2'Gray 4 Bit per Pixel
                        rdscaFR.scR = 1
                    Case 3 'Gray Image 
                        rdscaFR.scR = 0
                    Case 4 'Toned Bilevel
                        rdscaFR.scR = 2
                End Select
            Case SCAN_MODE_TYPE.PR_DUPLEX
                rdscaFR.fin.nameF = (MyPath & "ScanFront.bmp" & vbNullChar).ToCharArray
                rdscaFR.fin.nameR = (MyPath & "ScanRear.bmp" & vbNullChar).ToCharArray
                If User_Brightness_F <> 100 Then
                    rdscaFR.luF = User_Brightness_F
                ElseIf User_Brightness_F = 100 Then
                    rdscaFR.luF = 100
                End If
                If User_Threshold_F <> 128 Then
                    rdscaFR.soF = User_Threshold_F
                ElseIf User_Threshold_F = 128 Then
                    rdscaFR.soF = 128
                End If
                rdscaFR.Mode = SCAN_FRONT_REAR
                ' Front -----------------------------------------------------------------------------------------------
                Select Case Scan_Img_Type
                    ' Duplex lists no case 3, so a front type of 3 leaves scF at its previous
                    ' value.
                    Case 1 'Binary Image
                        rdscaFR.scF = 0
                    Case 2 ', 2'Bilevel | 2'Gray 4 Bit per Pixel
                        rdscaFR.scF = 1
                    Case 4 'Toned Bilevel | Gray
                        rdscaFR.scF = 2
                End Select
                '#######################################################################################################
                ' Rear ------------------------------------------------------------------------------------------------
                If User_Brightness_R <> 100 Then
                    rdscaFR.luR = User_Brightness_R
                ElseIf User_Brightness_R = 100 Then
                    rdscaFR.luR = 100
                End If
                If User_Threshold_R <> 128 Then
                    rdscaFR.soR = User_Threshold_R
                ElseIf User_Threshold_R = 128 Then
                    rdscaFR.soR = 128
                End If
                ' Likewise, a rear type of 3 in duplex leaves scR unchanged.
                Select Case Scan_Img_Type_Rear
                    Case 1 'Binary Image
                        rdscaFR.scR = 0
                    Case 2 ', 2'Bilevel | 2'Gray 4 Bit per Pixel
                        rdscaFR.scR = 1
                    Case 4 'Toned Bilevel | Gray
                        rdscaFR.scR = 2
                End Select
        End Select
        ' Only 203.2 and 200 are handled. They set ResolutionType, the page limits in pixels and
        ' Resolution_Factor (78.74 at 200). Any other resolution keeps the limits from the
        ' previous call.
        Select Case Sca_Resolution
            Case 203.2
                scset.ResolutionType = 1
                Max_Page_Height = 4752
                Max_Page_Width = 1680
                Resolution_Factor = Sca_Resolution / 2.54

            Case 200
                scset.ResolutionType = 2
                Max_Page_Height = 4676
                Max_Page_Width = 1648
                Resolution_Factor = Sca_Resolution / 2.54
        End Select

        ' Format_Type picks the window: 1 uses the box values, 2 reads the full paper, 3 and 4 are
        ' fixed sizes, and 5 is a mouse crop. Other values keep the current window.
        Select Case Format_Type

            Case 1
                ' Left must be below width and top below height in the boxes, otherwise the scan
                ' stops with Close_Application set. Val gives 0 for non-numeric text.
                If Val(Txt_Left.Text) >= Val(Txt_Width.Text) Then
                    Response = MsgBox("Dimensions Wrong (Left or Width have wrong measures)", MsgBoxStyle.Critical)
                    Close_Application = True
                    Exit Sub
                End If
                If Val(Txt_Top.Text) >= Val(Txt_Height.Text) Then
                    Response = MsgBox("Dimensions Wrong (Top or Height have wrong measures)", MsgBoxStyle.Critical)
                    Close_Application = True
                    Exit Sub
                End If
                ' Box values convert as value * 10 / 25.4 * Sca_Resolution. A width of 21 at 200
                ' gives about 1654, which the cap below lowers to 1648.
                rdscaFR.fin.sx = (Txt_Left.Text * 10 / 25.4) * Sca_Resolution
                rdscaFR.fin.sy = (Txt_Top.Text * 10 / 25.4) * Sca_Resolution
                rdscaFR.fin.ex = (Txt_Width.Text * 10 / 25.4) * Sca_Resolution
                rdscaFR.fin.ey = (Txt_Height.Text * 10 / 25.4) * Sca_Resolution
                If rdscaFR.fin.ey > Max_Page_Height Then
                    rdscaFR.fin.ey = Max_Page_Height
                End If
                If rdscaFR.fin.ex > Max_Page_Width Then
                    rdscaFR.fin.ex = Max_Page_Width
                End If

                'Viene usato questo ramo ( Con CropMouse ), quando l'utente effettua un ridimensionamento dell'immagine usando il mouse
                If bMouse_Crop = True Then
                    ' A mouse crop overrides all four edges with X1, Y1, X2 and Y2, replacing the
                    ' converted values just above. Only ey is capped in this branch, and the flag
                    ' is reset so the crop applies once.
                    rdscaFR.fin.sx = (Txt_Left.Text * 10 / 25.4) * Sca_Resolution
                    rdscaFR.fin.sx = X1
                    rdscaFR.fin.sy = (Txt_Top.Text * 10 / 25.4) * Sca_Resolution
                    rdscaFR.fin.sy = Y1
                    rdscaFR.fin.ex = X2
                    rdscaFR.fin.ey = Y2
                    If rdscaFR.fin.ey > Max_Page_Height Then
                        rdscaFR.fin.ey = Max_Page_Height
                    End If
                    bMouse_Crop = False
                End If

                'Viene usato questo ramo ( Senza CropMouse ) quando si effettua una scansione immagine con dimensione A3 oppure A4
            Case 2

                ' The full-paper branch starts with zero offsets in the boxes.
                Txt_Left.Text = 0
                Txt_Top.Text = 0
                Scan_Reply.Items("sbINFO").Text = "Waiting..."
                Scan_Reply.Refresh()
                ' EjectType is 1 when a preview is wanted, else 2. The value reaches the device
                ' with the ScanSet call below.
                If b_Preview_Image = True Then
                    scset.EjectType = 1
                Else
                    scset.EjectType = 2
                End If
                If bMouse_Crop = True Then
                    rdscaFR.fin.sx = X1
                    rdscaFR.fin.sy = Y1
                    rdscaFR.fin.ex = X2
                    rdscaFR.fin.ey = Y2
                    If rdscaFR.fin.ey > Max_Page_Height Then
                        rdscaFR.fin.ey = Max_Page_Height
                    End If
                    bMouse_Crop = False
                Else
                    ' Without a crop, ScanSet is sent first. The current rdscaFR settings and
                    ' names are then copied into rdscaFR_FULL, with zero image pointers and
                    ' lengths, before ScanReadFullPaperFR.
                    rc = ScanSet(cha, scset)
                    rdscaFR_FULL.grayscaleF = rdscaFR.scF
                    rdscaFR_FULL.grayscaleR = rdscaFR.scR
                    rdscaFR_FULL.LuminF = rdscaFR.luF
                    rdscaFR_FULL.LuminR = rdscaFR.luR
                    rdscaFR_FULL.SogliaF = rdscaFR.soF
                    rdscaFR_FULL.SogliaR = rdscaFR.soR
                    rdscaFR_FULL.BitmapNameF = rdscaFR.fin.nameF
                    rdscaFR_FULL.BitmapNameR = rdscaFR.fin.nameR
                    rdscaFR_FULL.ScanMode = rdscaFR.Mode
                    rdscaFR_FULL.pImageF = 0
                    rdscaFR_FULL.pImageR = 0
                    rdscaFR_FULL.llImageF = 0
                    rdscaFR_FULL.llImageR = 0
                    rdscaFR_FULL.reserved = 0
                    rc = ScanReadFullPaperFR(cha, rdscaFR_FULL, 0)
                    Scan_Reply.Items("sbINFO").Text = ""
                    Scan_Reply.Refresh()
                    ' A failed full read ejects through the front slot, shows Demo_Getrc(1001) and
                    ' flags the close.
                    If rc <> 0 Then
                        Response = MsgBox("Document error, please check a document.", MsgBoxStyle.Information)
                        rc = PrtOutput(cha, FRONT_SLOT)
                        Scan_Reply.Items("sbREPLY").Text = Demo_Getrc(1001)
                        Scan_Reply.Refresh()
                        Close_Application = True
                        Exit Sub
                    ElseIf rc = 0 Then
                        Scan_Reply.Items("sbREPLY").Text = Demo_Getrc(rc)
                        Scan_Reply.Refresh()
                    End If
                    If FInfo.Trace = 1 Then
                        Trace_Msg = "Document Width (GetFullPaperSize - ScanReadFullPaperFR) : " & rdscaFR.fin.ex & " pixel"
                        Trace_Msg = Trace_Msg + "  Document Height (GetFullPaperSize - ScanReadFullPaperFR) : " & rdscaFR.fin.ey & " pixel" & vbCrLf
                        Write_TraceFile("Pr2E_Demo_TraceFile.dbg", Trace_Msg)
                    End If

                    ' The device's pixel sizes become box values by dividing by Resolution_Factor
                    ' and rounding to 2 places: 1654 at 200 (factor 78.74) gives 21.01.
                    Txt_Width.Text = Math.Round(rdscaFR_FULL.Width / Resolution_Factor, 2)
                    Txt_Height.Text = Math.Round(rdscaFR_FULL.Height / Resolution_Factor, 2)

                    ' This path ends here. Only the mouse-crop path of format 2 goes on to the
                    ' escape queries below.
                    Exit Sub

                End If

                'User Size
            Case 3
                ' Fixed window from the origin, scaled by Sca_Resolution: at 200 it is about 1417
                ' by 567 pixels.
                rdscaFR.fin.sx = 0
                rdscaFR.fin.sy = 0
                rdscaFR.fin.ex = (7.086614173228347 * Sca_Resolution)
                rdscaFR.fin.ey = (2.834645669291339 * Sca_Resolution)

                'CD Size
            Case 4
                ' At 200 this is about 1307 by 803 pixels.
                rdscaFR.fin.sx = 0
                rdscaFR.fin.sy = 0
                rdscaFR.fin.ex = (6.535433070866142 * Sca_Resolution)
                rdscaFR.fin.ey = (4.015748031496063 * Sca_Resolution)

                '###############################################################
                '   Crop Image using Mouse (Seleziona Area ) (Solo dopo una preview)
            Case 5
                ' Crop edges apply only if a crop is pending. Both ey and ex are capped, then the
                ' flag is cleared.
                If bMouse_Crop Then
                    rdscaFR.fin.sx = X1
                    rdscaFR.fin.sy = Y1
                    rdscaFR.fin.ex = X2
                    rdscaFR.fin.ey = Y2
                    If rdscaFR.fin.ey > Max_Page_Height Then
                        rdscaFR.fin.ey = Max_Page_Height
                    End If
                    If rdscaFR.fin.ex > Max_Page_Width Then
                        rdscaFR.fin.ex = Max_Page_Width
                    End If
                    bMouse_Crop = False
                End If
        End Select

        '######################################################################################################################
        '##############  ScanSET  #############################################################################################
        Scan_Reply.Items("sbINFO").Text = "Waiting..."
        ' The status refresh shows the wait text before the escape exchange, whose reply lands in
        ' bufr.buf and is copied to Trace_Msg_App for the trace.
        Scan_Reply.Refresh()
        rc = PrtInput(cha, 1)
        chars = e & "}-"
        esc.fcha = &H53
        esc.lcha = 0
        esc.ncha = 6
        esc.tim = 1
        rc = DrvEscape1(cha, chars, 0, bufr, esc)
        Trace_Msg_App.Value = New String(bufr.buf)
        If FInfo.Trace = 1 Then
            Trace_Msg = "Document Width : "
            Trace_Msg = Trace_Msg + Trace_Msg_App.Value & vbCrLf
            Write_TraceFile("Pr2E_Demo_TraceFile.dbg", Trace_Msg)
        End If
        ' A reply with no S anywhere is treated as a device failure: message, eject, status 1001
        ' and close.
        Reply_Pos = InStr(1, bufr.buf, "S")
        If Reply_Pos = 0 Then
            Response = MsgBox("Printer reply wrong, please turn off/on the printer.", MsgBoxStyle.Information)
            rc = PrtOutput(cha, FRONT_SLOT)
            Scan_Reply.Items("sbREPLY").Text = Demo_Getrc(1001)
            Scan_Reply.Refresh()
            Close_Application = True
            Exit Sub
        Else
            ' Characters 3 to 6 of the reply are the width digits. They are divided by 240,
            ' multiplied by 2.54, then by Resolution_Factor: 0240 at 200 gives 240 / 240 * 2.54 *
            ' 78.74 = 200 pixels.
            Document_Width = Mid(bufr.buf, 3, 4) 'Width
            Document_Width = CShort(CSng((Document_Width / 240) * 2.54) * Resolution_Factor)
            chars = e & "}+"
            esc.fcha = &H53
            esc.lcha = 0
            esc.ncha = 6
            esc.tim = 1
            ' The second escape reuses bufr and esc, so the width reply must be parsed before this
            ' call.
            rc = DrvEscape1(cha, chars, 0, bufr, esc)
            Trace_Msg_App.Value = New String(bufr.buf)
            If FInfo.Trace = 1 Then
                Trace_Msg = "Left Margin : "
                Trace_Msg = Trace_Msg + Trace_Msg_App.Value & vbCrLf
                Write_TraceFile("Pr2E_Demo_TraceFile.dbg", Trace_Msg)
            End If
            ' A q as third character ends the scan with message, eject, status 1001 and close. The
            ' rest of the work sits in the Else, so nothing more runs.
            Doc_Position = Mid(bufr.buf, 3, 1)
            If Doc_Position = "q" Then
                Response = MsgBox("Document alignment wrong, please insert again the document.", MsgBoxStyle.Information + MsgBoxStyle.OkCancel)
                If FInfo.Trace = 1 Then
                    Trace_Msg = "Error - DOCUMENT ALIGNMENT WRONG : "
                    Trace_Msg = Trace_Msg + bufr.buf & vbCrLf
                    Write_TraceFile("Pr2E_Demo_TraceFile.dbg", Trace_Msg)
                End If
                rc = PrtOutput(cha, FRONT_SLOT)
                Scan_Reply.Items("sbREPLY").Text = Demo_Getrc(1001)
                Scan_Reply.Refresh()
                Close_Application = True
            Else
                ' Margin digits are converted exactly like the width, from characters 3 to 6 of
                ' the second reply.
                Left_Margin = Mid(bufr.buf, 3, 4) 'Left Margin
                Left_Margin = CShort(CSng((Left_Margin / 240) * 2.54) * Resolution_Factor)

                '*******************************************************************************************************************
                Width_Orig = Txt_Width.Text
                'ALLINEAMENTO SINISTRO
                Document_WidthInt = rdscaFR.fin.sx Mod 8
                ' Left edge goes up to the next multiple of 8: 13 becomes 16.
                If Document_WidthInt <> 0 Then
                    While Document_WidthInt <> 0
                        rdscaFR.fin.sx += 1
                        Document_WidthInt = rdscaFR.fin.sx Mod 8
                    End While
                End If
                'ALLINEAMENTO DESTRO ####################################################
                Document_WidthInt = rdscaFR.fin.ex Mod 8
                ' Right edge goes to the nearest multiple of 8, with remainder 4 going up. 1650
                ' (remainder 2) drops to 1648; 1652 (remainder 4) and 1653 (remainder 5) rise to
                ' 1656.
                If Document_WidthInt <> 0 Then         'Non e’ allineata
                    If Document_WidthInt < 4 Then 'Se il resto e’ minore di 4, allineiamo alla sinistra
                        While Document_WidthInt <> 0
                            rdscaFR.fin.ex -= 1
                            Document_WidthInt = rdscaFR.fin.ex Mod 8
                        End While
                    Else                   'Se il resto e’ maggiore di 4, allineiamo a destra
                        While Document_WidthInt <> 0
                            rdscaFR.fin.ex += 1   'sx
                            Document_WidthInt = rdscaFR.fin.ex Mod 8
                        End While
                    End If
                End If

                '*******************************************************************************************************************

                Check_Alignement_32(Txt_Width, 0)
                'Start information functionality
                'manage error
                'if Scan_Exit_error return
                If Scan_Exit_Error = True Then
                    ' Case 0 does not assign the flag, so this test sees the value left by earlier
                    ' calls. A True here restores the width box and lets ManageError eject and
                    ' close.
                    Txt_Width.Text = Width_Orig
                    ManageError(Scan_Reply, Form_Used, Close_Application, Scan_Exit_Error)
                    Exit Sub
                Else
                    '###RICHIAMO DELLA FUNZIONE DI SET SCANNER FRONTE E RETRO###
                    scset.EjectType = 2
                    ' EjectType is forced to 2 for the fitted read, replacing the preview choice
                    ' made for format 2.
                    rc = ScanSet(cha, scset)
                    If FInfo.Trace = 1 Then
                        Trace_Msg = "ScanSet Function exit with value = "
                        Trace_Msg = Trace_Msg & Val(rc) & vbCrLf
                        Write_TraceFile("Pr2E_Demo_TraceFile.dbg", Trace_Msg)
                    End If
                    '###RICHIAMO DELLA FUNZIONE PER COPIA FRONTE E RETRO###
                    rc = ScanReadFR(cha, 1, rdscaFR, 0)
                    ' On success the boxes show the window the device used, each edge as edge /
                    ' Sca_Resolution * 2.54: ex 1648 at 200 shows 20.93.
                    If rc = 0 Then
                        Txt_Left.Text = (rdscaFR.fin.sx / Sca_Resolution * 25.4) / 10
                        Txt_Top.Text = (rdscaFR.fin.sy / Sca_Resolution * 25.4) / 10
                        Txt_Width.Text = (rdscaFR.fin.ex / Sca_Resolution * 25.4) / 10
                        Txt_Height.Text = (rdscaFR.fin.ey / Sca_Resolution * 25.4) / 10
                    End If
                    If FInfo.Trace = 1 Then
                        Trace_Msg = "ScanReadFR Function exit with value = "
                        Trace_Msg = Trace_Msg & Val(rc) & vbCrLf
                        Write_TraceFile("Pr2E_Demo_TraceFile.dbg", Trace_Msg)
                    End If
                    Scan_Reply.Items("sbINFO").Text = ""
                    Scan_Reply.Refresh()
                    ' A nonzero rc restores the user's width and branches on the code. 814 and the
                    ' single-side 841 path fall through to the final rc test; 816 and duplex 841
                    ' exit inside.
                    If rc <> 0 Then 'Errori 816 e 841 da correggere
                        '##############################################################################
                        Txt_Width.Text = Width_Orig
                        If rc = 814 Then
                            ' 814 only sets the status here. rc is still nonzero, so the final
                            ' block reports it as a failure and ejects.
                            Scan_Reply.Items("sbREPLY").Text = Demo_Getrc(1000)
                            Scan_Reply.Refresh()
                        ElseIf rc = 816 Then
                            ' Cancel ejects and closes. OK re-fits and reads inside
                            ' Check_Alignement_32, then ManageError reports its flag either way.
                            Response = MsgBox("The document is wider than the maximum acquireable area." & Chr(13) & "Continue ?", MsgBoxStyle.Information + MsgBoxStyle.OkCancel)
                            If Response = MsgBoxResult.Cancel Then
                                rc = PrtOutput(cha, FRONT_SLOT)
                                Scan_Reply.Items("sbREPLY").Text = Demo_Getrc(1000)
                                Scan_Reply.Refresh()
                                Close_Application = True
                                Exit Sub
                            ElseIf Response = MsgBoxResult.Ok Then
                                'Start information functionality
                                'Display message information
                                Scan_Reply.Items("sbINFO").Text = "Waiting..."
                                Scan_Reply.Refresh()
                                'End information functionality
                                Check_Alignement_32(Txt_Width, 816)
                                'Start information functionality
                                Scan_Reply.Items("sbINFO").Text = ""
                                If Scan_Exit_Error = True Then
                                    rc = PrtOutput(cha, FRONT_SLOT)
                                    ManageError(Scan_Reply, Form_Used, Close_Application, Scan_Exit_Error)
                                    Exit Sub
                                ElseIf Scan_Exit_Error = False Then
                                    ManageError(Scan_Reply, Form_Used, Close_Application, Scan_Exit_Error)
                                    Exit Sub
                                End If
                            End If
                        ElseIf rc = 841 Then
                            ' Same choice as for 816. Duplex uses the 816 re-fit with its own
                            ' reads. Single-side uses the 841 re-fit, which does not read, so
                            ' ScanReadFR is called again below.
                            Response = MsgBox("The document is not aligned or is wider than the maximum acquireable area." & Chr(13) & "Continue ?", MsgBoxStyle.Information + MsgBoxStyle.OkCancel)
                            If Response = MsgBoxResult.Cancel Then
                                rc = PrtOutput(cha, FRONT_SLOT)
                                Scan_Reply.Items("sbREPLY").Text = Demo_Getrc(1000)
                                Scan_Reply.Refresh()
                                Close_Application = True
                                Exit Sub
                            ElseIf Response = MsgBoxResult.Ok Then
                                'Start information functionality
                                'Display message information
                                Scan_Reply.Items("sbINFO").Text = "Waiting..."
                                Scan_Reply.Refresh()
                                'End information functionality
                                If Scan_Mode = SCAN_MODE_TYPE.PR_DUPLEX Then
                                    Check_Alignement_32(Txt_Width, 816)
                                    'Start information functionality
                                    Scan_Reply.Items("sbINFO").Text = ""
                                    If Scan_Exit_Error = True Then
                                        ManageError(Scan_Reply, Form_Used, Close_Application, Scan_Exit_Error)
                                        Exit Sub
                                    ElseIf Scan_Exit_Error = False Then
                                        ManageError(Scan_Reply, Form_Used, Close_Application, Scan_Exit_Error)
                                        Exit Sub
                                    End If
                                Else
                                    Check_Alignement_32(Txt_Width, 841)
                                    Scan_Reply.Items("sbINFO").Text = ""
                                End If

                                '###RICHIAMO DELLA FUNZIONE PER COPIA FRONTE E RETRO###
                                rc = ScanReadFR(cha, 1, rdscaFR, False)
                                ' On success the boxes show the re-fitted window; the final block
                                ' below then reports rc.
                                If rc = 0 Then
                                    Txt_Left.Text = (rdscaFR.fin.sx / Sca_Resolution * 25.4) / 10
                                    Txt_Top.Text = (rdscaFR.fin.sy / Sca_Resolution * 25.4) / 10
                                    Txt_Width.Text = (rdscaFR.fin.ex / Sca_Resolution * 25.4) / 10
                                    Txt_Height.Text = (rdscaFR.fin.ey / Sca_Resolution * 25.4) / 10
                                End If
                                If FInfo.Trace = 1 Then
                                    Trace_Msg = "ScanReadFR Function exit with value = "
                                    Trace_Msg = Trace_Msg & Val(rc) & vbCrLf
                                    Write_TraceFile("Pr2E_Demo_TraceFile.dbg", Trace_Msg)
                                End If
                            End If
                        Else
                            ' Any other code shows its text and closes without ejecting or calling
                            ' ManageError.
                            Scan_Reply.Items("sbREPLY").Text = Demo_Getrc(rc)
                            Scan_Reply.Refresh()
                            Close_Application = True
                            Exit Sub
                        End If
                    Else 'Acquisizione A4
                        ' Success shows Demo_Getrc(1000); the final block then confirms it through
                        ' ManageError.
                        Scan_Reply.Items("sbREPLY").Text = Demo_Getrc(1000)
                        Scan_Reply.Refresh()
                    End If

                    ' Sets the shared flag from rc and lets ManageError do the reporting and, on
                    ' failure, the eject.
                    If rc <> 0 Then
                        Scan_Exit_Error = True
                        ManageError(Scan_Reply, Form_Used, Close_Application, Scan_Exit_Error)
                        Exit Sub
                    ElseIf rc = 0 Then
                        Scan_Exit_Error = False
                        ManageError(Scan_Reply, Form_Used, Close_Application, Scan_Exit_Error)
                        Exit Sub
                    End If


                End If
            End If
        End If

        '######################################################################################################################
    End Sub

    ''' <summary>
    ''' Returns MyPath &amp; BaseName &amp; n &amp; ".bmp" for the first n from 0 to 999 whose file
    ''' is absent or could be deleted; a name that cannot be deleted is skipped. If all 1000 exist
    ''' and none can be deleted, the loop ends holding the name for 999.
    ''' </summary>
    Private Function GetFreeFileName(ByVal BaseName As String) As String
        Dim tmp As String
        Dim len As Integer
        For len = 0 To 999
            tmp = MyPath & BaseName & len.ToString & ".bmp"
            If System.IO.File.Exists(tmp) Then '--- If exists...
                Try '--- ...delete it
                    System.IO.File.Delete(tmp)
                Catch
                    Continue For '--- ...cannot delete: try the next one
                End Try
                Exit For '--- ...we win (old file deleted)
            Else '--- Not exists: we win (a brand new filename)
                Exit For '--- ...we win
            End If
        Next
        Return tmp
    End Function

    '#####################################################################################################
    '########################## Pr2EScanner_Scan_Plus (Con nuove funzioni) ###############################
    Sub Pr2EScanner_Scan_Plus(ByVal Scan_Img_Type As Integer, _
                            ByVal Scan_Img_Type_Rear As Integer, _
                            ByVal Format_Type As Integer, _
                            ByRef Txt_Left As Control, _
                            ByRef Txt_Width As Control, _
                            ByRef Txt_Top As Control, _
                            ByRef Txt_Height As Control, _
                            ByRef Scan_Reply As System.Windows.Forms.StatusStrip, _
                            ByVal Scan_Mode As Integer, _
                            ByRef Form_Used As System.Windows.Forms.Form)
        ' Plus counterpart of Pr2EScanner_Scan, with the same order of steps on rdscaFR_PLUS and
        ' scsetplus. It adds 300 and 600 dpi, the PrtSetSpecialDoc options, numbered bitmap names,
        ' and a check that duplex front and rear agree on color order. The mode, type and format
        ' parameters are ByVal Integer, so the caller's values are never changed.
        Dim NrTestDoc As Short
        Dim Reply_Pos As Short
        Dim FreeFileName As String
        ' Each builder holds one side's bitmap name padded with null characters to 512. They are
        ' reused after the fitted read to restore the names in rdscaFR_BmpName_PLUS.
        Dim TKBufF As System.Text.StringBuilder = New System.Text.StringBuilder
        Dim TKBufR As System.Text.StringBuilder = New System.Text.StringBuilder
        Dim Document_WidthInt As Integer

        Select Case Scan_Mode
            Case SCAN_MODE_TYPE.PR_SINGLE_FRONT
                ' GetFreeFileName may delete an older ScanFront file to free its name. The name
                ' plus null padding makes a 512-character array. A name longer than 512 would give
                ' Append a negative count, which it rejects with an exception.
                FreeFileName = GetFreeFileName("ScanFront")
                TKBufF.EnsureCapacity(512)
                TKBufF.Insert(0, FreeFileName, 1)
                TKBufF.Append(ControlChars.NullChar, 512 - FreeFileName.Length)
                rdscaFR_BmpName_PLUS.nameF = TKBufF.ToString().ToCharArray()
                '************************************************************************
                If User_Brightness_F <> 100 Then
                    rdscaFR_PLUS.LuminF = User_Brightness_F
                ElseIf User_Brightness_F = 100 Then
                    rdscaFR_PLUS.LuminF = 100
                End If
                If User_Threshold_F <> 128 Then
                    rdscaFR_PLUS.SogliaF = User_Threshold_F
                ElseIf User_Threshold_F = 128 Then
                    rdscaFR_PLUS.SogliaF = 128
                End If
                rdscaFR_PLUS.ScanMode = Scan_Front
                ' Bits per pixel: types 1 and 3 give 1, 2 gives 4, 4 gives 8, and 5 gives 24 with
                ' ColorOrder 2; all the others use ColorOrder 1. Any other type leaves both fields
                ' unchanged.
                Select Case Scan_Img_Type
                    Case 1 'Binary Black and White
                        rdscaFR_PLUS.BitsPerPixelF = 1
                        scsetplus.ColorOrder = 1
                    Case 2 'Gray
                        rdscaFR_PLUS.BitsPerPixelF = 4
                        scsetplus.ColorOrder = 1
                    Case 3 'Binary Black and White
                        rdscaFR_PLUS.BitsPerPixelF = 1
                        scsetplus.ColorOrder = 1
                    Case 4 'Gray
                        rdscaFR_PLUS.BitsPerPixelF = 8
                        scsetplus.ColorOrder = 1
                    Case 5 'True Color 24 bit 
                        rdscaFR_PLUS.BitsPerPixelF = 24
                        scsetplus.ColorOrder = 2
                End Select
            Case SCAN_MODE_TYPE.PR_SINGLE_REAR
                FreeFileName = GetFreeFileName("ScanRear")
                TKBufR.EnsureCapacity(512)
                TKBufR.Insert(0, FreeFileName, 1)
                TKBufR.Append(ControlChars.NullChar, 512 - FreeFileName.Length)
                rdscaFR_BmpName_PLUS.nameR = TKBufR.ToString().ToCharArray()
                '********************************************************************************
                If User_Brightness_R <> 100 Then
                    rdscaFR_PLUS.LuminR = User_Brightness_R
                ElseIf User_Brightness_R = 100 Then
                    rdscaFR_PLUS.LuminR = 100
                End If
                If User_Threshold_R <> 128 Then
                    rdscaFR_PLUS.SogliaR = User_Threshold_R
                ElseIf User_Threshold_R = 128 Then
                    rdscaFR_PLUS.SogliaR = 128
                End If
                rdscaFR_PLUS.ScanMode = Scan_Rear
                ' Same mapping for the rear side.
                Select Case Scan_Img_Type_Rear
                    Case 1 'Binary Image
                        rdscaFR_PLUS.BitsPerPixelR = 1
                        scsetplus.ColorOrder = 1
                    Case 2 'Gray
                        rdscaFR_PLUS.BitsPerPixelR = 4
                        scsetplus.ColorOrder = 1
                    Case 3 'Gray Image 
                        rdscaFR_PLUS.BitsPerPixelR = 1
                        scsetplus.ColorOrder = 1
                    Case 4 'Gray
                        rdscaFR_PLUS.BitsPerPixelR = 8
                        scsetplus.ColorOrder = 1
                    Case 5 'True Color 24 bit 
                        rdscaFR_PLUS.BitsPerPixelR = 24
                        scsetplus.ColorOrder = 2
                End Select
            Case SCAN_MODE_TYPE.PR_DUPLEX
                ' Duplex builds both names; each GetFreeFileName call may delete an older file.
                FreeFileName = GetFreeFileName("ScanFront")
                TKBufF.EnsureCapacity(512)
                TKBufF.Insert(0, FreeFileName, 1)
                TKBufF.Append(ControlChars.NullChar, 512 - FreeFileName.Length)
                rdscaFR_BmpName_PLUS.nameF = TKBufF.ToString().ToCharArray()
                FreeFileName = GetFreeFileName("ScanRear")
                TKBufR.EnsureCapacity(512)
                TKBufR.Insert(0, FreeFileName, 1)
                TKBufR.Append(ControlChars.NullChar, 512 - FreeFileName.Length)
                rdscaFR_BmpName_PLUS.nameR = TKBufR.ToString().ToCharArray()
                '************************************************************************************
                If User_Brightness_F <> 100 Then
                    rdscaFR_PLUS.LuminF = User_Brightness_F
                ElseIf User_Brightness_F = 100 Then
                    rdscaFR_PLUS.LuminF = 100
                End If
                If User_Threshold_F <> 128 Then
                    rdscaFR_PLUS.SogliaF = User_Threshold_F
                ElseIf User_Threshold_F = 128 Then
                    rdscaFR_PLUS.SogliaF = 128
                End If
                rdscaFR_PLUS.ScanMode = SCAN_FRONT_REAR
                ' Front -----------------------------------------------------------------------------------------------
                Select Case Scan_Img_Type
                    ' The Tmp copies record each side's color order so the two can be compared
                    ' once both are chosen; scsetplus.ColorOrder ends with the rear value. Duplex
                    ' lists no case 3, which leaves the field and its Tmp unchanged.
                    Case 1 'Binary Image
                        rdscaFR_PLUS.BitsPerPixelF = 1
                        scsetplus_ColorOrder_TmpF = 1
                        scsetplus.ColorOrder = 1
                    Case 2 ', 2'Bilevel | 2'Gray 4 Bit per Pixel
                        rdscaFR_PLUS.BitsPerPixelF = 4
                        scsetplus_ColorOrder_TmpF = 1
                        scsetplus.ColorOrder = 1
                    Case 4 'Toned Bilevel | Gray
                        rdscaFR_PLUS.BitsPerPixelF = 8
                        scsetplus_ColorOrder_TmpF = 1
                        scsetplus.ColorOrder = 1
                    Case 5 'Color
                        rdscaFR_PLUS.BitsPerPixelF = 24
                        scsetplus_ColorOrder_TmpF = 2
                        scsetplus.ColorOrder = 2
                End Select
                '#######################################################################################################
                ' Rear ------------------------------------------------------------------------------------------------
                If User_Brightness_R <> 100 Then
                    rdscaFR_PLUS.LuminR = User_Brightness_R
                ElseIf User_Brightness_R = 100 Then
                    rdscaFR_PLUS.LuminR = 100
                End If
                If User_Threshold_R <> 128 Then
                    rdscaFR_PLUS.SogliaR = User_Threshold_R
                ElseIf User_Threshold_R = 128 Then
                    rdscaFR_PLUS.SogliaR = 128
                End If
                Select Case Scan_Img_Type_Rear
                    Case 1 'Binary Image
                        rdscaFR_PLUS.BitsPerPixelR = 1
                        scsetplus_ColorOrder_TmpR = 1
                        scsetplus.ColorOrder = 1
                    Case 2 ', 2'Bilevel | 2'Gray 4 Bit per Pixel
                        rdscaFR_PLUS.BitsPerPixelR = 4
                        scsetplus_ColorOrder_TmpR = 1
                        scsetplus.ColorOrder = 1
                    Case 4 'Toned Bilevel | Gray
                        rdscaFR_PLUS.BitsPerPixelR = 8
                        scsetplus_ColorOrder_TmpR = 1
                        scsetplus.ColorOrder = 1
                    Case 5 'Color
                        rdscaFR_PLUS.BitsPerPixelR = 24
                        scsetplus_ColorOrder_TmpR = 2
                        scsetplus.ColorOrder = 2
                End Select
                ' 24-bit color on only one side is refused: the message is shown, the status
                ' cleared and the scan stopped before any device call.
                If scsetplus_ColorOrder_TmpF <> scsetplus_ColorOrder_TmpR Then
                    Dim sMsg As String = "If you select the option ""True Color 24 bit"", the selection must be the same for Front and Rear." + vbCrLf + "Please change your selection."
                    ShowMsg(sMsg, frmStart, MsgBoxStyle.OkOnly)
                    Scan_Reply.Items("sbINFO").Text = ""
                    Scan_Reply.Items("sbREPLY").Text = ""
                    Scan_Reply.Refresh()
                    Close_Application = True
                    Exit Sub
                End If
        End Select

        ' Four resolutions set ResolutionType and the page limits in pixels; at 300,
        ' Resolution_Factor is 118.11.
        Select Case Sca_Resolution
            Case 200
                scsetplus.ResolutionType = 2
                Max_Page_Height = 4676
                Max_Page_Width = 1648
                Resolution_Factor = Sca_Resolution / 2.54
            Case 203.2
                scsetplus.ResolutionType = 1
                Max_Page_Height = 4752
                Max_Page_Width = 1680
                Resolution_Factor = Sca_Resolution / 2.54
            Case 300
                scsetplus.ResolutionType = 3
                Max_Page_Height = 3507
                Max_Page_Width = 2480
                Resolution_Factor = Sca_Resolution / 2.54
            Case 600
                scsetplus.ResolutionType = 4
                Max_Page_Height = 7015
                Max_Page_Width = 4960
                Resolution_Factor = Sca_Resolution / 2.54
        End Select


        ' PrtSetSpecialDoc
        '1 "Special_Doc_Transparent" -> -1 " Set jog track retraction" 
        '       -3 1 Option 1 -> 0 = "Print not Transparent"; 1= Print Transparent
        '2 "Special_Doc_Slow_Motion" -> - 2" Set document muting"
        '       -2 2 Option 2 -> 0 = "Print and Alignement are not executedin slow motion; 1= Print and Alignement are executed in slow motion
        If User_Transparent = 1 Then
            ' Option 1 is sent on every Plus scan, as 1 or 0, so a cleared user flag switches it
            ' off rather than leaving a previous setting.
            rc = PrtSetSpecialDoc(cha, 1, 0, 1)
        Else
            rc = PrtSetSpecialDoc(cha, 1, 0, 0)
        End If

        ' Option 2 is likewise always sent, so an earlier slow-motion setting does not persist.
        If User_SlowMotion = 1 Then
            rc = PrtSetSpecialDoc(cha, 2, 0, 1)
        Else
            rc = PrtSetSpecialDoc(cha, 2, 0, 0)
        End If

        ' Same Format_Type meanings as in Pr2EScanner_Scan, but writing the rdscaFR_PLUS edges
        ' directly.
        Select Case Format_Type

            Case 1 ' The document's dimensions have been selected (Moved or Resized).
                ' Same box checks as the older path; a failure stops before any escape is sent.
                If Val(Txt_Left.Text) >= Val(Txt_Width.Text) Then
                    Response = MsgBox("Dimensions Wrong (Left or Width have wrong measures)", MsgBoxStyle.Critical)
                    Close_Application = True
                    Exit Sub
                End If
                If Val(Txt_Top.Text) >= Val(Txt_Height.Text) Then
                    Response = MsgBox("Dimensions Wrong (Top or Height have wrong measures)", MsgBoxStyle.Critical)
                    Close_Application = True
                    Exit Sub
                End If
                ' Conversion is value * 10 / 25.4 * Sca_Resolution: 21 at 300 gives about 2480,
                ' held at the 2480 cap.
                rdscaFR_PLUS.sx = (Txt_Left.Text * 10 / 25.4) * Sca_Resolution
                rdscaFR_PLUS.sy = (Txt_Top.Text * 10 / 25.4) * Sca_Resolution
                rdscaFR_PLUS.ex = (Txt_Width.Text * 10 / 25.4) * Sca_Resolution
                rdscaFR_PLUS.ey = (Txt_Height.Text * 10 / 25.4) * Sca_Resolution
                If rdscaFR_PLUS.ey > Max_Page_Height Then
                    rdscaFR_PLUS.ey = Max_Page_Height
                End If
                If rdscaFR_PLUS.ex > Max_Page_Width Then
                    rdscaFR_PLUS.ex = Max_Page_Width
                End If
                'Viene usato questo ramo ( Con CropMouse ), quando l'utente effettua un ridimensionamento dell'immagine usando il mouse
                If bMouse_Crop = True Then
                    ' The crop overrides all four edges; only ey is capped here.
                    rdscaFR_PLUS.sx = (Txt_Left.Text * 10 / 25.4) * Sca_Resolution
                    rdscaFR_PLUS.sx = X1
                    rdscaFR_PLUS.sy = (Txt_Top.Text * 10 / 25.4) * Sca_Resolution
                    rdscaFR_PLUS.sy = Y1
                    rdscaFR_PLUS.ex = X2
                    rdscaFR_PLUS.ey = Y2
                    If rdscaFR_PLUS.ey > Max_Page_Height Then
                        rdscaFR_PLUS.ey = Max_Page_Height
                    End If
                    bMouse_Crop = False
                End If

                'Viene usato questo ramo ( Senza CropMouse ) quando si effettua una scansione immagine con dimensione A3 oppure A4
            Case 2 ' A3 or A4 sizes (Standard)

                Txt_Left.Text = 0
                Txt_Top.Text = 0
                ' Wait cursor and wait text are shown while the full read runs.
                Form_Used.Cursor = Cursors.WaitCursor
                Scan_Reply.Items("sbINFO").Text = "Waiting..."
                Scan_Reply.Refresh()

                ' EjectType is 1 for a preview or when DoNotEjectPaper is set, else 2.
                If b_Preview_Image Or DoNotEjectPaper Then 'A3 or A4 sizes and i doch join the front and rear images executing a preview
                    scsetplus.EjectType = 1
                Else  'Those sizes and they keep the 2 images joined and they price the "Preview image" (Preview Image = False)
                    scsetplus.EjectType = 2
                End If

                If bMouse_Crop = True Then
                    rdscaFR_PLUS.sx = X1
                    rdscaFR_PLUS.sy = Y1
                    rdscaFR_PLUS.ex = X2
                    rdscaFR_PLUS.ey = Y2
                    If rdscaFR_PLUS.ey > Max_Page_Height Then
                        rdscaFR_PLUS.ey = Max_Page_Height
                    End If
                    bMouse_Crop = False
                Else

                    ' ScanSet_Plus is sent first. The Plus settings and names are then copied into
                    ' rdscaFR_FULL_PLUS, with zero image pointers and lengths, before
                    ' ScanReadFull_Plus.
                    rc = ScanSet_Plus(cha, scsetplus)
                    rdscaFR_FULL_PLUS.BitsPerPixelF = rdscaFR_PLUS.BitsPerPixelF
                    rdscaFR_FULL_PLUS.BitsPerPixelR = rdscaFR_PLUS.BitsPerPixelR
                    rdscaFR_FULL_PLUS.LuminF = rdscaFR_PLUS.LuminF
                    rdscaFR_FULL_PLUS.LuminR = rdscaFR_PLUS.LuminR
                    rdscaFR_FULL_PLUS.SogliaF = rdscaFR_PLUS.SogliaF
                    rdscaFR_FULL_PLUS.SogliaR = rdscaFR_PLUS.SogliaR
                    rdscaFR_FULL_PLUS.nameF = rdscaFR_BmpName_PLUS.nameF
                    rdscaFR_FULL_PLUS.nameR = rdscaFR_BmpName_PLUS.nameR
                    rdscaFR_FULL_PLUS.ScanMode = rdscaFR_PLUS.ScanMode
                    rdscaFR_FULL_PLUS.pImageF = 0
                    rdscaFR_FULL_PLUS.pImageR = 0
                    rdscaFR_FULL_PLUS.llImageF = 0
                    rdscaFR_FULL_PLUS.llImageR = 0
                    rdscaFR_FULL_PLUS.Reserved = 0
                    rc = ScanReadFull_Plus(cha, rdscaFR_FULL_PLUS, 0, 1)
                    ' For PR_NO_DOC the status shows the PrtTestDoc message when that call returns 0,
                    ' and the plain code text otherwise.
                    If rc = PR_NO_DOC Then
                        If PrtTestDoc(cha, NrTestDoc) = 0 Then
                            Scan_Reply.Items("sbREPLY").Text = GetTestDocMsg(NrTestDoc)
                        Else
                            Scan_Reply.Items("sbREPLY").Text = Demo_Getrc(rc)
                        End If
                    Else
                        Scan_Reply.Items("sbREPLY").Text = Demo_Getrc(rc)
                    End If

                    ' The status already carries rc's text. On failure the document is ejected and
                    ' the application flagged to close.
                    Scan_Reply.Items("sbINFO").Text = ""
                    Scan_Reply.Refresh()
                    If rc <> 0 Then
                        rc = PrtOutput(cha, FRONT_SLOT) 'Fa uscire il documento dalla stampante
                        Close_Application = True
                        Exit Sub
                    End If
                    If FInfo.Trace = 1 Then
                        Trace_Msg = "Document Width (GetFullPaperSize - ScanReadFullPaperFR) : " & rdscaFR.fin.ex & " pixel"
                        Trace_Msg = Trace_Msg + "  Document Height (GetFullPaperSize - ScanReadFullPaperFR) : " & rdscaFR.fin.ey & " pixel" & vbCrLf
                        Write_TraceFile("Pr2E_Demo_TraceFile.dbg", Trace_Msg)
                    End If
                    ' Pixel size over Resolution_Factor, rounded to 2 places: 2480 at 300 gives
                    ' 21.
                    Txt_Width.Text = Math.Round(rdscaFR_FULL_PLUS.Width / Resolution_Factor, 2).ToString
                    Txt_Height.Text = Math.Round(rdscaFR_FULL_PLUS.Height / Resolution_Factor, 2).ToString
                    ' Only the crop path of format 2 continues to the escape queries.
                    Exit Sub

                End If

                'User Size
            Case 3
                ' At 300 this is about 2126 by 850 pixels.
                rdscaFR_PLUS.sx = 0
                rdscaFR_PLUS.sy = 0
                rdscaFR_PLUS.ex = (7.086614173228347 * Sca_Resolution)
                rdscaFR_PLUS.ey = (2.834645669291339 * Sca_Resolution)

                'CD Size
            Case 4
                ' At 300 this is about 1961 by 1205 pixels.
                rdscaFR_PLUS.sx = 0
                rdscaFR_PLUS.sy = 0
                rdscaFR_PLUS.ex = (6.535433070866142 * Sca_Resolution)
                rdscaFR_PLUS.ey = (4.015748031496063 * Sca_Resolution)

                '###############################################################
                '   Crop Image using Mouse (Seleziona Area ) (Solo dopo una preview)
            Case 5
                ' The crop applies once when pending, with both far edges capped.
                If bMouse_Crop Then
                    rdscaFR_PLUS.sx = X1
                    rdscaFR_PLUS.sy = Y1
                    rdscaFR_PLUS.ex = X2
                    rdscaFR_PLUS.ey = Y2
                    If rdscaFR_PLUS.ey > Max_Page_Height Then
                        rdscaFR_PLUS.ey = Max_Page_Height
                    End If
                    If rdscaFR_PLUS.ex > Max_Page_Width Then
                        rdscaFR_PLUS.ex = Max_Page_Width
                    End If
                    'Viene usato questo ramo ( Con CropMouse ), quando l'utente effettua un ridimensionamento dell'immagine usando il mouse
                    bMouse_Crop = False
                End If
        End Select

        '######################################################################################################################
        '##############  ScanSET  #############################################################################################
        rc = PrtInput(cha, 1)
        chars = e & "}-" 'Ritorna la lunghezza dei nastri
        esc.fcha = &H53
        esc.lcha = 0
        esc.ncha = 6
        esc.tim = 1
        rc = DrvEscape1(cha, chars, 0, bufr, esc)
        Trace_Msg_App.Value = New String(bufr.buf)
        If FInfo.Trace = 1 Then
            Trace_Msg = "Document Width : "
            Trace_Msg = Trace_Msg + Trace_Msg_App.Value & vbCrLf
            Write_TraceFile("Pr2E_Demo_TraceFile.dbg", Trace_Msg)
        End If
        ' A reply with no S aborts with message, eject, status 1001 and close, as in the older
        ' routine.
        Reply_Pos = InStr(1, bufr.buf, "S")
        If Reply_Pos = 0 Then
            Response = MsgBox("Printer reply wrong, please turn off/on the printer.", MsgBoxStyle.Information)
            rc = PrtOutput(cha, FRONT_SLOT)
            Scan_Reply.Items("sbREPLY").Text = Demo_Getrc(1001)
            Scan_Reply.Refresh()
            Close_Application = True
            Exit Sub
        Else
            ' Same width conversion as the older path: 0480 at 300 gives 480 / 240 * 2.54 * 118.11
            ' = 600 pixels.
            Document_Width = Mid(bufr.buf, 3, 4) 'Width
            Document_Width = CShort(CSng((Document_Width / 240) * 2.54) * Resolution_Factor)
            chars = e & "}+"
            esc.fcha = &H53
            esc.lcha = 0
            esc.ncha = 6
            esc.tim = 1
            rc = DrvEscape1(cha, chars, 0, bufr, esc)
            Trace_Msg_App.Value = New String(bufr.buf)
            If FInfo.Trace = 1 Then
                Trace_Msg = "Left Margin : "
                Trace_Msg = Trace_Msg + Trace_Msg_App.Value & vbCrLf
                Write_TraceFile("Pr2E_Demo_TraceFile.dbg", Trace_Msg)
            End If
            ' A q as third character stops the scan with message, eject and close; the Else holds
            ' all remaining work.
            Doc_Position = Mid(bufr.buf, 3, 1)
            If Doc_Position = "q" Then
                Response = MsgBox("Document alignment wrong, please insert again the document.", MsgBoxStyle.Information + MsgBoxStyle.OkCancel)
                If FInfo.Trace = 1 Then
                    Trace_Msg = "Error - DOCUMENT ALIGNMENT WRONG : "
                    Trace_Msg = Trace_Msg + bufr.buf & vbCrLf
                    Write_TraceFile("Pr2E_Demo_TraceFile.dbg", Trace_Msg)
                End If
                rc = PrtOutput(cha, FRONT_SLOT)
                Scan_Reply.Items("sbREPLY").Text = Demo_Getrc(1001)
                Scan_Reply.Refresh()
                Close_Application = True
            Else
                ' Margin digits use the width conversion, from characters 3 to 6.
                Left_Margin = Mid(bufr.buf, 3, 4) 'Left Margin
                Left_Margin = CShort(CSng((Left_Margin / 240) * 2.54) * Resolution_Factor)

                '*******************************************************************************************************************
                Width_Orig = Txt_Width.Text
                'ALLINEAMENTO SINISTRO ###################################################
                Document_WidthInt = rdscaFR_PLUS.sx Mod 8
                ' Left edge goes up to a multiple of 8; the right edge goes to the nearest
                ' multiple, with remainder 4 going up, as in the older path.
                If Document_WidthInt <> 0 Then
                    While Document_WidthInt <> 0
                        rdscaFR_PLUS.sx += 1
                        Document_WidthInt = rdscaFR_PLUS.sx Mod 8
                    End While
                End If
                'ALLINEAMENTO DESTRO ####################################################
                Document_WidthInt = rdscaFR_PLUS.ex Mod 8
                ' For example, 2476 has remainder 4 and rises to 2480, while 2474 has remainder 2
                ' and drops to 2472.
                If Document_WidthInt <> 0 Then         'Non e’ allineata
                    If Document_WidthInt < 4 Then 'Se il resto e’ minore di 4, allineiamo alla sinistra
                        While Document_WidthInt <> 0
                            rdscaFR_PLUS.ex -= 1
                            Document_WidthInt = rdscaFR_PLUS.ex Mod 8
                        End While
                    Else                   'Se il resto e’ maggiore di 4, allineiamo a destra
                        While Document_WidthInt <> 0
                            rdscaFR_PLUS.ex += 1   'sx
                            Document_WidthInt = rdscaFR_PLUS.ex Mod 8
                        End While
                    End If
                End If

                '*******************************************************************************************************************

                Check_Alignement_32_Plus(Txt_Width, 0)
                'Start information functionality
                'manage error
                'if Scan_Exit_error return
                If Scan_Exit_Error = True Then
                    ' Case 0 leaves the flag as earlier calls set it. True restores the width and
                    ' hands over to ManageError.
                    Txt_Width.Text = Width_Orig
                    ManageError(Scan_Reply, Form_Used, Close_Application, Scan_Exit_Error)
                    Exit Sub
                Else
                    '###RICHIAMO DELLA FUNZIONE DI SET SCANNER FRONTE E RETRO###
                    scsetplus.EjectType = 2
                    ' EjectType is forced to 2 before the fitted read.
                    rc = ScanSet_Plus(cha, scsetplus)
                    If FInfo.Trace = 1 Then
                        Trace_Msg = "ScanSet Function exit with value = "
                        Trace_Msg = Trace_Msg & Val(rc) & vbCrLf
                        Write_TraceFile("Pr2E_Demo_TraceFile.dbg", Trace_Msg)
                    End If
                    '###RICHIAMO DELLA FUNZIONE PER COPIA FRONTE E RETRO###

                    Form_Used.Cursor = Cursors.WaitCursor
                    Scan_Reply.Items("sbINFO").Text = "Waiting..."
                    Scan_Reply.Refresh()
                    ' Fitted read with 1, 1, 0. The names are reassigned right after from the
                    ' padded builders. In a single-side scan the unused builder is empty, so that
                    ' name becomes a zero-length array.
                    rc = ScanRead_Plus(cha, rdscaFR_PLUS, rdscaFR_BmpName_PLUS, 1, 1, 0)
                    rdscaFR_BmpName_PLUS.nameF = TKBufF.ToString().ToCharArray()
                    rdscaFR_BmpName_PLUS.nameR = TKBufR.ToString().ToCharArray()
                    Scan_Reply.Items("sbINFO").Text = ""
                    Scan_Reply.Refresh()
                    ' The boxes show the read window in the ex / Sca_Resolution * 2.54 form: ex
                    ' 2480 at 300 shows about 21.0.
                    If rc = 0 Then
                        Txt_Left.Text = (rdscaFR_PLUS.sx / Sca_Resolution * 25.4) / 10
                        Txt_Top.Text = (rdscaFR_PLUS.sy / Sca_Resolution * 25.4) / 10
                        Txt_Width.Text = (rdscaFR_PLUS.ex / Sca_Resolution * 25.4) / 10
                        Txt_Height.Text = (rdscaFR_PLUS.ey / Sca_Resolution * 25.4) / 10
                    End If
                    If FInfo.Trace = 1 Then
                        Trace_Msg = "ScanReadFR Function exit with value = "
                        Trace_Msg = Trace_Msg & Val(rc) & vbCrLf
                        Write_TraceFile("Pr2E_Demo_TraceFile.dbg", Trace_Msg)
                    End If
                    Form_Used.Cursor = Cursors.Default
                    ' Same code handling as the older routine, with the cursor reset on the exits
                    ' that go through ManageError.
                    If rc <> 0 Then
                        '############################################################################################
                        Txt_Width.Text = Width_Orig
                        ' 814 sets only the status; the final block still reports rc as a failure.
                        If rc = 814 Then
                            Scan_Reply.Items("sbREPLY").Text = Demo_Getrc(1000)
                            Scan_Reply.Refresh()
                        ElseIf rc = 816 Then
                            ' Cancel ejects and closes. OK re-fits and reads in
                            ' Check_Alignement_32_Plus, then ManageError reports its flag.
                            Response = MsgBox("The document is wider than the maximum acquireable area." & Chr(13) & "Continue ?", MsgBoxStyle.Information + MsgBoxStyle.OkCancel)
                            If Response = MsgBoxResult.Cancel Then
                                rc = PrtOutput(cha, FRONT_SLOT)
                                Scan_Reply.Items("sbREPLY").Text = Demo_Getrc(1000)
                                Scan_Reply.Refresh()
                                Close_Application = True
                                Exit Sub
                            ElseIf Response = MsgBoxResult.Ok Then
                                'Start information functionality
                                'Display message information
                                'Set Scan Cursor
                                Form_Used.Cursor = Cursors.WaitCursor
                                Scan_Reply.Items("sbINFO").Text = "Waiting ...."
                                Scan_Reply.Refresh()
                                'End information functionality
                                Check_Alignement_32_Plus(Txt_Width, 816)
                                'Start information functionality
                                Scan_Reply.Items("sbINFO").Text = ""
                                If Scan_Exit_Error = True Then
                                    rc = PrtOutput(cha, FRONT_SLOT)
                                    ManageError(Scan_Reply, Form_Used, Close_Application, Scan_Exit_Error)
                                    Form_Used.Cursor = Cursors.Default
                                    Exit Sub
                                ElseIf Scan_Exit_Error = False Then
                                    ManageError(Scan_Reply, Form_Used, Close_Application, Scan_Exit_Error)
                                    Form_Used.Cursor = Cursors.Default
                                    Exit Sub
                                End If
                            End If
                        ElseIf rc = 841 Then
                            ' Duplex takes the 816 re-fit with its reads. Single-side takes the
                            ' 841 re-fit, which only moves the window, then reads again below.
                            Response = MsgBox("The document is not aligned or is wider than the maximum acquireable area." & Chr(13) & "Continue ?", MsgBoxStyle.Information + MsgBoxStyle.OkCancel)
                            If Response = MsgBoxResult.Cancel Then
                                rc = PrtOutput(cha, FRONT_SLOT)
                                Scan_Reply.Items("sbREPLY").Text = Demo_Getrc(1000)
                                Scan_Reply.Refresh()
                                Close_Application = True
                                Exit Sub
                            ElseIf Response = MsgBoxResult.Ok Then
                                'Start information functionality
                                'Display message information
                                'Set Scan Cursor
                                Form_Used.Cursor = Cursors.WaitCursor
                                Scan_Reply.Items("sbINFO").Text = "Waiting ...."
                                Scan_Reply.Refresh()
                                'End information functionality
                                If Scan_Mode = SCAN_MODE_TYPE.PR_DUPLEX Then
                                    Check_Alignement_32_Plus(Txt_Width, 816)
                                    'Start information functionality
                                    Scan_Reply.Items("sbINFO").Text = ""
                                    If Scan_Exit_Error = True Then
                                        ManageError(Scan_Reply, Form_Used, Close_Application, Scan_Exit_Error)
                                        Form_Used.Cursor = Cursors.Default
                                        Exit Sub
                                    ElseIf Scan_Exit_Error = False Then
                                        ManageError(Scan_Reply, Form_Used, Close_Application, Scan_Exit_Error)
                                        Form_Used.Cursor = Cursors.Default
                                        Exit Sub
                                    End If
                                Else
                                    Check_Alignement_32_Plus(Txt_Width, 841)
                                    Scan_Reply.Items("sbINFO").Text = ""
                                End If


                                '###RICHIAMO DELLA FUNZIONE PER COPIA FRONTE E RETRO###
                                rc = ScanRead_Plus(cha, rdscaFR_PLUS, rdscaFR_BmpName_PLUS, 1, 1, 0)
                                ' On success the boxes show the re-fitted window; the final block
                                ' then reports rc.
                                If rc = 0 Then
                                    Txt_Left.Text = (rdscaFR_PLUS.sx / Sca_Resolution * 25.4) / 10
                                    Txt_Top.Text = (rdscaFR_PLUS.sy / Sca_Resolution * 25.4) / 10
                                    Txt_Width.Text = (rdscaFR_PLUS.ex / Sca_Resolution * 25.4) / 10
                                    Txt_Height.Text = (rdscaFR_PLUS.ey / Sca_Resolution * 25.4) / 10
                                End If
                                If FInfo.Trace = 1 Then
                                    Trace_Msg = "ScanReadFR Function exit with value = "
                                    Trace_Msg = Trace_Msg & Val(rc) & vbCrLf
                                    Write_TraceFile("Pr2E_Demo_TraceFile.dbg", Trace_Msg)
                                End If
                                'Start information functionality
                                'Set Scan Cursor
                                Form_Used.Cursor = Cursors.Default
                                'End information functionality
                            End If
                        Else
                            ' Other codes show their text and close with no eject.
                            Scan_Reply.Items("sbREPLY").Text = Demo_Getrc(rc)
                            Scan_Reply.Refresh()
                            Close_Application = True
                            Exit Sub
                        End If
                    Else 'Acquisizione A4
                        ' Success status; ManageError below confirms it.
                        Scan_Reply.Items("sbREPLY").Text = Demo_Getrc(1000)
                        Scan_Reply.Refresh()
                    End If

                    ' Final report: the shared flag is set from rc and ManageError handles the
                    ' status and, on failure, the eject.
                    If rc <> 0 Then
                        Scan_Exit_Error = True
                        ManageError(Scan_Reply, Form_Used, Close_Application, Scan_Exit_Error)
                        Form_Used.Cursor = Cursors.Default
                        Exit Sub
                    ElseIf rc = 0 Then
                        Scan_Exit_Error = False
                        ManageError(Scan_Reply, Form_Used, Close_Application, Scan_Exit_Error)
                        Exit Sub
                    End If


                End If
            End If
        End If
        '######################################################################################################################
    End Sub

End Module
