Friend Class ruttabform
	Inherits System.Windows.Forms.Form
	Dim N As Integer
	Dim M As Integer
	Dim initcomplete As Integer

	Private Sub ruttabform_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Icon = New Drawing.Icon(Me.GetType, "Selrovo.ico")
		' The saved copy is what Cancel restores through loadgtvs.
		savegtvs()
		slayer = slayer + 1
		initform()
	End Sub

	Private Sub initform()
		initcomplete = 0
		' One row for each routing entry 1 to 247, one column for each of its bytes 1 to 6.
		Gridrut.Rows.Clear()
		Gridrut.Rows.Add(247)
		For N = 1 To 247
			Gridrut.Rows(N - 1).HeaderCell.Value = Str(N)
			For M = 1 To 6
				Gridrut.Rows(N - 1).Cells(M - 1).Value = gtvRUTTAB(N, M)
			Next M
		Next N
		initcomplete = 1
	End Sub

	Private Sub Gridrut_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles Gridrut.CellValidating
		' A byte is 0 to 255; anything else is refused and the cell stays in edit.
		If Not IsNumeric(e.FormattedValue) OrElse Val(e.FormattedValue) < 0 OrElse Val(e.FormattedValue) > 255 Then
			e.Cancel = True
		End If
	End Sub

	Private Sub Gridrut_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Gridrut.CellValueChanged
		If initcomplete = 0 Then Exit Sub 'ignore this during initialisation
		gtvRUTTAB(e.RowIndex + 1, e.ColumnIndex + 1) = CInt(Val(Gridrut.Rows(e.RowIndex).Cells(e.ColumnIndex).Value))
	End Sub

	Private Sub CommandOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Commandok.Click
		' Edits already went into the table as each cell changed, so OK only closes.
		slayer = slayer - 1
		Me.Close()
	End Sub

	Private Sub commandcancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Commandcancel.Click
		If checkvars() Then Exit Sub
		slayer = slayer - 1
		loadgtvs()
		Me.Close()
	End Sub

End Class
