' Lets the user view and edit the channel table gtvCHANDAT, whose rows hold a receive frequency in
' Hz, a transmit frequency in Hz and a band flag (128 for UHF, 0 otherwise). Load calls savegtvs,
' counts the rows in use and fills the list. Add and delete then change gtvCHANDAT in place and
' redraw it with loadchlist. Add passes each typed frequency to checkfreq through the shared field
' x, and checkfreq leaves XX at 1 on failure and 0 on success.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class Chanform
	Inherits System.Windows.Forms.Form

	Dim chlistindex As Short 'channel list listbox index numbers
	Dim chdat As String
	Dim chno As Integer
	''' <summary>
	''' Number of rows in use. The list always shows one extra blank entry at this index, so
	''' selecting it appends.
	''' </summary>
	Dim chlistsize As Integer
	Dim initcomplete As Byte
	''' <summary>
	''' Scratch text for messages; it also holds the entry that checkfreq validates.
	''' </summary>
	Dim x As String
	''' <summary>
	''' Loop counter, also overwritten by checkfreq with the channel step in Hz.
	''' </summary>
	Dim N As Integer
	''' <summary>
	''' checkfreq leaves 1 here for a rejected entry and 0 for a good one; loadchlist reuses it for
	''' frequencies.
	''' </summary>
	Dim XX As Integer
	Dim discard As Integer

	Private Sub Chanform_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

		Me.Icon = New System.Drawing.Icon(Me.GetType(), "Selrovo.ico")
		savegtvs()
		' Incremented here and decremented by OK and Cancel before they close.
		slayer = slayer + 1
		' displays channels on a cascaded channel spacing basis if selected option is No
		If gtvCHINCEN <> 0 Then CHANSTUFF()

		If gtvCHINCEN <> 0 Then
			'top of channel table
			chlistsize = gtvTOPCHAN
		Else
			' gets the number of channels defined, and channel table top:
			chlistsize = 0
			' Rows are counted up to the first one with a zero receive frequency, capped at
			' conMAXDCHAN.
			Do While gtvCHANDAT(chlistsize, 0) <> 0
				chlistsize = chlistsize + 1
				If chlistsize = conMAXDCHAN Then Exit Do
			Loop
		End If

		initcontrols()
		initform()

	End Sub

	Private Sub CommandOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Commandok.Click
		' Edits are already in gtvCHANDAT, so OK closes without restoring anything.
		slayer = slayer - 1
		Me.Close()
	End Sub

	Private Sub commandcancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Commandcancel.Click
		'If checkvars flags a bad value, focus has been set, and there's nothing more to do now
		If checkvars() Then
			Exit Sub
		End If
		'If checkvars does not catch any bad entries end form and put old values back in general table
		slayer = slayer - 1
		loadgtvs()
		Me.Close()
	End Sub

	Private Sub listchans_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Listchans.KeyDown

		' While editing is disabled, any key only beeps; otherwise only the Delete key acts.
		If Not Commandchdel.Enabled Then
			Beep()
			Exit Sub
		End If

		If eventArgs.KeyCode = Keys.Delete Then
			commandchdel_Click(Commandchdel, New System.EventArgs())
		End If
	End Sub

	Private Sub commandchdel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Commandchdel.Click

		chlistindex = Listchans.SelectedIndex
		If chlistindex < 0 Then
			x = "Highlight an entry first"
			discard = VB.MsgBox(x, MsgBoxStyle.Exclamation)
			Exit Sub
		End If
		' Selecting the trailing blank entry deletes nothing.
		If chlistindex >= chlistsize Then Exit Sub

		' Rows after the selection move up one; with 3 rows, deleting row 1 copies row 2 to 1 and
		' row 3 to 2, leaving 2.
		For N = chlistindex To chlistsize - 1
			gtvCHANDAT(N, 0) = gtvCHANDAT(N + 1, 0)
			gtvCHANDAT(N, 1) = gtvCHANDAT(N + 1, 1)
			gtvCHANDAT(N, 2) = gtvCHANDAT(N + 1, 2)
		Next N
		chlistsize = chlistsize - 1

		loadchlist()
		Listchans.SelectedIndex = chlistindex

	End Sub

	Private Sub Commandchadd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Commandchadd.Click

		x = Me.Textrxf.Text
		If x = "" Then
			x = "Enter RX and TX frequencies first"
			discard = VB.MsgBox(x, MsgBoxStyle.Exclamation)
			Exit Sub
		End If
		' x holds the text for checkfreq, which sets XX nonzero when it rejects it.
		checkfreq()
		If XX Then Exit Sub
		' A disabled transmit box holds "disabled" and is not checked; Val of it gives 0, so the
		' transmit frequency is stored as 0 and listed as disabled.
		If Not Texttxf.Enabled Then
		Else
			x = Me.Texttxf.Text
			If x = "" Then
				x = "Enter RX and TX frequencies first"
				discard = VB.MsgBox(x, MsgBoxStyle.Exclamation)
				Exit Sub
			End If
			checkfreq()
			If XX Then Exit Sub
		End If

		If chlistsize >= conMAXDCHAN Then
			x = "No more channels can be added, delete a channel first"
			discard = VB.MsgBox(x, MsgBoxStyle.Exclamation)
			Exit Sub
		End If
		chlistindex = Listchans.SelectedIndex
		' With no selection the channel is appended at the end.
		If chlistindex < 0 Then chlistindex = chlistsize
		If chlistindex >= chlistsize Then
		Else
			' Rows from the insertion point move down one, last first so none is overwritten;
			' inserting at row 1 of 3 copies 3 to 4, 2 to 3, then 1 to 2.
			For N = chlistsize To chlistindex Step -1
				gtvCHANDAT(N + 1, 0) = gtvCHANDAT(N, 0)
				gtvCHANDAT(N + 1, 1) = gtvCHANDAT(N, 1)
				gtvCHANDAT(N + 1, 2) = gtvCHANDAT(N, 2)
			Next N
		End If
		' Megahertz text becomes Hz: "145.5" gives 145500000.
		gtvCHANDAT(chlistindex, 0) = CInt(VB.Val(Textrxf.Text) * 1000000#)
        gtvCHANDAT(chlistindex, 1) = CInt(VB.Val(Texttxf.Text) * 1000000#)
		If (gDEVTYPE = conZRMT Or gDEVTYPE = -1) And RadioButtonUHF.Checked Then
			' The third column reads 128 for UHF; loadchlist reads it back to show VHF or UHF.
			gtvCHANDAT(chlistindex, 2) = 128
		Else
			gtvCHANDAT(chlistindex, 2) = 0
		End If
		chlistsize = chlistsize + 1

		loadchlist()
		' Selection moves to the row the new one pushed down, so later adds land after it in entry
		' order.
		chlistindex = chlistindex + 1
		Listchans.SelectedIndex = chlistindex
	End Sub

	Private Sub initcontrols()
		initcomplete = 0
		initcomplete = 1
	End Sub

	Private Sub initform()
		initcomplete = 0
		loadchlist()
		If gDEVTYPE <> conZRMT And gDEVTYPE <> -1 Then
			'Beep ranges not applicable for non-fixed frequency devices
			RadioButtonVHF.Visible = False
			RadioButtonUHF.Visible = False
		Else
			RadioButtonVHF.Visible = True
			RadioButtonUHF.Visible = True
			RadioButtonVHF.Checked = True
		End If
		' Editing is allowed only with incremental mode off and gBANDEN equal to 1.
		If gtvCHINCEN = 0 And gBANDEN = 1 Then
			x = "Enter frequencies to the Receive and Transmit boxes "
			x = x & "in Megahertz. Highlight the table position at "
			x = x & "which the new channel is to be inserted and "
			x = x & "click the 'add' button. Use the 'delete' "
			x = x & "button to remove a highlighted entry."
			If gDEVTYPE = conZRMT Or gDEVTYPE = -1 Then
                ' The limits are in Hz and shown as whole megahertz.
                x = x & "VHF range " & VB.Int(conZRMDminfV / 1000000).ToString("G3") & "MHz "
                x = x & "to " & VB.Int(conZRMDmaxfV / 1000000).ToString("G3") & "MHz. "
                x = x & "UHF range " & VB.Int(conZRMDminfU / 1000000).ToString("G3") & "MHz "
                x = x & "to " & VB.Int(conZRMDmaxfU / 1000000).ToString("G3") & "MHz. "
			End If
			Commandchadd.Enabled = True
			Commandchdel.Enabled = True
			Textrxf.Enabled = True
			' Device type -1 takes no transmit frequency.
			If gDEVTYPE = -1 Then
				Texttxf.Text = "disabled"
				Texttxf.Enabled = False
				Labeltransmit.Enabled = False
			Else
				Texttxf.Enabled = True
			End If
		Else
			x = "Frequencies may not be edited in incremental channel "
			x = x & "selection mode or if a pre-loaded frequency "
			x = x & "range is selected."
			Commandchadd.Enabled = False
			Commandchdel.Enabled = False
			Textrxf.Enabled = False
			Texttxf.Enabled = False
			If gDEVTYPE = -1 Then
				Texttxf.Text = "disabled"
				Labeltransmit.Enabled = False
			End If
		End If
		Labelhelp.Text = x
		initcomplete = 1
	End Sub

	Private Sub loadchlist()

		'NB clear the ListView ctls
		Listchans.Items.Clear()

		If chlistsize = 0 Then
		Else
			'block added to show blank for rx frequency if transn
			'is DISABLED in the maker's software
			For chno = 0 To chlistsize - 1
				If gDEVTYPE <> conZRMT And gDEVTYPE <> -1 Then
					' Channel numbers are one-based, and Str puts a space before them.
					chdat = Str(chno + 1) & vbTab
				Else
					If gtvCHANDAT(chno, 2) = 0 Then
						chdat = Str(chno + 1) & " VHF" & vbTab
					Else
						chdat = Str(chno + 1) & " UHF" & vbTab
					End If
				End If
				XX = gtvCHANDAT(chno, 0)
				' A zero frequency is listed as disabled rather than as 0.
				If XX Then
					x = Format(XX / 1000000.0#, "###.#####0")
				Else
					x = "disabled     "
				End If
				chdat = chdat & x & vbTab
				XX = gtvCHANDAT(chno, 1)
				If XX Then
					x = Format(XX / 1000000.0#, "###.#####0")
				Else
					x = "disabled     "
				End If
				chdat = chdat & x
				Listchans.Items.Add(chdat)
			Next chno
		End If
		' This blank entry after the last row lets the user pick the position one past the end for
		' add.
		Listchans.Items.Add("    ")

	End Sub

	Private Sub checkfreq()
		'checks channel values entered in boxes for validity.  MHz only!
		For N = 1 To Len(x)
			' Only digits and dots pass; any other character rejects the entry.
			If Mid(x, N, 1) = "." Then GoTo checkfreq2
			If Mid(x, N, 1) < "0" Then
			ElseIf Mid(x, N, 1) <= "9" Then
				GoTo checkfreq2
			End If
			x = "Frequency entries must be numeric values"
			discard = VB.MsgBox(x, MsgBoxStyle.Exclamation)
			XX = 1
			Exit Sub
checkfreq2:
		Next N

		' For these device types the range follows the VHF/UHF choice; otherwise gRXFREQMIN and
		' gTXFREQMAX keep the values they already hold.
		If gDEVTYPE = conZRMT Or gDEVTYPE = -1 Then
			If RadioButtonVHF.Checked Then
				gRXFREQMIN = conZRMDminfV
				gTXFREQMAX = conZRMDmaxfV
			Else
				gRXFREQMIN = conZRMDminfU
				gTXFREQMAX = conZRMDmaxfU
			End If
		End If

		' An entry too large for an Integer counts as Integer.MaxValue, which is out of range.
		XX = CInt(Math.Min(VB.Val(x) * 1000000.0#, Integer.MaxValue))
		' The receive minimum and transmit maximum bound both receive and transmit entries.
		If (XX >= gRXFREQMIN) And (XX <= gTXFREQMAX) Then
		Else
			x = "Frequency is outside selected frequency range"
			discard = VB.MsgBox(x, MsgBoxStyle.Exclamation)
			XX = 1
			Exit Sub
		End If

		' The step is 6250 Hz, or 5000 Hz when gtvCHANSPAC is 1, times gREFMUL.
		N = 6250
		If gtvCHANSPAC = 1 Then N = 5000
		N = N * gREFMUL

		' With a 6250 Hz step, 145500000 / 6250 = 23280 passes, while 145510000 / 6250 = 23281.6
		' is rejected.
		If XX / N = Int(XX / N) Then
		Else
			x = "Frequencies must be a multiple of "
			x = x & Str(N) & "Hz for current channel increment selection"
			discard = VB.MsgBox(x, MsgBoxStyle.Exclamation)
			XX = 1
			Exit Sub
		End If

		' Zero tells the caller the entry passed.
		XX = 0

	End Sub

End Class
