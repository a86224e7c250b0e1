' Stands in for FixedLengthString of the Visual Basic 6 compatibility library
' (Microsoft.VisualBasic.Compatibility.VB6): a string that always holds MaxChars
' characters, cut or padded with blanks on assignment.
Namespace Microsoft.VisualBasic.Compatibility.VB6

    Public Class FixedLengthString

        Private ReadOnly m_MaxChars As Integer
        Private m_Value As String

        Public Sub New(ByVal MaxChars As Integer)
            m_MaxChars = MaxChars
            m_Value = New String(" "c, MaxChars)
        End Sub

        Public Property Value() As String
            Get
                Return m_Value
            End Get
            Set(ByVal NewValue As String)
                If NewValue Is Nothing Then NewValue = ""
                If NewValue.Length >= m_MaxChars Then
                    m_Value = NewValue.Substring(0, m_MaxChars)
                Else
                    m_Value = NewValue.PadRight(m_MaxChars)
                End If
            End Set
        End Property

        Public Overrides Function ToString() As String
            Return m_Value
        End Function

    End Class

End Namespace
