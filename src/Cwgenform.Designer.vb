<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class Cwgenform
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
	Public WithEvents Labelreadpow As System.Windows.Forms.Label
	Public WithEvents Labelreadchan As System.Windows.Forms.Label
	Public WithEvents Labelcarrier As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents Combotxpwr As System.Windows.Forms.ComboBox
	Public WithEvents Combochan As System.Windows.Forms.ComboBox
	Public WithEvents Commandstart As System.Windows.Forms.Button
	Public WithEvents Labeltxpwr As System.Windows.Forms.Label
	Public WithEvents Labelchan As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Cwgenform))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.Labelreadpow = New System.Windows.Forms.Label
        Me.Labelreadchan = New System.Windows.Forms.Label
        Me.Labelcarrier = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Combotxpwr = New System.Windows.Forms.ComboBox
        Me.Combochan = New System.Windows.Forms.ComboBox
        Me.Commandstart = New System.Windows.Forms.Button
        Me.Labeltxpwr = New System.Windows.Forms.Label
        Me.Labelchan = New System.Windows.Forms.Label
        Me.ComboBoxMod = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.Labelreadpow)
        Me.Frame1.Controls.Add(Me.Labelreadchan)
        Me.Frame1.Controls.Add(Me.Labelcarrier)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(256, 8)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(233, 220)
        Me.Frame1.TabIndex = 4
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Information"
        '
        'Labelreadpow
        '
        Me.Labelreadpow.BackColor = System.Drawing.SystemColors.Control
        Me.Labelreadpow.Cursor = System.Windows.Forms.Cursors.Default
        Me.Labelreadpow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Labelreadpow.Location = New System.Drawing.Point(96, 186)
        Me.Labelreadpow.Name = "Labelreadpow"
        Me.Labelreadpow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Labelreadpow.Size = New System.Drawing.Size(121, 17)
        Me.Labelreadpow.TabIndex = 10
        Me.Labelreadpow.Text = "readpow"
        Me.Labelreadpow.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Labelreadchan
        '
        Me.Labelreadchan.BackColor = System.Drawing.SystemColors.Control
        Me.Labelreadchan.Cursor = System.Windows.Forms.Cursors.Default
        Me.Labelreadchan.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Labelreadchan.Location = New System.Drawing.Point(16, 186)
        Me.Labelreadchan.Name = "Labelreadchan"
        Me.Labelreadchan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Labelreadchan.Size = New System.Drawing.Size(73, 17)
        Me.Labelreadchan.TabIndex = 9
        Me.Labelreadchan.Text = "readchan"
        '
        'Labelcarrier
        '
        Me.Labelcarrier.BackColor = System.Drawing.Color.Red
        Me.Labelcarrier.Cursor = System.Windows.Forms.Cursors.Default
        Me.Labelcarrier.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labelcarrier.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Labelcarrier.Location = New System.Drawing.Point(16, 143)
        Me.Labelcarrier.Name = "Labelcarrier"
        Me.Labelcarrier.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Labelcarrier.Size = New System.Drawing.Size(201, 33)
        Me.Labelcarrier.TabIndex = 6
        Me.Labelcarrier.Text = "Carrier OFF"
        Me.Labelcarrier.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(16, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(201, 110)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = resources.GetString("Label1.Text")
        '
        'Combotxpwr
        '
        Me.Combotxpwr.BackColor = System.Drawing.SystemColors.Window
        Me.Combotxpwr.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combotxpwr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combotxpwr.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combotxpwr.Location = New System.Drawing.Point(24, 64)
        Me.Combotxpwr.Name = "Combotxpwr"
        Me.Combotxpwr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combotxpwr.Size = New System.Drawing.Size(105, 21)
        Me.Combotxpwr.TabIndex = 3
        '
        'Combochan
        '
        Me.Combochan.BackColor = System.Drawing.SystemColors.Window
        Me.Combochan.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combochan.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combochan.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combochan.Location = New System.Drawing.Point(24, 16)
        Me.Combochan.Name = "Combochan"
        Me.Combochan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combochan.Size = New System.Drawing.Size(105, 21)
        Me.Combochan.TabIndex = 2
        '
        'Commandstart
        '
        Me.Commandstart.BackColor = System.Drawing.SystemColors.Control
        Me.Commandstart.Cursor = System.Windows.Forms.Cursors.Default
        Me.Commandstart.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Commandstart.Location = New System.Drawing.Point(24, 203)
        Me.Commandstart.Name = "Commandstart"
        Me.Commandstart.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Commandstart.Size = New System.Drawing.Size(105, 25)
        Me.Commandstart.TabIndex = 1
        Me.Commandstart.Text = "Start/Stop carrier"
        Me.Commandstart.UseVisualStyleBackColor = False
        '
        'Labeltxpwr
        '
        Me.Labeltxpwr.BackColor = System.Drawing.SystemColors.Control
        Me.Labeltxpwr.Cursor = System.Windows.Forms.Cursors.Default
        Me.Labeltxpwr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Labeltxpwr.Location = New System.Drawing.Point(136, 67)
        Me.Labeltxpwr.Name = "Labeltxpwr"
        Me.Labeltxpwr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Labeltxpwr.Size = New System.Drawing.Size(114, 17)
        Me.Labeltxpwr.TabIndex = 8
        Me.Labeltxpwr.Text = "TX power (Watts)"
        '
        'Labelchan
        '
        Me.Labelchan.BackColor = System.Drawing.SystemColors.Control
        Me.Labelchan.Cursor = System.Windows.Forms.Cursors.Default
        Me.Labelchan.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Labelchan.Location = New System.Drawing.Point(136, 19)
        Me.Labelchan.Name = "Labelchan"
        Me.Labelchan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Labelchan.Size = New System.Drawing.Size(97, 17)
        Me.Labelchan.TabIndex = 7
        Me.Labelchan.Text = "Channel"
        '
        'ComboBoxMod
        '
        Me.ComboBoxMod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxMod.FormattingEnabled = True
        Me.ComboBoxMod.Location = New System.Drawing.Point(24, 112)
        Me.ComboBoxMod.Name = "ComboBoxMod"
        Me.ComboBoxMod.Size = New System.Drawing.Size(105, 21)
        Me.ComboBoxMod.TabIndex = 9
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(136, 116)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(114, 17)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Modulation"
        '
        'Cwgenform
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(511, 249)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ComboBoxMod)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Combotxpwr)
        Me.Controls.Add(Me.Combochan)
        Me.Controls.Add(Me.Commandstart)
        Me.Controls.Add(Me.Labeltxpwr)
        Me.Controls.Add(Me.Labelchan)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 23)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Cwgenform"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Generate test carrier transmission"
        Me.Frame1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ComboBoxMod As System.Windows.Forms.ComboBox
    Public WithEvents Label2 As System.Windows.Forms.Label
#End Region
End Class
