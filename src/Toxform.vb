' A settings dialog for baud, tone set, LOD and PTT line that writes each change straight into
' shared session variables. On load it snapshots those variables with savegtvs, clamps an
' out-of-range baud index in the two TOX modes, fills the lists, then selects entries from the
' current values. Cancel restores the snapshot with loadgtvs unless checkvars returns True, while
' OK keeps the edits. Both buttons decrement slayer, which load incremented.
Option Strict Off
Option Explicit On

Friend Class Toxform
    Inherits System.Windows.Forms.Form
    Dim initcomplete As Integer
    Dim N As Integer
    Dim x As String
    Dim discard As Integer
	
	Private Sub Toxform_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Me.Icon = New Icon(Me.GetType, "Selrovo.ico")
		Call savegtvs()
		slayer = slayer + 1
		If gtvOPMODE = conXAUDTOX Or gtvOPMODE = conSWINTXTOX Then
			' Combofbaud holds four items (indices 0 to 3), so a larger value could not be
			' selected in initform; for example 5 becomes 3, shown as 1200.
			If gtvFFBAUD > 3 Then
				x = "Out of range radio baud setting for TOX corrected"
				discard = MsgBox(x, MsgBoxStyle.Exclamation)
				gtvFFBAUD = 3
			End If
		End If
		Call initcontrols()
		Call initform()
	End Sub
	
	Private Sub commandcancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Commandcancel.Click
		' When checkvars returns True the dialog stays open, with slayer and the snapshot
		' untouched.
		If checkvars() = True Then Exit Sub
		slayer = slayer - 1
		Call loadgtvs()
		Me.Close()
	End Sub
	
	Private Sub CommandOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Commandok.Click
		slayer = slayer - 1
		Me.Close()
	End Sub
	
	Private Sub Combofbaud_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combofbaud.SelectedIndexChanged
		
		' The index is stored, not the rate: choosing "600" stores 2.
		gtvFFBAUD = Combofbaud.SelectedIndex
		
	End Sub
	
	Private Sub Combotoneset_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combotoneset.SelectedIndexChanged
		
		gtvTONESET = Combotoneset.SelectedIndex
		
	End Sub
	
	Private Sub Combolod_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combolod.SelectedIndexChanged
		
		gtvLOD = Combolod.SelectedIndex
		
	End Sub
	
	Private Sub Optionrts_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Optionrts.CheckedChanged
		
		' CheckedChanged fires on both the cleared and the newly checked button, so only the
		' checked sender writes gtvRTSEN.
		If eventSender.Checked Then
			If Optionrts.Checked = True Then
				gtvRTSEN = 1
			Else
				gtvRTSEN = 0
			End If
		End If
	End Sub
	
	Private Sub Optiontxd_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Optiontxd.CheckedChanged
		
		If eventSender.Checked Then
			' TXD checked means gtvRTSEN is 0, the reverse of the RTS button.
			If Optiontxd.Checked = False Then
				gtvRTSEN = 1
			Else
				gtvRTSEN = 0
			End If
		End If
	End Sub
	
	Private Sub initcontrols()
		'Initialises controls and default values
		
		initcomplete = 0
		
		Combofbaud.Items.Clear()
		Combofbaud.Items.Add("150")
		Combofbaud.Items.Add("300")
		Combofbaud.Items.Add("600")
		Combofbaud.Items.Add("1200")
		Combotoneset.Items.Clear()
		Combotoneset.Items.Add("Bell 202")
		Combotoneset.Items.Add("V23 mode 2")
		Combotoneset.Items.Add("MPT1327")
		Combolod.Items.Clear()
		
		' Index N shows N * 10, so gtvLOD is an index from 0 to 255; index 25 displays "250".
		For N = 0 To 255
			Combolod.Items.Add(Format(N * 10, "###0"))
		Next N
		
		initcomplete = 1
	End Sub
	
	Private Sub initform()
		'Sets values to those held in session variables
		
		initcomplete = 0
		If gtvOPMODE = conSWINTXTOX Or gtvOPMODE = conXAUDTOX Then
			Combofbaud.Enabled = True
			Labelfbaud.Enabled = True
			' Outside the TOX modes no baud entry is selected and the list stays disabled.
			Combofbaud.SelectedIndex = gtvFFBAUD
		Else
			Combofbaud.Enabled = False
			Labelfbaud.Enabled = False
		End If
		Combotoneset.SelectedIndex = gtvTONESET
		If gtvOPMODE = conSWINTXTOX Or gtvOPMODE = conXAUDTOX Then
			Combotoneset.Enabled = True
			Labeltoneset.Enabled = True
		Else
			Combotoneset.Enabled = False
			Labeltoneset.Enabled = False
		End If
		Combolod.SelectedIndex = gtvLOD
		
		initcomplete = 1
		' When gDEVTYPE is not -1 the PTT frame is hidden and the radio buttons keep their current
		' state.
		If gDEVTYPE = -1 Then
			Frameptt.Visible = True
		Else
			Frameptt.Visible = False
			Exit Sub
		End If
		If gtvOPMODE = conXAUDPTT Then
			If gtvRTSEN = 0 Then
				Optionrts.Checked = False
				Optiontxd.Checked = True
			Else
				Optionrts.Checked = True
				Optiontxd.Checked = False
			End If
			Optionrts.Enabled = True
			Optiontxd.Enabled = True
		Else
			Optionrts.Enabled = False
			Optiontxd.Enabled = False
		End If
	End Sub
End Class
