<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Chanform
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
	Public WithEvents Commandcancel As System.Windows.Forms.Button
	Public WithEvents Commandok As System.Windows.Forms.Button
	Public WithEvents Texttxf As System.Windows.Forms.TextBox
	Public WithEvents Textrxf As System.Windows.Forms.TextBox
	Public WithEvents Commandchdel As System.Windows.Forms.Button
	Public WithEvents Commandchadd As System.Windows.Forms.Button
    Public WithEvents Listchans As System.Windows.Forms.ListBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Labeltransmit As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents Labelhelp As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Chanform))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Commandcancel = New System.Windows.Forms.Button
        Me.Commandok = New System.Windows.Forms.Button
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.RadioButtonUHF = New System.Windows.Forms.RadioButton
        Me.RadioButtonVHF = New System.Windows.Forms.RadioButton
        Me.Texttxf = New System.Windows.Forms.TextBox
        Me.Textrxf = New System.Windows.Forms.TextBox
        Me.Commandchdel = New System.Windows.Forms.Button
        Me.Commandchadd = New System.Windows.Forms.Button
        Me.Listchans = New System.Windows.Forms.ListBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Labeltransmit = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Labelhelp = New System.Windows.Forms.Label
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Commandcancel
        '
        Me.Commandcancel.BackColor = System.Drawing.SystemColors.Control
        Me.Commandcancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.Commandcancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Commandcancel.Location = New System.Drawing.Point(255, 208)
        Me.Commandcancel.Name = "Commandcancel"
        Me.Commandcancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Commandcancel.Size = New System.Drawing.Size(57, 25)
        Me.Commandcancel.TabIndex = 10
        Me.Commandcancel.Text = "Cancel"
        Me.Commandcancel.UseVisualStyleBackColor = False
        '
        'Commandok
        '
        Me.Commandok.BackColor = System.Drawing.SystemColors.Control
        Me.Commandok.Cursor = System.Windows.Forms.Cursors.Default
        Me.Commandok.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Commandok.Location = New System.Drawing.Point(332, 208)
        Me.Commandok.Name = "Commandok"
        Me.Commandok.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Commandok.Size = New System.Drawing.Size(57, 25)
        Me.Commandok.TabIndex = 9
        Me.Commandok.Text = "OK"
        Me.Commandok.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.RadioButtonUHF)
        Me.Frame1.Controls.Add(Me.RadioButtonVHF)
        Me.Frame1.Controls.Add(Me.Texttxf)
        Me.Frame1.Controls.Add(Me.Textrxf)
        Me.Frame1.Controls.Add(Me.Commandchdel)
        Me.Frame1.Controls.Add(Me.Commandchadd)
        Me.Frame1.Controls.Add(Me.Listchans)
        Me.Frame1.Controls.Add(Me.Label4)
        Me.Frame1.Controls.Add(Me.Labeltransmit)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 8)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(241, 225)
        Me.Frame1.TabIndex = 0
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Channel frequencies"
        '
        'RadioButtonUHF
        '
        Me.RadioButtonUHF.AutoSize = True
        Me.RadioButtonUHF.Location = New System.Drawing.Point(135, 24)
        Me.RadioButtonUHF.Name = "RadioButtonUHF"
        Me.RadioButtonUHF.Size = New System.Drawing.Size(47, 17)
        Me.RadioButtonUHF.TabIndex = 14
        Me.RadioButtonUHF.TabStop = True
        Me.RadioButtonUHF.Text = "UHF"
        Me.RadioButtonUHF.UseVisualStyleBackColor = True
        '
        'RadioButtonVHF
        '
        Me.RadioButtonVHF.AutoSize = True
        Me.RadioButtonVHF.Location = New System.Drawing.Point(83, 24)
        Me.RadioButtonVHF.Name = "RadioButtonVHF"
        Me.RadioButtonVHF.Size = New System.Drawing.Size(46, 17)
        Me.RadioButtonVHF.TabIndex = 13
        Me.RadioButtonVHF.TabStop = True
        Me.RadioButtonVHF.Text = "VHF"
        Me.RadioButtonVHF.UseVisualStyleBackColor = True
        '
        'Texttxf
        '
        Me.Texttxf.AcceptsReturn = True
        Me.Texttxf.BackColor = System.Drawing.SystemColors.Window
        Me.Texttxf.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Texttxf.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Texttxf.Location = New System.Drawing.Point(161, 61)
        Me.Texttxf.MaxLength = 0
        Me.Texttxf.Name = "Texttxf"
        Me.Texttxf.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Texttxf.Size = New System.Drawing.Size(65, 20)
        Me.Texttxf.TabIndex = 8
        '
        'Textrxf
        '
        Me.Textrxf.AcceptsReturn = True
        Me.Textrxf.BackColor = System.Drawing.SystemColors.Window
        Me.Textrxf.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Textrxf.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Textrxf.Location = New System.Drawing.Point(80, 61)
        Me.Textrxf.MaxLength = 0
        Me.Textrxf.Name = "Textrxf"
        Me.Textrxf.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Textrxf.Size = New System.Drawing.Size(65, 20)
        Me.Textrxf.TabIndex = 7
        '
        'Commandchdel
        '
        Me.Commandchdel.BackColor = System.Drawing.SystemColors.Control
        Me.Commandchdel.Cursor = System.Windows.Forms.Cursors.Default
        Me.Commandchdel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Commandchdel.Location = New System.Drawing.Point(8, 57)
        Me.Commandchdel.Name = "Commandchdel"
        Me.Commandchdel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Commandchdel.Size = New System.Drawing.Size(57, 25)
        Me.Commandchdel.TabIndex = 6
        Me.Commandchdel.Text = "Delete"
        Me.Commandchdel.UseVisualStyleBackColor = False
        '
        'Commandchadd
        '
        Me.Commandchadd.BackColor = System.Drawing.SystemColors.Control
        Me.Commandchadd.Cursor = System.Windows.Forms.Cursors.Default
        Me.Commandchadd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Commandchadd.Location = New System.Drawing.Point(8, 24)
        Me.Commandchadd.Name = "Commandchadd"
        Me.Commandchadd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Commandchadd.Size = New System.Drawing.Size(57, 25)
        Me.Commandchadd.TabIndex = 5
        Me.Commandchadd.Text = "Add"
        Me.Commandchadd.UseVisualStyleBackColor = False
        '
        'Listchans
        '
        Me.Listchans.BackColor = System.Drawing.SystemColors.Window
        Me.Listchans.Cursor = System.Windows.Forms.Cursors.Default
        Me.Listchans.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Listchans.Location = New System.Drawing.Point(8, 105)
        Me.Listchans.Name = "Listchans"
        Me.Listchans.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Listchans.Size = New System.Drawing.Size(225, 108)
        Me.Listchans.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(72, 44)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(161, 17)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "frequency (MHz)"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Labeltransmit
        '
        Me.Labeltransmit.BackColor = System.Drawing.SystemColors.Control
        Me.Labeltransmit.Cursor = System.Windows.Forms.Cursors.Default
        Me.Labeltransmit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Labeltransmit.Location = New System.Drawing.Point(161, 85)
        Me.Labeltransmit.Name = "Labeltransmit"
        Me.Labeltransmit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Labeltransmit.Size = New System.Drawing.Size(57, 17)
        Me.Labeltransmit.TabIndex = 4
        Me.Labeltransmit.Text = "Transmit"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(80, 85)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(57, 17)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Receive"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(16, 85)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(49, 17)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Channel"
        '
        'Labelhelp
        '
        Me.Labelhelp.BackColor = System.Drawing.SystemColors.Control
        Me.Labelhelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.Labelhelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Labelhelp.Location = New System.Drawing.Point(256, 16)
        Me.Labelhelp.Name = "Labelhelp"
        Me.Labelhelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Labelhelp.Size = New System.Drawing.Size(133, 177)
        Me.Labelhelp.TabIndex = 11
        Me.Labelhelp.Text = "Help text"
        '
        'Chanform
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(401, 245)
        Me.ControlBox = False
        Me.Controls.Add(Me.Commandcancel)
        Me.Controls.Add(Me.Commandok)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Labelhelp)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 23)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Chanform"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "WinA4P - Channel Data Edit"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RadioButtonUHF As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonVHF As System.Windows.Forms.RadioButton
#End Region
End Class
