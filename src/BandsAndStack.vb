' Holds a table of radio band definitions and moves one configuration set between working gtv
' variables and layered stack arrays indexed by slayer. banddatld fills gBANDDAT, getflim copies
' the entry chosen by gtvBANDNO into g-prefixed limits, and CHANSTUFF uses those limits or the
' layer's stored offsets to fill the channel table. savegtvs and loadgtvs copy the same slots in
' opposite directions, and loadgtvs repairs bad values after loading. checkvars saves the working
' set into layer slayer, then compares it with layer slayer-1 to find unsaved edits. The
' module-level scratch variables x, y, N, M and XX are shared by every routine, so a routine that
' uses N or M must not be called from inside another routine's loop over them.
Option Strict Off
Option Explicit On

Module BandsAndStack
	
	''' <summary>
	''' Scratch text: either a message for MsgBox or, in CHANSTUFF, the part of the
	''' disallowed-channel list not yet parsed.
	''' </summary>
	Private x As String
	''' <summary>
	''' In CHANSTUFF, the channel token just cut from x.
	''' </summary>
	Private y As String
	''' <summary>
	''' Receives every MsgBox result, but only checkvars reads it.
	''' </summary>
	Private discard As Integer
	''' <summary>
	''' Channel step in Hz, set by CHANSTUFF from the spacing code.
	''' </summary>
	Private chansep As Integer
	''' <summary>
	''' M and N are loop counters shared by all routines in the module.
	''' </summary>
	Private M As Integer
	Private N As Integer
	''' <summary>
	''' The 1-based channel number parsed from the disallowed list.
	''' </summary>
	Private XX As Integer
	
	''' <summary>
	''' Fills entries 0 to 11 with the same eleven fields each. gsVIEWORDER uses each value from 0
	''' to 11 once, so display order differs from index order. A gsBANDEN above 1 makes CHANSTUFF
	''' and loadgtvs treat the band as fixed channels starting at gsRXFREQMIN and gsTXFREQMAX. A
	''' gsBANDEN of 1 means those two values are only copied as limits.
	''' </summary>
	Public Sub banddatld()
		'DEFINE THE OUTSTATION RECEIVE BAND
		
		gBANDDAT(0).gsBANDTTL = "MPT1411 Outstation"
		gBANDDAT(0).gsBANDEN = 80
		gBANDDAT(0).gsBANDPOW = 0 '----MUST BE ZERO OR CANCEL BAND CALL
		gBANDDAT(0).gsRXFREQMIN = 457506250
		gBANDDAT(0).gsTXFREQMAX = 463006250
		gBANDDAT(0).gsIFOFFSET = -45000000
		gBANDDAT(0).gsCHANSPAC = 0
		gBANDDAT(0).gsREFMUL = 1
		gBANDDAT(0).gsSEMIDUP = 0
		gBANDDAT(0).gsBANDDIS = ""
		gBANDDAT(0).gsVIEWORDER = 0
		
		'DEFINE THE OUTSTATION TRANSMIT BAND
		
		gBANDDAT(1).gsBANDTTL = "MPT1411 Scanner"
		gBANDDAT(1).gsBANDEN = 80
		gBANDDAT(1).gsBANDPOW = 0 '----MUST BE ZERO OR CANCEL BAND CALL
		' This entry swaps entry 0's pair, so its RX start equals entry 0's TX value and its TX
		' value equals entry 0's RX start.
		gBANDDAT(1).gsRXFREQMIN = 463006250
		gBANDDAT(1).gsTXFREQMAX = 457506250
		gBANDDAT(1).gsIFOFFSET = -45000000
		gBANDDAT(1).gsCHANSPAC = 0
		gBANDDAT(1).gsREFMUL = 1
		gBANDDAT(1).gsSEMIDUP = 0
		gBANDDAT(1).gsBANDDIS = ""
		gBANDDAT(1).gsVIEWORDER = 1
		
		
		
		' 37 fixed channels. gsBANDDIS lists 1-based channel numbers that CHANSTUFF zeroes, here
		' rows 26, 27 and 32 of gtvCHANDAT.
		gBANDDAT(2).gsBANDTTL = "UK MPT1329"
		gBANDDAT(2).gsBANDEN = 37
		gBANDDAT(2).gsBANDPOW = 500
		' RX and TX starts are equal, so each generated channel gets the same RX and TX frequency.
		gBANDDAT(2).gsRXFREQMIN = 458500000
		gBANDDAT(2).gsTXFREQMAX = 458500000
		gBANDDAT(2).gsIFOFFSET = -45000000
		gBANDDAT(2).gsCHANSPAC = 0
		gBANDDAT(2).gsREFMUL = 1
		gBANDDAT(2).gsSEMIDUP = 1
		gBANDDAT(2).gsBANDDIS = "27,28,33"
		gBANDDAT(2).gsVIEWORDER = 2
		
		' gsBANDEN is 1, so CHANSTUFF ignores this pair and builds channels from the layer's
		' offsets. getflim still copies the pair into gRXFREQMIN and gTXFREQMAX.
		gBANDDAT(3).gsBANDTTL = "UHF 404-485 MHz"
		gBANDDAT(3).gsBANDEN = 1
		gBANDDAT(3).gsBANDPOW = 0
		gBANDDAT(3).gsRXFREQMIN = 404000000
		gBANDDAT(3).gsTXFREQMAX = 485000000
		' gsIFOFFSET is negative on the UHF and 868 MHz entries and positive on the VHF and
		' MPT1328 entries.
		gBANDDAT(3).gsIFOFFSET = -45000000
		gBANDDAT(3).gsCHANSPAC = 0
		gBANDDAT(3).gsREFMUL = 1
		gBANDDAT(3).gsSEMIDUP = 1
		gBANDDAT(3).gsBANDDIS = ""
		gBANDDAT(3).gsVIEWORDER = 6
		
		gBANDDAT(4).gsBANDTTL = "UHF 820-950 MHz"
		gBANDDAT(4).gsBANDEN = 1
		gBANDDAT(4).gsBANDPOW = 0
		gBANDDAT(4).gsRXFREQMIN = 820000000
		gBANDDAT(4).gsTXFREQMAX = 950000000
		gBANDDAT(4).gsIFOFFSET = -45000000
		gBANDDAT(4).gsCHANSPAC = 0
		' gsREFMUL is 2 only here and on entry 8; every other entry uses 1.
		gBANDDAT(4).gsREFMUL = 2
		gBANDDAT(4).gsSEMIDUP = 1
		gBANDDAT(4).gsBANDDIS = ""
		gBANDDAT(4).gsVIEWORDER = 7
		
		gBANDDAT(5).gsBANDTTL = "VHF 130-155 MHz"
		gBANDDAT(5).gsBANDEN = 1
		gBANDDAT(5).gsBANDPOW = 0
		gBANDDAT(5).gsRXFREQMIN = 130000000
		gBANDDAT(5).gsTXFREQMAX = 155000000
		gBANDDAT(5).gsIFOFFSET = 45000000
		gBANDDAT(5).gsCHANSPAC = 0
		gBANDDAT(5).gsREFMUL = 1
		gBANDDAT(5).gsSEMIDUP = 1
		gBANDDAT(5).gsBANDDIS = ""
		gBANDDAT(5).gsVIEWORDER = 9
		
		
		gBANDDAT(6).gsBANDTTL = "VHF 150-175 MHz"
		gBANDDAT(6).gsBANDEN = 1
		gBANDDAT(6).gsBANDPOW = 0
		gBANDDAT(6).gsRXFREQMIN = 150000000
		gBANDDAT(6).gsTXFREQMAX = 175000000
		gBANDDAT(6).gsIFOFFSET = 45000000
		gBANDDAT(6).gsCHANSPAC = 0
		gBANDDAT(6).gsREFMUL = 1
		gBANDDAT(6).gsSEMIDUP = 1
		gBANDDAT(6).gsBANDDIS = ""
		gBANDDAT(6).gsVIEWORDER = 10
		
		gBANDDAT(7).gsBANDTTL = "VHF 175-275 MHz"
		gBANDDAT(7).gsBANDEN = 1
		gBANDDAT(7).gsBANDPOW = 0
		gBANDDAT(7).gsRXFREQMIN = 175000000
		gBANDDAT(7).gsTXFREQMAX = 275000000
		gBANDDAT(7).gsIFOFFSET = 45000000
		gBANDDAT(7).gsCHANSPAC = 0
		gBANDDAT(7).gsREFMUL = 1
		gBANDDAT(7).gsSEMIDUP = 1
		gBANDDAT(7).gsBANDDIS = ""
		gBANDDAT(7).gsVIEWORDER = 11
		
		
		' Spacing code 2 gives 25000 Hz in CHANSTUFF, so channel 11 (row 10) sits at 869400000 +
		' 10 * 25000 = 869650000.
		gBANDDAT(8).gsBANDTTL = "PAN EURO 868 MHz"
		gBANDDAT(8).gsBANDEN = 11
		gBANDDAT(8).gsBANDPOW = 500
		gBANDDAT(8).gsRXFREQMIN = 869400000
		gBANDDAT(8).gsTXFREQMAX = 869400000
		gBANDDAT(8).gsIFOFFSET = -45000000
		gBANDDAT(8).gsCHANSPAC = 2
		gBANDDAT(8).gsREFMUL = 2
		gBANDDAT(8).gsSEMIDUP = 1
		gBANDDAT(8).gsBANDDIS = ""
		gBANDDAT(8).gsVIEWORDER = 4
		
		
		
		' 13 channels with spacing code 0 (12500 Hz), so channel 13 is at 173200000 + 12 * 12500 =
		' 173350000.
		gBANDDAT(9).gsBANDTTL = "UK MPT1328"
		gBANDDAT(9).gsBANDEN = 13
		gBANDDAT(9).gsBANDPOW = 10
		gBANDDAT(9).gsRXFREQMIN = 173200000
		gBANDDAT(9).gsTXFREQMAX = 173200000
		gBANDDAT(9).gsIFOFFSET = 45000000
		gBANDDAT(9).gsCHANSPAC = 0
		gBANDDAT(9).gsREFMUL = 1
		gBANDDAT(9).gsSEMIDUP = 1
		gBANDDAT(9).gsBANDDIS = ""
		gBANDDAT(9).gsVIEWORDER = 3
		
		gBANDDAT(10).gsBANDTTL = "UHF 310-410 MHz"
		gBANDDAT(10).gsBANDEN = 1
		gBANDDAT(10).gsBANDPOW = 0
		gBANDDAT(10).gsRXFREQMIN = 310000000
		gBANDDAT(10).gsTXFREQMAX = 410000000
		gBANDDAT(10).gsIFOFFSET = -45000000
		gBANDDAT(10).gsCHANSPAC = 0
		gBANDDAT(10).gsREFMUL = 1
		gBANDDAT(10).gsSEMIDUP = 1
		gBANDDAT(10).gsBANDDIS = ""
		gBANDDAT(10).gsVIEWORDER = 5
		
		gBANDDAT(11).gsBANDTTL = "VHF 66-88 MHz"
		gBANDDAT(11).gsBANDEN = 1
		gBANDDAT(11).gsBANDPOW = 0
		gBANDDAT(11).gsRXFREQMIN = 66000000
		gBANDDAT(11).gsTXFREQMAX = 88000000
		gBANDDAT(11).gsIFOFFSET = 45000000
		gBANDDAT(11).gsCHANSPAC = 0
		gBANDDAT(11).gsREFMUL = 1
		gBANDDAT(11).gsSEMIDUP = 1
		gBANDDAT(11).gsBANDDIS = ""
		gBANDDAT(11).gsVIEWORDER = 8
	End Sub
	
	''' <summary>
	''' Requires banddatld to have run and gtvBANDNO to be between 0 and 11. Later code reads the
	''' g-prefixed copies, never gBANDDAT directly.
	''' </summary>
	Public Sub getflim()
		gBANDTTL = gBANDDAT(gtvBANDNO).gsBANDTTL
		gBANDEN = gBANDDAT(gtvBANDNO).gsBANDEN
		gBANDPOW = gBANDDAT(gtvBANDNO).gsBANDPOW
		gRXFREQMIN = gBANDDAT(gtvBANDNO).gsRXFREQMIN
		gTXFREQMAX = gBANDDAT(gtvBANDNO).gsTXFREQMAX
		gIFOFFSET = gBANDDAT(gtvBANDNO).gsIFOFFSET
		gCHANSPAC = gBANDDAT(gtvBANDNO).gsCHANSPAC
		gREFMUL = gBANDDAT(gtvBANDNO).gsREFMUL
		gSEMIDUP = gBANDDAT(gtvBANDNO).gsSEMIDUP
		gBANDDIS = gBANDDAT(gtvBANDNO).gsBANDDIS
		gVIEWORDER = gBANDDAT(gtvBANDNO).gsVIEWORDER
		' The overrides force gBANDEN to 1. As a result, CHANSTUFF builds channels from the stored
		' offsets and loadgtvs skips every fixed-band correction for these device types.
		If gDEVTYPE = conZRMT Or gDEVTYPE = -1 Then 'SCANNING RECEIVERS HAVE A SINGLE SET OF PARAMETERS
			gBANDEN = 1
			gREFMUL = 1
			gCHANSPAC = 0 '(12.5 kHz for scanning receivers)
			gSEMIDUP = 1 '(Scanning receivers don't care about this)
		End If
	End Sub
	
	''' <summary>
	''' Builds RX (column 0) and TX (column 1) for all 80 rows of gtvCHANDAT; column 2 is left as it
	''' was.
	''' </summary>
	Public Sub CHANSTUFF()
		' The code is the layer's gtvCHANSPAC, which loadgtvs forces to the band's value on fixed
		' bands. A code outside 0 to 2 leaves chansep at its previous value.
		Select Case gtvCHANSPAC
			Case 0 : chansep = 12500 '(indicates 12.5 kHz spacing)
			Case 1 : chansep = 20000 '(indicates 20 kHz spacing)
			Case 2 : chansep = 25000 '(indicates 25 kHz spacing)
		End Select
		For N = 0 To 79
			' Fixed band example, entry 2 with code 0: row 10 gets 458500000 + 10 * 12500 =
			' 458625000 for both RX and TX. Rows past gBANDEN are still filled.
			If gBANDEN > 1 Then
				gtvCHANDAT(N, 0) = gRXFREQMIN + (chansep * N)
				gtvCHANDAT(N, 1) = gTXFREQMAX + (chansep * N)
			Else
				' Range band: the channel grid starts from the offsets stored in the layer rather
				' than the band table.
				gtvCHANDAT(N, 0) = gtvRXOFFSET + (chansep * N)
				gtvCHANDAT(N, 1) = gtvTXOFFSET + (chansep * N)
			End If
		Next
		'NOW HANDLE THE DISALLOWED CHANNELS
		x = gBANDDIS
		Do Until x = ""
			' Finds the first comma, moves the token before it into y and keeps the rest in x.
			For N = 1 To Len(x)
				If Mid(x, N, 1) = "," Then
					y = Left(x, N - 1) ' extract one channel
					x = Right(x, Len(x) - N)
					GoTo X1
				End If
			Next N
			' No comma is left, so the whole remainder is the last token and the loop ends. Trace
			' for "27,28,33": y becomes 27, then 28, then 33, and x ends empty.
			y = x
			x = ""
X1:
			XX = CInt(Val(y))
			' The list is 1-based while rows are 0-based, so each listed number must lie between 1
			' and 80.
			gtvCHANDAT(XX - 1, 0) = 0
			gtvCHANDAT(XX - 1, 1) = 0
		Loop
	End Sub
	
	Public Sub getdevtype()
		' Copies the ID string of DeviceList entry gDEVTYPE into devtype.
		devtype = DeviceList(gDEVTYPE).DeviceIDString
	End Sub
	
	''' <summary>
	''' Loads layer slayer into the working variables, then repairs inconsistent values with a
	''' warning. Each value is read from its gs slot, where savegtvs writes it.
	''' </summary>
	Public Sub loadgtvs()
		gtvBANDNO = gSTACK(slayer, gsBANDNO)
		gtvOPMODE = gSTACK(slayer, gsOPMODE)
		gtvTXPOWER = gSTACK(slayer, gsTXPOWER)
		gtvPSVONTIM = gSTACK(slayer, gsPSVONTIM)
		gtvPSVOFFTIM = gSTACK(slayer, gsPSVOFFTIM)
		gtvPSVRESTIM = gSTACK(slayer, gsPSVRESTIM)
		gtvTXSDEN = gSTACK(slayer, gsTXSDEN)
		gtvSDEN = gSTACK(slayer, gsSDEN)
		gtvHPWR = gSTACK(slayer, gsHPWR)
		gtvRFPAEN = gSTACK(slayer, gsRFPAEN)
		gtvTOPCHAN = gSTACK(slayer, gsTOPCHAN)
		gtvCHINCEN = gSTACK(slayer, gsCHINCEN)
		gtvSEMIDUP = gSTACK(slayer, gsSEMIDUP)
		gtvCHANSPAC = gSTACK(slayer, gsCHANSPAC)
		gtvRXOFFSET = gSTACK(slayer, gsRXOFFSET)
		gtvTXOFFSET = gSTACK(slayer, gsTXOFFSET)
		gtvCSOVR = gSTACK(slayer, gsCSOVR)
		gtvLCKACCUM = gSTACK(slayer, gsLCKACCUM)
		gtvLCKTIM = gSTACK(slayer, gsLCKTIM)
		gtvMUTEEN = gSTACK(slayer, gsMUTEEN)
		gtvTXUNMUT = gSTACK(slayer, gsTXUNMUT)
		gtvEMPEN = gSTACK(slayer, gsEMPEN)
		gtvFFBAUD = gSTACK(slayer, gsFFBAUD)
		gtvFBITS7 = gSTACK(slayer, gsFBITS7)
		gtvFPAREN = gSTACK(slayer, gsFPAREN)
		gtvFODP = gSTACK(slayer, gsFODP)
		gtvFSTOP2 = gSTACK(slayer, gsFSTOP2)
		gtvTONESET = gSTACK(slayer, gsTONESET)
		gtvASYNC = gSTACK(slayer, gsASYNC)
		gtvSBAUD = gSTACK(slayer, gsSBAUD)
		gtvSBITS7 = gSTACK(slayer, gsSBITS7)
		gtvSPAREN = gSTACK(slayer, gsSPAREN)
		gtvSODP = gSTACK(slayer, gsSODP)
		gtvSSTOP2 = gSTACK(slayer, gsSSTOP2)
		gtvRTSEN = gSTACK(slayer, gsRTSEN)
		gtvDCDBSY = gSTACK(slayer, gsDCDBSY)
		gtvDCDBUF = gSTACK(slayer, gsDCDBUF)
		gtvIFPRTCL = gSTACK(slayer, gsIFPRTCL)
		gtvRTABEN = gSTACK(slayer, gsRTABEN)
		gtvATPMSEN = gSTACK(slayer, gsATPMSEN)
		gtvTPRG = gSTACK(slayer, gsTPRG)
		gtvFECEN = gSTACK(slayer, gsFECEN)
		gtvAUTOCON = gSTACK(slayer, gsAUTOCON)
		gtvLID = gSTACK(slayer, gsLID)
		gtvLOD = gSTACK(slayer, gsLOD)
		gtvECEN = gSTACK(slayer, gsECEN)
		gtvSYSID = gSTACK(slayer, gsSYSID)
		gtvSYSADDR = gSTACK(slayer, gsSYSADDR)
		gtvSRAUTANS = gSTACK(slayer, gsSRAUTANS)
		gtvSRESC = gSTACK(slayer, gsSRESC)
		gtvSRGT = gSTACK(slayer, gsSRGT)
		gtvSRPSMIN = gSTACK(slayer, gsSRPSMIN)
		gtvSRPSMAX = gSTACK(slayer, gsSRPSMAX)
		gtvSRCIAT = gSTACK(slayer, gsSRCIAT)
		gtvIFTYP = gSTACK(slayer, gsIFTYP)
		gtvIFHDP = gSTACK(slayer, gsIFHDP)
		gtvSFINSNO = gSTACK(slayer, gsSFINSNO)
		gtvMATCHNO = gSTACK(slayer, gsMATCHNO)
		gtvSRCHNO = gSTACK(slayer, gsSRCHNO)
		gtvNBITSYNC = gSTACK(slayer, gsNBITSYNC)
		gtvLBT = gSTACK(slayer, gsLBT)
		' All three columns are restored, including column 2, which CHANSTUFF never builds.
		For N = 0 To 79
			gtvCHANDAT(N, 0) = gCHANSTACK(slayer, N, 0)
			gtvCHANDAT(N, 1) = gCHANSTACK(slayer, N, 1)
			gtvCHANDAT(N, 2) = gCHANSTACK(slayer, N, 2)
		Next
		' Rows 1 to 247 and columns 1 to 6 only; index 0 of gtvRUTTAB is not copied.
		For N = 1 To 247
			For M = 1 To 6
				gtvRUTTAB(N, M) = gRUTSTACK(slayer, N, M)
			Next
		Next
		For N = 0 To 31
			gtvSKSFTAB(N) = gSKSFSTACK(slayer, N)
		Next
		' Must come after gtvBANDNO is loaded, since the checks below compare against the limits
		' it sets.
		getflim() 'UPDATE BAND RELATED TX AND RX LIMITS
		'MAKE A BUNCH OF SANITY CHECKS CONCERNING THE IMPORTED VARIABLES
		
		If gBANDEN > 1 And gtvCHINCEN = 0 Then 'this variable should be set to 1 in banddat if it is designed to be otherwise
			x = "Corrupt channel selection mode corrected"
			discard = MsgBox(x, MsgBoxStyle.Exclamation)
			gtvCHINCEN = 1
		End If
		
		If gBANDEN > 1 And gtvTOPCHAN <> gBANDEN Then
			x = "Corrupt number of channels setting corrected"
			discard = MsgBox(x, MsgBoxStyle.Exclamation)
			gtvTOPCHAN = gBANDEN
		End If
		
		If gBANDEN > 1 And gtvCHANSPAC <> gCHANSPAC Then
			x = "Corrupt channel spacing setting corrected"
			discard = MsgBox(x, MsgBoxStyle.Exclamation)
			gtvCHANSPAC = gCHANSPAC
		End If
		
		If gBANDEN > 1 And gtvRXOFFSET <> gRXFREQMIN Then
			x = "Corrupt RX start frequency setting corrected"
			discard = MsgBox(x, MsgBoxStyle.Exclamation)
			gtvRXOFFSET = gRXFREQMIN
		End If
		
		If gBANDEN > 1 And gtvTXOFFSET <> gTXFREQMAX Then
			x = "Corrupt TX start frequency setting corrected"
			discard = MsgBox(x, MsgBoxStyle.Exclamation)
			gtvTXOFFSET = gTXFREQMAX
		End If
		
		' For the two TOX modes the radio baud code is capped at 3.
		If gtvOPMODE = conXAUDTOX Or gtvOPMODE = conSWINTXTOX Then
			If gtvFFBAUD > 3 Then
				x = "Out of range radio baud setting for TOX corrected"
				discard = MsgBox(x, MsgBoxStyle.Exclamation)
				gtvFFBAUD = 3
			End If
		End If
		
		Select Case gtvIFPRTCL
			' DNP3, IEC870 and any code above conBCASTRPT all fall back to conIFPNONE.
			Case conIFPDNP3, conIFPIEC870, Is > conBCASTRPT
				x = "Corrupt protocol selection corrected"
				discard = MsgBox(x, MsgBoxStyle.Exclamation)
				gtvIFPRTCL = conIFPNONE
		End Select
		
		' Only gDEVTYPE -1 may keep the three SK protocols.
		If gDEVTYPE <> -1 Then
			Select Case gtvIFPRTCL
				Case conIFPSKSF, conIFPSKRW, conIFPSKMP
					x = "Corrupt protocol selection corrected"
					discard = MsgBox(x, MsgBoxStyle.Exclamation)
					gtvIFPRTCL = conIFPNONE
			End Select
		End If
		
		' The listed device types and -1 cannot use the Hayes or IOMSTR protocols.
		If gDEVTYPE = conZRT450 Or gDEVTYPE = conZRT485 Or gDEVTYPE = conZRMS Or gDEVTYPE = conZRMT Or gDEVTYPE = -1 Then
			If gtvIFPRTCL = conIFPHAYES Or gtvIFPRTCL = conIFPIOMSTR Then
				x = "Corrupt protocol selection corrected"
				discard = MsgBox(x, MsgBoxStyle.Exclamation)
				gtvIFPRTCL = conIFPNONE
			End If
		End If
		
		' Address 0 is not accepted and becomes 1.
		If gtvSYSADDR = 0 Then
			x = "Corrupt radio address selection corrected"
			discard = MsgBox(x, MsgBoxStyle.Exclamation)
			gtvSYSADDR = 1
		End If
		
		If gtvOPMODE = conXAUDTOX Or gtvOPMODE = conSWINTXTOX Then
			If gtvFFBAUD > 3 Then
				x = "Out of range radio baud setting for TOX corrected"
				discard = MsgBox(x, MsgBoxStyle.Exclamation)
				gtvFFBAUD = 3
			End If
		End If
		' Store and Forward byte counts are capped at 8.
		If gtvSFINSNO > 8 Then
			x = "Corrupt Store and Forward insert byte count corrected"
			discard = MsgBox(x, MsgBoxStyle.Exclamation)
			gtvSFINSNO = 8
		End If
		If gtvMATCHNO > 8 Then
			x = "Corrupt Store and Forward match byte count corrected"
			discard = MsgBox(x, MsgBoxStyle.Exclamation)
			gtvMATCHNO = 8
		End If
		
	End Sub
	
	''' <summary>
	''' Writes the same slots and array ranges that loadgtvs reads, so a save followed by a load
	''' returns the same values apart from loadgtvs corrections. A new setting needs lines in both
	''' routines and a gs slot within 0 to conSTKSIZ so checkvars compares it.
	''' </summary>
	Public Sub savegtvs()
		gSTACK(slayer, gsBANDNO) = gtvBANDNO
		gSTACK(slayer, gsOPMODE) = gtvOPMODE
		gSTACK(slayer, gsTXPOWER) = gtvTXPOWER
		gSTACK(slayer, gsPSVONTIM) = gtvPSVONTIM
		gSTACK(slayer, gsPSVOFFTIM) = gtvPSVOFFTIM
		gSTACK(slayer, gsPSVRESTIM) = gtvPSVRESTIM
		gSTACK(slayer, gsTXSDEN) = gtvTXSDEN
		gSTACK(slayer, gsSDEN) = gtvSDEN
		gSTACK(slayer, gsHPWR) = gtvHPWR
		gSTACK(slayer, gsRFPAEN) = gtvRFPAEN
		gSTACK(slayer, gsTOPCHAN) = gtvTOPCHAN
		gSTACK(slayer, gsCHINCEN) = gtvCHINCEN
		gSTACK(slayer, gsSEMIDUP) = gtvSEMIDUP
		gSTACK(slayer, gsCHANSPAC) = gtvCHANSPAC
		gSTACK(slayer, gsRXOFFSET) = gtvRXOFFSET
		gSTACK(slayer, gsTXOFFSET) = gtvTXOFFSET
		gSTACK(slayer, gsCSOVR) = gtvCSOVR
		gSTACK(slayer, gsLCKACCUM) = gtvLCKACCUM
		gSTACK(slayer, gsLCKTIM) = gtvLCKTIM
		gSTACK(slayer, gsMUTEEN) = gtvMUTEEN
		gSTACK(slayer, gsTXUNMUT) = gtvTXUNMUT
		gSTACK(slayer, gsEMPEN) = gtvEMPEN
		gSTACK(slayer, gsFFBAUD) = gtvFFBAUD
		gSTACK(slayer, gsFBITS7) = gtvFBITS7
		gSTACK(slayer, gsFPAREN) = gtvFPAREN
		gSTACK(slayer, gsFODP) = gtvFODP
		gSTACK(slayer, gsFSTOP2) = gtvFSTOP2
		gSTACK(slayer, gsTONESET) = gtvTONESET
		gSTACK(slayer, gsASYNC) = gtvASYNC
		gSTACK(slayer, gsSBAUD) = gtvSBAUD
		gSTACK(slayer, gsSBITS7) = gtvSBITS7
		gSTACK(slayer, gsSPAREN) = gtvSPAREN
		gSTACK(slayer, gsSODP) = gtvSODP
		gSTACK(slayer, gsSSTOP2) = gtvSSTOP2
		gSTACK(slayer, gsRTSEN) = gtvRTSEN
		gSTACK(slayer, gsDCDBSY) = gtvDCDBSY
		gSTACK(slayer, gsDCDBUF) = gtvDCDBUF
		gSTACK(slayer, gsIFPRTCL) = gtvIFPRTCL
		gSTACK(slayer, gsRTABEN) = gtvRTABEN
		gSTACK(slayer, gsATPMSEN) = gtvATPMSEN
		gSTACK(slayer, gsTPRG) = gtvTPRG
		gSTACK(slayer, gsFECEN) = gtvFECEN
		gSTACK(slayer, gsAUTOCON) = gtvAUTOCON
		gSTACK(slayer, gsLID) = gtvLID
		gSTACK(slayer, gsLOD) = gtvLOD
		gSTACK(slayer, gsECEN) = gtvECEN
		gSTACK(slayer, gsSYSID) = gtvSYSID
		gSTACK(slayer, gsSYSADDR) = gtvSYSADDR
		gSTACK(slayer, gsSRAUTANS) = gtvSRAUTANS
		gSTACK(slayer, gsSRESC) = gtvSRESC
		gSTACK(slayer, gsSRGT) = gtvSRGT
		gSTACK(slayer, gsSRPSMIN) = gtvSRPSMIN
		gSTACK(slayer, gsSRPSMAX) = gtvSRPSMAX
		gSTACK(slayer, gsSRCIAT) = gtvSRCIAT
		gSTACK(slayer, gsIFTYP) = gtvIFTYP
		gSTACK(slayer, gsIFHDP) = gtvIFHDP
		gSTACK(slayer, gsSFINSNO) = gtvSFINSNO
		gSTACK(slayer, gsMATCHNO) = gtvMATCHNO
		gSTACK(slayer, gsSRCHNO) = gtvSRCHNO
		gSTACK(slayer, gsNBITSYNC) = gtvNBITSYNC
		gSTACK(slayer, gsLBT) = gtvLBT
		For N = 0 To 79
			gCHANSTACK(slayer, N, 0) = gtvCHANDAT(N, 0)
			gCHANSTACK(slayer, N, 1) = gtvCHANDAT(N, 1)
			gCHANSTACK(slayer, N, 2) = gtvCHANDAT(N, 2)
		Next
		For N = 1 To 247
			For M = 1 To 6
				gRUTSTACK(slayer, N, M) = gtvRUTTAB(N, M)
			Next
		Next
		
		For N = 0 To 31
			gSKSFSTACK(slayer, N) = gtvSKSFTAB(N)
		Next
		
	End Sub
	
	''' <summary>
	''' Returns True only when layer slayer differs from layer slayer-1 and the user declines to
	''' discard the changes.
	''' </summary>
	Public Function checkvars() As Boolean
		checkvars = False 'DEFAULT MEANS NO OUTSTANDING ALTERATIONS
		' Saving first puts the current edits into layer slayer, overwriting it, so the comparison
		' below sees them.
		savegtvs()
		' slayer must be at least 1 because layer slayer-1 is the reference.
		For N = 0 To conSTKSIZ
			If gSTACK(slayer, N) <> gSTACK(slayer - 1, N) Then
				checkvars = True
			End If
		Next
		' Channel frequencies are compared only when gtvCHINCEN is 0, and column 2 differences
		' never count.
		If gtvCHINCEN = 0 Then
			For N = 0 To 79
				If gCHANSTACK(slayer, N, 0) <> gCHANSTACK(slayer - 1, N, 0) Then
					checkvars = True
				End If
				If gCHANSTACK(slayer, N, 1) <> gCHANSTACK(slayer - 1, N, 1) Then
					checkvars = True
				End If
			Next
		End If
		For N = 1 To 247
			For M = 1 To 6
				If gRUTSTACK(slayer, N, M) <> gRUTSTACK(slayer - 1, N, M) Then
					checkvars = True
				End If
			Next
		Next
		For N = 0 To 31
			If gSKSFSTACK(slayer, N) <> gSKSFSTACK(slayer - 1, N) Then
				checkvars = True
			End If
		Next
		' Yes turns the result to False and No leaves it True. In both cases layer slayer keeps
		' the edits written by savegtvs.
		If checkvars <> 0 Then
			x = "Changes have been made, do you wish to discard them ?"
			discard = MsgBox(x, MsgBoxStyle.YesNo)
			If discard = MsgBoxResult.Yes Then checkvars = False
		End If
	End Function
End Module
