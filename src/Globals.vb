' Holds the program-wide constants and shared state that other modules read and write directly:
' device identity tables, the user profile, file names, band definitions, the working values of
' the device image being edited, and the arrays that keep saved copies of it. No code runs here.
' Most arrays take their bounds from constants in this module, and Visual Basic bounds are upper
' indices, so a bound of N gives N+1 elements. The gtv variables and tables hold the current
' image, while each stack array repeats one of those tables with an extra leading layer dimension.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Module Globals
	
	Public Const conVERSION As String = "3.6"
	Public Const conCOMPAT1 As Integer = 3 '0,1,2,3 for next update that needs device type check on open
	Public Const conPRODCODE As Integer = 3 '0=ART, 1=XRT, 2=SRT, 3=ZRT, 3=URT, 4=Other (In data there is also conWRCAL = 0 as the code for calibration.)
	Public Const conWRCAL As Short = 0 '(In data there is also conPRODCODE = 3 as the code for ZRT, etc.)
	''' <summary>
	''' Matches the ten sets of device string, title and definition file constants below, so adding
	''' a device type means raising this and adding a matching set.
	''' </summary>
	Public Const conMAXDEVTYPE As Short = 9 'number of rows in DeviceList
	Public Const conARTDevString As String = "ART400"
	Public Const conXRTDevString As String = "XRT400"
	Public Const conSRTDevString As String = "SRT450"
	Public Const conURTDevString As String = "URT500"
	Public Const conZRTDevString As String = "ZRT450"
	Public Const conZRT485DevString As String = "ZRT485"
	Public Const conCRXDevString As String = "CRX450"
	Public Const conZRMSDevString As String = "ZRMS"
	Public Const conZRMDDevString As String = "ZRMD"
	Public Const conZRMTDevString As String = "ZRMT"
	Public Const conARTDevTitle As String = "ART series"
	Public Const conXRTDevTitle As String = "XRT series"
	Public Const conSRTDevTitle As String = "SRT series"
	Public Const conURTDevTitle As String = "URT series"
	Public Const conZRTDevTitle As String = "ZRT series"
	Public Const conZRT485DevTitle As String = "ZRT RS485"
	Public Const conCRXDevTitle As String = "CRX series"
	Public Const conZRMSDevTitle As String = "ZRMS series"
	Public Const conZRMDDevTitle As String = "ZRMD series"
	Public Const conZRMTDevTitle As String = "ZRMT series"
	''' <summary>
	''' These are the DeviceTypeRef values. Four device types get the distinct values 0 to 3 and the
	''' other six share -1, so that field alone cannot tell those six apart.
	''' </summary>
	Public Const conART400 As Short = -1
	Public Const conXRT400 As Short = -1
	Public Const conSRT450 As Short = -1
	Public Const conURT500 As Short = -1
	Public Const conZRT450 As Short = 0
	Public Const conZRT485 As Short = 1
	Public Const conCRX450 As Short = -1
	Public Const conZRMS As Short = 2
	Public Const conZRMD As Short = -1
	Public Const conZRMT As Short = 3
	''' <summary>
	''' The definition file names carry no directory part, so they resolve against whatever the
	''' current directory is when they are opened.
	''' </summary>
	Public Const conARTDefFile As String = "wa4pa400.def"
	Public Const conXRTDefFile As String = "wa4px400.def"
	Public Const conSRTDefFile As String = "wa4ps450.def"
	Public Const conURTDefFile As String = "wa4pu500.def"
	Public Const conZRTDefFile As String = "wa4pz450.def"
	Public Const conZRT485DefFile As String = "wa4pz485.def"
	Public Const conCRXDefFile As String = "wa4pcrx.def"
	Public Const conZRMSDefFile As String = "wa4pzrms.def"
	Public Const conZRMDDefFile As String = "wa4pzrmd.def"
	Public Const conZRMTDefFile As String = "wa4pzrmt.def"
	Public Const conFACTUSER As String = "ROBINHALE"
	Public Const conSUPERUSER As String = "SUPERVISOR"
    ''' <summary>
    ''' The profile codes run 0 to 2 as Short, while gPROFILE is Integer, so comparing them widens
    ''' without loss.
    ''' </summary>
    Public Const conPROFSTD As Short = 0 'standard profile selected
    Public Const conPROFENG As Short = 1
    Public Const conPROFFACT As Short = 2 'factory profile selected
	Public gPROFILE As Integer
	Public gUSERNAME As String
	''' <summary>
	''' This is the upper bound for channel rows, so gtvCHANDAT and each layer of gCHANSTACK have 81
	''' rows, numbered 0 to 80.
	''' </summary>
	Public Const conMAXICHAN As Short = 80
	Public Const conMAXDCHAN As Short = 32
	Public ROM As Integer
	Public ROW As Integer
	Public COL As Integer
	Public suberr As Integer
	Public INVCHK As Integer
	Public gIPFILENAME As String
	Public gOPFILENAME As String
	Public gEDFILENAME As String
	Public gFIRMFILENAME As String
	Public Const conMYCONFIG As String = "wa4pcfg.dat" 'config file is always in MyDir
	Public Const conDFLTED As String = "noname.dat"
	Public Const conDATFILEDIR As String = "datfiles"
	Public gDEVTYPE As Integer
	Public devtype As String 'used to store an input string
	Public gMYDIR As String 'config file directory 
	Public mycommsport As Integer
	
	Public USBCommsEnabled As Boolean
	''' <summary>
	''' Holds one row of DeviceList, tying a device's title, ID string and definition file to its
	''' DeviceTypeRef code. Dim members of a Structure are public.
	''' </summary>
	Public Structure StructDeviceAttributes
		Dim DeviceTitle As String
		Dim DeviceIDString As String
		Dim DeviceDefFile As String
		Dim DeviceTypeRef As Integer
	End Structure
	
	''' <summary>
	''' Indices 0 to conMAXDEVTYPE give ten entries, one per device string above.
	''' </summary>
	Public DeviceList(conMAXDEVTYPE) As StructDeviceAttributes
	''' <summary>
	''' Bounds 8, 16 and 16 give 9 × 17 × 17 = 2601 Integer cells, each zero until assigned.
	''' </summary>
	Public ROMDAT(8, 16, 16) As Integer
	Public gRSSICHAN As Integer
	Public gTIMERVAL As Integer
	''' <summary>
	''' These single-band working values pair by name, one for one, with the bandtype fields below.
	''' </summary>
	Public gBANDTTL As String
	Public gBANDEN As Integer
	Public gBANDPOW As Integer
	Public gRXFREQMIN As Integer
	Public gTXFREQMAX As Integer
	Public gIFOFFSET As Integer
	Public gCHANSPAC As Integer
	Public gREFMUL As Integer
	Public gSEMIDUP As Integer
	Public gBANDDIS As String
	Public gVIEWORDER As Integer
	''' <summary>
	''' Holds the saved form of one band in gBANDDAT. Six fields are Short while the matching g
	''' globals are Integer, so under Option Strict Off, copying a global above 32767 or below
	''' -32768 into one of them raises an overflow.
	''' </summary>
	Public Structure bandtype
		Dim gsBANDTTL As String
		Dim gsBANDEN As Short
		Dim gsBANDPOW As Short
		Dim gsRXFREQMIN As Integer
		Dim gsTXFREQMAX As Integer
		Dim gsIFOFFSET As Integer
		Dim gsCHANSPAC As Short
		Dim gsREFMUL As Short
		Dim gsSEMIDUP As Short
		Dim gsBANDDIS As String
		Dim gsVIEWORDER As Short
	End Structure
	
	''' <summary>
	''' Twelve bands, 0 to conTOPBAND.
	''' </summary>
	Public gBANDDAT(conTOPBAND) As bandtype
	''' <summary>
	''' Each split value sits midway between its min and max: (136,000,000 + 160,000,000) / 2 =
	''' 148,000,000 and (380,000,000 + 400,000,000) / 2 = 390,000,000. Integer holds up to
	''' 2,147,483,647, so all of these fit.
	''' </summary>
	Public Const conZRMDminfV As Integer = 136000000
	Public Const conZRMDsplitfV As Integer = 148000000
	Public Const conZRMDmaxfV As Integer = 160000000
	Public Const conZRMDminfU As Integer = 380000000
	Public Const conZRMDsplitfU As Integer = 390000000
	Public Const conZRMDmaxfU As Integer = 400000000
	''' <summary>
	''' The two offsets are equal in size and opposite in sign. For example, 136,000,000 +
	''' 45,000,000 = 181,000,000.
	''' </summary>
	Public Const conZRMDIFOffsetV As Integer = 45000000
	Public Const conZRMDIFOffsetU As Integer = -45000000
	''' <summary>
	''' A module constant can be used before its declaration, so gBANDDAT above takes its bound from
	''' this.
	''' </summary>
	Public Const conTOPBAND As Short = 11
	
	'ImageViewer Variables Added
	Public gtvBANDNO As Integer
	Public gtvCHINCEN As Integer
	
	Public gtvCHANSPAC As Integer
	Public gtvTOPCHAN As Integer
	Public gtvRXOFFSET As Integer
	Public gtvTXOFFSET As Integer
	' CONSTANTS FOR CROSS REFERENCING
	Public Const conXAUDPTT As Short = 0
	
	''' <summary>
	''' The mode codes run from 0 to 5 without gaps, so a code can be range-checked against 0 and
	''' conTXTSTMODE.
	''' </summary>
	Public Const conXAUDTOX As Short = 1
	Public Const conINTMDM As Short = 2
	Public Const conSWINTXPTT As Short = 3
	Public Const conSWINTXTOX As Short = 4 'THE FLAG FOR TX TONE... NO MOD AND PTT=2
	Public Const conTXTSTMODE As Short = 5
	Public gtvOPMODE As Integer
	Public gtvTXPOWER As Integer
	Public gtvPSVONTIM As Integer
	
	Public gtvPSVOFFTIM As Integer
	Public gtvPSVRESTIM As Integer
	Public gtvLCKACCUM As Integer
	Public gtvLCKTIM As Integer
	Public gtvEMPEN As Integer
	
	Public gtvMUTEEN As Integer
	Public gtvTXUNMUT As Integer
	Public gtvSEMIDUP As Integer
	Public gtvHPWR As Integer
	Public gtvRFPAEN As Integer
    Public gtvPA10 As Integer '230484
	
	Public gtvCSOVR As Integer
	Public gtvLIPLEV As Integer
	Public gtvLOPLEV As Integer
	Public gtvTXSDEN As Integer
	Public gtvSERNO As String
	Public gtvNOTEPAD As String
	Public gtvALIGN As String
	
	Public gtvFFBAUD As Integer
	Public gtvFBITS7 As Integer
	Public gtvFPAREN As Integer
	Public gtvFODP As Integer
	Public gtvFSTOP2 As Integer
	Public gtvTONESET As Integer
	Public gtvASYNC As Integer
	
	Public gtvSBAUD As Integer
	Public gtvSBITS7 As Integer
	Public gtvSPAREN As Integer
	Public gtvSODP As Integer
	Public gtvSSTOP2 As Integer
	Public gtvRTSEN As Integer
	Public gtvDCDBSY As Integer
	Public gtvDCDBUF As Integer
	
	Public gtvSDEN As Integer
	
	Public gtvIFPRTCL As Integer
	
	''' <summary>
	''' The interface protocol codes run from 0 to 10 without gaps, and conBCASTRPT continues the
	''' run at 11.
	''' </summary>
	Public Const conIFPNONE As Short = 0
	Public Const conIFPHAYES As Short = 1
	Public Const conIFPMODRTU As Short = 2
	Public Const conIFPMODASC As Short = 3
	Public Const conIFPIOMSTR As Short = 4
	Public Const conIFPRFTRUT As Short = 5
	Public Const conIFPIEC870 As Short = 6
	Public Const conIFPDNP3 As Short = 7
	Public Const conIFPSKSF As Short = 8
	Public Const conIFPSKRW As Short = 9
	Public Const conIFPSKMP As Short = 10 'not on ZRT450, ACP1250, TST500
	Public Const conBCASTRPT As Short = 11
	
	Public gtvATPMSEN As Integer
	Public gtvTPRG As Integer
	Public gtvRTABEN As Integer
	Public gtvFECEN As Integer
	Public gtvAUTOCON As Integer
	Public gtvLID As Integer
	Public gtvLOD As Integer
	Public gtvECEN As Integer
	
	Public gtvSYSID As Integer
	Public gtvSYSADDR As Integer
	Public gtvIFTYP As Integer
	Public gtvIFHDP As Integer
	
	Public gtvSRAUTANS As Integer
	Public gtvSRESC As Integer
	Public gtvSRGT As Integer
	Public gtvSRPSMIN As Integer
	Public gtvSRPSMAX As Integer
	Public gtvSRCIAT As Integer
	
	Public gtvLBT As Integer
	Public gtvSFINSNO As Integer
	Public gtvMATCHNO As Integer
	Public gtvSRCHNO As Integer
	Public gtvNBITSYNC As Integer
	
	'NOTE THESE DEFINES ARE SLIGHTLY DIFFERENT FROM THE ORIGINAL WA4P
	' CONSTANTS FOR COPY STACK MACHINE
	Public Const gsBANDNO As Short = 0
	
	''' <summary>
	''' These slot numbers run from 0 to 60 without gaps, one per gtv value with the same suffix.
	''' The highest, 60, stays below conSTKSIZ.
	''' </summary>
	Public Const gsOPMODE As Short = 1
	Public Const gsTXPOWER As Short = 2
	
	Public Const gsPSVONTIM As Short = 3
	
	Public Const gsPSVOFFTIM As Short = 4
	
	Public Const gsPSVRESTIM As Short = 5
	
	Public Const gsTXSDEN As Short = 6
	
	Public Const gsSDEN As Short = 7
	
	Public Const gsHPWR As Short = 8
	
	Public Const gsRFPAEN As Short = 9
	
	Public Const gsTOPCHAN As Short = 10
	
	Public Const gsCHINCEN As Short = 11
	
	Public Const gsSEMIDUP As Short = 12
	Public Const gsCHANSPAC As Short = 13
	
	Public Const gsRXOFFSET As Short = 14
	
	Public Const gsTXOFFSET As Short = 15
	
	Public Const gsCSOVR As Short = 16
	
	Public Const gsLCKACCUM As Short = 17
	Public Const gsLCKTIM As Short = 18
	
	Public Const gsMUTEEN As Short = 19
	
	Public Const gsEMPEN As Short = 20
	
	Public Const gsFFBAUD As Short = 21
	Public Const gsFBITS7 As Short = 22
	
	Public Const gsFPAREN As Short = 23
	
	Public Const gsFODP As Short = 24
	
	Public Const gsFSTOP2 As Short = 25
	
	Public Const gsTONESET As Short = 26
	
	Public Const gsASYNC As Short = 27
	
	Public Const gsSBAUD As Short = 28
	
	Public Const gsSBITS7 As Short = 29
	
	Public Const gsSPAREN As Short = 30
	
	Public Const gsSODP As Short = 31
	
	Public Const gsSSTOP2 As Short = 32
	
	Public Const gsRTSEN As Short = 33
	
	Public Const gsDCDBSY As Short = 34
	
	Public Const gsDCDBUF As Short = 35
	
	Public Const gsIFPRTCL As Short = 36
	
	Public Const gsRTABEN As Short = 37
	
	Public Const gsFECEN As Short = 38
	
	Public Const gsAUTOCON As Short = 39
	
	Public Const gsLID As Short = 40
	
	Public Const gsLOD As Short = 41
	
	Public Const gsECEN As Short = 42
	Public Const gsSYSID As Short = 43
	
	Public Const gsSYSADDR As Short = 44
	
	Public Const gsSRAUTANS As Short = 45
	Public Const gsSRESC As Short = 46
	
	Public Const gsSRGT As Short = 47
	
	Public Const gsSRPSMIN As Short = 48
	
	Public Const gsSRPSMAX As Short = 49
	
	Public Const gsSRCIAT As Short = 50
	
	Public Const gsIFTYP As Short = 51
	Public Const gsIFHDP As Short = 52
	Public Const gsSFINSNO As Short = 53
	
	Public Const gsMATCHNO As Short = 54
	
	Public Const gsSRCHNO As Short = 55
	Public Const gsNBITSYNC As Short = 56
	Public Const gsLBT As Short = 57
	
	Public Const gsATPMSEN As Short = 58
	Public Const gsTPRG As Short = 59
	
	Public Const gsTXUNMUT As Short = 60 '(NOT IN ZRT, URT = 56)
	
	Public Const conSTKDEPTH As Short = 4 'values 0-3 are allowed, 4 saved images on 5 undo/redo arrays
	
	''' <summary>
	''' This is the upper bound of the second dimension of gSTACK, giving 65 slots per layer, 0 to
	''' 64. Slots 61 to 64 have no gs constant.
	''' </summary>
	Public Const conSTKSIZ As Short = 64
	Public slayer As Integer
	
	Public gSTACK(conSTKDEPTH, conSTKSIZ) As Integer
	
	''' <summary>
	''' Each stack array repeats the shape of a live table behind a leading layer index: gRUTSTACK
	''' for gtvRUTTAB (257 × 9), gCHANSTACK for gtvCHANDAT (81 × 4) and gSKSFSTACK for gtvSKSFTAB
	''' (33). Changing a table's bounds means changing its stack array to match.
	''' </summary>
	Public gRUTSTACK(conSTKDEPTH, 256, 8) As Integer
	
	Public gCHANSTACK(conSTKDEPTH, conMAXICHAN, 3) As Integer
	
	Public gSKSFSTACK(conSTKDEPTH, 32) As Integer
	Public gtvRUTTAB(256, 8) As Integer
	
	Public gtvSKSFTAB(32) As Integer
	
	''' <summary>
	''' Rows 0 to conMAXICHAN and columns 0 to 3.
	''' </summary>
	Public gtvCHANDAT(conMAXICHAN, 3) As Integer
	
End Module
