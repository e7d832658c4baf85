' Stand-in for the radio modem, which is a device: a console program that talks the radio's side
' of the serial protocol on its standard input and output (socat joins them to a pseudo-terminal
' linked as COMn). Written from the program's callers (CommsCommands.vb, commsform.vb, calform.vb,
' Cwgenform.vb, Rssimonform.vb).
'   radio PRODUCT [eeprom=FILE] [flash=FILE] [rssi=DBM] [rssiN=DBM ...] [bl=X4]
' PRODUCT is the name it answers )C with (ZRT450, ZRT485, ...). eeprom= names a file in the
' program's .dat/.def layout that holds its 2 KiB image: read at start when it exists (else a blank
' image with valid checksums) and written back after each change. flash= names a file that gets its
' 64 KiB flash after each page the bootloader writes. rssi= is the level at its antenna in dBm
' (default -90), rssiN= the level on channel N of the RSSI test. bl=X4 makes its bootloader an
' _X4_ one with a 256-byte buffer instead of HS4.
Module Radio

    Dim product As String
    Dim eepromFile As String = ""
    Dim flashFile As String = ""
    Dim rssiLevel As Integer = -90
    ReadOnly chanLevel As New Dictionary(Of Integer, Integer)
    Dim rssiChan As Integer = 1
    Dim blX4 As Boolean
    Dim image(&H7FF) As Integer
    Dim flash(&HFFFF) As Byte
    Dim pagebuf(&HFFF) As Byte
    Dim bootloader As Boolean
    ' The test that runs (0 for none), its calibration point and its current value.
    Dim test As Integer
    Dim calpt As Integer
    Dim testval As Integer
    ' Where each calibrated test keeps its stored values (one byte a point, outside every
    ' checksummed range) and its calibration points: TX power in mW, RSSI in dB over 1 uV.
    ReadOnly calbase As New Dictionary(Of Integer, Integer) From {{2, 0}, {8, 1}, {9, 8}, {11, &H10}}
    ReadOnly calpoints As New Dictionary(Of Integer, Integer()) From {
        {2, {0}}, {8, {100, 200, 500, 750}}, {9, {-10, 0, 10, 20}}, {11, {0}}}

    Sub Main(args As String())
        product = args(0)
        For Each a As String In args.Skip(1)
            Dim kv() As String = a.Split("="c)
            Select Case kv(0)
                Case "eeprom" : eepromFile = kv(1)
                Case "flash" : flashFile = kv(1)
                Case "rssi" : rssiLevel = CInt(kv(1))
                Case "bl" : blX4 = (kv(1) = "X4")
                Case Else
                    ' rssiN=DBM: the level on channel N.
                    If kv(0).StartsWith("rssi") Then chanLevel(CInt(kv(0).Substring(4))) = CInt(kv(1))
            End Select
        Next
        For i As Integer = 0 To flash.Length - 1
            flash(i) = &HFF
        Next
        If eepromFile <> "" AndAlso File.Exists(eepromFile) Then
            LoadImage()
        Else
            ' Blank, with each checksummed area summing to FF.
            image(&H5F) = &HFF : image(&H1FF) = &HFF : image(&H7FF) = &HFF
        End If

        Dim input As Stream = Console.OpenStandardInput()
        Dim line As New Text.StringBuilder
        Do
            Dim b As Integer = input.ReadByte()
            If b < 0 Then Exit Do
            If b = 13 Or b = 10 Then
                ' The empty line that follows each command is ignored.
                If line.Length > 0 Then Reply(Command(line.ToString()))
                line.Clear()
            Else
                line.Append(ChrW(b))
            End If
        Loop
    End Sub

    Sub Reply(s As String)
        Dim bytes() As Byte = Text.Encoding.ASCII.GetBytes(s & vbCr)
        Dim out As Stream = Console.OpenStandardOutput()
        out.Write(bytes, 0, bytes.Length)
        out.Flush()
    End Sub

    Function Hx(v As Integer, digits As Integer) As String
        Return Hex(v).PadLeft(digits, "0"c)
    End Function

    Function HexByte(s As String, pos As Integer) As Integer
        Return Convert.ToInt32(s.Substring(pos, 2), 16)
    End Function

    Function Command(c As String) As String
        If c = ")C" Then
            If bootloader Then
                Return "(C1000" & If(blX4, "_X4_0100", "HS4")
            End If
            Return "(C2103" & product
        End If
        If c = ")CI" Then Return "(CI"
        If c = ")CC" Then Return "(CC" & Hx(FlashSum(), 4)
        If c = ")B1" Then bootloader = True : Return "*"
        If c = ")B0" Then bootloader = False : Return "*"
        If c.StartsWith(")MR") Then Return ReadMem(c)
        If c.StartsWith(")MW3FV") Or c.StartsWith(")MW3FF") Then Return WriteBuffer(c)
        If c.StartsWith(")MW") Then Return WriteMem(c)
        If c.StartsWith(")MT") Then Return WriteFlash(c)
        If c.StartsWith(")MUN") Then Return CheckValue(c)
        If c.StartsWith(")T") Then Return TestCommand(c)
        Return "?"
    End Function

    ' )MRllNaaaaaa: ll + 1 bytes from address aaaaaa.
    Function ReadMem(c As String) As String
        Dim count As Integer = HexByte(c, 3) + 1
        Dim addr As Integer = Convert.ToInt32(c.Substring(6, 6), 16)
        Dim s As String = "(M"
        For i As Integer = 0 To count - 1
            s &= Hx(image((addr + i) And &H7FF), 2)
        Next
        Return s
    End Function

    ' )MWllNaaaaaa then ll + 1 bytes.
    Function WriteMem(c As String) As String
        Dim count As Integer = HexByte(c, 3) + 1
        Dim addr As Integer = Convert.ToInt32(c.Substring(6, 6), 16)
        If c.Length <> 12 + count * 2 OrElse addr + count > &H800 Then Return "?"
        For i As Integer = 0 To count - 1
            image(addr + i) = HexByte(c, 12 + i * 2)
        Next
        SaveImage()
        Return "*"
    End Function

    ' )MW3FVaaaaaa (HS4, buffer from E00) or )MW3FFaaaaaa (X4, buffer from 0) then 64 bytes.
    Function WriteBuffer(c As String) As String
        If Not bootloader Or c.Length <> 12 + 128 Then Return "?"
        Dim addr As Integer = Convert.ToInt32(c.Substring(6, 6), 16)
        If c(5) = "V"c Then addr -= &HE00
        If addr < 0 Or addr + 64 > pagebuf.Length Then Return "?"
        For i As Integer = 0 To 63
            pagebuf(addr + i) = CByte(HexByte(c, 12 + i * 2))
        Next
        Return "*"
    End Function

    ' )MTssss then V000E00 or F000000 (buffer start), R and the flash address: ssss + 1 bytes.
    Function WriteFlash(c As String) As String
        If Not bootloader Or c.Length <> 21 Then Return "?"
        Dim count As Integer = Convert.ToInt32(c.Substring(3, 4), 16) + 1
        Dim start As Integer = Convert.ToInt32(c.Substring(8, 6), 16)
        If c(7) = "V"c Then start -= &HE00
        Dim addr As Integer = Convert.ToInt32(c.Substring(15, 6), 16)
        If start < 0 Or start + count > pagebuf.Length Or addr + count > flash.Length Then Return "?"
        Array.Copy(pagebuf, start, flash, addr, count)
        If flashFile <> "" Then File.WriteAllBytes(flashFile, flash)
        Return "*"
    End Function

    Function FlashSum() As Integer
        Dim sum As Integer = 0
        For Each b As Byte In flash
            sum = (sum + b) And &HFFFF
        Next
        Return sum
    End Function

    ' )MUNF, )MUNP and )MUNR carry the program's check value of 1C-5F, 60-1FF and 200-7FF.
    Function CheckValue(c As String) As String
        Dim first, last As Integer
        Select Case c(4)
            Case "F"c : first = &H1C : last = &H5F
            Case "P"c : first = &H60 : last = &H1FF
            Case "R"c : first = &H200 : last = &H7FF
            Case Else : Return "?"
        End Select
        Return If(c.Substring(5) = CheckSum(first, last), "*", "!")
    End Function

    ' The bytes of each 64-byte block are summed, and the sums go through a two-byte shift
    ' register with the polynomial 8810 (80 on the incoming byte), followed by two zero bytes.
    Function CheckSum(first As Integer, last As Integer) As String
        Dim sums As New List(Of Integer)
        Dim s As Integer = 0
        For a As Integer = first To last
            s = (s + image(a)) And &HFF
            If ((a + 1) And &H3F) = 0 And a <> last Then sums.Add(s) : s = 0
        Next
        sums.Add(s) : sums.Add(0) : sums.Add(0)
        Dim hi As Integer = 0, lo As Integer = 0
        For n As Integer = 0 To sums.Count - 1
            Dim y As Integer = sums(n)
            If n < 2 Then
                hi = lo : lo = y
                Continue For
            End If
            For bit As Integer = 1 To 8
                If (hi And &H80) <> 0 Then hi = hi Xor &H88 : lo = lo Xor &H10 : y = y Xor &H80
                y <<= 1
                lo = (lo << 1) Or (y >> 8)
                y = y And &HFF
                hi = ((hi << 1) Or (lo >> 8)) And &HFF
                lo = lo And &HFF
            Next
        Next
        Return Hx(hi, 2) & Hx(lo, 2)
    End Function

    ' )Tnn then an action letter or arguments. )T00 ends any test and the carrier.
    Function TestCommand(c As String) As String
        Dim t As Integer = HexByte(c, 2)
        Dim arg As String = c.Substring(4)
        If t = 0 Then
            test = 0
            Return "*"
        End If
        If t = &H13 Then Return Carrier(arg)
        If t = 10 Then
            ' RSSI test: the channel comes as two hex digits; the answer is the level in dB over
            ' 1 uV as a signed byte, then the tuning offset (none).
            test = t
            If arg <> "" Then rssiChan = HexByte(arg, 0)
            Return "(T0A" & Hx((Level() + 107) And &HFF, 2) & "00"
        End If
        If Not calbase.ContainsKey(t) Then Return "?"
        If test <> t Then
            test = t : calpt = 0
            testval = image(calbase(t) + calpt)
        End If
        Dim pts() As Integer = calpoints(t)
        Select Case arg
            Case "U" : If testval < 255 Then testval += 1
            Case "D" : If testval > 0 Then testval -= 1
            Case "N"
                calpt = (calpt + 1) Mod pts.Length
                testval = image(calbase(t) + calpt)
            Case "F" : If calpt > 0 Then testval = image(calbase(t) + calpt - 1)
            Case "S"
                image(calbase(t) + calpt) = testval
                SaveImage()
        End Select
        ' The RSSI calibration reads its value from the level at the antenna.
        If t = 9 Then testval = Math.Max(0, Math.Min(255, Level() + 150))
        Dim p As Integer = pts(calpt)
        Select Case t
            Case 8 : Return "(T08" & Hx(p, 4) & Hx(testval, 2)
            Case 9 : Return "(T09" & Hx(p And &HFF, 2) & Hx(testval, 2)
            Case 11 : Return "(T0B0" & Hx(testval, 2)
            Case Else : Return "(T" & Hx(t, 2) & Hx(testval, 2)
        End Select
    End Function

    Function Level() As Integer
        Return If(chanLevel.ContainsKey(rssiChan), chanLevel(rssiChan), rssiLevel)
    End Function

    ' )T13 then channel (2 hex, 00 for the first), power in mW (4 hex, 0000 for the image's
    ' setting) and the modulation digit, without which the frame is refused; the answer gives the
    ' channel and power applied.
    Function Carrier(arg As String) As String
        If arg.Length < 7 Then Return "?"
        Dim chan As Integer = HexByte(arg, 0)
        If chan = 0 Then chan = 1
        Dim pwr As Integer = Convert.ToInt32(arg.Substring(2, 4), 16)
        If pwr = 0 Then pwr = image(&H66) * 256 + image(&H67)
        test = &H13
        Return "(T13" & Hx(chan, 2) & Hx(pwr, 4)
    End Function

    ' The image file has the program's layout: a header line, then *n lines and rows of 16
    ' comma-separated hex bytes, then *END.
    Sub LoadImage()
        Dim addr As Integer = 0
        For Each l As String In File.ReadAllLines(eepromFile)
            If l.StartsWith("C") Or l.StartsWith("*") Then Continue For
            For Each h As String In l.Split(","c)
                If h.Trim() <> "" And addr <= &H7FF Then image(addr) = Convert.ToInt32(h.Trim(), 16) : addr += 1
            Next
        Next
    End Sub

    Sub SaveImage()
        If eepromFile = "" Then Exit Sub
        Using w As New StreamWriter(eepromFile)
            w.WriteLine("C03" & product)
            For r As Integer = 0 To 7
                w.WriteLine("*" & r)
                For row As Integer = 0 To 15
                    Dim cells(15) As String
                    For col As Integer = 0 To 15
                        cells(col) = Hx(image(r * 256 + row * 16 + col), 2)
                    Next
                    w.WriteLine(String.Join(",", cells))
                Next
            Next
            w.WriteLine("*END")
        End Using
    End Sub

End Module
