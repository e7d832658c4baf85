<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Rssimonform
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
	Public WithEvents Combochan As System.Windows.Forms.ComboBox
	Public WithEvents Labelchan As System.Windows.Forms.Label
	Public WithEvents Commandstart As System.Windows.Forms.Button
	Public WithEvents Commandstop As System.Windows.Forms.Button
	Public WithEvents Labelrssi As System.Windows.Forms.Label
	Public WithEvents Labelstatus As System.Windows.Forms.Label
	Public WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Rssimonform))
		Me.Combochan = New System.Windows.Forms.ComboBox
		Me.Labelchan = New System.Windows.Forms.Label
		Me.Commandstart = New System.Windows.Forms.Button
		Me.Commandstop = New System.Windows.Forms.Button
		Me.Labelrssi = New System.Windows.Forms.Label
		Me.Labelstatus = New System.Windows.Forms.Label
		Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
		Me.SuspendLayout()
		'
		'Labelchan
		'
		Me.Labelchan.Location = New System.Drawing.Point(8, 12)
		Me.Labelchan.Name = "Labelchan"
		Me.Labelchan.Size = New System.Drawing.Size(60, 17)
		Me.Labelchan.Text = "Channel"
		'
		'Combochan
		'
		Me.Combochan.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Combochan.Location = New System.Drawing.Point(72, 8)
		Me.Combochan.Name = "Combochan"
		Me.Combochan.Size = New System.Drawing.Size(73, 21)
		Me.Combochan.TabIndex = 0
		'
		'Commandstart
		'
		Me.Commandstart.Location = New System.Drawing.Point(160, 6)
		Me.Commandstart.Name = "Commandstart"
		Me.Commandstart.Size = New System.Drawing.Size(73, 25)
		Me.Commandstart.TabIndex = 1
		Me.Commandstart.Text = "Start"
		'
		'Commandstop
		'
		Me.Commandstop.Location = New System.Drawing.Point(240, 6)
		Me.Commandstop.Name = "Commandstop"
		Me.Commandstop.Size = New System.Drawing.Size(73, 25)
		Me.Commandstop.TabIndex = 2
		Me.Commandstop.Text = "Stop"
		'
		'Labelrssi
		'
		Me.Labelrssi.Location = New System.Drawing.Point(8, 44)
		Me.Labelrssi.Name = "Labelrssi"
		Me.Labelrssi.Size = New System.Drawing.Size(305, 17)
		'
		'ProgressBar1
		'
		Me.ProgressBar1.Location = New System.Drawing.Point(8, 68)
		Me.ProgressBar1.Maximum = 45
		Me.ProgressBar1.Name = "ProgressBar1"
		Me.ProgressBar1.Size = New System.Drawing.Size(305, 17)
		'
		'Labelstatus
		'
		Me.Labelstatus.Location = New System.Drawing.Point(8, 96)
		Me.Labelstatus.Name = "Labelstatus"
		Me.Labelstatus.Size = New System.Drawing.Size(305, 17)
		'
		'Rssimonform
		'
		Me.ClientSize = New System.Drawing.Size(321, 121)
		Me.Controls.Add(Me.Labelchan)
		Me.Controls.Add(Me.Combochan)
		Me.Controls.Add(Me.Commandstart)
		Me.Controls.Add(Me.Commandstop)
		Me.Controls.Add(Me.Labelrssi)
		Me.Controls.Add(Me.ProgressBar1)
		Me.Controls.Add(Me.Labelstatus)
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "Rssimonform"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "WinA4P - RSSI monitor"
		Me.ResumeLayout(False)
	End Sub
#End Region
End Class
