<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MAINFORM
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
	Public WithEvents openbut As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents savebut As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents saveasbut As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents readradbut As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents progradbut As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents exitbut As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents filemen As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents maincfgbut As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents intmodbut As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents chansbut As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents editbut As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents calbut As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents netmanbut As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents rssimonbut As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents cwbut As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents pingpongbut As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents firmdnldbut As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents verifybut As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents toolsbut As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents comsportbut As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents optbut As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents eepviewbut As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents viewbut As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents aboutbut As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents relnbut As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents helpbut As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
	Public CommonDialog1Open As System.Windows.Forms.OpenFileDialog
	Public CommonDialog1Save As System.Windows.Forms.SaveFileDialog
	Public WithEvents Timer1 As System.Windows.Forms.Timer
	Public WithEvents Textserno As System.Windows.Forms.TextBox
	Public WithEvents Textnote As System.Windows.Forms.TextBox
	Public WithEvents Combodevtype As System.Windows.Forms.ComboBox
	Public WithEvents Label15 As System.Windows.Forms.Label
	Public WithEvents Labelcopyright As System.Windows.Forms.Label
	Public WithEvents Labeldevtype As System.Windows.Forms.Label
	Public WithEvents Imagebrand As System.Windows.Forms.PictureBox
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents Labelsysaddr As System.Windows.Forms.Label
	Public WithEvents Labelnetid As System.Windows.Forms.Label
	Public WithEvents Labelrbaud As System.Windows.Forms.Label
	Public WithEvents Labelifprtcl As System.Windows.Forms.Label
	Public WithEvents Labelopmode As System.Windows.Forms.Label
	Public WithEvents Labelpower As System.Windows.Forms.Label
	Public WithEvents Labelprange As System.Windows.Forms.Label
	Public WithEvents Labelfrange As System.Windows.Forms.Label
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents framecfgsum As System.Windows.Forms.GroupBox
	Public WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
	Public WithEvents Textalign As System.Windows.Forms.TextBox
	Public WithEvents ImagebrandFF As System.Windows.Forms.PictureBox
	Public WithEvents Label12 As System.Windows.Forms.Label
	Public WithEvents Label11 As System.Windows.Forms.Label
	Public WithEvents Label10 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MAINFORM))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.filemen = New System.Windows.Forms.ToolStripMenuItem()
        Me.newbut = New System.Windows.Forms.ToolStripMenuItem()
        Me.openbut = New System.Windows.Forms.ToolStripMenuItem()
        Me.savebut = New System.Windows.Forms.ToolStripMenuItem()
        Me.saveasbut = New System.Windows.Forms.ToolStripMenuItem()
        Me.readradbut = New System.Windows.Forms.ToolStripMenuItem()
        Me.progradbut = New System.Windows.Forms.ToolStripMenuItem()
        Me.exitbut = New System.Windows.Forms.ToolStripMenuItem()
        Me.editbut = New System.Windows.Forms.ToolStripMenuItem()
        Me.maincfgbut = New System.Windows.Forms.ToolStripMenuItem()
        Me.intmodbut = New System.Windows.Forms.ToolStripMenuItem()
        Me.chansbut = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolsbut = New System.Windows.Forms.ToolStripMenuItem()
        Me.calbut = New System.Windows.Forms.ToolStripMenuItem()
        Me.netmanbut = New System.Windows.Forms.ToolStripMenuItem()
        Me.rssimonbut = New System.Windows.Forms.ToolStripMenuItem()
        Me.cwbut = New System.Windows.Forms.ToolStripMenuItem()
        Me.pingpongbut = New System.Windows.Forms.ToolStripMenuItem()
        Me.firmdnldbut = New System.Windows.Forms.ToolStripMenuItem()
        Me.verifybut = New System.Windows.Forms.ToolStripMenuItem()
        Me.optbut = New System.Windows.Forms.ToolStripMenuItem()
        Me.comsportbut = New System.Windows.Forms.ToolStripMenuItem()
        Me.viewbut = New System.Windows.Forms.ToolStripMenuItem()
        Me.eepviewbut = New System.Windows.Forms.ToolStripMenuItem()
        Me.helpbut = New System.Windows.Forms.ToolStripMenuItem()
        Me.aboutbut = New System.Windows.Forms.ToolStripMenuItem()
        Me.relnbut = New System.Windows.Forms.ToolStripMenuItem()
        Me.CommonDialog1Open = New System.Windows.Forms.OpenFileDialog()
        Me.CommonDialog1Save = New System.Windows.Forms.SaveFileDialog()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Textserno = New System.Windows.Forms.TextBox()
        Me.Textnote = New System.Windows.Forms.TextBox()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.Combodevtype = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Labelcopyright = New System.Windows.Forms.Label()
        Me.Labeldevtype = New System.Windows.Forms.Label()
        Me.Imagebrand = New System.Windows.Forms.PictureBox()
        Me.framecfgsum = New System.Windows.Forms.GroupBox()
        Me.ImageBrandSelrovo = New System.Windows.Forms.PictureBox()
        Me.Labelsysaddr = New System.Windows.Forms.Label()
        Me.Labelnetid = New System.Windows.Forms.Label()
        Me.Labelrbaud = New System.Windows.Forms.Label()
        Me.Labelifprtcl = New System.Windows.Forms.Label()
        Me.Labelopmode = New System.Windows.Forms.Label()
        Me.Labelpower = New System.Windows.Forms.Label()
        Me.Labelprange = New System.Windows.Forms.Label()
        Me.Labelfrange = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Textalign = New System.Windows.Forms.TextBox()
        Me.ImagebrandFF = New System.Windows.Forms.PictureBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.OpenFileDialogfirm = New System.Windows.Forms.OpenFileDialog()
        Me.MainMenu1.SuspendLayout()
        Me.Frame1.SuspendLayout()
        CType(Me.Imagebrand, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.framecfgsum.SuspendLayout()
        CType(Me.ImageBrandSelrovo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImagebrandFF, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.filemen, Me.editbut, Me.toolsbut, Me.optbut, Me.viewbut, Me.helpbut})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(562, 24)
        Me.MainMenu1.TabIndex = 26
        '
        'filemen
        '
        Me.filemen.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.newbut, Me.openbut, Me.savebut, Me.saveasbut, Me.readradbut, Me.progradbut, Me.exitbut})
        Me.filemen.Name = "filemen"
        Me.filemen.Size = New System.Drawing.Size(37, 20)
        Me.filemen.Text = "File"
        '
        'newbut
        '
        Me.newbut.Name = "newbut"
        Me.newbut.Size = New System.Drawing.Size(153, 22)
        Me.newbut.Text = "New"
        '
        'openbut
        '
        Me.openbut.Name = "openbut"
        Me.openbut.Size = New System.Drawing.Size(153, 22)
        Me.openbut.Text = "Open"
        '
        'savebut
        '
        Me.savebut.Name = "savebut"
        Me.savebut.Size = New System.Drawing.Size(153, 22)
        Me.savebut.Text = "Save"
        '
        'saveasbut
        '
        Me.saveasbut.Name = "saveasbut"
        Me.saveasbut.Size = New System.Drawing.Size(153, 22)
        Me.saveasbut.Text = "Save as default"
        '
        'readradbut
        '
        Me.readradbut.Name = "readradbut"
        Me.readradbut.Size = New System.Drawing.Size(153, 22)
        Me.readradbut.Text = "Read Radio"
        '
        'progradbut
        '
        Me.progradbut.Name = "progradbut"
        Me.progradbut.Size = New System.Drawing.Size(153, 22)
        Me.progradbut.Text = "Program Radio"
        '
        'exitbut
        '
        Me.exitbut.Name = "exitbut"
        Me.exitbut.Size = New System.Drawing.Size(153, 22)
        Me.exitbut.Text = "Exit"
        '
        'editbut
        '
        Me.editbut.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.maincfgbut, Me.intmodbut, Me.chansbut})
        Me.editbut.Name = "editbut"
        Me.editbut.Size = New System.Drawing.Size(39, 20)
        Me.editbut.Text = "Edit"
        '
        'maincfgbut
        '
        Me.maincfgbut.Name = "maincfgbut"
        Me.maincfgbut.Size = New System.Drawing.Size(237, 22)
        Me.maincfgbut.Text = "Main Configuration"
        '
        'intmodbut
        '
        Me.intmodbut.Name = "intmodbut"
        Me.intmodbut.Size = New System.Drawing.Size(237, 22)
        Me.intmodbut.Text = "Internal Modem/TOX/Protocol"
        '
        'chansbut
        '
        Me.chansbut.Name = "chansbut"
        Me.chansbut.Size = New System.Drawing.Size(237, 22)
        Me.chansbut.Text = "Channel Frequencies"
        '
        'toolsbut
        '
        Me.toolsbut.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.calbut, Me.netmanbut, Me.rssimonbut, Me.cwbut, Me.pingpongbut, Me.firmdnldbut, Me.verifybut})
        Me.toolsbut.Name = "toolsbut"
        Me.toolsbut.Size = New System.Drawing.Size(48, 20)
        Me.toolsbut.Text = "Tools"
        '
        'calbut
        '
        Me.calbut.Name = "calbut"
        Me.calbut.Size = New System.Drawing.Size(224, 22)
        Me.calbut.Text = "Calibrate Radio"
        '
        'netmanbut
        '
        Me.netmanbut.Name = "netmanbut"
        Me.netmanbut.Size = New System.Drawing.Size(224, 22)
        Me.netmanbut.Text = "Network Manager"
        '
        'rssimonbut
        '
        Me.rssimonbut.Name = "rssimonbut"
        Me.rssimonbut.Size = New System.Drawing.Size(224, 22)
        Me.rssimonbut.Text = "RSSI monitor"
        '
        'cwbut
        '
        Me.cwbut.Name = "cwbut"
        Me.cwbut.Size = New System.Drawing.Size(224, 22)
        Me.cwbut.Text = "Generate carrier"
        '
        'pingpongbut
        '
        Me.pingpongbut.Name = "pingpongbut"
        Me.pingpongbut.Size = New System.Drawing.Size(224, 22)
        Me.pingpongbut.Text = "Ping Pong Test"
        '
        'firmdnldbut
        '
        Me.firmdnldbut.Name = "firmdnldbut"
        Me.firmdnldbut.Size = New System.Drawing.Size(224, 22)
        Me.firmdnldbut.Text = "Firmware Download"
        '
        'verifybut
        '
        Me.verifybut.Name = "verifybut"
        Me.verifybut.Size = New System.Drawing.Size(224, 22)
        Me.verifybut.Text = "Verify Product and Firmware"
        '
        'optbut
        '
        Me.optbut.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.comsportbut})
        Me.optbut.Name = "optbut"
        Me.optbut.Size = New System.Drawing.Size(61, 20)
        Me.optbut.Text = "Options"
        '
        'comsportbut
        '
        Me.comsportbut.Name = "comsportbut"
        Me.comsportbut.Size = New System.Drawing.Size(175, 22)
        Me.comsportbut.Text = "Select Comms port"
        '
        'viewbut
        '
        Me.viewbut.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.eepviewbut})
        Me.viewbut.Name = "viewbut"
        Me.viewbut.Size = New System.Drawing.Size(44, 20)
        Me.viewbut.Text = "View"
        '
        'eepviewbut
        '
        Me.eepviewbut.Name = "eepviewbut"
        Me.eepviewbut.Size = New System.Drawing.Size(141, 22)
        Me.eepviewbut.Text = "Eeprom data"
        '
        'helpbut
        '
        Me.helpbut.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.aboutbut, Me.relnbut})
        Me.helpbut.Name = "helpbut"
        Me.helpbut.Size = New System.Drawing.Size(44, 20)
        Me.helpbut.Text = "Help"
        '
        'aboutbut
        '
        Me.aboutbut.Name = "aboutbut"
        Me.aboutbut.Size = New System.Drawing.Size(152, 22)
        Me.aboutbut.Text = "About WinA4P"
        '
        'relnbut
        '
        Me.relnbut.Name = "relnbut"
        Me.relnbut.Size = New System.Drawing.Size(152, 22)
        Me.relnbut.Text = "Release notes"
        '
        'CommonDialog1Open
        '
        Me.CommonDialog1Open.Filter = "config files(*.dat)|*.dat"
        Me.CommonDialog1Open.Title = "Open"
        '
        'CommonDialog1Save
        '
        Me.CommonDialog1Save.Filter = "config files(*.dat)|*.dat"
        Me.CommonDialog1Save.Title = "Open"
        '
        'Timer1
        '
        Me.Timer1.Interval = 1
        '
        'Textserno
        '
        Me.Textserno.AcceptsReturn = True
        Me.Textserno.BackColor = System.Drawing.SystemColors.Window
        Me.Textserno.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Textserno.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Textserno.Location = New System.Drawing.Point(144, 312)
        Me.Textserno.MaxLength = 15
        Me.Textserno.Name = "Textserno"
        Me.Textserno.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Textserno.Size = New System.Drawing.Size(113, 20)
        Me.Textserno.TabIndex = 22
        Me.Textserno.Text = "Text3"
        '
        'Textnote
        '
        Me.Textnote.AcceptsReturn = True
        Me.Textnote.BackColor = System.Drawing.SystemColors.Window
        Me.Textnote.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Textnote.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Textnote.Location = New System.Drawing.Point(144, 376)
        Me.Textnote.MaxLength = 48
        Me.Textnote.Name = "Textnote"
        Me.Textnote.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Textnote.Size = New System.Drawing.Size(329, 20)
        Me.Textnote.TabIndex = 21
        Me.Textnote.Text = "Text2"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.Combodevtype)
        Me.Frame1.Controls.Add(Me.Label15)
        Me.Frame1.Controls.Add(Me.Labelcopyright)
        Me.Frame1.Controls.Add(Me.Labeldevtype)
        Me.Frame1.Controls.Add(Me.Imagebrand)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(16, 40)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(265, 257)
        Me.Frame1.TabIndex = 19
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Selected Device type"
        '
        'Combodevtype
        '
        Me.Combodevtype.BackColor = System.Drawing.SystemColors.Window
        Me.Combodevtype.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combodevtype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combodevtype.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combodevtype.Location = New System.Drawing.Point(128, 213)
        Me.Combodevtype.Name = "Combodevtype"
        Me.Combodevtype.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combodevtype.Size = New System.Drawing.Size(113, 21)
        Me.Combodevtype.TabIndex = 27
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(8, 216)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(104, 18)
        Me.Label15.TabIndex = 28
        Me.Label15.Text = "Device Selection"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Labelcopyright
        '
        Me.Labelcopyright.BackColor = System.Drawing.Color.Transparent
        Me.Labelcopyright.Cursor = System.Windows.Forms.Cursors.Default
        Me.Labelcopyright.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labelcopyright.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Labelcopyright.Location = New System.Drawing.Point(24, 168)
        Me.Labelcopyright.Name = "Labelcopyright"
        Me.Labelcopyright.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Labelcopyright.Size = New System.Drawing.Size(217, 17)
        Me.Labelcopyright.TabIndex = 26
        Me.Labelcopyright.Text = "WinA4P copyright JalnoTro 2004"
        Me.Labelcopyright.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Labeldevtype
        '
        Me.Labeldevtype.BackColor = System.Drawing.Color.Transparent
        Me.Labeldevtype.Cursor = System.Windows.Forms.Cursors.Default
        Me.Labeldevtype.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labeldevtype.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Labeldevtype.Location = New System.Drawing.Point(104, 136)
        Me.Labeldevtype.Name = "Labeldevtype"
        Me.Labeldevtype.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Labeldevtype.Size = New System.Drawing.Size(137, 25)
        Me.Labeldevtype.TabIndex = 20
        Me.Labeldevtype.Text = "ART400"
        Me.Labeldevtype.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Imagebrand
        '
        Me.Imagebrand.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Imagebrand.Cursor = System.Windows.Forms.Cursors.Default
        Me.Imagebrand.Image = CType(resources.GetObject("Imagebrand.Image"), System.Drawing.Image)
        Me.Imagebrand.Location = New System.Drawing.Point(8, 32)
        Me.Imagebrand.Name = "Imagebrand"
        Me.Imagebrand.Size = New System.Drawing.Size(249, 165)
        Me.Imagebrand.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Imagebrand.TabIndex = 29
        Me.Imagebrand.TabStop = False
        '
        'framecfgsum
        '
        Me.framecfgsum.BackColor = System.Drawing.SystemColors.Control
        Me.framecfgsum.Controls.Add(Me.ImageBrandSelrovo)
        Me.framecfgsum.Controls.Add(Me.Labelsysaddr)
        Me.framecfgsum.Controls.Add(Me.Labelnetid)
        Me.framecfgsum.Controls.Add(Me.Labelrbaud)
        Me.framecfgsum.Controls.Add(Me.Labelifprtcl)
        Me.framecfgsum.Controls.Add(Me.Labelopmode)
        Me.framecfgsum.Controls.Add(Me.Labelpower)
        Me.framecfgsum.Controls.Add(Me.Labelprange)
        Me.framecfgsum.Controls.Add(Me.Labelfrange)
        Me.framecfgsum.Controls.Add(Me.Label8)
        Me.framecfgsum.Controls.Add(Me.Label7)
        Me.framecfgsum.Controls.Add(Me.Label6)
        Me.framecfgsum.Controls.Add(Me.Label5)
        Me.framecfgsum.Controls.Add(Me.Label4)
        Me.framecfgsum.Controls.Add(Me.Label3)
        Me.framecfgsum.Controls.Add(Me.Label2)
        Me.framecfgsum.Controls.Add(Me.Label1)
        Me.framecfgsum.ForeColor = System.Drawing.SystemColors.ControlText
        Me.framecfgsum.Location = New System.Drawing.Point(296, 40)
        Me.framecfgsum.Name = "framecfgsum"
        Me.framecfgsum.Padding = New System.Windows.Forms.Padding(0)
        Me.framecfgsum.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.framecfgsum.Size = New System.Drawing.Size(249, 289)
        Me.framecfgsum.TabIndex = 2
        Me.framecfgsum.TabStop = False
        Me.framecfgsum.Text = "Summary of main configuration items"
        '
        'ImageBrandSelrovo
        '
        Me.ImageBrandSelrovo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ImageBrandSelrovo.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImageBrandSelrovo.Image = CType(resources.GetObject("ImageBrandSelrovo.Image"), System.Drawing.Image)
        Me.ImageBrandSelrovo.Location = New System.Drawing.Point(101, 127)
        Me.ImageBrandSelrovo.Name = "ImageBrandSelrovo"
        Me.ImageBrandSelrovo.Size = New System.Drawing.Size(249, 165)
        Me.ImageBrandSelrovo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ImageBrandSelrovo.TabIndex = 27
        Me.ImageBrandSelrovo.TabStop = False
        '
        'Labelsysaddr
        '
        Me.Labelsysaddr.BackColor = System.Drawing.SystemColors.Control
        Me.Labelsysaddr.Cursor = System.Windows.Forms.Cursors.Default
        Me.Labelsysaddr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Labelsysaddr.Location = New System.Drawing.Point(120, 248)
        Me.Labelsysaddr.Name = "Labelsysaddr"
        Me.Labelsysaddr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Labelsysaddr.Size = New System.Drawing.Size(121, 17)
        Me.Labelsysaddr.TabIndex = 18
        Me.Labelsysaddr.Text = "Label16"
        '
        'Labelnetid
        '
        Me.Labelnetid.BackColor = System.Drawing.SystemColors.Control
        Me.Labelnetid.Cursor = System.Windows.Forms.Cursors.Default
        Me.Labelnetid.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Labelnetid.Location = New System.Drawing.Point(120, 216)
        Me.Labelnetid.Name = "Labelnetid"
        Me.Labelnetid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Labelnetid.Size = New System.Drawing.Size(121, 17)
        Me.Labelnetid.TabIndex = 17
        Me.Labelnetid.Text = "Label15"
        '
        'Labelrbaud
        '
        Me.Labelrbaud.BackColor = System.Drawing.SystemColors.Control
        Me.Labelrbaud.Cursor = System.Windows.Forms.Cursors.Default
        Me.Labelrbaud.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Labelrbaud.Location = New System.Drawing.Point(120, 184)
        Me.Labelrbaud.Name = "Labelrbaud"
        Me.Labelrbaud.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Labelrbaud.Size = New System.Drawing.Size(121, 17)
        Me.Labelrbaud.TabIndex = 16
        Me.Labelrbaud.Text = "Label14"
        '
        'Labelifprtcl
        '
        Me.Labelifprtcl.BackColor = System.Drawing.SystemColors.Control
        Me.Labelifprtcl.Cursor = System.Windows.Forms.Cursors.Default
        Me.Labelifprtcl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Labelifprtcl.Location = New System.Drawing.Point(120, 152)
        Me.Labelifprtcl.Name = "Labelifprtcl"
        Me.Labelifprtcl.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Labelifprtcl.Size = New System.Drawing.Size(121, 17)
        Me.Labelifprtcl.TabIndex = 15
        Me.Labelifprtcl.Text = "Label13"
        '
        'Labelopmode
        '
        Me.Labelopmode.BackColor = System.Drawing.SystemColors.Control
        Me.Labelopmode.Cursor = System.Windows.Forms.Cursors.Default
        Me.Labelopmode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Labelopmode.Location = New System.Drawing.Point(120, 120)
        Me.Labelopmode.Name = "Labelopmode"
        Me.Labelopmode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Labelopmode.Size = New System.Drawing.Size(121, 17)
        Me.Labelopmode.TabIndex = 14
        Me.Labelopmode.Text = "Label12"
        '
        'Labelpower
        '
        Me.Labelpower.BackColor = System.Drawing.SystemColors.Control
        Me.Labelpower.Cursor = System.Windows.Forms.Cursors.Default
        Me.Labelpower.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Labelpower.Location = New System.Drawing.Point(120, 88)
        Me.Labelpower.Name = "Labelpower"
        Me.Labelpower.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Labelpower.Size = New System.Drawing.Size(121, 17)
        Me.Labelpower.TabIndex = 13
        Me.Labelpower.Text = "Label11"
        '
        'Labelprange
        '
        Me.Labelprange.BackColor = System.Drawing.SystemColors.Control
        Me.Labelprange.Cursor = System.Windows.Forms.Cursors.Default
        Me.Labelprange.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Labelprange.Location = New System.Drawing.Point(120, 56)
        Me.Labelprange.Name = "Labelprange"
        Me.Labelprange.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Labelprange.Size = New System.Drawing.Size(121, 17)
        Me.Labelprange.TabIndex = 12
        Me.Labelprange.Text = "Label10"
        '
        'Labelfrange
        '
        Me.Labelfrange.BackColor = System.Drawing.SystemColors.Control
        Me.Labelfrange.Cursor = System.Windows.Forms.Cursors.Default
        Me.Labelfrange.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Labelfrange.Location = New System.Drawing.Point(120, 24)
        Me.Labelfrange.Name = "Labelfrange"
        Me.Labelfrange.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Labelfrange.Size = New System.Drawing.Size(121, 17)
        Me.Labelfrange.TabIndex = 11
        Me.Labelfrange.Text = "Label9"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(8, 248)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(106, 17)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "Radio Address"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(8, 216)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(106, 17)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "Network I.D."
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 184)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(106, 17)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Radio Signal Baud"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(17, 152)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(97, 17)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Interface Protocol"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 120)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(106, 17)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Operating Mode"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(106, 17)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Power Setting"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(106, 17)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Power Range"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(106, 17)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Frequency Range"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(16, 408)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(529, 17)
        Me.ProgressBar1.TabIndex = 1
        '
        'Textalign
        '
        Me.Textalign.AcceptsReturn = True
        Me.Textalign.BackColor = System.Drawing.SystemColors.Window
        Me.Textalign.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Textalign.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Textalign.Location = New System.Drawing.Point(144, 344)
        Me.Textalign.MaxLength = 48
        Me.Textalign.Name = "Textalign"
        Me.Textalign.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Textalign.Size = New System.Drawing.Size(329, 20)
        Me.Textalign.TabIndex = 0
        Me.Textalign.Text = "012345678901234567890123456789012345678901234567"
        '
        'ImagebrandFF
        '
        Me.ImagebrandFF.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ImagebrandFF.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImagebrandFF.Image = CType(resources.GetObject("ImagebrandFF.Image"), System.Drawing.Image)
        Me.ImagebrandFF.Location = New System.Drawing.Point(496, 32)
        Me.ImagebrandFF.Name = "ImagebrandFF"
        Me.ImagebrandFF.Size = New System.Drawing.Size(249, 165)
        Me.ImagebrandFF.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ImagebrandFF.TabIndex = 23
        Me.ImagebrandFF.TabStop = False
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(16, 376)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(112, 17)
        Me.Label12.TabIndex = 25
        Me.Label12.Text = "Notepad"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(16, 344)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(112, 17)
        Me.Label11.TabIndex = 24
        Me.Label11.Text = "Alignment Range"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(16, 312)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(112, 17)
        Me.Label10.TabIndex = 23
        Me.Label10.Text = "Serial Number"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'OpenFileDialogfirm
        '
        Me.OpenFileDialogfirm.Filter = "config files(*.dat)|*.dat"
        Me.OpenFileDialogfirm.Title = "Open"
        '
        'MAINFORM
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(562, 434)
        Me.Controls.Add(Me.Textserno)
        Me.Controls.Add(Me.Textnote)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.framecfgsum)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.Textalign)
        Me.Controls.Add(Me.ImagebrandFF)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(11, 30)
        Me.MaximizeBox = False
        Me.Name = "MAINFORM"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "WinA4P"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        CType(Me.Imagebrand, System.ComponentModel.ISupportInitialize).EndInit()
        Me.framecfgsum.ResumeLayout(False)
        CType(Me.ImageBrandSelrovo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImagebrandFF, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents OpenFileDialogfirm As System.Windows.Forms.OpenFileDialog
    Friend WithEvents newbut As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ImageBrandSelrovo As System.Windows.Forms.PictureBox
#End Region
End Class
