' Builds a hex dump of ROMDAT when the form loads: eight banks of 16 rows by 16 bytes, each row
' prefixed by its five-digit hex address, with a blank line after each bank, then shows it in
' Text1.
Imports VB = Microsoft.VisualBasic
Friend Class eepview
    Inherits System.Windows.Forms.Form

    Dim x As String
    Dim y As String
    Dim z As String
    Dim ADDR As Integer
    Dim ADDRSTR As String


    Private Sub eepview_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Me.Icon = New System.Drawing.Icon(Me.GetType(), "Selrovo.ico")

        z = ""
        ROM = 0
        Do
            ROW = 0
            Do
                COL = 0
                Do
                    x = Hex(ROMDAT(ROM, ROW, COL))
                    ' Hex drops leading zeros, so 10 gives "A" and is padded to "0A".
                    Do While Len(x) < 2
                        x = "0" + x
                    Loop
                    y = y + x + " "
                    COL = COL + 1
                Loop Until COL > 15
                ' The row's first address, for example ROM 1, ROW 2 gives 288, shown as 00120.
                ADDR = ROM * 256 + ROW * 16
                ADDRSTR = Hex(ADDR)
                Do While Len(ADDRSTR) < 5
                    ADDRSTR = "0" + ADDRSTR
                Loop
                y = ADDRSTR + "  " + y
                y = y + vbCrLf
                z = z + y
                ' Clearing y keeps each printed row to its own 16 bytes.
                y = ""
                ROW = ROW + 1
            Loop Until ROW > 15
            z = z + vbCrLf
            ROM = ROM + 1
        Loop Until ROM > 7

        Text1.Text = z
        ' Puts the caret at the start with nothing selected.
        Text1.SelectionStart = 0
        Text1.SelectionLength = 0

    End Sub
End Class
