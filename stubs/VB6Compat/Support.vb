' Stands in for the helper functions of the Visual Basic 6 compatibility library
' (Microsoft.VisualBasic.Compatibility.VB6.Support): twips and pixels, Format, fonts,
' list items and showing forms the way Visual Basic 6 did.
Namespace Microsoft.VisualBasic.Compatibility.VB6

    Public Enum FormShowConstants As Short
        Modeless = 0
        Modal = 1
    End Enum

    Public Module Support

        Private m_DpiX As Single = 0
        Private m_DpiY As Single = 0

        Private Sub ReadScreenDpi()
            If m_DpiX = 0 Then
                Using g As Graphics = Graphics.FromHwnd(IntPtr.Zero)
                    m_DpiX = g.DpiX
                    m_DpiY = g.DpiY
                End Using
            End If
        End Sub

        Public Function TwipsPerPixelX() As Single
            ReadScreenDpi()
            Return 1440.0F / m_DpiX
        End Function

        Public Function TwipsPerPixelY() As Single
            ReadScreenDpi()
            Return 1440.0F / m_DpiY
        End Function

        Public Function TwipsToPixelsX(ByVal X As Double) As Double
            Return X / TwipsPerPixelX()
        End Function

        Public Function TwipsToPixelsY(ByVal Y As Double) As Double
            Return Y / TwipsPerPixelY()
        End Function

        Public Function PixelsToTwipsX(ByVal X As Double) As Double
            Return X * TwipsPerPixelX()
        End Function

        Public Function PixelsToTwipsY(ByVal Y As Double) As Double
            Return Y * TwipsPerPixelY()
        End Function

        ''' <summary>
        ''' Unlike the library's Format, this one takes no first-day-of-week or first-week-of-year
        ''' arguments; Strings.Format always applies its own defaults for them.
        ''' </summary>
        Public Function Format(ByVal Expression As Object, Optional ByVal Style As String = "") As String
            Return Strings.Format(Expression, Style)
        End Function

        Public Function FontChangeName(ByVal CurrentFont As Font, ByVal Name As String) As Font
            Return New Font(Name, CurrentFont.Size, CurrentFont.Style, CurrentFont.Unit, CurrentFont.GdiCharSet, CurrentFont.GdiVerticalFont)
        End Function

        Public Function FontChangeSize(ByVal CurrentFont As Font, ByVal Size As Single) As Font
            Return New Font(CurrentFont.FontFamily, Size, CurrentFont.Style, GraphicsUnit.Point, CurrentFont.GdiCharSet, CurrentFont.GdiVerticalFont)
        End Function

        Public Function FontChangeBold(ByVal CurrentFont As Font, ByVal Bold As Boolean) As Font
            Return FontChangeStyle(CurrentFont, FontStyle.Bold, Bold)
        End Function

        Public Function FontChangeItalic(ByVal CurrentFont As Font, ByVal Italic As Boolean) As Font
            Return FontChangeStyle(CurrentFont, FontStyle.Italic, Italic)
        End Function

        Private Function FontChangeStyle(ByVal CurrentFont As Font, ByVal Flag As FontStyle, ByVal Value As Boolean) As Font
            Dim NewStyle As FontStyle = CurrentFont.Style And Not Flag
            If Value Then NewStyle = NewStyle Or Flag
            Return New Font(CurrentFont, NewStyle)
        End Function

        Public Function GetItemString(ByVal LB As ComboBox, ByVal Index As Integer) As String
            Return LB.GetItemText(LB.Items(Index))
        End Function

        Public Sub ShowForm(ByVal Form As Form, Optional ByVal Modal As Integer = 0, Optional ByVal OwnerForm As Form = Nothing)
            If Modal = FormShowConstants.Modal Then
                Form.ShowDialog(OwnerForm)
            Else
                If OwnerForm IsNot Nothing Then Form.Owner = OwnerForm
                Form.Show()
            End If
        End Sub

    End Module

End Namespace
