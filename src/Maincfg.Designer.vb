<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Maincfg
    Inherits System.Windows.Forms.Form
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
    Public WithEvents CmndCANCEL As System.Windows.Forms.Button
    Public WithEvents Optiondemp As System.Windows.Forms.RadioButton
    Public WithEvents Optionflat As System.Windows.Forms.RadioButton
    Public WithEvents Checkmuteen As System.Windows.Forms.CheckBox
    Public WithEvents Frameaudio As System.Windows.Forms.GroupBox
    Public WithEvents Checklcktim As System.Windows.Forms.CheckBox
    Public WithEvents Combolcktmode As System.Windows.Forms.ComboBox
    Public WithEvents Label19 As System.Windows.Forms.Label
    Public WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents lcktframe As System.Windows.Forms.GroupBox
    Public WithEvents Combochanspac As System.Windows.Forms.ComboBox
    Public WithEvents Combocsovr As System.Windows.Forms.ComboBox
    Public WithEvents Combosemidup As System.Windows.Forms.ComboBox
    Public WithEvents Combotopchan As System.Windows.Forms.ComboBox
    Public WithEvents Combofrange As System.Windows.Forms.ComboBox
    Public WithEvents Comboopmode As System.Windows.Forms.ComboBox
    Public WithEvents Comboptttox As System.Windows.Forms.ComboBox
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents CmndOK As System.Windows.Forms.Button
    Public WithEvents Comboprange As System.Windows.Forms.ComboBox
    Public WithEvents Combotxpwr As System.Windows.Forms.ComboBox
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Frametxpow As System.Windows.Forms.GroupBox
    Public WithEvents Commandchans As System.Windows.Forms.Button
    Public WithEvents Combochincen As System.Windows.Forms.ComboBox
    Public WithEvents Texttxsttf As System.Windows.Forms.TextBox
    Public WithEvents Textrxsttf As System.Windows.Forms.TextBox
    Public WithEvents Line2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Public WithEvents Labelcsovr As System.Windows.Forms.Label
    Public WithEvents titletopchan As System.Windows.Forms.Label
    Public WithEvents LabelFRange As System.Windows.Forms.Label
    Public WithEvents titlechanspac As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Labeltxsttf As System.Windows.Forms.Label
    Public WithEvents LabelRXSttF As System.Windows.Forms.Label
    Public WithEvents Labelsemidup As System.Windows.Forms.Label
    Public WithEvents Frame7 As System.Windows.Forms.GroupBox
    Public WithEvents Checktxsden As System.Windows.Forms.CheckBox
    Public WithEvents Checkdtrsden As System.Windows.Forms.CheckBox
    Public WithEvents Checkpsave As System.Windows.Forms.CheckBox
    Public WithEvents Labelpsav As System.Windows.Forms.Label
    Public WithEvents Line1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Framepsave As System.Windows.Forms.GroupBox
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents ShapeContainer2 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Public WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Maincfg))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ShapeContainer2 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.Line1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.Line2 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.CmndCANCEL = New System.Windows.Forms.Button()
        Me.Frameaudio = New System.Windows.Forms.GroupBox()
        Me.Optiondemp = New System.Windows.Forms.RadioButton()
        Me.Checkmuteen = New System.Windows.Forms.CheckBox()
        Me.Optionflat = New System.Windows.Forms.RadioButton()
        Me.lcktframe = New System.Windows.Forms.GroupBox()
        Me.Combolcktim = New System.Windows.Forms.ComboBox()
        Me.Checklcktim = New System.Windows.Forms.CheckBox()
        Me.Combolcktmode = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Combochanspac = New System.Windows.Forms.ComboBox()
        Me.Combocsovr = New System.Windows.Forms.ComboBox()
        Me.Combosemidup = New System.Windows.Forms.ComboBox()
        Me.Combotopchan = New System.Windows.Forms.ComboBox()
        Me.Combofrange = New System.Windows.Forms.ComboBox()
        Me.Comboopmode = New System.Windows.Forms.ComboBox()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.Comboptttox = New System.Windows.Forms.ComboBox()
        Me.CmndOK = New System.Windows.Forms.Button()
        Me.Frametxpow = New System.Windows.Forms.GroupBox()
        Me.Comboprange = New System.Windows.Forms.ComboBox()
        Me.Combotxpwr = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Frame7 = New System.Windows.Forms.GroupBox()
        Me.Commandchans = New System.Windows.Forms.Button()
        Me.Combochincen = New System.Windows.Forms.ComboBox()
        Me.Texttxsttf = New System.Windows.Forms.TextBox()
        Me.Textrxsttf = New System.Windows.Forms.TextBox()
        Me.Labelcsovr = New System.Windows.Forms.Label()
        Me.titletopchan = New System.Windows.Forms.Label()
        Me.LabelFRange = New System.Windows.Forms.Label()
        Me.titlechanspac = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Labeltxsttf = New System.Windows.Forms.Label()
        Me.LabelRXSttF = New System.Windows.Forms.Label()
        Me.Labelsemidup = New System.Windows.Forms.Label()
        Me.Framepsave = New System.Windows.Forms.GroupBox()
        Me.Labelpsav = New System.Windows.Forms.Label()
        Me.Combopsvres = New System.Windows.Forms.ComboBox()
        Me.Combopsvoff = New System.Windows.Forms.ComboBox()
        Me.Combopsvon = New System.Windows.Forms.ComboBox()
        Me.Checktxsden = New System.Windows.Forms.CheckBox()
        Me.Checkdtrsden = New System.Windows.Forms.CheckBox()
        Me.Checkpsave = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.CheckTxUnMut = New System.Windows.Forms.CheckBox()
        Me.Frameaudio.SuspendLayout()
        Me.lcktframe.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frametxpow.SuspendLayout()
        Me.Frame7.SuspendLayout()
        Me.Framepsave.SuspendLayout()
        Me.SuspendLayout()
        '
        'ShapeContainer2
        '
        Me.ShapeContainer2.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer2.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer2.Name = "ShapeContainer2"
        Me.ShapeContainer2.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.Line1})
        Me.ShapeContainer2.Size = New System.Drawing.Size(187, 180)
        Me.ShapeContainer2.TabIndex = 57
        Me.ShapeContainer2.TabStop = False
        '
        'Line1
        '
        Me.Line1.BorderColor = System.Drawing.SystemColors.WindowText
        Me.Line1.Name = "Line1"
        Me.Line1.X1 = 8
        Me.Line1.X2 = 176
        Me.Line1.Y1 = 115
        Me.Line1.Y2 = 115
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.Line2})
        Me.ShapeContainer1.Size = New System.Drawing.Size(318, 202)
        Me.ShapeContainer1.TabIndex = 49
        Me.ShapeContainer1.TabStop = False
        '
        'Line2
        '
        Me.Line2.BorderColor = System.Drawing.SystemColors.WindowText
        Me.Line2.Name = "Line2"
        Me.Line2.X1 = 8
        Me.Line2.X2 = 296
        Me.Line2.Y1 = 155
        Me.Line2.Y2 = 155
        '
        'CmndCANCEL
        '
        Me.CmndCANCEL.BackColor = System.Drawing.SystemColors.Control
        Me.CmndCANCEL.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmndCANCEL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmndCANCEL.Location = New System.Drawing.Point(353, 344)
        Me.CmndCANCEL.Name = "CmndCANCEL"
        Me.CmndCANCEL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmndCANCEL.Size = New System.Drawing.Size(65, 25)
        Me.CmndCANCEL.TabIndex = 46
        Me.CmndCANCEL.Text = "Cancel"
        Me.CmndCANCEL.UseVisualStyleBackColor = False
        '
        'Frameaudio
        '
        Me.Frameaudio.BackColor = System.Drawing.SystemColors.Control
        Me.Frameaudio.Controls.Add(Me.CheckTxUnMut)
        Me.Frameaudio.Controls.Add(Me.Optiondemp)
        Me.Frameaudio.Controls.Add(Me.Checkmuteen)
        Me.Frameaudio.Controls.Add(Me.Optionflat)
        Me.Frameaudio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frameaudio.Location = New System.Drawing.Point(353, 233)
        Me.Frameaudio.Name = "Frameaudio"
        Me.Frameaudio.Padding = New System.Windows.Forms.Padding(0)
        Me.Frameaudio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frameaudio.Size = New System.Drawing.Size(166, 104)
        Me.Frameaudio.TabIndex = 42
        Me.Frameaudio.TabStop = False
        Me.Frameaudio.Text = "Audio"
        '
        'Optiondemp
        '
        Me.Optiondemp.BackColor = System.Drawing.SystemColors.Control
        Me.Optiondemp.Cursor = System.Windows.Forms.Cursors.Default
        Me.Optiondemp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Optiondemp.Location = New System.Drawing.Point(8, 81)
        Me.Optiondemp.Name = "Optiondemp"
        Me.Optiondemp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Optiondemp.Size = New System.Drawing.Size(129, 17)
        Me.Optiondemp.TabIndex = 45
        Me.Optiondemp.TabStop = True
        Me.Optiondemp.Text = "Pre/De-emp response"
        Me.Optiondemp.UseVisualStyleBackColor = False
        '
        'Checkmuteen
        '
        Me.Checkmuteen.BackColor = System.Drawing.SystemColors.Control
        Me.Checkmuteen.Cursor = System.Windows.Forms.Cursors.Default
        Me.Checkmuteen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Checkmuteen.Location = New System.Drawing.Point(8, 14)
        Me.Checkmuteen.Name = "Checkmuteen"
        Me.Checkmuteen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Checkmuteen.Size = New System.Drawing.Size(140, 21)
        Me.Checkmuteen.TabIndex = 43
        Me.Checkmuteen.Text = "Mute if no signal"
        Me.Checkmuteen.UseVisualStyleBackColor = False
        '
        'Optionflat
        '
        Me.Optionflat.BackColor = System.Drawing.SystemColors.Control
        Me.Optionflat.Cursor = System.Windows.Forms.Cursors.Default
        Me.Optionflat.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Optionflat.Location = New System.Drawing.Point(8, 60)
        Me.Optionflat.Name = "Optionflat"
        Me.Optionflat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Optionflat.Size = New System.Drawing.Size(129, 19)
        Me.Optionflat.TabIndex = 44
        Me.Optionflat.TabStop = True
        Me.Optionflat.Text = "Flat audio response"
        Me.Optionflat.UseVisualStyleBackColor = False
        '
        'lcktframe
        '
        Me.lcktframe.BackColor = System.Drawing.SystemColors.Control
        Me.lcktframe.Controls.Add(Me.Combolcktim)
        Me.lcktframe.Controls.Add(Me.Checklcktim)
        Me.lcktframe.Controls.Add(Me.Combolcktmode)
        Me.lcktframe.Controls.Add(Me.Label19)
        Me.lcktframe.Controls.Add(Me.Label18)
        Me.lcktframe.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lcktframe.Location = New System.Drawing.Point(201, 233)
        Me.lcktframe.Name = "lcktframe"
        Me.lcktframe.Padding = New System.Windows.Forms.Padding(0)
        Me.lcktframe.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lcktframe.Size = New System.Drawing.Size(145, 136)
        Me.lcktframe.TabIndex = 36
        Me.lcktframe.TabStop = False
        Me.lcktframe.Text = "Lockout Timer"
        '
        'Combolcktim
        '
        Me.Combolcktim.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combolcktim.FormattingEnabled = True
        Me.Combolcktim.Location = New System.Drawing.Point(8, 93)
        Me.Combolcktim.Name = "Combolcktim"
        Me.Combolcktim.Size = New System.Drawing.Size(58, 21)
        Me.Combolcktim.TabIndex = 62
        '
        'Checklcktim
        '
        Me.Checklcktim.BackColor = System.Drawing.SystemColors.Control
        Me.Checklcktim.Cursor = System.Windows.Forms.Cursors.Default
        Me.Checklcktim.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Checklcktim.Location = New System.Drawing.Point(8, 18)
        Me.Checklcktim.Name = "Checklcktim"
        Me.Checklcktim.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Checklcktim.Size = New System.Drawing.Size(97, 17)
        Me.Checklcktim.TabIndex = 47
        Me.Checklcktim.Text = "Timer enabled"
        Me.Checklcktim.UseVisualStyleBackColor = False
        '
        'Combolcktmode
        '
        Me.Combolcktmode.BackColor = System.Drawing.SystemColors.Window
        Me.Combolcktmode.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combolcktmode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combolcktmode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combolcktmode.Location = New System.Drawing.Point(8, 64)
        Me.Combolcktmode.Name = "Combolcktmode"
        Me.Combolcktmode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combolcktmode.Size = New System.Drawing.Size(129, 21)
        Me.Combolcktmode.TabIndex = 37
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(72, 96)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(57, 25)
        Me.Label19.TabIndex = 40
        Me.Label19.Text = "Lockout Time (secs)"
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(8, 48)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(121, 17)
        Me.Label18.TabIndex = 38
        Me.Label18.Text = "Lockout Timer Mode"
        '
        'Combochanspac
        '
        Me.Combochanspac.BackColor = System.Drawing.SystemColors.Window
        Me.Combochanspac.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combochanspac.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combochanspac.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combochanspac.Location = New System.Drawing.Point(235, 40)
        Me.Combochanspac.Name = "Combochanspac"
        Me.Combochanspac.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combochanspac.Size = New System.Drawing.Size(73, 21)
        Me.Combochanspac.TabIndex = 8
        '
        'Combocsovr
        '
        Me.Combocsovr.BackColor = System.Drawing.SystemColors.Window
        Me.Combocsovr.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combocsovr.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combocsovr.Location = New System.Drawing.Point(99, 184)
        Me.Combocsovr.Name = "Combocsovr"
        Me.Combocsovr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combocsovr.Size = New System.Drawing.Size(83, 21)
        Me.Combocsovr.TabIndex = 7
        Me.Combocsovr.Text = "Combo2"
        '
        'Combosemidup
        '
        Me.Combosemidup.BackColor = System.Drawing.SystemColors.Window
        Me.Combosemidup.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combosemidup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combosemidup.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combosemidup.Location = New System.Drawing.Point(160, 88)
        Me.Combosemidup.Name = "Combosemidup"
        Me.Combosemidup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combosemidup.Size = New System.Drawing.Size(129, 21)
        Me.Combosemidup.TabIndex = 6
        '
        'Combotopchan
        '
        Me.Combotopchan.BackColor = System.Drawing.SystemColors.Window
        Me.Combotopchan.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combotopchan.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combotopchan.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combotopchan.Location = New System.Drawing.Point(161, 40)
        Me.Combotopchan.Name = "Combotopchan"
        Me.Combotopchan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combotopchan.Size = New System.Drawing.Size(49, 21)
        Me.Combotopchan.TabIndex = 5
        '
        'Combofrange
        '
        Me.Combofrange.BackColor = System.Drawing.SystemColors.Window
        Me.Combofrange.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combofrange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combofrange.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combofrange.Location = New System.Drawing.Point(8, 40)
        Me.Combofrange.Name = "Combofrange"
        Me.Combofrange.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combofrange.Size = New System.Drawing.Size(129, 21)
        Me.Combofrange.TabIndex = 4
        '
        'Comboopmode
        '
        Me.Comboopmode.BackColor = System.Drawing.SystemColors.Window
        Me.Comboopmode.Cursor = System.Windows.Forms.Cursors.Default
        Me.Comboopmode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Comboopmode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Comboopmode.Location = New System.Drawing.Point(16, 24)
        Me.Comboopmode.Name = "Comboopmode"
        Me.Comboopmode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Comboopmode.Size = New System.Drawing.Size(153, 21)
        Me.Comboopmode.TabIndex = 1
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.Comboptttox)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 8)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(187, 73)
        Me.Frame1.TabIndex = 2
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Operating Mode"
        '
        'Comboptttox
        '
        Me.Comboptttox.BackColor = System.Drawing.SystemColors.Window
        Me.Comboptttox.Cursor = System.Windows.Forms.Cursors.Default
        Me.Comboptttox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Comboptttox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Comboptttox.Location = New System.Drawing.Point(8, 40)
        Me.Comboptttox.Name = "Comboptttox"
        Me.Comboptttox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Comboptttox.Size = New System.Drawing.Size(153, 21)
        Me.Comboptttox.TabIndex = 3
        '
        'CmndOK
        '
        Me.CmndOK.BackColor = System.Drawing.SystemColors.Control
        Me.CmndOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmndOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmndOK.Location = New System.Drawing.Point(454, 344)
        Me.CmndOK.Name = "CmndOK"
        Me.CmndOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmndOK.Size = New System.Drawing.Size(65, 25)
        Me.CmndOK.TabIndex = 0
        Me.CmndOK.Text = "OK"
        Me.CmndOK.UseVisualStyleBackColor = False
        '
        'Frametxpow
        '
        Me.Frametxpow.BackColor = System.Drawing.SystemColors.Control
        Me.Frametxpow.Controls.Add(Me.Comboprange)
        Me.Frametxpow.Controls.Add(Me.Combotxpwr)
        Me.Frametxpow.Controls.Add(Me.Label7)
        Me.Frametxpow.Controls.Add(Me.Label6)
        Me.Frametxpow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frametxpow.Location = New System.Drawing.Point(8, 88)
        Me.Frametxpow.Name = "Frametxpow"
        Me.Frametxpow.Padding = New System.Windows.Forms.Padding(0)
        Me.Frametxpow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frametxpow.Size = New System.Drawing.Size(187, 81)
        Me.Frametxpow.TabIndex = 14
        Me.Frametxpow.TabStop = False
        Me.Frametxpow.Text = "TX Power"
        '
        'Comboprange
        '
        Me.Comboprange.BackColor = System.Drawing.SystemColors.Window
        Me.Comboprange.Cursor = System.Windows.Forms.Cursors.Default
        Me.Comboprange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Comboprange.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Comboprange.Location = New System.Drawing.Point(8, 16)
        Me.Comboprange.Name = "Comboprange"
        Me.Comboprange.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Comboprange.Size = New System.Drawing.Size(89, 21)
        Me.Comboprange.TabIndex = 50
        '
        'Combotxpwr
        '
        Me.Combotxpwr.BackColor = System.Drawing.SystemColors.Window
        Me.Combotxpwr.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combotxpwr.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combotxpwr.Location = New System.Drawing.Point(8, 48)
        Me.Combotxpwr.Name = "Combotxpwr"
        Me.Combotxpwr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combotxpwr.Size = New System.Drawing.Size(65, 21)
        Me.Combotxpwr.TabIndex = 15
        Me.Combotxpwr.Text = "Combo5"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(80, 51)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(98, 17)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "TX power (Watts)"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(104, 11)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(74, 33)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "Power range (factory set)"
        '
        'Frame7
        '
        Me.Frame7.BackColor = System.Drawing.SystemColors.Control
        Me.Frame7.Controls.Add(Me.Combocsovr)
        Me.Frame7.Controls.Add(Me.Combochanspac)
        Me.Frame7.Controls.Add(Me.Combotopchan)
        Me.Frame7.Controls.Add(Me.Combofrange)
        Me.Frame7.Controls.Add(Me.Combosemidup)
        Me.Frame7.Controls.Add(Me.Commandchans)
        Me.Frame7.Controls.Add(Me.Combochincen)
        Me.Frame7.Controls.Add(Me.Texttxsttf)
        Me.Frame7.Controls.Add(Me.Textrxsttf)
        Me.Frame7.Controls.Add(Me.Labelcsovr)
        Me.Frame7.Controls.Add(Me.titletopchan)
        Me.Frame7.Controls.Add(Me.LabelFRange)
        Me.Frame7.Controls.Add(Me.titlechanspac)
        Me.Frame7.Controls.Add(Me.Label9)
        Me.Frame7.Controls.Add(Me.Labeltxsttf)
        Me.Frame7.Controls.Add(Me.LabelRXSttF)
        Me.Frame7.Controls.Add(Me.Labelsemidup)
        Me.Frame7.Controls.Add(Me.ShapeContainer1)
        Me.Frame7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame7.Location = New System.Drawing.Point(201, 8)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame7.Size = New System.Drawing.Size(318, 215)
        Me.Frame7.TabIndex = 20
        Me.Frame7.TabStop = False
        Me.Frame7.Text = "Frequency Range Selection"
        '
        'Commandchans
        '
        Me.Commandchans.BackColor = System.Drawing.SystemColors.Control
        Me.Commandchans.Cursor = System.Windows.Forms.Cursors.Default
        Me.Commandchans.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Commandchans.Location = New System.Drawing.Point(195, 181)
        Me.Commandchans.Name = "Commandchans"
        Me.Commandchans.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Commandchans.Size = New System.Drawing.Size(113, 25)
        Me.Commandchans.TabIndex = 48
        Me.Commandchans.Text = "Edit/View channels"
        Me.Commandchans.UseVisualStyleBackColor = False
        '
        'Combochincen
        '
        Me.Combochincen.BackColor = System.Drawing.SystemColors.Window
        Me.Combochincen.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combochincen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combochincen.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combochincen.Location = New System.Drawing.Point(8, 88)
        Me.Combochincen.Name = "Combochincen"
        Me.Combochincen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combochincen.Size = New System.Drawing.Size(129, 21)
        Me.Combochincen.TabIndex = 26
        '
        'Texttxsttf
        '
        Me.Texttxsttf.AcceptsReturn = True
        Me.Texttxsttf.BackColor = System.Drawing.SystemColors.Window
        Me.Texttxsttf.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Texttxsttf.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Texttxsttf.Location = New System.Drawing.Point(160, 136)
        Me.Texttxsttf.MaxLength = 0
        Me.Texttxsttf.Name = "Texttxsttf"
        Me.Texttxsttf.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Texttxsttf.Size = New System.Drawing.Size(129, 20)
        Me.Texttxsttf.TabIndex = 24
        Me.Texttxsttf.Text = "Text4"
        '
        'Textrxsttf
        '
        Me.Textrxsttf.AcceptsReturn = True
        Me.Textrxsttf.BackColor = System.Drawing.SystemColors.Window
        Me.Textrxsttf.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Textrxsttf.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Textrxsttf.Location = New System.Drawing.Point(8, 136)
        Me.Textrxsttf.MaxLength = 0
        Me.Textrxsttf.Name = "Textrxsttf"
        Me.Textrxsttf.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Textrxsttf.Size = New System.Drawing.Size(129, 20)
        Me.Textrxsttf.TabIndex = 22
        Me.Textrxsttf.Text = "Text3"
        '
        'Labelcsovr
        '
        Me.Labelcsovr.BackColor = System.Drawing.SystemColors.Control
        Me.Labelcsovr.Cursor = System.Windows.Forms.Cursors.Default
        Me.Labelcsovr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Labelcsovr.Location = New System.Drawing.Point(8, 181)
        Me.Labelcsovr.Name = "Labelcsovr"
        Me.Labelcsovr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Labelcsovr.Size = New System.Drawing.Size(97, 41)
        Me.Labelcsovr.TabIndex = 35
        Me.Labelcsovr.Text = "Channel switch override setting"
        '
        'titletopchan
        '
        Me.titletopchan.BackColor = System.Drawing.SystemColors.Control
        Me.titletopchan.Cursor = System.Windows.Forms.Cursors.Default
        Me.titletopchan.ForeColor = System.Drawing.SystemColors.ControlText
        Me.titletopchan.Location = New System.Drawing.Point(160, 24)
        Me.titletopchan.Name = "titletopchan"
        Me.titletopchan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.titletopchan.Size = New System.Drawing.Size(57, 17)
        Me.titletopchan.TabIndex = 34
        Me.titletopchan.Text = "Channels"
        '
        'LabelFRange
        '
        Me.LabelFRange.BackColor = System.Drawing.SystemColors.Control
        Me.LabelFRange.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelFRange.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelFRange.Location = New System.Drawing.Point(8, 24)
        Me.LabelFRange.Name = "LabelFRange"
        Me.LabelFRange.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelFRange.Size = New System.Drawing.Size(129, 17)
        Me.LabelFRange.TabIndex = 30
        Me.LabelFRange.Text = "Frequency Range"
        '
        'titlechanspac
        '
        Me.titlechanspac.BackColor = System.Drawing.SystemColors.Control
        Me.titlechanspac.Cursor = System.Windows.Forms.Cursors.Default
        Me.titlechanspac.ForeColor = System.Drawing.SystemColors.ControlText
        Me.titlechanspac.Location = New System.Drawing.Point(232, 13)
        Me.titlechanspac.Name = "titlechanspac"
        Me.titlechanspac.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.titlechanspac.Size = New System.Drawing.Size(81, 28)
        Me.titlechanspac.TabIndex = 28
        Me.titlechanspac.Text = "Channel Increment"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(8, 72)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(97, 17)
        Me.Label9.TabIndex = 27
        Me.Label9.Text = "Selection mode"
        '
        'Labeltxsttf
        '
        Me.Labeltxsttf.BackColor = System.Drawing.SystemColors.Control
        Me.Labeltxsttf.Cursor = System.Windows.Forms.Cursors.Default
        Me.Labeltxsttf.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Labeltxsttf.Location = New System.Drawing.Point(160, 120)
        Me.Labeltxsttf.Name = "Labeltxsttf"
        Me.Labeltxsttf.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Labeltxsttf.Size = New System.Drawing.Size(142, 17)
        Me.Labeltxsttf.TabIndex = 25
        Me.Labeltxsttf.Text = "TX Start Frequency (MHz)"
        '
        'LabelRXSttF
        '
        Me.LabelRXSttF.BackColor = System.Drawing.SystemColors.Control
        Me.LabelRXSttF.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelRXSttF.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelRXSttF.Location = New System.Drawing.Point(8, 120)
        Me.LabelRXSttF.Name = "LabelRXSttF"
        Me.LabelRXSttF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelRXSttF.Size = New System.Drawing.Size(137, 17)
        Me.LabelRXSttF.TabIndex = 23
        Me.LabelRXSttF.Text = "RX Start Frequency (MHz)"
        '
        'Labelsemidup
        '
        Me.Labelsemidup.BackColor = System.Drawing.SystemColors.Control
        Me.Labelsemidup.Cursor = System.Windows.Forms.Cursors.Default
        Me.Labelsemidup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Labelsemidup.Location = New System.Drawing.Point(160, 72)
        Me.Labelsemidup.Name = "Labelsemidup"
        Me.Labelsemidup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Labelsemidup.Size = New System.Drawing.Size(81, 17)
        Me.Labelsemidup.TabIndex = 21
        Me.Labelsemidup.Text = "Radio mode"
        '
        'Framepsave
        '
        Me.Framepsave.BackColor = System.Drawing.SystemColors.Control
        Me.Framepsave.Controls.Add(Me.Labelpsav)
        Me.Framepsave.Controls.Add(Me.Combopsvres)
        Me.Framepsave.Controls.Add(Me.Combopsvoff)
        Me.Framepsave.Controls.Add(Me.Combopsvon)
        Me.Framepsave.Controls.Add(Me.Checktxsden)
        Me.Framepsave.Controls.Add(Me.Checkdtrsden)
        Me.Framepsave.Controls.Add(Me.Checkpsave)
        Me.Framepsave.Controls.Add(Me.Label5)
        Me.Framepsave.Controls.Add(Me.Label4)
        Me.Framepsave.Controls.Add(Me.Label3)
        Me.Framepsave.Controls.Add(Me.ShapeContainer2)
        Me.Framepsave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Framepsave.Location = New System.Drawing.Point(8, 176)
        Me.Framepsave.Name = "Framepsave"
        Me.Framepsave.Padding = New System.Windows.Forms.Padding(0)
        Me.Framepsave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Framepsave.Size = New System.Drawing.Size(187, 193)
        Me.Framepsave.TabIndex = 9
        Me.Framepsave.TabStop = False
        Me.Framepsave.Text = "Power Saving"
        '
        'Labelpsav
        '
        Me.Labelpsav.BackColor = System.Drawing.SystemColors.Control
        Me.Labelpsav.Cursor = System.Windows.Forms.Cursors.Default
        Me.Labelpsav.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Labelpsav.Location = New System.Drawing.Point(8, 73)
        Me.Labelpsav.Name = "Labelpsav"
        Me.Labelpsav.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Labelpsav.Size = New System.Drawing.Size(161, 41)
        Me.Labelpsav.TabIndex = 49
        Me.Labelpsav.Text = "Save off and resume times are fixed if internal modem selected unless protocol is" & _
            " set to none."
        '
        'Combopsvres
        '
        Me.Combopsvres.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combopsvres.FormattingEnabled = True
        Me.Combopsvres.Location = New System.Drawing.Point(8, 93)
        Me.Combopsvres.Name = "Combopsvres"
        Me.Combopsvres.Size = New System.Drawing.Size(58, 21)
        Me.Combopsvres.TabIndex = 61
        '
        'Combopsvoff
        '
        Me.Combopsvoff.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combopsvoff.FormattingEnabled = True
        Me.Combopsvoff.Location = New System.Drawing.Point(8, 68)
        Me.Combopsvoff.Name = "Combopsvoff"
        Me.Combopsvoff.Size = New System.Drawing.Size(58, 21)
        Me.Combopsvoff.TabIndex = 60
        '
        'Combopsvon
        '
        Me.Combopsvon.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combopsvon.FormattingEnabled = True
        Me.Combopsvon.Location = New System.Drawing.Point(8, 43)
        Me.Combopsvon.Name = "Combopsvon"
        Me.Combopsvon.Size = New System.Drawing.Size(58, 21)
        Me.Combopsvon.TabIndex = 59
        '
        'Checktxsden
        '
        Me.Checktxsden.BackColor = System.Drawing.SystemColors.Control
        Me.Checktxsden.Cursor = System.Windows.Forms.Cursors.Default
        Me.Checktxsden.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Checktxsden.Location = New System.Drawing.Point(8, 160)
        Me.Checktxsden.Name = "Checktxsden"
        Me.Checktxsden.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Checktxsden.Size = New System.Drawing.Size(161, 18)
        Me.Checktxsden.TabIndex = 19
        Me.Checktxsden.Text = "Transmitter power save enable"
        Me.Checktxsden.UseVisualStyleBackColor = False
        '
        'Checkdtrsden
        '
        Me.Checkdtrsden.BackColor = System.Drawing.SystemColors.Control
        Me.Checkdtrsden.Cursor = System.Windows.Forms.Cursors.Default
        Me.Checkdtrsden.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Checkdtrsden.Location = New System.Drawing.Point(8, 136)
        Me.Checkdtrsden.Name = "Checkdtrsden"
        Me.Checkdtrsden.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Checkdtrsden.Size = New System.Drawing.Size(153, 17)
        Me.Checkdtrsden.TabIndex = 18
        Me.Checkdtrsden.Text = "Power off if DTR inactive"
        Me.Checkdtrsden.UseVisualStyleBackColor = False
        '
        'Checkpsave
        '
        Me.Checkpsave.BackColor = System.Drawing.SystemColors.Control
        Me.Checkpsave.Cursor = System.Windows.Forms.Cursors.Default
        Me.Checkpsave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Checkpsave.Location = New System.Drawing.Point(8, 19)
        Me.Checkpsave.Name = "Checkpsave"
        Me.Checkpsave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Checkpsave.Size = New System.Drawing.Size(153, 21)
        Me.Checkpsave.TabIndex = 10
        Me.Checkpsave.Text = "Auto power save enabled"
        Me.Checkpsave.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(72, 96)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(106, 17)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Save resume (sec)"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(72, 71)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(106, 17)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Save off time (ms)"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(72, 46)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(106, 17)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Save on time (sec)"
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(377, 32)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(89, 17)
        Me.Label15.TabIndex = 33
        Me.Label15.Text = "Label15"
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(377, 32)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(89, 17)
        Me.Label14.TabIndex = 32
        Me.Label14.Text = "Label14"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(377, 32)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(97, 17)
        Me.Label13.TabIndex = 31
        Me.Label13.Text = "Label13"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(209, 32)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(129, 17)
        Me.Label11.TabIndex = 29
        Me.Label11.Text = "Label11"
        '
        'CheckTxUnMut
        '
        Me.CheckTxUnMut.BackColor = System.Drawing.SystemColors.Control
        Me.CheckTxUnMut.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckTxUnMut.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckTxUnMut.Location = New System.Drawing.Point(8, 37)
        Me.CheckTxUnMut.Name = "CheckTxUnMut"
        Me.CheckTxUnMut.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckTxUnMut.Size = New System.Drawing.Size(140, 21)
        Me.CheckTxUnMut.TabIndex = 46
        Me.CheckTxUnMut.Text = "Mute if transmitter off"
        Me.CheckTxUnMut.UseVisualStyleBackColor = False
        '
        'Maincfg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(526, 375)
        Me.ControlBox = False
        Me.Controls.Add(Me.CmndCANCEL)
        Me.Controls.Add(Me.Frameaudio)
        Me.Controls.Add(Me.lcktframe)
        Me.Controls.Add(Me.Comboopmode)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.CmndOK)
        Me.Controls.Add(Me.Frametxpow)
        Me.Controls.Add(Me.Frame7)
        Me.Controls.Add(Me.Framepsave)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label11)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 23)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Maincfg"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "WinA4P - Main Configuration Edit"
        Me.Frameaudio.ResumeLayout(False)
        Me.lcktframe.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frametxpow.ResumeLayout(False)
        Me.Frame7.ResumeLayout(False)
        Me.Frame7.PerformLayout()
        Me.Framepsave.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Combopsvon As System.Windows.Forms.ComboBox
    Friend WithEvents Combopsvoff As System.Windows.Forms.ComboBox
    Friend WithEvents Combopsvres As System.Windows.Forms.ComboBox
    Friend WithEvents Combolcktim As System.Windows.Forms.ComboBox
    Public WithEvents CheckTxUnMut As System.Windows.Forms.CheckBox
#End Region 
End Class
