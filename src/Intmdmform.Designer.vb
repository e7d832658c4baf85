<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Intmdmform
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
    Public WithEvents Comboifhdp As System.Windows.Forms.ComboBox
    Public WithEvents Comboiftyp As System.Windows.Forms.ComboBox
    Public WithEvents frmif As System.Windows.Forms.GroupBox
    Public WithEvents Commandcancel As System.Windows.Forms.Button
    Public WithEvents Commandok As System.Windows.Forms.Button
    Public WithEvents Combodcdop As System.Windows.Forms.ComboBox
    Public WithEvents Combosstop As System.Windows.Forms.ComboBox
    Public WithEvents Combosparity As System.Windows.Forms.ComboBox
    Public WithEvents Combosbits As System.Windows.Forms.ComboBox
    Public WithEvents Combosbaud As System.Windows.Forms.ComboBox
    Public WithEvents Label22 As System.Windows.Forms.Label
    Public WithEvents Label21 As System.Windows.Forms.Label
    Public WithEvents Label20 As System.Windows.Forms.Label
    Public WithEvents Label19 As System.Windows.Forms.Label
    Public WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents Combolod As System.Windows.Forms.ComboBox
    Public WithEvents Combolid As System.Windows.Forms.ComboBox
    Public WithEvents Combosync As System.Windows.Forms.ComboBox
    Public WithEvents Combotoneset As System.Windows.Forms.ComboBox
    Public WithEvents Combofstop As System.Windows.Forms.ComboBox
    Public WithEvents Combofparity As System.Windows.Forms.ComboBox
    Public WithEvents Combofbits As System.Windows.Forms.ComboBox
    Public WithEvents Combofbaud As System.Windows.Forms.ComboBox
    Public WithEvents Line2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Public WithEvents Labellod As System.Windows.Forms.Label
    Public WithEvents Labellid As System.Windows.Forms.Label
    Public WithEvents Labelsync As System.Windows.Forms.Label
    Public WithEvents Labeltoneset As System.Windows.Forms.Label
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Labelfbits As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents Checkrts As System.Windows.Forms.CheckBox
    Public WithEvents Commandruted As System.Windows.Forms.Button
    Public WithEvents Checkruttab As System.Windows.Forms.CheckBox
    Public WithEvents Checkautocon As System.Windows.Forms.CheckBox
    Public WithEvents Comboinactiv As System.Windows.Forms.ComboBox
    Public WithEvents Combomaxpsave As System.Windows.Forms.ComboBox
    Public WithEvents Combominpsave As System.Windows.Forms.ComboBox
    Public WithEvents Comboescguard As System.Windows.Forms.ComboBox
    Public WithEvents Comboescchar As System.Windows.Forms.ComboBox
    Public WithEvents Comboautans As System.Windows.Forms.ComboBox
    Public WithEvents Comboaddr As System.Windows.Forms.ComboBox
    Public WithEvents Textnetid As System.Windows.Forms.TextBox
    Public WithEvents Checkfec As System.Windows.Forms.CheckBox
    Public WithEvents Checkecen As System.Windows.Forms.CheckBox
    Public WithEvents Comboprotocol As System.Windows.Forms.ComboBox
    Public WithEvents Line1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Public WithEvents Labelinactiv As System.Windows.Forms.Label
    Public WithEvents Labelmaxpsave As System.Windows.Forms.Label
    Public WithEvents Labelminpsave As System.Windows.Forms.Label
    Public WithEvents Labelescguard As System.Windows.Forms.Label
    Public WithEvents Labelescchar As System.Windows.Forms.Label
    Public WithEvents Labelautans As System.Windows.Forms.Label
    Public WithEvents Labeladdr As System.Windows.Forms.Label
    Public WithEvents Labelnetid As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Frameprtcl As System.Windows.Forms.GroupBox
    Public WithEvents ShapeContainer2 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Public WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Intmdmform))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ShapeContainer2 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.Line1 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.Line2 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.frmif = New System.Windows.Forms.GroupBox
        Me.Comboifhdp = New System.Windows.Forms.ComboBox
        Me.Comboiftyp = New System.Windows.Forms.ComboBox
        Me.Commandcancel = New System.Windows.Forms.Button
        Me.Commandok = New System.Windows.Forms.Button
        Me.Frame3 = New System.Windows.Forms.GroupBox
        Me.Combodcdop = New System.Windows.Forms.ComboBox
        Me.Combosstop = New System.Windows.Forms.ComboBox
        Me.Combosparity = New System.Windows.Forms.ComboBox
        Me.Combosbits = New System.Windows.Forms.ComboBox
        Me.Combosbaud = New System.Windows.Forms.ComboBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.Combolod = New System.Windows.Forms.ComboBox
        Me.Combolid = New System.Windows.Forms.ComboBox
        Me.Combosync = New System.Windows.Forms.ComboBox
        Me.Combotoneset = New System.Windows.Forms.ComboBox
        Me.Combofstop = New System.Windows.Forms.ComboBox
        Me.Combofparity = New System.Windows.Forms.ComboBox
        Me.Combofbits = New System.Windows.Forms.ComboBox
        Me.Combofbaud = New System.Windows.Forms.ComboBox
        Me.Labellod = New System.Windows.Forms.Label
        Me.Labellid = New System.Windows.Forms.Label
        Me.Labelsync = New System.Windows.Forms.Label
        Me.Labeltoneset = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Labelfbits = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Frameprtcl = New System.Windows.Forms.GroupBox
        Me.CheckATPMS = New System.Windows.Forms.CheckBox
        Me.Checkrts = New System.Windows.Forms.CheckBox
        Me.Commandruted = New System.Windows.Forms.Button
        Me.Checkruttab = New System.Windows.Forms.CheckBox
        Me.Checkautocon = New System.Windows.Forms.CheckBox
        Me.Comboinactiv = New System.Windows.Forms.ComboBox
        Me.Combomaxpsave = New System.Windows.Forms.ComboBox
        Me.Combominpsave = New System.Windows.Forms.ComboBox
        Me.Comboescguard = New System.Windows.Forms.ComboBox
        Me.Comboescchar = New System.Windows.Forms.ComboBox
        Me.Comboautans = New System.Windows.Forms.ComboBox
        Me.Comboaddr = New System.Windows.Forms.ComboBox
        Me.Textnetid = New System.Windows.Forms.TextBox
        Me.Checkfec = New System.Windows.Forms.CheckBox
        Me.Checkecen = New System.Windows.Forms.CheckBox
        Me.Comboprotocol = New System.Windows.Forms.ComboBox
        Me.Labelinactiv = New System.Windows.Forms.Label
        Me.Labelmaxpsave = New System.Windows.Forms.Label
        Me.Labelminpsave = New System.Windows.Forms.Label
        Me.Labelescguard = New System.Windows.Forms.Label
        Me.Labelescchar = New System.Windows.Forms.Label
        Me.Labelautans = New System.Windows.Forms.Label
        Me.Labeladdr = New System.Windows.Forms.Label
        Me.Labelnetid = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.CheckTPrg = New System.Windows.Forms.CheckBox
        Me.frmif.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frameprtcl.SuspendLayout()
        Me.SuspendLayout()
        'ShapeContainer2
        Me.ShapeContainer2.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer2.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer2.Name = "ShapeContainer2"
        Me.ShapeContainer2.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.Line1})
        Me.ShapeContainer2.Size = New System.Drawing.Size(321, 288)
        Me.ShapeContainer2.TabIndex = 55
        Me.ShapeContainer2.TabStop = False
        'Line1
        Me.Line1.BorderColor = System.Drawing.SystemColors.WindowText
        Me.Line1.Name = "Line1"
        Me.Line1.X1 = 7
        Me.Line1.X2 = 311
        Me.Line1.Y1 = 129
        Me.Line1.Y2 = 129
        'ShapeContainer1
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.Line2})
        Me.ShapeContainer1.Size = New System.Drawing.Size(265, 164)
        Me.ShapeContainer1.TabIndex = 40
        Me.ShapeContainer1.TabStop = False
        'Line2
        Me.Line2.BorderColor = System.Drawing.SystemColors.WindowText
        Me.Line2.Name = "Line2"
        Me.Line2.X1 = 8
        Me.Line2.X2 = 256
        Me.Line2.Y1 = 75
        Me.Line2.Y2 = 75
        'frmif
        Me.frmif.BackColor = System.Drawing.SystemColors.Control
        Me.frmif.Controls.Add(Me.Comboifhdp)
        Me.frmif.Controls.Add(Me.Comboiftyp)
        Me.frmif.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmif.Location = New System.Drawing.Point(280, 315)
        Me.frmif.Name = "frmif"
        Me.frmif.Padding = New System.Windows.Forms.Padding(0)
        Me.frmif.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmif.Size = New System.Drawing.Size(201, 49)
        Me.frmif.TabIndex = 55
        Me.frmif.TabStop = False
        Me.frmif.Text = "Interface"
        'Comboifhdp
        Me.Comboifhdp.BackColor = System.Drawing.SystemColors.Window
        Me.Comboifhdp.Cursor = System.Windows.Forms.Cursors.Default
        Me.Comboifhdp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Comboifhdp.Location = New System.Drawing.Point(104, 16)
        Me.Comboifhdp.Name = "Comboifhdp"
        Me.Comboifhdp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Comboifhdp.Size = New System.Drawing.Size(89, 21)
        Me.Comboifhdp.TabIndex = 57
        Me.Comboifhdp.Text = "Combo2"
        'Comboiftyp
        Me.Comboiftyp.BackColor = System.Drawing.SystemColors.Window
        Me.Comboiftyp.Cursor = System.Windows.Forms.Cursors.Default
        Me.Comboiftyp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Comboiftyp.Location = New System.Drawing.Point(8, 16)
        Me.Comboiftyp.Name = "Comboiftyp"
        Me.Comboiftyp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Comboiftyp.Size = New System.Drawing.Size(89, 21)
        Me.Comboiftyp.TabIndex = 56
        Me.Comboiftyp.Text = "Combo1"
        'Commandcancel
        Me.Commandcancel.BackColor = System.Drawing.SystemColors.Control
        Me.Commandcancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.Commandcancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Commandcancel.Location = New System.Drawing.Point(496, 331)
        Me.Commandcancel.Name = "Commandcancel"
        Me.Commandcancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Commandcancel.Size = New System.Drawing.Size(49, 25)
        Me.Commandcancel.TabIndex = 52
        Me.Commandcancel.Text = "Cancel"
        Me.Commandcancel.UseVisualStyleBackColor = False
        'Commandok
        Me.Commandok.BackColor = System.Drawing.SystemColors.Control
        Me.Commandok.Cursor = System.Windows.Forms.Cursors.Default
        Me.Commandok.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Commandok.Location = New System.Drawing.Point(552, 331)
        Me.Commandok.Name = "Commandok"
        Me.Commandok.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Commandok.Size = New System.Drawing.Size(49, 25)
        Me.Commandok.TabIndex = 51
        Me.Commandok.Text = "OK"
        Me.Commandok.UseVisualStyleBackColor = False
        'Frame3
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.Combodcdop)
        Me.Frame3.Controls.Add(Me.Combosstop)
        Me.Frame3.Controls.Add(Me.Combosparity)
        Me.Frame3.Controls.Add(Me.Combosbits)
        Me.Frame3.Controls.Add(Me.Combosbaud)
        Me.Frame3.Controls.Add(Me.Label22)
        Me.Frame3.Controls.Add(Me.Label21)
        Me.Frame3.Controls.Add(Me.Label20)
        Me.Frame3.Controls.Add(Me.Label19)
        Me.Frame3.Controls.Add(Me.Label18)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(8, 192)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(265, 145)
        Me.Frame3.TabIndex = 40
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Serial port settings"
        'Combodcdop
        Me.Combodcdop.BackColor = System.Drawing.SystemColors.Window
        Me.Combodcdop.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combodcdop.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combodcdop.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combodcdop.Location = New System.Drawing.Point(74, 88)
        Me.Combodcdop.Name = "Combodcdop"
        Me.Combodcdop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combodcdop.Size = New System.Drawing.Size(183, 21)
        Me.Combodcdop.TabIndex = 50
        'Combosstop
        Me.Combosstop.BackColor = System.Drawing.SystemColors.Window
        Me.Combosstop.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combosstop.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combosstop.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combosstop.Location = New System.Drawing.Point(200, 56)
        Me.Combosstop.Name = "Combosstop"
        Me.Combosstop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combosstop.Size = New System.Drawing.Size(57, 21)
        Me.Combosstop.TabIndex = 48
        'Combosparity
        Me.Combosparity.BackColor = System.Drawing.SystemColors.Window
        Me.Combosparity.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combosparity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combosparity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combosparity.Location = New System.Drawing.Point(200, 24)
        Me.Combosparity.Name = "Combosparity"
        Me.Combosparity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combosparity.Size = New System.Drawing.Size(57, 21)
        Me.Combosparity.TabIndex = 46
        'Combosbits
        Me.Combosbits.BackColor = System.Drawing.SystemColors.Window
        Me.Combosbits.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combosbits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combosbits.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combosbits.Location = New System.Drawing.Point(74, 56)
        Me.Combosbits.Name = "Combosbits"
        Me.Combosbits.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combosbits.Size = New System.Drawing.Size(57, 21)
        Me.Combosbits.TabIndex = 44
        'Combosbaud
        Me.Combosbaud.BackColor = System.Drawing.SystemColors.Window
        Me.Combosbaud.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combosbaud.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combosbaud.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combosbaud.Location = New System.Drawing.Point(74, 24)
        Me.Combosbaud.Name = "Combosbaud"
        Me.Combosbaud.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combosbaud.Size = New System.Drawing.Size(57, 21)
        Me.Combosbaud.TabIndex = 42
        'Label22
        Me.Label22.BackColor = System.Drawing.SystemColors.Control
        Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(6, 87)
        Me.Label22.Name = "Label22"
        Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label22.Size = New System.Drawing.Size(62, 34)
        Me.Label22.TabIndex = 49
        Me.Label22.Text = "DCD operation"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.TopRight
        'Label21
        Me.Label21.BackColor = System.Drawing.SystemColors.Control
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(145, 59)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(49, 17)
        Me.Label21.TabIndex = 47
        Me.Label21.Text = "Stop bits"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.TopRight
        'Label20
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(145, 27)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(49, 17)
        Me.Label20.TabIndex = 45
        Me.Label20.Text = "Parity"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.TopRight
        'Label19
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(8, 54)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(60, 33)
        Me.Label19.TabIndex = 43
        Me.Label19.Text = "Bits per character"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.TopRight
        'Label18
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(19, 27)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(49, 17)
        Me.Label18.TabIndex = 41
        Me.Label18.Text = "Baud rate"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopRight
        'Frame2
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.Combolod)
        Me.Frame2.Controls.Add(Me.Combolid)
        Me.Frame2.Controls.Add(Me.Combosync)
        Me.Frame2.Controls.Add(Me.Combotoneset)
        Me.Frame2.Controls.Add(Me.Combofstop)
        Me.Frame2.Controls.Add(Me.Combofparity)
        Me.Frame2.Controls.Add(Me.Combofbits)
        Me.Frame2.Controls.Add(Me.Combofbaud)
        Me.Frame2.Controls.Add(Me.Labellod)
        Me.Frame2.Controls.Add(Me.Labellid)
        Me.Frame2.Controls.Add(Me.Labelsync)
        Me.Frame2.Controls.Add(Me.Labeltoneset)
        Me.Frame2.Controls.Add(Me.Label13)
        Me.Frame2.Controls.Add(Me.Label12)
        Me.Frame2.Controls.Add(Me.Labelfbits)
        Me.Frame2.Controls.Add(Me.Label10)
        Me.Frame2.Controls.Add(Me.ShapeContainer1)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(8, 8)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(265, 177)
        Me.Frame2.TabIndex = 23
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Radio signal modulation"
        'Combolod
        Me.Combolod.BackColor = System.Drawing.SystemColors.Window
        Me.Combolod.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combolod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combolod.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combolod.Location = New System.Drawing.Point(208, 136)
        Me.Combolod.Name = "Combolod"
        Me.Combolod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combolod.Size = New System.Drawing.Size(49, 21)
        Me.Combolod.TabIndex = 39
        'Combolid
        Me.Combolid.BackColor = System.Drawing.SystemColors.Window
        Me.Combolid.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combolid.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combolid.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combolid.Location = New System.Drawing.Point(208, 104)
        Me.Combolid.Name = "Combolid"
        Me.Combolid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combolid.Size = New System.Drawing.Size(49, 21)
        Me.Combolid.TabIndex = 37
        'Combosync
        Me.Combosync.BackColor = System.Drawing.SystemColors.Window
        Me.Combosync.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combosync.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combosync.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combosync.Location = New System.Drawing.Point(49, 136)
        Me.Combosync.Name = "Combosync"
        Me.Combosync.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combosync.Size = New System.Drawing.Size(93, 21)
        Me.Combosync.TabIndex = 35
        'Combotoneset
        Me.Combotoneset.BackColor = System.Drawing.SystemColors.Window
        Me.Combotoneset.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combotoneset.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combotoneset.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combotoneset.Location = New System.Drawing.Point(49, 104)
        Me.Combotoneset.Name = "Combotoneset"
        Me.Combotoneset.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combotoneset.Size = New System.Drawing.Size(93, 21)
        Me.Combotoneset.TabIndex = 33
        'Combofstop
        Me.Combofstop.BackColor = System.Drawing.SystemColors.Window
        Me.Combofstop.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combofstop.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combofstop.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combofstop.Location = New System.Drawing.Point(200, 56)
        Me.Combofstop.Name = "Combofstop"
        Me.Combofstop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combofstop.Size = New System.Drawing.Size(57, 21)
        Me.Combofstop.TabIndex = 31
        'Combofparity
        Me.Combofparity.BackColor = System.Drawing.SystemColors.Window
        Me.Combofparity.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combofparity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combofparity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combofparity.Location = New System.Drawing.Point(200, 24)
        Me.Combofparity.Name = "Combofparity"
        Me.Combofparity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combofparity.Size = New System.Drawing.Size(57, 21)
        Me.Combofparity.TabIndex = 29
        'Combofbits
        Me.Combofbits.BackColor = System.Drawing.SystemColors.Window
        Me.Combofbits.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combofbits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combofbits.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combofbits.Location = New System.Drawing.Point(74, 56)
        Me.Combofbits.Name = "Combofbits"
        Me.Combofbits.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combofbits.Size = New System.Drawing.Size(56, 21)
        Me.Combofbits.TabIndex = 27
        'Combofbaud
        Me.Combofbaud.BackColor = System.Drawing.SystemColors.Window
        Me.Combofbaud.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combofbaud.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combofbaud.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combofbaud.Location = New System.Drawing.Point(73, 24)
        Me.Combofbaud.Name = "Combofbaud"
        Me.Combofbaud.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combofbaud.Size = New System.Drawing.Size(57, 21)
        Me.Combofbaud.TabIndex = 25
        'Labellod
        Me.Labellod.BackColor = System.Drawing.SystemColors.Control
        Me.Labellod.Cursor = System.Windows.Forms.Cursors.Default
        Me.Labellod.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Labellod.Location = New System.Drawing.Point(145, 136)
        Me.Labellod.Name = "Labellod"
        Me.Labellod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Labellod.Size = New System.Drawing.Size(56, 33)
        Me.Labellod.TabIndex = 38
        Me.Labellod.Text = "Lead out delay (ms)"
        Me.Labellod.TextAlign = System.Drawing.ContentAlignment.TopRight
        'Labellid
        Me.Labellid.BackColor = System.Drawing.SystemColors.Control
        Me.Labellid.Cursor = System.Windows.Forms.Cursors.Default
        Me.Labellid.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Labellid.Location = New System.Drawing.Point(145, 104)
        Me.Labellid.Name = "Labellid"
        Me.Labellid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Labellid.Size = New System.Drawing.Size(56, 33)
        Me.Labellid.TabIndex = 36
        Me.Labellid.Text = "Lead in delay (ms)"
        Me.Labellid.TextAlign = System.Drawing.ContentAlignment.TopRight
        'Labelsync
        Me.Labelsync.BackColor = System.Drawing.SystemColors.Control
        Me.Labelsync.Cursor = System.Windows.Forms.Cursors.Default
        Me.Labelsync.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Labelsync.Location = New System.Drawing.Point(8, 136)
        Me.Labelsync.Name = "Labelsync"
        Me.Labelsync.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Labelsync.Size = New System.Drawing.Size(38, 17)
        Me.Labelsync.TabIndex = 34
        Me.Labelsync.Text = "Timing"
        Me.Labelsync.TextAlign = System.Drawing.ContentAlignment.TopRight
        'Labeltoneset
        Me.Labeltoneset.BackColor = System.Drawing.SystemColors.Control
        Me.Labeltoneset.Cursor = System.Windows.Forms.Cursors.Default
        Me.Labeltoneset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Labeltoneset.Location = New System.Drawing.Point(8, 104)
        Me.Labeltoneset.Name = "Labeltoneset"
        Me.Labeltoneset.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Labeltoneset.Size = New System.Drawing.Size(35, 29)
        Me.Labeltoneset.TabIndex = 32
        Me.Labeltoneset.Text = "Tone set"
        Me.Labeltoneset.TextAlign = System.Drawing.ContentAlignment.TopRight
        'Label13
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(129, 59)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(65, 17)
        Me.Label13.TabIndex = 30
        Me.Label13.Text = "Stop bits"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
        'Label12
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(129, 27)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(65, 17)
        Me.Label12.TabIndex = 28
        Me.Label12.Text = "Parity"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        'Labelfbits
        Me.Labelfbits.BackColor = System.Drawing.SystemColors.Control
        Me.Labelfbits.Cursor = System.Windows.Forms.Cursors.Default
        Me.Labelfbits.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Labelfbits.Location = New System.Drawing.Point(8, 49)
        Me.Labelfbits.Name = "Labelfbits"
        Me.Labelfbits.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Labelfbits.Size = New System.Drawing.Size(60, 33)
        Me.Labelfbits.TabIndex = 26
        Me.Labelfbits.Text = "Bits per character"
        Me.Labelfbits.TextAlign = System.Drawing.ContentAlignment.TopRight
        'Label10
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(8, 27)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(60, 17)
        Me.Label10.TabIndex = 24
        Me.Label10.Text = "Baud rate"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        'Frameprtcl
        Me.Frameprtcl.BackColor = System.Drawing.SystemColors.Control
        Me.Frameprtcl.Controls.Add(Me.CheckTPrg)
        Me.Frameprtcl.Controls.Add(Me.CheckATPMS)
        Me.Frameprtcl.Controls.Add(Me.Checkrts)
        Me.Frameprtcl.Controls.Add(Me.Commandruted)
        Me.Frameprtcl.Controls.Add(Me.Checkruttab)
        Me.Frameprtcl.Controls.Add(Me.Checkautocon)
        Me.Frameprtcl.Controls.Add(Me.Comboinactiv)
        Me.Frameprtcl.Controls.Add(Me.Combomaxpsave)
        Me.Frameprtcl.Controls.Add(Me.Combominpsave)
        Me.Frameprtcl.Controls.Add(Me.Comboescguard)
        Me.Frameprtcl.Controls.Add(Me.Comboescchar)
        Me.Frameprtcl.Controls.Add(Me.Comboautans)
        Me.Frameprtcl.Controls.Add(Me.Comboaddr)
        Me.Frameprtcl.Controls.Add(Me.Textnetid)
        Me.Frameprtcl.Controls.Add(Me.Checkfec)
        Me.Frameprtcl.Controls.Add(Me.Checkecen)
        Me.Frameprtcl.Controls.Add(Me.Comboprotocol)
        Me.Frameprtcl.Controls.Add(Me.Labelinactiv)
        Me.Frameprtcl.Controls.Add(Me.Labelmaxpsave)
        Me.Frameprtcl.Controls.Add(Me.Labelminpsave)
        Me.Frameprtcl.Controls.Add(Me.Labelescguard)
        Me.Frameprtcl.Controls.Add(Me.Labelescchar)
        Me.Frameprtcl.Controls.Add(Me.Labelautans)
        Me.Frameprtcl.Controls.Add(Me.Labeladdr)
        Me.Frameprtcl.Controls.Add(Me.Labelnetid)
        Me.Frameprtcl.Controls.Add(Me.Label1)
        Me.Frameprtcl.Controls.Add(Me.ShapeContainer2)
        Me.Frameprtcl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frameprtcl.Location = New System.Drawing.Point(280, 8)
        Me.Frameprtcl.Name = "Frameprtcl"
        Me.Frameprtcl.Padding = New System.Windows.Forms.Padding(0)
        Me.Frameprtcl.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frameprtcl.Size = New System.Drawing.Size(321, 301)
        Me.Frameprtcl.TabIndex = 0
        Me.Frameprtcl.TabStop = False
        Me.Frameprtcl.Text = "Protocol Settings"
        'CheckATPMS
        Me.CheckATPMS.BackColor = System.Drawing.SystemColors.Control
        Me.CheckATPMS.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckATPMS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckATPMS.Location = New System.Drawing.Point(8, 117)
        Me.CheckATPMS.Name = "CheckATPMS"
        Me.CheckATPMS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckATPMS.Size = New System.Drawing.Size(137, 17)
        Me.CheckATPMS.TabIndex = 56
        Me.CheckATPMS.Text = "AT program mode"
        Me.CheckATPMS.UseVisualStyleBackColor = False
        'Checkrts
        Me.Checkrts.BackColor = System.Drawing.SystemColors.Control
        Me.Checkrts.Cursor = System.Windows.Forms.Cursors.Default
        Me.Checkrts.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Checkrts.Location = New System.Drawing.Point(8, 48)
        Me.Checkrts.Name = "Checkrts"
        Me.Checkrts.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Checkrts.Size = New System.Drawing.Size(137, 17)
        Me.Checkrts.TabIndex = 54
        Me.Checkrts.Text = "RTS/CTS Handshake"
        Me.Checkrts.UseVisualStyleBackColor = False
        'Commandruted
        Me.Commandruted.BackColor = System.Drawing.SystemColors.Control
        Me.Commandruted.Cursor = System.Windows.Forms.Cursors.Default
        Me.Commandruted.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Commandruted.Location = New System.Drawing.Point(176, 254)
        Me.Commandruted.Name = "Commandruted"
        Me.Commandruted.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Commandruted.Size = New System.Drawing.Size(121, 25)
        Me.Commandruted.TabIndex = 53
        Me.Commandruted.Text = "Edit Routing Table"
        Me.Commandruted.UseVisualStyleBackColor = False
        'Checkruttab
        Me.Checkruttab.BackColor = System.Drawing.SystemColors.Control
        Me.Checkruttab.Cursor = System.Windows.Forms.Cursors.Default
        Me.Checkruttab.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Checkruttab.Location = New System.Drawing.Point(8, 270)
        Me.Checkruttab.Name = "Checkruttab"
        Me.Checkruttab.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Checkruttab.Size = New System.Drawing.Size(137, 17)
        Me.Checkruttab.TabIndex = 22
        Me.Checkruttab.Text = "Routing table enable"
        Me.Checkruttab.UseVisualStyleBackColor = False
        'Checkautocon
        Me.Checkautocon.BackColor = System.Drawing.SystemColors.Control
        Me.Checkautocon.Cursor = System.Windows.Forms.Cursors.Default
        Me.Checkautocon.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Checkautocon.Location = New System.Drawing.Point(8, 246)
        Me.Checkautocon.Name = "Checkautocon"
        Me.Checkautocon.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Checkautocon.Size = New System.Drawing.Size(150, 18)
        Me.Checkautocon.TabIndex = 21
        Me.Checkautocon.Text = "AT Master auto connect"
        Me.Checkautocon.UseVisualStyleBackColor = False
        'Comboinactiv
        Me.Comboinactiv.BackColor = System.Drawing.SystemColors.Window
        Me.Comboinactiv.Cursor = System.Windows.Forms.Cursors.Default
        Me.Comboinactiv.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Comboinactiv.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Comboinactiv.Location = New System.Drawing.Point(256, 214)
        Me.Comboinactiv.Name = "Comboinactiv"
        Me.Comboinactiv.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Comboinactiv.Size = New System.Drawing.Size(57, 21)
        Me.Comboinactiv.TabIndex = 20
        'Combomaxpsave
        Me.Combomaxpsave.BackColor = System.Drawing.SystemColors.Window
        Me.Combomaxpsave.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combomaxpsave.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combomaxpsave.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combomaxpsave.Location = New System.Drawing.Point(256, 182)
        Me.Combomaxpsave.Name = "Combomaxpsave"
        Me.Combomaxpsave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combomaxpsave.Size = New System.Drawing.Size(57, 21)
        Me.Combomaxpsave.TabIndex = 18
        'Combominpsave
        Me.Combominpsave.BackColor = System.Drawing.SystemColors.Window
        Me.Combominpsave.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combominpsave.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combominpsave.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combominpsave.Location = New System.Drawing.Point(256, 150)
        Me.Combominpsave.Name = "Combominpsave"
        Me.Combominpsave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combominpsave.Size = New System.Drawing.Size(57, 21)
        Me.Combominpsave.TabIndex = 16
        'Comboescguard
        Me.Comboescguard.BackColor = System.Drawing.SystemColors.Window
        Me.Comboescguard.Cursor = System.Windows.Forms.Cursors.Default
        Me.Comboescguard.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Comboescguard.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Comboescguard.Location = New System.Drawing.Point(113, 214)
        Me.Comboescguard.Name = "Comboescguard"
        Me.Comboescguard.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Comboescguard.Size = New System.Drawing.Size(57, 21)
        Me.Comboescguard.TabIndex = 14
        'Comboescchar
        Me.Comboescchar.BackColor = System.Drawing.SystemColors.Window
        Me.Comboescchar.Cursor = System.Windows.Forms.Cursors.Default
        Me.Comboescchar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Comboescchar.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Comboescchar.Location = New System.Drawing.Point(113, 182)
        Me.Comboescchar.Name = "Comboescchar"
        Me.Comboescchar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Comboescchar.Size = New System.Drawing.Size(57, 21)
        Me.Comboescchar.TabIndex = 12
        'Comboautans
        Me.Comboautans.BackColor = System.Drawing.SystemColors.Window
        Me.Comboautans.Cursor = System.Windows.Forms.Cursors.Default
        Me.Comboautans.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Comboautans.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Comboautans.Location = New System.Drawing.Point(113, 150)
        Me.Comboautans.Name = "Comboautans"
        Me.Comboautans.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Comboautans.Size = New System.Drawing.Size(57, 21)
        Me.Comboautans.TabIndex = 10
        'Comboaddr
        Me.Comboaddr.BackColor = System.Drawing.SystemColors.Window
        Me.Comboaddr.Cursor = System.Windows.Forms.Cursors.Default
        Me.Comboaddr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Comboaddr.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Comboaddr.Location = New System.Drawing.Point(256, 88)
        Me.Comboaddr.Name = "Comboaddr"
        Me.Comboaddr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Comboaddr.Size = New System.Drawing.Size(57, 21)
        Me.Comboaddr.TabIndex = 8
        'Textnetid
        Me.Textnetid.AcceptsReturn = True
        Me.Textnetid.BackColor = System.Drawing.SystemColors.Window
        Me.Textnetid.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Textnetid.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Textnetid.Location = New System.Drawing.Point(256, 56)
        Me.Textnetid.MaxLength = 0
        Me.Textnetid.Name = "Textnetid"
        Me.Textnetid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Textnetid.Size = New System.Drawing.Size(57, 20)
        Me.Textnetid.TabIndex = 5
        Me.Textnetid.Text = "text"
        'Checkfec
        Me.Checkfec.BackColor = System.Drawing.SystemColors.Control
        Me.Checkfec.Cursor = System.Windows.Forms.Cursors.Default
        Me.Checkfec.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Checkfec.Location = New System.Drawing.Point(8, 94)
        Me.Checkfec.Name = "Checkfec"
        Me.Checkfec.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Checkfec.Size = New System.Drawing.Size(150, 17)
        Me.Checkfec.TabIndex = 4
        Me.Checkfec.Text = "Forward error correction"
        Me.Checkfec.UseVisualStyleBackColor = False
        'Checkecen
        Me.Checkecen.BackColor = System.Drawing.SystemColors.Control
        Me.Checkecen.Cursor = System.Windows.Forms.Cursors.Default
        Me.Checkecen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Checkecen.Location = New System.Drawing.Point(8, 71)
        Me.Checkecen.Name = "Checkecen"
        Me.Checkecen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Checkecen.Size = New System.Drawing.Size(137, 17)
        Me.Checkecen.TabIndex = 3
        Me.Checkecen.Text = "Message packeting"
        Me.Checkecen.UseVisualStyleBackColor = False
        'Comboprotocol
        Me.Comboprotocol.BackColor = System.Drawing.SystemColors.Window
        Me.Comboprotocol.Cursor = System.Windows.Forms.Cursors.Default
        Me.Comboprotocol.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Comboprotocol.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Comboprotocol.Location = New System.Drawing.Point(104, 16)
        Me.Comboprotocol.Name = "Comboprotocol"
        Me.Comboprotocol.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Comboprotocol.Size = New System.Drawing.Size(137, 21)
        Me.Comboprotocol.TabIndex = 1
        'Labelinactiv
        Me.Labelinactiv.BackColor = System.Drawing.SystemColors.Control
        Me.Labelinactiv.Cursor = System.Windows.Forms.Cursors.Default
        Me.Labelinactiv.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Labelinactiv.Location = New System.Drawing.Point(169, 214)
        Me.Labelinactiv.Name = "Labelinactiv"
        Me.Labelinactiv.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Labelinactiv.Size = New System.Drawing.Size(81, 33)
        Me.Labelinactiv.TabIndex = 19
        Me.Labelinactiv.Text = "Host inactivity time (seconds)"
        Me.Labelinactiv.TextAlign = System.Drawing.ContentAlignment.TopRight
        'Labelmaxpsave
        Me.Labelmaxpsave.BackColor = System.Drawing.SystemColors.Control
        Me.Labelmaxpsave.Cursor = System.Windows.Forms.Cursors.Default
        Me.Labelmaxpsave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Labelmaxpsave.Location = New System.Drawing.Point(176, 182)
        Me.Labelmaxpsave.Name = "Labelmaxpsave"
        Me.Labelmaxpsave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Labelmaxpsave.Size = New System.Drawing.Size(73, 33)
        Me.Labelmaxpsave.TabIndex = 17
        Me.Labelmaxpsave.Text = "Max power save address"
        Me.Labelmaxpsave.TextAlign = System.Drawing.ContentAlignment.TopRight
        'Labelminpsave
        Me.Labelminpsave.BackColor = System.Drawing.SystemColors.Control
        Me.Labelminpsave.Cursor = System.Windows.Forms.Cursors.Default
        Me.Labelminpsave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Labelminpsave.Location = New System.Drawing.Point(176, 150)
        Me.Labelminpsave.Name = "Labelminpsave"
        Me.Labelminpsave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Labelminpsave.Size = New System.Drawing.Size(73, 33)
        Me.Labelminpsave.TabIndex = 15
        Me.Labelminpsave.Text = "Min power save address"
        Me.Labelminpsave.TextAlign = System.Drawing.ContentAlignment.TopRight
        'Labelescguard
        Me.Labelescguard.BackColor = System.Drawing.SystemColors.Control
        Me.Labelescguard.Cursor = System.Windows.Forms.Cursors.Default
        Me.Labelescguard.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Labelescguard.Location = New System.Drawing.Point(8, 214)
        Me.Labelescguard.Name = "Labelescguard"
        Me.Labelescguard.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Labelescguard.Size = New System.Drawing.Size(98, 29)
        Me.Labelescguard.TabIndex = 13
        Me.Labelescguard.Text = "Escape guard time (ms)"
        Me.Labelescguard.TextAlign = System.Drawing.ContentAlignment.TopRight
        'Labelescchar
        Me.Labelescchar.BackColor = System.Drawing.SystemColors.Control
        Me.Labelescchar.Cursor = System.Windows.Forms.Cursors.Default
        Me.Labelescchar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Labelescchar.Location = New System.Drawing.Point(8, 182)
        Me.Labelescchar.Name = "Labelescchar"
        Me.Labelescchar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Labelescchar.Size = New System.Drawing.Size(98, 33)
        Me.Labelescchar.TabIndex = 11
        Me.Labelescchar.Text = "Escape character code (ascii)"
        Me.Labelescchar.TextAlign = System.Drawing.ContentAlignment.TopRight
        'Labelautans
        Me.Labelautans.BackColor = System.Drawing.SystemColors.Control
        Me.Labelautans.Cursor = System.Windows.Forms.Cursors.Default
        Me.Labelautans.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Labelautans.Location = New System.Drawing.Point(17, 150)
        Me.Labelautans.Name = "Labelautans"
        Me.Labelautans.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Labelautans.Size = New System.Drawing.Size(89, 33)
        Me.Labelautans.TabIndex = 9
        Me.Labelautans.Text = "Auto answer time (seconds)"
        Me.Labelautans.TextAlign = System.Drawing.ContentAlignment.TopRight
        'Labeladdr
        Me.Labeladdr.BackColor = System.Drawing.SystemColors.Control
        Me.Labeladdr.Cursor = System.Windows.Forms.Cursors.Default
        Me.Labeladdr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Labeladdr.Location = New System.Drawing.Point(168, 88)
        Me.Labeladdr.Name = "Labeladdr"
        Me.Labeladdr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Labeladdr.Size = New System.Drawing.Size(81, 21)
        Me.Labeladdr.TabIndex = 7
        Me.Labeladdr.Text = "Radio address"
        Me.Labeladdr.TextAlign = System.Drawing.ContentAlignment.TopRight
        'Labelnetid
        Me.Labelnetid.BackColor = System.Drawing.SystemColors.Control
        Me.Labelnetid.Cursor = System.Windows.Forms.Cursors.Default
        Me.Labelnetid.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Labelnetid.Location = New System.Drawing.Point(168, 49)
        Me.Labelnetid.Name = "Labelnetid"
        Me.Labelnetid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Labelnetid.Size = New System.Drawing.Size(82, 33)
        Me.Labelnetid.TabIndex = 6
        Me.Labelnetid.Text = "Network I.D. (0-65535)"
        Me.Labelnetid.TextAlign = System.Drawing.ContentAlignment.TopRight
        'Label1
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(89, 17)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Interface protocol"
        'CheckTPrg
        Me.CheckTPrg.BackColor = System.Drawing.SystemColors.Control
        Me.CheckTPrg.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckTPrg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckTPrg.Location = New System.Drawing.Point(175, 116)
        Me.CheckTPrg.Name = "CheckTPrg"
        Me.CheckTPrg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckTPrg.Size = New System.Drawing.Size(137, 17)
        Me.CheckTPrg.TabIndex = 57
        Me.CheckTPrg.Text = "Timed program mode"
        Me.CheckTPrg.UseVisualStyleBackColor = False
        'Intmdmform
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(608, 376)
        Me.ControlBox = False
        Me.Controls.Add(Me.frmif)
        Me.Controls.Add(Me.Commandcancel)
        Me.Controls.Add(Me.Commandok)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frameprtcl)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 23)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Intmdmform"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "WinA4P - Internal Modem/Protocol edit"
        Me.frmif.ResumeLayout(False)
        Me.Frame3.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.Frameprtcl.ResumeLayout(False)
        Me.Frameprtcl.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents CheckATPMS As System.Windows.Forms.CheckBox
    Public WithEvents CheckTPrg As System.Windows.Forms.CheckBox
#End Region
End Class
