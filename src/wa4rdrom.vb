' Decodes a radio's configuration from the byte image ROMDAT into the shared gtv settings. RDROM
' first checksums the program and factory areas and stops with suberr = 1 on any failure. It then
' decodes frequency, operating, serial, text, format, interface and per-channel fields in that
' order. RDRTAB separately checksums and copies the routing table. Both split a linear address
' into ROMDAT's (ROM, ROW, COL) indices and reuse the module-level counters and scratch fields
' below, so those fields carry no meaning between calls.
Option Strict Off
Option Explicit On

Module wa4rdrom
	
	''' <summary>
	''' Holds one channel's raw bytes. It is cleared before each channel so bytes that are not read
	''' stay zero; indices 0 to 4 are used.
	''' </summary>
	Dim SBUF(5) As Integer
	
	Dim CHECKSUM As Integer
	Dim ADDR As Integer
	Dim XX As Integer
	Dim X1, X2, X3 As Integer
	Dim x As String
	Dim discard As Integer
	Dim N As Integer
	Dim REFFREQ As Integer
	Dim FREQ As Integer
	Dim RXPLLOFFSET As Integer
	Dim TXPLLOFFSET As Integer
	Dim CHANNUM As Integer
	Dim CHANADDR As Integer
	Dim CHANROW As Integer
	Dim CHANCOL As Integer
	Dim MBUSNO As Integer
	
	Public Sub RDROM()
		
		Dim RXPOSINV As Integer
		Dim RXPOS As Integer
		Dim TXPOSINV As Integer
		Dim TXPOS As Integer
		
		' Read Program Section - abort if checksum error
		
		
		' An error from an earlier read must not stop this one.
		suberr = 0
		CHECKSUM = 0
		' Address split example: &H1A5 gives ROM 1, ROW &HA, COL 5. An area passes only if its
		' byte sum modulo 256 equals &HFF; for example, bytes summing to &H2FF pass.
		For ADDR = &H60 To &H1FF
			ROM = Int(ADDR / 256)
			ROW = Int((ADDR And &HF0) / 16)
			COL = ADDR And &HF
			CHECKSUM = (CHECKSUM + ROMDAT(ROM, ROW, COL)) And &HFF
		Next ADDR
		If CHECKSUM = &HFF Then
		Else
			x = "Program Area Checksum Error"
			discard = MsgBox(x, MsgBoxStyle.Exclamation)
			' Nothing has been decoded yet, so shared settings keep their old values.
			suberr = 1
			Exit Sub
		End If
		
		' Read Factory Section - abort if checksum error
		
		CHECKSUM = 0
		' The factory area &H1C to &H5F follows the same rule and is checked after the program
		' area, so a program-area error is the one reported.
		For ADDR = &H1C To &H5F
			ROM = Int(ADDR / 256)
			ROW = Int((ADDR And &HF0) / 16)
			COL = ADDR And &HF
			CHECKSUM = (CHECKSUM + ROMDAT(ROM, ROW, COL)) And &HFF
		Next ADDR
		If CHECKSUM = &HFF Then
		Else
			x = "Factory Area Checksum Error"
			discard = MsgBox(x, MsgBoxStyle.Exclamation)
			suberr = 1
			Exit Sub
		End If
		
		' Extract frequency tables
		
		Array.Clear(gtvCHANDAT, 0, gtvCHANDAT.Length)
		gtvBANDNO = ROMDAT(0, 6, 0)
		' the following read is of the original Channel Increment Enable flag
		gtvCHINCEN = 0
		' Bit 3 holds the increment flag and the low three bits hold the spacing code.
		If (ROMDAT(0, 6, 2) And &H8) Then
			gtvCHINCEN = 1
		End If
		gtvCHANSPAC = ROMDAT(0, 6, 2) And &H7
		gtvTOPCHAN = ROMDAT(0, 6, 1)
		
		If gDEVTYPE <> conZRMT And gDEVTYPE <> -1 Then
			' Three bytes form a 17-bit count, keeping only bit 0 of the first byte. Bytes 1,
			' &H20, &H00 give &H10000 + &H2000 = 73728. For ZRMT and type -1, the channel loop
			' builds the offsets from the four bytes read below instead.
			X1 = Math.Abs(ROMDAT(0, 6, 8) And 1) * &H10000
			X2 = Math.Abs(ROMDAT(0, 6, 9)) * &H100
			X3 = Math.Abs(ROMDAT(0, 6, 10))
			RXPLLOFFSET = X1 + X2 + X3
			X1 = Math.Abs(ROMDAT(0, 6, 11) And 1) * &H10000
			X2 = Math.Abs(ROMDAT(0, 6, 12)) * &H100
			X3 = Math.Abs(ROMDAT(0, 6, 13))
			TXPLLOFFSET = X1 + X2 + X3
		Else
			RXPOS = ROMDAT(0, 6, 8)
			TXPOS = ROMDAT(0, 6, 9)
			RXPOSINV = ROMDAT(0, 6, 10)
			TXPOSINV = ROMDAT(0, 6, 11)
		End If
		
		' getflim runs after the offsets are read and before gBANDEN is tested. A false gBANDEN
		' aborts with suberr = 1 before any channel frequency is computed.
		getflim()
		
		If gBANDEN Then
		Else
			
			x = "Illegal frequency range setting - read aborted"
			discard = MsgBox(x, MsgBoxStyle.Exclamation)
			suberr = 1
			Exit Sub
		End If
		
		' Spacing code 1 selects 5000 and any other code selects 6250, then gREFMUL scales it. For
		' example, code 1 with gREFMUL 2 and an offset of 73728 gives 737280000 minus gIFOFFSET.
		If gtvCHANSPAC = 1 Then
			REFFREQ = 5000
		Else
			REFFREQ = 6250
		End If
		REFFREQ = REFFREQ * gREFMUL
		gtvRXOFFSET = (RXPLLOFFSET * REFFREQ) - gIFOFFSET
		gtvTXOFFSET = TXPLLOFFSET * REFFREQ
		
		' Extract operating parameters
		
		gtvOPMODE = conXAUDPTT
		' The mask keeps bits 7, 1 and 0, and only 0, 3, &H82 and &H83 change the default, so a
		' value such as 1 or &H80 stays conXAUDPTT. Bit &H40 is tested last, so test mode wins.
		If (ROMDAT(0, 7, 1) And &H83) = 0 Then gtvOPMODE = conINTMDM
		If (ROMDAT(0, 7, 1) And &H83) = 3 Then gtvOPMODE = conXAUDTOX
		If (ROMDAT(0, 7, 1) And &H83) = &H82 Then gtvOPMODE = conSWINTXPTT
		If (ROMDAT(0, 7, 1) And &H83) = &H83 Then gtvOPMODE = conSWINTXTOX
		If (ROMDAT(0, 7, 1) And &H40) Then gtvOPMODE = conTXTSTMODE
		
		' Big-endian 16-bit value built from bytes 6 and 7.
		gtvTXPOWER = ROMDAT(0, 6, 6) * &H100 + ROMDAT(0, 6, 7)
		
		gtvPSVONTIM = ROMDAT(0, 7, 8)
		gtvPSVOFFTIM = ROMDAT(0, 7, 9)
		gtvPSVRESTIM = ROMDAT(0, 7, 10)
		gtvLCKACCUM = 0
		If ROMDAT(0, 7, 1) And &H10 Then gtvLCKACCUM = 1
		
		gtvLCKTIM = ROMDAT(0, 7, 5)
		
		gtvEMPEN = 0
		If ROMDAT(0, 7, 1) And &H4 Then gtvEMPEN = 1
		
		gtvMUTEEN = 0
		If ROMDAT(0, 7, 1) And &H8 Then gtvMUTEEN = 1
		
		gtvTXUNMUT = 0
		If ROMDAT(0, 7, 4) And &H10 Then gtvTXUNMUT = 1
		
		gtvSEMIDUP = 0
		If ROMDAT(0, 7, 1) And &H20 Then gtvSEMIDUP = 1
		
		' RFPA stuff
		
		gtvHPWR = 0
		gtvPA10 = 0
		gtvRFPAEN = 0
		If ROMDAT(0, 1, 12) And 1 Then gtvHPWR = 1
		If ROMDAT(0, 1, 12) And 4 Then gtvPA10 = 1
		If ROMDAT(0, 1, 12) And 2 Then gtvRFPAEN = 1
		
		gtvCSOVR = ROMDAT(0, 6, 5)
		gtvLIPLEV = ROMDAT(0, 6, 3)
		' Bytes above 127 are read as two's complement, so 200 becomes -56.
		If gtvLIPLEV > 127 Then gtvLIPLEV = gtvLIPLEV - 256
		gtvLOPLEV = ROMDAT(0, 6, 4)
		If gtvLOPLEV > 127 Then gtvLOPLEV = gtvLOPLEV - 256
		gtvTXSDEN = 0
		If ROMDAT(0, 7, 0) And &H2 Then gtvTXSDEN = 1
		
		gtvSERNO = ""
		' The serial comes from row 2, columns 0 to 14. Zero bytes are dropped wherever they
		' appear, not only at the end.
		For N = 0 To 14
			XX = ROMDAT(0, 2, N)
			If XX Then
				gtvSERNO = gtvSERNO & Chr(XX)
			End If
		Next 
		
		' Extract notepad
		
		gtvNOTEPAD = ""
		' The notepad sits at ROM 1, &HA0 to &HCF, directly after 32 five-byte channels that
		' occupy 0 to &H9F. For example, &HA5 gives ROW 10, COL 5.
		For N = 0 To 47
			ADDR = &HA0 + N
			ROW = Int(ADDR / 16) And &HF
			COL = ADDR And &HF
			XX = ROMDAT(1, ROW, COL)
			If XX Then
				gtvNOTEPAD = gtvNOTEPAD & Chr(XX)
			End If
		Next 
		
		' Extract align annotation
		
		gtvALIGN = ""
		' This text spans &H2F to &H5E in ROM 0, which lies inside the factory checksum range.
		For N = 0 To 47
			ADDR = &H2F + N
			ROW = Int(ADDR / 16) And &HF
			COL = ADDR And &HF
			XX = ROMDAT(0, ROW, COL)
			If XX Then
				gtvALIGN = gtvALIGN & Chr(XX)
			End If
		Next 
		
		' Extract Free Format Bank
		gtvFFBAUD = ROMDAT(0, 7, 3) And 7
		
		gtvFBITS7 = 0
		If ROMDAT(0, 7, 3) And &H40 Then gtvFBITS7 = 1
		
		gtvFPAREN = 0
		gtvFODP = 0
		If ROMDAT(0, 7, 3) And &H10 Then gtvFPAREN = 1
		If ROMDAT(0, 7, 3) And &H20 Then gtvFODP = 1
		
		gtvFSTOP2 = 0
		If ROMDAT(0, 7, 3) And &H80 Then gtvFSTOP2 = 1
		
		gtvTONESET = ROMDAT(0, 7, 4) And &H3
		
		gtvASYNC = 0
		If ROMDAT(0, 7, 3) And &H8 Then gtvASYNC = 1
		
		' Extract System Format Bank
		
		gtvSBAUD = ROMDAT(0, 7, 2) And &HF
		
		gtvSBITS7 = 0
		If ROMDAT(0, 7, 2) And &H40 Then gtvSBITS7 = 1
		
		gtvSPAREN = 0
		gtvSODP = 0
		If ROMDAT(0, 7, 2) And &H10 Then gtvSPAREN = 1
		If ROMDAT(0, 7, 2) And &H20 Then gtvSODP = 1
		
		gtvSSTOP2 = 0
		If ROMDAT(0, 7, 2) And &H80 Then gtvSSTOP2 = 1
		
		gtvRTSEN = 0
		If ROMDAT(0, 7, 0) And &H40 Then gtvRTSEN = 1
		
		gtvDCDBSY = 0
		gtvDCDBUF = 0
		If ROMDAT(0, 7, 0) And &H8 Then gtvDCDBSY = 1
		If ROMDAT(0, 7, 0) And &H80 Then gtvDCDBUF = 1
		
		gtvSDEN = 0
		If ROMDAT(0, 7, 0) And &H10 Then gtvSDEN = 1
		
		' Extract Interface Parameters
		
		gtvIFPRTCL = ROMDAT(0, 7, 12) And 15
		
		gtvRTABEN = 0
		If ROMDAT(0, 7, 12) And &H80 Then gtvRTABEN = 1
		
		gtvATPMSEN = 0
		If ROMDAT(0, 7, 12) And &H20 Then gtvATPMSEN = 1
		
		gtvTPRG = 0
		If ROMDAT(0, 7, 12) And &H10 Then gtvTPRG = 1
		
		gtvFECEN = 0
		If ROMDAT(0, 7, 0) And &H4 Then gtvFECEN = 1
		
		gtvAUTOCON = 0
		If ROMDAT(0, 7, 0) And &H1 Then gtvAUTOCON = 1
		
		gtvLID = ROMDAT(0, 7, 6)
		gtvLOD = ROMDAT(0, 7, 7)
		
		gtvIFTYP = 0
		' Only these device types read the interface bits; other types keep 0.
		If gDEVTYPE = conZRT485 Or gDEVTYPE = conZRMS Or gDEVTYPE = conZRMT Or gDEVTYPE = -1 Then
			If ROMDAT(0, 9, 0) And &H1 Then gtvIFTYP = 1
		End If
		
		gtvIFHDP = 0
		If gDEVTYPE = conZRT485 Or gDEVTYPE = conZRMS Or gDEVTYPE = conZRMT Or gDEVTYPE = -1 Then
			If ROMDAT(0, 9, 0) And &H2 Then gtvIFHDP = 1
		End If
		
		gtvLBT = 0
		If ROMDAT(0, 7, 12) And &H40 Then gtvLBT = 1
		
		gtvECEN = 0
		If ROMDAT(0, 7, 0) And &H20 Then gtvECEN = 1
		
		gtvSYSID = ROMDAT(0, 7, 13) * &H100 + ROMDAT(0, 7, 14)
		
		gtvSYSADDR = ROMDAT(0, 7, 15)

        gtvSRAUTANS = ROMDAT(0, 8, 0)
        gtvSRESC = ROMDAT(0, 8, 1)
        gtvSRGT = ROMDAT(0, 8, 2)
        gtvSRPSMIN = ROMDAT(0, 8, 3)
        gtvSRPSMAX = ROMDAT(0, 8, 4)
        gtvSRCIAT = ROMDAT(0, 8, 5)

        If gDEVTYPE = -1 Then
            ' For these three protocols, 32 bytes from ROM 0 at &HA0 to &HBF fill gtvSKSFTAB;
            ' other protocols leave the table unchanged.
            Select Case gtvIFPRTCL
                Case conIFPSKSF, conIFPSKRW, conIFPSKMP
                    For N = 0 To 31
                        ADDR = &HA0 + N
                        ROW = (Int(ADDR / 16)) And &HF
                        COL = ADDR And &HF
                        gtvSKSFTAB(N) = ROMDAT(0, ROW, COL)
                    Next
            End Select

            gtvNBITSYNC = ROMDAT(0, 8, 6)

            gtvSRCHNO = ROMDAT(0, 8, 8)
            gtvMATCHNO = ROMDAT(0, 8, 7)
            gtvSFINSNO = ROMDAT(0, 8, 9)
        End If

        ' Extract Channel Data

        If gtvCHINCEN = 0 Then
            ' A clear flag takes the five-byte channel decode; a set flag takes the two-byte path
            ' below.
            GoTo ALLCHAN
        End If

        ' Each of the gtvTOPCHAN channels reads two consecutive ROM 1 bytes at CHANNUM * 2 into
        ' SBUF, and the sub then exits without reaching the five-byte decode.
        For CHANNUM = 0 To gtvTOPCHAN - 1

            Array.Clear(SBUF, 0, SBUF.Length)
            For N = 0 To 1
                CHANADDR = CHANNUM * 2 + N
                CHANROW = (Int(CHANADDR / 16)) And &HF
                CHANCOL = CHANADDR And &HF
                SBUF(N) = ROMDAT(1, CHANROW, CHANCOL)
            Next

        Next

        Exit Sub

ALLCHAN:

        ' Each of the 32 channels uses five consecutive bytes. Channel 3 starts at 15, so its
        ' first byte is ROW 0, COL &HF and its second is ROW 1, COL 0.
        For CHANNUM = 0 To 31

            Array.Clear(SBUF, 0, SBUF.Length)
            For N = 0 To 4
                CHANADDR = CHANNUM * 5 + N
                CHANROW = (Int(CHANADDR / 16)) And &HF
                CHANCOL = CHANADDR And &HF
                SBUF(N) = ROMDAT(1, CHANROW, CHANCOL)
            Next

            If gtvCHANSPAC = 1 Then
                REFFREQ = 5000
            Else
                REFFREQ = 6250
            End If
            REFFREQ = REFFREQ * gREFMUL

            ' Bit 7 of byte 0 marks a receive frequency. Without it, the stored value stays 0 from
            ' the earlier clear.
            If (SBUF(0) And &H80) = 0 Then GoTo SECCHNEL

            ' Builds a 14-bit count with the low six bits of byte 0 as the high part. Bytes &H81,
            ' &H10 give 256 + 16 = 272, which is added to the PLL offset, multiplied by REFFREQ,
            ' and reduced by gIFOFFSET.
            X1 = Math.Abs(SBUF(0) And &H3F) * &H100
            X2 = Math.Abs(SBUF(1))
            ' For ZRMT and type -1, bit 7 of byte 4 picks the inverted side. This overwrites
            ' the shared gIFOFFSET with plus or minus 45 MHz, so the last channel with a receive
            ' frequency sets the value that stays after the read.
            If gDEVTYPE = conZRMT Or gDEVTYPE = -1 Then
                If (SBUF(4) And &H80) = 0 Then
                    gIFOFFSET = conZRMDIFOffsetV
                    ' For these types the offset is 1024 times a factory byte. Other types keep
                    ' the 17-bit factory value decoded earlier.
                    RXPLLOFFSET = RXPOS * &H400
                Else
                    gIFOFFSET = conZRMDIFOffsetU
                    RXPLLOFFSET = RXPOSINV * &H400
                End If
            End If
            XX = X1 + X2 + RXPLLOFFSET
            FREQ = (XX * REFFREQ) - gIFOFFSET
            gtvCHANDAT(CHANNUM, 0) = FREQ

SECCHNEL:

            ' The transmit side uses bytes 2 and 3 in the same way but subtracts no IF offset.
            If (SBUF(2) And &H80) = 0 Then GoTo CHNXT
            X1 = Math.Abs(SBUF(2) And &H3F) * &H100
            X2 = Math.Abs(SBUF(3))
            If gDEVTYPE = conZRMT Or gDEVTYPE = -1 Then
                If (SBUF(4) And &H80) = 0 Then
                    TXPLLOFFSET = TXPOS * 1024
                Else
                    TXPLLOFFSET = TXPOSINV * 1024
                End If
            End If
            XX = X1 + X2 + TXPLLOFFSET
            FREQ = XX * REFFREQ
            gtvCHANDAT(CHANNUM, 1) = FREQ

CHNXT:

            ' Column 2 is set to 128 to mark the inverted side; otherwise it stays 0.
            If gDEVTYPE = conZRMT Or gDEVTYPE = -1 Then
                If (SBUF(4) And &H80) Then
                    gtvCHANDAT(CHANNUM, 2) = 128
                End If
            End If

        Next

    End Sub
	
	Public Sub RDRTAB()
		
		' Read Routing Table - abort if checksum error
		
		suberr = 0
		CHECKSUM = 0
		' The routing area is 1536 bytes, exactly 256 entries of six bytes each.
		For ADDR = &H200 To &H7FF
			ROM = Int(ADDR / 256)
			ROW = Int((ADDR And &HF0) / 16)
			COL = ADDR And &HF
			CHECKSUM = (CHECKSUM + ROMDAT(ROM, ROW, COL)) And &HFF
		Next ADDR
		If CHECKSUM = &HFF Then
		Else
			x = "Routing Table Checksum Error"
			discard = MsgBox(x, MsgBoxStyle.Exclamation)
			suberr = 1
			Exit Sub
		End If
		
		' Extract Routing Table
		
		For MBUSNO = 0 To 255
			For N = 0 To 5
				' Entry MBUSNO starts at &H200 + 6 * MBUSNO, so entry 255 ends at &H7FF. Bytes
				' land in columns 1 to 6, leaving column 0 untouched.
				ADDR = &H200 + MBUSNO * 6 + N
				ROM = Int(ADDR / 256)
				ROW = Int((ADDR And &HFF) / 16)
				COL = ADDR And &HF
				gtvRUTTAB(MBUSNO, N + 1) = ROMDAT(ROM, ROW, COL)
			Next 
		Next 
		
	End Sub
End Module
