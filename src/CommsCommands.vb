Module CommsCommands

    Public Const conBPOLY0 = &H88
    Public Const conBPOLY1 = &H10
    Public Const conBPOLY2 = &H84

    Public Const conBPOLY3 = &H90
    Public Const conBPOLY4 = &H80

    Private Const conGPOLYH = &H88
    Private Const conGPOLYM = &H10
    Private Const conGPOLYL = &H80

    Private commsfini As Integer
    Private BUFSIZE As Integer
    Private BLTypeX As Boolean = False
    ''' <summary>
    ''' Holds one page at indexes 0..BUFSIZE-1.
    ''' </summary>
    Private PROGDAT(32767) As Integer
    Public CommsFunc As Integer
    Public cancelrq As Integer

    Public sRXMSG As String  'used to return data after sending a command
    Public BLMode As Boolean
    Public longtimerval As Integer
    Public timerval As Integer
    Public longtime As Integer


    'variables for getpmblk
    Private ERRSTRING As String
    Private PREFETCH As Integer ' 1=IHEX record is waiting for a later page
    Private IHBCNT As Integer ' # bytes in ihex record
    Private IHEND As Integer ' end of ihex file
    Private BLKMT As Integer ' 1=(last full block empty) 0=(last full block not empty)
    Private GNIHSTAT As Integer ' 1=end of file 2=checksum error
    Private SIHADDR As Integer ' ihex address left in the processor
    Private IHDATA As Integer ' data from intel hex file
    Private IHPAGE As Integer ' ihex page offset
    Private ihlinecnt As Integer
    Private encrypted As Integer
    Private IHCSUM As Integer
    Private MEMPAGE As Integer
    Private RTABDIVERT As Integer
    Private LeaveUSBVisible As Boolean

    'variables for gencrc
    Public comerr As Boolean
    Private CRCS0 As Integer
    Private CRCS1 As Integer

    Private CRC As String
    Private CRCBCNT As Integer

    'variables for decrypt
    Private RMDR0 As Integer
    Private RMDR1 As Integer
    Private RMDR2 As Integer
    Private RMDR3 As Integer
    Private RMDR4 As Integer
    Private ENCRX As Integer
    Private LASTCHAR As Integer

    ''' <summary>
    ''' comerr is cleared first, so the result reflects only errors raised while the form is shown.
    ''' For a modal window this runs until it closes.
    ''' </summary>
    Public Function OpenComms(ByVal MyCaller As Form, ByVal OpenModal As Boolean) As Boolean
        'opens commsform

        'Called before any comms function is carried out

        'If the USB is not connected and OpenModal = true, the form is shown as a
        'modal window, otherwise it is shown as a non modal window.

        'if the USB is connected, OpenComms will always open as a non modal window,
        'the main form remains accessible so different functions can quickly be
        'accessed.

        'returns True on success
        'returns False if an error occured.

        comerr = False
        ' Over USB the form is always non-modal. OpenModal only decides whether CloseComms leaves
        ' it visible.
        If Globals.USBCommsEnabled Then
            commsform.Visible = True
            If OpenModal Then
                LeaveUSBVisible = True
            Else
                LeaveUSBVisible = False
            End If
        Else
            If Not (OpenModal) Then
                commsform.Show()
            Else
                commsform.ShowDialog(MyCaller)
            End If
        End If
        If Not comerr Then
            Return True
        Else
            Return False
        End If

    End Function

    Public Function CloseComms() As Boolean

        If Globals.USBCommsEnabled Then
            If Not (LeaveUSBVisible) Then
                commsform.Visible = False
            End If
        Else
            ' The serial form is disposed here and created again on the next use.
            commsform.Close()
            commsform.Dispose()
        End If

        Return True

    End Function

    Public Function docomms() As Boolean

        'DOCOMMS() will carry out the function selected by CommsFunc

        'returns True on success
        'returns False if an error occured.

        comerr = False
        commsfini = 0
        commsform.ProgressBar1.Minimum = 0
        commsform.ProgressBar1.Value = 0

        Select Case CommsFunc
            Case 1
                CHECKCOMPAT()
            Case 2
                CFGFORMREAD()
            Case 3
                CFGFORMWRITE()
            Case 4
                RTFORMREAD()
            Case 5
                RTFORMWRITE()
            Case 6
                BLEN()
            Case 7
                AVPROG()
            Case 8
                AVPEN()
            Case 9
                RadReset()
            ' An unknown CommsFunc performs no communication and reports failure.
            Case Else
                comerr = True
        End Select

        commsfini = 1
        commsform.Labelcomms.Text = "Comms Idle"
        If Not comerr Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Classifies the device from the )C reply as main firmware, HS4 bootloader or X4 bootloader,
    ''' then fills the form labels.
    ''' </summary>
    Private Sub CHECKCOMPAT()

        Dim fvs, cps, pds, ths, msgs As String
        Dim vcomd, vcphx, vbs As String

        BLMode = False
        commsform.Labelcomms.Text = "Checking product code"

        vcomd = ")C"
        vcphx = cmndreply(vcomd)

        If comerr OrElse vcphx = "" Then
            ths = "Device not found - check connections"
            MsgBox(ths, MsgBoxStyle.Exclamation)
            comerr = True
            Exit Sub
        End If

        If Not (Left(vcphx, 2) = "(C") Then
            ths = "Device responded incorrectly"
            MsgBox(ths, MsgBoxStyle.Exclamation)
            comerr = True
            Exit Sub
        End If

        ' The reply is "(C", then one digit each for major and minor version, then two compat
        ' characters, then the product text. For example, (C12AB... shows version 1.2 and compat
        ' code AB.
        fvs = Mid(vcphx, 3, 1) & "." & Mid(vcphx, 4, 1)
        cps = Mid(vcphx, 5, 2)
        pds = Right(vcphx, Len(vcphx) - 6)

        If (Left(pds, 3) = "HS4") Then
            BLTypeX = False
            vbs = ""
        Else
            If (Left(pds, 4) = "_X4_") Then
                BLTypeX = True
                vbs = Right(vcphx, 4)
            Else
                'main firmware is running
                commsform.Labelvers.Text = "Firmware Version " & fvs
                commsform.Labelcompat.Text = "Compatibility Code " & cps
                commsform.Labeldevice.Text = "Device Type " & pds
                BandsAndStack.getdevtype()
                ' Main firmware is accepted only when the product text equals Globals.devtype
                ' exactly.
                If pds = Globals.devtype Then GoTo checkvariant
                msgs = "Connected device identifies itself as '" & pds & "', "
                msgs = msgs & "But the current program selection is " & Globals.devtype & "."
                msgs = msgs & "The program selection must be changed to communicate "
                msgs = msgs & "with this device."
                MsgBox(msgs, MsgBoxStyle.Exclamation)
                comerr = True
                Exit Sub
            End If
        End If

        'bootloader is running
        BLMode = True
        msgs = "The connected device is running in bootloader mode "
        msgs = msgs & "and cannot be identified. Do you wish to continue ?"
        If Not (MsgBox(msgs, MsgBoxStyle.YesNo) = MsgBoxResult.Yes) Then comerr = True
        commsform.Labelvers.Text = "Firmware Version not known"
        commsform.Labelcompat.Text = "Compatibility code not known"
        commsform.Labeldevice.Text = "Device Type not known"
        If BLTypeX Then
            ' An X4 bootloader reports its buffer size in the last four hex digits. It must be a
            ' multiple of 64, for example 0200 gives 512.
            BUFSIZE = Val("&h" & vbs)
            If (BUFSIZE And &H3F) <> 0 Then
                comerr = True
                ths = "Bad buffer size - " & Str(BUFSIZE)
                MsgBox(ths, MsgBoxStyle.Exclamation)
            End If
            commsform.Labelbufsize.Text = "Target Buffer Size " & Str(BUFSIZE)
        Else
            BUFSIZE = 256
        End If

checkvariant:
        vcomd = ")CI"
        vcphx = cmndreply(vcomd)
        If comerr Or Not (Left(vcphx, 3) = "(CI") Then
            commsform.Labelvariant.Text = "Variant - standard"
            commsform.Labelcsum.Text = "Checksum not known"
        Else
            If Len(vcphx) <= 3 Then
                commsform.Labelvariant.Text = "Variant - standard"
            Else
                commsform.Labelvariant.Text = "Variant - " & Right(vcphx, Len(vcphx) - 3)
            End If

            vcomd = ")CC"
            vcphx = cmndreply(vcomd)
            If comerr Or Not (Left(vcphx, 3) = "(CC") Then
                commsform.Labelcsum.Text = "Checksum - not known"
            Else
                commsform.Labelcsum.Text = "Checksum - " & Right(vcphx, Len(vcphx) - 3)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Expects "*" to the reset command, then waits 10 ticks of timerval so the radio can restart.
    ''' </summary>
    Private Sub RadReset()
        Dim vcomd, vcphx, msgs As String

        vcomd = ")T00"
        vcphx = cmndreply(vcomd)
        If comerr Then GoTo resetfailed

        If vcphx = "*" Then
            timerval = 10
            Do Until timerval = 0
                Application.DoEvents()
            Loop
            Exit Sub
        End If

resetfailed:
        msgs = "Radio did not reset correctly."
        MsgBox(msgs, MsgBoxStyle.Exclamation)
        comerr = True

    End Sub


    Private Sub RTFORMWRITE()
        RTABDIVERT = 1
        commsform.Labelcomms.Text = "Writing routing table"
        FORMWRITE()
    End Sub
    Private Sub CFGFORMWRITE()
        RTABDIVERT = 0
        commsform.Labelcomms.Text = "Writing configuration data"
        FORMWRITE()
    End Sub
    ''' <summary>
    ''' Config data covers records 0-7, addresses 0x000-0x1FF. Routing data covers records 8-31,
    ''' addresses 0x200-0x7FF. Each record is 64 bytes.
    ''' </summary>
    Private Sub FORMWRITE()
        Dim PHXA, ROWLIM, LRECA As Integer
        Dim frm_phx1, datx, lrecdat As String
        Dim phx1, rwaddr As Integer
        Dim STTCRC, ENDCRC As Integer
        Dim vcomd, vcphx, strx As String
        Dim IDX As Integer

        If RTABDIVERT = 0 Then
            ROWLIM = 0
            PHXA = 7
        End If
        If RTABDIVERT = 1 Then
            ROWLIM = 8
            PHXA = 31
        End If
        commsform.ProgressBar1.Value = 0
        commsform.ProgressBar1.Maximum = PHXA
        commsform.ProgressBar1.Minimum = ROWLIM

        For LRECA = ROWLIM To PHXA
            commsform.ProgressBar1.Value = LRECA

            ' Record 0 starts at 0x1C, so its first write covers 0x1C-0x3F, which is 36 bytes.
            phx1 = LRECA * &H40
            If LRECA = 0 Then phx1 = &H1C
            ' Outside the factory profile, records 0 and 1 collapse into one write of 0x60-0x7F.
            ' LRECA is forced to 1 so the loop resumes at record 2, and 0x00-0x5F is never sent.
            If (Globals.gPROFILE <> conPROFFACT) And (LRECA <= 1) Then
                phx1 = &H60
                LRECA = 1
            End If
            frm_phx1 = Hex(phx1)
            Do While Len(frm_phx1) < 6
                frm_phx1 = "0" & frm_phx1
            Loop

            lrecdat = ""

            IDX = 0
            For rwaddr = phx1 To ((LRECA + 1) * &H40 - 1)
                ROM = Int(rwaddr / &H100)
                ROW = Int((rwaddr And &HFF) / &H10)
                COL = (rwaddr And &HF)
                datx = Hex(ROMDAT(ROM, ROW, COL))
                ' One zero of padding is enough only while each ROMDAT entry is 0..255.
                If Not (Len(datx) = 2) Then
                    datx = "0" & datx
                End If
                lrecdat = lrecdat & datx
                IDX += 1

            Next rwaddr

            ' The length field is the byte count minus one. For example, 36 bytes gives 23 and 64
            ' bytes gives 3F.
            datx = Hex(IDX - 1)
            Do While Len(datx) < 2
                datx = "0" & datx
            Loop

            vcomd = ")MW" & datx & "N" & frm_phx1 & lrecdat
            vcphx = cmndreply(vcomd)
            If comerr Then GoTo FWFAILED
            If vcphx <> "*" Then GoTo FWFAILED

        Next LRECA

        If RTABDIVERT = 1 Then GoTo TESTRADIORT
        If Globals.gPROFILE <> conPROFFACT Then GoTo TESTRADIOCRC

        'And now for the checksum if loading the CFG part of data
        STTCRC = &H1C
        ENDCRC = &H5F
        ' Only the factory profile sends the 0x1C-0x5F check value.
        Call mcrcgen(STTCRC, ENDCRC)
        vcomd = ")MUNF" & CRC
        vcphx = cmndreply(vcomd)
        If comerr Then GoTo FWFAILED
        If vcphx <> "*" Then GoTo FWFAILED

TESTRADIOCRC:
        'And now for the checksum if loading CFG and RT data
        STTCRC = &H60
        ENDCRC = &H1FF
        Call mcrcgen(STTCRC, ENDCRC)
        vcomd = ")MUNP" & CRC
        vcphx = cmndreply(vcomd)
        If comerr Then GoTo FWFAILED
        If vcphx <> "*" Then GoTo FWFAILED
        GoTo CHECKRET

TESTRADIORT:
        'And now for the checksum if loading the Reporting data
        STTCRC = &H200
        ENDCRC = &H7FF
        Call mcrcgen(STTCRC, ENDCRC)
        vcomd = ")MUNR" & CRC
        ' Allows 60 ticks instead of 30 for this one reply. cmndreply resets longtime afterwards.
        longtime = 60
        vcphx = cmndreply(vcomd)
        If comerr Then GoTo FWFAILED
        If vcphx <> "*" Then GoTo FWFAILED

CHECKRET:
        vcomd = ")T00"
        vcphx = cmndreply(vcomd)
        If comerr Then GoTo FWFAILED
        If vcphx = "*" Then
            If RTABDIVERT = 0 Then
                commsform.Labelcomms.Text = "Configuration write successful"
            Else
                commsform.Labelcomms.Text = "Routing table write successful"
            End If

            timerval = 10
            Do Until timerval = 0
                Application.DoEvents()
            Loop
            Exit Sub
        End If


FWFAILED:
        strx = "Radio is not responding to program data correctly."
        MsgBox(strx, MsgBoxStyle.Exclamation)
        comerr = True

    End Sub
    Private Sub RTFORMREAD()
        RTABDIVERT = 1
        commsform.Labelcomms.Text = "Reading routing table"
        FORMREAD()
    End Sub
    Private Sub CFGFORMREAD()
        RTABDIVERT = 0
        commsform.Labelcomms.Text = "Reading configuration data"
        FORMREAD()
    End Sub
    ''' <summary>
    ''' Reads whole 64-byte records from record boundaries into ROMDAT.
    ''' </summary>
    Private Sub FORMREAD()
        Dim LRECA, PHXA, ROWLIM As Integer
        Dim spx, frm_phx1 As String
        Dim vcomd, vcphx As String
        Dim phx1, phx16 As Integer
        Dim rwaddr As Integer

        If RTABDIVERT = 0 Then
            ROWLIM = 0
            PHXA = 7
        End If
        If RTABDIVERT = 1 Then
            ' Routing reads start at record 2, address 0x080, not at 0x200.
            ROWLIM = 2
            PHXA = 31
        End If
        commsform.ProgressBar1.Value = 0
        commsform.ProgressBar1.Maximum = PHXA
        commsform.ProgressBar1.Minimum = ROWLIM

        For LRECA = ROWLIM To PHXA
            commsform.ProgressBar1.Value = LRECA
            phx1 = LRECA * &H40
            frm_phx1 = Hex(phx1)
            Do While Len(frm_phx1) < 6
                frm_phx1 = "0" & frm_phx1
            Loop
            phx16 = &H40
            spx = Hex(phx16 - 1)
            Do While Len(spx) < 2
                spx = "0" & spx
            Loop

            vcomd = ")MR" & spx & "N" & frm_phx1
            vcphx = cmndreply(vcomd)
            If comerr Then GoTo incorrectresp
            ' The reply must be exactly 130 characters: "(M" followed by two hex digits for each
            ' of 64 bytes.
            If Not (Len(vcphx) = &H82) Then GoTo incorrectresp
            If Not (Left(vcphx, 2) = "(M") Then GoTo incorrectresp

            'data returned is in the form  (M followed by 2 hex chars per byte
            For rwaddr = 0 To &H3F
                ROM = Int((LRECA * &H40 + rwaddr) / &H100)
                ROW = Int(((LRECA * &H40 + rwaddr) And &HFF) / &H10)
                COL = ((LRECA * &H40 + rwaddr) And &HF)
                ROMDAT(ROM, ROW, COL) = Val("&H" & Mid(vcphx, 3 + rwaddr * 2, 2))
            Next rwaddr
        Next LRECA
        Exit Sub

incorrectresp:
        spx = "Radio is not responding correctly."
        MsgBox(spx, MsgBoxStyle.Exclamation)
        comerr = True
    End Sub

    ''' <summary>
    ''' BUFSIZE must already have been set by CHECKCOMPAT or BLEN in bootloader mode.
    ''' </summary>
    Private Sub AVPROG()
        Dim BCNT, CLMT As Integer
        Dim vcomd As String
        Dim rsp As String
        Dim fphx As String
        Dim IHEXRECS As Integer

        fphx = ""

        commsform.Buttoncancel.Enabled = True
        ' A cancel confirmed in an earlier download must not carry over into this one.
        cancelrq = 0

        ' A file that cannot be read to its end (empty or cut short) is a programming error, and
        ' file number 2 is still closed at avpend.
        On Error GoTo avperr
        FileOpen(2, gFIRMFILENAME, OpenMode.Input)

        Input(2, fphx)
        ' A file whose first field starts with ':' is treated as plain Intel hex. Anything else is
        ' decoded with DECRYPT.
        If Left(fphx, 1) = ":" Then
            encrypted = 0
        Else
            encrypted = 1
        End If

        'Determine number of lines in file to allow for a progress bar
        IHEXRECS = 0
        ' This count only scales the progress bar. Progress itself follows ihlinecnt, which counts
        ' CR characters.
        Do While Not EOF(2)
            IHEXRECS = IHEXRECS + 1
            Input(2, fphx)
        Loop

        FileClose(2)
        commsform.ProgressBar1.Minimum = 0
        commsform.ProgressBar1.Maximum = IHEXRECS

        ' The file is reopened so parsing starts again from the first character.
        FileOpen(2, gFIRMFILENAME, OpenMode.Input)

        ENCRINI()

        LASTCHAR = 0
        PREFETCH = 0
        IHBCNT = 0 : IHEND = 0
        ' Each download starts in bank 0, whatever page-change record the last file held.
        SIHADDR = 0 : IHPAGE = 0
        ihlinecnt = 0
        ERRSTRING = ""

        ' This covers 64 KiB. For example, BUFSIZE 256 gives pages 0..255.
        For MEMPAGE = 0 To 65536 / BUFSIZE - 1

            commsform.ProgressBar1.Value = ihlinecnt

            ' A cancel request is checked once per page. Declining clears it and carries on.
            If Not (cancelrq = 0) Then
                fphx = "Cancelling the download now will leave the device in bootloader mode, "
                fphx = fphx & "the original firmware will not operate. You must complete a firmware "
                fphx = fphx & "download to restore normal operation. Are you sure you want to cancel "
                fphx = fphx & "this download ?"
                If MsgBox(fphx, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    comerr = True
                    GoTo avpend
                End If
                cancelrq = 0
            End If

            Call getpmblk()

            'check for a full blank page of progmem
            If BLKMT = 1 And ERRSTRING = "" Then
                ' An all-blank page is neither sent nor written.
                GoTo avnxtga
            End If

            ' A bad record in the file ends it as a programming error, even on a page still blank
            If Not (ERRSTRING = "") Then GoTo avperr

            commsform.Labelcomms.Text = "Programming page " & Format(MEMPAGE, "")

            'there is something to be programmed - so program it - one record at a time
            For BCNT = 0 To BUFSIZE / &H40 - 1

                ' The page is sent in BUFSIZE/64 chunks of 64 bytes. The non-X bootloader takes
                ' them at buffer offset 0xE00 upward.
                If BLTypeX Then
                    vcomd = ")MW3FF"
                    fphx = Hex(BCNT * &H40)
                Else
                    vcomd = ")MW3FV"
                    fphx = Hex(BCNT * &H40 + &HE00)
                End If
                Do While Len(fphx) < 6
                    fphx = "0" & fphx
                Loop

                vcomd = vcomd & fphx

                For CLMT = 0 To &H3F
                    fphx = Hex(PROGDAT(BCNT * &H40 + CLMT))
                    Do While Len(fphx) < 2
                        fphx = "0" & fphx
                    Loop
                    vcomd = vcomd & fphx

                Next CLMT

                rsp = cmndreply(vcomd)
                If Not (rsp = "*") Then GoTo avperr
            Next BCNT

            'record programmed to the buffer - so write the buffer to memory
            vcomd = ")MT"
            ' For example, BUFSIZE 256 on page 3 of a non-X bootloader gives
            ' )MT00FFV000E00R000300.
            fphx = Hex(BUFSIZE - 1)
            Do While Len(fphx) < 4
                fphx = "0" & fphx
            Loop
            vcomd = vcomd & fphx
            If BLTypeX Then
                vcomd = vcomd & "F000000R"

            Else
                vcomd = vcomd & "V000E00R"
            End If

            fphx = Hex(MEMPAGE * BUFSIZE)
            Do While Len(fphx) < 6
                fphx = "0" & fphx
            Loop
            vcomd = vcomd & fphx

            rsp = cmndreply(vcomd)
            If Not (rsp = "*") Then GoTo avperr

avnxtga:
        Next MEMPAGE
        GoTo avpend

avperr:
        fphx = "Error encountered during programming"
        MsgBox(fphx, MsgBoxStyle.Exclamation)
        comerr = True

avpend:
        FileClose(2)
    End Sub


    ''' <summary>
    ''' Accepts either bootloader reply type and sets BUFSIZE the same way CHECKCOMPAT does.
    ''' </summary>
    Private Sub BLEN()

        'Takes the radio out of normal mode - into the bootload mode

        Dim vcomd As String
        Dim vcphx As String
        Dim vbs As String

        commsform.Labelcomms.Text = "Starting Bootloader"

        vcomd = ")B1"

        ' The reply to )B1 is not checked. Success is judged by the )C reply after the delay.
        vcphx = cmndreply(vcomd)

        timerval = 30
        Call delay()

        'and see if the cmnd has been recognised
        BLMode = False
        vcomd = ")C"
        vcphx = cmndreply(vcomd)
        ' The product text starts at character 7, as pds does in CHECKCOMPAT.
        If Mid(vcphx, 7, 4) = "_X4_" Then
            BLTypeX = True
            BLMode = True
            BUFSIZE = Val("&h" & Right(vcphx, 4))
            ' maximum buffer is higher for X4_, but the page size is still 64 bytes for programming purposes
            If (BUFSIZE And &H3F) <> 0 Then
                comerr = True
                MsgBox("Bad buffer size - " & Str(BUFSIZE), MsgBoxStyle.Exclamation)
            End If
        ElseIf Mid(vcphx, 7, 3) = "HS4" Then
            BLTypeX = False
            BLMode = True
            BUFSIZE = 256
        End If

        If BLMode Then
            commsform.Labelbufsize.Text = "Target Buffer Size " & Str(BUFSIZE)
            commsform.Labelcomms.Text = "Bootloader is running"
            timerval = 10
            Call delay()
            Exit Sub
        End If

        vbs = "Can't start bootloader on target"
        MsgBox(vbs, MsgBoxStyle.Exclamation)
        comerr = True

    End Sub
    Private Sub AVPEN()

        'Takes the radio from bootload mode back to normal mode

        Dim vcomd, vcphx As String

        commsform.Labelcomms.Text = "Enabling main firmware on target"
        vcomd = ")B0"

        vcphx = cmndreply(vcomd)
        If vcphx <> "*" Then GoTo avpenerr

        vcomd = ")T00"
        ' The reply to the reset command is not checked.
        vcphx = cmndreply(vcomd)

        timerval = 30
        Call delay()

        commsform.Labelcomms.Text = "Main firmware enabled on target"
        Exit Sub

avpenerr:
        vcomd = "Can't enable main firmware on target"
        MsgBox(vcomd, MsgBoxStyle.Exclamation)
        comerr = True

    End Sub
    ''' <summary>
    ''' Fills PROGDAT with page MEMPAGE of the image. BLKMT stays 1 if no hex byte falls in the
    ''' page. The first byte that belongs to a later page is held in SIHADDR and IHDATA, with
    ''' PREFETCH = 1, for the next call.
    ''' </summary>
    Private Sub getpmblk()
        Dim PCNMT As Integer
        Dim STA As Integer
        Dim BOADR As Integer

        BLKMT = 1
        'find a full page of the new firmware for programming
        For PCNMT = 0 To BUFSIZE - 1
            ' 0xFF marks unprogrammed bytes, so a page with no hex data is skipped without any
            ' write.
            PROGDAT(PCNMT) = &HFF
        Next PCNMT

        ' Once the end record has been seen, every remaining page comes back blank.
        If IHEND = 1 Then GoTo LPCNTEND

        ' If we already have a record ready to go
        If PREFETCH <> 0 Then GoTo GPMBRET

GPMB:
        Call getnextih()
        If (GNIHSTAT = 1) Then
            IHEND = 1
            GoTo LPCNTEND
        ElseIf GNIHSTAT > 1 Then
            STA = GNIHSTAT ' Error
            GoTo GPMBERR
        End If

GPMBRET:

        ' Check this hex record is for this page
        If SIHADDR < MEMPAGE * BUFSIZE Then
            ' Records must arrive in ascending page order. A byte below the current page ends the
            ' download with error 3.
            STA = 3
            GoTo GPMBERR
        End If

        ' Record outside this page
        If SIHADDR >= MEMPAGE * BUFSIZE + BUFSIZE Then
            ' This byte is not consumed here. It is placed when its own page is built.
            PREFETCH = 1
            GoTo LPCNTEND
        End If

        ' Record inside this page - continue
        BOADR = SIHADDR - Int(SIHADDR / BUFSIZE) * BUFSIZE
        ' This is the offset inside the page. For example, SIHADDR 0x0345 with BUFSIZE 256 gives
        ' 0x45. A later byte at the same address overwrites an earlier one.
        PROGDAT(BOADR) = IHDATA

        ' We have now found something on this page
        BLKMT = 0

        PREFETCH = 0

        GoTo GPMB

LPCNTEND:
        STA = 0
        Exit Sub

GPMBERR:
        ERRSTRING = "GPMB ERROR " & Str(STA)
        Exit Sub

    End Sub
    Private Sub getnextih()

        ' number of bytes left in current hex file record (including checksum) is IHBCNT
        ' byte address of the data byte is in SIHADDR
        ' data byte is returned in IHDATA
        ' if a data byte is returned then GNIHSTAT=0
        ' if the end of file record is found then GNIHSTAT=1
        ' if checksum error or the file ends then GNIHSTAT=2
        Dim addr As String
        Dim IHTYPE As Integer
        Dim IHADDRHIGH As Integer
        Dim spec As String
        Dim IHADDRLOW As Integer

        ' Consecutive data bytes of one record get consecutive addresses. A new record overwrites
        ' SIHADDR from its header.
        SIHADDR = SIHADDR + 1

        If Not (IHBCNT = 0) Then GoTo GNIHSUB1

GNIH_LOOP:
        If EOF(2) Then GoTo LPCNTEOF
        spec = DECRYPT()
        If Not (spec = ":") Then GoTo GNIH_LOOP
        IHCSUM = 0

        spec = DECRYPT()
        addr = spec
        spec = DECRYPT()
        IHBCNT = Val("&H" & addr & spec)
        IHCSUM = IHCSUM + IHBCNT
        ' The count is one more than the record's data length, so the checksum byte is read last
        ' and is never returned as data.
        IHBCNT = IHBCNT + 1

        'FIND UPPER AND LOWER BYTES OF MEMORY ADDRESS
        spec = DECRYPT()
        addr = spec
        spec = DECRYPT()
        addr = addr & spec
        spec = DECRYPT()
        addr = addr & spec
        spec = DECRYPT()
        addr = addr & spec

        IHADDRHIGH = Val("&H" & Left(addr, 2))
        IHADDRLOW = Val("&H" & Right(addr, 2))
        IHCSUM = IHCSUM + IHADDRHIGH + IHADDRLOW
        ' IHPAGE selects a 64 KiB bank. For example, IHPAGE 0 with address bytes 03 and 45 gives
        ' SIHADDR 0x0345.
        SIHADDR = 65536 * IHPAGE + 256 * IHADDRHIGH + IHADDRLOW

        ' record type
        spec = DECRYPT()
        addr = spec
        spec = DECRYPT()

        IHTYPE = Val("&H" & addr & spec)
        IHCSUM = IHCSUM + IHTYPE
        If IHTYPE = 0 Then  'an ordinary address
            GoTo GNIHSUB1
        ElseIf IHTYPE = 1 Then 'end of file
            ' The end-of-file record returns status 1 without its checksum being read.
            GoTo LPCNTEND
        ElseIf IHTYPE = 2 Then 'page change
            spec = DECRYPT()
            ' Only the next single character is taken, as a decimal digit, and it is not added to
            ' IHCSUM. The rest of the record is skipped by the search for the next ':'.
            IHPAGE = Val(spec)
        End If
        ' Any other record type is skipped by scanning forward to the next ':'.
        GoTo GNIH_LOOP

GNIHSUB1:
        spec = DECRYPT()
        addr = spec
        spec = DECRYPT()
        IHDATA = Val("&H" & addr & spec)
        IHCSUM = IHCSUM + IHDATA
        IHBCNT = IHBCNT - 1
        If Not (IHBCNT = 0) Then
            GNIHSTAT = 0
            Exit Sub
        End If

        'Testing the checksum
        IHCSUM = IHCSUM And &HFF
        ' Every byte of the record, checksum included, must sum to 0 mod 256. For example,
        ' :01000000AA55 gives 01+00+00+00+AA+55 = 0x100.
        If IHCSUM = 0 Then GoTo GNIH_LOOP
        GoTo LPCNTEOF

LPCNTEND:
        GNIHSTAT = 1
        Exit Sub

LPCNTEOF:
        GNIHSTAT = 2
        Exit Sub

    End Sub
    ''' <summary>
    ''' Must run before the first DECRYPT of each pass through the file, together with LASTCHAR = 0.
    ''' </summary>
    Private Sub ENCRINI()
        RMDR0 = &H12 : RMDR1 = &H34
        RMDR2 = &H56 : RMDR3 = &H78
        RMDR4 = conBPOLY3
    End Sub
    ''' <summary>
    ''' Shifts the 8 bits of z, most significant first, into the 40-bit register RMDR0..RMDR4, with
    ''' RMDR0 at the top. Before each shift, if RMDR0 bit 7 is set, conBPOLY0..conBPOLY4 are
    ''' XORed into it. ENCRX is the resulting RMDR0.
    ''' </summary>
    Private Sub ENCRGEN(ByVal z As Integer)
        Dim N, Q As Integer
        Dim RTX As Integer
        N = z
        For Q = 1 To 8
            If (RMDR0 And &H80) = 0 Then GoTo ENCRBYPASS
            RMDR0 = (RMDR0 Xor conBPOLY0)
            RMDR1 = (RMDR1 Xor conBPOLY1)
            RMDR2 = (RMDR2 Xor conBPOLY2)
            RMDR3 = (RMDR3 Xor conBPOLY3)
            RMDR4 = (RMDR4 Xor conBPOLY4)
ENCRBYPASS:
            N = N * 2
            If N > &HFF Then RTX = 1 Else RTX = 0
            N = N And &HFF

            ' The carry runs from the bit shifted out of N through RMDR4 up to RMDR0, whose own
            ' carry is dropped. The order of these five steps must stay as it is.
            RMDR4 = RMDR4 * 2 + RTX
            If RMDR4 > &HFF Then RTX = 1 Else RTX = 0
            RMDR4 = RMDR4 And &HFF

            RMDR3 = RMDR3 * 2 + RTX
            If RMDR3 > &HFF Then RTX = 1 Else RTX = 0
            RMDR3 = RMDR3 And &HFF

            RMDR2 = RMDR2 * 2 + RTX
            If RMDR2 > &HFF Then RTX = 1 Else RTX = 0
            RMDR2 = RMDR2 And &HFF

            RMDR1 = RMDR1 * 2 + RTX
            If RMDR1 > &HFF Then RTX = 1 Else RTX = 0
            RMDR1 = RMDR1 And &HFF

            RMDR0 = RMDR0 * 2 + RTX
            If RMDR0 > &HFF Then RTX = 1 Else RTX = 0
            RMDR0 = RMDR0 And &HFF
        Next Q
        ENCRX = RMDR0
    End Sub

    ''' <summary>
    ''' Returns one character of the hex file. Plain files pass characters through unchanged.
    ''' Encrypted files are decoded in strict file order from the state set by ENCRINI, because each
    ''' key byte depends on the previous cipher byte.
    ''' </summary>
    Private Function DECRYPT() As Char
        'RETURNS DECRYPTED CHARECTER FROM HEX FILE IF ENCRYPTION PRESENT
        'CASE SENSITIVE SO LOWER CASE HEX LETTERS MUST BE CHANGED TO UPPER

        Dim ENCRCAR As String
        Dim ENCRHEX As Integer
        Dim SDEC As Integer
        Dim ENCRPHXI As String
        Dim ENCRPICA As String
        Dim CARA As Integer

        'If file not encrypted simply read the next character in
        If encrypted = 0 Then
            ENCRPICA = InputString(2, 1)
            If ENCRPICA = Chr(13) Then ihlinecnt = ihlinecnt + 1

            DECRYPT = ENCRPICA
            Exit Function

        End If


        ' The key for this character is derived from the previous cipher byte, so skipping or
        ' re-reading any character throws every later character out of step.
        SDEC = LASTCHAR
        ENCRGEN(SDEC)

        Do
            ENCRPHXI = ""


            Do
                ENCRCAR = InputString(2, 1)


                ' Only the characters 0-9 and A-F count as cipher digits. Any other character,
                ' including lower case letters, CR and LF, ends the current group.
                If ENCRCAR >= "0" AndAlso ENCRCAR <= "F" AndAlso (ENCRCAR <= "9" OrElse ENCRCAR >= "A") Then GoTo ENCRDY1
                If ENCRCAR = Chr(13) Then ihlinecnt = ihlinecnt + 1
                Exit Do

ENCRDY1:
                ENCRPHXI = ENCRPHXI & ENCRCAR
            Loop

            'Loop until at least 2 hex characters have been found
            If Len(ENCRPHXI) >= 2 Then Exit Do
        Loop

        ' A group of fewer than two digits is discarded, so each cipher byte must be two or more
        ' upper case hex digits followed by a non-hex separator. Four digits with no separator
        ' form one group.
        ENCRHEX = Val("&H" & ENCRPHXI)


        LASTCHAR = ENCRHEX

        'GET THE KEY VALUE FROM SEED AND DECRYPT THE CURRENT ENCRYPTION CHARECTER
        CARA = ENCRHEX Xor ENCRX

        DECRYPT = Chr(CARA)

    End Function

    ''' <summary>
    ''' Produces a 4-hex-digit check value over ROMDAT addresses STTCRC..ENDCRC. The bytes of each
    ''' 64-byte-aligned block are summed mod 256, and each sum is fed to crcgen as one byte. For
    ''' example, 0x1C..0x5F gives two sums: 0x1C..0x3F and 0x40..0x5F.
    ''' </summary>
    Private Sub mcrcgen(ByVal STTCRC As Integer, ByVal ENDCRC As Integer)

        Dim CRCDAT, CRCADDR As Integer

        ' resets the crc variables at the start of a BPOLY model crc pass only
        ' signature is a property of a non initialised 2 byte crc created in BPOLY mode

        'define start of checksum area - 1c is start of cfg data
        CRCBCNT = 0
        CRCS0 = 0 : CRCS1 = 0

        CRCDAT = 0
        CRCADDR = STTCRC
        Do

            ROM = Int(CRCADDR / &H100)
            ROW = Int((CRCADDR And &HFF) / &H10)
            COL = (CRCADDR And &HF)
            CRCDAT = CRCDAT + ROMDAT(ROM, ROW, COL)
            CRCDAT = CRCDAT And &HFF
            CRCADDR = CRCADDR + 1
            ' The end test comes before the block test, so a range ending on a 64-byte boundary
            ' feeds its last block only once, at BCRCEND.
            If CRCADDR > ENDCRC Then GoTo BCRCEND

            If (CRCADDR And &H3F) <> 0 Then GoTo BNTBLOCKEND
            'so after each block of 64 bytes
            'call the next crc block
            crcgen(CRCDAT)
            CRCDAT = 0


BNTBLOCKEND:
        Loop

        '...end of memory parts and start of checksum part of data used to develop crc
BCRCEND:
        crcgen(CRCDAT) 'developing crc from last and as yet unused data from firm
        ' The two zero bytes push the last real data through the register.
        CRCDAT = 0 : crcgen(CRCDAT) 'creating 2 byte check number out of crc
        CRCDAT = 0 : crcgen(CRCDAT)

        CRC = Hex(CRCS1)
        Do While Len(CRC) < 2
            CRC = "0" & CRC
        Loop

        ' The result is CRCS0 as the high byte followed by CRCS1 as the low byte, each padded to
        ' two digits, for example 0A05.
        CRC = Hex(CRCS0) & CRC
        Do While Len(CRC) < 4
            CRC = "0" & CRC
        Loop
    End Sub
    ''' <summary>
    ''' The first two bytes after a reset are only loaded into CRCS0 and CRCS1. Each later byte is
    ''' shifted in most significant bit first. CRCBCNT must be reset to 0 before each new check
    ''' value.
    ''' </summary>
    Private Sub crcgen(ByVal y As Integer)

        Dim CRCN As Integer
        Dim CRCQ As Integer

        If CRCBCNT < 2 Then
            CRCS0 = CRCS1
            CRCS1 = y
            GoTo CRCEND
        End If


        For CRCN = 1 To 8
            If (CRCS0 And &H80) = 0 Then GoTo CRCQUIT
            CRCS0 = (CRCS0 Xor conGPOLYH)
            CRCS1 = (CRCS1 Xor conGPOLYM)
            y = (y Xor conGPOLYL)
CRCQUIT:
            y = y * 2

            If ((y And &H100) > &H0) Then
                CRCQ = 1
            Else
                CRCQ = 0
            End If
            y = y And &HFF

            CRCS1 = CRCS1 * 2 + CRCQ

            If ((CRCS1 And &H100) > &H0) Then
                CRCQ = 1
            Else
                CRCQ = 0
            End If

            CRCS1 = CRCS1 And &HFF
            CRCS0 = (CRCS0 * 2 + CRCQ) And &HFF

        Next CRCN

CRCEND:
        CRCBCNT = CRCBCNT + 1

    End Sub
    ''' <summary>
    ''' Sums addresses 0x00..0x3F of ROMDAT mod 256 and feeds the sum to crcgen as one byte.
    ''' OFCRCINI must come first and OFCRCFIN last.
    ''' </summary>
    Private Sub OFCRCGEN()

        Dim CRCDAT, CRCADDR As Integer
        Dim CRCNYB As Integer

        CRCDAT = 0
        For CRCADDR = 0 To 3
            For CRCNYB = 0 To &HF
                'ie each byte of 64 bytes at a time
                CRCDAT = CRCDAT + ROMDAT(0, CRCADDR, CRCNYB)
                CRCDAT = CRCDAT And &HFF
            Next CRCNYB

        Next CRCADDR
        crcgen(CRCDAT) 'developing crc from last and as yet unused data from firm

    End Sub

    Private Sub OFCRCINI()

        'defines start of check sum area - 00 is start of rt data

        CRCBCNT = 0
        CRCS0 = 0 : CRCS1 = 0

    End Sub

    ''' <summary>
    ''' Appends two zero bytes and formats CRC in the same way as mcrcgen.
    ''' </summary>
    Private Sub OFCRCFIN()

        Dim CRCDAT As Integer

        CRCDAT = 0
        crcgen(CRCDAT)
        CRCDAT = 0 : crcgen(CRCDAT) 'creating 2 byte check number out of crc

        CRC = Hex(CRCS1)
        Do While Len(CRC) < 2
            CRC = "0" & CRC
        Loop

        CRC = Hex(CRCS0) & CRC
        Do While Len(CRC) < 4
            CRC = "0" & CRC
        Loop
    End Sub


    ''' <summary>
    ''' A timeout is reported only as an empty reply.
    ''' </summary>
    Public Function cmndreply(ByVal sttx As String) As String
        'sends a command and waits for the reply
        'returns the reply, predominantly a '*' or data if
        'appropriate, or an empty string if the device timed out

        sRXMSG = ""
        ' Earlier replies are cleared so a stale message cannot be taken as this reply.
        commsform.sSRXBUF = ""

        If Globals.USBCommsEnabled Then
            If USBComms.online Then
                USBComms.sendtxdat(sttx & vbCr)
            End If
        Else
            commsform.sendtxdat(sttx & vbCr)
        End If

        'now await a response
        timerval = 30
        If Not (longtime = 0) Then
            timerval = longtime
        End If
        ' longtime applies to one command only.
        longtime = 0

        'loop until sRXMSG <> "" or timerval = 0
        Do
            Application.DoEvents()
            If Not (sRXMSG = "") Then Exit Do
            If timerval = 0 Then
                'timed out
                sRXMSG = ""
                Exit Do
            End If
        Loop

        commstext(sttx, sRXMSG)
        cmndreply = sRXMSG

    End Function

    Private Sub commstext(ByVal sttx As String, ByVal strx As String)
        'adds sttx, and strx to the memo box in the commsform window
        commsform.Text1.Text = Left(sttx, 30) & vbCrLf & Left(strx, 30)
        commsform.Text1.SelectionStart = 0
        commsform.Text1.SelectionLength = 0
    End Sub

    ''' <summary>
    ''' Something outside this loop must count timerval down to 0, or the loop never ends.
    ''' </summary>
    Public Sub delay()
        'waits until timerval has been counted down to 0

        Do Until timerval = 0
            Application.DoEvents()
        Loop
    End Sub

End Module
