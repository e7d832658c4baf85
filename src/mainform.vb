Option Strict Off
Option Explicit On
Friend Class MAINFORM
	Inherits System.Windows.Forms.Form
	
	
	Private XX As Integer
	Private x As String
	''' <summary>
	''' Set to 0 while initform fills the controls and to 1 when it finishes. This stops the combo
	''' handler from treating that filling as a user choice.
	''' </summary>
	Private initcomplete As Byte
	'---------------------------------------------------------------------------------------
	' Procedure : aboutbut_Click
	' Purpose   : show the 'about form'
	'---------------------------------------------------------------------------------------
	'
    Public Sub aboutbut_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles aboutbut.Click
		' Disposing the default instance makes the next click build a fresh form.
		aboutform.ShowDialog(Me)
		aboutform.Dispose()
	End Sub
	'---------------------------------------------------------------------------------------
	' Procedure : relnbut_Click
	' Purpose   : show the 'release notes'
	'---------------------------------------------------------------------------------------
	'
    Public Sub relnbut_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles relnbut.Click
		
		relform.ShowDialog(Me)
		relform.Dispose()
	End Sub

    '---------------------------------------------------------------------------------------
    ' Procedure : calbut_Click
    ' Purpose   : calibrate the radio
    '---------------------------------------------------------------------------------------
    '
    Public Sub calbut_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles calbut.Click

        ' The tool form is modeless. Disabling the main form stops its menus from starting other
        ' comms actions while the tool is open.
        Me.Enabled = False
        Calform.Show()
    End Sub
    Private Sub Combodevtype_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combodevtype.SelectedIndexChanged

        If initcomplete = 0 Then
            Exit Sub 'ignore events during initform
        End If

        XX = Combodevtype.SelectedIndex

        If XX = gDEVTYPE Then
            Exit Sub
        End If

        'if unsaved changes, remain on present item
        If checkvars() Then
            ' Putting the old index back fires this handler again. XX then equals gDEVTYPE, so it
            ' exits at once.
            Combodevtype.SelectedIndex = gDEVTYPE
            Exit Sub
        End If

        'otherwise clear existing values and restart
        gDEVTYPE = XX
        ' The new type is written before progrestart, whose first step is mycfgread. In the other
        ' order, the settings reload could bring back the type saved before this change.
        mycfgwrite()
        progrestart()

    End Sub
    '---------------------------------------------------------------------------------------
    ' Procedure : comsportbut_Click
    ' Purpose   : show the comms port selection form
    '---------------------------------------------------------------------------------------
    '
    Public Sub comsportbut_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles comsportbut.Click
		
		commportForm.ShowDialog(Me)
		commportForm.Dispose()
	End Sub
	'---------------------------------------------------------------------------------------
	' Procedure : exitbut_Click
	' Purpose   : exit the program
	'---------------------------------------------------------------------------------------
	'
    Public Sub exitbut_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles exitbut.Click
		
		' A True result from checkvars means stay on this form, so the exit is dropped.
		If checkvars() Then
			Exit Sub
		End If
		
		'main form
		Me.Close()
		Exit Sub
		
	End Sub
    Private Sub mainform_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If checkvars() Then
            ' Cancelling the close keeps the unsaved settings open.
            e.Cancel = True
            Exit Sub
        End If


    End Sub
	'---------------------------------------------------------------------------------------
	' Procedure : LoadDeviceList
	' Purpose   : fill the device list, each available device at its type reference
	'
	'---------------------------------------------------------------------------------------
	'
	Private Sub LoadDeviceList()
		
		Dim X As Integer
		Dim lART As StructDeviceAttributes
		Dim lXRT As StructDeviceAttributes
		Dim lSRT As StructDeviceAttributes
		Dim lURT As StructDeviceAttributes
		Dim lZRT As StructDeviceAttributes
		Dim lZRT485 As StructDeviceAttributes
		Dim lCRX As StructDeviceAttributes
		Dim lZRMS As StructDeviceAttributes
		Dim lZRMD As StructDeviceAttributes
		Dim lZRMT As StructDeviceAttributes
		Dim lInvalid As StructDeviceAttributes
		
		With lART
			.DeviceTitle = conARTDevTitle
			.DeviceIDString = conARTDevString
			.DeviceTypeRef = conART400
			.DeviceDefFile = conARTDefFile
		End With
		
		With lXRT
            .DeviceTitle = conXRTDevTitle
			.DeviceIDString = conXRTDevString
			.DeviceTypeRef = conXRT400
			.DeviceDefFile = conXRTDefFile
		End With
		
		With lSRT
            .DeviceTitle = conSRTDevTitle
            .DeviceIDString = conSRTDevString
            .DeviceTypeRef = conSRT450
            .DeviceDefFile = conSRTDefFile
		End With
		
		With lURT
			.DeviceTitle = conURTDevTitle
			.DeviceIDString = conURTDevString
			.DeviceTypeRef = conURT500
			.DeviceDefFile = conURTDefFile
		End With
		
		With lZRT
            .DeviceTitle = conZRTDevTitle
			.DeviceIDString = conZRTDevString
			.DeviceTypeRef = conZRT450
			.DeviceDefFile = conZRTDefFile
		End With
		
		With lZRT485
            .DeviceTitle = conZRT485DevTitle
			.DeviceIDString = conZRT485DevString
			.DeviceTypeRef = conZRT485
			.DeviceDefFile = conZRT485DefFile
		End With
		
		With lCRX
            .DeviceTitle = conCRXDevTitle
            .DeviceIDString = conCRXDevString
            .DeviceTypeRef = conCRX450
            .DeviceDefFile = conCRXDefFile
		End With
		
		With lZRMS
            .DeviceTitle = conZRMSDevTitle
			.DeviceIDString = conZRMSDevString
			.DeviceTypeRef = conZRMS
			.DeviceDefFile = conZRMSDefFile
		End With
		
		With lZRMD
			.DeviceTitle = conZRMDDevTitle
			.DeviceIDString = conZRMDDevString
			.DeviceTypeRef = conZRMD
			.DeviceDefFile = conZRMDDefFile
		End With
		
		With lZRMT
			.DeviceTitle = conZRMTDevTitle
			.DeviceIDString = conZRMTDevString
			.DeviceTypeRef = conZRMT
			.DeviceDefFile = conZRMTDefFile
		End With
		
		With lInvalid
			.DeviceTitle = "Invalid"
			.DeviceIDString = ""
			.DeviceTypeRef = -1
			.DeviceDefFile = ""
		End With
		
		'start with an empty device list
		For X = 0 To conMAXDEVTYPE
			' Empty slots keep DeviceTypeRef -1, so initcontrols skips them.
			DeviceList(X) = lInvalid
		Next X
		
		'place each available device at its type reference
		If lART.DeviceTypeRef >= 0 Then DeviceList(lART.DeviceTypeRef) = lART
		If lXRT.DeviceTypeRef >= 0 Then DeviceList(lXRT.DeviceTypeRef) = lXRT
		If lSRT.DeviceTypeRef >= 0 Then DeviceList(lSRT.DeviceTypeRef) = lSRT
		If lURT.DeviceTypeRef >= 0 Then DeviceList(lURT.DeviceTypeRef) = lURT
		If lZRT.DeviceTypeRef >= 0 Then DeviceList(lZRT.DeviceTypeRef) = lZRT
		If lZRT485.DeviceTypeRef >= 0 Then DeviceList(lZRT485.DeviceTypeRef) = lZRT485
		If lCRX.DeviceTypeRef >= 0 Then DeviceList(lCRX.DeviceTypeRef) = lCRX
		If lZRMS.DeviceTypeRef >= 0 Then DeviceList(lZRMS.DeviceTypeRef) = lZRMS
		If lZRMD.DeviceTypeRef >= 0 Then DeviceList(lZRMD.DeviceTypeRef) = lZRMD
		If lZRMT.DeviceTypeRef >= 0 Then DeviceList(lZRMT.DeviceTypeRef) = lZRMT
		
	End Sub
	'---------------------------------------------------------------------------------------
	' Procedure : MAINFORM_Load
	' Purpose   :
	'
	'   note: Construct the code settings array and also
	'       the text items to show the relevant items.
	'
	'---------------------------------------------------------------------------------------
	'
	Private Sub MAINFORM_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		
		ProgressBar1.Visible = False
		
		' The current directory at startup becomes the base for the datfiles folder and the
		' defaults files.
		gMYDIR = CurDir()
		' DeviceList must be filled before initcontrols builds the combo from it and before
		' initform looks up the device title.
		LoadDeviceList()
		initcontrols()
		progrestart()
		
		
	End Sub
	'---------------------------------------------------------------------------------------
	' Procedure : MAINFORM_Activated
	' Purpose   : repaint the form on activation, and when a dialog or tool form enables it
	'             again (Mono raises Activated only once, at start)
	'
	'---------------------------------------------------------------------------------------
	'
    Private Sub MAINFORM_Activated(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Me.Activated, Me.EnabledChanged

        Dim lMSG As Integer

        If Not Enabled Then Exit Sub

        'show if variable stack error
        If slayer <> 1 Then

            x = "Variable stack error"
            lMSG = MsgBox(x, MsgBoxStyle.Exclamation, Nothing)
            slayer = 0

        End If

        'load form items
        initform()

    End Sub
	'---------------------------------------------------------------------------------------
	' Procedure : MAINFORM_KeyPress
	' Purpose   : look for function keys to jump to new forms
	'
	'---------------------------------------------------------------------------------------
	'
    Private Sub MAINFORM_KeyPress(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
		
		Dim kA As Short
		
		kA = Asc(eventArgs.KeyChar)
		
		'Ctrl+U shows the user form
		If kA = 21 Then
			kA = 0
			userForm.ShowDialog(Me)
			userForm.Dispose()
		End If
		
		' Zeroing the character and setting Handled keeps the Ctrl+U from reaching the focused
		' text box.
		eventArgs.KeyChar = Chr(kA)
		If kA = 0 Then
            eventArgs.Handled = True
			Exit Sub
		End If
		
	End Sub
    '---------------------------------------------------------------------------------------
    ' Procedure : verifybut_Click
    ' Purpose   : verify comms with radio etc
    '---------------------------------------------------------------------------------------
    '
    Private Sub verifybut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles verifybut.Click

        ' The True argument asks OpenComms itself to do the product and firmware check. Nothing
        ' else is sent.
        CommsCommands.OpenComms(Me, True)
        CommsCommands.CloseComms()

    End Sub
    '---------------------------------------------------------------------------------------
    ' Procedure : firmdnldbut_Click
    ' Purpose   : update ART-A
    '---------------------------------------------------------------------------------------
    '
    Private Sub firmdnldbut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles firmdnldbut.Click

        Dim lOK As Boolean
        Dim X0 As Integer

        '----------------------------------------------------------------
        ' get file name
        OpenFileDialogfirm.InitialDirectory = gMYDIR & "\" & conDATFILEDIR
        OpenFileDialogfirm.FileName = gFIRMFILENAME
        ' Replaces the designer's .dat filter each time the dialog opens.
        OpenFileDialogfirm.Filter = "code files(*.enc;*.hex)|*.enc;*.hex|all files|*.*" 

        'return if cancel
        If OpenFileDialogfirm.ShowDialog <> Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If

        'check filename
        gFIRMFILENAME = OpenFileDialogfirm.FileName

        If gFIRMFILENAME = "" Then
            Exit Sub
        End If

        '----------------------------------------------------------------
        ' enter bootloader mode
        lOK = CommsCommands.OpenComms(Me, False)
        ' OpenComms and docomms return True on success. Any False jumps to tidy, which only closes
        ' the port and shows no message.
        If lOK = False Then GoTo tidy

        'trigger bootloader mode
        CommsCommands.CommsFunc = 1
        lOK = docomms()
        If lOK = False Then GoTo tidy

        'get bootloader code sent
        If CommsCommands.BLMode = False Then

            ' Function 6 runs only if function 1 did not leave the radio in bootloader mode.
            CommsCommands.CommsFunc = 6
            lOK = docomms()
            If lOK = False Then GoTo tidy

        End If

        '----------------------------------------------------------------
        ' erase old code
        CommsCommands.CommsFunc = 7
        lOK = docomms()
        If lOK = False Then GoTo tidy

        '----------------------------------------------------------------
        ' program new code
        CommsCommands.CommsFunc = 8
        lOK = docomms()
        If lOK = False Then GoTo tidy

        '----------------------------------------------------------------
        ' exit bootloader mode
        CommsCommands.CommsFunc = 1
        lOK = docomms()
        If lOK = False Then GoTo tidy

        '----------------------------------------------------------------
        ' report an verification successful
        If CommsCommands.BLMode = False Then

            x = "Download successful"
            X0 = MsgBox(x, MsgBoxStyle.Exclamation, Nothing)

        End If
tidy:
        'close comms
        CommsCommands.CloseComms()

    End Sub

		
	'---------------------------------------------------------------------------------------
	' Procedure : chansbut_Click
	' Purpose   :
	'
	'---------------------------------------------------------------------------------------
	'
    Public Sub chansbut_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles chansbut.Click
		
		Chanform.ShowDialog(Me)
		Chanform.Dispose()
	End Sub

    '---------------------------------------------------------------------------------------
    ' Procedure : eepviewbut_Click
    ' Purpose   : reinterpret and view the eeprom values
    '
    '---------------------------------------------------------------------------------------
    '
    Public Sub eepviewbut_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles eepviewbut.Click
        ' Packs the current edits into the eeprom image and routing table, so the view shows
        ' unsaved changes too.
        Call WRROM()
        Call wrrtab()

        eepview.ShowDialog(Me)

        eepview.Dispose()
    End Sub
    '---------------------------------------------------------------------------------------
    ' Procedure : intmodbut_Click
    ' Purpose   : this form is different for different op modes.
    '
    '---------------------------------------------------------------------------------------
    '
    Public Sub intmodbut_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles intmodbut.Click

        ' Modes 0 and 1 open Toxform and modes 2 to 5 open Intmdmform. Any other value opens
        ' nothing.
        Select Case gtvOPMODE
            Case conXAUDPTT, conXAUDTOX
                Toxform.ShowDialog(Me)
                Toxform.Dispose()
            Case conINTMDM
                Intmdmform.ShowDialog(Me)
                Intmdmform.Dispose()
            Case conSWINTXPTT
                Intmdmform.ShowDialog(Me)
                Intmdmform.Dispose()
            Case conSWINTXTOX
                Intmdmform.ShowDialog(Me)
                Intmdmform.Dispose()
            Case conTXTSTMODE
                Intmdmform.ShowDialog(Me)
                Intmdmform.Dispose()
        End Select

    End Sub
    '---------------------------------------------------------------------------------------
    ' Procedure : maincfgbut_Click
    ' Purpose   :
    '
    '---------------------------------------------------------------------------------------
    '
    Public Sub maincfgbut_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles maincfgbut.Click
		
		Maincfg.ShowDialog(Me)
		Maincfg.Dispose()
	End Sub

    '---------------------------------------------------------------------------------------
    ' Procedure : newbut_Click
    ' Purpose   : clear existing prog and start again
    '
    '---------------------------------------------------------------------------------------
    '
    Public Sub newbut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles newbut.Click

        'return if cancel
        If checkvars() Then
            Exit Sub
        End If
        progrestart()

    End Sub
    '---------------------------------------------------------------------------------------
    ' Procedure : openbut_Click
    ' Purpose   : Click action for Open menu button
    ' Note:     If this is cancelled by the user, abort any further processing.
    '---------------------------------------------------------------------------------------
    '
    Public Sub openbut_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles openbut.Click

        'if OK2check
        If checkvars() Then
            Exit Sub
        End If

        'get data path
        CommonDialog1Open.InitialDirectory = gMYDIR & "\" & conDATFILEDIR
        CommonDialog1Save.InitialDirectory = gMYDIR & "\" & conDATFILEDIR

        'get data file name
        CommonDialog1Open.FileName = gEDFILENAME
        CommonDialog1Save.FileName = gEDFILENAME

        'get filter
        CommonDialog1Open.Filter = "data files(*.dat)|*.dat|all files|*.*"
        CommonDialog1Save.Filter = "data files(*.dat)|*.dat|all files|*.*"

        'return if cancel
        If CommonDialog1Open.ShowDialog <> Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If
        ' Preloads Save with the opened name, so a later Save starts at that file.
        CommonDialog1Save.FileName = CommonDialog1Open.FileName

        'check filename
        gIPFILENAME = CommonDialog1Open.FileName

        If gIPFILENAME = "" Then
            Exit Sub
        End If

        'read the data file
        READPROG()
        ' A failed READPROG returns before the eeprom image is decoded and before gEDFILENAME
        ' changes.
        If suberr <> 0 Then
            Exit Sub
        End If

        'read the serial device
        RDROM()
        RDRTAB()

        'reset gtvs
        slayer = 0
        ' With slayer at 0, savegtvs then loadgtvs record the values just loaded as the saved
        ' copy.
        Call savegtvs()
        Call loadgtvs()
        slayer = 1
        gEDFILENAME = gIPFILENAME

        'restart the program
        initform()

    End Sub

    '---------------------------------------------------------------------------------------
    ' Procedure : progradbut_Click
    ' Purpose   : program the radio
    '
    '---------------------------------------------------------------------------------------
    '
    Public Sub progradbut_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles progradbut.Click
		
		Dim lOK As Boolean
		
		lOK = OpenComms(Me, False)
		
		If lOK = False Then GoTo tidy
		
		' The current settings are packed into the eeprom image before any comms function sends
		' it. A failure here skips the transfer, but the comms port still closes.
		WRROM()
		If suberr <> 0 Then GoTo tidy
		
		CommsFunc = 1
		lOK = docomms()
		If lOK = False Then GoTo tidy
		
		'check if routing table is to be written
		CommsFunc = 3
		lOK = docomms()
		If lOK = False Then GoTo tidy
		
		' This mode, protocol and RTABEN test matches the one in readradbut. Keep the two in step
		' so that a table written here is also read back.
		If gtvOPMODE = conINTMDM OrElse gtvOPMODE = conSWINTXPTT OrElse gtvOPMODE = conSWINTXTOX Then
			If gtvIFPRTCL = conIFPMODRTU OrElse gtvIFPRTCL = conIFPMODASC OrElse gtvIFPRTCL = conIFPRFTRUT Then
				If gtvRTABEN = 0 Then GoTo checkroutingtable
				wrrtab()
				
				CommsFunc = 5
				lOK = docomms()
				If lOK = False Then GoTo tidy
			End If
		End If
		
' Both labels sit at the end, so every path, failed or not, reaches CloseComms.
checkroutingtable: 
tidy: 
		
		Call CloseComms()
	End Sub
    '---------------------------------------------------------------------------------------
    ' Procedure : readradbut_Click
    ' Purpose   : read all parameters
    '
    '---------------------------------------------------------------------------------------
    '
    Public Sub readradbut_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles readradbut.Click

        Dim lOK As Boolean

        If checkvars() Then
            ' comerr marks the read as not done when unsaved changes stop it.
            comerr = True
            Exit Sub
        End If


        ' open comms port
        If Not OpenComms(Me, False) Then
            GoTo CloseAndExit
        End If

        'send entermon code
        CommsFunc = 1
        If Not docomms() Then GoTo CloseAndExit

        'send read start code
        CommsFunc = 2
        If Not docomms() Then GoTo CloseAndExit


        'read and display parameters
        RDROM()
        If suberr <> 0 Then GoTo CloseAndExit

        'receive routing table records 0 - 31
        If gtvOPMODE = conINTMDM OrElse gtvOPMODE = conSWINTXPTT OrElse gtvOPMODE = conSWINTXTOX Then
            If gtvIFPRTCL = conIFPMODRTU OrElse gtvIFPRTCL = conIFPMODASC OrElse gtvIFPRTCL = conIFPRFTRUT Then
                If gtvRTABEN = 0 Then GoTo endgetroutingtable

                CommsFunc = 4
                lOK = docomms()
                ' A failed transfer leaves the old buffer, which is then neither decoded nor saved.
                If lOK = False Then GoTo CloseAndExit
                RDRTAB()
                If suberr <> 0 Then GoTo CloseAndExit

            End If
        End If

endgetroutingtable:
        'reset saved gtvs
        slayer = 0
        Call savegtvs()
        Call loadgtvs()
        slayer = 1
        ' After a radio read the name becomes noname.dat, so a later Save does not default over
        ' the file last opened.
        gEDFILENAME = conDFLTED

        'repaint form
        initform()

' Reached on success as well as on failure, so the port is always closed.
CloseAndExit:
        'close comms port
        Call CloseComms()

    End Sub
    '---------------------------------------------------------------------------------------
    ' Procedure : rssimonbut_Click
    ' Purpose   : show the RSSI monitor form
    '
    '---------------------------------------------------------------------------------------
    '
    Public Sub rssimonbut_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles rssimonbut.Click
        Me.Enabled = False
        Rssimonform.Show()
    End Sub
    '---------------------------------------------------------------------------------------
    ' Procedure : cwbut_Click
    ' Purpose   : show the carrier generator form
    '---------------------------------------------------------------------------------------
    '
    Public Sub cwbut_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cwbut.Click
        Me.Enabled = False
        Cwgenform.Show()
    End Sub
    '---------------------------------------------------------------------------------------
    ' Procedure : saveasbut_Click
    ' Purpose   : writes to the default cfg file
    '
    '---------------------------------------------------------------------------------------
    '
    Public Sub saveasbut_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles saveasbut.Click
		
		
		Dim lMSG As Integer
		
		x = "Writing the defaults file cannot be undone, are you sure you want to proceed ?"
		lMSG = MsgBox(x, MsgBoxStyle.YesNo, Nothing)
		If lMSG <> MsgBoxResult.Yes Then Exit Sub
		
		'file name
		gOPFILENAME = DeviceList(gDEVTYPE).DeviceDefFile ' get the name of the defaults file
		
		' saveprog writes to a bare file name, so the current directory must be the program folder
		' first. This also changes the process current directory.
		ChDir(gMYDIR) ' point to data file location
		
		'get eeprom data
		WRROM()
		' A failed WRROM leaves the image partly built, so the defaults file is not written.
		If suberr <> 0 Then Exit Sub
		wrrtab()
		
		'save the file
		saveprog()
		
		'save gtv copy
		slayer = 0
		savegtvs()
		slayer = 1
		
	End Sub

    '---------------------------------------------------------------------------------------
    ' Procedure : savebut_Click
    ' Purpose   : Click action for Save menu button
    ' Note:     If this is cancelled by the user, abort any further processing.
    '---------------------------------------------------------------------------------------
    '
    Public Sub savebut_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles savebut.Click


        Dim lMSG As Integer
        Dim X1 As Integer

        Do

            CommonDialog1Open.InitialDirectory = gMYDIR & "\" & conDATFILEDIR
            CommonDialog1Save.InitialDirectory = gMYDIR & "\" & conDATFILEDIR

            'get data file name
            CommonDialog1Open.FileName = gEDFILENAME
            CommonDialog1Save.FileName = gEDFILENAME

            'get filter
            CommonDialog1Open.Filter = "data files(*.dat)|*.dat|all files|*.*"
            CommonDialog1Save.Filter = "data files(*.dat)|*.dat|all files|*.*"

            'get default extention
            CommonDialog1Open.DefaultExt = ".dat"
            ' Appended when the typed name has no extension.
            CommonDialog1Save.DefaultExt = ".dat"

            'return if cancel
            If CommonDialog1Save.ShowDialog <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
            CommonDialog1Open.FileName = CommonDialog1Save.FileName

            'check for bad filename
            x = CommonDialog1Open.FileName
            XX = 0
            ' The whole path is checked. "site.v2.dat" has two dots and is rejected. So is
            ' "C:\my.data\site.dat", because of the folder name. The dialog reopens until a name
            ' with at most one dot is chosen, and Cancel leaves the handler.
            For X1 = 1 To Len(x)
                If Mid(x, X1, 1) = "." Then XX = XX + 1
            Next X1

            If XX <= 1 Then Exit Do

            x = "bad file name - " & x
            lMSG = MsgBox(x, MsgBoxStyle.Exclamation, Nothing)


        Loop


        'check filename
        gOPFILENAME = CommonDialog1Open.FileName
        If gOPFILENAME = "" Then
            Exit Sub
        End If

        'get eeprom data
        WRROM()
        ' A failed WRROM stops before anything is written, leaving gEDFILENAME unchanged.
        If suberr <> 0 Then
            Exit Sub
        End If

        'write the routing table
        wrrtab()

        'save the file
        saveprog()
        gEDFILENAME = gOPFILENAME

        'save gtv copy
        slayer = 0
        savegtvs()
        slayer = 1


        'repaint form
        initform()


    End Sub
	
	'---------------------------------------------------------------------------------------
	' Procedure : Textalign_TextChanged
	' Purpose   :
	'
	'---------------------------------------------------------------------------------------
	'
	Private Sub Textalign_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Textalign.TextChanged
		' These handlers copy each change into the gtv values, including the text that initform
		' sets itself.
		gtvALIGN = Textalign.Text
	End Sub
	'---------------------------------------------------------------------------------------
	' Procedure : Textnote_TextChanged
	' Purpose   :
	'
	'---------------------------------------------------------------------------------------
	'
	Private Sub Textnote_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Textnote.TextChanged
		gtvNOTEPAD = Textnote.Text
	End Sub
	'---------------------------------------------------------------------------------------
	' Procedure : Textserno_TextChanged
	' Purpose   :
	'
	'---------------------------------------------------------------------------------------
	'
	Private Sub Textserno_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Textserno.TextChanged
		gtvSERNO = Textserno.Text
	End Sub
	'---------------------------------------------------------------------------------------
	' Procedure : Timer1_Tick
	' Purpose   : used to pace the program
	'
	'---------------------------------------------------------------------------------------
	'
    Private Sub Timer1_Tick(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Timer1.Tick

        'dec the timer
        If gTIMERVAL <= 0 Then Exit Sub

        ' The 1 ms interval is finer than the Windows Forms timer can deliver, so gTIMERVAL counts
        ' ticks, not milliseconds. It stops at 0.
        gTIMERVAL = gTIMERVAL - 1
        Exit Sub
    End Sub
	'---------------------------------------------------------------------------------------
	' Procedure : initcontrols
	' Purpose   :
	'
	'---------------------------------------------------------------------------------------
	'
	Private Sub initcontrols()
		
		Dim X As Integer
		
		'set initial status
		netmanbut.Enabled = False
		pingpongbut.Enabled = False
		
		Combodevtype.Items.Clear()
		' Items are inserted at the DeviceList index, so the valid type refs must run unbroken
		' from 0. A gap, such as refs 0, 1 and 3 with no 2, makes Insert(3) run past the item
		' count and throw. The run keeps combo index equal to gDEVTYPE, which the selection
		' handler relies on.
		For X = 0 To conMAXDEVTYPE
			If DeviceList(X).DeviceTypeRef >= 0 Then
				Combodevtype.Items.Insert(X, DeviceList(X).DeviceTitle)
			End If
		Next X
		
	End Sub
	
	'---------------------------------------------------------------------------------------
	' Procedure : initform
	' Purpose   :
	'   note: changes settings according to device type
	'
	'---------------------------------------------------------------------------------------
	'
	Private Sub initform()
		
		' Setting SelectedIndex and the text boxes below raises their change events. This flag
		' keeps the combo handler out of them.
		initcomplete = 0
		
		'set image
		ImagebrandFF.Visible = False
		ImageBrandSelrovo.Visible = False
		' The large picture takes its image from ImageBrandSelrovo, which stays hidden as an
		' image holder.
		Imagebrand.Image = ImageBrandSelrovo.Image
		Labeldevtype.Visible = False
		Labelcopyright.Visible = False
        ' Loads an icon embedded in the assembly by name. Icon(Type, String) throws if the
        ' resource is missing.
        Icon = New System.Drawing.Icon(Me.GetType, "Selrovo.ico")
		
		'set title
		x = "WinA4P"
        If gEDFILENAME <> "" Then x = x & " - " & gEDFILENAME
        Text = x

        ' A gDEVTYPE of -1 only clears the combo selection. Later the DeviceList(gDEVTYPE) lookup
        ' for the caption needs a value of 0 to 9.
        Combodevtype.SelectedIndex = gDEVTYPE

        ' identify if cwgen available
        If gDEVTYPE = -1 Then
            cwbut.Enabled = False
        Else
            cwbut.Enabled = True
        End If

        ' identify if rssimon available
        If gDEVTYPE <> -1 And gDEVTYPE <> -1 And gDEVTYPE <> conZRMS And gDEVTYPE <> conZRMT And gDEVTYPE <> -1 Then
            rssimonbut.Enabled = False
        Else
            rssimonbut.Enabled = True
        End If


        '---------------------------------------------------------------
        'show frequency range
        Labelfrange.Text = gBANDTTL

		'----------------------------------------------------------------
		'show power range
		x = "N/A"
		If gDEVTYPE = -1 Then GoTo showpowerrange
		
		x = "0.01-0.75W"
		If gDEVTYPE = -1 Or gDEVTYPE = -1 Then
			x = "0.01-1.0W"
		End If
		
		' Later tests override earlier ones. RFPAEN takes precedence over HPWR, and both take
		' precedence over the base 0.01-0.75W.
		If gtvHPWR <> 0 Then
			x = "0.1-5.0W"
		End If
		
		If gtvRFPAEN <> 0 Then
			x = "5-25W (P.A.)"
		End If
		
showpowerrange : 
		Labelprange.Text = x
		
		'----------------------------------------------------------------
		'show power setting
		If gDEVTYPE = -1 Then
			Labelpower.Text = "N/A"
		Else
			' gtvTXPOWER is in milliwatts. For example, 750 shows as 0.750W and 5000 as 5.000W.
			Labelpower.Text = Format(gtvTXPOWER / 1000, "#0.##0") & "W"
		End If
		
		'----------------------------------------------------------------
		'show operating mode
		x = "??"
		Select Case gtvOPMODE
			Case conINTMDM
				x = "Internal modem"
			Case conXAUDPTT
				x = "External modem PTT"
			Case conXAUDTOX
				x = "External Modem TOX"
			Case conSWINTXPTT
				x = "Switchable int/ext PTT"
			Case conSWINTXTOX
				x = "Switchable int/ext TOX"
			Case conTXTSTMODE
				x = "TX test mode"
		End Select
		Labelopmode.Text = x
		
		'----------------------------------------------------------------
		'   if not internal modem displayed, then exit this section
		x = "N/A"
		' External modem modes 0 and 1 show N/A for protocol. The network ID and address below
		' also use N/A for these modes.
		If gtvOPMODE = conXAUDPTT Or gtvOPMODE = conXAUDTOX Then GoTo EndIfProt
		
		'----------------------------------------------------------------
		'if IF Protocol programmed
		x = "??"
		Select Case gtvIFPRTCL
			Case conIFPNONE
				x = "None (transparent)"
			Case conIFPHAYES
				x = "Hayes AT"
			Case conIFPMODRTU
				x = "Modbus RTU"
			Case conIFPMODASC
				x = "Modbus ASCII"
			Case conIFPIOMSTR
				x = "SelvoVo I/O Master"
			Case conIFPRFTRUT
				x = "SelvoVo Routing"
			Case conIFPIEC870
				x = "IEC870"
			Case conIFPDNP3
				x = "DNP3"
			Case conIFPSKSF
				x = "SK Store and Forward"
			Case conIFPSKRW
				x = "SK Radio Wake Up"
			Case conIFPSKMP
				x = "SK Multi Protocol"
			Case conBCASTRPT
				x = "Broadcast Repeater"
		End Select
EndIfProt: 
		Labelifprtcl.Text = x
		
		'----------------------------------------------------------------
		'   Radio Signal Baud
		x = "N/A"
		' Only mode 0 hides the baud rate, so mode 1 still shows it. Codes 0 to 6 double from 150,
		' so code 4 is 2400.
		If gtvOPMODE = conXAUDPTT Then GoTo EndBaud
		
		x = "??"
		Select Case gtvFFBAUD
			Case 0
				x = "150"
			Case 1
				x = "300"
			Case 2
				x = "600"
			Case 3
				x = "1200"
			Case 4
				x = "2400"
			Case 5
				x = "4800"
			Case 6
				x = "9600"
		End Select
EndBaud: 
		Labelrbaud.Text = x
		
		
		'----------------------------------------------------------------
		'   Network I.D.
		x = "N/A"
		' The network ID shows only when ECEN is nonzero and the mode uses the internal modem.
		If gtvECEN = 0 Then
			GoTo EndNetID
		End If
		
		If gtvOPMODE = conXAUDPTT Or gtvOPMODE = conXAUDTOX Then GoTo EndNetID
		
		x = Format(gtvSYSID, "####0")
		
EndNetID: 
		Labelnetid.Text = x
		
		
		'----------------------------------------------------------------
		'   Radio address
		x = "N/A"
		If gtvECEN = 0 Then
			GoTo EndSysAddr
		End If
		
		If gtvOPMODE = conXAUDPTT Or gtvOPMODE = conXAUDTOX Then GoTo EndSysAddr
		
		' Protocol 11 shows SRPSMIN in place of the system address.
		If gtvIFPRTCL = conBCASTRPT Then
			x = Format(gtvSRPSMIN, "##0")
		Else
			x = Format(gtvSYSADDR, "##0")
		End If
EndSysAddr: 
		Labelsysaddr.Text = x
		
		
		'----------------------------------------------------------------
		'   Alignment Range
		Textalign.Text = gtvALIGN
		
		
		'----------------------------------------------------------------
		'   Notepad
		Textnote.Text = gtvNOTEPAD
		
		
		'----------------------------------------------------------------
		'   Serial Nnumber
		Textserno.Text = gtvSERNO
		
		
		'----------------------------------------------------------------
		' set form caption and disabled status
		Labeldevtype.Text = DeviceList(gDEVTYPE).DeviceTitle
		
		' Alignment and serial number can be edited only under the factory profile. The notepad is
		' always editable.
		If gPROFILE <> conPROFFACT Then
			Textalign.Enabled = False
			Textserno.Enabled = False
		Else
			Textalign.Enabled = True
			Textserno.Enabled = True
		End If
		
		'initialisation complete
		initcomplete = 1
		
		
	End Sub
	'---------------------------------------------------------------------------------------
	' Procedure : progrestart
	' Purpose   : restart the program
	'
	'---------------------------------------------------------------------------------------
	'
	Private Sub progrestart()
		
		'Read config settings
		mycfgread()
		
		'load the band layout for the device
		banddatld()
		
		'get the defaults file
		DEFLTRD()
		
		' The eeprom image and routing table are decoded only if the defaults file read succeeded.
		If suberr = 0 Then
			
			'read the serial device
			RDROM()
			RDRTAB()
			
		End If
		
		'print gtv
		slayer = 0
		savegtvs()
		loadgtvs()
		slayer = 1
		
		' A restart always drops the file name, so the next Save asks for a new one.
		gEDFILENAME = conDFLTED
		
		'load form items
		initform()
		
		'load commsform
		If gDEVTYPE = conZRMS Or gDEVTYPE = conZRMT Or gDEVTYPE = -1 Then
			' USBCommsEnabled records whether commsform is open, so each change of device type
			' shows or closes it once.
			If USBCommsEnabled = False Then
				USBCommsEnabled = True
				commsform.Show()
				' Show creates the form and Visible = False hides it at once, so it stays open without
				' being seen.
				commsform.Visible = False
			End If
		Else
			If USBCommsEnabled = True Then
				USBCommsEnabled = False
				commsform.Close()
			End If
		End If
		
	End Sub
End Class
