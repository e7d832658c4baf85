''' <summary>
''' Offers COM ports 1 to 16 in a list, preselecting the stored port; OK saves the chosen port
''' through mycfgwrite before closing, while Cancel closes without saving.
''' </summary>
Friend Class commportForm
	Inherits System.Windows.Forms.Form
	Dim N As Integer
	Private Sub commandcancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Commandcancel.Click
		Me.Close()
	End Sub
	Private Sub CommandOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Commandok.Click
		' List index 0 is port 1, so selecting "Com 3" at index 2 stores 3.
		mycommsport = (Combo1.SelectedIndex + 1)
		mycfgwrite()
		Me.Close()
	End Sub

	Private Sub commportForm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.Icon = New System.Drawing.Icon(Me.GetType, "Selrovo.ico")
        For N = 1 To 16
            ' Str adds a leading space for positive numbers, so items read "Com 1".
            Combo1.Items.Add("Com" & Str(N))
        Next N
        ' mycommsport must be 0 to 16; 0 leaves nothing selected and larger values throw.
        Combo1.SelectedIndex = mycommsport - 1
	End Sub
End Class
