''' <summary>
''' Dialog that gathers scanner settings into the shared scsetplus structure and sends them to
''' ScanSet_Plus for the channel held in cha. Load fills the controls with defaults and the current
''' channel, and editing canale keeps cha in step. OK turns each selection into a numeric code and
''' shows the return code with its Getrc text, unless the channel reads "loop", which runs test_loop
''' instead.
''' </summary>
Friend Class m_ScanSetPlus
    Private Sub canale_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles canale.TextChanged
        cha = canale.Text

    End Sub

    Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cancel.Click
        Me.Close()

    End Sub

  
    Private Sub m_ScanSetPlus_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        canale.Text = cha

        E_Type.Text = CStr(2)


        TypeFront(1).Checked = True


        Option2(2).Checked = True


        Option3(2).Checked = True


        TypeRear(1).Checked = True

        CmbColorOrder.SelectedIndex = 0

        CmbResolution.SelectedIndex = 0

    End Sub

    Private Sub OK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OK.Click

        Dim i As Short
        Dim st As String

       If canale.Text = "loop" Then
            test_loop()
            Exit Sub
        End If

        rc1.Text = ""

        ' Any value other than 2, including non-numeric text that Val reads as 0, gives eject type
        ' 1.
        If Val(E_Type.Text) = 2 Then scsetplus.EjectType = 2 Else scsetplus.EjectType = 1

        ' Resolution index 0, 1 or 2 maps to codes 2, 3 or 4, and any other index, such as -1 with
        ' nothing selected, falls back to 2. Scanner_DPI always receives the same code.
        If CmbResolution.SelectedIndex = 0 Then
            scsetplus.ResolutionType = 2
            Scanner_DPI = 2
        ElseIf CmbResolution.SelectedIndex = 1 Then
            scsetplus.ResolutionType = 3
            Scanner_DPI = 3
        ElseIf CmbResolution.SelectedIndex = 2 Then
            scsetplus.ResolutionType = 4
            Scanner_DPI = 4
        Else
            scsetplus.ResolutionType = 2
            Scanner_DPI = 2
        End If

        ' Index 3 maps to 10, not 4, and no selection leaves ColorOrder unchanged.
        If CmbColorOrder.SelectedIndex = 0 Then

            scsetplus.ColorOrder = 1
        ElseIf CmbColorOrder.SelectedIndex = 1 Then
            scsetplus.ColorOrder = 2
        ElseIf CmbColorOrder.SelectedIndex = 2 Then
            scsetplus.ColorOrder = 3
        ElseIf CmbColorOrder.SelectedIndex = 3 Then
            scsetplus.ColorOrder = 10
        End If


        scsetplus.AcquisitionType = 1

        ' all'avanti
        If TypeFront(1).Checked = True Then

            If TypeRear(1).Checked = True Then
                scsetplus.AcquisitionType = 1  ' tutti avanti

            Else ' front avanti e rear indietro

                scsetplus.AcquisitionType = 3

            End If

        Else

            If TypeRear(1).Checked = True Then

                scsetplus.AcquisitionType = 2

            Else

                scsetplus.AcquisitionType = 4

            End If

        End If

        ' The first checked option at index i gives code i+1, so the Load default Option2(2) gives
        ' 3. With none checked, 3 stays.
        scsetplus.CisRearType = 3 ' rgb
        For i = 0 To 3
            If Option2(i).Checked Then
                scsetplus.CisRearType = CByte(i + 1)
                Exit For
            End If
        Next i

        scsetplus.CisFrontType = 3 ' rgb
        For i = 0 To 3
            If Option3(i).Checked Then
                scsetplus.CisFrontType = CByte(i + 1)
                Exit For
            End If
        Next i


        ' The result is kept in the shared rc.
        rc = ScanSet_Plus(cha, scsetplus)

        st = New String(" ", 20)
        st = CStr(rc)

        rc1.Text = st & "  " & Getrc(rc)

    End Sub
End Class
