''' <summary>
''' Form that runs Jpeg2Pdf on the entered JPEG folder, PDF name and page size when OK is clicked,
''' then shows the return code with its text from Pr2E_Scan.Getrc; Cancel closes it.
''' </summary>
Public Class m_jpegtopdf
	Inherits System.Windows.Forms.Form
    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        Dim str As String
        rc1.Text = ""
        ' Repaint now so the cleared status is visible while the conversion runs.
        Me.Refresh()
        ' CInt throws on non-numeric page size text; report it and stop.
        Dim pdfSize As Integer
        Try
            pdfSize = CInt(TxtPDFSize.Text)
        Catch ex As Exception When TypeOf ex Is InvalidCastException OrElse TypeOf ex Is OverflowException
            rc1.Text = "Invalid page size"
            Exit Sub
        End Try
        rc = Jpeg2Pdf(TxtJpegFolder.Text, TxtPDFName.Text, pdfSize)
        str = New String(" ", 20)
        str = rc
        rc1.Text = str & "  " & Pr2E_Scan.Getrc(rc)
    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub
End Class
