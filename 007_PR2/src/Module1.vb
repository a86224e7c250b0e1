' Turns the numeric return codes of the ICRXI calls into readable labels, and holds the state the
' init form shares with this module. The form stores the call result in reply and the start and
' end timer readings in iniz and fine. It then passes reply to Getrc1 to get a label for display.
' Getrc1 never fails: unlisted codes get a placeholder.
Option Strict Off
Option Explicit On
Module Module1
	''' <summary>
	''' Last return code from an ICRXI call; the form presets it to 9999 before calling.
	''' </summary>
	Public reply As Short
	''' <summary>
	''' Start of the timed call, read from VB.Timer in seconds since midnight.
	''' </summary>
	Public iniz As Single
	''' <summary>
	''' End of the timed call; the form subtracts iniz from this to show elapsed seconds.
	''' </summary>
	Public fine As Single
	''' <summary>
	''' Though num is ByRef, it is only read here, never changed. The labels carry trailing spaces
	''' of differing lengths, so the text has no fixed width.
	''' </summary>
	Public Function Getrc1(ByRef num As Short) As String
		Select Case num
			Case 0
				Getrc1 = "RC_OK "
				Exit Function
			Case 21
				Getrc1 = "RC_DLL_NOT_LOADED   "
				Exit Function
			Case 22
				Getrc1 = "RC_ERROR_DEFAULT_VALUE "
				Exit Function
			Case 23
				Getrc1 = "RC_HANDLE_ALREADY_OPENED "
				Exit Function
			Case 24
				Getrc1 = "RC_HANDLE_DOES_NOT_EXISTS "
				Exit Function
			Case 25
				Getrc1 = "RC_INI_FILE_MISSING  "
				Exit Function
			Case 28
				Getrc1 = "RC_DB_NOT_SETUP  "
				Exit Function
			Case 29
				Getrc1 = "RC_SN_NOT_SET "
				Exit Function
			Case 101
				Getrc1 = "RC_INT_GENERAL_ERROR "
				Exit Function
			Case 102
				Getrc1 = "RC_INT_NOT_ENOUGH_MEMORY "
				Exit Function
			Case 103
				Getrc1 = "RC_INT_DB_INIT_ALREADY_DONE "
				Exit Function
			Case 104
				Getrc1 = "RC_INT_DB_NOT_INITIALISED "
				Exit Function
			Case 105
				Getrc1 = "RC_INT_ALREADY_CONFIGURED "
				Exit Function
			Case 106
				Getrc1 = "RC_INT_NOT_CONFIGURED "
				Exit Function
			Case 107
				Getrc1 = "RC_INT_TO_MANY_SUBFORMS "
				Exit Function
			Case 108
				Getrc1 = "RC_INT_INVALID_FORM_COMPOSITION "
				Exit Function
			Case 109
				Getrc1 = "RC_INT_INVALID_SOURCE_DB "
				Exit Function
			Case 110
				Getrc1 = "RC_INT_INVALID_REQUEST "
				Exit Function
			Case 1401
				Getrc1 = "RC_ICR_GENERAL_ERROR "
				Exit Function
			Case 1402
				Getrc1 = "RC_ICR_SCANNER_ERROR "
				Exit Function
			Case 1403
				Getrc1 = "RC_ICR_DBCMP_ERROR "
				Exit Function
			Case 1432
				Getrc1 = "RC_ICR_WRONG_FORMSET "
				Exit Function
			Case 1457
				Getrc1 = "RC_ICR_NO_FORM_IDENTIFY "
				Exit Function
			Case 2000
				Getrc1 = "RC_ICR_INI_FILE_MISSING "
				Exit Function
			Case 9999
				Getrc1 = "RC_TEST_PROGRAM   "
				Exit Function
			' Any code not listed above, including negative ones, lands here instead of raising an
			' error.
			Case Else
				Getrc1 = "??????          "
				Exit Function
		End Select
	End Function
End Module
