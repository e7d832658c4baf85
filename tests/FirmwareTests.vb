Imports WinA4P

' Tools > Firmware Download of an Intel hex file into the radio stand-in's bootloader.
Public Class FirmwareTests
    Implements IDisposable

    Private ReadOnly dir As String
    Private ReadOnly m As MAINFORM
    ''' <summary>
    ''' The radio on COM1, whose flash is kept in flashFile. Dispose closes open forms before ending
    ''' it.
    ''' </summary>
    Private ReadOnly radio As RadioLink
    Private ReadOnly flashFile As String

    Public Sub New()
        dir = Ui.DataFolder()
        m = Global.WinA4P.My.MyProject.Forms.MAINFORM
        m.Show()
        Application.DoEvents()
        flashFile = Path.Combine(dir, "flash.bin")
        ' The flash= argument points the radio's flash at a file that does not exist until a
        ' download writes it.
        radio = New RadioLink(1, "ZRT450", "flash=" & flashFile)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.CloseAll()
        radio.Dispose()
    End Sub

    ''' <summary>Writes an Intel hex file of 16-byte data records for the given bytes, and
    ''' returns the 64 KiB flash that it should give (FF elsewhere).</summary>
    Private Function HexFile(name As String, blocks As Dictionary(Of Integer, Integer)) As Byte()
        ' Every byte starts as 0xFF, so addresses that no record covers compare as erased flash.
        Dim flash(&HFFFF) As Byte
        For i As Integer = 0 To flash.Length - 1
            flash(i) = &HFF
        Next
        Dim lines As New List(Of String)
        For Each b In blocks
            ' Each block is cut into records of up to 16 bytes: a 40-byte block at 0 gives records
            ' of 16, 16 and 8 bytes at 0, 16 and 32.
            For a As Integer = b.Key To b.Key + b.Value - 1 Step 16
                ' Byte values follow the address as x x 7 + 3 kept to 8 bits, so address 1 holds
                ' 10 and a record written at the wrong address would not match.
                Dim data As Byte() = Enumerable.Range(a, Math.Min(16, b.Key + b.Value - a)).Select(Function(x) CByte((x * 7 + 3) And &HFF)).ToArray()
                data.CopyTo(flash, a)
                Dim rec As Byte() = New Byte() {CByte(data.Length), CByte(a >> 8), CByte(a And &HFF), 0}.Concat(data).ToArray()
                Dim sum As Integer = rec.Sum(Function(x) CInt(x))
                ' The check byte is the two's complement of the sum of the count, address, type
                ' and data bytes. The end record 00 0000 01 sums to 1, giving FF.
                lines.Add(":" & String.Concat(rec.Select(Function(x) x.ToString("X2"))) & ((256 - (sum And &HFF)) And &HFF).ToString("X2"))
            Next
        Next
        lines.Add(":00000001FF")
        File.WriteAllText(Path.Combine(dir, name), String.Join(vbCrLf, lines) & vbCrLf)
        Return flash
    End Function

    <Fact>
    Public Sub DownloadWritesExactlyTheHexFileIntoTheFlash()
        ' With no file chosen, the click ends without a message and without creating the flash
        ' file.
        Ui.Answer("")
        m.firmdnldbut.PerformClick()
        Assert.Empty(Ui.Seen)
        Assert.False(File.Exists(flashFile))
        ' Three blocks on separate pages, with gaps between them, must give exactly the expected
        ' 64 KiB, gaps included as FF.
        Dim expected As Byte() = HexFile("code.hex", New Dictionary(Of Integer, Integer) From {{0, 40}, {&H150, 64}, {&H1000, 6}})
        Ui.Answer(Path.Combine(dir, "code.hex"))
        m.firmdnldbut.PerformClick()
        Assert.Equal({"Download successful"}, Ui.Seen)
        Assert.Equal(expected, File.ReadAllBytes(flashFile))
    End Sub

    <Fact>
    Public Sub ABadRecordOnTheSecondPageIsAProgrammingError()
        HexFile("bad.hex", New Dictionary(Of Integer, Integer) From {{0, 40}, {&H150, 64}})
        Dim f As String = Path.Combine(dir, "bad.hex")
        Dim lines As String() = File.ReadAllLines(f)
        ' ":100160" is the 16-byte record at 0x160, the second of the 0x150 block and on the
        ' second 256-byte page. Adding 1 to its check byte makes the record invalid.
        Dim i As Integer = Array.FindIndex(lines, Function(l) l.StartsWith(":100160"))
        lines(i) = lines(i).Substring(0, lines(i).Length - 2) & ((Convert.ToInt32(lines(i).Substring(lines(i).Length - 2), 16) + 1) And &HFF).ToString("X2")
        File.WriteAllLines(f, lines)
        Ui.Answer(f)
        m.firmdnldbut.PerformClick()
        Assert.Equal({"Error encountered during programming"}, Ui.Seen)
        ' A file with no data and no end record fails on a page still blank: an error too.
        File.WriteAllText(f, ":020000040000FA" & vbCrLf)
        Ui.Answer(f, DialogResult.Yes)
        m.firmdnldbut.PerformClick()
        Assert.Equal("Error encountered during programming", Ui.Seen.Last())
    End Sub

    <Fact>
    Public Sub APageRecordInOneDownloadDoesNotShiftTheNext()
        HexFile("banked.hex", New Dictionary(Of Integer, Integer) From {{0, 16}})
        Dim f As String = Path.Combine(dir, "banked.hex")
        Dim lines As List(Of String) = File.ReadAllLines(f).ToList()
        ' A page-change record to bank 1 before the end record.
        lines.Insert(lines.Count - 1, ":020000021000EC")
        File.WriteAllLines(f, lines)
        Ui.Answer(f)
        m.firmdnldbut.PerformClick()
        ' The second download's 20 bytes must land at 0x300, unshifted by the earlier record. Only
        ' that span is compared, because the first download also wrote the flash.
        Dim expected As Byte() = HexFile("code.hex", New Dictionary(Of Integer, Integer) From {{&H300, 20}})
        Ui.Answer(Path.Combine(dir, "code.hex"))
        m.firmdnldbut.PerformClick()
        Assert.Equal({"Download successful", "Download successful"}, Ui.Seen)
        Assert.Equal(expected.Skip(&H300).Take(20), File.ReadAllBytes(flashFile).Skip(&H300).Take(20))
    End Sub

    <Fact>
    Public Sub CancelDuringADownloadAsksThenStops()
        Dim blocks As New Dictionary(Of Integer, Integer)
        ' Builds 31 records of 16 bytes, one at the start of each page from 0 to 30.
        For page As Integer = 0 To 30
            blocks.Add(page * 256, 16)
        Next
        HexFile("big.hex", blocks)
        Ui.Answer(Path.Combine(dir, "big.hex"), DialogResult.Yes)
        ' Cancel is pressed nine seconds in, while pages remain, and Yes answers the question it
        ' raises. Page 0 must then be written and page 30 still erased.
        Ui.Later(9000, Sub() Global.WinA4P.My.MyProject.Forms.commsform.Buttoncancel.PerformClick())
        m.firmdnldbut.PerformClick()
        Assert.Contains("Cancelling the download now", Ui.Seen.Single())
        Dim flash As Byte() = File.ReadAllBytes(flashFile)
        Assert.NotEqual(&HFF, flash(0))
        Assert.Equal(&HFF, flash(30 * 256))
    End Sub

End Class
