' File Trace_File.vb
'
'****************************************************************************
'
' Modulo contenente le dichiarazioni delle funzioni per gestire il file di
' trace dell'applicazione di Demo.
'
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility

Module Trace_File

    ' Definizione delle costanti per la gestione del file di trace:
    Public Const GENERIC_WRITE As Integer = &H40000000
	''' <summary>
	''' The literal &amp;H80000000 is negative as a signed Integer. GENERIC_READ Or GENERIC_WRITE
	''' gives &amp;HC0000000, which requests both access rights in one CreateFile call.
	''' </summary>
	Public Const GENERIC_READ As Integer = &H80000000
	Public Const FILE_ATTRIBUTE_NORMAL As Integer = 128
	''' <summary>
	''' Win32 CREATE_ALWAYS truncates an existing file, while OPEN_ALWAYS opens it as it is and
	''' creates it only if it is missing.
	''' </summary>
	Public Const CREATE_ALWAYS As Short = 2
	Public Const OPEN_ALWAYS As Short = 4
	''' <summary>
	''' When compared with the Integer handles, this Short widens to -1.
	''' </summary>
	Public Const INVALID_HANDLE_VALUE As Short = -1



	''' <summary>
	''' A relative name, so it resolves against the process's current directory.
	''' </summary>
	Public Const TRACE_FILE_NAME As String = "Pr2E_Demo_TraceFile.dbg"

	Public Trace_Msg As String
	Public Trace_Msg_App As VB6.FixedLengthString = New VB6.FixedLengthString(60)
	'Handle usato per scrivere sul file di trace:
	Public fHandle2 As Integer

	'=======================================================================================
	' Definizione dell'array:
	'=======================================================================================
	Public Structure MyType
		''' <summary>
		''' A single Short, so Len of one MyType is 2 bytes. The length calculations below depend on
		''' this.
		''' </summary>
		Dim value As Short
	End Structure
    Declare Function ReadFile Lib "kernel32" (ByVal hFile As Integer, ByVal anArray() As MyType, ByVal nNumberOfBytesToRead As Integer, ByRef lpNumberOfBytesRead As Integer, ByVal lpOverlapped As Integer) As Integer
    Declare Function CloseHandle Lib "kernel32" (ByVal hObject As Integer) As Integer
    ''' <summary>
    ''' lpBuffer goes out as ANSI text. The byte count passed in is therefore the character count of
    ''' the string.
    ''' </summary>
    Declare Function WriteFile Lib "kernel32" (ByVal hFile As Integer, ByVal lpBuffer As String, ByVal nNumberOfBytesToWrite As Integer, ByRef lpNumberOfBytesWritten As Integer, ByVal lpOverlapped As Integer) As Integer
    Declare Function CreateFile Lib "kernel32" Alias "CreateFileA" (ByVal lpFileName As String, ByVal dwDesiredAccess As Integer, ByVal dwShareMode As Integer, ByVal lpSecurityAttributes As Integer, ByVal dwCreationDisposition As Integer, ByVal dwFlagsAndAttributes As Integer, ByVal hTemplateFile As Integer) As Integer
    Private Declare Function WriteFileEx Lib "kernel32" (ByVal hFile As Integer, ByRef anArray() As MyType, ByVal nNumberOfBytesToWrite As Integer, ByRef lpOverlapped As Integer, ByVal lpCompletionRoutine As Integer) As Integer
    ''' <summary>
    ''' A second Declare of WriteFile, aliased so that a MyType array can be passed where the
    ''' declaration above takes a String.
    ''' </summary>
    Private Declare Function WriteFileArray Lib "kernel32" Alias "WriteFile" (ByVal hFile As Integer, ByVal anArray() As MyType, ByVal nNumberOfBytesToWrite As Integer, ByRef lpNumberOfBytesWritten As Integer, ByVal lpOverlapped As Integer) As Integer
    Declare Function FlushFileBuffers Lib "kernel32" (ByVal hFile As Integer) As Integer

	''' <summary>
	''' Stores each index as its own element value. The Short counter limits arrays to an upper
	''' bound of 32767.
	''' </summary>
	Public Sub fillArray(ByRef anArray() As MyType)
		Dim i As Short
		For i = 0 To UBound(anArray)
			anArray(i).value = i
		Next i
	End Sub

	''' <summary>
	''' Writes 1001 elements holding 0 to 1000 (2002 bytes) to the trace file name, then reads the
	''' same bytes back into y.
	''' </summary>
	Public Sub Main_Renamed()
		Dim x() As MyType
		Dim y() As MyType
		ReDim x(1000)
		ReDim y(1000)
		fillArray(x)
		writearray(TRACE_FILE_NAME, x)
		readArray(TRACE_FILE_NAME, y)
	End Sub
	'======================================================================================
	' Ottenimento dell' handle per il file di Trace
	'======================================================================================
	Public Sub Get_Handle_TraceFile(ByVal Fname As String)

		' Share mode 0 locks out other openers while the handle is held, and CREATE_ALWAYS empties
		' any earlier trace. The handle is kept in fHandle2 for Write_TraceFile.
		fHandle2 = CreateFile(Fname, GENERIC_READ Or GENERIC_WRITE, 0, 0, CREATE_ALWAYS, FILE_ATTRIBUTE_NORMAL, 0)

	End Sub
	Sub readArray(ByRef Fname As String, ByRef anArray() As MyType)
		Dim lpRead As Integer
		Dim anArrayLen As Integer
		Dim fHandle As Integer
		Dim outcome As Integer

		' For the 1001-element arrays in Main_Renamed, this gives (1000 + 1) * 2 = 2002 bytes. An
		' empty array makes anArray(0) raise IndexOutOfRangeException before any file is opened.
		anArrayLen = (UBound(anArray) + 1) * Len(anArray(0))

		fHandle = CreateFile(Fname, GENERIC_READ Or GENERIC_WRITE, 0, 0, OPEN_ALWAYS, FILE_ATTRIBUTE_NORMAL, 0)

		' If the open fails, the array is left untouched and nothing is reported. The results of
		' ReadFile and lpRead are ignored, so a file shorter than anArrayLen leaves the trailing
		' elements as they were.
		If fHandle <> INVALID_HANDLE_VALUE Then
			outcome = ReadFile(fHandle, anArray, anArrayLen, lpRead, 0)
			outcome = CloseHandle(fHandle)
		End If

	End Sub

	Sub writearray(ByRef Fname As String, ByRef anArray() As MyType)
		Dim anArraylen As Integer
		Dim lpWritten As Integer
		Dim fHandle As Integer

		Dim outcome As Integer

		anArraylen = (UBound(anArray) + 1) * Len(anArray(0))

		' OPEN_ALWAYS does not truncate. If an existing file is longer than anArraylen, its bytes
		' after that point remain.
		fHandle = CreateFile(Fname, GENERIC_READ Or GENERIC_WRITE, 0, 0, OPEN_ALWAYS, FILE_ATTRIBUTE_NORMAL, 0)

		If fHandle <> INVALID_HANDLE_VALUE Then
			outcome = WriteFileArray(fHandle, anArray, anArraylen, lpWritten, 0)
			outcome = FlushFileBuffers(fHandle)
			outcome = CloseHandle(fHandle)
		End If

	End Sub
	'*************************************************************************************************************************
	' Scrive sul file Trace
	'*************************************************************************************************************************
	Public Sub Write_TraceFile(ByVal Fname As String, ByRef messagg As String)

		Dim anArraylen As Integer
		Dim lpWritten As Integer
		Dim Outcome As Integer

		anArraylen = Len(messagg)
		' A zero handle means the file is not open yet, so the first call opens it. Fname takes
		' effect only on that call. If the open returned -1, the handle is no longer zero, so
		' later calls neither reopen nor write.
		If fHandle2 = 0 Then Get_Handle_TraceFile(Fname)

		If fHandle2 <> INVALID_HANDLE_VALUE Then
			Outcome = WriteFile(fHandle2, messagg, anArraylen, lpWritten, 0)
			' The flush after each message pushes the text to disk even if the file is never
			' closed.
			Outcome = FlushFileBuffers(fHandle2)
		End If

	End Sub

	''' <summary>
	''' Releases the handle shared with Write_TraceFile. fHandle2 keeps its old value.
	''' </summary>
	Public Sub Chiudi_Handle()
		Dim outcome_close As Integer
		outcome_close = CloseHandle(fHandle2)
	End Sub

End Module
