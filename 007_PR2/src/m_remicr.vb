Partial Friend Class m_remicr
Inherits System.Windows.Forms.Form

'---------------------------------------------------------------------------------------
' Module     : MicrRead
' DateTime   : 20/04/2006 11:05
' Remarks    : Sample of MicrRead running where PrinterPR2 instance it is the form.
'---------------------------------------------------------------------------------------

Private Sub canale_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles canale.TextChanged
	' Load copies cha back into this box.
	cha = canale.Text
End Sub

Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cancel.Click
    Me.Close()
End Sub

Private Sub m_remicr_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
	canale.Text = cha
    llw.Text = 110
End Sub

Private Sub OK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OK.Click
    rc1.Text = "" 'clears reply fields
    llr.Text = "" 'clears length returned field
    buff.Text = "" 'clears returned characters field
    
    ' Repaints now, so the cleared fields show before the device call runs.
    Me.Refresh() 'clears the form
    ' Sized to at least 110 characters (the default length set on load), or to the requested length if larger.
    Dim b As New String(" ", Math.Max(110, CInt(llw.Text))) 'will read informations from RemIC
    Dim s As String
    
    ' MicrRead overwrites ream.ll with the count received, so it must be reset from the box before
    ' every read.
    ream.ll = llw.Text 'sets length of characters to be read
    
    rc = MicrRead( cha,  b,  ream) 
    'sets character channel (for example COMx), the variable where the record will be putted, and the struct containing the length of characters to be read
    
    llr.Text = CStr(ream.ll) 'shows length of characters returned in the field
    buff.Text = b 'shows characters returned in the field
        
    s = New String(" ", 20) 'clears the s variable
    s = CStr(rc) 'sets the rc variable
    'builds the output of the Reply
    rc1.Text = s + "  " + Getrc(rc) 
End Sub
End Class
