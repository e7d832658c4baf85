Imports WinA4P

' Verify, Read Radio, Program Radio and the comms port, over the serial line to the radio
' stand-in.
Public Class SerialCommsTests
    Implements IDisposable

    Private ReadOnly dir As String
    Private ReadOnly m As MAINFORM
    ''' <summary>
    ''' Not ReadOnly because each test makes its own radio and one replaces it mid-test. Dispose
    ''' skips it when none was made.
    ''' </summary>
    Private radio As RadioLink

    Public Sub New()
        dir = Ui.DataFolder()
        m = Global.WinA4P.My.MyProject.Forms.MAINFORM
        m.Show()
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.CloseAll()
        If radio IsNot Nothing Then radio.Dispose()
    End Sub

    ''' <summary>Writes the program's present settings as the radio's image file.</summary>
    Private Function ImageFile() As String
        ' WRROM builds the image, wrrtab adds the routing table and saveprog writes the file named
        ' by gOPFILENAME. That path is then passed to the radio as eeprom=.
        gOPFILENAME = Path.Combine(dir, "radio.dat")
        WRROM()
        wrrtab()
        saveprog()
        Return gOPFILENAME
    End Function

    ''' <summary>
    ''' Builds a handler that returns False until the comms window is idle with a checksum shown. It
    ''' then copies the five result labels in display order and hides the window.
    ''' </summary>
    Private Shared Function Verified(labels As List(Of String)) As Func(Of Form, Boolean)
        Return Function(f)
                   Dim c As commsform = TryCast(f, commsform)
                   If c Is Nothing OrElse c.Labelcomms.Text <> "Comms Idle" OrElse c.Labelcsum.Text = "" Then Return False
                   labels.AddRange({c.Labelvers.Text, c.Labelcompat.Text, c.Labeldevice.Text, c.Labelvariant.Text, c.Labelcsum.Text})
                   c.ButtonHide.PerformClick()
                   Return True
               End Function
    End Function

    <Fact>
    Public Sub VerifyShowsTheProductAndFirmware()
        radio = New RadioLink(1, "ZRT450")
        Dim labels As New List(Of String)
        Ui.Answer(Verified(labels))
        m.verifybut.PerformClick()
        ' After Hide, no message is recorded and the main window is enabled again.
        Assert.Equal({"Firmware Version 2.1", "Compatibility Code 03", "Device Type ZRT450", "Variant - standard", "Checksum - 0000"}, labels)
        Assert.Empty(Ui.Seen)
        Assert.True(m.Enabled)
    End Sub

    <Fact>
    Public Sub VerifyRefusesARadioOfAnotherProduct()
        radio = New RadioLink(1, "ZRT485")
        ' Waits until the mismatch message has been recorded, then closes the comms window.
        Ui.Answer(New Func(Of Form, Boolean)(Function(f)
                                                  If Ui.Seen.Count = 0 Then Return False
                                                  f.Close()
                                                  Return True
                                              End Function))
        m.verifybut.PerformClick()
        Assert.Contains("identifies itself as 'ZRT485'", Ui.Seen.Single())
    End Sub

    <Fact>
    Public Sub ReadRadioWithNoRadioSaysDeviceNotFound()
        ' With an empty product the line opens, but nothing answers on it.
        radio = New RadioLink(1, "")
        m.readradbut_Click(Nothing, Nothing)
        Assert.Equal("Device not found - check connections", Ui.Seen.Single())
    End Sub

    <Fact>
    Public Sub ReadRadioShowsTheRadiosSettingsAndRoutingTable()
        ' The settings go into the image before New resets them, so what shows afterwards must
        ' come from the radio. Protocol 2 is shown as Modbus RTU.
        gtvTXPOWER = 750 : gtvIFPRTCL = 2 : gtvRTABEN = 1 : gtvRUTTAB(9, 4) = 77
        radio = New RadioLink(1, "ZRT450", "eeprom=" & ImageFile())
        Ui.Answer(DialogResult.Yes)
        m.newbut_Click(Nothing, Nothing)
        m.readradbut_Click(Nothing, Nothing)
        Assert.Equal("0.750W", m.Labelpower.Text)
        Assert.Equal("Modbus RTU", m.Labelifprtcl.Text)
        Assert.Equal(77, gtvRUTTAB(9, 4))
        ' The only message is New's question.
        Assert.Single(Ui.Seen)
    End Sub

    <Fact>
    Public Sub ARoutingTableThatDoesNotArriveIsNotTakenAsRead()
        gtvTXPOWER = 750 : gtvIFPRTCL = 2 : gtvRTABEN = 1
        radio = New RadioLink(1, "ZRT450", "eeprom=" & ImageFile())
        Ui.Answer(DialogResult.Yes)
        m.newbut_Click(Nothing, Nothing)
        ' A 20 ms timer watches the comms status and pauses the radio once routing-table reading
        ' starts, so the settings arrive but the table does not. The timer disposes itself on that
        ' tick and again after the read.
        Dim watch As New Timer With {.Interval = 20}
        AddHandler watch.Tick, Sub()
                                   If Global.WinA4P.My.MyProject.Forms.commsform.Labelcomms.Text <> "Reading routing table" Then Exit Sub
                                   watch.Dispose()
                                   radio.Silence()
                               End Sub
        watch.Start()
        m.readradbut_Click(Nothing, Nothing)
        watch.Dispose()
        Assert.Equal("Radio is not responding correctly.", Ui.Seen.Last())
        ' What was read is not recorded as saved settings, so New asks before dropping it.
        Ui.Answer(DialogResult.No)
        m.newbut_Click(Nothing, Nothing)
        Assert.Contains("Changes have been made", Ui.Seen.Last())
    End Sub

    <Fact>
    Public Sub ProgramRadioLandsInTheImageAndReadsBack()
        ' The image is made before the settings change, so 200 mW and entry 247 can only reach the
        ' file through Program Radio.
        radio = New RadioLink(1, "ZRT450", "eeprom=" & ImageFile())
        gtvTXPOWER = 200 : gtvIFPRTCL = 5 : gtvRTABEN = 1 : gtvRUTTAB(247, 6) = 33
        m.progradbut_Click(Nothing, Nothing)
        Assert.Empty(Ui.Seen)
        Dim image As Integer() = RadioLink.Image(Path.Combine(dir, "radio.dat"))
        ' TX power 200 = 00C8 at 0x066; entry 247, byte 6 at 0x200 + 6 x 247 + 5 = 0x7CF.
        Assert.Equal(&HC8, image(&H67))
        Assert.Equal(33, image(&H7CF))
        Ui.Answer(DialogResult.Yes)
        m.newbut_Click(Nothing, Nothing)
        ' New clears the entry to 0, so reading back 33 shows it came from the radio.
        Assert.Equal(0, gtvRUTTAB(247, 6))
        m.readradbut_Click(Nothing, Nothing)
        Assert.Equal("0.200W", m.Labelpower.Text)
        Assert.Equal(33, gtvRUTTAB(247, 6))
    End Sub

    <Fact>
    Public Sub AfterAChecksumErrorReadRadioFromAGoodRadioShowsItsValues()
        gtvTXPOWER = 750
        ' The good image holds 750 mW. bad.dat is the same image with bit 0 at 0x080 flipped.
        Dim good As String = ImageFile()
        ' A byte of the program area (0x60-0x1FF) changed after the check value was made.
        ROMDAT(0, 8, 0) = ROMDAT(0, 8, 0) Xor 1
        gOPFILENAME = Path.Combine(dir, "bad.dat")
        saveprog()
        radio = New RadioLink(1, "ZRT450", "eeprom=" & gOPFILENAME)
        Ui.Answer(DialogResult.Yes)
        m.newbut_Click(Nothing, Nothing)
        m.readradbut_Click(Nothing, Nothing)
        Assert.Equal("Program Area Checksum Error", Ui.Seen.Last())
        ' After the checksum error, New's defaults stay in place, shown as 0.500W.
        Assert.Equal("0.500W", m.Labelpower.Text)
        ' The bad radio is closed before a good one takes COM1.
        radio.Dispose()
        radio = New RadioLink(1, "ZRT450", "eeprom=" & good)
        m.readradbut_Click(Nothing, Nothing)
        Assert.Equal("0.750W", m.Labelpower.Text)
        ' The two messages are New's question and the checksum error; the good read adds none.
        Assert.Equal(2, Ui.Seen.Count)
    End Sub

    <Fact>
    Public Sub TheChosenPortIsTheOneOpened()
        ' The radio listens only on COM12. mycfgwrite keeps port 12 in the config file, and with
        ' nothing changed, New raises no question.
        radio = New RadioLink(12, "ZRT450", "eeprom=" & ImageFile())
        mycommsport = 12
        mycfgwrite()
        m.newbut_Click(Nothing, Nothing)
        m.readradbut_Click(Nothing, Nothing)
        Assert.Empty(Ui.Seen)
        Assert.Equal("0.500W", m.Labelpower.Text)
    End Sub

End Class
