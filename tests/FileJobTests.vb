Imports WinA4P

' The main window's file, options, view and help jobs, each run through its menu handler.
Public Class FileJobTests
    Implements IDisposable

    ''' <summary>
    ''' The folder returned by Ui.DataFolder, holding wa4pcfg.dat and the .def defaults files that
    ''' these tests read and write.
    ''' </summary>
    Private ReadOnly dir As String
    Private ReadOnly m As MAINFORM

    Public Sub New()
        dir = Ui.DataFolder()
        m = Global.WinA4P.My.MyProject.Forms.MAINFORM
        m.Show()
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m.Dispose()
    End Sub

    Private Function Cfg() As String()
        Return File.ReadAllLines(Path.Combine(dir, "wa4pcfg.dat")).Select(Function(l) l.Trim()).ToArray()
    End Function

    <Fact>
    Public Sub StartShowsTheDefaultsOfTheSavedDeviceType()
        ' With no action taken, the window shows the ZRT series defaults and raises no message.
        Assert.Equal("ZRT series", m.Combodevtype.Text)
        Assert.Equal("UHF 404-485 MHz", m.Labelfrange.Text)
        Assert.Equal("0.500W", m.Labelpower.Text)
        Assert.Equal("Internal modem", m.Labelopmode.Text)
        Assert.Empty(Ui.Seen)
    End Sub

    <Fact>
    Public Sub SaveThenOpenGivesTheSameSettings()
        Dim f As String = Path.Combine(dir, "site.dat")
        gtvTXPOWER = 750
        m.Textnote.Text = "site 7"
        ' The first answer names the save file. On open, Yes answers the unsaved-changes question
        ' and f names the file to load.
        Ui.Answer(f)
        m.savebut_Click(Nothing, Nothing)
        Assert.True(File.Exists(f))
        gtvTXPOWER = 100
        m.Textnote.Text = "other"
        Ui.Answer(DialogResult.Yes, f)
        m.openbut_Click(Nothing, Nothing)
        Assert.Contains("Changes have been made", Ui.Seen.Single())
        ' Both the power and the note come back from the file, and the title then carries the
        ' file's path.
        Assert.Equal("0.750W", m.Labelpower.Text)
        Assert.Equal("site 7", m.Textnote.Text)
        Assert.Contains(f, m.Text)
    End Sub

    <Fact>
    Public Sub SaveRefusesANameWithTwoDotsAndAsksAgain()
        ' The three answers are, in order, the name with two dots, OK to the refusal, and a reply
        ' that ends the repeated prompt. Pending 0 shows the prompt was indeed asked a second
        ' time.
        Ui.Answer(Path.Combine(dir, "site.v2.dat"), DialogResult.OK, "")
        m.savebut_Click(Nothing, Nothing)
        Assert.Contains("bad file name", Ui.Seen.Single())
        Assert.Equal(0, Ui.Pending)
        Assert.False(File.Exists(Path.Combine(dir, "site.v2.dat")))
    End Sub

    <Fact>
    Public Sub OpenRefusesAFileMadeForAnotherDeviceType()
        Dim f As String = Path.Combine(dir, "other.dat")
        ' A copy of the ZRT485 defaults file is a file of another device type. The refusal is
        ' Seen.Last because the unsaved-changes question comes first.
        File.Copy(Path.Combine(dir, "wa4pz485.def"), f)
        gtvTXPOWER = 750
        Ui.Answer(DialogResult.Yes, f)
        m.openbut_Click(Nothing, Nothing)
        Assert.Contains("does not match the currently selected product type (ZRT450)", Ui.Seen.Last())
        Assert.DoesNotContain(f, m.Text)
    End Sub

    <Fact>
    Public Sub AFileCutShortIsNotTakenForAMissingOneAndTheNextOpenWorks()
        Dim cut As String = Path.Combine(dir, "cut.dat")
        ' Dropping the *END line cuts the file short; the one message raised must not be the
        ' missing-file one.
        File.WriteAllLines(cut, File.ReadAllLines(Path.Combine(dir, "wa4pz450.def")).Where(Function(l) l <> "*END"))
        Ui.Answer(cut)
        m.openbut_Click(Nothing, Nothing)
        Assert.DoesNotContain("Can't find", Ui.Seen.Single())
        Dim good As String = Path.Combine(dir, "good.dat")
        File.Copy(Path.Combine(dir, "wa4pz450.def"), good)
        Ui.Answer(good)
        ' Opening a whole file afterwards adds no message, so Seen stays single, and the title
        ' shows that file.
        m.openbut_Click(Nothing, Nothing)
        Assert.Single(Ui.Seen)
        Assert.Contains(good, m.Text)
    End Sub

    <Fact>
    Public Sub NewAsksAboutChangesThenReloadsTheDefaults()
        gtvTXPOWER = 750
        ' Answering No keeps the power at 750. The second run, answered Yes, reloads the default
        ' of 500, shown as 0.500W.
        Ui.Answer(DialogResult.No)
        m.newbut_Click(Nothing, Nothing)
        Assert.Equal(750, gtvTXPOWER)
        Ui.Answer(DialogResult.Yes)
        m.newbut_Click(Nothing, Nothing)
        Assert.Equal(2, Ui.Seen.Count)
        Assert.Equal(500, gtvTXPOWER)
        Assert.Equal("0.500W", m.Labelpower.Text)
    End Sub

    <Fact>
    Public Sub SaveAsDefaultWritesTheDefaultsFileAfterConfirming()
        gtvTXPOWER = 750
        Ui.Answer(DialogResult.No)
        ' The first confirmation is refused. After the Yes, the defaults file holds 750, so New
        ' reloads 750, and only two messages appear.
        m.saveasbut_Click(Nothing, Nothing)
        Ui.Answer(DialogResult.Yes)
        m.saveasbut_Click(Nothing, Nothing)
        m.newbut_Click(Nothing, Nothing)
        Assert.Equal(2, Ui.Seen.Count)
        Assert.Equal("0.750W", m.Labelpower.Text)
        ' Settings that cannot be packed into the image leave the defaults file as it was.
        Dim written As String = File.ReadAllText(Path.Combine(dir, "wa4pz450.def"))
        ' An RX offset of 2000000000 in increment mode cannot be packed, so the save stops with
        ' the offset error and the file text stays exactly the same.
        gtvCHINCEN = 1 : gtvRXOFFSET = 2000000000
        Ui.Answer(DialogResult.Yes)
        m.saveasbut_Click(Nothing, Nothing)
        Assert.Equal("Error in calculating RX offset", Ui.Seen.Last())
        Assert.Equal(written, File.ReadAllText(Path.Combine(dir, "wa4pz450.def")))
    End Sub

    <Fact>
    Public Sub ExitAndCloseAskAboutUnsavedChangesFirst()
        gtvTXPOWER = 750
        ' Both questions are answered No, so neither Exit nor Close ends the window.
        Ui.Answer(DialogResult.No, DialogResult.No)
        m.exitbut_Click(Nothing, Nothing)
        m.Close()
        Assert.Equal(2, Ui.Seen.Count)
        Assert.True(m.Visible)
    End Sub

    <Fact>
    Public Sub DeviceSelectionKeepsTheTypeAndLoadsItsDefaults()
        ' Choosing index 1 writes "1" to the config file's second line and loads that type's
        ' defaults without a message.
        m.Combodevtype.SelectedIndex = 1
        Assert.Equal("1", Cfg()(1))
        Assert.Equal("ZRT RS485", m.Combodevtype.Text)
        Assert.Equal("0.500W", m.Labelpower.Text)
        Assert.Empty(Ui.Seen)
    End Sub

    <Fact>
    Public Sub SelectCommsPortKeepsThePortInTheConfigFile()
        Ui.Answer(New Action(Of Form)(Sub(f)
                                          ' Index 11 in the port list is port 12, which is kept
                                          ' both on the config file's first line and in
                                          ' mycommsport.
                                          CType(f, commportForm).Combo1.SelectedIndex = 11
                                          CType(f, commportForm).Commandok.PerformClick()
                                      End Sub))
        m.comsportbut_Click(Nothing, Nothing)
        Assert.Equal("12", Cfg()(0))
        Assert.Equal(12, mycommsport)
    End Sub

    <Fact>
    Public Sub EepromViewShowsTheImageAsAHexDump()
        Dim dump As String = ""
        gtvTXPOWER = 750
        gtvRUTTAB(3, 1) = &HAB
        Ui.Answer(New Action(Of Form)(Sub(f)
                                          ' The viewer's text is captured and the form is closed,
                                          ' so the handler can return.
                                          dump = CType(f, eepview).Text1.Text
                                          f.Close()
                                      End Sub))
        m.eepviewbut_Click(Nothing, Nothing)
        ' TX power 750 = 02EE at 0x066; routing entry 3 starts at 0x200 + 18.
        Assert.Matches("00060  (\S\S ){6}02 EE ", dump)
        Assert.Matches("00210  (\S\S ){2}AB ", dump)
    End Sub

    <Fact>
    Public Sub AboutAndReleaseNotesShowTheVersion()
        Dim notes As String = "", vers As String = ""
        ' Answers follow the order in which the forms open: the About box first, then the release
        ' notes.
        Ui.Answer(New Action(Of Form)(Sub(f)
                                          vers = CType(f, aboutform).Labelvers.Text
                                          f.Close()
                                      End Sub),
                  New Action(Of Form)(Sub(f)
                                          notes = CType(f, relform).relntext.Text
                                          f.Close()
                                      End Sub))
        m.aboutbut_Click(Nothing, Nothing)
        m.relnbut_Click(Nothing, Nothing)
        Assert.Equal("Version 3.6", vers)
        Assert.Contains("Version 3.6", notes)
    End Sub

    ''' <summary>
    ''' Enters a name, submits it, reads the profile label and then closes the form with OK. The
    ''' form is answered while open, so profile is filled by the time Invoke returns.
    ''' </summary>
    Private Function UserForm(name As String) As String
        Dim profile As String = ""
        Ui.Answer(New Action(Of Form)(Sub(f)
                                          Dim u As userForm = CType(f, userForm)
                                          u.Textuser.Text = name
                                          u.Commandsubmit.PerformClick()
                                          profile = u.Labelprofile.Text
                                          u.CommandOK.PerformClick()
                                      End Sub))
        ' Ctrl+U reaches the main window as character 21.
        m.GetType().GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
            Invoke(m, {New KeyPressEventArgs(ChrW(21))})
        Return profile
    End Function

    <Fact>
    Public Sub UserFormSetsTheProfileAndOnlyFactoryEditsSerialAndAlignment()
        ' A Standard user can edit the note but not the serial or alignment boxes. Engineering
        ' still cannot edit the serial box; only the Factory profile enables it.
        Assert.Equal("Standard", UserForm("anybody"))
        Assert.False(m.Textserno.Enabled)
        Assert.False(m.Textalign.Enabled)
        Assert.True(m.Textnote.Enabled)
        Assert.Equal("Engineering", UserForm("Supervisor"))
        Assert.False(m.Textserno.Enabled)
        Assert.Equal("Factory", UserForm("Jane Smith"))
        ' The Factory user's name is kept on the config file's third line.
        Assert.Equal("Jane Smith", Cfg()(2))
        Assert.True(m.Textserno.Enabled)
        m.Textserno.Text = "SN42"
        m.Textalign.Text = "AL"
        m.Textnote.Text = "NP"
        WRROM()
        ' With the address reading used in the edit tests, the serial starts at 0x020, the
        ' alignment at 0x02F and the note at 0x1A0.
        Assert.Equal(Asc("S"), ROMDAT(0, 2, 0))
        Assert.Equal(Asc("A"), ROMDAT(0, 2, 15))
        Assert.Equal(Asc("N"), ROMDAT(1, 10, 0))
    End Sub

End Class
