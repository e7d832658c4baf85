Imports WinA4P

Public Class FileJobTests

    Private Function Main() As MAINFORM
        Return Global.WinA4P.My.MyProject.Forms.MAINFORM
    End Function

    <Fact>
    Public Sub StartShowsTheDefaultsOfTheSavedDeviceType()
        Ui.DataFolder()
        Dim m As MAINFORM = Main()
        m.Show()
        Application.DoEvents()
        Assert.Equal("ZRT series", m.Combodevtype.Text)
        Assert.Equal("UHF 404-485 MHz", m.Labelfrange.Text)
        Assert.Equal("0.500W", m.Labelpower.Text)
        Assert.Empty(Ui.Seen)
    End Sub

End Class
