Imports WinA4P

' Calibrate Radio, Generate carrier and the RSSI monitor, over the serial line to the radio
' stand-in's test modes. A running test loops inside its Start click, so each step is scheduled
' from the message loop before Start is pressed.
Public Class TestModeTests
    Implements IDisposable

    Private ReadOnly dir As String
    Private ReadOnly m As MAINFORM
    Private ReadOnly radio As RadioLink

    Public Sub New()
        dir = Ui.DataFolder()
        m = Global.WinA4P.My.MyProject.Forms.MAINFORM
        m.Show()
        Application.DoEvents()
        gOPFILENAME = Path.Combine(dir, "radio.dat")
        WRROM()
        wrrtab()
        saveprog()
        radio = New RadioLink(1, "ZRT450", "eeprom=" & gOPFILENAME, "rssi=-100", "rssi12=-80")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.CloseAll()
        radio.Dispose()
    End Sub

    ''' <summary>Runs the steps one after another, a second apart.</summary>
    Private Shared Sub Steps(ParamArray work As Action())
        ' The first step runs three seconds after scheduling and each later one a second after the
        ' last. nextStep reschedules itself, sharing n, until every step has run.
        Dim n As Integer = 0
        Dim nextStep As Action = Nothing
        nextStep = Sub()
                       work(n)()
                       n += 1
                       If n < work.Length Then Ui.Later(1000, nextStep)
                   End Sub
        Ui.Later(3000, nextStep)
    End Sub

    <Fact>
    Public Sub CalibrationStepsStoresAndStopsTheTxPowerTest()
        ' The Supervisor name gives the Engineering profile, under which Store can be pressed.
        gUSERNAME = "Supervisor" : getprofile()
        Dim c As Calform = Global.WinA4P.My.MyProject.Forms.Calform
        Dim seen As New List(Of String)
        m.calbut_Click(Nothing, Nothing)
        c.Optiontxpow.Checked = True
        ' Reads 0 and moves the bar by 2, then reads 2 and tries Close, which is refused while
        ' running. It then stores the value, presses Next, reads the label naming the next step
        ' and stops.
        Steps(Sub()
                  seen.Add(c.Labelval.Text)
                  c.HScrollBar1.Value += 2
              End Sub,
              Sub()
                  seen.Add(c.Labelval.Text)
                  c.Close()
                  c.Commandstore.PerformClick()
              End Sub,
              Sub() c.commandnext.PerformClick(),
              Sub()
                  seen.Add(c.Labelwarning.Text)
                  c.Commandstop.PerformClick()
              End Sub)
        c.Commandstart.PerformClick()
        Assert.Equal({"0", "2", "TX power cal - .20W"}, seen)
        Assert.Contains("Please stop the test", Ui.Seen.Single())
        ' The stored 2 lands in byte 1 of the radio's EEPROM file.
        Assert.Equal(2, RadioLink.Image(Path.Combine(dir, "radio.dat"))(1))
        c.Close()
        Assert.True(m.Enabled)
    End Sub

    <Fact>
    Public Sub NextOrStopAfterAnUnstoredAdjustmentAsksFirst()
        gUSERNAME = "Supervisor" : getprofile()
        Dim c As Calform = Global.WinA4P.My.MyProject.Forms.Calform
        Dim seen As New List(Of String)
        m.calbut_Click(Nothing, Nothing)
        c.Optiontxpow.Checked = True
        ' After the +2 adjustment, Next and Stop each ask about the unstored change. Answering No
        ' keeps the step and the test running, and the final Yes stops it. That makes three
        ' questions in all, with byte 1 left at 0.
        Steps(Sub() c.HScrollBar1.Value += 2,
              Sub()
                  Ui.Answer(DialogResult.No)
                  c.commandnext.PerformClick()
              End Sub,
              Sub()
                  Ui.Answer(DialogResult.No)
                  c.Commandstop.PerformClick()
              End Sub,
              Sub()
                  seen.Add(c.Labelwarning.Text & " " & c.Labelval.Text)
                  Ui.Answer(DialogResult.Yes)
                  c.Commandstop.PerformClick()
              End Sub)
        c.Commandstart.PerformClick()
        Assert.Equal({"TX power cal - .10W 2"}, seen)
        Assert.Equal(3, Ui.Seen.Where(Function(s) s.Contains("You did not store the last adjustment")).Count())
        Assert.Equal(0, RadioLink.Image(Path.Combine(dir, "radio.dat"))(1))
        c.Close()
        Assert.True(m.Enabled)
    End Sub

    <Fact>
    Public Sub StandardProfileGetsNoStore()
        Dim c As Calform = Global.WinA4P.My.MyProject.Forms.Calform
        Dim store As Boolean = True
        m.calbut_Click(Nothing, Nothing)
        c.Optionintmod.Checked = True
        Steps(Sub()
                  ' Store is read while the test runs and is expected to be disabled without the
                  ' Supervisor login the other calibration tests use.
                  store = c.Commandstore.Enabled
                  c.Commandstop.PerformClick()
              End Sub)
        c.Commandstart.PerformClick()
        Assert.False(store)
        c.Close()
    End Sub

    <Fact>
    Public Sub CalibrationRssiTestShowsTheLevelOfTheChosenChannel()
        Dim c As Calform = Global.WinA4P.My.MyProject.Forms.Calform
        Dim shown As String = ""
        m.calbut_Click(Nothing, Nothing)
        c.Optiontestrssi.Checked = True
        c.Combochan.SelectedIndex = 11
        Steps(Sub()
                  shown = c.Labelwarning.Text
                  c.Commandstop.PerformClick()
              End Sub)
        c.Commandstart.PerformClick()
        Assert.Equal("rssi -80dBm", shown)
        c.Close()
    End Sub

    <Fact>
    Public Sub GenerateCarrierShowsWhatTheRadioAppliedAndStops()
        Dim g As Cwgenform = Global.WinA4P.My.MyProject.Forms.Cwgenform
        m.cwbut_Click(Nothing, Nothing)
        g.Combochan.SelectedIndex = 5
        g.Combotxpwr.SelectedIndex = 2
        ' This Start click returns with the carrier on, so the labels can be read straight away:
        ' channel 5 and 0.02 W for power index 2.
        g.Commandstart.PerformClick()
        Assert.Equal("Carrier ON", g.Labelcarrier.Text)
        Assert.Equal("Channel  5", g.Labelreadchan.Text)
        Assert.Equal("TX Power 0.02 Watts", g.Labelreadpow.Text)
        g.Close()
        ' Closing while the carrier is on raises the stop message, which may arrive after Close
        ' returns, so the test waits up to five seconds.
        Ui.WaitFor(Function() Ui.Seen.Count > 0, 5)
        Assert.Contains("Please stop the test", Ui.Seen.Single())
        ' A second Start click turns the carrier off.
        g.Commandstart.PerformClick()
        Assert.Equal("Carrier OFF", g.Labelcarrier.Text)
        g.Close()
        Assert.True(m.Enabled)
    End Sub

    <Fact>
    Public Sub RssiMonitorShowsTheLevelUntilStop()
        Dim r As Rssimonform = Global.WinA4P.My.MyProject.Forms.Rssimonform
        Dim shown As New List(Of String)
        m.rssimonbut_Click(Nothing, Nothing)
        r.Combochan.SelectedIndex = 11
        ' The first step reads the level and tries to close the form, which is refused. The second
        ' step stops the monitor. Index 11 is kept as gRSSICHAN 12.
        Steps(Sub()
                  shown.Add(r.Labelrssi.Text)
                  r.Close()
              End Sub,
              Sub() r.Commandstop.PerformClick())
        r.Commandstart.PerformClick()
        Assert.Equal({"rssi -80dBm"}, shown)
        Assert.Contains("Please stop the monitor", Ui.Seen.Single())
        Assert.Equal("Monitor stopped", r.Labelstatus.Text)
        Assert.Equal(12, gRSSICHAN)
        r.Close()
        Assert.True(m.Enabled)
    End Sub

End Class
