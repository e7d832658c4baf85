<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class commsform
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
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
#End Region 
	Public WithEvents Text1 As System.Windows.Forms.TextBox
	Public WithEvents Timer1 As System.Windows.Forms.Timer
	Public WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
	Public WithEvents Labeldevice As System.Windows.Forms.Label
	Public WithEvents Labelcompat As System.Windows.Forms.Label
	Public WithEvents Labelvers As System.Windows.Forms.Label
	Public WithEvents Labelcomms As System.Windows.Forms.Label
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(commsform))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Text1 = New System.Windows.Forms.TextBox
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.Labeldevice = New System.Windows.Forms.Label
        Me.Labelcompat = New System.Windows.Forms.Label
        Me.Labelvers = New System.Windows.Forms.Label
        Me.Labelcomms = New System.Windows.Forms.Label
        Me.Labelencr = New System.Windows.Forms.Label
        Me.Buttoncancel = New System.Windows.Forms.Button
        Me.Labelvariant = New System.Windows.Forms.Label
        Me.Labelcsum = New System.Windows.Forms.Label
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.Labelbufsize = New System.Windows.Forms.Label
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker
        Me.LabelStatus = New System.Windows.Forms.Label
        Me.ButtonHide = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Text1
        '
        Me.Text1.AcceptsReturn = True
        Me.Text1.BackColor = System.Drawing.SystemColors.Window
        Me.Text1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.Location = New System.Drawing.Point(8, 170)
        Me.Text1.MaxLength = 0
        Me.Text1.Multiline = True
        Me.Text1.Name = "Text1"
        Me.Text1.ReadOnly = True
        Me.Text1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text1.Size = New System.Drawing.Size(225, 35)
        Me.Text1.TabIndex = 2
        '
        'Timer1
        '
        Me.Timer1.Interval = 1
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(8, 32)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(225, 17)
        Me.ProgressBar1.TabIndex = 0
        '
        'Labeldevice
        '
        Me.Labeldevice.BackColor = System.Drawing.SystemColors.Control
        Me.Labeldevice.Cursor = System.Windows.Forms.Cursors.Default
        Me.Labeldevice.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Labeldevice.Location = New System.Drawing.Point(24, 56)
        Me.Labeldevice.Name = "Labeldevice"
        Me.Labeldevice.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Labeldevice.Size = New System.Drawing.Size(193, 17)
        Me.Labeldevice.TabIndex = 6
        Me.Labeldevice.Text = "Label1"
        Me.Labeldevice.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Labelcompat
        '
        Me.Labelcompat.BackColor = System.Drawing.SystemColors.Control
        Me.Labelcompat.Cursor = System.Windows.Forms.Cursors.Default
        Me.Labelcompat.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Labelcompat.Location = New System.Drawing.Point(24, 144)
        Me.Labelcompat.Name = "Labelcompat"
        Me.Labelcompat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Labelcompat.Size = New System.Drawing.Size(193, 17)
        Me.Labelcompat.TabIndex = 5
        Me.Labelcompat.Text = "Label1"
        Me.Labelcompat.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Labelvers
        '
        Me.Labelvers.BackColor = System.Drawing.SystemColors.Control
        Me.Labelvers.Cursor = System.Windows.Forms.Cursors.Default
        Me.Labelvers.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Labelvers.Location = New System.Drawing.Point(24, 122)
        Me.Labelvers.Name = "Labelvers"
        Me.Labelvers.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Labelvers.Size = New System.Drawing.Size(193, 17)
        Me.Labelvers.TabIndex = 3
        Me.Labelvers.Text = "Label1"
        Me.Labelvers.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Labelcomms
        '
        Me.Labelcomms.BackColor = System.Drawing.SystemColors.Control
        Me.Labelcomms.Cursor = System.Windows.Forms.Cursors.Default
        Me.Labelcomms.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Labelcomms.Location = New System.Drawing.Point(32, 8)
        Me.Labelcomms.Name = "Labelcomms"
        Me.Labelcomms.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Labelcomms.Size = New System.Drawing.Size(177, 17)
        Me.Labelcomms.TabIndex = 1
        Me.Labelcomms.Text = "Label1"
        Me.Labelcomms.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Labelencr
        '
        Me.Labelencr.BackColor = System.Drawing.SystemColors.Control
        Me.Labelencr.Cursor = System.Windows.Forms.Cursors.Default
        Me.Labelencr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Labelencr.Location = New System.Drawing.Point(56, 223)
        Me.Labelencr.Name = "Labelencr"
        Me.Labelencr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Labelencr.Size = New System.Drawing.Size(130, 17)
        Me.Labelencr.TabIndex = 7
        Me.Labelencr.Text = "label1"
        Me.Labelencr.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Buttoncancel
        '
        Me.Buttoncancel.Location = New System.Drawing.Point(8, 327)
        Me.Buttoncancel.Name = "Buttoncancel"
        Me.Buttoncancel.Size = New System.Drawing.Size(75, 23)
        Me.Buttoncancel.TabIndex = 8
        Me.Buttoncancel.Text = "Cancel"
        Me.Buttoncancel.UseVisualStyleBackColor = True
        '
        'Labelvariant
        '
        Me.Labelvariant.BackColor = System.Drawing.SystemColors.Control
        Me.Labelvariant.Cursor = System.Windows.Forms.Cursors.Default
        Me.Labelvariant.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Labelvariant.Location = New System.Drawing.Point(24, 78)
        Me.Labelvariant.Name = "Labelvariant"
        Me.Labelvariant.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Labelvariant.Size = New System.Drawing.Size(193, 17)
        Me.Labelvariant.TabIndex = 9
        Me.Labelvariant.Text = "Label1"
        Me.Labelvariant.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Labelcsum
        '
        Me.Labelcsum.BackColor = System.Drawing.SystemColors.Control
        Me.Labelcsum.Cursor = System.Windows.Forms.Cursors.Default
        Me.Labelcsum.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Labelcsum.Location = New System.Drawing.Point(24, 100)
        Me.Labelcsum.Name = "Labelcsum"
        Me.Labelcsum.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Labelcsum.Size = New System.Drawing.Size(193, 17)
        Me.Labelcsum.TabIndex = 10
        Me.Labelcsum.Text = "Label1"
        Me.Labelcsum.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Labelbufsize
        '
        Me.Labelbufsize.Location = New System.Drawing.Point(45, 263)
        Me.Labelbufsize.Name = "Labelbufsize"
        Me.Labelbufsize.Size = New System.Drawing.Size(151, 13)
        Me.Labelbufsize.TabIndex = 27
        Me.Labelbufsize.Text = "Target Buffer Size <unknown>"
        Me.Labelbufsize.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Timer2
        '
        Me.Timer2.Interval = 1
        '
        'LabelStatus
        '
        Me.LabelStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelStatus.Location = New System.Drawing.Point(8, 292)
        Me.LabelStatus.Name = "LabelStatus"
        Me.LabelStatus.Size = New System.Drawing.Size(225, 26)
        Me.LabelStatus.TabIndex = 51
        Me.LabelStatus.Text = "Label1"
        Me.LabelStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ButtonHide
        '
        Me.ButtonHide.Location = New System.Drawing.Point(158, 327)
        Me.ButtonHide.Name = "ButtonHide"
        Me.ButtonHide.Size = New System.Drawing.Size(75, 23)
        Me.ButtonHide.TabIndex = 52
        Me.ButtonHide.Text = "Hide"
        Me.ButtonHide.UseVisualStyleBackColor = True
        '
        'commsform
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(241, 362)
        Me.ControlBox = False
        Me.Controls.Add(Me.ButtonHide)
        Me.Controls.Add(Me.LabelStatus)
        Me.Controls.Add(Me.Labelbufsize)
        Me.Controls.Add(Me.Labelcsum)
        Me.Controls.Add(Me.Labelvariant)
        Me.Controls.Add(Me.Buttoncancel)
        Me.Controls.Add(Me.Labelencr)
        Me.Controls.Add(Me.Text1)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.Labeldevice)
        Me.Controls.Add(Me.Labelcompat)
        Me.Controls.Add(Me.Labelvers)
        Me.Controls.Add(Me.Labelcomms)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 23)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "commsform"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "WinA4P - Serial Communications"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents Labelencr As System.Windows.Forms.Label
	Friend WithEvents Buttoncancel As System.Windows.Forms.Button
	Public WithEvents Labelvariant As System.Windows.Forms.Label
	Public WithEvents Labelcsum As System.Windows.Forms.Label
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents Labelbufsize As System.Windows.Forms.Label
    Public WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents LabelStatus As System.Windows.Forms.Label
    Friend WithEvents ButtonHide As System.Windows.Forms.Button
End Class
