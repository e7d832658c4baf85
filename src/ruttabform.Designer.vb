<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ruttabform
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public WithEvents Gridrut As System.Windows.Forms.DataGridView
	Public WithEvents Commandok As System.Windows.Forms.Button
	Public WithEvents Commandcancel As System.Windows.Forms.Button
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ruttabform))
		Me.Gridrut = New System.Windows.Forms.DataGridView
		Me.Commandok = New System.Windows.Forms.Button
		Me.Commandcancel = New System.Windows.Forms.Button
		CType(Me.Gridrut, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'Gridrut
		'
		Me.Gridrut.AllowUserToAddRows = False
		Me.Gridrut.AllowUserToDeleteRows = False
		Me.Gridrut.ColumnCount = 6
		For col As Integer = 0 To 5
			Me.Gridrut.Columns(col).HeaderText = "Byte" & Str(col + 1)
			Me.Gridrut.Columns(col).Width = 50
			Me.Gridrut.Columns(col).SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		Next col
		Me.Gridrut.RowHeadersWidth = 60
		Me.Gridrut.Location = New System.Drawing.Point(8, 8)
		Me.Gridrut.Name = "Gridrut"
		Me.Gridrut.Size = New System.Drawing.Size(385, 320)
		Me.Gridrut.TabIndex = 0
		'
		'Commandok
		'
		Me.Commandok.Location = New System.Drawing.Point(232, 336)
		Me.Commandok.Name = "Commandok"
		Me.Commandok.Size = New System.Drawing.Size(73, 25)
		Me.Commandok.TabIndex = 1
		Me.Commandok.Text = "OK"
		'
		'Commandcancel
		'
		Me.Commandcancel.Location = New System.Drawing.Point(320, 336)
		Me.Commandcancel.Name = "Commandcancel"
		Me.Commandcancel.Size = New System.Drawing.Size(73, 25)
		Me.Commandcancel.TabIndex = 2
		Me.Commandcancel.Text = "Cancel"
		'
		'ruttabform
		'
		Me.ClientSize = New System.Drawing.Size(401, 369)
		Me.Controls.Add(Me.Gridrut)
		Me.Controls.Add(Me.Commandok)
		Me.Controls.Add(Me.Commandcancel)
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "ruttabform"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "WinA4P - Routing table edit"
		CType(Me.Gridrut, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
	End Sub
#End Region
End Class
