' Drives communication with a device over either a USB link or a serial port, chosen at load by
' USBCommsEnabled. On the serial path, sendtxdat writes a text command ending in a carriage
' return. It then pumps the message loop until serialport1rx assembles a CR-terminated reply into
' sRXMSG, or until the timerval countdown kept by Timer1 reaches zero. On the USB path, USBComms
' searches for the device and receives WM_DEVICECHANGE messages forwarded from WndProc. Timer2
' repeats the search roughly every two seconds while the device is offline, and BackgroundWorker1
' runs the USB receive processing, whose result lands in sRXMSG.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.IO.Ports
Imports System.ComponentModel
Imports System.Runtime.InteropServices

Friend Class commsform
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Sequential layout of three 32-bit fields, so Marshal.SizeOf gives 12 and OpenUSBComms stores
    ''' that in nLength.
    ''' </summary>
    Public Structure SECURITY_ATTRIBUTES
        Dim nLength As Integer
        Dim lpSecurityDescriptor As Integer
        Dim bInheritHandle As Integer
    End Structure
    Public Shared cfSecurity As SECURITY_ATTRIBUTES
    ''' <summary>
    ''' Sequential, fixed-size layout: a 16-byte class GUID and a 255-character name buffer, so the
    ''' type can be marshalled to and from unmanaged memory.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Auto)> _
    Friend Class DEV_BROADCAST_DEVICEINTERFACE_1
        Friend dbcc_size As Integer
        Friend dbcc_devicetype As Integer
        Friend dbcc_reserved As Integer
        <MarshalAs(UnmanagedType.ByValArray, ArraySubType:=UnmanagedType.U1, SizeConst:=16)> _
        Friend dbcc_classguid() As Byte
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=255)> _
        Friend dbcc_name() As Char
    End Class
    Private Const WM_DEVICECHANGE As Int32 = &H219
    ''' <summary>
    ''' Holds received characters until a carriage return completes a message; shared across
    ''' instances.
    ''' </summary>
    Public Shared sSRXBUF As String
    Private Sub commsform_load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.Icon = New System.Drawing.Icon(Me.GetType, "Selrovo.ico")
        comerr = False
        Me.Text1.Text = ""
        Buttoncancel.Enabled = False
        Labelcomms.Text = "Comms Idle"
        Labelvariant.Text = ""
        Labelcsum.Text = ""
        Labelvers.Text = ""
        Labelcompat.Text = ""
        Labeldevice.Text = ""
        Labelencr.Text = ""
        ProgressBar1.Maximum = 20
        ProgressBar1.Minimum = 0
        ProgressBar1.Value = 0
        ' At 100 ms per tick, timerval counts tenths of a second, so a value of 30 is about three
        ' seconds.
        Timer1.Interval = 100
        Timer1.Enabled = True
        If USBCommsEnabled Then
            OpenUSBComms()
            LabelStatus.Visible = True
        Else
            ' OpenSerialComms returns 0 on success and 1 on failure, so comerr becomes True only
            ' when the port could not be opened.
            comerr = CBool(OpenSerialComms())
            LabelStatus.Visible = False
        End If
    End Sub
    Private Sub OpenUSBComms()
        USBComms.online = False
        LabelStatus.Text = "Searching for device"
        LabelStatus.BackColor = Drawing.Color.LightCoral
        cfSecurity.lpSecurityDescriptor = IntPtr.Zero
        cfSecurity.bInheritHandle = True
        ' The provisional length is overwritten below with the marshalled size of the structure.
        cfSecurity.nLength = 1
        Dim saz As Int32 = Marshal.SizeOf(cfSecurity)
        Debug.WriteLine("cfsecurity length " & Str(saz))
        cfSecurity.nLength = saz
        BackgroundWorker1.WorkerReportsProgress = False
        BackgroundWorker1.WorkerSupportsCancellation = True
        ' The first search runs at once, and Timer2 retries it later while the device stays
        ' offline.
        USBComms.findmydevice()
        Timer2.Interval = 100
        Timer2.Enabled = True
    End Sub
    Private Function OpenSerialComms() As Integer
        On Error GoTo CommsError
        ' Str pads positive numbers with a leading space, which Trim drops, so mycommsport 12
        ' gives "COM12".
        SerialPort1.PortName = ("COM" & Trim(Str(mycommsport)))
        SerialPort1.BaudRate = 9600
        SerialPort1.DataBits = 8
        SerialPort1.Parity = Parity.None
        SerialPort1.StopBits = StopBits.One
        SerialPort1.ReadBufferSize = 32768
        SerialPort1.DtrEnable = False
        SerialPort1.RtsEnable = True
        SerialPort1.Open()
        On Error GoTo 0
        ' Waits about half a second of Timer1 ticks after opening the port, keeping the UI
        ' responsive, before any command is sent.
        timerval = 5
        delay()
        ' When shown modally, communication starts immediately with CommsFunc 1, and the close box
        ' is offered only in that case.
        If Modal Then
            Me.ControlBox = True
            CommsFunc = 1
            CommsCommands.docomms()
        Else
            Me.ControlBox = False
        End If
        OpenSerialComms = 0
        Exit Function
CommsError:
        Dim s As String
        s = "There was an error in opening the selected comms " & _
                "port. It may not exist or may be in use in " & _
                "another program."
        MsgBox(s, MsgBoxStyle.Exclamation)
        ' Resume clears the pending error before jumping to the exit that returns 1.
        Resume CommsErrorExit
CommsErrorExit:
        On Error GoTo 0
        OpenSerialComms = 1
    End Function
    Private Sub Buttoncancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buttoncancel.Click
        ' Only raises the cancelrq flag. The button itself is disabled at load.
        cancelrq = 1
    End Sub
    Public Sub backgroundWorker1_DoWork(ByVal sender As Object, _
       ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Dim worker As BackgroundWorker = CType(sender, BackgroundWorker)

        e.Result = USBComms.rxprocess(worker, e)

    End Sub
    Private Sub backgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        Dim worker As BackgroundWorker = CType(sender, BackgroundWorker)
        ' RunWorkerCompleted returns to the form's thread, so the reply stored in sRXMSG is seen
        ' by code running on that thread.
        sRXMSG = USBComms.rxprocend(worker, e)
    End Sub
    Protected Overrides Sub WndProc( _
    ByRef m As System.Windows.Forms.Message)
        Try
            If m.Msg = WM_DEVICECHANGE Then
                USBComms.OnDeviceChange(m)
            End If
            ' Every message, including device changes, still reaches the base handler. Exceptions
            ' are reported and then rethrown.
            MyBase.WndProc(m)
        Catch ex As Exception
            DisplayException(Name, ex)
            Throw
        End Try
    End Sub
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        ' Counts 20 down to 0 and then searches, so with a 100 ms interval a search happens about
        ' every 2.1 seconds.
        If longtimerval <> 0 Then
            longtimerval = longtimerval - 1
        Else
            longtimerval = 20
            If Not USBComms.online Then
                Debug.WriteLine("SEARCHING FROM TIMER TICK")
                USBComms.findmydevice()
            End If
        End If
    End Sub

    Private Sub ButtonHide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonHide.Click
        ' Shown modal (Verify over the serial line), Hide ends the dialog and gives the main window back.
        If Modal Then Me.DialogResult = DialogResult.Cancel Else Me.Visible = False
    End Sub

    Private Sub commsform_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If SerialPort1.IsOpen Then SerialPort1.Close()
        If Timer1.Enabled Then Timer1.Enabled = False
        Me.Dispose()
    End Sub
    Public Sub sendtxdat(ByVal sttx As String)
        ' Shows the command with a blank reply line before sending.
        commstext(sttx, " ")
        ' With no open port nothing is sent, and the display shows whatever sRXMSG already holds.
        If Not SerialPort1.IsOpen Then GoTo ShowReply
        SerialPort1.Write(sttx & Chr(13))
        ' Default timeout is 3 seconds. A nonzero longtime replaces it for this one call and is
        ' then reset to 0.
        timerval = 30
        If (longtime <> 0) Then
            timerval = longtime
        End If
        longtime = 0
        Do
            Application.DoEvents()
            If (sRXMSG <> "") Then Exit Do
            ' On timeout the reply is an empty string.
            If (timerval = 0) Then
                sRXMSG = ""
                Exit Do
            End If
        Loop
ShowReply:
        commstext(sttx, sRXMSG)
    End Sub

    Private Sub commstext(ByVal strx As String, ByVal sttx As String)
        ' Puts the second argument on the top line and the first below it, each cut to 30
        ' characters.
        Text1.Text = VB.Left(sttx, 30) & vbCrLf & VB.Left(strx, 30)
        Text1.SelectionStart = 0
        Text1.SelectionLength = 0
    End Sub

    ''' <summary>
    ''' Called both by DataReceived, which the port raises on a secondary thread, and by Timer1 on
    ''' the form's thread.
    ''' </summary>
    Private Sub serialport1rx(ByVal sender As Object, ByVal e As EventArgs) Handles SerialPort1.DataReceived
        Dim i As Integer
        Dim sTemp1 As String, sTemp2 As String
        sTemp2 = SerialPort1.ReadExisting()
        For i = 1 To Len(sTemp2)
            sTemp1 = Mid(sTemp2, i, 1)
            ' Each carriage return publishes the buffered text as sRXMSG, so receiving "OK"
            ' followed by CR sets sRXMSG to "OK". Only the last completed message in a batch
            ' survives.
            If sTemp1 = Chr(13) Then
                sRXMSG = sSRXBUF
                sSRXBUF = ""
            Else
                sSRXBUF = sSRXBUF & sTemp1
            End If
            ' A buffer that grows past 1024 characters without a carriage return is discarded.
            If (Len(sSRXBUF) > 1024) Then sSRXBUF = ""
        Next
    End Sub

    Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
        ' DataReceived is not raised everywhere (Mono), so each tick hands pending bytes on too.
        If SerialPort1.IsOpen AndAlso SerialPort1.BytesToRead > 0 Then serialport1rx(SerialPort1, EventArgs.Empty)
        ' Keeps timerval from going below zero.
        If Not timerval > 0 Then Exit Sub
        timerval = timerval - 1
    End Sub

    ' * Call the DoEvents loop during communications events, rather than letting another
    ' * process steal the comms time.
    Sub delay()
        ' Any nonzero timerval counts as True, so the loop runs until Timer1 brings it to 0.
        Do While timerval
            Application.DoEvents()
        Loop
    End Sub
    Public Shared Sub DisplayException(ByVal moduleName As String, ByVal e As Exception)
        Dim message, caption As String
        ' TargetSite names the method that threw the exception.
        message = "Exception: " & e.Message & vbCrLf & _
                "Module: " & moduleName & vbCrLf & _
                "Method: " & e.TargetSite.Name
        caption = "Unexpected Exception"
        MessageBox.Show(message, caption, MessageBoxButtons.OK)
        Debug.Write(message)
    End Sub    
End Class
