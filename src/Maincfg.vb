'**********************************************************************
'                     Main Configuration Edit Menu
'**********************************************************************
Friend Class Maincfg

    Private x As String     'initial part of output message string
    Private XX As Integer
    Private N As Integer
    Private C1 As Integer
    Private C2 As Integer
    Private minpow As Single
    Private maxpow As Single
    Private initcomplete As Integer
    Private discard As Integer
    Private savedpsvon As Integer
    Private savedlcktim As Integer

    '**************************************************************
    '               Create form and load variables 
    '**************************************************************
    Private Sub Maincfg_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' The icon is loaded from a resource embedded next to this type. If that resource is
        ' missing, the form fails to load.
        Me.Icon = New System.Drawing.Icon(Me.GetType(), "Selrovo.ico")

        ' The settings are saved before any control can change them, so Cancel can bring them back
        ' through loadgtvs.
        savegtvs()
        ' slayer goes up here and down on both OK and Cancel, so every way of closing the form
        ' must lower it once.
        slayer = slayer + 1
        initcontrols()
        initform()

    End Sub

    '********************************************************
    '                     Cancel Button
    '********************************************************
    Private Sub CmndCANCEL_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmndCANCEL.Click

        ' When checkvars returns True the cancel is abandoned before slayer or any setting is
        ' touched, and the form stays open.
        If checkvars() Then Exit Sub
        slayer = slayer - 1
        loadgtvs()
        ' Close validates every child control (Mono); with initcomplete at 0 no handler stores
        ' its box over the restored values.
        initcomplete = 0
        Me.Close()  'exit main menu

    End Sub

    '****************************************************
    '                     OK Button
    '****************************************************

    Private Sub CmndOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmndOK.Click
        ' OK keeps the globals exactly as the handlers left them. There is nothing to write back.
        slayer = slayer - 1
        Me.Close()  'exit main menu

    End Sub
    '****************************************************
    '              Commandchans button
    '****************************************************
    Private Sub Commandchans_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Commandchans.Click

        System.Windows.Forms.Application.DoEvents()
        ' Disposing the default instance after the dialog closes means the next click shows a
        ' newly created Chanform.
        Chanform.ShowDialog(Me)
        Chanform.Dispose()

    End Sub
    '************************************************************
    '                     DTR enable check event
    '************************************************************
    Private Sub Checkdtrsden_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Checkdtrsden.CheckStateChanged

        ' CheckState is stored as an Integer, so an unchecked box stores 0 and a checked box
        ' stores 1.
        gtvSDEN = Checkdtrsden.CheckState  'set dtr power off variable to check status

    End Sub

    '************************************************************
    '                 TX saving power enable check event
    '************************************************************
    Private Sub Checktxsden_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Checktxsden.CheckStateChanged

        gtvTXSDEN = Checktxsden.CheckState  'set tx saving variable to check status

    End Sub

    '************************************************************
    '                   Flat audio response check event
    '************************************************************
    Private Sub optionflat_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Optionflat.CheckedChanged

        ' CheckedChanged fires for both buttons in the pair. Acting only on the button that became
        ' checked keeps the unchecked one from overwriting gtvEMPEN.
        If eventSender.Checked Then

            If Optionflat.Checked = True Then
                gtvEMPEN = 0   'set preemphasis off
            Else
                gtvEMPEN = 1
            End If
        End If

    End Sub

    '*************************************************************
    '                   Preemphasis response check event
    '*************************************************************
    Private Sub optiondemp_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Optiondemp.CheckedChanged

        If eventSender.Checked Then

            If Optiondemp.Checked = True Then
                gtvEMPEN = 1    'set preemphasis on
            Else
                gtvEMPEN = 0
            End If

        End If

    End Sub

    '*************************************************************
    '                    Audio muting check event
    '*************************************************************
    Private Sub Checkmuteen_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Checkmuteen.CheckStateChanged

        ' Any state other than Unchecked counts as on.
        If Checkmuteen.CheckState = CheckState.Unchecked Then
            gtvMUTEEN = 0
        Else
            gtvMUTEEN = 1
        End If

    End Sub

    '*************************************************************
    '                   CHECKTXUNMUT CHANGE
    '*************************************************************
    Private Sub CheckTxUnMut_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckTxUnMut.CheckedChanged
        If CheckTxUnMut.CheckState = CheckState.Unchecked Then
            gtvTXUNMUT = 0
        Else
            gtvTXUNMUT = 1
        End If
    End Sub
    '************************************************************
    '                   Channel switch override event
    '************************************************************
    Private Sub Combocsovr_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combocsovr.SelectedIndexChanged

        ' There is no initcomplete guard. The assignment in initform raises this event, but it
        ' only writes back the value that is already there.
        gtvCSOVR = Combocsovr.SelectedIndex

    End Sub

    '*************************************************************
    '                   Lockout timer mode event
    '*************************************************************
    Private Sub Combolcktmode_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combolcktmode.SelectedIndexChanged

        ' The list order fixes the stored value: 0 is Resettable and 1 is Accumulative.
        gtvLCKACCUM = Combolcktmode.SelectedIndex

    End Sub

    '*************************************************************
    '                   RX start frequency event
    '*************************************************************

    Private Sub textrxsttf_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Textrxsttf.Leave
        If initcomplete = 0 Then Exit Sub
        rxsttfserv()
    End Sub
    Private Sub textrxsttf_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Textrxsttf.KeyPress

        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        ' Clearing initcomplete before moving focus to OK makes the Leave event raised by that
        ' focus change return at once. The entry is then checked once, by the call below, and not
        ' a second time by textrxsttf_Leave.
        If initcomplete = 0 Then GoTo EventExitSub
        If KeyAscii = 13 Then
            initcomplete = 0
            CmndOK.Focus()
            rxsttfserv()
            initcomplete = 1
        End If

EventExitSub:
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

    End Sub
    '******************************************************
    '               RX start frequency service
    '******************************************************
    Private Sub rxsttfserv()

        ' The MHz text becomes Hz in an Integer, so "456.025" gives 456025000. Val gives 0 for
        ' text that is not a number, and checksttf then judges that 0 like any other value. An
        ' entry beyond what an Integer holds is taken as its nearest limit, which checksttf rejects.
        XX = Math.Max(Math.Min(Val(Textrxsttf.Text) * 1000000, Integer.MaxValue), Integer.MinValue)
        If checksttf() Then
            ' On rejection the box is reset to the range minimum, not to the previous entry, and
            ' gtvRXOFFSET keeps its old value. Focus returns here, so the next Leave checks the
            ' reset text.
            Textrxsttf.Text = Format(gRXFREQMIN / 1000000, "###.#####0")
            Textrxsttf.Focus()
            Exit Sub
        End If
        gtvRXOFFSET = XX
        ' "###.#####0" always shows six decimals, so 456025000 is shown as "456.025000".
        Textrxsttf.Text = Format(XX / 1000000, "###.#####0")

    End Sub
    '*************************************************************
    '                   TX start frequency event
    '*************************************************************
    Private Sub texttxsttf_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Texttxsttf.Leave
        If initcomplete = 0 Then Exit Sub
        txsttfserv()
    End Sub
    Private Sub texttxsttf_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Texttxsttf.KeyPress

        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        If initcomplete = 0 Then GoTo EventExitSub
        If KeyAscii = 13 Then
            ' Same as the RX box: with the flag cleared, the Leave raised by moving focus to OK
            ' does not run txsttfserv a second time.
            initcomplete = 0
            CmndOK.Focus()
            txsttfserv()
            initcomplete = 1
        End If

EventExitSub:
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If


    End Sub
    '**********************************************
    '           TX start frequency service
    '**********************************************
    Private Sub txsttfserv()

        XX = Math.Max(Math.Min(Val(Texttxsttf.Text) * 1000000, Integer.MaxValue), Integer.MinValue)
        If checksttf() Then
            ' A rejected TX entry is also reset to gRXFREQMIN, as the RX box is, and gtvTXOFFSET
            ' keeps its old value.
            Texttxsttf.Text = Format(gRXFREQMIN / 1000000, "###.#####0")
            Texttxsttf.Focus()
            Exit Sub
        End If
        gtvTXOFFSET = XX
        Texttxsttf.Text = Format(XX / 1000000, "###.#####0")


    End Sub
    '************************************************
    '        Check start frequencies within range
    '            and multiple of channel spacing 
    '************************************************
    Private Function checksttf() As Boolean

        ' The result is True when the entry is rejected. The message has already been shown by the
        ' time the caller sees True.
        checksttf = False

        ' Both the RX and the TX start are checked against the whole span, from gRXFREQMIN to
        ' gTXFREQMAX.
        If XX >= gRXFREQMIN And XX <= gTXFREQMAX Then
            'frequency within range so far so good
        Else
            'looks like frequency out of range
            x = "Start frequency is outside selected frequency range"
            discard = MsgBox(x, MsgBoxStyle.Exclamation)
            Return True
        End If

        'check frequency is multiple of channel increment
        N = 6250
        ' Only index 1 changes the step to 5000. Every other gtvCHANSPAC value keeps 6250 before
        ' the gREFMUL scaling.
        If gtvCHANSPAC = 1 Then N = 5000
        N = N * gREFMUL
        ' With gREFMUL = 2 the step is 12500, and 456025000 / 12500 = 36482 exactly, so that entry
        ' is accepted.
        If XX / N = Int(XX / N) Then
            'start frequency is a multiple of the channel increment
        Else
            'start frequency is NOT a multiple of the channel increment
            x = "Start frequency must be a multiple of "
            x = x & Str(N) & "Hz for current channel increment selection"
            discard = MsgBox(x, MsgBoxStyle.Exclamation)
            Return True
        End If

    End Function
    '*****************************************************************
    '               Auto power save enable check event
    '*****************************************************************
    Private Sub Checkpsave_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Checkpsave.CheckStateChanged

        If initcomplete = 0 Then Exit Sub

        If Checkpsave.CheckState <> CheckState.Checked Then
            savedpsvon = gtvPSVONTIM
            gtvPSVONTIM = 0
            ' initform sets Checkpsave.CheckState and other controls while initcomplete is 0. That
            ' keeps this handler and the combo handlers from running again while the form is
            ' refilled.
            initform()
            Exit Sub
        End If

        ' Re-checking brings back the value saved when the box was last unchecked. If nothing was
        ' saved, it uses 1, the first list entry.
        If savedpsvon = 0 Then savedpsvon = 1
        gtvPSVONTIM = savedpsvon
        initform()

    End Sub


    '*************************************************************
    '              Lockout time enable check event
    '*************************************************************
    Private Sub Checklcktim_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Checklcktim.CheckStateChanged

        If initcomplete = 0 Then Exit Sub

        If Checklcktim.CheckState <> CheckState.Checked Then
            savedlcktim = gtvLCKTIM
            gtvLCKTIM = 0
            initform()
            Exit Sub
        End If

        ' This follows the power save pattern. A saved value of 0 falls back to 1, the first entry
        ' of the 1 to 255 list.
        If savedlcktim = 0 Then savedlcktim = 1
        gtvLCKTIM = savedlcktim
        initform()

    End Sub

    '--------------------------------------------------------------
    '                   MAIN Frame7 EVENTS
    '--------------------------------------------------------------
    '*************************************************************
    '                   Select operational mode
    '*************************************************************
    Private Sub Comboopmode_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Comboopmode.SelectedIndexChanged

        If initcomplete = 0 Then Exit Sub

        UPDATEOPMODE()
        initform()

    End Sub

    '*************************************************************
    '               Select channel increment resolution
    '*************************************************************
    Private Sub Combochanspac_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combochanspac.SelectedIndexChanged
        'Resetting channel spacing may lead to inconsistency with channel
        'centre frequencies and a reset to both channel spacing and channel 
        'frequencies is required. This will warn user and if response is OK
        'will proceed with reset. If response is cancel then the combobox
        'will be reset to original value. The warning is only given
        'in discrete channel operating mode
        'RESET CHANNEL SPACING

        If initcomplete = 0 Then Exit Sub

        If Combochanspac.SelectedIndex <> gtvCHANSPAC And gtvCHINCEN = 0 Then
            x = "Warning - changing channel resolution will cause "
            x = x & "channel frequencies to be erased."
            discard = MsgBox(x, MsgBoxStyle.OkCancel)
            If discard <> vbOK Then
                ' Resetting the index re-enters this handler with an index equal to gtvCHANSPAC,
                ' which does nothing. The prompt appears only in discrete mode, but channel data
                ' is cleared on any change.
                Combochanspac.SelectedIndex = gtvCHANSPAC
                Exit Sub
            End If
        End If

        If Combochanspac.SelectedIndex <> gtvCHANSPAC Then
            Array.Clear(gtvCHANDAT, 0, gtvCHANDAT.Length)
            gtvCHANSPAC = Combochanspac.SelectedIndex
        End If

    End Sub

    '*************************************************************
    '               Select semiduplex operating mode
    '*************************************************************
    Private Sub Combosemidup_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combosemidup.SelectedIndexChanged

        If initcomplete = 0 Then Exit Sub

        ' Index 0 is Full/Semi duplex and 1 is Simplex. initform is re-run because CheckTxUnMut is
        ' shown only when gtvSEMIDUP is 0.
        gtvSEMIDUP = Combosemidup.SelectedIndex
        initform()

    End Sub
    '******************************************************************
    '                Select channel selection mode
    '******************************************************************
    Private Sub Combochincen_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combochincen.SelectedIndexChanged
        'Incremental channels have a channel frequency offset.
        'When switching from discrete to incremental selection 
        'it is necessary to reset the channel frequencies. 
        'if switching from incremental to discrete the channel
        'data will be erased since for incremental operation,
        'the contents of channel zero will be copied to all the
        'other channels when exiting the channel setup menu

        If initcomplete = 0 Then Exit Sub

        ' Only a switch from discrete to incremental asks first. A switch from incremental to
        ' discrete erases the channel data without a prompt.
        If Combochincen.SelectedIndex = 1 And gtvCHINCEN = 0 Then
            x = "Warning - changing selection mode will cause "
            x = x & "channel frequencies to be erased."
            discard = MsgBox(x, MsgBoxStyle.OkCancel)
            If discard <> vbOK Then
                ' Resetting the index raises this event again. The index now equals gtvCHINCEN, so
                ' both tests fail and nothing more happens.
                Combochincen.SelectedIndex = gtvCHINCEN
                Exit Sub
            End If
        End If

        If Combochincen.SelectedIndex <> gtvCHINCEN Then
            Array.Clear(gtvCHANDAT, 0, gtvCHANDAT.Length)
            gtvCHINCEN = Combochincen.SelectedIndex
            ' The spacing list has a different number of entries in each mode, so the index is
            ' reset to 0. Setting the global before chanspaccombold means its final SelectedIndex
            ' assignment matches gtvCHANSPAC, so the spacing handler sees no change, asks nothing
            ' and erases nothing.
            gtvCHANSPAC = 0
            chanspaccombold()
            initform()
        End If

    End Sub

    '******************************************************************
    '               Select uppermost channel
    '******************************************************************
    Private Sub Combotopchan_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combotopchan.SelectedIndexChanged

        If initcomplete = 0 Then Exit Sub

        ' List position i stands for channel i + 2, giving a range of 2 to 80. initform applies
        ' the reverse offset.
        gtvTOPCHAN = Combotopchan.SelectedIndex + 2

    End Sub
    '******************************************************************
    '               Select frequency range
    '******************************************************************
    Private Sub combofrange_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combofrange.SelectedIndexChanged
        'When switching from one frequency range to an other, 
        'it is necessary to reset the channel frequencies. Also
        'the lower starting frequency is used for the other
        'starting frequency
        If initcomplete = 0 Then Exit Sub
        If Combofrange.SelectedIndex = gVIEWORDER Then Exit Sub 'no change of range

        'Check is previous values of frequency range need erasing
        If gtvCHINCEN = 0 Then
            x = "Warning - changing frequency range will cause "
            x = x & "channel frequencies to be erased."
            discard = MsgBox(x, MsgBoxStyle.OkCancel)
            If discard <> vbOK Then
                ' Putting the index back re-enters this handler, which stops at the no-change test
                ' above, so nothing is erased.
                Combofrange.SelectedIndex = gVIEWORDER
                Exit Sub
            End If
        End If

        'Erase previous frequency range values and 
        'set the band number for the frequency range
        'selected by the user, then get the frequency
        'range limit variables gRXFREQMIN and gTXFREQMAX
        'ERASE PREVIOUS VALUES AND SET FREQUENCY RANGE

        Array.Clear(gtvCHANDAT, 0, gtvCHANDAT.Length)         'Erase previous frequency values
        N = 0                           'initialise counter

        ' This finds the gBANDDAT entry, 0 to 11, whose view order equals the chosen list
        ' position. If no entry matches, the loop ends with N = 12 and gtvBANDNO is left
        ' unchanged.
        Do
            'set bandnumber varable equal to band array counter value
            'corresponding to selected frequency range
            If gBANDDAT(N).gsVIEWORDER = Combofrange.SelectedIndex Then
                gtvBANDNO = N                   'set gtvBANDNO variable (frequency range)
                Exit Do
            Else
                N = N + 1
            End If

        Loop Until N > conTOPBAND

        ' This must run before the start frequencies below are set, because they are taken from
        ' gRXFREQMIN and gTXFREQMAX.
        getflim()   'get frequency range lower and upper frequency limits

        'Force a dual band (discrete channel) handset to operation with the
        'maximum channel number and set the channel spacing and
        'duplex setting to that employed by the band concerned
        'CASE BANDEN > 1 LOOP
        If gBANDEN > 1 Then  'Handset operation
            gtvTOPCHAN = gBANDEN
            gtvCHINCEN = 1
        End If

        'Force rx and tx frequencies to range minimum and to
        'coincide with channel spacing for all radios
        'FORCE COMMON FREQ RANGE MIN AND MAX

        gtvCHANSPAC = gCHANSPAC                   'set channel increment
        gtvSEMIDUP = gSEMIDUP                     'set duplex operation

        If gBANDEN > 1 Then  'Handset operation
            gtvRXOFFSET = gRXFREQMIN
            gtvTXOFFSET = gTXFREQMAX
        Else  'Single band operation
            gtvRXOFFSET = gRXFREQMIN            'set rx start frequency
            gtvTXOFFSET = gRXFREQMIN            'set tx start frequency

        End If

        ' This runs after gtvCHINCEN and gtvCHANSPAC are final, because the list contents depend
        ' on gtvCHINCEN and the selection on gtvCHANSPAC.
        chanspaccombold()   'redefine channel spacing options

        warnpow()       'warn if tx power > band maximum limit

        initform()

    End Sub
    '*******************************************************************
    '             Select operating mode (tx through tox or ptt)
    '*******************************************************************
    Private Sub comboptttox_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Comboptttox.SelectedIndexChanged

        If initcomplete = 0 Then Exit Sub

        UPDATEOPMODE()
        initform()

    End Sub

    '*******************************************************************
    '                   Validate tx power entry
    '*******************************************************************
    Private Sub combotxpwr_validate(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combotxpwr.Validating

        If initcomplete = 0 Then Exit Sub

        ' Val of text that is not a number gives 0, which is below every minimum, so it is
        ' rejected like any other out-of-range value.
        If checkpow(Val(Combotxpwr.Text)) Then
            x = "Power value is out of range"
            discard = MsgBox(x, MsgBoxStyle.Exclamation)
            Combotxpwr.Text = Str(minpow)
            Combotxpwr.Focus()
            Exit Sub
        End If

        ' The value is converted from Watts to mW, so "2.5" is stored as 2500.
        gtvTXPOWER = Val(Combotxpwr.Text) * 1000   'tx power in mW
        warnpow()       'warn if tx power > band maximum limit

    End Sub

    '*******************************************************************************
    '                       Select power range
    '*******************************************************************************
    Private Sub comboprange_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Comboprange.SelectedIndexChanged

        'Four power ranges are provided
        'range 1 = 0.01 to 0.75 Watts
        'range 2 = 0.1 to 5.0 Watts
        'range 3 = 0.5 to 10.0 Watts
        'range 4 = 5 to 25 Watts using the power amplifier
        If initcomplete = 0 Then Exit Sub

        'Get tx power range
        XX = Comboprange.SelectedIndex  'tx power range, 3 = 5 to 25W
        gtvHPWR = 0                     'select range 1 or 2
        gtvRFPAEN = 0                   'select range 4 (power amplifier)
        gtvPA10 = 0                     'select range 3
        If XX = 1 Then gtvHPWR = 1
        If XX = 2 Then gtvPA10 = 1
        If XX = 3 Then gtvRFPAEN = 1

        ' The list is rebuilt before checkpow, which refreshes minpow and maxpow for the new
        ' range. Those values are then used for the reset below.
        txpwrcombold()  'set txpower combo range

        'Check that power value is within the power range limits.
        'If the power value is outside the new range then it
        'must be modified, otherwise it is left unchanged
        'CHECK TX POWER WITH SELECTED RANGE

        If checkpow(Val(Combotxpwr.Text)) Then
            'tx power is outside the range so it is set to the
            'minimum of the new range, which checkpow has
            'stored in minpow
            x = "TX Power value will be changed to fit range"
            discard = MsgBox(x, MsgBoxStyle.Information)
            Combotxpwr.Text = Str(minpow)
            Combotxpwr.Focus()  'Focus on text box
        End If


    End Sub

    '*******************************************************
    '           Txpwr combobox index choices
    '********************************************************
    Private Sub txpwrcombold()

        'Set transmit power combolist selection correspondng to currently
        'selected transmit power range, to the available selection options


        x = Combotxpwr.Text
        Combotxpwr.Items.Clear()

        ' In each list the first and last entries equal checkpow's minpow and maxpow for the same
        ' flags. For gtvHPWR that is 0.1 and 5.0.
        If gtvRFPAEN <> 0 Then
            Combotxpwr.Items.Insert(0, "5")
            Combotxpwr.Items.Insert(1, "10")
            Combotxpwr.Items.Insert(2, "15")
            Combotxpwr.Items.Insert(3, "20")
            Combotxpwr.Items.Insert(4, "25")
            GoTo txpower
        End If

        If gtvPA10 <> 0 Then
            Combotxpwr.Items.Insert(0, "0.5")
            Combotxpwr.Items.Insert(1, "1.0")
            Combotxpwr.Items.Insert(2, "2.0")
            Combotxpwr.Items.Insert(3, "5.0")
            Combotxpwr.Items.Insert(4, "10.0")
            GoTo txpower
        End If

        'tx power passed through hardware power control circuit
        If gtvHPWR <> 0 Then
            Combotxpwr.Items.Insert(0, "0.1")
            Combotxpwr.Items.Insert(1, "0.2")
            Combotxpwr.Items.Insert(2, "0.5")
            Combotxpwr.Items.Insert(3, "1.0")
            Combotxpwr.Items.Insert(4, "2.0")
            Combotxpwr.Items.Insert(5, "3.0")
            Combotxpwr.Items.Insert(6, "4.0")
            Combotxpwr.Items.Insert(7, "5.0")
        Else  'tx to audio modem interface
            Combotxpwr.Items.Insert(0, "0.01")
            Combotxpwr.Items.Insert(1, "0.02")
            Combotxpwr.Items.Insert(2, "0.05")
            Combotxpwr.Items.Insert(3, "0.1")
            Combotxpwr.Items.Insert(4, "0.2")
            Combotxpwr.Items.Insert(5, "0.5")
            If gDEVTYPE = -1 Or gDEVTYPE = -1 Then
                Combotxpwr.Items.Insert(6, "1.0")
            Else
                Combotxpwr.Items.Insert(6, "0.75")
            End If
        End If


txpower:  'combobox set
        Combotxpwr.Text = x

    End Sub

    '*******************************************************
    '               Channel spacing combo box
    '*******************************************************
    Private Sub chanspaccombold()

        'THIS SUB SETS THE CHANNEL FREQUENCY SPACING AND FREQUENCY
        'INCREMENT LABELS TO THE CORRECT VALUES ACCORDING TO OPERATING MODE. 
        '12.5kHz are possible with PCBASS but not with PCBASSP due to its
        'comparator input requirement for the single Colpitts oscillator,
        'that is B THE DEVICE CODE MUST BE SET TO PCBASS IF 12,5kHz CHANNEL
        '                       SPACING IS REQUIRED

        Combochanspac.Items.Clear()

        If gtvCHINCEN <> 0 Then 'incremental channels
            Combochanspac.Items.Insert(0, "12.5kHz")
            Combochanspac.Items.Insert(1, "20.0kHz")
            Combochanspac.Items.Insert(2, "25.0kHz")
            titlechanspac.Text = "Channel Increment"
        Else 'discrete channels
            ' The discrete labels match checksttf's step: 6250 or 5000 Hz times gREFMUL. The
            ' second pair of labels matches only when gREFMUL is 2.
            If gREFMUL = 1 Then
                Combochanspac.Items.Insert(0, "6.25kHz")
                Combochanspac.Items.Insert(1, "5.00kHz")
            Else
                Combochanspac.Items.Insert(0, "12.5kHz")
                Combochanspac.Items.Insert(1, "10.00kHz")
            End If
            titlechanspac.Text = "Frequency resolution"
        End If

        ' gtvCHANSPAC must be a valid index of the list just built: 0 to 2 for incremental, 0 to 1
        ' for discrete. Any other value makes the ComboBox throw.
        Combochanspac.SelectedIndex = gtvCHANSPAC

    End Sub

    '******************************************************
    '               Initialise controls
    '******************************************************
    Private Sub initcontrols()

        initcomplete = 0        'flag initialisation in process

        'init radio mode combo
        Combosemidup.Items.Clear()
        Combosemidup.Items.Insert(0, "Full/Semi duplex")
        Combosemidup.Items.Insert(1, "Simplex")

        'init channel spacing combo
        chanspaccombold()

        ' init channel increment selection combo
        Combochincen.Items.Clear()
        Combochincen.Items.Insert(0, "Discrete")
        Combochincen.Items.Insert(1, "Incremental")

        'init frequency range combo
        '(before initform() is called)
        Combofrange.Items.Clear()
        ' Twelve placeholders are added first so that entries can be written by view order in any
        ' sequence. A position that no gBANDDAT entry claims keeps the text "invalid". Each
        ' gsVIEWORDER must lie between 0 and 11.
        N = 0
        Do
            Combofrange.Items.Add("invalid")
            N = N + 1
        Loop Until N > conTOPBAND
        N = 0                           'initialise counter
        Do
            x = gBANDDAT(N).gsBANDTTL
            XX = gBANDDAT(N).gsVIEWORDER
            Combofrange.Items(XX) = x
            N = N + 1
        Loop Until N > conTOPBAND

        'init top channel combo
        Combotopchan.Items.Clear()
        For N = 2 To conMAXICHAN
            x = Str(N)
            ' Str puts a leading space before positive numbers, so it is stripped. Item i holds
            ' channel i + 2.
            If Strings.Left(x, 1) = " " Then x = Strings.Right(x, Len(x) - 1)
            Combotopchan.Items.Insert(N - 2, x)
        Next

        'init operating mode combo
        Comboopmode.Items.Clear()
        Comboopmode.Items.Insert(0, "internal modem")
        Comboopmode.Items.Insert(1, "external modem")
        Comboopmode.Items.Insert(2, "switchable int/ext modem")

        'init switched tx operating mode
        Comboptttox.Items.Clear()
        Comboptttox.Items.Insert(0, "Ext TX on hardware PTT")
        Comboptttox.Items.Insert(1, "Ext TX on audio TOX")

        'init tx power settings
        txpwrcombold()  'init power combo list
        ' This converts mW back to Watts text. Str adds a leading space for positive numbers, and
        ' VB drops the leading zero: 500 becomes " .5", then ".5", then "0.5".
        x = Str(gtvTXPOWER / 1000)
        x = Strings.Right(x, Len(x) - 1)
        If Strings.Left(x, 1) = "." Then x = "0" & x
        Combotxpwr.Text = x

        ' init power range combo
        Comboprange.Items.Clear()
        If gDEVTYPE = -1 Or gDEVTYPE = -1 Then
            Comboprange.Items.Insert(0, "0.01-1.0W")
        Else
            Comboprange.Items.Insert(0, "0.01-0.75W")
        End If
        Comboprange.Items.Insert(1, "0.1-5.0W")
        Comboprange.Items.Insert(2, "0.5-10.0W")
        Comboprange.Items.Insert(3, "5-25W (P.A.)")
        ' Setting this index while initcomplete is 0 means comboprange does not rewrite the power
        ' flags.
        XX = 0                      'flag a range
        If gtvHPWR <> 0 Then XX = 1
        If gtvPA10 <> 0 Then XX = 2
        If gtvRFPAEN <> 0 Then XX = 3
        Comboprange.SelectedIndex = XX

        ' The power range can be changed only under the factory profile.
        If gPROFILE <> conPROFFACT Then Comboprange.Enabled = False

        'init power saving controls
        For N = 1 To 255
            ' Position i shows (i + 1) × 0.25. gtvPSVONTIM stores i + 1, so a stored 4 is shown as
            ' "1.00".
            Combopsvon.Items.Add(Format(N * 0.25, "##.#0"))
        Next
        For N = 5 To 255
            ' Position i shows (i + 5) × 10. gtvPSVOFFTIM stores i + 5, so a stored 5 is shown as
            ' "50".
            Combopsvoff.Items.Add(Format(N * 10, "###0"))
        Next
        For N = 0 To 255
            Combopsvres.Items.Add(Format(N, "##0"))
        Next

        'init lockout timer controls
        For N = 1 To 255
            Combolcktim.Items.Add(Format(N, "##0"))
        Next
        ' Both saved values start at 0, so re-checking a box that was unchecked on load gives 1.
        savedpsvon = 0     'init saved power save timer value
        savedlcktim = 0     'init saved lockout timer value

        'init channel switch override combo
        Combocsovr.Items.Clear()
        ' Index 0 is "Override off". Inserting channel N at index N keeps the list index equal to
        ' the channel number, and gtvCSOVR stores that index.
        Combocsovr.Items.Add("Override off")
        For N = 1 To conMAXICHAN
            x = Str(N)
            If Strings.Left(x, 1) = " " Then x = Strings.Right(x, Len(x) - 1)
            Combocsovr.Items.Insert(N, x)
        Next
        'init lcktmode combo selection list
        Combolcktmode.Items.Clear()
        Combolcktmode.Items.Add("Resettable")
        Combolcktmode.Items.Add("Accumulative")

        initcomplete = 1        'mark initialisation process complete

    End Sub
    '*******************************************************************************
    '                             Initialise form
    '*******************************************************************************
    Private Sub initform()
        'CALLED BY FREQUENCY RANGE SELECT, TOP CHANNEL SELECT
        'POWER SAVE OFF TIMER, POWER SAVE TIMER MODE, 
        'COOLING PATH IN AATB MODE, ENABLE SEMI DUPLEX CHECKBOX,
        'CHANNEL INCREMENT MODE,  LOCKOUT TIMER ENABLED CHECKBOX,
        'AUTO POWER SAVE ENABLED CHECKBOX 


        initcomplete = 0

        'set control visibility and initialise power save section
        'SET POWER SAVE VISIBILITY AND INITIALISE

        If gDEVTYPE = -1 Then  'no powersave section for A4P+
            Framepsave.Visible = False
        Else
            Framepsave.Visible = True
            Framepsave.Enabled = True  'controls enabled 

            'Power save is not implemented with SCS coding protocol modem
            If gtvIFPRTCL = conBCASTRPT Then
                ' This changes the global itself. OK keeps the zero, and Cancel restores the value
                ' saved on load.
                gtvPSVONTIM = 0
                Framepsave.Enabled = False
            End If

            'init TX saving enable check box
            Checktxsden.CheckState = gtvTXSDEN

            If gDEVTYPE = -1 Or gDEVTYPE = -1 Then
                Checktxsden.Visible = True
            Else
                Checktxsden.Visible = False
            End If

            'init dtr enable check box
            Checkdtrsden.CheckState = gtvSDEN

            'init power save on timer
            XX = gtvPSVONTIM
            ' The value is clamped so the index stays within 0 to 254. A stored 0, meaning off,
            ' selects the first entry, and the combo is then disabled.
            If XX < 1 Then XX = 1
            If XX > 255 Then XX = 255
            Combopsvon.SelectedIndex = XX - 1
            If gtvPSVONTIM <> 0 Then
                Combopsvon.Enabled = True
                Checkpsave.CheckState = CheckState.Checked
            Else
                Combopsvon.Enabled = False
                Checkpsave.CheckState = CheckState.Unchecked
                Combopsvon.Text = "0"
            End If

            'init power save off timer
            XX = gtvPSVOFFTIM               'power save off time
            If XX < 5 Then XX = 5           'set range min and max
            If XX > 255 Then XX = 255       'check value within range
            Combopsvoff.SelectedIndex = XX - 5  'set power save off time
            If gtvPSVONTIM <> 0 Then
                Combopsvoff.Enabled = True
            Else
                Combopsvoff.Enabled = False
            End If

            'init power save resume time
            XX = gtvPSVRESTIM
            If XX < 0 Then XX = 0           'set range min and max
            If XX > 255 Then XX = 255       'check value within range
            Combopsvres.SelectedIndex = XX
            If gtvPSVONTIM <> 0 Then
                Combopsvres.Enabled = True
            Else
                Combopsvres.Enabled = False
            End If

            'If operating mode switchable or full manual or
            'AATB save off and resume times are fixed. Have placed
            'this block after initialisation of power save controls
            'so that power save values set off only when operating
            'manually is implemented
            N = 0   'default to not fixed
            ' N = 1 shows the off and resume combos. Otherwise they are hidden and Labelpsav is
            ' shown in their place.
            If gtvOPMODE = conXAUDPTT Then N = 1
            If gtvOPMODE = conXAUDTOX Then N = 1
            If gtvIFPRTCL = conIFPNONE Then N = 1
            If N = 0 Then
                Combopsvoff.Visible = False
                Combopsvres.Visible = False
                Labelpsav.Visible = True
            Else
                Combopsvoff.Visible = True
                Combopsvres.Visible = True
                Labelpsav.Visible = False
            End If
        End If

        'set control visibility for lockout timer
        'SET LOCKOUT TIMER VISIBILITY AND INITIALISE HERE

        If gDEVTYPE = -1 Then   'no lockout timer for A4P+
            lcktframe.Visible = False
        Else
            lcktframe.Visible = True
            Combolcktim.Visible = True
            Checklcktim.Visible = True
            Combolcktmode.Visible = True
            'init lockout time
            XX = gtvLCKTIM
            If XX < 1 Then XX = 1       'set range min
            If XX > 255 Then XX = 255   'set range max
            Combolcktim.SelectedIndex = XX - 1  'initsetting
            If gtvLCKTIM <> 0 Then
                Combolcktim.Enabled = True
                Checklcktim.CheckState = CheckState.Checked
            Else
                Combolcktim.Enabled = False
                Checklcktim.CheckState = CheckState.Unchecked
                Combolcktim.Text = "0"
            End If
            'init lockout timer mode
            Combolcktmode.SelectedIndex = gtvLCKACCUM
            If gtvLCKTIM <> 0 Then
                Combolcktmode.Enabled = True
            Else
                Combolcktmode.Enabled = False
            End If
        End If


        Combochanspac.SelectedIndex = gtvCHANSPAC  'set channel increment

        'init enable semiduplex operating mode   
        'INIT DUPLEX MODE AND INCREMENT

        If gBANDEN > 1 Then  'Handset operation
            Combochanspac.Enabled = False
        Else
            Combochanspac.Enabled = True
        End If

        If gDEVTYPE = -1 Then              'universal handset version no simplex option
            Combosemidup.Visible = False
            Labelsemidup.Visible = False
        Else  'normal gain version
            Combosemidup.Visible = True
            Labelsemidup.Visible = True
            If gDEVTYPE = -1 Or gDEVTYPE = -1 Then              'normal gain device

                'init semi duplex/duplex selection
                Combosemidup.SelectedIndex = gtvSEMIDUP
                If gBANDEN > 1 Then  'Handset operation
                    Combosemidup.Enabled = False
                Else
                    Combosemidup.Enabled = True
                End If
            Else   'cb band only device
                Combosemidup.SelectedIndex = 1  'force rf simplex
                Combosemidup.Enabled = False            'disable controls
            End If
        End If

        If gDEVTYPE <> conZRMT And gDEVTYPE <> -1 Then  'not cb band only device
            Combochincen.SelectedIndex = gtvCHINCEN
            If gBANDEN > 1 Then  'Handset operation
                Combochincen.Enabled = False
            Else
                Combochincen.Enabled = True
            End If
        Else   'cb band only device
            Combochincen.SelectedIndex = 0  'force discrete channels
            Combochincen.Enabled = False            'disable controls
        End If

        'init frequency range selection
        'INIT FREQUENCY RANGE SELECTION

        Combofrange.SelectedIndex = gVIEWORDER

        If gDEVTYPE <> conZRMT And gDEVTYPE <> -1 Then
            'not cb band only device
            Combofrange.Visible = True
            LabelFRange.Visible = True
        Else
            'cb band only device
            Combofrange.Visible = False
            LabelFRange.Visible = False
        End If

        ' gtvTOPCHAN must be between 2 and 80, or this index is outside the list.
        Combotopchan.SelectedIndex = gtvTOPCHAN - 2
        If gDEVTYPE <> conZRMT And gDEVTYPE <> -1 Then
            'not cb band only device
            If gBANDEN > 1 Then 'Handset operation
                Combotopchan.Enabled = False
            Else
                Combotopchan.Enabled = True
            End If
            If gtvCHINCEN = 0 Then  'discrete channels
                Combotopchan.Visible = False
                titletopchan.Visible = False
            Else  'incremental channels
                Combotopchan.Visible = True
                titletopchan.Visible = True
            End If
        Else
            'cb band only device
            Combotopchan.Visible = False
        End If

        If gDEVTYPE = -1 Or gDEVTYPE = conZRMT Or gDEVTYPE = -1 Then  'single frequency
            Texttxsttf.Visible = False
            Labeltxsttf.Visible = False
        Else  'frequency agile device
            Texttxsttf.Visible = True
            Labeltxsttf.Visible = True
        End If
        If gDEVTYPE = conZRMT Or gDEVTYPE = -1 Then  'single frequency
            Textrxsttf.Visible = False
            LabelRXSttF.Visible = False
        Else  'frequency agile device
            Textrxsttf.Visible = True
            LabelRXSttF.Visible = True
        End If

        If gBANDEN > 1 Then  'Handset operation
            Textrxsttf.Enabled = False
            Texttxsttf.Enabled = False
            'display all the allowable rx and tx frequency range
            'forcing the rx and tx start equal to the channel spacing
            Textrxsttf.Text = Format(gRXFREQMIN / 1000000, "###.#####0")
            Texttxsttf.Text = Format(gTXFREQMAX / 1000000, "###.#####0")
        Else  'single band operation
            If gtvCHINCEN = 1 Then  'incremental
                Textrxsttf.Enabled = True
                Texttxsttf.Enabled = True
                Textrxsttf.Text = Format(gtvRXOFFSET / 1000000, "###.#####0")
                Texttxsttf.Text = Format(gtvTXOFFSET / 1000000, "###.#####0")
            Else   'if discrete channel has been selected
                Textrxsttf.Enabled = False
                Texttxsttf.Enabled = False
                Textrxsttf.Text = "---"
                Texttxsttf.Text = "---"

            End If
        End If

        'Set operating mode
        'SET OPERATING MODE

        C2 = Comboptttox.SelectedIndex    'set txptttox selection combo (c2)
        ' For mode 2 the PTT/TOX combo is hidden, so its current index is kept. An unset index of
        ' -1 becomes 0.
        If C2 < 0 Or C2 > 1 Then C2 = 0

        ' This table must stay the inverse of UPDATEOPMODE. Mode 0 maps to (1,0), 1 to (1,1), 2 to
        ' (0, the current C2), 3 to (2,0) and 4 to (2,1).
        If gtvOPMODE = conXAUDPTT Then
            C1 = 1
            C2 = 0
        End If
        If gtvOPMODE = conXAUDTOX Then
            C1 = 1
            C2 = 1
        End If
        If gtvOPMODE = conINTMDM Then
            C1 = 0
        End If
        If gtvOPMODE = conSWINTXPTT Then
            C1 = 2
            C2 = 0
        End If
        If gtvOPMODE = conSWINTXTOX Then
            C1 = 2
            C2 = 1
        End If

        Select Case gDEVTYPE
            'cb band only or universal unit which requires manual mode only
            Case -1, conZRT450, conZRT485, conZRMS, conZRMT  'manual mode forced
                ' The combo is forced to index 0 for these types, but gtvOPMODE is left as it is.
                Comboopmode.SelectedIndex = 0
                Comboopmode.Enabled = False
                Comboptttox.Visible = False         'hide combo
            Case Else   'internal modems and frequency range selectionbands allowed
                'set control visibility and initial values
                Comboopmode.SelectedIndex = C1
                Comboptttox.SelectedIndex = C2
                If gtvOPMODE = conINTMDM Then
                    Comboptttox.Visible = False
                Else
                    Comboptttox.Visible = True
                End If
                Comboopmode.Enabled = True
        End Select


        'Set channel override switch settings
        'SET CHANNEL OVERRIDE SWITCH SETTINGS
        Combocsovr.SelectedIndex = gtvCSOVR

        'set title of channel switching override title label
        If gDEVTYPE = -1 Then
            Labelcsovr.Text = "RX channel"  'single channel device
        Else
            Labelcsovr.Text = "Channel switch override setting"
        End If

        'set visibility of audio mutingswitch controls
        'SET VISIBILITY OF AUDIO MUTING SWITCH CONTROLS

        'Audio muting is not required for AER or handset modems
        If gDEVTYPE <> -1 And gDEVTYPE <> conZRT450 And gDEVTYPE <> conZRT485 And gDEVTYPE <> conZRMS And gDEVTYPE <> conZRMT And gDEVTYPE <> -1 Then
            If gtvMUTEEN = 0 Then
                Checkmuteen.CheckState = CheckState.Unchecked
            Else
                Checkmuteen.CheckState = CheckState.Checked
            End If
        Else
            Checkmuteen.Visible = False
        End If
         
        'If transmitter is unmuted when receiver is in semi duplex mode
        'to show status of transmit signal
        If (gDEVTYPE = -1 Or gDEVTYPE = -1) And (gtvSEMIDUP = 0) Then
            If gtvTXUNMUT = 0 Then
                CheckTxUnMut.CheckState = CheckState.Unchecked
            Else
                CheckTxUnMut.CheckState = CheckState.Checked
            End If
            CheckTxUnMut.Visible = True
        Else
            CheckTxUnMut.Visible = False
        End If

        'AER modems have stereo outputs for left and right modems.
        'The left channel ground centre tap has a d.c. offset
        'which can be altered by a centre tap ground offset preset to compensate for 
        'ground loops between modems. Preemphasis (set by PC software) is therefore 
        'only applied to the left channel inputs to the modems and processing is 
        'required to avoid one modem amplifying the d.c. offset of the other.
        'This processing can be achieved by clocking the d.c. offset out with the
        'FSK tones. This must be done after limiting to keep the d.c. offset constant
        'while the signal is amplified by the preemphasis IC.
        'On handsets and speech rigs the de-emphasis IC is only available after 
        'discriminating the fsk tones in the modems and the deemphasis IC has its
        'own clocking circuit so there should in theory be no need for de-emphasis
        'disabling. To be safe it is ther defore only implemented on AER radios.

        'initialise audio response setting and set associated label
        'INITIALISE AUDIO RESPONSE SETTING AND SET ASSOCIATED LABEL

        If gDEVTYPE <> -1 And gDEVTYPE <> conZRT450 And gDEVTYPE <> conZRT485 And gDEVTYPE <> conZRMS And gDEVTYPE <> conZRMT And gDEVTYPE <> -1 Then
            If gtvEMPEN = 0 Then    'preemphasis/de-emphasis disabled
                Optiondemp.Checked = False
                Optionflat.Checked = True
            Else
                Optiondemp.Checked = True
                Optionflat.Checked = False
            End If

        Else
            Optiondemp.Visible = False
            Optionflat.Visible = False
        End If

        'Set audio switch visibility and initial settings
        'SET AUDIO SWITCH VISIBILITY AND INITIAL SETTINGS

        Frameaudio.Visible = True   'show all audio controls

        Select Case gDEVTYPE
            Case -1, conZRT450, conZRT485, conZRMS, conZRMT
                Frameaudio.Visible = False  'hide audio controls
        End Select

        'Set tx power controls initial settings and visibility
        'SET TX POWER CONTROLS INITIAL SETTINGS AND VISIBILITY
        If gDEVTYPE = -1 Then
            Frametxpow.Visible = False
        Else
            Frametxpow.Visible = True
        End If

        ' This always sets the flag to 1, whatever it was on entry. A caller that cleared
        ' initcomplete before calling initform finds it set again afterwards.
        initcomplete = 1    'initialisation complete
    End Sub
    '*******************************************************************************
    '                           Update operating mode
    '*******************************************************************************
    Private Sub UPDATEOPMODE()

        'GETS OPERATING MODE FROM COMBO SELECTION WHICH MAY HAVE
        'BEEN USER SELECTED OR CHANGED AS A RESULT OF ANOTHER
        'USER SEELCTION. IF OPERATING MODE COMBO VALUE IS 1,
        'THE OPERATING MODE IS SET FROM THE selection CONTROLLED
        '                       BY THE ptt/tox COMBO

        C1 = Comboopmode.SelectedIndex
        C2 = Comboptttox.SelectedIndex

        ' If either index is -1, no line matches and gtvOPMODE keeps its previous value.
        If C1 = 0 Then gtvOPMODE = conINTMDM
        If C1 = 1 And C2 = 0 Then gtvOPMODE = conXAUDPTT
        If C1 = 1 And C2 = 1 Then gtvOPMODE = conXAUDTOX
        If C1 = 2 And C2 = 0 Then gtvOPMODE = conSWINTXPTT
        If C1 = 2 And C2 = 1 Then gtvOPMODE = conSWINTXTOX

        'check if AATB mode and tox selected.
        'set baud rate to 1200 if required since that is the
        'highest baud rate the tox detector can handle
        If C2 = 1 And gtvFFBAUD > 3 Then
            x = "Warning - The TOX detector cannot operate with "
            x = x & "audio signals with a baud rate greater than "
            x = x & "1200 baud, the radio signal baud rate "
            x = x & "setting in the internal modem setup menu has "
            x = x & "therefore been modified to 1200 baud."
            discard = MsgBox(x, MsgBoxStyle.Exclamation)
            gtvFFBAUD = 3
        End If

    End Sub
    '*******************************************************************************
    '               Check power value lies within power range limits
    '*******************************************************************************
    Private Function checkpow(ByVal pwr As Single) As Integer
        'FUNCTION CHECKS THE POSSIBLE TX POWER RANGE LIMITS WITH
        'THE HARDWARE OPERATING PARAMETERS AND RETURNS THE 
        'CORRECT VALUES IN THE minpow AND maxpow VARIABLES.
        'CHECKS WHETHER THE SUPPLIED PWR VALUE lies between the
        'work out min-max values and returns 1 in checkpow if out of
        'range, otherwise returns zero 

        minpow = 0.01 : maxpow = 0.75       'low power range 1
        If gDEVTYPE = -1 Or gDEVTYPE = -1 Then maxpow = 1 'alternative for PCBASS
        If gtvHPWR <> 0 Then  'enhanced low power range 2
            minpow = 0.1 : maxpow = 5
        End If
        If gtvPA10 <> 0 Then  'enhanced medium power range 3
            minpow = 0.5 : maxpow = 10
        End If
        If gtvRFPAEN <> 0 Then  ' high power with power amp
            minpow = 5 : maxpow = 25
        End If

        'check power is within currently selected operating range
        If pwr >= minpow And pwr <= maxpow Then
            checkpow = 0
        Else
            checkpow = 1
        End If

    End Function


    'POWER SAVE PARAMETER SET EVENT HANDLERS


    Private Sub Combopsvon_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combopsvon.SelectedIndexChanged

        If initcomplete = 0 Then Exit Sub
        ' This is the inverse of the list built in initcontrols: a stored value of 1 to 255 for
        ' positions 0 to 254.
        gtvPSVONTIM = Combopsvon.SelectedIndex + 1

    End Sub

    Private Sub Combopsvoff_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combopsvoff.SelectedIndexChanged

        If initcomplete = 0 Then Exit Sub
        ' Stored values run from 5 to 255, matching the list that starts at 5.
        gtvPSVOFFTIM = Combopsvoff.SelectedIndex + 5

    End Sub

    Private Sub Combopsvres_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combopsvres.SelectedIndexChanged

        If initcomplete = 0 Then Exit Sub
        gtvPSVRESTIM = Combopsvres.SelectedIndex        'save resume time

    End Sub
    '***************************************************
    '::::::::::::::::::::::::::::::::::::::::::::::::::
    '              LOCKOUT TIMER EVENT HANDLERS
    '::::::::::::::::::::::::::::::::::::::::::::::::::
    '***************************************************
    Private Sub Combolcktim_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combolcktim.SelectedIndexChanged
        'Lockout timer
        If initcomplete = 0 Then Exit Sub
        gtvLCKTIM = Combolcktim.SelectedIndex + 1

    End Sub
    '****************************************************************
    '::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::
    '              OTHER MISC PROCEDURES
    '::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::
    '****************************************************************
    '***************************************************
    '               Warn if tx power > max on band
    '***************************************************
    Private Sub warnpow()
        ' A gBANDPOW of 0 skips the check entirely. Otherwise the comparison is in mW, the same
        ' unit as gtvTXPOWER.
        If gBANDPOW = 0 Then Exit Sub
        If gtvTXPOWER > gBANDPOW Then
            x = "Warning - the maximum transmit power allowed on "
            x = x & "the currently selected frequency range is "
            x = x & Str(gBANDPOW) & "mW."
            discard = MsgBox(x, MsgBoxStyle.Exclamation)
        End If
    End Sub

End Class
