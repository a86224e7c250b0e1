' Stand-in for the Scripting.FileSystemObject COM class (Windows Script Runtime, scrrun.dll):
' only the members the suite calls, writing real files. CreateObject("Scripting.FileSystemObject")
' finds it by its ProgId.
Option Strict Off
Option Explicit On

Namespace Scripting

    <System.Runtime.InteropServices.ProgId("Scripting.FileSystemObject")> _
    Public Class FileSystemObject

        ' Creates the file (replacing it when Overwrite is True) and opens it for writing.
        Public Function CreateTextFile(ByVal FileName As String, Optional ByVal Overwrite As Boolean = True) As TextStream
            If Not Overwrite AndAlso System.IO.File.Exists(FileName) Then
                Throw New System.IO.IOException("File already exists: " & FileName)
            End If
            Return New TextStream(New System.IO.StreamWriter(FileName, False, System.Text.Encoding.GetEncoding(1252)))
        End Function

    End Class

    Public Class TextStream

        Private ReadOnly mWriter As System.IO.StreamWriter

        Friend Sub New(ByVal Writer As System.IO.StreamWriter)
            mWriter = Writer
        End Sub

        Public Sub Write(ByVal Text As String)
            mWriter.Write(Text)
        End Sub

        Public Sub Close()
            mWriter.Close()
        End Sub

    End Class

End Namespace
