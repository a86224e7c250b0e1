' Lets the user edit a shared channel value and four byte settings, then on OK copies them into
' barwr, calls BarSetWr and shows the numeric result beside its Getrc text.
Option Strict Off
Option Explicit On
Partial Friend Class m_setwr
    Inherits System.Windows.Forms.Form
    Private Sub canale_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles canale.TextChanged

        ' Each keystroke writes straight into the shared cha, so Cancel does not restore the
        ' earlier value.
        cha = canale.Text

    End Sub
    Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cancel.Click

        Me.Close()

    End Sub
    Private Sub m_setwr_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        canale.Text = cha
        fon.Text = 0
        re.Text = 0
        sta.Text = 10
        end1.Text = 0

    End Sub
    Private Sub OK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OK.Click
        ' Clearing and repainting first keeps the previous result from showing while the call
        ' runs.
        rc1.Text = ""
        Me.Refresh()
        Dim nty, nhe, nwi, nba As Byte
        ' CByte accepts only 0 to 255, so "300" raises OverflowException and "abc" raises
        ' InvalidCastException, leaving barwr unchanged.
        Try
            nty = CByte(fon.Text)
            nhe = CByte(re.Text)
            nwi = CByte(sta.Text)
            nba = CByte(end1.Text)
        Catch ex As Exception When TypeOf ex Is InvalidCastException OrElse TypeOf ex Is OverflowException
            rc1.Text = ex.Message
            Exit Sub
        End Try
        barwr.ty = nty
        barwr.he = nhe
        barwr.wi = nwi
        barwr.ba = nba
        rc = BarSetWr(cha, barwr)
        Dim ss As String
        ss = New String(" "c, 20)
        ss = CStr(rc)
        rc1.Text = ss & "  " & Getrc(rc)
    End Sub
End Class
