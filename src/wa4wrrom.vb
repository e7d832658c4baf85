''' <summary>
''' Builds the device configuration image in the shared array ROMDAT, where element (rom, row, col)
''' is byte rom*256 + row*16 + col. WRROM clears the whole image and packs the gtv settings into
''' fixed bytes of pages 0 and 1. It derives divider codes from the channel frequencies and finishes
''' with two 8-bit checksums. On a range error it shows a message, sets suberr to 1 and returns
''' before the checksums. wrrtab fills pages 2-7 with the routing table and its own checksum, so it
''' must run after WRROM, whose clear would erase it; both reuse N, ADDR and CHECKSUM as scratch.
''' </summary>
Module wa4wrrom
    Dim XX, X1, X2, X3 As Integer
    Dim x As String
    Dim discard As Integer
    ''' <summary>
    ''' Holds one channel's bytes before they are copied into page 1; the grouped layout uses
    ''' elements 0-4, the other layout 0-1.
    ''' </summary>
    Dim SBUF(5) As Integer
    Dim N As Integer
    Dim REFFREQ, FREQ As Integer
    ''' <summary>
    ''' Set in the header section and read again in the channel loop as the base subtracted from
    ''' each channel code, so the header part must run first.
    ''' </summary>
    Dim RXPLLOFFSET, TXPLLOFFSET As Integer
    Dim ADDR, CHANNUM, CHANADDR, CHANROW, CHANCOL As Integer
    Dim MBUSNO As Integer
    Dim CHECKSUM As Integer
    ''' <summary>
    ''' Every Exit Sub leaves the image partly filled with both checksum bytes still zero.
    ''' </summary>
    Public Sub WRROM()
        Dim VHFLO, UHFHI, UHFLO, VHFHI As Integer
        Dim UHILF, VHILF As Boolean
        UHILF = False
        VHILF = False
        ' Cleared here and set to 1 on each error exit, so after the call it reflects only this
        ' run.
        suberr = 0
        ' Every byte not assigned below stays zero, and the many Or statements rely on starting
        ' from zero. This also erases routing data that wrrtab wrote.
        Array.Clear(ROMDAT, 0, ROMDAT.Length)
        ' Byte 96, the first byte covered by the page 0/1 checksum.
        ROMDAT(0, 6, 0) = gtvBANDNO
        getflim()
        ' The multiplied REFFREQ is the step every divider code below is counted in. Later tests
        ' against 5000 see the multiplied value, so a multiplier other than 1 keeps them false
        ' even for spacing code 1.
        If gtvCHANSPAC = 1 Then REFFREQ = 5000 Else REFFREQ = 6250
        '2013_01_16 REFFREQ multiplier now stored in gREFMUL (not hi byte of gRXFREQMIN
        REFFREQ = REFFREQ * gREFMUL

        ' Device types conZRMT and -1 take the Else branch and store four band bases instead of
        ' the two 17-bit offsets.
        If gDEVTYPE <> conZRMT And gDEVTYPE <> -1 Then 'not A4P only
            If gtvCHINCEN <> 0 Then
                N = gtvRXOFFSET
            Else
                N = gRXFREQMIN
            End If
            ' Dividing gives a Double and storing it in the Integer rounds to nearest with halves
            ' to even, so 20.5 becomes 20 and 21.5 becomes 22.
            RXPLLOFFSET = (N + gIFOFFSET) / REFFREQ
            ' The offset must fit 17 bits (131072 is 2^17); addresses 104-106 hold it high byte
            ' first.
            If RXPLLOFFSET >= 131072 Then
                x = "Error in calculating RX offset"
                discard = MsgBox(x, MsgBoxStyle.Exclamation)
                suberr = 1
                Exit Sub
            End If
            ROMDAT(0, 6, 8) = (RXPLLOFFSET And &HFF0000) / 65536
            ROMDAT(0, 6, 9) = (RXPLLOFFSET And 16842496) / 256
            ROMDAT(0, 6, 10) = RXPLLOFFSET And &HFF

            If gtvCHINCEN <> 0 Then
                N = gtvTXOFFSET
            Else
                N = gRXFREQMIN
            End If
            ' Unlike the RX offset, no IF offset is added here; the three bytes go to addresses
            ' 107-109.
            TXPLLOFFSET = N / REFFREQ
            If TXPLLOFFSET >= 131072 Then
                x = "Error in calculating TX offset"
                discard = MsgBox(x, MsgBoxStyle.Exclamation)
                suberr = 1
                Exit Sub
            End If
            ROMDAT(0, 6, 11) = (TXPLLOFFSET And &HFF0000) / 65536
            ROMDAT(0, 6, 12) = (TXPLLOFFSET And 16842496) / 256
            ROMDAT(0, 6, 13) = TXPLLOFFSET And &HFF
        Else
            ' Each base is a frequency counted in steps of REFFREQ*1024 and floored by Int; the
            ' channel loop multiplies it back by 1024 and codes each channel relative to it.
            VHFLO = Int((conZRMDminfV + conZRMDIFOffsetV) / (REFFREQ * 1024))
            UHFLO = Int((conZRMDminfU + conZRMDIFOffsetU) / (REFFREQ * 1024))
            UHFHI = Int(conZRMDminfV / (REFFREQ * 1024))
            VHFHI = Int(conZRMDminfU / (REFFREQ * 1024))
            ROMDAT(0, 6, 8) = VHFLO
            ROMDAT(0, 6, 9) = UHFHI
            ROMDAT(0, 6, 10) = UHFLO
            ROMDAT(0, 6, 11) = VHFHI
        End If

        ' With REFFREQ 6250 this is 2016, stored as high byte 7 and low byte 224; with 5000 it is
        ' 2520, stored as 9 and 216.
        N = 12600000 / REFFREQ
        ROMDAT(0, 6, 14) = CShort(N And 16842496) / 256
        ROMDAT(0, 6, 15) = N And 255
        ' The low bits hold the spacing code; value 8 is added when gtvCHINCEN is nonzero, the
        ' same test that picks the two-byte channel layout below.
        ROMDAT(0, 6, 2) = gtvCHANSPAC
        If gtvCHINCEN <> 0 Then
            ROMDAT(0, 6, 2) = ROMDAT(0, 6, 2) Or 8
        End If
        ROMDAT(0, 6, 1) = gtvTOPCHAN
        ' Starts at zero, so an unmatched gtvOPMODE or an excluded device type leaves no mode
        ' bits. The Select assigns the whole byte, so the flags Or'd in later must come after it.
        ROMDAT(0, 7, 1) = 0
        If gDEVTYPE <> -1 And gDEVTYPE <> conZRT450 And gDEVTYPE <> conZRT485 And gDEVTYPE <> conZRMS And gDEVTYPE <> conZRMT And gDEVTYPE <> -1 Then 'not CDMR
            Select Case gtvOPMODE
                Case conINTMDM
                    ROMDAT(0, 7, 1) = 0
                Case conXAUDPTT
                    ROMDAT(0, 7, 1) = 2
                Case conXAUDTOX
                    ROMDAT(0, 7, 1) = 3
                Case conSWINTXPTT
                    ROMDAT(0, 7, 1) = 130
                Case conSWINTXTOX
                    ROMDAT(0, 7, 1) = 131
                Case conTXTSTMODE
                    ROMDAT(0, 7, 1) = 64
            End Select
        End If
        ' Transmit power is stored high byte first at addresses 102-103.
        ROMDAT(0, 6, 6) = CShort(gtvTXPOWER And 16842496) / 256
        ROMDAT(0, 6, 7) = gtvTXPOWER And 255

        ROMDAT(0, 7, 8) = gtvPSVONTIM
        ROMDAT(0, 7, 9) = gtvPSVOFFTIM
        ROMDAT(0, 7, 10) = gtvPSVRESTIM
        If (gtvLCKACCUM <> 0) Then
            ROMDAT(0, 7, 1) = ROMDAT(0, 7, 1) Or 16
        End If
        ROMDAT(0, 7, 5) = gtvLCKTIM
        If gDEVTYPE <> -1 And gDEVTYPE <> conZRT450 And gDEVTYPE <> conZRT485 And gDEVTYPE <> conZRMS And gDEVTYPE <> conZRMT And gDEVTYPE <> -1 Then
            If gtvEMPEN <> 0 Then ROMDAT(0, 7, 1) = ROMDAT(0, 7, 1) Or 4
            If gtvMUTEEN <> 0 Then ROMDAT(0, 7, 1) = ROMDAT(0, 7, 1) Or 8
        End If
        If gDEVTYPE = -1 Or gDEVTYPE = -1 Then
            If gtvTXUNMUT <> 0 Then ROMDAT(0, 7, 4) = ROMDAT(0, 7, 4) Or 16
        End If

        If gDEVTYPE = -1 Or gDEVTYPE = -1 Then
            If gtvSEMIDUP <> 0 Then ROMDAT(0, 7, 1) = ROMDAT(0, 7, 1) Or 32
        End If

        ' Only one value survives because later lines overwrite earlier ones: gtvRFPAEN wins over
        ' gtvPA10, which wins over gtvHPWR, and with none set the byte stays 0. This is address
        ' 28, the first byte of the second checksum.
        If gtvHPWR <> 0 Then ROMDAT(0, 1, 12) = 1
        If gtvPA10 <> 0 Then ROMDAT(0, 1, 12) = 4
        If gtvRFPAEN <> 0 Then ROMDAT(0, 1, 12) = 2

        ROMDAT(0, 6, 5) = gtvCSOVR
        XX = gtvLIPLEV
        ' A negative level is stored as one two's-complement byte, so -3 becomes 253.
        If XX >= 0 Then ROMDAT(0, 6, 3) = XX Else ROMDAT(0, 6, 3) = 256 + XX
        XX = gtvLOPLEV
        If XX >= 0 Then ROMDAT(0, 6, 4) = XX Else ROMDAT(0, 6, 4) = 256 + XX

        If gDEVTYPE = -1 Or gDEVTYPE = -1 Then
            If gtvTXSDEN <> 0 Then ROMDAT(0, 7, 0) = ROMDAT(0, 7, 0) Or 2
        End If
        ' Up to 15 characters go to addresses 32-46; a shorter string leaves the rest zero and a
        ' longer one is cut off.
        For N = 0 To 14
            If N < Len(gtvSERNO) Then ROMDAT(0, 2, N) = Asc(Mid(gtvSERNO, N + 1, 1))
        Next

        ' The notepad occupies page 1 addresses 160-207 (rows 10-12), directly after the 32
        ' five-byte channel records.
        For N = 0 To 47
            ADDR = 160 + N
            ROW = Int(ADDR / 16) And 15
            COL = ADDR And 15
            If N < Len(gtvNOTEPAD) Then ROMDAT(1, ROW, COL) = Asc(Mid(gtvNOTEPAD, N + 1, 1))
        Next
        ' The alignment text occupies addresses 47-94, ending just before the checksum byte at 95.
        For N = 0 To 47
            ADDR = 47 + N
            ROW = Int(ADDR / 16) And 15
            COL = ADDR And 15
            If N < Len(gtvALIGN) Then ROMDAT(0, ROW, COL) = Asc(Mid(gtvALIGN, N + 1, 1))
        Next

        ' The baud code sits in the low bits with format flags 16, 32, 64 and 128 on top; the
        ' value 8 is added only for baud codes up to 3.
        ROMDAT(0, 7, 3) = gtvFFBAUD
        If gtvFBITS7 <> 0 Then ROMDAT(0, 7, 3) = ROMDAT(0, 7, 3) Or 64
        If gtvFPAREN <> 0 Then ROMDAT(0, 7, 3) = ROMDAT(0, 7, 3) Or 16
        If gtvFODP <> 0 Then ROMDAT(0, 7, 3) = ROMDAT(0, 7, 3) Or 32
        If gtvFSTOP2 <> 0 Then ROMDAT(0, 7, 3) = ROMDAT(0, 7, 3) Or 128
        ' Or keeps the 16 flag that may already be set in this byte.
        ROMDAT(0, 7, 4) = ROMDAT(0, 7, 4) Or (gtvTONESET And 3)
        If gtvFFBAUD <= 3 Then
            If gtvASYNC <> 0 Then ROMDAT(0, 7, 3) = ROMDAT(0, 7, 3) Or 8
        End If
        ' Shift register type
        ROMDAT(0, 7, 2) = gtvSBAUD
        If gtvSBITS7 <> 0 Then ROMDAT(0, 7, 2) = ROMDAT(0, 7, 2) Or 64
        If gtvSPAREN <> 0 Then ROMDAT(0, 7, 2) = ROMDAT(0, 7, 2) Or 16
        If gtvSODP <> 0 Then ROMDAT(0, 7, 2) = ROMDAT(0, 7, 2) Or 32
        If gtvSSTOP2 <> 0 Then ROMDAT(0, 7, 2) = ROMDAT(0, 7, 2) Or 128

        ' And binds tighter than Or, so this reads (device is none of the four types) Or gtvIFTYP
        ' = 0.
        If gDEVTYPE <> conZRT485 And gDEVTYPE <> conZRMS And gDEVTYPE <> conZRMT And gDEVTYPE <> -1 Or gtvIFTYP = 0 Then
            If gtvRTSEN <> 0 Then ROMDAT(0, 7, 0) = ROMDAT(0, 7, 0) Or 64 'gtvRTSEN = 0 if not R4000 or A4P/A4P+ in UHF/VHF Mode
        End If
        ' original if gDevtype not =3 always bad in A4P Conventional
        If gtvDCDBSY <> 0 Then ROMDAT(0, 7, 0) = ROMDAT(0, 7, 0) Or 8
        If gtvDCDBUF <> 0 Then ROMDAT(0, 7, 0) = ROMDAT(0, 7, 0) Or 128
        If gtvSDEN <> 0 Then ROMDAT(0, 7, 0) = ROMDAT(0, 7, 0) Or 16

        ' The low nibble holds the protocol number, and the upper four bits are separate flags
        ' added below.
        ROMDAT(0, 7, 12) = ROMDAT(0, 7, 12) Or (gtvIFPRTCL And 15)
        If gtvRTABEN <> 0 Then ROMDAT(0, 7, 12) = ROMDAT(0, 7, 12) Or 128

        If gtvATPMSEN <> 0 Then ROMDAT(0, 7, 12) = ROMDAT(0, 7, 12) Or 32
        If gtvTPRG <> 0 Then ROMDAT(0, 7, 12) = ROMDAT(0, 7, 12) Or 16

        ' The value 4 counts only with baud code 6.
        If gtvFFBAUD = 6 And gtvFECEN <> 0 Then ROMDAT(0, 7, 0) = ROMDAT(0, 7, 0) Or 4
        If gtvAUTOCON <> 0 Then
            ROMDAT(0, 7, 0) = ROMDAT(0, 7, 0) Or 1
        End If
        ROMDAT(0, 7, 6) = gtvLID
        ROMDAT(0, 7, 7) = gtvLOD
        If gtvLBT <> 0 Then ROMDAT(0, 7, 12) = ROMDAT(0, 7, 12) Or 64
        If gDEVTYPE = conZRT485 Or gDEVTYPE = conZRMS Or gDEVTYPE = conZRMT Or gDEVTYPE = -1 Then
            If gtvIFTYP <> 0 Then ROMDAT(0, 9, 0) = ROMDAT(0, 9, 0) Or 1
        End If
        If gDEVTYPE = conZRT485 Or gDEVTYPE = conZRMS Or gDEVTYPE = conZRMT Or gDEVTYPE = -1 Then
            If gtvIFHDP <> 0 Then ROMDAT(0, 9, 0) = ROMDAT(0, 9, 0) Or 2
        End If
        If gtvECEN <> 0 Then
            ROMDAT(0, 7, 0) = ROMDAT(0, 7, 0) Or 32
        End If
        ' The system id is stored high byte first at addresses 125-126.
        ROMDAT(0, 7, 13) = CInt(gtvSYSID And 16842496) / 256
        ROMDAT(0, 7, 14) = gtvSYSID And 255
        ROMDAT(0, 7, 15) = gtvSYSADDR

        ROMDAT(0, 8, 0) = gtvSRAUTANS
        ROMDAT(0, 8, 1) = gtvSRESC
        ROMDAT(0, 8, 2) = gtvSRGT
        ROMDAT(0, 8, 3) = gtvSRPSMIN
        ROMDAT(0, 8, 4) = gtvSRPSMAX
        ROMDAT(0, 8, 5) = gtvSRCIAT
        If gDEVTYPE = -1 Then
            Select Case gtvIFPRTCL
                Case conIFPSKSF, conIFPSKRW, conIFPSKMP        'NXDN8, NXDN9, NXDN48
                    ' The 32-byte table lands at page 0 addresses 160-191 (rows 10-11), only for
                    ' these three protocol values.
                    For N = 0 To 31
                        ADDR = 160 + N
                        ROW = Int(ADDR / 16) And 15
                        COL = ADDR And 15
                        ROMDAT(0, ROW, COL) = gtvSKSFTAB(N)
                    Next
            End Select
            ROMDAT(0, 8, 6) = gtvNBITSYNC
            ROMDAT(0, 8, 8) = gtvSRCHNO
            ROMDAT(0, 8, 7) = gtvMATCHNO
            ROMDAT(0, 8, 9) = gtvSFINSNO
        End If

        ' A zero gtvCHINCEN writes 32 fixed five-byte records; a nonzero one writes two bytes per
        ' channel up to gtvTOPCHAN after CHANSTUFF.
        If gtvCHINCEN = 0 Then

            'grouped channels - no stuffing needed

            For CHANNUM = 0 To 31
                ' Cleared for each channel so bytes and band flags from the previous channel never
                ' carry over.
                Array.Clear(SBUF, 0, SBUF.Length)
                UHILF = False
                VHILF = False
                ' A zero frequency skips the calculation, leaving its two code bytes zero and its
                ' band flag false.
                FREQ = gtvCHANDAT(CHANNUM, 0)

                'Calculate setting
                If FREQ = 0 Then
                    'Do not change SBUF(0)
                Else    'set the TX/RX and offset according to side

                    '****** Set RX freq
                    If gDEVTYPE = conZRMT Or gDEVTYPE = -1 Then
                        If gtvCHANDAT(CHANNUM, 2) = 0 Then  'Upper
                            ' These assignments overwrite the shared gIFOFFSET, which the flag
                            ' test further down reads and which stays changed after the routine
                            ' returns.
                            gIFOFFSET = conZRMDIFOffsetV
                            RXPLLOFFSET = VHFLO * 1024
                            If FREQ >= conZRMDsplitfV Then VHILF = True Else VHILF = False
                        Else
                            gIFOFFSET = conZRMDIFOffsetU
                            RXPLLOFFSET = UHFLO * 1024
                            If FREQ >= conZRMDsplitfU Then VHILF = True Else VHILF = False
                        End If
                    End If
                    ' For ZRMT and type -1 the base is the band value times 1024. For the
                    ' others RXPLLOFFSET still holds the value from the top of the routine. With
                    ' REFFREQ 6250, 150 MHz on the upper side gives (150e6 + 45e6) / 6250 = 31200,
                    ' and 31200 minus 28 * 1024 is 2528.
                    N = (FREQ + gIFOFFSET) / REFFREQ  'check rounding here
                    N = N - RXPLLOFFSET
                    ' The code must fit 14 bits, which keeps the high byte at most 63 and leaves
                    ' the value 128 free for the marker Or'd into SBUF(0).
                    If N > 16383 Or N < 0 Then
                        x = "Error in calculating RX pll code"
                        discard = MsgBox(x, MsgBoxStyle.Exclamation)
                        suberr = 1
                        Exit Sub
                    End If
                    SBUF(1) = N And &HFF
                    ' Division binds tighter than Or, so the high byte is computed first and then
                    ' 128 is set; for 2528 this gives 9 Or 128 = 137 and low byte 224.
                    SBUF(0) = CShort(N And 16842496) / 256 Or &H80
                End If
                'Now calculate TX freq
                FREQ = gtvCHANDAT(CHANNUM, 1)
                If FREQ = 0 Then
                    'Do not change SBUF2,3
                Else    'set the TX/RX and offset according to side
                    If gDEVTYPE = conZRMT Or gDEVTYPE = -1 Then
                        If gtvCHANDAT(CHANNUM, 2) = 0 Then  'Upper
                            TXPLLOFFSET = UHFHI * 1024
                            If FREQ >= conZRMDsplitfV Then
                                UHILF = True
                            Else
                                UHILF = False
                            End If
                        Else
                            TXPLLOFFSET = VHFHI * 1024
                            If FREQ >= conZRMDsplitfU Then
                                UHILF = True
                            Else
                                UHILF = False
                            End If
                        End If
                    End If
                    ' As with the header TX offset, no IF offset is added.
                    N = FREQ / REFFREQ  'check rounding here
                    N = N - TXPLLOFFSET
                    If N > 16383 Or N < 0 Then
                        x = "Error in calculating TX pll code"
                        discard = MsgBox(x, MsgBoxStyle.Exclamation)
                        suberr = 1
                        Exit Sub
                    End If
                    SBUF(3) = N And &HFF
                    SBUF(2) = CShort(N And 16842496) / 256 Or &H80
                End If
                ' Flag byte: 128 for the lower side, 64 for TX at or above the split, 32 for RX at
                ' or above it, 16 for a positive IF offset, and 8 for REFFREQ of 5000.
                If gDEVTYPE = conZRMT Or gDEVTYPE = -1 Then
                    If gtvCHANDAT(CHANNUM, 2) <> 0 Then SBUF(4) = SBUF(4) Or 128
                    If UHILF Then SBUF(4) = SBUF(4) Or 64
                    If VHILF Then SBUF(4) = SBUF(4) Or 32
                    If gIFOFFSET > 0 Then
                        SBUF(4) = SBUF(4) Or 16
                    End If
                    If REFFREQ = 5000 Then SBUF(4) = SBUF(4) Or 8
                End If
                ' For conZRMS, 128 instead marks a zero or negative IF offset.
                If gDEVTYPE = conZRMS Then   'conventional
                    If gIFOFFSET > 0 Then
                        SBUF(4) = SBUF(4) Or 16
                    Else
                        SBUF(4) = SBUF(4) Or 128
                    End If
                    If REFFREQ = 5000 Then SBUF(4) = SBUF(4) Or 8
                End If
                For N = 0 To 4
                    ' Record n takes page 1 bytes 5n to 5n+4, so channel 3 spans 15-19 (row 0 col
                    ' 15, then row 1 cols 0-3) and channel 31 ends at 159.
                    CHANADDR = CHANNUM * 5 + N
                    CHANROW = Int(CHANADDR / 16) And 15
                    CHANCOL = CHANADDR And 15
                    ROMDAT(1, CHANROW, CHANCOL) = SBUF(N)
                Next

            Next

        Else

            CHANSTUFF()

            ' With gtvTOPCHAN at 0 the loop body never runs; channel n takes page 1 bytes 2n and
            ' 2n+1.
            For CHANNUM = 0 To gtvTOPCHAN - 1

                Array.Clear(SBUF, 0, SBUF.Length)

                If gtvCHANDAT(CHANNUM, 0) = 0 Then
                    ' An empty channel gets 128 in its first byte and zero in its second.
                    SBUF(0) = 128
                    'seems Default is at FC off. Does this mess routing table ? No. It is OK
                Else

                    '******* Set RX Freg Offset
                    If gDEVTYPE = conZRMS Then   'conventional positive (gIFOFFSET should be positive if need)
                        If gIFOFFSET > 0 Then
                            SBUF(1) = SBUF(1) Or 16
                        Else
                            SBUF(1) = SBUF(1) Or 128
                        End If
                        If REFFREQ = 5000 Then SBUF(1) = SBUF(1) Or 8
                    Else
                        ' This sets the value 104.
                        SBUF(1) = 8 Or 64 Or 32
                    End If

                End If

                For N = 0 To 1
                    CHANADDR = CHANNUM * 2 + N
                    CHANROW = Int(CHANADDR / 16) And 15
                    CHANCOL = CHANADDR And 15
                    ROMDAT(1, CHANROW, CHANCOL) = SBUF(N)
                Next
            Next

        End If

        ' Bytes 96-510 are summed modulo 256 and the result goes to 511 (page 1 row 15 col 15),
        ' bitwise inverted when INVCHK is 0. It must follow every write to those addresses.
        CHECKSUM = 0
        ADDR = 96
        Do
            ROM = Int(ADDR / 256)
            ' Masking with &HF0 gives a multiple of 16, so the division is exact.
            ROW = Int((ADDR And &HF0) / 16)
            COL = ADDR And &HF
            CHECKSUM = (CHECKSUM + ROMDAT(ROM, ROW, COL)) And &HFF
            ADDR = ADDR + 1
        Loop Until ADDR > 510
        If INVCHK = 0 Then CHECKSUM = CHECKSUM Xor 255
        ROMDAT(1, 15, 15) = CHECKSUM
        ' The second sum covers 28-94 (power byte, serial number and alignment text) and is stored
        ' at 95.
        CHECKSUM = 0
        ADDR = 28
        Do
            ROM = Int(ADDR / 256)
            ROW = Int((ADDR And &HF0) / 16)
            COL = ADDR And &HF
            CHECKSUM = (CHECKSUM + ROMDAT(ROM, ROW, COL)) And &HFF
            ADDR = ADDR + 1
        Loop Until ADDR > 94
        If INVCHK = 0 Then CHECKSUM = CHECKSUM Xor 255
        ROMDAT(0, 5, 15) = CHECKSUM

    End Sub

    ''' <summary>
    ''' Entry m, byte n goes to address 512 + 6m + n, taken from columns 1-6 of gtvRUTTAB; entry 2,
    ''' byte 0 is address 524, which is page 2 row 0 col 12.
    ''' </summary>
    Sub wrrtab()
        For MBUSNO = 0 To 255
            For N = 0 To 5
                ADDR = 512 + MBUSNO * 6 + N
                ROM = Int(ADDR / 256)
                ROW = Int((ADDR And &HFF) / 16)
                COL = ADDR And &HF
                ROMDAT(ROM, ROW, COL) = gtvRUTTAB(MBUSNO, N + 1)
            Next
        Next
        ' The same modulo-256 sum and INVCHK inversion run over 512-2046, written to 2047 (page 7
        ' row 15 col 15).
        CHECKSUM = 0
        ADDR = 512
        Do
            ROM = Int(ADDR / 256)
            ROW = Int((ADDR And &HF0) / 16)
            COL = ADDR And &HF
            CHECKSUM = (CHECKSUM + ROMDAT(ROM, ROW, COL)) And &HFF
            ADDR = ADDR + 1
        Loop Until ADDR > 2046 'last sect add in file
        If INVCHK = 0 Then CHECKSUM = CHECKSUM Xor 255
        ROMDAT(7, 15, 15) = CHECKSUM
    End Sub

End Module
