<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Toxform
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
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents Optionrts As System.Windows.Forms.RadioButton
	Public WithEvents Optiontxd As System.Windows.Forms.RadioButton
	Public WithEvents Frameptt As System.Windows.Forms.GroupBox
	Public WithEvents Commandcancel As System.Windows.Forms.Button
	Public WithEvents Commandok As System.Windows.Forms.Button
	Public WithEvents Combolod As System.Windows.Forms.ComboBox
	Public WithEvents Combofbaud As System.Windows.Forms.ComboBox
	Public WithEvents Combotoneset As System.Windows.Forms.ComboBox
	Public WithEvents Labelfbaud As System.Windows.Forms.Label
	Public WithEvents Labeltoneset As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents Label3 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Toxform))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.Frameptt = New System.Windows.Forms.GroupBox
		Me.Optionrts = New System.Windows.Forms.RadioButton
		Me.Optiontxd = New System.Windows.Forms.RadioButton
		Me.Commandcancel = New System.Windows.Forms.Button
		Me.Commandok = New System.Windows.Forms.Button
		Me.Combolod = New System.Windows.Forms.ComboBox
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.Combofbaud = New System.Windows.Forms.ComboBox
		Me.Combotoneset = New System.Windows.Forms.ComboBox
		Me.Labelfbaud = New System.Windows.Forms.Label
		Me.Labeltoneset = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.Frameptt.SuspendLayout()
		Me.Frame1.SuspendLayout()
		Me.SuspendLayout()
		Me.Frameptt.BackColor = System.Drawing.SystemColors.Control
		Me.Frameptt.Controls.Add(Me.Optionrts)
		Me.Frameptt.Controls.Add(Me.Optiontxd)
		Me.Frameptt.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frameptt.Location = New System.Drawing.Point(8, 120)
		Me.Frameptt.Name = "Frameptt"
		Me.Frameptt.Padding = New System.Windows.Forms.Padding(0)
		Me.Frameptt.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frameptt.Size = New System.Drawing.Size(225, 73)
		Me.Frameptt.TabIndex = 9
		Me.Frameptt.TabStop = False
		Me.Frameptt.Text = "PTT source"
		Me.Optionrts.BackColor = System.Drawing.SystemColors.Control
		Me.Optionrts.Cursor = System.Windows.Forms.Cursors.Default
		Me.Optionrts.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Optionrts.Location = New System.Drawing.Point(8, 24)
		Me.Optionrts.Name = "Optionrts"
		Me.Optionrts.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Optionrts.Size = New System.Drawing.Size(201, 17)
		Me.Optionrts.TabIndex = 11
		Me.Optionrts.TabStop = True
		Me.Optionrts.Text = "PTT = RTS, Carrier detect = CTS"
		Me.Optionrts.UseVisualStyleBackColor = False
		Me.Optiontxd.BackColor = System.Drawing.SystemColors.Control
		Me.Optiontxd.Cursor = System.Windows.Forms.Cursors.Default
		Me.Optiontxd.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Optiontxd.Location = New System.Drawing.Point(8, 48)
		Me.Optiontxd.Name = "Optiontxd"
		Me.Optiontxd.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Optiontxd.Size = New System.Drawing.Size(201, 17)
		Me.Optiontxd.TabIndex = 10
		Me.Optiontxd.TabStop = True
		Me.Optiontxd.Text = "PTT = TXD, Carrier detect = RXD"
		Me.Optiontxd.UseVisualStyleBackColor = False
		Me.Commandcancel.BackColor = System.Drawing.SystemColors.Control
		Me.Commandcancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.Commandcancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Commandcancel.Location = New System.Drawing.Point(248, 128)
		Me.Commandcancel.Name = "Commandcancel"
		Me.Commandcancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Commandcancel.Size = New System.Drawing.Size(57, 25)
		Me.Commandcancel.TabIndex = 8
		Me.Commandcancel.Text = "Cancel"
		Me.Commandcancel.UseVisualStyleBackColor = False
		Me.Commandok.BackColor = System.Drawing.SystemColors.Control
		Me.Commandok.Cursor = System.Windows.Forms.Cursors.Default
		Me.Commandok.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Commandok.Location = New System.Drawing.Point(248, 168)
		Me.Commandok.Name = "Commandok"
		Me.Commandok.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Commandok.Size = New System.Drawing.Size(57, 25)
		Me.Commandok.TabIndex = 7
		Me.Commandok.Text = "OK"
		Me.Commandok.UseVisualStyleBackColor = False
		Me.Combolod.BackColor = System.Drawing.SystemColors.Window
		Me.Combolod.Cursor = System.Windows.Forms.Cursors.Default
		Me.Combolod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Combolod.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combolod.Location = New System.Drawing.Point(248, 72)
		Me.Combolod.Name = "Combolod"
		Me.Combolod.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Combolod.Size = New System.Drawing.Size(57, 21)
		Me.Combolod.TabIndex = 5
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.Combofbaud)
		Me.Frame1.Controls.Add(Me.Combotoneset)
		Me.Frame1.Controls.Add(Me.Labelfbaud)
		Me.Frame1.Controls.Add(Me.Labeltoneset)
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(8, 8)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(225, 105)
		Me.Frame1.TabIndex = 0
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "TOX audio trigger parameters"
		Me.Combofbaud.BackColor = System.Drawing.SystemColors.Window
		Me.Combofbaud.Cursor = System.Windows.Forms.Cursors.Default
		Me.Combofbaud.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Combofbaud.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combofbaud.Location = New System.Drawing.Point(72, 64)
		Me.Combofbaud.Name = "Combofbaud"
		Me.Combofbaud.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Combofbaud.Size = New System.Drawing.Size(57, 21)
		Me.Combofbaud.TabIndex = 4
		Me.Combotoneset.BackColor = System.Drawing.SystemColors.Window
		Me.Combotoneset.Cursor = System.Windows.Forms.Cursors.Default
		Me.Combotoneset.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Combotoneset.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combotoneset.Location = New System.Drawing.Point(72, 32)
		Me.Combotoneset.Name = "Combotoneset"
		Me.Combotoneset.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Combotoneset.Size = New System.Drawing.Size(129, 21)
		Me.Combotoneset.TabIndex = 3
		Me.Labelfbaud.BackColor = System.Drawing.SystemColors.Control
		Me.Labelfbaud.Cursor = System.Windows.Forms.Cursors.Default
		Me.Labelfbaud.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Labelfbaud.Location = New System.Drawing.Point(16, 64)
		Me.Labelfbaud.Name = "Labelfbaud"
		Me.Labelfbaud.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Labelfbaud.Size = New System.Drawing.Size(49, 17)
		Me.Labelfbaud.TabIndex = 2
		Me.Labelfbaud.Text = "Baud rate"
		Me.Labelfbaud.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Labeltoneset.BackColor = System.Drawing.SystemColors.Control
		Me.Labeltoneset.Cursor = System.Windows.Forms.Cursors.Default
		Me.Labeltoneset.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Labeltoneset.Location = New System.Drawing.Point(16, 32)
		Me.Labeltoneset.Name = "Labeltoneset"
		Me.Labeltoneset.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Labeltoneset.Size = New System.Drawing.Size(49, 17)
		Me.Labeltoneset.TabIndex = 1
		Me.Labeltoneset.Text = "Tone set"
		Me.Labeltoneset.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(248, 40)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(57, 33)
		Me.Label3.TabIndex = 6
		Me.Label3.Text = "Lead out delay"
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(313, 202)
		Me.ControlBox = False
		Me.Controls.Add(Me.Frameptt)
		Me.Controls.Add(Me.Commandcancel)
		Me.Controls.Add(Me.Commandok)
		Me.Controls.Add(Me.Combolod)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.Label3)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(4, 23)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "Toxform"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "WinA4P - TOX and audio parameter edit"
		Me.Frameptt.ResumeLayout(False)
		Me.Frame1.ResumeLayout(False)
		Me.ResumeLayout(False)
	End Sub
#End Region 
End Class
