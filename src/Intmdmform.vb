' Edits a set of shared interface settings held in global gtv* variables. On load the globals are
' saved with savegtvs, every list is filled by initcontrols, and initform copies the globals into
' the controls and decides which controls are shown, enabled and labelled. Each handler writes its
' control's value straight back to a global. Handlers whose change affects other controls call
' initform again. The field initcomplete is 0 while controls are being set from code, so the
' handlers that test it ignore those changes. Cancel restores the saved globals with loadgtvs
' unless checkvars returns True, and OK keeps the edits.
Imports System.Math
Friend Class Intmdmform
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Set to 0 by initcontrols and initform while they change controls, and back to 1 when they
	''' finish. Handlers that test it skip their write-back during those changes. For example,
	''' initform can force Combofbits to 0 when gtvECEN is set, and the guard stops that from
	''' overwriting gtvFBITS7.
	''' </summary>
	Dim initcomplete As Integer
	''' <summary>
	''' Loop counter and scratch integer shared by initcontrols, initform and the network ID check;
	''' none of them relies on a value left by another.
	''' </summary>
	Dim N As Integer
	''' <summary>
	''' Scratch text for message boxes and the tone-set entry; discard only receives the MsgBox
	''' return value.
	''' </summary>
	Dim x As String
	Dim discard As Integer
	''' <summary>
	''' The button is only shown by initform for the routing protocols and for conIFPSKSF and
	''' conIFPSKMP. DoEvents lets pending window messages run before the modal dialog takes over. A
	''' form shown with ShowDialog is not disposed when it closes, so each branch disposes its
	''' dialog after it returns.
	''' </summary>
	Private Sub Commandruted_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Commandruted.Click
		System.Windows.Forms.Application.DoEvents()
		' conIFPSKSF and conIFPSKMP edit their tables in SFaddrForm. Every other protocol that
		' shows the button uses ruttabform.
		If Not (gtvIFPRTCL = conIFPSKSF) And Not (gtvIFPRTCL = conIFPSKMP) Then
			ruttabform.ShowDialog(Me)
			ruttabform.Dispose()
		Else
			SFaddrForm.ShowDialog(Me)
			SFaddrForm.Dispose()
		End If
	End Sub
	''' <summary>
	''' The order matters. savegtvs must run before any control can change a global, so that Cancel
	''' can restore them. initcontrols must fill the lists before initform selects indexes in them,
	''' because a SelectedIndex beyond the item count throws.
	''' </summary>
	Private Sub Intmdmform_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Me.Icon = New System.Drawing.Icon(Me.GetType(), "Selrovo.ico")
		Call savegtvs()
		' slayer is raised here and lowered on the OK path and on the Cancel path that closes, so
		' the count stays balanced for each open form.
		slayer = slayer + 1
		Call initcontrols()
		Call initform()
	End Sub
	Private Sub commandcancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Commandcancel.Click
		' When checkvars returns True the form stays open, and both slayer and the edited globals
		' are left as they are.
		If checkvars() = True Then Exit Sub
		slayer = slayer - 1
		Call loadgtvs()
		Me.Close()
	End Sub
	Private Sub CommandOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Commandok.Click
		' No restore is needed, because every handler has already written its change into the
		' globals.
		slayer = slayer - 1
		Me.Close()
	End Sub
	Private Sub Comboiftyp_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Comboiftyp.SelectedIndexChanged
		' Switching between RS232 and RS485 reruns initform, so the duplex list and the RTS/CTS
		' box are reset for the new interface type.
		gtvIFTYP = Comboiftyp.SelectedIndex
		Call initform()
	End Sub
	Private Sub Comboifhdp_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Comboifhdp.SelectedIndexChanged
		If initcomplete = 0 Then Exit Sub
		' Under RS232 initform forces this list to 0 and disables it. Recording only while it is
		' enabled keeps gtvIFHDP for a later switch back to RS485.
		If Comboifhdp.Enabled = True Then gtvIFHDP = Comboifhdp.SelectedIndex
	End Sub
	Private Sub Combosbaud_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combosbaud.SelectedIndexChanged
		' The stored value is the list index, not the rate: index 3 is "1200" and index 8 is
		' "38400".
		gtvSBAUD = Combosbaud.SelectedIndex
	End Sub
	Private Sub Combosbits_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combosbits.SelectedIndexChanged
		' Index 0 is "8" and index 1 is "7", so a stored 1 selects 7 data bits.
		gtvSBITS7 = Combosbits.SelectedIndex
	End Sub
	Private Sub Combosparity_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combosparity.SelectedIndexChanged
		' None gives 0/0, Even gives gtvSPAREN 1 and gtvSODP 0, and Odd gives 1/1. initform maps
		' these flags back to an index.
		gtvSPAREN = 0
		gtvSODP = 0
		If Combosparity.SelectedIndex <> 0 Then gtvSPAREN = 1
		If Combosparity.SelectedIndex = 2 Then gtvSODP = 1
	End Sub
	Private Sub Combosstop_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combosstop.SelectedIndexChanged
		' Index 0 means one stop bit and index 1 means two.
		gtvSSTOP2 = Combosstop.SelectedIndex
	End Sub
	Private Sub Combodcdop_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combodcdop.SelectedIndexChanged
		' Index 0 gives gtvDCDBSY 1 and gtvDCDBUF 0. Index 1 gives 0/0, and index 2 gives 0/1.
		' initform reverses this mapping.
		gtvDCDBSY = 1
		gtvDCDBUF = 0
		If Combodcdop.SelectedIndex <> 0 Then gtvDCDBSY = 0
		If Combodcdop.SelectedIndex = 2 Then gtvDCDBUF = 1
	End Sub
	Private Sub Combofbaud_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combofbaud.SelectedIndexChanged
		If initcomplete = 0 Then Exit Sub
		' Indexes 0 to 3 are 150 to 1200 baud and are always accepted. Higher rates are refused
		' only when gtvOPMODE is conXAUDTOX or conSWINTXTOX.
		If Combofbaud.SelectedIndex <= 3 Then GoTo fbaud_ok
		If gtvOPMODE = conXAUDTOX Then GoTo badfbaud
		If gtvOPMODE = conSWINTXTOX Then GoTo badfbaud
		GoTo fbaud_ok
badfbaud:
		x = "Baud rate may not exceed 1200 for operation with "
		x = x & "TOX enabled."
		discard = MsgBox(x, MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly)
		' Example: choosing 4800 (index 5) with gtvOPMODE = conXAUDTOX shows the message and sets
		' index 3. That raises this handler again, which takes the index-3 path, stores 3 and
		' rebuilds the form.
		Combofbaud.SelectedIndex = 3
		Combofbaud.Focus()
		Exit Sub
fbaud_ok:
		gtvFFBAUD = Combofbaud.SelectedIndex
		' The tone set list, the sync list and the FEC box all depend on gtvFFBAUD, so the form is
		' rebuilt.
		Call initform()
	End Sub
	Private Sub Combofbits_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combofbits.SelectedIndexChanged
		If initcomplete = 0 Then Exit Sub
		gtvFBITS7 = Combofbits.SelectedIndex
	End Sub
	Private Sub Combofparity_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combofparity.SelectedIndexChanged
		gtvFPAREN = 0
		gtvFODP = 0
		' Uses the same None/Even/Odd flag mapping as the serial parity list.
		If Combofparity.SelectedIndex <> 0 Then gtvFPAREN = 1
		If Combofparity.SelectedIndex = 2 Then gtvFODP = 1
	End Sub
	Private Sub Combofstop_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combofstop.SelectedIndexChanged
		gtvFSTOP2 = Combofstop.SelectedIndex
	End Sub
	Private Sub Combotoneset_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combotoneset.SelectedIndexChanged
		' Above index 3 this list holds one fixed entry at index 0. Ignoring it keeps gtvTONESET
		' for a later return to a low rate.
		If gtvFFBAUD > 3 Then Exit Sub
		gtvTONESET = Combotoneset.SelectedIndex
	End Sub
	Private Sub Combosync_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combosync.SelectedIndexChanged
		' Above index 3 initform forces this list to Synchronous and disables it, and this check
		' keeps gtvASYNC unchanged meanwhile.
		If gtvFFBAUD > 3 Then Exit Sub
		gtvASYNC = Combosync.SelectedIndex
	End Sub
	Private Sub Combolid_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combolid.SelectedIndexChanged
		' The entries show the index times 10. Index 12 displays "120", but 12 is what gets
		' stored.
		gtvLID = Combolid.SelectedIndex
	End Sub
	Private Sub Combolod_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combolod.SelectedIndexChanged
		gtvLOD = Combolod.SelectedIndex
	End Sub
	Private Sub Comboprotocol_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Comboprotocol.SelectedIndexChanged
		If initcomplete = 0 Then Exit Sub
		' For device type -1 the SK protocol checks are skipped and only IEC870 and DNP3 are
		' refused. For every other type, SK Store and Forward, Radio Wake Up and Multi Protocol
		' are refused too.
		If gDEVTYPE = -1 Then GoTo chkopt
		If Comboprotocol.SelectedIndex = conIFPSKSF Then GoTo classnotinst
		If Comboprotocol.SelectedIndex = conIFPSKRW Then GoTo classnotinst
		If Comboprotocol.SelectedIndex = conIFPSKMP Then GoTo classnotinst
chkopt:
		If Comboprotocol.SelectedIndex = conIFPIEC870 Then GoTo classnotinst
		If Comboprotocol.SelectedIndex = conIFPDNP3 Then GoTo classnotinst
		GoTo ok_pr2
classnotinst:
		x = "Protocol option is not installed"
		discard = MsgBox(x, MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly)
		' Reverting to gtvIFPRTCL raises this handler again with the previous protocol, which
		' passes the checks and rebuilds the form.
		Comboprotocol.SelectedIndex = gtvIFPRTCL
		Exit Sub
ok_pr2:
		' These device types show "-" rows at the Hayes and I/O master positions, so picking one
		' of them beeps and reverts.
		If (gDEVTYPE = conZRT450) Or _
		   (gDEVTYPE = conZRT485) Or _
		   (gDEVTYPE = conZRMS) Or _
		   (gDEVTYPE = conZRMT) Or _
		   (gDEVTYPE = -1) Then
			If Comboprotocol.SelectedIndex = conIFPHAYES Then GoTo cbts0
			If Comboprotocol.SelectedIndex = conIFPIOMSTR Then GoTo cbts0
			GoTo cbts1
cbts0:
			Beep()
			' Execution falls through to the store below. The restored index is written back, so
			' gtvIFPRTCL keeps its previous value.
			Comboprotocol.SelectedIndex = gtvIFPRTCL
cbts1:
		End If
		gtvIFPRTCL = Comboprotocol.SelectedIndex
		' gtvECEN is forced per protocol. Only under conIFPNONE does initform enable Checkecen so
		' the user can change it.
		Select Case gtvIFPRTCL
			Case conIFPNONE, conIFPSKSF, conIFPSKRW, conIFPSKMP
				gtvECEN = 0
			Case Else
				gtvECEN = 1
		End Select
		' Under conBCASTRPT a non-zero gtvPSVONTIM is cleared, and the user is told so.
		If gtvIFPRTCL = conBCASTRPT Then
			If Not (gtvPSVONTIM = 0) Then
				x = "Power save cannot be used with this interface setting and has been "
				x = x & "disabled in the main configuration menu."
				discard = MsgBox(x, MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly)
				gtvPSVONTIM = 0
			End If
		End If
		' Almost every optional control's visibility and label depends on gtvIFPRTCL.
		Call initform()
	End Sub
	Private Sub Textnetid_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Textnetid.Leave
		x = Textnetid.Text
		' Every character must be a digit, so signs, spaces and decimal points are rejected before
		' Val runs. For example, "12a" fails here.
		For N = 1 To Len(x)
			If Mid$(x, N, 1) < "0" Or Mid$(x, N, 1) > "9" Then GoTo snid_bad
		Next N
		' "70000" passes the digit loop, but Val gives 70000, which is over 65535, so it is
		' rejected. Any longer digit string is also rejected here, before CInt could overflow.
		If Val(x) < 0 Or Val(x) > 65535 Then GoTo snid_bad
		N = CInt(Val(x))
		gtvSYSID = N
		Exit Sub
snid_bad:
		x = "Network I.D. must be in the range 0 to 65535"
		discard = MsgBox(x, MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly)
		' On failure, gtvSYSID keeps its previous value and focus returns to the box.
		Textnetid.Focus()
		Exit Sub
	End Sub
	Private Sub Comboaddr_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Comboaddr.SelectedIndexChanged
		' The list starts at address 1, so index 0 stores 1. initform subtracts 1 to select it
		' again, giving addresses 1 to 255.
		gtvSYSADDR = Comboaddr.SelectedIndex + 1
	End Sub
	Private Sub Checkrts_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Checkrts.CheckStateChanged
		If initcomplete = 0 Then Exit Sub
		' Unchecked is stored as 0 and Checked as 1. The guard matters because initform shows the
		' box unchecked for some RS485 devices without clearing gtvRTSEN.
		gtvRTSEN = Checkrts.CheckState
	End Sub
	Private Sub Checkecen_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Checkecen.CheckStateChanged
		If initcomplete = 0 Then Exit Sub
		' Only enabled under conIFPNONE. Toggling it reruns initform, which shows or hides the
		' network ID and enables or disables the data bits list.
		gtvECEN = Checkecen.CheckState
		Call initform()
	End Sub
	Private Sub Checkfec_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Checkfec.CheckStateChanged
		If initcomplete = 0 Then Exit Sub
		' FEC is recorded only at index 6 (9600). At other rates initform shows the box unchecked
		' and disabled, and gtvFECEN is left unchanged.
		If gtvFFBAUD = 6 Then gtvFECEN = Checkfec.CheckState
	End Sub
	Private Sub Comboautans_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Comboautans.SelectedIndexChanged
		gtvSRAUTANS = Comboautans.SelectedIndex
	End Sub
	Private Sub Comboescchar_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Comboescchar.SelectedIndexChanged
		' One list serves three settings. Which global it writes must match the branch initform
		' uses to fill it: conIFPSKSF uses gtvNBITSYNC, conIFPSKMP uses gtvSRCHNO, and all others
		' use gtvSRESC.
		Select Case gtvIFPRTCL
			Case conIFPSKSF
				gtvNBITSYNC = Comboescchar.SelectedIndex
			Case conIFPSKMP
				gtvSRCHNO = Comboescchar.SelectedIndex
			Case Else
				gtvSRESC = Comboescchar.SelectedIndex
		End Select
	End Sub
	Private Sub Comboescguard_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Comboescguard.SelectedIndexChanged
		' The entries show the index times 20, but only the index is stored.
		gtvSRGT = Comboescguard.SelectedIndex
	End Sub
	Private Sub Combominpsave_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combominpsave.SelectedIndexChanged
		gtvSRPSMIN = Combominpsave.SelectedIndex
		' Under protocol 11 this value is the radio address, and the repeater box is only enabled
		' when it is not 0. initform itself sets this list, and then is not run again inside itself.
		If gtvIFPRTCL = conBCASTRPT And initcomplete = 1 Then initform()
	End Sub
	Private Sub Combomaxpsave_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combomaxpsave.SelectedIndexChanged
		' Under conBCASTRPT this list is labelled as the home radio address. Under other protocols
		' it is the max power save address.
		gtvSRPSMAX = Combomaxpsave.SelectedIndex
	End Sub
	Private Sub Comboinactiv_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Comboinactiv.SelectedIndexChanged
		' initform hides this list for conIFPNONE, the SK protocols and conBCASTRPT.
		gtvSRCIAT = Comboinactiv.SelectedIndex
	End Sub
	Private Sub Checkautocon_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Checkautocon.CheckStateChanged
		If initcomplete = 0 Then Exit Sub
		' One box serves two meanings: "AT Master auto connect" under Hayes and "Repeater station"
		' under conBCASTRPT. It is guarded because initform can force it unchecked without
		' clearing gtvAUTOCON.
		gtvAUTOCON = Checkautocon.CheckState
	End Sub
	Private Sub Checkruttab_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Checkruttab.CheckStateChanged
		If initcomplete = 0 Then Exit Sub
		' Under conBCASTRPT the box means listen-before-transmit and needs no rebuild. Otherwise
		' it enables the routing table, and initform must then enable or disable the edit button.
		If Not (gtvIFPRTCL = conBCASTRPT) Then
			gtvRTABEN = Checkruttab.CheckState
			Call initform()
		Else
			gtvLBT = Checkruttab.CheckState
		End If
	End Sub
	Private Sub CheckATPMS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckATPMS.CheckedChanged
		If initcomplete = 0 Then Exit Sub
		' Only visible under conIFPNONE. Turning it on makes initform show the escape character
		' and guard time lists.
		gtvATPMSEN = CheckATPMS.CheckState
		Call initform()
	End Sub
	Private Sub CheckTPRG_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckTPrg.CheckedChanged
		If initcomplete = 0 Then Exit Sub
		' Only shown for conZRMS, conZRMT and device type -1.
		gtvTPRG = CheckTPrg.CheckState
		Call initform()
	End Sub
	Private Sub initcontrols()
		' Each list's item positions define the stored codes, so the order of Add calls must match
		' the values the globals use. Clearing first keeps the lists from growing if this runs
		' again.
		initcomplete = 0
		Combosbaud.Items.Clear()
		Combosbaud.Items.Add("150")
		Combosbaud.Items.Add("300")
		Combosbaud.Items.Add("600")
		Combosbaud.Items.Add("1200")
		Combosbaud.Items.Add("2400")
		Combosbaud.Items.Add("4800")
		Combosbaud.Items.Add("9600")
		Combosbaud.Items.Add("19200")
		Combosbaud.Items.Add("38400")
		Combosbits.Items.Clear()
		Combosbits.Items.Add("8")
		Combosbits.Items.Add("7")
		Combosparity.Items.Clear()
		Combosparity.Items.Add("None")
		Combosparity.Items.Add("Even")
		Combosparity.Items.Add("Odd")
		Combosstop.Items.Clear()
		Combosstop.Items.Add("1")
		Combosstop.Items.Add("2")
		Combodcdop.Items.Clear()
		Combodcdop.Items.Add("Carrier detect only")
		Combodcdop.Items.Add("Carrier and modulation detect")
		Combodcdop.Items.Add("Received data in buffer")
		Combofbaud.Items.Clear()
		Combofbaud.Items.Add("150")
		Combofbaud.Items.Add("300")
		Combofbaud.Items.Add("600")
		Combofbaud.Items.Add("1200")
		Combofbaud.Items.Add("2400")
		Combofbaud.Items.Add("4800")
		Combofbaud.Items.Add("9600")
		Combofbits.Items.Clear()
		Combofbits.Items.Add("8")
		Combofbits.Items.Add("7")
		Combofparity.Items.Clear()
		Combofparity.Items.Add("None")
		Combofparity.Items.Add("Even")
		Combofparity.Items.Add("Odd")
		Combofstop.Items.Clear()
		Combofstop.Items.Add("1")
		Combofstop.Items.Add("2")
		Call combotonesetld()
		Combosync.Items.Clear()
		Combosync.Items.Add("Synchronous")
		Combosync.Items.Add("Asynchronous")
		Combolid.Items.Clear()
		Combolod.Items.Clear()
		' Each list gets 256 entries, so any index from 0 to 255 can be selected. The text shows
		' the index times 10, from 0 to 2550.
		For N = 0 To 255
			Combolid.Items.Add(Format(N * 10, "###0"))
			Combolod.Items.Add(Format(N * 10, "###0"))
		Next N
		Comboprotocol.Items.Clear()
		' The list always has 12 rows so SelectedIndex equals the stored protocol code. ZRT450,
		' ZRT485, ZRMS and ZRMT get "-" placeholders at 1 and 4, which the protocol handler rejects
		' with a beep; type -1 gets only transparent and the list is disabled.
		If (gDEVTYPE <> conZRT450) And _
		   (gDEVTYPE <> conZRT485) And _
		   (gDEVTYPE <> -1) And _
		   (gDEVTYPE <> conZRMS) And _
		   (gDEVTYPE <> conZRMT) And _
		   (gDEVTYPE <> -1) Then
			Comboprotocol.Items.Add("None (transparent)")
			Comboprotocol.Items.Add("Hayes AT")
			Comboprotocol.Items.Add("Modbus RTU")
			Comboprotocol.Items.Add("Modbus ASCII")
			Comboprotocol.Items.Add("SelvoVo I/O Master")
			Comboprotocol.Items.Add("SelvoVo Routing")
			Comboprotocol.Items.Add("IEC870")
			Comboprotocol.Items.Add("DNP3")
			Comboprotocol.Items.Add("SK Store and Forward")
			Comboprotocol.Items.Add("SK Radio Wake Up")
			Comboprotocol.Items.Add("SK Multi Protocol")
			Comboprotocol.Items.Add("Broadcast Repeater")
			Comboprotocol.Enabled = True
		ElseIf gDEVTYPE <> -1 Then
			Comboprotocol.Items.Add("None (transparent)")
			Comboprotocol.Items.Add("-")
			Comboprotocol.Items.Add("Modbus RTU")
			Comboprotocol.Items.Add("Modbus ASCII")
			Comboprotocol.Items.Add("-")
			Comboprotocol.Items.Add("SelvoVo Routing")
			Comboprotocol.Items.Add("IEC870")
			Comboprotocol.Items.Add("DNP3")
			Comboprotocol.Items.Add("SK Store and Forward")
			Comboprotocol.Items.Add("SK Radio Wake Up")
			Comboprotocol.Items.Add("SK Multi Protocol")
			Comboprotocol.Items.Add("Broadcast Repeater")
			Comboprotocol.Enabled = True
		Else
			Comboprotocol.Items.Add("None (transparent)")
			Comboprotocol.Items.Add("-")
			Comboprotocol.Items.Add("-")
			Comboprotocol.Items.Add("-")
			Comboprotocol.Items.Add("-")
			Comboprotocol.Items.Add("-")
			Comboprotocol.Items.Add("-")
			Comboprotocol.Items.Add("-")
			Comboprotocol.Items.Add("-")
			Comboprotocol.Items.Add("-")
			Comboprotocol.Items.Add("-")
			Comboprotocol.Items.Add("-")
			Comboprotocol.Enabled = False
		End If
		Comboaddr.Items.Clear()
		' 255 entries for addresses 1 to 255, offset by one from the index.
		For N = 1 To 255
			Comboaddr.Items.Add(Format(N, "##0"))
		Next N
		Comboautans.Items.Clear()
		For N = 0 To 255
			Comboautans.Items.Add(Format(N, "##0"))
		Next N
		Comboescchar.Items.Clear()
		For N = 0 To 255
			Comboescchar.Items.Add(Format(N, "##0"))
		Next N
		Comboescguard.Items.Clear()
		For N = 0 To 255
			' The displayed guard values run from 0 to 5100 in steps of 20.
			Comboescguard.Items.Add(Format(N * 20, "###0"))
		Next N
		Combominpsave.Items.Clear()
		Combomaxpsave.Items.Clear()
		For N = 0 To 255
			Combominpsave.Items.Add(Format(N, "##0"))
			Combomaxpsave.Items.Add(Format(N, "##0"))
		Next N
		Comboinactiv.Items.Clear()
		For N = 0 To 255
			Comboinactiv.Items.Add(Format(N, "###0"))
		Next N
		Comboiftyp.Items.Clear()
		Comboiftyp.Items.Add("RS232")
		Comboiftyp.Items.Add("RS485")
		Comboifhdp.Items.Clear()
		Comboifhdp.Items.Add("Full Duplex")
		Comboifhdp.Items.Add("Half Duplex")
		' Only now may guarded handlers react to user changes.
		initcomplete = 1
	End Sub
	Private Sub initform()
		' Precondition: each global must be within its list's index range, or the SelectedIndex
		' assignments below throw. Unguarded handlers raised here write back the value they were
		' just given.
		initcomplete = 0
		Combosbaud.SelectedIndex = gtvSBAUD
		Combosbits.SelectedIndex = gtvSBITS7
		' Example: gtvSPAREN 1 with gtvSODP 1 gives index 2 (Odd). gtvSODP is ignored while
		' gtvSPAREN is 0.
		N = 0
		If Not (gtvSPAREN = 0) Then
			N = 1
			If Not (gtvSODP = 0) Then N = 2
		End If
		Combosparity.SelectedIndex = N
		Combosstop.SelectedIndex = gtvSSTOP2
		' gtvDCDBSY 0 with gtvDCDBUF 1 gives index 2. A non-zero gtvDCDBSY always gives index 0.
		N = 0
		If gtvDCDBSY = 0 Then
			N = 1
			If Not (gtvDCDBUF = 0) Then N = 2
		End If
		Combodcdop.SelectedIndex = N
		Combofbaud.SelectedIndex = gtvFFBAUD
		' With gtvECEN set, the list shows "8" and is disabled, while the guarded handler leaves
		' gtvFBITS7 unchanged.
		If gtvECEN = 0 Then
			Combofbits.SelectedIndex = gtvFBITS7
			Combofbits.Enabled = True
			Labelfbits.Enabled = True
		Else
			Combofbits.SelectedIndex = 0
			Combofbits.Enabled = False
			Labelfbits.Enabled = False
		End If
		N = 0
		If Not (gtvFPAREN = 0) Then
			N = 1
			If Not (gtvFODP = 0) Then N = 2
		End If
		Combofparity.SelectedIndex = N
		Combofstop.SelectedIndex = gtvFSTOP2
		' The tone list is rebuilt for the current gtvFFBAUD before the sync list is set, since
		' both depend on whether the index is above 3.
		Call combotonesetld()
		If gtvFFBAUD > 3 Then
			Combosync.SelectedIndex = 0
			Combosync.Enabled = False
			Labelsync.Enabled = False
		Else
			Combosync.SelectedIndex = gtvASYNC
			Combosync.Enabled = True
			Labelsync.Enabled = True
		End If
		Combolid.SelectedIndex = gtvLID
		Combolod.SelectedIndex = gtvLOD
		If gDEVTYPE <> -1 Then
			Combolid.Visible = True
			Combolod.Visible = True
			Labellid.Visible = True
			Labellod.Visible = True
		Else
			Combolid.Visible = False
			Combolod.Visible = False
			Labellid.Visible = False
			Labellod.Visible = False
		End If
		' The protocol handler is guarded, so this selection skips its checks and messages.
		Comboprotocol.SelectedIndex = gtvIFPRTCL
		If gDEVTYPE = -1 Then
			Checkrts.Visible = False
		Else
			Checkrts.Visible = True
			' ZRT485, ZRMS and ZRMT on RS485 (gtvIFTYP not 0) show RTS/CTS cleared and disabled,
			' keeping gtvRTSEN. Other types always allow it.
			If (gDEVTYPE <> conZRT485) And _
			   (gDEVTYPE <> conZRMS) And _
			   (gDEVTYPE <> conZRMT) And _
			   (gDEVTYPE <> -1) Then
				Checkrts.CheckState = CType(gtvRTSEN, System.Windows.Forms.CheckState)
				Checkrts.Enabled = True
			ElseIf gtvIFTYP <> 0 Then
				Checkrts.CheckState = System.Windows.Forms.CheckState.Unchecked
				Checkrts.Enabled = False
			Else
				Checkrts.CheckState = CType(gtvRTSEN, System.Windows.Forms.CheckState)
				Checkrts.Enabled = True
			End If
		End If
		If (gtvIFPRTCL = conIFPNONE) Then
			CheckATPMS.Visible = True
			CheckATPMS.CheckState = CType(gtvATPMSEN, System.Windows.Forms.CheckState)
		Else
			CheckATPMS.Visible = False
		End If

		If (gDEVTYPE = conZRMS) Or (gDEVTYPE = conZRMT) Or (gDEVTYPE = -1) Then
			CheckTPrg.Visible = True
			CheckTPrg.CheckState = CType(gtvTPRG, System.Windows.Forms.CheckState)
		Else
			CheckTPrg.Visible = False
		End If
		' The address list is hidden under conIFPSKRW and conBCASTRPT but is still set, so
		' gtvSYSADDR is never below 1 here.
		Comboaddr.SelectedIndex = gtvSYSADDR - 1
		Select Case gtvIFPRTCL
			Case conIFPSKRW, conBCASTRPT
				Comboaddr.Visible = False
				Labeladdr.Visible = False
			Case Else
				Comboaddr.Visible = True
				Labeladdr.Visible = True
		End Select
		' The format always yields at least one digit. The box is shown only while gtvECEN is
		' non-zero.
		Textnetid.Text = Format(gtvSYSID, "####0")
		If gtvECEN = 0 Then
			Textnetid.Visible = False
			Labelnetid.Visible = False
		Else
			Textnetid.Visible = True
			Labelnetid.Visible = True
		End If
		Checkecen.CheckState = CType(gtvECEN, System.Windows.Forms.CheckState)
		If gtvIFPRTCL = conIFPNONE Then
			Checkecen.Enabled = True
		Else
			Checkecen.Enabled = False
		End If
		' Only at index 6 does the box show gtvFECEN and accept changes.
		If gtvFFBAUD = 6 Then
			Checkfec.CheckState = CType(gtvFECEN, System.Windows.Forms.CheckState)
			Checkfec.Enabled = True
		Else
			Checkfec.CheckState = System.Windows.Forms.CheckState.Unchecked
			Checkfec.Enabled = False
		End If
		Comboautans.SelectedIndex = gtvSRAUTANS
		' One list serves as poll retries under the I/O master protocol and as auto answer time
		' under Hayes.
		If gtvIFPRTCL = conIFPIOMSTR Then
			Labelautans.Text = "Max number of poll retries"
			Labelautans.Visible = True
			Comboautans.Visible = True
		ElseIf gtvIFPRTCL = conIFPHAYES Then
			Labelautans.Text = "Auto answer time (seconds)"
			Labelautans.Visible = True
			Comboautans.Visible = True
		Else
			Labelautans.Visible = False
			Comboautans.Visible = False
		End If
		' The branches are tested in order. Example: under conIFPSKSF the list shows gtvNBITSYNC
		' labelled "Forwarded sync characters". In the hidden branch it still holds gtvSRESC.
		If gtvIFPRTCL = conIFPRFTRUT Then
			Comboescchar.SelectedIndex = gtvSRESC
			Labelescchar.Text = "Address byte offset"
			Labelescchar.Visible = True
			Comboescchar.Visible = True
		ElseIf (gtvIFPRTCL = conIFPHAYES) Or ((gtvIFPRTCL = conIFPNONE) And (Not (gtvATPMSEN = 0))) Then
			Comboescchar.SelectedIndex = gtvSRESC
			Labelescchar.Text = "Escape character code (ascii)"
			Labelescchar.Visible = True
			Comboescchar.Visible = True
		ElseIf gtvIFPRTCL = conIFPSKSF Then
			Comboescchar.SelectedIndex = gtvNBITSYNC
			Labelescchar.Text = "Forwarded sync characters"
			Labelescchar.Visible = True
			Comboescchar.Visible = True
		ElseIf gtvIFPRTCL = conIFPSKMP Then
			Comboescchar.SelectedIndex = gtvSRCHNO
			Labelescchar.Text = "Search length"
			Labelescchar.Visible = True
			Comboescchar.Visible = True
		Else
			Comboescchar.SelectedIndex = gtvSRESC
			Labelescchar.Visible = False
			Comboescchar.Visible = False
		End If
		Comboescguard.SelectedIndex = gtvSRGT
		' The guard time uses the same condition as the escape character branch, so the two appear
		' together.
		If (gtvIFPRTCL = conIFPHAYES) Or ((gtvIFPRTCL = conIFPNONE) And (Not (gtvATPMSEN = 0))) Then
			Labelescguard.Visible = True
			Comboescguard.Visible = True
		Else
			Labelescguard.Visible = False
			Comboescguard.Visible = False
		End If
		Combominpsave.SelectedIndex = gtvSRPSMIN
		Combomaxpsave.SelectedIndex = gtvSRPSMAX
		' Under conBCASTRPT the same two lists hold the radio address and home radio address.
		Select Case gtvIFPRTCL
			Case conIFPNONE, conIFPSKSF, conIFPSKRW, conIFPSKMP
				Labelminpsave.Visible = False
				Combominpsave.Visible = False
				Labelmaxpsave.Visible = False
				Combomaxpsave.Visible = False
			Case conBCASTRPT
				Labelminpsave.Text = "Radio Address"
				Labelminpsave.Visible = True
				Combominpsave.Visible = True
				Labelmaxpsave.Text = "Home Radio Address"
				Labelmaxpsave.Visible = True
				Combomaxpsave.Visible = True
			Case Else
				Labelminpsave.Text = "Min power save address"
				Labelminpsave.Visible = True
				Combominpsave.Visible = True
				Labelmaxpsave.Text = "Max power save address"
				Labelmaxpsave.Visible = True
				Combomaxpsave.Visible = True
		End Select
		' Hidden for the same protocols as power save, and also for conBCASTRPT.
		Comboinactiv.SelectedIndex = gtvSRCIAT
		Select Case gtvIFPRTCL
			Case conIFPNONE, conIFPSKSF, conIFPSKRW, conIFPSKMP, conBCASTRPT
				Labelinactiv.Visible = False
				Comboinactiv.Visible = False
			Case Else
				Labelinactiv.Visible = True
				Comboinactiv.Visible = True
		End Select
		Checkautocon.CheckState = CType(gtvAUTOCON, System.Windows.Forms.CheckState)
		If gtvIFPRTCL = conIFPHAYES Then
			Checkautocon.Text = "AT Master auto connect"
			Checkautocon.Visible = True
			Checkautocon.Enabled = True
		ElseIf gtvIFPRTCL = conBCASTRPT Then
			Checkautocon.Text = "Repeater station"
			Checkautocon.Visible = True
			' When the radio address is 0 the box is shown unchecked and disabled. gtvAUTOCON
			' itself stays unchanged because its handler is guarded.
			If gtvSRPSMIN <> 0 Then
				Checkautocon.Enabled = True
			Else
				Checkautocon.CheckState = System.Windows.Forms.CheckState.Unchecked
				Checkautocon.Enabled = False
			End If
		Else
			Checkautocon.Visible = False
		End If
		' Only the Modbus RTU, Modbus ASCII and conIFPRFTRUT protocols tie the edit button to
		' gtvRTABEN. The SK protocols always enable it, and conBCASTRPT reuses the box for gtvLBT.
		Select Case gtvIFPRTCL
			Case conIFPMODRTU, conIFPMODASC, conIFPRFTRUT
				Checkruttab.Visible = True
				Checkruttab.Text = "Routing table enable"
				Commandruted.Text = "Edit Routing Table"
				Commandruted.Visible = True
				If (gtvRTABEN = 1) Then
					Commandruted.Enabled = True
					Checkruttab.CheckState = System.Windows.Forms.CheckState.Checked
				Else
					Commandruted.Enabled = False
					Checkruttab.CheckState = System.Windows.Forms.CheckState.Unchecked
				End If
			Case conIFPSKSF
				Checkruttab.Visible = False
				Commandruted.Text = "Edit Routing Table"
				Commandruted.Visible = True
				Commandruted.Enabled = True
			Case conIFPSKMP
				Checkruttab.Visible = False
				Commandruted.Text = "Edit Search Strings"
				Commandruted.Visible = True
				Commandruted.Enabled = True
			Case conBCASTRPT
				Checkruttab.Visible = True
				Checkruttab.Text = "Listen Before Transmit"
				Checkruttab.CheckState = CType(gtvLBT, System.Windows.Forms.CheckState)
				Commandruted.Visible = False
			Case Else
				Checkruttab.Visible = False
				Commandruted.Visible = False
		End Select
		' The RS232/RS485 controls appear only for conZRT485, conZRMS, conZRMT and device type -1.
		If (gDEVTYPE = conZRT485) Or (gDEVTYPE = conZRMS) Or (gDEVTYPE = conZRMT) Or (gDEVTYPE = -1) Then
			frmif.Visible = True
			Comboiftyp.Visible = True
			Comboifhdp.Visible = True
			Comboiftyp.SelectedIndex = gtvIFTYP
			' Under RS232 the duplex list shows index 0 and is disabled, and gtvIFHDP is left
			' unchanged.
			If gtvIFTYP = 0 Then
				Comboifhdp.Enabled = False
				Comboifhdp.SelectedIndex = 0
			Else
				Comboifhdp.Enabled = True
				Comboifhdp.SelectedIndex = gtvIFHDP
			End If
		Else
			frmif.Visible = False
			Comboiftyp.Visible = False
			Comboifhdp.Visible = False
		End If
		initcomplete = 1
	End Sub
	Private Sub combotonesetld()
		' Rates above index 3 have one fixed modulation. Lower rates offer three tone sets
		' selected by gtvTONESET.
		If gtvFFBAUD > 3 Then GoTo ccftsC
		Combotoneset.Items.Clear()
		Combotoneset.Items.Add("Bell 202")
		Combotoneset.Items.Add("V23 mode 2")
		Combotoneset.Items.Add("MPT1327")
		Combotoneset.SelectedIndex = gtvTONESET
		Combotoneset.Enabled = True
		Labeltoneset.Enabled = True
		Exit Sub
ccftsC:
		x = "! invalid !"
		' Index 4 shows "Coherent ffsk", 5 shows "GMSK" and 6 shows "4 level FSK". Any other value
		' keeps the text set just above.
		Select Case gtvFFBAUD
			Case 4
				x = "Coherent ffsk"
			Case 5
				x = "GMSK"
			Case 6
				x = "4 level FSK"
		End Select
		Combotoneset.Items.Clear()
		Combotoneset.Items.Add(x)
		Combotoneset.SelectedIndex = 0
		' The single entry is disabled, and the Combotoneset handler ignores it at these rates, so
		' gtvTONESET is kept.
		Combotoneset.Enabled = False
		Labeltoneset.Enabled = False
		Exit Sub
	End Sub
End Class
