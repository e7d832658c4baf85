Friend Class Rssimonform
	Inherits System.Windows.Forms.Form
	Dim monon As Integer
	Dim flagstop As Integer
	Dim testval As Integer
	Dim rssival As String
	Dim initcomplete As Integer
	Dim N As Integer
	Dim x As String
	Dim discard As Integer

	Private Sub Rssimonform_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

		Icon = New Icon(Me.GetType, "Selrovo.ico")

		initcomplete = 0

		' If the link cannot be opened, it is closed again and MAINFORM is re-enabled before this
		' form disposes itself.
		If Not OpenComms(Me, False) Then
			CloseComms()
			MAINFORM.Enabled = True
			Me.Dispose()
			Exit Sub
		End If

		Application.DoEvents()

		If gRSSICHAN < 1 Then gRSSICHAN = 1
		Combochan.Items.Clear()
		For N = 1 To conMAXICHAN
			Combochan.Items.Add(Trim(Str(N)))
		Next N
		Combochan.SelectedIndex = gRSSICHAN - 1

		initcomplete = 1
		initform()

	End Sub

	Private Sub Rssimonform_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
		' The monitor loop is still on the call stack, so closing is refused until it has stopped.
		If monon Then
			x = "Please stop the monitor before closing this page"
			discard = MsgBox(x, MsgBoxStyle.Exclamation)
			eventArgs.Cancel = True
		End If
	End Sub

	Private Sub Rssimonform_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
		CloseComms()
		MAINFORM.Enabled = True
	End Sub

	Private Sub Combochan_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combochan.SelectedIndexChanged
		If initcomplete = 0 Then Exit Sub
		gRSSICHAN = Combochan.SelectedIndex + 1
	End Sub

	Private Sub Commandstop_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Commandstop.Click
		flagstop = 1
	End Sub

	Private Sub Commandstart_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Commandstart.Click

		Dim st, r As String

		'check that the radio is responding
		CommsFunc = 1
		If Not docomms() Then Exit Sub

		' Test 10 with the channel as two hex digits, as the calibration form's RSSI test sends it.
		x = Hex(gRSSICHAN)
		Do While Len(x) < 2
			x = "0" & x
		Loop
		st = ")T0A" & x

		monon = 1
		flagstop = 0
		Commandstart.Enabled = False
		Combochan.Enabled = False
		Labelstatus.Text = "Monitor running"

		Do
			r = cmndreply(st)
			If comerr Then Exit Do
			If Strings.Left(r, 4) <> "(T0A" Then
				x = "Bad response to test instruction."
				discard = MsgBox(x, MsgBoxStyle.Exclamation)
				comerr = True
				Exit Do
			End If
			getrssival(r)
			If comerr Then Exit Do
			Labelrssi.Text = "rssi " & rssival & "dBm"
			ProgressBar1.Value = testval
			'Command['Stop'button]
			Application.DoEvents()
			If flagstop <> 0 Then Exit Do
			timerval = 2
			commsform.delay()
			' The bare header re-reads the level without changing the radio's state.
			st = ")T0A"
		Loop

		flagstop = 0
		cmndreply(")T00")
		monon = 0
		initform()

	End Sub

	Private Sub getrssival(ByVal strx As String)
		' The signed byte after "(T0A" is dB over 1 uV; dBm is that value - 107.
		If Len(strx) < 6 Then
			comerr = True
			Exit Sub
		End If
		testval = Val("&h" + Mid(strx, 5, 2))
		If testval > 127 Then testval = testval - 256
		rssival = Format(testval - 107, "###0")
		If testval > 30 Then
			rssival = ">-77"
		End If
		If testval < -15 Then
			rssival = "<-122"
		End If
		' The bar shows -15..30 as 0..45.
		testval = testval + 15
		If testval < 0 Then testval = 0
		If testval > 45 Then testval = 45
	End Sub

	Private Sub initform()
		Labelstatus.Text = "Monitor stopped"
		Commandstart.Enabled = True
		Combochan.Enabled = True
	End Sub

End Class
