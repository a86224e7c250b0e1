' Prompts for a bitmap path, rejects a blank or nonexistent one with a message, then passes it to
' ShowBitmap and shows visua.
Option Strict Off
Option Explicit On
Partial Friend Class m_scamemFR
	Inherits System.Windows.Forms.Form
	
	
	
	
	Private Sub View_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles view.Click
        Dim p As Object
        ' Backslashes become the platform separator, so the default path also resolves where the
        ' separator differs.
        p = InputBox("Bitmap name", "View", ApplicationData & "\pr2mem1F.bmp").Replace("\"c, IO.Path.DirectorySeparatorChar)
        If p <> "" Then
            Dim s As String
            ' Dir$ returns an empty string when nothing matches.
            s = Dir$(p)
            If s = "" Then
                MsgBox("File not found")
                Exit Sub
            End If
            ShowBitmap(p)
            visua.Show()
        Else
            MsgBox("File not defined")
        End If
	End Sub
	
	
End Class
