' MODULO: Variabili.bas
'
' Modulo contente le variabili globali per il funzionamento delle periferiche
'
' Descrizione  Variabili globali
'***************************************************************************************
Option Strict Off
Option Explicit On

''' <summary>
''' Process-wide state that other modules read and set directly. Nothing here initialises it beyond
''' the language defaults.
''' </summary>
Module Variabili
	' ---------------------------------------------------------------------------------
	' Struttura che conterrà le informazioni del file di configurazione
	' File_Info
	' ---------------------------------------------------------------------------------
	Public Structure File_Info
		''' <summary>
		''' Every field of File_Info is a String except Plus_Model, which is a Short.
		''' </summary>
		Dim Admin As String
		Dim Com_Name As String
		Dim Com_Baud As String
		Dim Com_Size As String
		Dim Com_Parity As String
		Dim Com_stop As String
		Dim Lpt_Name As String
		Dim Trace As String
		Dim Debug As String
		Dim Plus_Model As Short
	End Structure
	Public FInfo As File_Info
	Public DoNotEjectPaper As Boolean
	Public b_Preview_Image As Boolean

	Public Output_File As Object
	Public Config_File As String
	''' <summary>
	''' Numbered 0 to 2, so a PR2Model that has not been assigned defaults to PR2M_UNKNOWN.
	''' </summary>
	Enum PR2_MODEL
		PR2M_UNKNOWN = 0
		PR2M_PR2E = 1 ' PR2 E
		PR2M_PR2PLUS = 2 ' PR2+
	End Enum

	'PR2E Or Pr2+ ??
	Public PR2Model As PR2_MODEL





	Public Const MAX_NUM_SCAN As Short = 5 'dimensione massima di buffer di immagini riservato per ogni lato di pagina
	Public Bool_Magnetic_Absent As Boolean
	Public Const Width_Max As Short = 21
	Public Const Height_Max As Double = 59.4
	Public Const Measures_Step_Line_H As Double = 0.01
	Public Const Measures_Step As Double = 0.1






	Public Close_Application As Boolean
	Public ocr_cod As String
	Public Scan_Loop As Short


	'**********************************
	' VARIABILI DI STATO SCANNER
	'**********************************
	Public Scan_Img_Type As Object
	Public Scan_Img_Type_Rear As Object
	Public Scan_Mode As SCAN_MODE_TYPE
	Public Scan_Img_Type_Tmp As Object
	Public Scan_Img_Type_Rear_Tmp As Short

	Public Sheet_Type As Object
	''' <summary>
	''' The five colour constants take the consecutive values 1 to 5.
	''' </summary>
	Public Const COLOR_BW As Short = 1
	Public Const COLOR_16 As Short = 2
	Public Const COLOR_OCR As Short = 3
	Public Const COLOR_256 As Short = 4
	Public Const COLOR_TRUECOLOR As Short = 5
	Public posh As Object
	Public posv As Short

	Public scsetplus_ColorOrder_TmpF As Object
	Public scsetplus_ColorOrder_TmpR As Short
	Public Sca_Resolution As Double
	Public Const RESOLUTION_200 As Short = 200
	Public Const RESOLUTION_203 As Double = 203.2
	Public Const RESOLUTION_300 As Short = 300
	Public Const RESOLUTION_600 As Short = 600
	''' <summary>
	''' ZOOM_FACTOR_300_600 (400) is shared by RESOLUTION_300 and RESOLUTION_600, and
	''' ZOOM_FACTOR_200_203 (100) by RESOLUTION_200 and RESOLUTION_203.
	''' </summary>
	Public Const ZOOM_FACTOR_300_600 As Short = 400
	Public Const ZOOM_FACTOR_200_203 As Short = 100
	Public Zoom_Factor_Resolution As Short
	Public Resolution_Factor As Double
	Public Ret_Read_ConfigFile As Short
	Public Form_Name As String
	Public Vertical_Res As Short
	Public Format_Type As Short
	Public Max_Page_Height As Short
	Public Max_Page_Width As Short
    Public Printer_Interface As String
    Public Response As Short

	''' <summary>
	''' Creates a Scripting.FileSystemObject through late binding, which Option Strict Off permits.
	''' CreateTextFile with True replaces any existing file, and result is then written and the file
	''' closed. The function never assigns a return value, so it returns Nothing.
	''' </summary>
	Public Function Write_File(ByVal file_name As String, ByRef result As String) As String
		Dim ObjFso As Object
		Dim outFile
		ObjFso = CreateObject("Scripting.FileSystemObject")
		outFile = ObjFso.CreateTextFile(file_name, True)
		outFile.Write(result)
		outFile.Close()
	End Function
End Module
