''' <summary>
''' Runs a carrier test on a connected radio. On load it opens the comms link, fills the power,
''' channel and modulation lists from global device flags, and resets the display. The start button
''' toggles: the first press runs checkrad, sends a ")T13" frame built from the chosen channel,
''' power and modulation, decodes the radio's echoed channel and power into labels, and locks the
''' selectors; the next press sends ")T00" and resets the form. The txon field holds that state and
''' is shared with FormClosing, which blocks a user close while a test runs.
''' </summary>
Friend Class Cwgenform
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Test state: 0 when idle, 1 while the carrier is on. FormClosing reads it as a truth value.
    ''' </summary>
    Dim txon As Integer
    Dim moden As String
    Dim txpwr As String
    Dim txchan As String
    Dim initcomplete As Integer
    Dim N As Integer
    Dim x As String
    Dim discard As Integer
	
	'UPGRADE_WARNING: Event Cwgenform.Load may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub Cwgenform_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Icon = New Icon(Me.GetType, "Selrovo.ico")

        initcomplete = False

        Dim a As Boolean

        ' If the link cannot be opened, comms are released, the main form is re-enabled and this
        ' form is disposed before any list is filled.
        a = OpenComms(Me, False)

        If Not a Then

            CloseComms()
            MAINFORM.Enabled = True
            Me.Dispose()
            Exit Sub

        End If

        ' Lets pending window messages run before the combo boxes are filled.
        Application.DoEvents()

        initcontrols()

        initform()

    End Sub
	
	'UPGRADE_WARNING: Event Cwgenform.FormClosing may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub Cwgenform_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        ' Only user-initiated closes are checked. A close for any other reason goes ahead even
        ' while a test is running.
        If UnloadMode <> System.Windows.Forms.CloseReason.UserClosing Then
            Exit Sub
        End If

        If txon Then
            x = "Please stop the test before closing this page"
            discard = MsgBox(x, MsgBoxStyle.Exclamation)
            Cancel = True
        End If
        eventArgs.Cancel = Cancel
    End Sub
	
	'UPGRADE_WARNING: Event Cwgenform.FormClosed may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub Cwgenform_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Runs for every close that was not cancelled, so the link is always released and the main
        ' form regains input.
        CloseComms()
        MAINFORM.Enabled = True
    End Sub
	
    Private Sub commandstart_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Commandstart.Click

        Dim rcvstr, sendstr As String

        ' A zero txon means the press starts a test. Any other value means it stops one.
        If txon = 0 Then

            checkrad()

            ' comerr is a shared flag. If it is set after checkrad, nothing is sent to the radio.
            If comerr Then Exit Sub

            ' Each list index is sent as the same single digit. The list has two or four entries,
            ' depending on the device type.
            Select Case ComboBoxMod.SelectedIndex

                Case 0
                    moden = "0"

                Case 1
                    moden = "1"

                Case 2
                    moden = "2"

                Case 3
                    moden = "3"

            End Select

            'UPGRADE_WARNING: Couldn't resolve default property of object Combotxpwr.ListIndex. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            If Combotxpwr.SelectedIndex = 0 Then
                ' "Default" sends all zeros in the four power digits.
                txpwr = "0000"
            Else
                ' The power text is scaled by 1000 and padded to four hex digits. For example,
                ' "0.5" gives 500, then "1F4", then "01F4"; "25" gives 25000, which is "61A8".
                txpwr = Hex(Val(Combotxpwr.Text) * 1000)
                Do While Len(txpwr) < 4
                    txpwr = "0" & txpwr
                Loop
            End If

            'UPGRADE_WARNING: Couldn't resolve default property of object Combochan.ListIndex. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            txchan = Hex(Combochan.SelectedIndex)

            ' The channel is the list index in hex, padded to two digits. For example, Default
            ' (index 0) gives "00" and channel 12 gives "0C".
            Do While Len(txchan) < 2
                txchan = "0" & txchan
            Loop

            ' The frame is channel (2 hex), power (4 hex) and modulation (1 digit). Channel 12 at
            ' 0.5 W with "Off" gives ")T130C01F40".
            sendstr = ")T13" & txchan & txpwr & moden

            ' cmndreply returns the radio's reply and sets comerr on a link failure.
            rcvstr = cmndreply(sendstr)

            If comerr Then Exit Sub

            'UPGRADE_WARNING: Couldn't resolve default property of object Left$(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            If Strings.Left(rcvstr, 4) <> "(T13" Then

                ' A reply that does not echo the "(T13" header aborts the start: comerr is set and
                ' the controls stay unlocked.
                x = "Bad response to test instruction."
                discard = MsgBox(x, MsgBoxStyle.Exclamation)

                comerr = True
                Exit Sub

            End If

            'UPGRADE_WARNING: Couldn't resolve default property of object Mid$(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            txchan = Mid(rcvstr, 5, 2)

            'UPGRADE_WARNING: Couldn't resolve default property of object str(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            txchan = Str(Val("&h" & txchan))

            ' Reply characters 5–6 carry the channel in hex, so "0C" is decoded back to 12.
            Labelreadchan.Text = "Channel " & txchan

            Labelreadchan.Visible = True

            'UPGRADE_WARNING: Couldn't resolve default property of object Mid$(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            txpwr = Mid(rcvstr, 7, 4)

            'UPGRADE_WARNING: Couldn't resolve default property of object str(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            txpwr = Str(Val("&h" & txpwr) / 1000)

            ' Reply characters 7–10 carry the power in thousandths of a watt. "01F4" becomes 0.5,
            ' and Str renders that as " .5". This loop strips the leading space and the next line
            ' adds the "0", giving "0.5".
            Do While Strings.Left(txpwr, 1) = " "
                'UPGRADE_WARNING: Couldn't resolve default property of object Right$(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                txpwr = Strings.Right(txpwr, Len(txpwr) - 1)
            Loop

            If Strings.Left(txpwr, 1) = "." Then txpwr = "0" & txpwr

            Labelreadpow.Text = "TX Power " & txpwr & " Watts"
            Labelreadpow.Visible = True

            Labelcarrier.Text = "Carrier ON"
            ' The OLE colour &HFF is pure red, because the low byte of an OLE colour is red.
            Labelcarrier.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF)

            ' While the carrier is on, the selectors stay locked so they keep matching the
            ' settings that were sent.
            Combochan.Enabled = False
            Labelchan.Enabled = False

            Combotxpwr.Enabled = False
            Labeltxpwr.Enabled = False

            ComboBoxMod.Enabled = False

            ' From here, the next press stops the test and FormClosing refuses a user close.
            txon = 1

        Else

            ' The stop frame's reply is not checked. The form is reset whatever comes back.
            sendstr = ")T00"

            cmndreply(sendstr)

            initform()

            ' False converts to 0, so the next press takes the start branch.
            txon = False

        End If


    End Sub

    ''' <summary>
    ''' Activates the comms form, sets CommsFunc to 1 and calls docomms. If that returns True, the
    ''' method spins on DoEvents until the shared timerval reaches 0, then gives focus back to this
    ''' form.
    ''' </summary>
    Private Sub checkrad()

        commsform.Activate()

        CommsFunc = 1

        Dim a As Boolean

        a = docomms()

        If a Then

            timerval = 10

            Do While timerval <> 0
                Application.DoEvents()
            Loop

        End If

        Me.Activate()

    End Sub

   
    ''' <summary>
    ''' The power list is chosen by flag in priority order: gtvRFPAEN, then gtvPA10, then gtvHPWR,
    ''' and otherwise the low-power list. Index 0 is always "Default", which is what makes the
    ''' "0000" case in commandstart_Click line up.
    ''' </summary>
    Private Sub initcontrols()

        initcomplete = False

        Combotxpwr.Items.Clear()

        Combotxpwr.Items.Insert(0, "Default")


        If gtvRFPAEN Then

            Combotxpwr.Items.Insert(1, "5")
            Combotxpwr.Items.Insert(2, "10")
            Combotxpwr.Items.Insert(3, "15")
            Combotxpwr.Items.Insert(4, "20")
            Combotxpwr.Items.Insert(5, "25")

        Else

            If gtvPA10 Then

                Combotxpwr.Items.Insert(1, "0.5")
                Combotxpwr.Items.Insert(2, "1.0")
                Combotxpwr.Items.Insert(3, "2.0")
                Combotxpwr.Items.Insert(4, "5.0")
                Combotxpwr.Items.Insert(5, "10.0")

            Else


                If gtvHPWR Then

                    Combotxpwr.Items.Insert(1, "0.1")
                    Combotxpwr.Items.Insert(2, "0.2")
                    Combotxpwr.Items.Insert(3, "0.5")
                    Combotxpwr.Items.Insert(4, "1.0")
                    Combotxpwr.Items.Insert(5, "2.0")
                    Combotxpwr.Items.Insert(6, "3.0")
                    Combotxpwr.Items.Insert(7, "4.0")
                    Combotxpwr.Items.Insert(8, "5.0")

                Else

                    Combotxpwr.Items.Insert(1, "0.01")
                    Combotxpwr.Items.Insert(2, "0.02")
                    Combotxpwr.Items.Insert(3, "0.05")
                    Combotxpwr.Items.Insert(4, "0.1")
                    Combotxpwr.Items.Insert(5, "0.2")
                    Combotxpwr.Items.Insert(6, "0.5")

                    ' Both comparisons test the same value, so only device type -1 gets 1.0 as its
                    ' top entry; every other type gets 0.75.
                    If gDEVTYPE = -1 Or gDEVTYPE = -1 Then
                        Combotxpwr.Items.Insert(7, "1.0")
                    Else
                        Combotxpwr.Items.Insert(7, "0.75")
                    End If

                End If

            End If

        End If

        Combotxpwr.SelectedIndex = 0

        Combochan.Items.Clear()

        Combochan.Items.Add("Default")



        ' The form fields N and x serve as loop variables here. Each item's index equals its
        ' channel number, which is what commandstart_Click sends in hex.
        For N = 1 To conMAXICHAN

            x = Str(N)

            ' Str gives positive numbers a leading space, and this strips it so the items read
            ' "1", "2", and so on.
            If Strings.Left(x, 1) = " " Then

                x = Strings.Right(x, Len(x) - 1)

            End If

            Combochan.Items.Insert(N, x)

        Next N

        ' Starting on "Default" sends channel "00" unless the user picks a channel.
        Combochan.SelectedIndex = 0

        ComboBoxMod.Items.Clear()
        ComboBoxMod.Items.Add("Off")
        ComboBoxMod.Items.Add("Default")
        ' Only these device types get the two extra modulation entries. Every type starts on "Off",
        ' so the start frame always carries its modulation digit.
        If gDEVTYPE = -1 Or gDEVTYPE = conZRMT Or gDEVTYPE = conZRMS Then
            ComboBoxMod.Items.Add("1kHz sine")
            ComboBoxMod.Items.Add("50Hz square")
        End If
        ComboBoxMod.SelectedIndex = 0


        initcomplete = 1

    End Sub

    ''' <summary>
    ''' Puts the form into its idle state: carrier shown off, every selector enabled, and the
    ''' readback labels hidden. It is called after load and after each stop.
    ''' </summary>
    Private Sub initform()

        Labelcarrier.Text = "Carrier OFF"
        ' The button face colour (VB6's &H8000000F, which Mono's FromOle does not translate).
        Labelcarrier.BackColor = System.Drawing.SystemColors.Control
        Commandstart.Enabled = True

        ComboBoxMod.Enabled = True

        Combotxpwr.Enabled = True
        Labeltxpwr.Enabled = True

        Combochan.Enabled = True
        Labelchan.Enabled = True

        Labelreadchan.Visible = False
        Labelreadpow.Visible = False


    End Sub
	
End Class
