Imports WinA4P

' Edit menu dialogs: each edit reaches the image that WRROM and wrrtab build, and Cancel puts the
' old settings back.
Public Class EditDialogTests
    Implements IDisposable

    ''' <summary>
    ''' The main window that every test drives; each dialog under test is opened through one of its
    ''' button handlers.
    ''' </summary>
    Private ReadOnly m As MAINFORM

    ''' <summary>
    ''' Ui.DataFolder runs before the window is fetched. Showing the window and pumping messages
    ''' once lets its load work finish before a test reads labels or globals.
    ''' </summary>
    Public Sub New()
        Ui.DataFolder()
        m = Global.WinA4P.My.MyProject.Forms.MAINFORM
        m.Show()
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Disposing the default instance makes the next My.Forms.MAINFORM access build a new
        ' window, so each test starts with a fresh form.
        m.Dispose()
    End Sub

    ''' <summary>
    ''' Turns a handler typed to one dialog into the Action(Of Form) that Ui.Answer takes. If a
    ''' different form opens, the CType throws InvalidCastException and the test fails at that
    ''' point.
    ''' </summary>
    Private Shared Function Edit(Of T As Form)(work As Action(Of T)) As Action(Of Form)
        Return Sub(f) work(CType(f, T))
    End Function

    <Fact>
    Public Sub MainConfigurationEditsReachTheImageAndCancelRestores()
        ' Increment mode, where the start frequency boxes take entries.
        gtvCHINCEN = 1
        ' The start frequency 5000 lies outside the frequency range and raises the single message
        ' asserted below. Ui.Leave runs the box's check as tabbing out would. Lock time index 29,
        ' crossover index 1, top channel index 4 and power "0.25" are then set before OK.
        Ui.Answer(Edit(Of Maincfg)(Sub(f)
                                       f.Textrxsttf.Text = "5000"
                                       Ui.Leave(f.Textrxsttf)
                                       f.Combolcktim.SelectedIndex = 29
                                       f.Combocsovr.SelectedIndex = 1
                                       f.Combotopchan.SelectedIndex = 4
                                       f.Combotxpwr.Text = "0.25"
                                       f.CmndOK.PerformClick()
                                   End Sub))
        m.maincfgbut_Click(Nothing, Nothing)
        Assert.Equal("Start frequency is outside selected frequency range", Ui.Seen.Single())
        ' A power of "0.25" is shown as 0.250W and held as gtvTXPOWER 250, which the Cancel check
        ' below relies on.
        Assert.Equal("0.250W", m.Labelpower.Text)
        ' ROMDAT(a, b, c) is read as address a x 256 + b x 16 + c, as in the routing test's
        ' comment. Lock time index 29 lands as 30 at 0x075, the crossover as 1 at 0x065, and the
        ' top channel as 6 at 0x061.
        WRROM()
        Assert.Equal(30, ROMDAT(0, 7, 5))
        Assert.Equal(1, ROMDAT(0, 6, 5))
        Assert.Equal(6, ROMDAT(0, 6, 1))
        ' The second visit changes the lock time and power and then cancels, with Yes as the reply
        ' to what follows Cancel. The globals must still hold 30 and 250.
        Ui.Answer(Edit(Of Maincfg)(Sub(f)
                                       f.Combolcktim.SelectedIndex = 0
                                       f.Combotxpwr.Text = "0.7"
                                       f.CmndCANCEL.PerformClick()
                                   End Sub), DialogResult.Yes)
        m.maincfgbut_Click(Nothing, Nothing)
        Assert.Equal(30, gtvLCKTIM)
        Assert.Equal(250, gtvTXPOWER)
        Assert.Equal(1, slayer)
    End Sub

    ''' <summary>
    ''' Channel frequencies are held in hertz, so 458.5 MHz is 458500000. Choosing range index 0
    ''' warns that channels would be erased, and answering Cancel must leave both the band captured
    ''' beforehand and the first channel unchanged.
    ''' </summary>
    <Fact>
    Public Sub CancellingTheFrequencyRangeWarningKeepsTheChannels()
        gtvCHINCEN = 0
        gtvCHANDAT(0, 0) = 458500000
        gtvCHANDAT(0, 1) = 458500000
        Dim band As Integer = gtvBANDNO
        Ui.Answer(Edit(Of Maincfg)(Sub(f)
                                       f.Combofrange.SelectedIndex = 0
                                       f.CmndOK.PerformClick()
                                   End Sub), DialogResult.Cancel)
        m.maincfgbut_Click(Nothing, Nothing)
        Assert.Contains("channel frequencies to be erased", Ui.Seen.Single())
        Assert.Equal(band, gtvBANDNO)
        Assert.Equal(458500000, gtvCHANDAT(0, 0))
    End Sub

    ''' <summary>
    ''' With gtvECEN set, the network id box takes entries. 12345678901 is beyond 65535 and is
    ''' refused with the range message, after which 40000 is accepted.
    ''' </summary>
    <Fact>
    Public Sub InternalModemEditsReachTheImageIncludingAHighNetworkId()
        gtvECEN = 1
        Ui.Answer(Edit(Of Intmdmform)(Sub(f)
                                          f.Textnetid.Text = "12345678901"
                                          Ui.Leave(f.Textnetid)
                                          f.Textnetid.Text = "40000"
                                          Ui.Leave(f.Textnetid)
                                          f.Comboaddr.SelectedIndex = 6
                                          f.Commandok.PerformClick()
                                      End Sub))
        m.intmodbut_Click(Nothing, Nothing)
        Assert.Contains("must be in the range 0 to 65535", Ui.Seen.Single())
        Assert.Equal(40000, gtvSYSID)
        ' 40000 is 0x9C40, so the image holds the high byte 0x9C at 0x07D and the low byte 0x40 at
        ' 0x07E. Address index 6 becomes 7 at 0x07F.
        WRROM()
        Assert.Equal(&H9C, ROMDAT(0, 7, 13))
        Assert.Equal(&H40, ROMDAT(0, 7, 14))
        Assert.Equal(7, ROMDAT(0, 7, 15))
        ' Changing the address to index 1 and then cancelling must leave gtvSYSADDR at 7.
        Ui.Answer(Edit(Of Intmdmform)(Sub(f)
                                          f.Comboaddr.SelectedIndex = 1
                                          f.Commandcancel.PerformClick()
                                      End Sub), DialogResult.Yes)
        m.intmodbut_Click(Nothing, Nothing)
        Assert.Equal(7, gtvSYSADDR)
        ' Protocol 11 with radio address 0 shows the repeater box cleared, and keeps the setting.
        gtvIFPRTCL = 11 : gtvSRPSMIN = 0 : gtvAUTOCON = 1
        ' Only OK is pressed here: opening and confirming the dialog in this state must not clear
        ' the auto-connect setting.
        Ui.Answer(Edit(Of Intmdmform)(Sub(f) f.Commandok.PerformClick()))
        m.intmodbut_Click(Nothing, Nothing)
        Assert.Equal(1, gtvAUTOCON)
    End Sub

    <Fact>
    Public Sub ToxDialogOpensForExternalModesAndItsEditsReachTheImage()
        ' With gtvOPMODE 1 the modem button opens Toxform instead of Intmdmform, which the cast in
        ' Edit confirms.
        gtvOPMODE = 1 : gtvFFBAUD = 3
        Ui.Answer(Edit(Of Toxform)(Sub(f)
                                       f.Combofbaud.SelectedIndex = 2
                                       f.Commandok.PerformClick()
                                   End Sub))
        m.intmodbut_Click(Nothing, Nothing)
        ' Baud index 2 reaches the low three bits of the byte at 0x073.
        WRROM()
        Assert.Equal(2, ROMDAT(0, 7, 3) And 7)
    End Sub

    <Fact>
    Public Sub ChannelFrequenciesAddDeleteRefuseAndCancel()
        gtvCHINCEN = 0
        ' Clearing every channel makes the rows predictable, because accepted entries fill rows 0
        ' and 1 in order.
        Array.Clear(gtvCHANDAT, 0, gtvCHANDAT.Length)
        ' Of the four adds, 458.5 and 460.0125 are accepted. 5000 is refused as out of range
        ' (Seen(0)) and 458.501 as not a multiple of the step (Seen(1)).
        Ui.Answer(Edit(Of Chanform)(Sub(f)
                                        f.Textrxf.Text = "458.5" : f.Texttxf.Text = "458.5"
                                        f.Commandchadd.PerformClick()
                                        f.Textrxf.Text = "460.0125" : f.Texttxf.Text = "460.0125"
                                        f.Commandchadd.PerformClick()
                                        f.Textrxf.Text = "5000" : f.Texttxf.Text = "5000"
                                        f.Commandchadd.PerformClick()
                                        f.Textrxf.Text = "458.501" : f.Texttxf.Text = "458.501"
                                        f.Commandchadd.PerformClick()
                                        f.Commandok.PerformClick()
                                    End Sub))
        m.chansbut_Click(Nothing, Nothing)
        Assert.Contains("outside selected frequency range", Ui.Seen(0))
        Assert.Contains("must be a multiple of", Ui.Seen(1))
        ' 460.0125 MHz is stored as 460012500 in row 1, and row 2 stays 0, so neither refused
        ' entry was added.
        Assert.Equal(460012500, gtvCHANDAT(1, 1))
        Assert.Equal(0, gtvCHANDAT(2, 0))
        WRROM()
        ' Once channels are present, the top bit of the byte at 0x105 is set.
        Assert.Equal(&H80, ROMDAT(1, 0, 5) And &H80)
        Ui.Answer(Edit(Of Chanform)(Sub(f)
                                        ' Deleting row 0 moves the second channel up at once,
                                        ' before OK or Cancel, as the inner assert checks. The
                                        ' later Cancel with Yes brings the first channel back.
                                        f.Listchans.SelectedIndex = 0
                                        f.Commandchdel.PerformClick()
                                        Assert.Equal(460012500, gtvCHANDAT(0, 0))
                                        f.Commandcancel.PerformClick()
                                    End Sub), DialogResult.Yes)
        m.chansbut_Click(Nothing, Nothing)
        Assert.Equal(458500000, gtvCHANDAT(0, 0))
    End Sub

    <Fact>
    Public Sub RoutingTableEntriesReachTheImageAndCancelRestores()
        ' Mode 2, protocol 2 and the table flag make the route edit button usable. Its dialog
        ' opens from inside the modem dialog, so the answers are listed outer form first and
        ' nested form second.
        gtvOPMODE = 2 : gtvIFPRTCL = 2 : gtvRTABEN = 1
        Ui.Answer(Edit(Of Intmdmform)(Sub(f)
                                          f.Commandruted.PerformClick()
                                          f.Commandok.PerformClick()
                                      End Sub),
                  Edit(Of ruttabform)(Sub(f)
                                          ' Grid row 4, cell 2 is entry 5, byte 3: rows and cells
                                          ' count from 0, while entries and bytes count from 1.
                                          f.Gridrut.Rows(4).Cells(2).Value = 200
                                          f.Commandok.PerformClick()
                                      End Sub))
        m.intmodbut_Click(Nothing, Nothing)
        Assert.Equal(200, gtvRUTTAB(5, 3))
        ' wrrtab follows WRROM so that the routing table is in ROMDAT before 0x220 is read.
        WRROM()
        wrrtab()
        ' Entry 5, byte 3 sits at 0x200 + 6 x 5 + 2.
        Assert.Equal(200, ROMDAT(2, 2, 0))
        Ui.Answer(Edit(Of Intmdmform)(Sub(f)
                                          f.Commandruted.PerformClick()
                                          f.Commandok.PerformClick()
                                      End Sub),
                  Edit(Of ruttabform)(Sub(f)
                                          ' Reopening the grid shows the stored 200, so the dialog
                                          ' loads from gtvRUTTAB. The change to 7 is then
                                          ' cancelled and must not reach gtvRUTTAB.
                                          Assert.Equal("200", f.Gridrut.Rows(4).Cells(2).Value.ToString())
                                          f.Gridrut.Rows(4).Cells(2).Value = 7
                                          f.Commandcancel.PerformClick()
                                      End Sub), DialogResult.Yes)
        m.intmodbut_Click(Nothing, Nothing)
        Assert.Equal(200, gtvRUTTAB(5, 3))
        Assert.Equal(1, slayer)
    End Sub

End Class
