' Drives a calibration screen that runs one test at a time on a radio, over the comms link opened
' through CommsCommands. An option button puts the chosen test number in testsel, and Start or F1
' calls teststart, which checks the radio and then hands control to the tst routine for that test.
' Each tst routine sends a ")T" header built by ldtesthdr, parses most replies through edittestdat
' and a matching get routine, and then loops on DoEvents, so button clicks and key presses only
' set flag fields that the loop polls. In the adjustable tests, slider and U/D key changes reach
' the loop as testvalrq, and the loop steps the radio one unit per pass with U or D commands until
' testval matches. Store, Next, Quick and Stop send S, N or a mode letter, F, or a reset, and
' stoptest and storecheck guard against leaving an adjustment that was not stored.
Option Strict Off
Option Explicit On
''' <summary>
''' All test state lives in form fields shared between the event handlers and the running test loop.
''' testno holds the running test number, and every test routine sets it back to 0 before returning,
''' on each of its paths; FormClosing, F1 and commandstop rely on that to tell idle from running.
''' </summary>
Friend Class Calform
    Inherits System.Windows.Forms.Form
    '
    ' Calibration screen
    '
    Const conmaxpow As Short = 2
    ''' <summary>
    ''' These values are the test numbers sent to the radio in the ")T" header. The option handlers
    ''' set testsel to them.
    ''' </summary>
    Const contxfreq As Short = 3
    ''' <summary>
    ''' RX frequency has no routine of its own: teststart sends it to tsttxfreq, which picks the RX
    ''' labels because testno is not contxfreq.
    ''' </summary>
    Const conrxfreq As Short = 6
    Const contxpow As Short = 8
    Const conpeakdev As Short = 1
    Const conintmod As Short = 11
    Const conlip As Short = 4
    ''' <summary>
    ''' Line output shares tstlip with line input; the header carries the different test number, and
    ''' tstlip chooses its label from testno.
    ''' </summary>
    Const conlop As Short = 7
    Const conrssi As Short = 9
    ''' <summary>
    ''' Only this test unlocks the channel selector in chanset, and its first request carries the
    ''' chosen channel as two more hex digits after the header.
    ''' </summary>
    Const contestrssi As Short = 10
    ''' <summary>
    ''' Every request for this test, including the first, has "00" appended to the header.
    ''' </summary>
    Const contemppsu As Short = 12
    'local variables
    Dim testno, testsel, testval, testvalrq, mintestval, maxtestval, discard As Integer
    ''' <summary>
    ''' Scratch text for message boxes and the instruction label, reused freely by several routines.
    ''' </summary>
    Dim x As String
    ''' <summary>
    ''' XX is scratch space for showtestval and N is the counter in initcontrols. initcomplete is 0
    ''' while controls are being set up, so chanset and the scroll bar handler ignore calls and
    ''' events raised during setup.
    ''' </summary>
    Dim XX, N, initcomplete As Integer
    ''' <summary>
    ''' Request flags that buttons and keys set to 1 and that the running loop reads and clears.
    ''' changeflag is 1 when the radio value has changed, or a new RSSI point has been entered,
    ''' since the last Store; storecheck reads it.
    ''' </summary>
    Dim flagnext, flagstore, flagquick, flagstop, changeflag As Integer
    ''' <summary>
    ''' Display text built by gettestrssival for the RSSI test label, already clamped to the range
    ''' the label shows.
    ''' </summary>
    Dim rssival, tuning As String
    ''' <summary>
    ''' Band byte from several replies for ZRMS, ZRMT and type -1. The loops read bits 0 to 2 as the
    ''' channel shown, bit 6 as High or Low and bit 7 as UHF or VHF.
    ''' </summary>
    Dim BandFlags As Integer
    ''' <summary>
    ''' One character from the reply: "0", "1" or "2" for low, centre or high tune. gettxfreqval
    ''' forces it to "1" for ZRMS, ZRMT and -1.
    ''' </summary>
    Dim tunemode As String
    ''' <summary>
    ''' Its meaning depends on the test: the power point divided by 1000 for the W label in
    ''' tsttxpow, a signed level offset in tstrssi, a signed tuning offset in the RSSI test, and a
    ''' signed temperature in tsttemppsu.
    ''' </summary>
    Dim calpoint As Integer
    '
    Private Sub Calform_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim initok As Boolean
        'Get icon for form
        Icon = New System.Drawing.Icon(Me.GetType(), "Selrovo.ico")
        ' Kept at 0 so that checking Optionmaxpow below cannot run chanset before initcontrols has
        ' filled Combochan.
        initcomplete = 0
        'Open comms port
        initok = CommsCommands.OpenComms(Me, False)
        If Not initok Then
            CommsCommands.CloseComms()
            MAINFORM.Enabled = True
            Me.Dispose()
            Exit Sub
        End If
        'clear operations
        System.Windows.Forms.Application.DoEvents()
        'KeyPreview form so it gets key-press events
        Me.KeyPreview = True
        'initialise control settings etc.
        Optionmaxpow.Checked = True
        ' Also set here because no CheckedChanged event fires if Optionmaxpow was already checked.
        testsel = conmaxpow
        ' chanset uses gRSSICHAN - 1 as the combo index, so the value is raised to at least 1
        ' first.
        If gRSSICHAN < 1 Then gRSSICHAN = 1
        ' initcontrols must run before initform: it fills Combochan and sets initcomplete to 1,
        ' and the chanset call at the end of initform does nothing until then.
        initcontrols()
        initform()
    End Sub
    ''' <summary>
    ''' Closing is refused while testno is nonzero, because the test loop is still running further
    ''' up the call stack inside DoEvents. When idle, the port is closed and the main form enabled
    ''' again.
    ''' </summary>
    Private Sub calform_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If testno = 0 Then
            CommsCommands.CloseComms()
            MAINFORM.Enabled = True
            'User wants to quit
        Else
            x = "Please stop the test before closing this page"
            discard = MsgBox(x, MsgBoxStyle.Exclamation)
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' KeyPreview lets the form see keys before its controls do. N, Q and S act only while their
    ''' buttons are enabled, Escape always raises flagstop, and all three only set flags for the
    ''' running loop to pick up.
    ''' </summary>
    Private Sub me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If commandnext.Enabled And e.KeyCode = System.Windows.Forms.Keys.N Then
            flagnext = 1
            e.Handled = True
        End If
        If Commandquick.Enabled And e.KeyCode = System.Windows.Forms.Keys.Q Then
            flagquick = 1
            e.Handled = True
        End If
        If Commandstore.Enabled And e.KeyCode = System.Windows.Forms.Keys.S Then
            flagstore = 1
            e.Handled = True
        End If
        ' When no test is running, flagstop simply stays set until teststart clears it.
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            flagstop = 1
            e.Handled = True
        End If
        ' F1 is refused while a test runs, since teststart would otherwise start a second test
        ' loop inside the one already running.
        If testno = 0 And e.KeyCode = System.Windows.Forms.Keys.F1 Then
            teststart()
            e.Handled = True
        End If
        ' U/D change the bar by one within the current range, only while the bar is shown.
        ' ValueChanged then passes the new value on as testvalrq.
        If HScrollBar1.Visible And e.KeyCode = System.Windows.Forms.Keys.U Then
            If HScrollBar1.Value < maxtestval Then HScrollBar1.Value = HScrollBar1.Value + 1
        End If
        If HScrollBar1.Visible And e.KeyCode = System.Windows.Forms.Keys.D Then
            If HScrollBar1.Value > mintestval Then HScrollBar1.Value = HScrollBar1.Value - 1
        End If
    End Sub
    ''' <summary>
    ''' The button handlers only raise flags; the running test loop acts on them on its next
    ''' DoEvents pass.
    ''' </summary>
    Private Sub Commandnext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles commandnext.Click
        flagnext = 1
    End Sub
    Private Sub Commandquick_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Commandquick.Click
        flagquick = 1
    End Sub
    Private Sub Commandstore_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Commandstore.Click
        flagstore = 1
    End Sub
    Private Sub commandstart_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Commandstart.Click
        teststart()
    End Sub
    ''' <summary>
    ''' With a test running, stopping is left to the loop through flagstop, so stoptest can ask
    ''' about unstored changes first. With none running, ")T00" is sent straight away.
    ''' </summary>
    Private Sub commandstop_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Commandstop.Click
        'Stop current test
        Dim st, r As String
        If testno <> 0 Then
            flagstop = 1
            'Reset radio if no test running
        Else
            st = ")T00"
            r = CommsCommands.cmndreply(st)
        End If
    End Sub
    ''' <summary>
    ''' Runs the whole test synchronously: the tst routine called at the end does not return until
    ''' the test ends, so the screen stays responsive only through that routine's DoEvents calls.
    ''' </summary>
    Private Sub teststart()
        'Check if test has been selected
        If testsel = 0 Then
            x = "Please select a test first"
            discard = MsgBox(x, MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        'Check radio is responding
        checkrad()
        'Error
        If comerr Then Exit Sub
        'Good to go ahead with test
        testno = testsel
        ' Start, the test list and the channel selector are locked so the selection and gRSSICHAN
        ' cannot change mid-test. The test routines call initform to re-enable them when their
        ' loop ends.
        Labelwarning.Text = "Test Running"
        Commandstart.Enabled = False
        Framecalprocs.Enabled = False
        Combochan.Enabled = False
        titlechan.Enabled = False
        ' Flags left from before the test, such as an Escape pressed while idle, are cleared so
        ' the loop does not act on them at once.
        flagquick = 0
        flagnext = 0
        flagstore = 0
        flagstop = 0
        changeflag = 0
        Select Case testsel
        ' The max power option runs the modulation balance routine for ZRMS, ZRMT and type -1, and
        ' the plain max power routine for every other type.
        Case conmaxpow
            'set maximum power
            If gDEVTYPE <> conZRMS And gDEVTYPE <> conZRMT And gDEVTYPE <> -1 Then
                'not T901,902,TT1100
                tstmaxpow()
            Else
                'T901,902,TT1100 - set modulation balance
                TstModBal()
            End If
        Case contxfreq
            'set tx frequency
            tsttxfreq()
        Case conrxfreq
            'set rx frequency
            tsttxfreq()
        Case contxpow
            'calibrate TX power
            tsttxpow()
        Case conpeakdev
            'set peak deviation
            tstpeakdev()
        Case conintmod
            'internal modulation/transmitter tuning
            tstintmod()
        Case conlip
            'Set line input level
            tstlip()
        Case conlop
            'Set line output level
            tstlip()
        Case conrssi
            'Calibrate RSSI
            tstrssi()
        Case contestrssi
            'Test RSSI (and rx tuning)
            tsttestrssi()
        Case contemppsu
            'test temp. and psu voltages
            tsttemppsu()
        End Select
    End Sub
    ''' <summary>
    ''' Has the comms form check the radio through docomms with CommsFunc 1. If that succeeds, it
    ''' sets CommsCommands.timerval to 10 and pumps messages until it reads 0, then gives focus back
    ''' to this form. The caller reads comerr afterwards, because there is no return value.
    ''' </summary>
    Private Sub checkrad()
        Dim fr As Boolean
        'check that the radio is responding
        commsform.Focus()
        CommsCommands.CommsFunc = 1
        fr = CommsCommands.docomms()
        If Not fr Then
            Me.Focus()
            Exit Sub
        End If
        CommsCommands.timerval = 10
        Do Until CommsCommands.timerval = 0
            System.Windows.Forms.Application.DoEvents()
        Loop
        Me.Focus()
    End Sub
    ''' <summary>
    ''' Each option handler acts only when its button becomes checked, since the button being
    ''' unchecked raises the same event. chanset then sets the channel selector for the new test.
    ''' </summary>
    Private Sub Optionmaxpow_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Optionmaxpow.CheckedChanged
        If eventSender.Checked Then
            testsel = conmaxpow
            chanset()
        End If
    End Sub
    Private Sub Optiontxfreq_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Optiontxfreq.CheckedChanged
        If eventSender.Checked Then
            testsel = contxfreq
            chanset()
        End If
    End Sub
    Private Sub Optionrxfreq_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Optionrxfreq.CheckedChanged
        If eventSender.Checked Then
            testsel = conrxfreq
            chanset()
        End If
    End Sub
    Private Sub Optiontxpow_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Optiontxpow.CheckedChanged
        If eventSender.Checked Then
            testsel = contxpow
            chanset()
        End If
    End Sub
    Private Sub Optionpeakdev_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Optionpeakdev.CheckedChanged
        If eventSender.Checked Then
            testsel = conpeakdev
            chanset()
        End If
    End Sub
    Private Sub Optionintmod_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Optionintmod.CheckedChanged
        If eventSender.Checked Then
            testsel = conintmod
            chanset()
        End If
    End Sub
    Private Sub Optionlip_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Optionlip.CheckedChanged
        If eventSender.Checked Then
            testsel = conlip
            chanset()
        End If
    End Sub
    Private Sub Optionlop_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Optionlop.CheckedChanged
        If eventSender.Checked Then
            testsel = conlop
            chanset()
        End If
    End Sub
    Private Sub Optionrssi_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Optionrssi.CheckedChanged
        If eventSender.Checked Then
            testsel = conrssi
            chanset()
        End If
    End Sub
    Private Sub Optiontestrssi_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Optiontestrssi.CheckedChanged
        If eventSender.Checked Then
            testsel = contestrssi
            chanset()
        End If
    End Sub
    Private Sub Optiontemppsu_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Optiontemppsu.CheckedChanged
        If eventSender.Checked Then
            testsel = contemppsu
            chanset()
        End If
    End Sub
    '
    Private Sub initcontrols()
        ' Kept at 0 while the options are set up, so chanset ignores any call made during setup.
        initcomplete = 0
        'Initialise channel switch combo
        Combochan.Items.Clear()
        ' Items are numbered 1 to conMAXICHAN, with index N - 1 holding N, so the selected index
        ' plus one is the channel number kept in gRSSICHAN. Str puts a leading space before
        ' positive numbers.
        N = 1
        Do
            Combochan.Items.Insert(N - 1, Str(N))
            N = N + 1
        Loop Until N > conMAXICHAN
        'T901,902   [enable 1,2,3,4,5,6,7]
        If gDEVTYPE = -1 Then
            Optionmaxpow.Enabled = True
            Optiontxpow.Enabled = True
            Optiontxfreq.Enabled = True
            Optionrxfreq.Enabled = True
            Optionpeakdev.Enabled = True
            Optionintmod.Enabled = True
            Optionlip.Enabled = True
            Optionlop.Enabled = True
            Optionrssi.Enabled = True
            Optiontestrssi.Enabled = True
            Optiontemppsu.Enabled = True
        End If
        'TT1100   [enable 1,2,3,4,5,6,7]
        If gDEVTYPE = -1 Then
            Optionmaxpow.Enabled = True
            Optiontxpow.Enabled = True
            Optiontxfreq.Enabled = True
            Optionrxfreq.Enabled = True
            Optionpeakdev.Enabled = True
            Optionintmod.Enabled = True
            Optionlip.Enabled = True
            Optionlop.Enabled = True
            Optionrssi.Enabled = True
            Optiontestrssi.Enabled = True
            Optiontemppsu.Enabled = True
        End If
        'TT9500   [enable 2,3,4,9,10,12]
        If gDEVTYPE = -1 Then
            Optionmaxpow.Enabled = True
            Optiontxpow.Enabled = True
            Optiontxfreq.Enabled = False
            Optionrxfreq.Enabled = False
            Optionpeakdev.Enabled = False
            Optionintmod.Enabled = True
            Optionlip.Enabled = False
            Optionlop.Enabled = False
            Optionrssi.Enabled = True
            Optionrssi.Text = "Calibrate RSSI"
            Optiontestrssi.Enabled = True
            Optiontestrssi.Text = "RSSI Test"
            Optiontemppsu.Enabled = False
        End If
        'T1306   [enable 2,3,4,5,6,7,9,10,12]
        If gDEVTYPE = -1 Then
            Optionmaxpow.Enabled = True
            Optiontxpow.Enabled = True
            Optiontxfreq.Enabled = False
            Optionrxfreq.Enabled = False
            Optionpeakdev.Enabled = True
            Optionintmod.Enabled = True
            Optionlip.Enabled = True
            Optionlop.Enabled = True
            Optionrssi.Enabled = True
            Optionrssi.Text = "Calibrate RSSI"
            Optiontestrssi.Enabled = True
            Optiontestrssi.Text = "RSSI Test"
            Optiontemppsu.Enabled = False
        End If
        'T201,504,901,7600,TT1006   [enable 2,3,4,9,10,12]
        If gDEVTYPE = conZRT450 Or gDEVTYPE = conZRT485 Or gDEVTYPE = conZRMS Or gDEVTYPE = conZRMT Or gDEVTYPE = -1 _
         Then
            Optionmaxpow.Enabled = True
            Optiontxpow.Enabled = True
            ' TX frequency is offered only for ZRMS, ZRMT and type -1 within this group.
            If gDEVTYPE = conZRMS Or gDEVTYPE = conZRMT Or gDEVTYPE = -1 Then
                Optiontxfreq.Enabled = True
            Else
                Optiontxfreq.Enabled = False
            End If
            Optionrxfreq.Enabled = False
            Optionpeakdev.Enabled = False
            Optionintmod.Enabled = True
            Optionlip.Enabled = False
            Optionlop.Enabled = False
            Optionrssi.Enabled = True
            Optionrssi.Text = "Calibrate RSSI"
            Optiontestrssi.Enabled = True
            Optiontestrssi.Text = "RSSI Test"
            Optiontemppsu.Enabled = False
        End If
        'unknown   [enable nothing]
        If gDEVTYPE = -1 Then
            Optionmaxpow.Enabled = False
            Optiontxpow.Enabled = False
            Optiontxfreq.Enabled = False
            Optionrxfreq.Enabled = False
            Optionpeakdev.Enabled = False
            Optionintmod.Enabled = False
            Optionlip.Enabled = False
            Optionlop.Enabled = False
            Optionrssi.Enabled = True
            Optionrssi.Text = "Calibrate RSSI"
            Optiontestrssi.Enabled = True
            Optiontestrssi.Text = "RSSI Test"
            Optiontemppsu.Enabled = False
        End If
        ' Setting this to 1 lets chanset act when initform calls it next.
        initcomplete = 1
    End Sub
    '
    Private Sub initform()
        ' Returns the screen to idle after load and after a test loop ends: adjustment buttons
        ' off, slider, bar and value hidden, and Start and the option frame usable again.
        Labelwarning.Text = "Halted"
        Commandstart.Enabled = True
        Commandquick.Enabled = False
        Commandstore.Enabled = False
        commandnext.Enabled = False
        HScrollBar1.Visible = False
        ProgressBar1.Visible = False
        Labelval.Visible = False
        x = "Select a test and press the Start button."
        x = "Select a test and click the Start button. Tests are "
        x = x + "normally run using frequencies programmed for "
        x = x + "channel switch setting 01. The frequency "
        x = x + "programmed for other switch settings can be "
        x = x + "selected for the RSSI and RX tuning test by "
        x = x + "using the 'Channel' test control. All other "
        x = x + "tests ignore this setting."
        Labelinstr.Text = x
        Framecalprocs.Enabled = True
        ' Resets the channel combo for whichever test is still selected.
        chanset()
    End Sub
    '
    Private Sub chanset()
        ' Does nothing during setup. For the RSSI test it shows the saved gRSSICHAN and lets the
        ' user change it; for any other test it forces channel 1 and locks the combo. Setting
        ' SelectedIndex raises Combochan_SelectedIndexChanged, which writes gRSSICHAN back only
        ' for the RSSI test, so forcing index 0 here leaves gRSSICHAN untouched.
        If initcomplete = 0 Then Exit Sub
        If testsel = contestrssi Then
            Combochan.SelectedIndex = gRSSICHAN - 1
            Combochan.Enabled = True
            titlechan.Enabled = True
        Else
            Combochan.SelectedIndex = 0
            Combochan.Enabled = False
            titlechan.Enabled = False
        End If
    End Sub
    '
    Private Sub Combochan_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combochan.SelectedIndexChanged
        ' The channel is remembered only while the RSSI test is selected, so the forced index 0
        ' used for other tests never overwrites it. For example, picking the fifth item stores 5.
        If testsel <> contestrssi Then Exit Sub
        gRSSICHAN = Combochan.SelectedIndex + 1
    End Sub
    ''' <summary>
    ''' The header alone starts this test and there is no value to adjust, so the loop only pumps
    ''' messages until a stop is accepted. Store stays disabled as initform left it, so storecheck
    ''' lets stoptest go ahead without asking.
    ''' </summary>
    Private Sub tstmaxpow()
        Dim st, r As String
        st = ldtesthdr(testno)
        r = CommsCommands.cmndreply(st)
        If comerr Then
            testno = 0
            Exit Sub
        End If
        Do
            System.Windows.Forms.Application.DoEvents()
            If flagstop <> 0 Then
                flagstop = 0
                If stoptest() Then Exit Do
            End If
        Loop
        testno = 0
        initform()
    End Sub
    ''
    Private Sub tsttxfreq()
        Dim st, st1, r As String
        Dim md As String
        Dim bfl As Integer
        ' The reply to the bare header holds the first reading. It stays in r and is parsed at
        ' Process.
        st = ldtesthdr(testno)
        r = CommsCommands.cmndreply(st)
        If comerr Then
            testno = 0
            Exit Sub
        End If
        'set max value depending on radio type
        If gDEVTYPE <> conZRMS And gDEVTYPE <> conZRMT And gDEVTYPE <> -1 Then
            'not T901,902
            maxtestval = 99
        Else
            'T901,902
            maxtestval = 255
        End If
        ' The range set here bounds the slider, the progress bar and the U/D stepping in the loop
        ' below: 0 to 99 for most types, 0 to 255 for ZRMS, ZRMT and -1.
        mintestval = 0
        'update Label with instructions
        If gDEVTYPE <> conZRMS And gDEVTYPE <> conZRMT And gDEVTYPE <> -1 Then
            'not T901/902
            st1 = "Frequency may only be adjusted on mid - tune. Use "
            st1 = st1 + "the slider for coarse adjustments and the up/down "
            st1 = st1 + "buttons for fine adjustment. When adjustment is "
            st1 = st1 + "correct press the Store button to save the value "
            st1 = st1 + "in the radio's memory. Use the Next button to "
            st1 = st1 + "check high and low side tuning."
        Else
            'T901/902
            st1 = "Use the slider for coarse adjustments and the up/down "
            st1 = st1 + "buttons for fine adjustment. When adjustment is "
            st1 = st1 + "correct press the Store button to save the value "
            st1 = st1 + "in the radio's memory."
            If gDEVTYPE = -1 Then st1 = st1 + "Use the Next button to step to the next channel."
        End If
        Labelinstr.Text = st1
        'process tests
Process:
        ' Each pass of this outer loop shows one tuning point taken from r. Next jumps back to
        ' Process with r holding the reply to the Next command, so the new point is parsed and the
        ' controls rebuilt. In every other case the outer loop ends as soon as the inner loop
        ' exits.
        Do
            gettxfreqval(r)
            'Error
            If comerr Then Exit Do
            ' testvalrq starts equal to testval, so nothing is sent until the slider or the U/D
            ' keys move it.
            testvalrq = testval
            'Setup controls according to current data
            initadjconts()
            'Set up labels according to mode setting
            showtestval()
            ' Only centre tune ("1") can be adjusted and stored. There the slider stays visible
            ' and Store is enabled unless gPROFILE is conPROFSTD. Low and high tune hide the
            ' slider, which also disables the U/D keys, and offer only Next.
            If tunemode = "1" Then
                'If mode = centre tune then
                If gPROFILE <> conPROFSTD Then Commandstore.Enabled = True
                ' ZRMS and ZRMT always report centre tune, so they never get the Next button in
                ' this test.
                If gDEVTYPE <> conZRMS And gDEVTYPE <> conZRMT Then commandnext.Enabled = True
            Else
                'Mode not valid
                HScrollBar1.Visible = False
                Commandstore.Enabled = False
                commandnext.Enabled = True
            End If
            If gDEVTYPE <> conZRMS And gDEVTYPE <> conZRMT And gDEVTYPE <> -1 Then
                'not T901/902
                'Get selected test number
                If testno = contxfreq Then
                    'Label for TX
                    Select Case tunemode
                    Case "0"
                        'low tune
                        st1 = "TX frequency - low tune"
                    Case "1"
                        'centre tune
                        st1 = "TX frequency - centre tune"
                    Case "2"
                        'high tune
                        st1 = "TX frequency - high tune"
                    End Select
                Else
                    'Label for RX
                    Select Case tunemode
                    Case "0"
                        'low tune
                        st1 = "RX frequency - low tune"
                    Case "1"
                        'centre tune
                        st1 = "RX frequency - centre tune"
                    Case "2"
                        'high tune
                        st1 = "RX frequency - high tune"
                    End Select
                End If
                Labelwarning.Text = st1
            Else
                'T901/902
                md = "TX/RX frequency"
                ' The channel comes from the low three bits of BandFlags; for 66 the label reads "
                ' Ch2".
                st1 = md + " Ch" + (BandFlags And 7).ToString
                If gDEVTYPE = -1 Then
                    If (BandFlags And 128) Then
                        st1 = st1 + " UHF"
                    Else
                        st1 = st1 + " VHF"
                    End If
                End If
                Labelwarning.Text = st1
                'check channel settings if 901/902/TT1100
                If gDEVTYPE = -1 Then
                    ' For type -1, BandFlags must be exactly one of these four values. The check
                    ' runs on every pass through Process, so a mismatch warns once for each point
                    ' shown.
                    If BandFlags <> 1 And BandFlags <> 66 And _
                     BandFlags <> 131 And BandFlags <> 196 Then
                        MsgBox("Channels not programmed correctly for this test (1=VHF Lo, 2=VHF Hi, 3=UHF Lo, 4=UHF Hi", MsgBoxStyle.Exclamation)
                    End If
                End If
                If gDEVTYPE = conZRMT Then
                    ' Bit 7 is masked off first, so a value passes as 1 or 66 (hex 42) whether or
                    ' not that bit is set. For example, 194 masks to 66 and passes.
                    bfl = BandFlags And &H7F
                    If bfl <> &H1 And bfl <> &H42 Then
                        MsgBox("Channels not programmed correctly for this test (1=Low band, 2=High band", MsgBoxStyle.Exclamation)
                    End If
                End If
                'End if T901.902
            End If
            ' The inner loop polls once per DoEvents pass. When testvalrq differs from testval it
            ' sends one U or D and reads the radio's new value, so going from 40 to 43 takes three
            ' passes and three round trips. Stepping stops at the range ends.
            Do
                System.Windows.Forms.Application.DoEvents()
                'increment test value using up arrow
                If testvalrq > testval And testval < maxtestval Then
                    'increment channel/frequency number
                    st = ldtesthdr(testno)
                    st = st + "U"
                    r = CommsCommands.cmndreply(st)
                    gettxfreqval(r)
                    'comms error
                    If comerr Then Exit Do
                    showtestval()
                    changeflag = 1
                    '
                ElseIf testvalrq < testval And testval > mintestval Then
                    'decrement test value using down arrow
                    '
                    'decrement channel/frequency number
                    st = ldtesthdr(testno)
                    st = st + "D"
                    r = CommsCommands.cmndreply(st)
                    gettxfreqval(r)
                    'Comms error
                    If comerr Then Exit Do
                    showtestval()
                    changeflag = 1
                End If

                'Command['Next'button]
                If flagnext = 1 Then
                    flagnext = 0
                    st = ldtesthdr(testno)
                    If gDEVTYPE <> conZRMS And gDEVTYPE <> conZRMT And gDEVTYPE <> -1 Then
                        'not T901
                        If tunemode = "0" Then
                            'next mode = centre tune
                            st1 = "M"
                        End If
                        If tunemode = "1" Then
                            'next mode = high tune
                            st1 = "H"
                        End If
                        If tunemode = "2" Then
                            'next mode = low tune
                            st1 = "L"
                        End If
                    Else
                        'T901,902
                        st1 = "N"
                    End If
                    st = st + st1
                    ' The reply to the Next command describes the new point and is parsed at
                    ' Process.
                    r = CommsCommands.cmndreply(st)
                    'comms error
                    If comerr Then Exit Do
                    GoTo Process
                End If

                'Command['Store'button]
                If flagstore = 1 Then
                    flagstore = 0
                    changeflag = 0
                    st = ldtesthdr(testno)
                    st = st + "S"
                    r = CommsCommands.cmndreply(st)
                    'comms error
                    If comerr Then Exit Do
                End If
                'Command['Stop'button]
                If flagstop <> 0 Then
                    flagstop = 0
                    If stoptest() Then Exit Do
                End If
            Loop
            ' Reached only when the inner loop ends through a comms error or an accepted stop. It
            ' leaves the outer loop so the test is torn down.
            Exit Do
            '
        Loop
        ' Clearing testno before initform lets the form close and lets F1 start a new test.
        testno = 0
        initform()
    End Sub
    ''' <summary>
    ''' Splits the payload returned by edittestdat. Other types send a mode character and two hex
    ''' digits, so "14A" gives tunemode "1" and testval 74. ZRMS, ZRMT and -1 send two hex digits of
    ''' value and two of band flags, so "4A83" gives testval 74 and BandFlags 131, with tunemode
    ''' forced to "1". A payload that is too short sets comerr, which ends the calling test.
    ''' </summary>
    Private Sub gettxfreqval(ByVal strx As String)
        Dim newval As String
        newval = edittestdat(strx)
        'Error
        If comerr Then Exit Sub
        If gDEVTYPE <> conZRMS And gDEVTYPE <> conZRMT And gDEVTYPE <> -1 Then
            'not T901,902,TT1100 check length gives D and 2 chr value
            If Len(newval) < 3 Then
                comerr = True
                Exit Sub
            End If
            tunemode = Strings.Left(newval, 1)
            testval = Val("&h" + Mid(newval, 2, 2))
        Else
            'T901,902,TT1100 check length gives 4 chr value
            If Len(newval) < 4 Then
                comerr = True
                Exit Sub
            End If
            tunemode = "1"
            testval = Val("&h" + Mid(newval, 1, 2))
            BandFlags = Val("&h" + Mid(newval, 3, 2))
        End If
    End Sub
    '
    Private Sub TstModBal()
        ' Modulation balance for ZRMS, ZRMT and -1, reached from the max power option. It follows
        ' the outer and inner loop pattern of tsttxfreq with a range of 0 to 63, but Next calls
        ' storecheck first and always sends N.
        Dim st, st1, r As String
        Dim md As String
        st = ldtesthdr(testno)
        r = CommsCommands.cmndreply(st)
        If comerr Then
            testno = 0
            Exit Sub
        End If
        maxtestval = 63
        mintestval = 0
        'update Label with instructions
        st1 = "Set modulation balance using "
        st1 = st1 + "the slider for coarse adjustments and the up/down "
        st1 = st1 + "buttons for fine adjustment. When adjustment is "
        st1 = st1 + "correct press the Store button to save the value "
        st1 = st1 + "in the radio's memory."
        ' ZRMS gets neither the Next hint nor the Next button in this test.
        If gDEVTYPE <> conZRMS Then st1 = st1 + "Use the Next button to step to the next channel."
        Labelinstr.Text = st1
        'process tests
Process:
        Do
            getmodbalval(r)
            'comms Error
            If comerr Then Exit Do
            testvalrq = testval
            'Setup controls according to current data
            initadjconts()
            'Set up labels according to mode setting
            showtestval()
            If gPROFILE <> conPROFSTD Then Commandstore.Enabled = True
            If gDEVTYPE <> conZRMS Then commandnext.Enabled = True
            ' Quick has no use in this test and is disabled on every pass.
            Commandquick.Enabled = False
            md = "Modulation balance"
            st1 = md + " Ch" + (BandFlags And 7).ToString
            If gDEVTYPE = -1 Then
                If (BandFlags And 128) Then
                    st1 = st1 + " UHF"
                Else
                    st1 = st1 + " VHF"
                End If
            End If
            ' Bit 6 of BandFlags chooses High or Low for every type except ZRMS. For example,
            ' BandFlags 196 under type -1 gives " Ch4 UHF High".
            If gDEVTYPE <> conZRMS Then
                'Show tuning if not T901
                If (BandFlags And 64) Then
                    st1 = st1 + " High"
                Else
                    st1 = st1 + " Low"
                End If
            End If
            Labelwarning.Text = st1
            'check channels programmed correctly if 901/902//TT1100
            If gDEVTYPE = -1 Then
                If BandFlags <> 1 And BandFlags <> 66 And _
                 BandFlags <> 131 And BandFlags <> 196 Then
                    MsgBox("Channels not programmed correctly for this test (1=VHF Lo, 2=VHF Hi, 3=UHF Lo, 4=UHF Hi", MsgBoxStyle.Exclamation)
                End If
            End If
            If gDEVTYPE = conZRMT Then
                Dim bfl As Integer = BandFlags And &H7F
                If bfl <> &H1 And bfl <> &H42 Then
                    MsgBox("Channels not programmed correctly for this test (1=Low band, 2=High band", MsgBoxStyle.Exclamation)
                End If
            End If
            '
            Do
                System.Windows.Forms.Application.DoEvents()
                'increment test value using up arrow
                If testvalrq > testval And testval < maxtestval Then
                    'increment channel/frequency number
                    st = ldtesthdr(testno)
                    st = st + "U"
                    r = CommsCommands.cmndreply(st)
                    getmodbalval(r)
                    'Comms error
                    If comerr Then Exit Do
                    showtestval()
                    changeflag = 1
                    '
                ElseIf testvalrq < testval And testval > mintestval Then
                    'decrement test value using down arrow
                    '
                    'decrement channel/frequency number
                    st = ldtesthdr(testno)
                    st = st + "D"
                    r = CommsCommands.cmndreply(st)
                    getmodbalval(r)
                    'Comms error
                    If comerr Then Exit Do
                    showtestval()
                    changeflag = 1
                End If

                'Command['Next'button]
                If flagnext = 1 Then
                    flagnext = 0
                    ' If the user declines to go on past an unstored change, the Next request is
                    ' dropped and the loop carries on at the same point.
                    If storecheck = False Then GoTo SkipNext
                    st = ldtesthdr(testno)
                    st = st + "N"
                    r = CommsCommands.cmndreply(st)
                    'Comms Error
                    If comerr Then Exit Do
                    GoTo Process
                End If
SkipNext:

                'Command['Store'button]
                If flagstore = 1 Then
                    flagstore = 0
                    changeflag = 0
                    st = ldtesthdr(testno)
                    st = st + "S"
                    r = CommsCommands.cmndreply(st)
                    'Comms Error
                    If comerr Then Exit Do
                End If
                'Command['Stop'button]
                If flagstop <> 0 Then
                    flagstop = 0
                    If stoptest() Then Exit Do
                End If
            Loop
            Exit Do
        Loop
        testno = 0
        initform()
    End Sub
    ''' <summary>
    ''' Reads two hex digits of value and then two of band flags, so "3F42" gives testval 63 and
    ''' BandFlags 66.
    ''' </summary>
    Private Sub getmodbalval(ByVal strx As String)
        Dim newval As String
        newval = edittestdat(strx)
        'Comms Error
        If comerr Then Exit Sub
        'T901,902,TT1100 check length gives 4 chr value
        If Len(newval) < 3 Then
            comerr = True
            Exit Sub
        End If
        testval = Val("&h" + Mid(newval, 1, 2))
        BandFlags = Val("&h" + Mid(newval, 3, 2))
    End Sub
    ''' <summary>
    ''' Steps through the TX power calibration points with a range of 0 to 255. Each point's reply
    ''' carries its target power in calpoint for the label. Quick sends F, and the reply is read
    ''' back as the current point.
    ''' </summary>
    Private Sub tsttxpow()
        Dim st, st1, r As String
        st = ldtesthdr(testno)
        r = CommsCommands.cmndreply(st)
        If comerr Then
            testno = 0
            Exit Sub
        End If
        maxtestval = 255
        mintestval = 0
        'update Label with instructions
        st1 = "Set power to level shown using "
        st1 = st1 + "the slider for coarse adjustments and the up/down "
        st1 = st1 + "buttons for fine adjustment. When adjustment is "
        st1 = st1 + "correct press the Store button to save the value "
        st1 = st1 + "in the radio's memory. Use the Next button to "
        st1 = st1 + "step to the next power level. The quick button "
        st1 = st1 + "will set the power to the same value as "
        st1 = st1 + "stored for the preceding power level."
        Labelinstr.Text = st1
        'process tests
Process:
        Do
            gettxpowval(r)
            'comms error
            If comerr Then Exit Do
            testvalrq = testval
            'Setup controls according to current data
            initadjconts()
            'Set up labels according to mode setting
            showtestval()
            If gPROFILE <> conPROFSTD Then Commandstore.Enabled = True
            commandnext.Enabled = True
            Commandquick.Enabled = True
            ' calpoint is divided by 1000 for the watts label, so 5000 shows as 5.00W.
            st1 = Format(calpoint / 1000, "##.#0")
            st1 = "TX power cal - " & st1 & "W"
            If gDEVTYPE = conZRMS Or gDEVTYPE = conZRMT Or gDEVTYPE = -1 Then
                'If not T901,T201
                st1 = st1 + " Ch" + (BandFlags And 7).ToString
                If gDEVTYPE = -1 Then
                    If (BandFlags And 128) Then
                        st1 = st1 + " UHF"
                    Else
                        st1 = st1 + " VHF"
                    End If
                End If
                If gDEVTYPE <> conZRMS Then
                    'Show tuning if not T901
                    If (BandFlags And 64) Then
                        st1 = st1 + " High"
                    Else
                        st1 = st1 + " Low"
                    End If
                End If
            End If
            Labelwarning.Text = st1
            If gDEVTYPE = -1 Then
                If BandFlags <> 1 And BandFlags <> 66 And _
                 BandFlags <> 131 And BandFlags <> 196 Then
                    MsgBox("Channels not programmed correctly for this test (1=VHF Lo, 2=VHF Hi, 3=UHF Lo, 4=UHF Hi", MsgBoxStyle.Exclamation)
                End If
            End If
            If gDEVTYPE = conZRMT Then
                Dim bfl As Integer = BandFlags And &H7F
                If bfl <> &H1 And bfl <> &H42 Then
                    MsgBox("Channels not programmed correctly for this test (1=Low band, 2=High band", MsgBoxStyle.Exclamation)
                End If
            End If
            '
            Do
                System.Windows.Forms.Application.DoEvents()
                'increment test value using up arrow
                If testvalrq > testval And testval < maxtestval Then
                    'increment channel/frequency number
                    st = ldtesthdr(testno)
                    st = st + "U"
                    r = CommsCommands.cmndreply(st)
                    gettxpowval(r)
                    'Comms Error
                    If comerr Then Exit Do
                    showtestval()
                    changeflag = 1
                    '
                ElseIf testvalrq < testval And testval > mintestval Then
                    'decrement test value using down arrow
                    '
                    'decrement channel/frequency number
                    st = ldtesthdr(testno)
                    st = st + "D"
                    r = CommsCommands.cmndreply(st)
                    gettxpowval(r)
                    'Comms Error
                    If comerr Then Exit Do
                    showtestval()
                    changeflag = 1
                End If

                'Command['Next'button]
                If flagnext = 1 Then
                    flagnext = 0
                    If storecheck = False Then GoTo SkipNext
                    st = ldtesthdr(testno)
                    st = st + "N"
                    r = CommsCommands.cmndreply(st)
                    'Comms Error
                    If comerr Then Exit Do
                    GoTo Process
                End If
SkipNext:

                'Command['Quick'button]
                If flagquick = 1 Then
                    flagquick = 0
                    st = ldtesthdr(testno)
                    st = st + "F"
                    r = CommsCommands.cmndreply(st)
                    'comms Error
                    changeflag = 1
                    If comerr Then Exit Do
                    GoTo Process
                End If

                'Command['Store'button]
                If flagstore = 1 Then
                    flagstore = 0
                    changeflag = 0
                    st = ldtesthdr(testno)
                    st = st + "S"
                    r = CommsCommands.cmndreply(st)
                    'Comms Error
                    If comerr Then Exit Do
                End If
                'Command['Stop'button]
                If flagstop <> 0 Then
                    flagstop = 0
                    If stoptest() Then Exit Do
                End If
            Loop
            Exit Do
        Loop
        testno = 0
        initform()
    End Sub
    '
    Private Sub gettxpowval(ByVal strx As String)
        Dim newval As String
        newval = edittestdat(strx)
        'Error
        If comerr Then Exit Sub
        'T201,504,v901,v7600 6 chr, 901/902 4 chr value
        If Len(newval) < 3 Then
            comerr = True
            Exit Sub
        End If
        ' Payload is 4 hex digits of cal point, 2 of value and, for ZRMS, ZRMT and -1, 2 of band
        ' flags. For example, "13884A83" gives calpoint 5000, testval 74 and BandFlags 131.
        calpoint = Val("&h" + Strings.Left(newval, 4))
        testval = Val("&h" + Mid(newval, 5, 2))
        If gDEVTYPE = conZRMS Or gDEVTYPE = conZRMT Or gDEVTYPE = -1 Then
            'T901/2,TT1100 - get band flags
            BandFlags = Val("&h" + Mid(newval, 7, 2))
        End If
    End Sub
    '
    Private Sub tstpeakdev()
        ' Single-point peak deviation adjustment in the range 0 to 99, with no Next or Quick, so
        ' there is no Process label. A bad first reply jumps to EndTest, which still restores the
        ' idle screen.
        Dim st, st1, r As String
        st = ldtesthdr(testno)
        r = CommsCommands.cmndreply(st)
        If comerr Then
            testno = 0
            Exit Sub
        End If
        maxtestval = 99
        mintestval = 0
        'update Label with instructions
        st1 = "Feed limiting audio into the external audio input. Use "
        st1 = st1 + "the slider for coarse adjustments and the up/down "
        st1 = st1 + "buttons for fine adjustment. When adjustment is "
        st1 = st1 + "correct press the Store button to save the value "
        st1 = st1 + "in the radio's memory."
        Labelinstr.Text = st1
        ' The first reading comes from the reply to the header.
        getpkdevval(r)
        'comms Error
        If comerr Then GoTo EndTest
        testvalrq = testval
        'Setup controls according to current data
        initadjconts()
        'Set up labels according to mode setting
        showtestval()
        If gPROFILE <> conPROFSTD Then Commandstore.Enabled = True
        Labelwarning.Text = "Peak deviation"
        '
        Do
            System.Windows.Forms.Application.DoEvents()
            'increment test value using up arrow
            If testvalrq > testval And testval < maxtestval Then
                'increment channel/frequency number
                st = ldtesthdr(testno)
                st = st + "U"
                r = CommsCommands.cmndreply(st)
                getpkdevval(r)
                'comms Error
                If comerr Then Exit Do
                showtestval()
                changeflag = 1
                '
            ElseIf testvalrq < testval And testval > mintestval Then
                'decrement test value using down arrow
                '
                'decrement channel/frequency number
                st = ldtesthdr(testno)
                st = st + "D"
                r = CommsCommands.cmndreply(st)
                getpkdevval(r)
                'comms Error
                If comerr Then Exit Do
                showtestval()
                changeflag = 1
            End If

            'Command['Store'button]
            If flagstore = 1 Then
                flagstore = 0
                changeflag = 0
                st = ldtesthdr(testno)
                st = st + "S"
                r = CommsCommands.cmndreply(st)
                'comms Error
                If comerr Then Exit Do
            End If
            'Command['Stop'button]
            If flagstop <> 0 Then
                flagstop = 0
                If stoptest() Then Exit Do
            End If
        Loop
EndTest:
        testno = 0
        initform()
    End Sub
    ''' <summary>
    ''' Takes a leading character into tunemode and two hex digits after it, so "032" gives testval
    ''' 50. tstpeakdev never reads tunemode.
    ''' </summary>
    Private Sub getpkdevval(ByVal strx As String)
        Dim newval As String
        newval = edittestdat(strx)
        'Error
        If comerr Then Exit Sub
        'All - check length gives V and 2 chr value
        If Len(newval) < 3 Then
            comerr = True
            Exit Sub
        End If
        tunemode = Strings.Left(newval, 1)
        testval = Val("&h" + Mid(newval, 2, 2))
    End Sub
    '
    Private Sub tstintmod()
        ' Internal modulation and TX tuning in the range 0 to 99. Only ZRMS, ZRMT and -1 step
        ' between channels with Next; other types see a single point with the plain label.
        Dim st, st1, r, v As String
        Dim bfl As Integer
        st = ldtesthdr(testno)
        r = CommsCommands.cmndreply(st)
        If comerr Then
            testno = 0
            Exit Sub
        End If
        maxtestval = 99
        mintestval = 0
        'update Label with instructions
        st1 = "Use "
        st1 = st1 + "the slider for coarse adjustments and the up/down "
        st1 = st1 + "buttons for fine adjustment. When adjustment is "
        st1 = st1 + "correct press the Store button to save the value "
        st1 = st1 + "in the radio's memory."
        If gDEVTYPE = conZRMS Or gDEVTYPE = conZRMT Or gDEVTYPE = -1 Then _
         st1 = st1 + " Use the Next button to step to the next channel."
        Labelinstr.Text = st1
        'process tests
Process:
        Do
            getintmodval(r)
            'Error
            If comerr Then Exit Do
            testvalrq = testval
            'Setup controls according to current data
            initadjconts()
            'Set up labels according to mode setting
            showtestval()
            If gPROFILE <> conPROFSTD Then Commandstore.Enabled = True
            If gDEVTYPE = conZRMS Or gDEVTYPE = conZRMT Or gDEVTYPE = -1 Then commandnext.Enabled = True
            st1 = "Internal Mod/Tx Tuning"
            If gDEVTYPE = conZRMS Or gDEVTYPE = conZRMT Or gDEVTYPE = -1 Then
                ' The low four bits of BandFlags choose the label: 1 to 4 mean internal modulation
                ' and higher values mean modulation compensation. Both groups map onto channels 1
                ' to 4.
                If (BandFlags And 15) <= 4 Then
                    st1 = "Internal Mod"
                Else
                    st1 = "Mod compensation"
                End If
                v = (BandFlags And 15)
                ' For 6, (6 - 1) And 3 gives 1, so the label reads Ch2; for 1 or 5 it gives Ch1. v
                ' is a string here and is converted each way because Option Strict is off.
                v = (v - 1 And 3) + 1
                st1 = st1 + " Ch" + v.ToString
                If gDEVTYPE = -1 Then
                    If (BandFlags And 128) Then
                        st1 = st1 + " UHF"
                    Else
                        st1 = st1 + " VHF"
                    End If
                End If
                If gDEVTYPE <> conZRMS Then
                    'Show tuning if not T901
                    If (BandFlags And 64) Then
                        st1 = st1 + " High"
                    Else
                        st1 = st1 + " Low"
                    End If
                End If
            End If
            Labelwarning.Text = st1
            If gDEVTYPE = conZRMS Or gDEVTYPE = conZRMT Or gDEVTYPE = -1 Then
                'If not T201
                If (BandFlags And 15) <= 4 Then
                    If gDEVTYPE = -1 Then
                        'check channels programmed correcly
                        If BandFlags <> 1 And BandFlags <> 66 And _
                         BandFlags <> 131 And BandFlags <> 196 Then
                            MsgBox("Channels not programmed correctly for this test (1=VHF Lo, 2=VHF Hi, 3=UHF Lo, 4=UHF Hi", MsgBoxStyle.Exclamation)
                        End If
                    End If
                    If gDEVTYPE = conZRMT Then
                        bfl = BandFlags And &H7F
                        If bfl <> &H1 And bfl <> &H42 Then
                            MsgBox("Channels not programmed correctly for this test (1=Low band, 2=High band", MsgBoxStyle.Exclamation)
                        End If
                    End If
                End If
            End If
            '
            Do
                System.Windows.Forms.Application.DoEvents()
                'increment test value using up arrow
                If testvalrq > testval And testval < maxtestval Then
                    'increment channel/frequency number
                    st = ldtesthdr(testno)
                    st = st + "U"
                    r = CommsCommands.cmndreply(st)
                    getintmodval(r)
                    'Comms error
                    If comerr Then Exit Do
                    showtestval()
                    changeflag = 1
                    '
                ElseIf testvalrq < testval And testval > mintestval Then
                    'decrement test value using down arrow
                    '
                    'decrement channel and frequency number
                    st = ldtesthdr(testno)
                    st = st + "D"
                    r = CommsCommands.cmndreply(st)
                    getintmodval(r)
                    'Comms error
                    If comerr Then Exit Do
                    showtestval()
                    changeflag = 1
                End If
                'Command['Next'button]
                If (gDEVTYPE = conZRMS Or gDEVTYPE = conZRMT Or gDEVTYPE = -1) And flagnext = 1 Then
                    flagnext = 0
                    If storecheck = False Then GoTo SkipNext
                    st = ldtesthdr(testno)
                    st = st + "N"
                    r = CommsCommands.cmndreply(st)
                    'Comms error
                    If comerr Then Exit Do
                    GoTo Process
                End If
SkipNext:

                'Command['Store'button]
                If flagstore = 1 Then
                    flagstore = 0
                    changeflag = 0
                    st = ldtesthdr(testno)
                    st = st + "S"
                    r = CommsCommands.cmndreply(st)
                    'Comms error
                    If comerr Then Exit Do
                End If
                'Command['Stop'button]
                If flagstop <> 0 Then
                    flagstop = 0
                    If stoptest() Then Exit Do
                End If
            Loop
            Exit Do
        Loop
        testno = 0
        initform()
    End Sub
    ''' <summary>
    ''' Skips the first payload character, reads two hex digits of value and, for ZRMS, ZRMT and -1,
    ''' two of band flags. "03206" gives testval 50 and BandFlags 6.
    ''' </summary>
    Private Sub getintmodval(ByVal strx As String)
        Dim newval As String
        newval = edittestdat(strx)
        'Error
        If comerr Then Exit Sub
        'All - check length gives 2 chr value
        If Len(newval) < 3 Then
            comerr = True
            Exit Sub
        End If
        testval = Val("&h" + Mid(newval, 2, 2))
        'T901/902,TT1100  - get band flags
        If gDEVTYPE = conZRMS Or gDEVTYPE = conZRMT Or gDEVTYPE = -1 Then BandFlags = Val("&h" + Mid(newval, 4, 2))
    End Sub
    ''' <summary>
    ''' Shared by line input and line output. The header carries testno, so the radio gets the right
    ''' test, and the label is chosen from testno. Store is enabled whatever gPROFILE is.
    ''' </summary>
    Private Sub tstlip()
        Dim st, st1, r As String
        st = ldtesthdr(testno)
        r = CommsCommands.cmndreply(st)
        If comerr Then
            testno = 0
            Exit Sub
        End If
        maxtestval = 99
        mintestval = 0
        'update Label with instructions
        st1 = "Adjust line level using "
        st1 = st1 + "the slider for coarse adjustments and the up/down "
        st1 = st1 + "buttons for fine adjustment. When adjustment is "
        st1 = st1 + "correct press the Store button to save the value "
        st1 = st1 + "in the radio's memory."
        Labelinstr.Text = st1
        getlipval(r)
        'Error
        If comerr Then GoTo EndTest
        testvalrq = testval
        'Setup controls according to current data
        initadjconts()
        'Set up labels according to mode setting
        showtestval()
        Commandstore.Enabled = True
        If testno = conlip Then
            st1 = "Set Line Input Level"
        Else
            st1 = "Set Line Output Level"
        End If
        Labelwarning.Text = st1
        '
        Do
            System.Windows.Forms.Application.DoEvents()
            'increment test value using up arrow
            If testvalrq > testval And testval < maxtestval Then
                'increment channel/frequency number
                st = ldtesthdr(testno)
                st = st + "U"
                r = CommsCommands.cmndreply(st)
                getlipval(r)
                'Error
                If comerr Then Exit Do
                showtestval()
                changeflag = 1
                '
            ElseIf testvalrq < testval And testval > mintestval Then
                'decrement test value using down arrow
                '
                'decrement channel/frequency number
                st = ldtesthdr(testno)
                st = st + "D"
                r = CommsCommands.cmndreply(st)
                getlipval(r)
                'Error
                If comerr Then Exit Do
                showtestval()
                changeflag = 1
            End If

            'Command['Store'button]
            If flagstore = 1 Then
                flagstore = 0
                changeflag = 0
                st = ldtesthdr(testno)
                st = st + "S"
                r = CommsCommands.cmndreply(st)
                'comms Error
                If comerr Then Exit Do
            End If
            'Command['Stop'button]
            If flagstop <> 0 Then
                flagstop = 0
                If stoptest() Then Exit Do
            End If
        Loop
EndTest:
        testno = 0
        initform()
    End Sub
    ''' <summary>
    ''' Reads only the first two hex digits as the level, so "1E" gives 30.
    ''' </summary>
    Private Sub getlipval(ByVal strx As String)
        Dim newval As String
        newval = edittestdat(strx)
        'Error
        If comerr Then Exit Sub
        'All - check length gives 2 chr value
        If Len(newval) < 2 Then
            comerr = True
            Exit Sub
        End If
        testval = Val("&h" + Strings.Left(newval, 2))
    End Sub
    '
    Private Sub tstrssi()
        ' RSSI calibration: the user sets the input signal to the level shown in the label and
        ' stores each point. The slider is hidden, so testval is only displayed, and the inner
        ' loop refreshes it by resending the bare header.
        Dim st, st1, r As String
        Dim v As Integer
        st = ldtesthdr(testno)
        r = CommsCommands.cmndreply(st)
        If comerr Then
            testno = 0
            Exit Sub
        End If
        maxtestval = 255
        mintestval = 0
        'update Label with instructions
        st1 = "Set input signal to level shown and press Store to "
        st1 = st1 + "save calibration value in the radios' memory. "
        st1 = st1 + "Step to the next calibration point using the "
        st1 = st1 + "Next button."
        If gDEVTYPE = -1 Or gDEVTYPE = -1 Then
            st1 = st1 + "Tuning calibration is done after "
            st1 = st1 + "the last RSSI calibration point."
        End If
        Labelinstr.Text = st1
        ' 
Process:
        Do
            ' Set on each new point, so Next or Stop asks before leaving a point that was never
            ' stored.
            changeflag = 1
            getrssival(r)
            'Error
            If comerr Then Exit Do
            'Setup controls according to current data
            initadjconts()
            '
            HScrollBar1.Visible = False
            If gPROFILE <> conPROFSTD Then Commandstore.Enabled = True
            commandnext.Enabled = True
            showtestval()
            ' calpoint is a signed offset. The label shows calpoint - 107 dBm and 10^(calpoint/20)
            ' microvolts, so 20 gives "-87dBm(10.0uV)" and 0 gives "-107dBm(1.0uV)".
            st1 = Format(calpoint - 107, "##0")
            st1 = "RSSI cal at " & st1 & "dBm"
            st1 = st1 & "(" & Format(10 ^ (calpoint / 20), "##0.0") & "uV)"
            If gDEVTYPE = conZRMS Or gDEVTYPE = conZRMT Or gDEVTYPE = -1 Then
                st1 = st1 + " Ch" + (BandFlags And 7).ToString
                If gDEVTYPE = -1 Then
                    If (BandFlags And 128) Then
                        st1 = st1 + " UHF"
                    Else
                        st1 = st1 + " VHF"
                    End If
                End If
                If gDEVTYPE <> conZRMS Then
                    'Show tuning if not T901
                    If (BandFlags And 64) Then
                        st1 = st1 + " High"
                    Else
                        st1 = st1 + " Low"
                    End If
                End If
            End If
            Labelwarning.Text = st1
            If gDEVTYPE = -1 Then
                'check channel switch setting if 901/902/TT1100
                If BandFlags <> 1 And BandFlags <> 66 And _
                 BandFlags <> 131 And BandFlags <> 196 Then
                    MsgBox("Channels not programmed correctly for this test (1=VHF Lo, 2=VHF Hi, 3=UHF Lo, 4=UHF Hi", MsgBoxStyle.Exclamation)
                End If

            End If
            If gDEVTYPE = conZRMT Then
                v = BandFlags And &H7F
                If v <> &H1 And v <> &H42 Then
                    MsgBox("Channels not programmed correctly for this test (1=Low band, 2=High band", MsgBoxStyle.Exclamation)
                End If
            End If
            '
            Do
                System.Windows.Forms.Application.DoEvents()
                'Command['Next'button]
                If flagnext = 1 Then
                    flagnext = 0
                    If storecheck = False Then GoTo SkipNext
                    st = ldtesthdr(testno)
                    st = st + "N"
                    ' The reply to N is parsed at Process, and changeflag is set again for the new
                    ' point.
                    r = CommsCommands.cmndreply(st)
                    'comms eror
                    If comerr Then Exit Do
                    GoTo Process
                End If
SkipNext:

                'Command['Store'button]
                If flagstore = 1 Then
                    flagstore = 0
                    changeflag = 0
                    st = ldtesthdr(testno)
                    st = st + "S"
                    r = CommsCommands.cmndreply(st)
                    'comms eror
                    If comerr Then Exit Do
                End If
                'Command['Stop'button]
                If flagstop <> 0 Then
                    flagstop = 0
                    If stoptest() Then Exit Do
                End If
                'Get RSSI and frequency offset values
                timerval = 2
                ' Waits in commsform.delay with timerval set to 2, then sends the bare header for
                ' a fresh reading. This polling takes the place of the slider stepping used in the
                ' other tests.
                commsform.delay()
                st = ldtesthdr(testno)
                r = CommsCommands.cmndreply(st)
                'comms eror
                If comerr Then Exit Do
                getrssival(r)
                'Error
                If comerr Then Exit Do
                showtestval()
            Loop
            Exit Do
        Loop
        testno = 0
        initform()
    End Sub
    ''' <summary>
    ''' The first two hex digits are the signed cal point and the next two the reading, followed by
    ''' band flags for ZRMS, ZRMT and -1. "EC4A" gives calpoint -20 (236 - 256) and testval 74.
    ''' </summary>
    Private Sub getrssival(ByVal strx As String)
        Dim newval As String
        newval = edittestdat(strx)
        'Error
        If comerr Then Exit Sub
        '06/09/07 TT9500 check
        If Len(newval) < 3 Then
            comerr = True
            Exit Sub
        End If
        calpoint = Val("&h" + Strings.Left(newval, 2))
        ' Values above 127 are two's complement negatives.
        If calpoint > 127 Then calpoint = calpoint - 256
        testval = Val("&h" + Mid(newval, 3, 2))
        If gDEVTYPE = conZRMS Or gDEVTYPE = conZRMT Or gDEVTYPE = -1 Then
            'If not T201 - get band flags
            BandFlags = Val("&h" + Mid(newval, 5, 2))
        End If
    End Sub
    '
    Private Sub tsttestrssi()
        ' Live RSSI readout on the channel chosen in Combochan. Only the first request carries the
        ' channel: gRSSICHAN 12 becomes "0C", giving ")T0A0C", while the polling requests send
        ' only ")T0A".
        Dim st, st1, r As String
        st = ldtesthdr(testno)
        Dim v As String
        v = Hex(gRSSICHAN)
        While Len(v) < 2
            v = "0" + v
        End While
        st = st & v
        r = CommsCommands.cmndreply(st)
        If comerr Then
            testno = 0
            Exit Sub
        End If
        ' The 0 to 45 range serves only the progress bar, because the slider and the value label
        ' are hidden below.
        maxtestval = 45
        mintestval = 0
        'update Label with instructions
        x = "Verify that signal values shown are correct."
        Labelinstr.Text = x
        ' A bad first reply skips straight to EndTest.
        gettestrssival(r)
        'Error
        If comerr Then GoTo EndTest
        'Setup controls according to current data
        initadjconts()
        '
        HScrollBar1.Visible = False
        Labelval.Visible = False
        showtestval()
        Do
            System.Windows.Forms.Application.DoEvents()
            'Command['Stop'button]
            If flagstop <> 0 Then
                flagstop = 0
                If stoptest() Then Exit Do
            End If
            'Get RSSI and frequency offset values
            timerval = 2
            commsform.delay()
            st = ldtesthdr(testno)
            r = CommsCommands.cmndreply(st)
            'Comms error
            If comerr Then Exit Do
            gettestrssival(r)
            If comerr Then Exit Do
            showtestval()
            st1 = "rssi " & rssival & "dBm"
            If gDEVTYPE = -1 Or gDEVTYPE = -1 Then
                st1 = st1 + " offset " & tuning & "%fsd"
            End If
            Labelwarning.Text = st1
        Loop
EndTest:
        testno = 0
        initform()
    End Sub
    ''' <summary>
    ''' Turns the first payload byte into a signed level and builds the dBm text and the bar value.
    ''' For hex 14 (20), rssival is "-87" and the bar gets 35; for E2 (-30), rssival is "&lt;-122"
    ''' and the bar gets 0.
    ''' </summary>
    Private Sub gettestrssival(ByVal strx As String)
        Dim newval As String
        newval = edittestdat(strx)
        'Comms error
        If comerr Then Exit Sub
        'TT9500 check length gives 4 chr value
        If Len(newval) < 4 Then
            comerr = True
            Exit Sub
        End If
        testval = Val("&h" + Strings.Left(newval, 2))
        'make negative two's compliment number
        If testval > 127 Then testval = testval - 256
        rssival = Format(testval - 107, "###0")
        If testval > 30 Then
            rssival = ">-77"
        End If
        If testval < -15 Then
            rssival = "<-122"
        End If
        ' Offset by 15 so levels from -15 upward map onto the 0 to 45 bar; anything outside that
        ' range is clamped.
        testval = testval + 15
        If testval < 0 Then testval = 0
        If testval > 45 Then testval = 45
        If gDEVTYPE = -1 Or gDEVTYPE = -1 Then
            'Show tuning if T1306
            calpoint = Val("&h" + Mid(newval, 3, 2))
            If calpoint > 127 Then calpoint = calpoint - 256
            ' For type -1 the second byte is a signed tuning offset, shown as text beyond plus or
            ' minus 100.
            tuning = Format(calpoint, "##0")
            If calpoint > 100 Then
                tuning = ">100"
            End If
            If calpoint < -100 Then
                tuning = "<-100"
            End If
        End If
    End Sub
    '
    Private Sub tsttemppsu()
        ' Polls the supply and temperature readings, appending "00" to every request. No range or
        ' bar is set up, so only the label shows the values.
        Dim st, st1, r As String
        st = ldtesthdr(testno)
        st = st & "00"
        r = CommsCommands.cmndreply(st)
        If comerr Then
            testno = 0
            Exit Sub
        End If
        'update Label with instructions
        st1 = "Verify that voltage and temperature values shown "
        st1 = st1 + "are correct."
        Labelinstr.Text = st1
        '
        Do
            System.Windows.Forms.Application.DoEvents()
            'Command['Stop'button]
            If flagstop <> 0 Then
                flagstop = 0
                If stoptest() Then Exit Do
            End If
            'Get voltage and temperature values
            timerval = 2
            commsform.delay()
            st = ldtesthdr(testno)
            st = st & "00"
            r = CommsCommands.cmndreply(st)
            'Comms error
            If comerr Then Exit Do
            gettemppsuval(r)
            'comms error
            If comerr Then Exit Do
            ' testval is in tenths of a volt and calpoint is a signed temperature, so hex 78 and
            ' 19 show "psu 12.0V temp 25deg.C".
            x = Format(testval / 10, "#0.0")
            x = "psu " & x & "V temp "
            x = x & Format(calpoint, "##0")
            x = x & "deg.C"
            Labelwarning.Text = x
        Loop
        testno = 0
        initform()
    End Sub
    '
    Private Sub gettemppsuval(ByVal strx As String)
        ' Needs at least eight characters but reads only characters five and six as the supply
        ' value and seven and eight as the signed temperature. "00007819" gives testval 120 and
        ' calpoint 25.
        Dim newval As String
        newval = edittestdat(strx)
        'Comms error
        If comerr Then Exit Sub
        'gets 8 chr value
        If Len(newval) < 8 Then
            comerr = True
            Exit Sub
        End If
        testval = Val("&h" + Mid(newval, 5, 2))
        calpoint = Val("&h" + Mid(newval, 7, 2))
        If calpoint > 127 Then calpoint = calpoint - 256
    End Sub
    '
    Private Function ldtesthdr(ByVal testnumber As Integer) As String
        ' Writes the test number as at least two upper-case hex digits behind ")T", so 11 gives
        ' ")T0B" and 2 gives ")T02".
        ldtesthdr = Hex(testnumber)
        While Len(ldtesthdr) < 2
            ldtesthdr = "0" + ldtesthdr
        End While
        ldtesthdr = ")T" + ldtesthdr
    End Function
    '
    Private Function edittestdat(ByVal strx As String) As String
        'test for correct returned datastring
        Dim v As Integer
        ' Checks that a reply starts with "(T" and echoes the running testno in its next two hex
        ' digits with bit 7 masked off; bit 7 set makes the PC beep. For "(T8B1234" while testno
        ' is 11, 8B is 139, the beep sounds, 139 And 127 is 11, and "1234" is returned. On a bad
        ' prefix or test number it shows a message, sets comerr and returns an empty string.
        Dim chck As Boolean
        Dim st As String
        edittestdat = ""
        v = 0
        chck = False
        If Strings.Left(strx, 2) <> "(T" Or Len(strx) < 4 Then
            MsgBox("Bad response to test instruction.", MsgBoxStyle.Exclamation)
            comerr = True
            edittestdat = ""
            Exit Function
        End If
        v = Val("&h" + Mid(strx, 3, 2))
        If (v And 128) <> 0 Then chck = True
        v = v And &H7F
        If v <> testno Then
            MsgBox("Wrong test number returned in response to test instruction.", MsgBoxStyle.Exclamation)
            comerr = True
            edittestdat = ""
            Exit Function
        End If
        If chck Then Beep()
        ' Drops "(T" and the two echo digits. A four-character reply yields an empty payload,
        ' which the length checks in every get routine reject.
        st = Strings.Right(strx, Len(strx) - 4)
        edittestdat = st
    End Function
    '
    Private Sub showtestval()
        Labelval.Text = Format(testval, "##0")
        ' The bar value is capped at maxtestval because a ProgressBar throws when Value is set
        ' outside its range.
        XX = testval
        If XX > maxtestval Then XX = maxtestval
        ProgressBar1.Value = XX
    End Sub
    '
    Private Sub initadjconts()
        ' initcomplete is 0 while the scroll bar is set, so the ValueChanged event it raises does
        ' not copy into testvalrq. Minimum and Maximum are set before Value, and a value above
        ' maxtestval is shown at the maximum.
        initcomplete = 0
        'setup progress and scroll bar
        ProgressBar1.Minimum = mintestval
        ProgressBar1.Maximum = maxtestval
        HScrollBar1.Minimum = mintestval
        HScrollBar1.Maximum = maxtestval
        If testval <= maxtestval Then
            ProgressBar1.Value = testval
            HScrollBar1.Value = testval
        Else
            ProgressBar1.Value = maxtestval
            HScrollBar1.Value = maxtestval
        End If
        ProgressBar1.Visible = True
        HScrollBar1.Visible = True
        Labelval.Visible = True
        initcomplete = 1
    End Sub
    '
    Private Sub HScrollBar1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HScrollBar1.Scroll, HScrollBar1.ValueChanged
        ' Both Scroll and ValueChanged feed testvalrq, so dragging, clicking and the U/D keys all
        ' reach the test loop the same way; events raised during setup are ignored.
        If initcomplete = 0 Then Exit Sub
        testvalrq = HScrollBar1.Value
    End Sub
    Private Function storecheck() As Boolean
        Dim v As Integer
        ' Only asks when Store is enabled and changeflag is set; in every other case Next and Stop
        ' proceed.
        storecheck = True
        If Commandstore.Enabled = False Then Exit Function
        If changeflag = 0 Then Exit Function
        Dim st As String
        st = "You did not store the last adjustment, do you wish to continue ?"
        ' Yes clears changeflag so the same change is not asked about again; No returns False and
        ' the caller stays on the point.
        v = MsgBox(st, MsgBoxStyle.YesNo)
        If v = MsgBoxResult.Yes Then
            changeflag = 0
        Else
            storecheck = False
        End If
    End Function
    '
    ' False when the user stays on the point to store the last adjustment; the test goes on.
    Private Function stoptest() As Boolean
        Dim st, r As String
        '
        If storecheck = False Then Exit Function
        ' Once stopping is accepted, testno is cleared before the reset is sent, and True is
        ' returned whatever the reply.
        stoptest = True
        testno = 0
        st = ")T00"
        r = CommsCommands.cmndreply(st)
        ' "*" is taken as the reset acknowledgement; any other reply only brings up a warning.
        If r = "*" Then Exit Function
        MsgBox("Device did not reset correctly.", MsgBoxStyle.Exclamation)
    End Function
End Class
