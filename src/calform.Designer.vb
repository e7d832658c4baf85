<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Calform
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
	Public WithEvents Labelinstr As System.Windows.Forms.Label
	Public WithEvents Frame4 As System.Windows.Forms.GroupBox
    Public WithEvents Optiontemppsu As System.Windows.Forms.RadioButton
    Public WithEvents Optiontestrssi As System.Windows.Forms.RadioButton
    Public WithEvents Optionrssi As System.Windows.Forms.RadioButton
	Public WithEvents Optionlop As System.Windows.Forms.RadioButton
	Public WithEvents Optionlip As System.Windows.Forms.RadioButton
	Public WithEvents Optionintmod As System.Windows.Forms.RadioButton
	Public WithEvents Optionpeakdev As System.Windows.Forms.RadioButton
	Public WithEvents Optiontxpow As System.Windows.Forms.RadioButton
	Public WithEvents Optionrxfreq As System.Windows.Forms.RadioButton
	Public WithEvents Optiontxfreq As System.Windows.Forms.RadioButton
	Public WithEvents Optionmaxpow As System.Windows.Forms.RadioButton
	Public WithEvents Framecalprocs As System.Windows.Forms.GroupBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Calform))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame4 = New System.Windows.Forms.GroupBox()
        Me.Labelinstr = New System.Windows.Forms.Label()
        Me.Framecalprocs = New System.Windows.Forms.GroupBox()
        Me.Optiontemppsu = New System.Windows.Forms.RadioButton()
        Me.Optiontestrssi = New System.Windows.Forms.RadioButton()
        Me.Optionrssi = New System.Windows.Forms.RadioButton()
        Me.Optionlop = New System.Windows.Forms.RadioButton()
        Me.Optionlip = New System.Windows.Forms.RadioButton()
        Me.Optionintmod = New System.Windows.Forms.RadioButton()
        Me.Optionpeakdev = New System.Windows.Forms.RadioButton()
        Me.Optiontxpow = New System.Windows.Forms.RadioButton()
        Me.Optionrxfreq = New System.Windows.Forms.RadioButton()
        Me.Optiontxfreq = New System.Windows.Forms.RadioButton()
        Me.Optionmaxpow = New System.Windows.Forms.RadioButton()
        Me.HScrollBar1 = New System.Windows.Forms.HScrollBar()
        Me.commandnext = New System.Windows.Forms.Button()
        Me.Commandstore = New System.Windows.Forms.Button()
        Me.Commandquick = New System.Windows.Forms.Button()
        Me.Commandstop = New System.Windows.Forms.Button()
        Me.Labelval = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Combochan = New System.Windows.Forms.ComboBox()
        Me.titlechan = New System.Windows.Forms.Label()
        Me.Labelwarning = New System.Windows.Forms.Label()
        Me.Commandstart = New System.Windows.Forms.Button()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Frame4.SuspendLayout()
        Me.Framecalprocs.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.Labelinstr)
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(200, 8)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(366, 121)
        Me.Frame4.TabIndex = 20
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "Information"
        '
        'Labelinstr
        '
        Me.Labelinstr.BackColor = System.Drawing.SystemColors.Control
        Me.Labelinstr.Cursor = System.Windows.Forms.Cursors.Default
        Me.Labelinstr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Labelinstr.Location = New System.Drawing.Point(8, 23)
        Me.Labelinstr.Name = "Labelinstr"
        Me.Labelinstr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Labelinstr.Size = New System.Drawing.Size(345, 90)
        Me.Labelinstr.TabIndex = 21
        Me.Labelinstr.Text = resources.GetString("Labelinstr.Text")
        '
        'Framecalprocs
        '
        Me.Framecalprocs.BackColor = System.Drawing.SystemColors.Control
        Me.Framecalprocs.Controls.Add(Me.Optiontemppsu)
        Me.Framecalprocs.Controls.Add(Me.Optiontestrssi)
        Me.Framecalprocs.Controls.Add(Me.Optionrssi)
        Me.Framecalprocs.Controls.Add(Me.Optionlop)
        Me.Framecalprocs.Controls.Add(Me.Optionlip)
        Me.Framecalprocs.Controls.Add(Me.Optionintmod)
        Me.Framecalprocs.Controls.Add(Me.Optionpeakdev)
        Me.Framecalprocs.Controls.Add(Me.Optiontxpow)
        Me.Framecalprocs.Controls.Add(Me.Optionrxfreq)
        Me.Framecalprocs.Controls.Add(Me.Optiontxfreq)
        Me.Framecalprocs.Controls.Add(Me.Optionmaxpow)
        Me.Framecalprocs.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Framecalprocs.Location = New System.Drawing.Point(8, 8)
        Me.Framecalprocs.Name = "Framecalprocs"
        Me.Framecalprocs.Padding = New System.Windows.Forms.Padding(0)
        Me.Framecalprocs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Framecalprocs.Size = New System.Drawing.Size(185, 382)
        Me.Framecalprocs.TabIndex = 0
        Me.Framecalprocs.TabStop = False
        Me.Framecalprocs.Text = "Calibration Procedures"
        '
        'Optiontemppsu
        '
        Me.Optiontemppsu.BackColor = System.Drawing.SystemColors.Control
        Me.Optiontemppsu.Cursor = System.Windows.Forms.Cursors.Default
        Me.Optiontemppsu.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Optiontemppsu.Location = New System.Drawing.Point(8, 340)
        Me.Optiontemppsu.Name = "Optiontemppsu"
        Me.Optiontemppsu.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Optiontemppsu.Size = New System.Drawing.Size(169, 17)
        Me.Optiontemppsu.TabIndex = 24
        Me.Optiontemppsu.TabStop = True
        Me.Optiontemppsu.Text = "Temperature and PSU Voltage"
        Me.Optiontemppsu.UseVisualStyleBackColor = False
        '
        'Optiontestrssi
        '
        Me.Optiontestrssi.BackColor = System.Drawing.SystemColors.Control
        Me.Optiontestrssi.Cursor = System.Windows.Forms.Cursors.Default
        Me.Optiontestrssi.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Optiontestrssi.Location = New System.Drawing.Point(8, 310)
        Me.Optiontestrssi.Name = "Optiontestrssi"
        Me.Optiontestrssi.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Optiontestrssi.Size = New System.Drawing.Size(169, 17)
        Me.Optiontestrssi.TabIndex = 23
        Me.Optiontestrssi.TabStop = True
        Me.Optiontestrssi.Text = "RSSI and RX Tuning Test"
        Me.Optiontestrssi.UseVisualStyleBackColor = False
        '
        'Optionrssi
        '
        Me.Optionrssi.BackColor = System.Drawing.SystemColors.Control
        Me.Optionrssi.Cursor = System.Windows.Forms.Cursors.Default
        Me.Optionrssi.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Optionrssi.Location = New System.Drawing.Point(8, 280)
        Me.Optionrssi.Name = "Optionrssi"
        Me.Optionrssi.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Optionrssi.Size = New System.Drawing.Size(169, 17)
        Me.Optionrssi.TabIndex = 9
        Me.Optionrssi.TabStop = True
        Me.Optionrssi.Text = "Calibrate RSSI and RX Tuning"
        Me.Optionrssi.UseVisualStyleBackColor = False
        '
        'Optionlop
        '
        Me.Optionlop.BackColor = System.Drawing.SystemColors.Control
        Me.Optionlop.Cursor = System.Windows.Forms.Cursors.Default
        Me.Optionlop.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Optionlop.Location = New System.Drawing.Point(8, 250)
        Me.Optionlop.Name = "Optionlop"
        Me.Optionlop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Optionlop.Size = New System.Drawing.Size(169, 17)
        Me.Optionlop.TabIndex = 8
        Me.Optionlop.TabStop = True
        Me.Optionlop.Text = "Set Line Output Level"
        Me.Optionlop.UseVisualStyleBackColor = False
        '
        'Optionlip
        '
        Me.Optionlip.BackColor = System.Drawing.SystemColors.Control
        Me.Optionlip.Cursor = System.Windows.Forms.Cursors.Default
        Me.Optionlip.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Optionlip.Location = New System.Drawing.Point(8, 220)
        Me.Optionlip.Name = "Optionlip"
        Me.Optionlip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Optionlip.Size = New System.Drawing.Size(169, 17)
        Me.Optionlip.TabIndex = 7
        Me.Optionlip.TabStop = True
        Me.Optionlip.Text = "Set Line Input Level"
        Me.Optionlip.UseVisualStyleBackColor = False
        '
        'Optionintmod
        '
        Me.Optionintmod.BackColor = System.Drawing.SystemColors.Control
        Me.Optionintmod.Cursor = System.Windows.Forms.Cursors.Default
        Me.Optionintmod.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Optionintmod.Location = New System.Drawing.Point(8, 190)
        Me.Optionintmod.Name = "Optionintmod"
        Me.Optionintmod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Optionintmod.Size = New System.Drawing.Size(169, 17)
        Me.Optionintmod.TabIndex = 6
        Me.Optionintmod.TabStop = True
        Me.Optionintmod.Text = "Internal Mod and TX tuning"
        Me.Optionintmod.UseVisualStyleBackColor = False
        '
        'Optionpeakdev
        '
        Me.Optionpeakdev.BackColor = System.Drawing.SystemColors.Control
        Me.Optionpeakdev.Cursor = System.Windows.Forms.Cursors.Default
        Me.Optionpeakdev.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Optionpeakdev.Location = New System.Drawing.Point(8, 160)
        Me.Optionpeakdev.Name = "Optionpeakdev"
        Me.Optionpeakdev.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Optionpeakdev.Size = New System.Drawing.Size(169, 17)
        Me.Optionpeakdev.TabIndex = 5
        Me.Optionpeakdev.TabStop = True
        Me.Optionpeakdev.Text = "Set Peak Deviation"
        Me.Optionpeakdev.UseVisualStyleBackColor = False
        '
        'Optiontxpow
        '
        Me.Optiontxpow.BackColor = System.Drawing.SystemColors.Control
        Me.Optiontxpow.Cursor = System.Windows.Forms.Cursors.Default
        Me.Optiontxpow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Optiontxpow.Location = New System.Drawing.Point(8, 130)
        Me.Optiontxpow.Name = "Optiontxpow"
        Me.Optiontxpow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Optiontxpow.Size = New System.Drawing.Size(169, 17)
        Me.Optiontxpow.TabIndex = 4
        Me.Optiontxpow.TabStop = True
        Me.Optiontxpow.Text = "Calibrate TX Power"
        Me.Optiontxpow.UseVisualStyleBackColor = False
        '
        'Optionrxfreq
        '
        Me.Optionrxfreq.BackColor = System.Drawing.SystemColors.Control
        Me.Optionrxfreq.Cursor = System.Windows.Forms.Cursors.Default
        Me.Optionrxfreq.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Optionrxfreq.Location = New System.Drawing.Point(8, 100)
        Me.Optionrxfreq.Name = "Optionrxfreq"
        Me.Optionrxfreq.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Optionrxfreq.Size = New System.Drawing.Size(169, 17)
        Me.Optionrxfreq.TabIndex = 3
        Me.Optionrxfreq.TabStop = True
        Me.Optionrxfreq.Text = "Set RX Frequency"
        Me.Optionrxfreq.UseVisualStyleBackColor = False
        '
        'Optiontxfreq
        '
        Me.Optiontxfreq.BackColor = System.Drawing.SystemColors.Control
        Me.Optiontxfreq.Cursor = System.Windows.Forms.Cursors.Default
        Me.Optiontxfreq.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Optiontxfreq.Location = New System.Drawing.Point(8, 70)
        Me.Optiontxfreq.Name = "Optiontxfreq"
        Me.Optiontxfreq.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Optiontxfreq.Size = New System.Drawing.Size(169, 17)
        Me.Optiontxfreq.TabIndex = 2
        Me.Optiontxfreq.TabStop = True
        Me.Optiontxfreq.Text = "Set TX Frequency"
        Me.Optiontxfreq.UseVisualStyleBackColor = False
        '
        'Optionmaxpow
        '
        Me.Optionmaxpow.BackColor = System.Drawing.SystemColors.Control
        Me.Optionmaxpow.Cursor = System.Windows.Forms.Cursors.Default
        Me.Optionmaxpow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Optionmaxpow.Location = New System.Drawing.Point(8, 40)
        Me.Optionmaxpow.Name = "Optionmaxpow"
        Me.Optionmaxpow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Optionmaxpow.Size = New System.Drawing.Size(169, 17)
        Me.Optionmaxpow.TabIndex = 1
        Me.Optionmaxpow.TabStop = True
        Me.Optionmaxpow.Text = "Max Power and Mod balance"
        Me.Optionmaxpow.UseVisualStyleBackColor = False
        '
        'HScrollBar1
        '
        Me.HScrollBar1.Cursor = System.Windows.Forms.Cursors.Default
        Me.HScrollBar1.LargeChange = 1
        Me.HScrollBar1.Location = New System.Drawing.Point(20, 67)
        Me.HScrollBar1.Name = "HScrollBar1"
        Me.HScrollBar1.Size = New System.Drawing.Size(323, 24)
        Me.HScrollBar1.TabIndex = 10
        '
        'commandnext
        '
        Me.commandnext.Location = New System.Drawing.Point(215, 164)
        Me.commandnext.Name = "commandnext"
        Me.commandnext.Size = New System.Drawing.Size(55, 41)
        Me.commandnext.TabIndex = 7
        Me.commandnext.Text = "Next" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(N)"
        Me.commandnext.UseVisualStyleBackColor = True
        '
        'Commandstore
        '
        Me.Commandstore.Location = New System.Drawing.Point(154, 164)
        Me.Commandstore.Name = "Commandstore"
        Me.Commandstore.Size = New System.Drawing.Size(55, 41)
        Me.Commandstore.TabIndex = 6
        Me.Commandstore.Text = "Store" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(S)"
        Me.Commandstore.UseVisualStyleBackColor = True
        '
        'Commandquick
        '
        Me.Commandquick.Location = New System.Drawing.Point(93, 164)
        Me.Commandquick.Name = "Commandquick"
        Me.Commandquick.Size = New System.Drawing.Size(55, 41)
        Me.Commandquick.TabIndex = 5
        Me.Commandquick.Text = "Quick" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Q)"
        Me.Commandquick.UseVisualStyleBackColor = True
        '
        'Commandstop
        '
        Me.Commandstop.Location = New System.Drawing.Point(276, 164)
        Me.Commandstop.Name = "Commandstop"
        Me.Commandstop.Size = New System.Drawing.Size(67, 41)
        Me.Commandstop.TabIndex = 4
        Me.Commandstop.Text = "Stop" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(esc)"
        Me.Commandstop.UseVisualStyleBackColor = True
        '
        'Labelval
        '
        Me.Labelval.Location = New System.Drawing.Point(155, 100)
        Me.Labelval.Name = "Labelval"
        Me.Labelval.Size = New System.Drawing.Size(52, 17)
        Me.Labelval.TabIndex = 9
        Me.Labelval.Text = "Label2"
        Me.Labelval.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Combochan)
        Me.GroupBox3.Controls.Add(Me.titlechan)
        Me.GroupBox3.Controls.Add(Me.HScrollBar1)
        Me.GroupBox3.Controls.Add(Me.Labelval)
        Me.GroupBox3.Controls.Add(Me.Labelwarning)
        Me.GroupBox3.Controls.Add(Me.commandnext)
        Me.GroupBox3.Controls.Add(Me.Commandstore)
        Me.GroupBox3.Controls.Add(Me.Commandquick)
        Me.GroupBox3.Controls.Add(Me.Commandstop)
        Me.GroupBox3.Controls.Add(Me.Commandstart)
        Me.GroupBox3.Controls.Add(Me.ProgressBar1)
        Me.GroupBox3.Location = New System.Drawing.Point(200, 135)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(366, 255)
        Me.GroupBox3.TabIndex = 26
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Test Controls"
        '
        'Combochan
        '
        Me.Combochan.BackColor = System.Drawing.SystemColors.Window
        Me.Combochan.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combochan.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combochan.Location = New System.Drawing.Point(20, 219)
        Me.Combochan.Name = "Combochan"
        Me.Combochan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combochan.Size = New System.Drawing.Size(49, 21)
        Me.Combochan.TabIndex = 27
        Me.Combochan.TabStop = False
        Me.Combochan.Text = "Combo1"
        '
        'titlechan
        '
        Me.titlechan.BackColor = System.Drawing.SystemColors.Control
        Me.titlechan.Cursor = System.Windows.Forms.Cursors.Default
        Me.titlechan.ForeColor = System.Drawing.SystemColors.ControlText
        Me.titlechan.Location = New System.Drawing.Point(75, 222)
        Me.titlechan.Name = "titlechan"
        Me.titlechan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.titlechan.Size = New System.Drawing.Size(268, 17)
        Me.titlechan.TabIndex = 28
        Me.titlechan.Text = "Channel (RSSI and RX Tuning test only)"
        '
        'Labelwarning
        '
        Me.Labelwarning.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labelwarning.Location = New System.Drawing.Point(20, 23)
        Me.Labelwarning.Name = "Labelwarning"
        Me.Labelwarning.Size = New System.Drawing.Size(323, 28)
        Me.Labelwarning.TabIndex = 8
        Me.Labelwarning.Text = "Label1"
        Me.Labelwarning.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Commandstart
        '
        Me.Commandstart.Location = New System.Drawing.Point(20, 164)
        Me.Commandstart.Name = "Commandstart"
        Me.Commandstart.Size = New System.Drawing.Size(67, 41)
        Me.Commandstart.TabIndex = 3
        Me.Commandstart.Text = "Start" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(F1)"
        Me.Commandstart.UseVisualStyleBackColor = True
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(20, 126)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(323, 20)
        Me.ProgressBar1.TabIndex = 2
        '
        'Calform
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(575, 398)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.Framecalprocs)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 23)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Calform"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "WinA4P - Calibration and Test"
        Me.Frame4.ResumeLayout(False)
        Me.Framecalprocs.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents HScrollBar1 As System.Windows.Forms.HScrollBar
    Friend WithEvents commandnext As System.Windows.Forms.Button
    Friend WithEvents Commandstore As System.Windows.Forms.Button
    Friend WithEvents Commandquick As System.Windows.Forms.Button
    Friend WithEvents Commandstop As System.Windows.Forms.Button
    Friend WithEvents Labelval As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Public WithEvents Combochan As System.Windows.Forms.ComboBox
    Public WithEvents titlechan As System.Windows.Forms.Label
    Friend WithEvents Labelwarning As System.Windows.Forms.Label
    Friend WithEvents Commandstart As System.Windows.Forms.Button
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
#End Region
End Class
