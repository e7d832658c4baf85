<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SFaddrForm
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
	Public WithEvents Commandclr As System.Windows.Forms.Button
	Public WithEvents ComboNTXB As System.Windows.Forms.ComboBox
	Public WithEvents ComboNRXB As System.Windows.Forms.ComboBox
	Public WithEvents Commandok As System.Windows.Forms.Button
	Public WithEvents Commandcancel As System.Windows.Forms.Button
	Public WithEvents LabelNTXB As System.Windows.Forms.Label
	Public WithEvents LabelNRXB As System.Windows.Forms.Label
	Public WithEvents LabelInfo As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SFaddrForm))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.Commandclr = New System.Windows.Forms.Button
		Me.ComboNTXB = New System.Windows.Forms.ComboBox
		Me.ComboNRXB = New System.Windows.Forms.ComboBox
		Me.Commandok = New System.Windows.Forms.Button
		Me.Commandcancel = New System.Windows.Forms.Button
		Me.LabelNTXB = New System.Windows.Forms.Label
		Me.LabelNRXB = New System.Windows.Forms.Label
		Me.LabelInfo = New System.Windows.Forms.Label
		Me.ComboBox1 = New System.Windows.Forms.ComboBox
		Me.ComboBox2 = New System.Windows.Forms.ComboBox
		Me.ComboBox3 = New System.Windows.Forms.ComboBox
		Me.ComboBox4 = New System.Windows.Forms.ComboBox
		Me.Label1 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.ComboBox5 = New System.Windows.Forms.ComboBox
		Me.Label6 = New System.Windows.Forms.Label
		Me.ComboBox6 = New System.Windows.Forms.ComboBox
		Me.Label7 = New System.Windows.Forms.Label
		Me.ComboBox7 = New System.Windows.Forms.ComboBox
		Me.Label8 = New System.Windows.Forms.Label
		Me.ComboBox8 = New System.Windows.Forms.ComboBox
		Me.Label9 = New System.Windows.Forms.Label
		Me.ComboBox9 = New System.Windows.Forms.ComboBox
		Me.Label10 = New System.Windows.Forms.Label
		Me.ComboBox10 = New System.Windows.Forms.ComboBox
		Me.Label11 = New System.Windows.Forms.Label
		Me.ComboBox11 = New System.Windows.Forms.ComboBox
		Me.Label12 = New System.Windows.Forms.Label
		Me.ComboBox12 = New System.Windows.Forms.ComboBox
		Me.Label13 = New System.Windows.Forms.Label
		Me.ComboBox13 = New System.Windows.Forms.ComboBox
		Me.Label14 = New System.Windows.Forms.Label
		Me.ComboBox14 = New System.Windows.Forms.ComboBox
		Me.Label15 = New System.Windows.Forms.Label
		Me.ComboBox15 = New System.Windows.Forms.ComboBox
		Me.Label16 = New System.Windows.Forms.Label
		Me.ComboBox16 = New System.Windows.Forms.ComboBox
		Me.Label17 = New System.Windows.Forms.Label
		Me.ComboBox17 = New System.Windows.Forms.ComboBox
		Me.Label18 = New System.Windows.Forms.Label
		Me.ComboBox18 = New System.Windows.Forms.ComboBox
		Me.Label19 = New System.Windows.Forms.Label
		Me.ComboBox19 = New System.Windows.Forms.ComboBox
		Me.Label20 = New System.Windows.Forms.Label
		Me.ComboBox20 = New System.Windows.Forms.ComboBox
		Me.Label21 = New System.Windows.Forms.Label
		Me.ComboBox21 = New System.Windows.Forms.ComboBox
		Me.Label22 = New System.Windows.Forms.Label
		Me.ComboBox22 = New System.Windows.Forms.ComboBox
		Me.Label23 = New System.Windows.Forms.Label
		Me.ComboBox23 = New System.Windows.Forms.ComboBox
		Me.Label24 = New System.Windows.Forms.Label
		Me.ComboBox24 = New System.Windows.Forms.ComboBox
		Me.Label25 = New System.Windows.Forms.Label
		Me.ComboBox25 = New System.Windows.Forms.ComboBox
		Me.Label26 = New System.Windows.Forms.Label
		Me.ComboBox26 = New System.Windows.Forms.ComboBox
		Me.Label27 = New System.Windows.Forms.Label
		Me.ComboBox27 = New System.Windows.Forms.ComboBox
		Me.Label28 = New System.Windows.Forms.Label
		Me.ComboBox28 = New System.Windows.Forms.ComboBox
		Me.Label29 = New System.Windows.Forms.Label
		Me.ComboBox29 = New System.Windows.Forms.ComboBox
		Me.Label30 = New System.Windows.Forms.Label
		Me.ComboBox30 = New System.Windows.Forms.ComboBox
		Me.Label31 = New System.Windows.Forms.Label
		Me.ComboBox31 = New System.Windows.Forms.ComboBox
		Me.Label32 = New System.Windows.Forms.Label
		Me.ComboBox32 = New System.Windows.Forms.ComboBox
		Me.SuspendLayout()
		Me.Commandclr.BackColor = System.Drawing.SystemColors.Control
		Me.Commandclr.Cursor = System.Windows.Forms.Cursors.Default
		Me.Commandclr.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Commandclr.Location = New System.Drawing.Point(392, 288)
		Me.Commandclr.Name = "Commandclr"
		Me.Commandclr.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Commandclr.Size = New System.Drawing.Size(65, 25)
		Me.Commandclr.TabIndex = 71
		Me.Commandclr.Text = "Clear All"
		Me.Commandclr.UseVisualStyleBackColor = False
		Me.ComboNTXB.BackColor = System.Drawing.SystemColors.Window
		Me.ComboNTXB.Cursor = System.Windows.Forms.Cursors.Default
		Me.ComboNTXB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.ComboNTXB.ForeColor = System.Drawing.SystemColors.WindowText
		Me.ComboNTXB.Location = New System.Drawing.Point(280, 328)
		Me.ComboNTXB.Name = "ComboNTXB"
		Me.ComboNTXB.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ComboNTXB.Size = New System.Drawing.Size(41, 21)
		Me.ComboNTXB.TabIndex = 68
		Me.ComboNRXB.BackColor = System.Drawing.SystemColors.Window
		Me.ComboNRXB.Cursor = System.Windows.Forms.Cursors.Default
		Me.ComboNRXB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.ComboNRXB.ForeColor = System.Drawing.SystemColors.WindowText
		Me.ComboNRXB.Location = New System.Drawing.Point(280, 288)
		Me.ComboNRXB.Name = "ComboNRXB"
		Me.ComboNRXB.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ComboNRXB.Size = New System.Drawing.Size(41, 21)
		Me.ComboNRXB.TabIndex = 67
		Me.Commandok.BackColor = System.Drawing.SystemColors.Control
		Me.Commandok.Cursor = System.Windows.Forms.Cursors.Default
		Me.Commandok.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Commandok.Location = New System.Drawing.Point(392, 368)
		Me.Commandok.Name = "Commandok"
		Me.Commandok.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Commandok.Size = New System.Drawing.Size(65, 25)
		Me.Commandok.TabIndex = 65
		Me.Commandok.Text = "OK"
		Me.Commandok.UseVisualStyleBackColor = False
		Me.Commandcancel.BackColor = System.Drawing.SystemColors.Control
		Me.Commandcancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.Commandcancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Commandcancel.Location = New System.Drawing.Point(392, 328)
		Me.Commandcancel.Name = "Commandcancel"
		Me.Commandcancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Commandcancel.Size = New System.Drawing.Size(65, 25)
		Me.Commandcancel.TabIndex = 64
		Me.Commandcancel.Text = "Cancel"
		Me.Commandcancel.UseVisualStyleBackColor = False
		Me.LabelNTXB.BackColor = System.Drawing.SystemColors.Control
		Me.LabelNTXB.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelNTXB.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LabelNTXB.Location = New System.Drawing.Point(328, 328)
		Me.LabelNTXB.Name = "LabelNTXB"
		Me.LabelNTXB.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LabelNTXB.Size = New System.Drawing.Size(41, 25)
		Me.LabelNTXB.TabIndex = 70
		Me.LabelNTXB.Text = "No.TX bytes"
		Me.LabelNRXB.BackColor = System.Drawing.SystemColors.Control
		Me.LabelNRXB.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelNRXB.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LabelNRXB.Location = New System.Drawing.Point(328, 288)
		Me.LabelNRXB.Name = "LabelNRXB"
		Me.LabelNRXB.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LabelNRXB.Size = New System.Drawing.Size(41, 25)
		Me.LabelNRXB.TabIndex = 69
		Me.LabelNRXB.Text = "No.RX bytes"
		Me.LabelInfo.BackColor = System.Drawing.SystemColors.Control
		Me.LabelInfo.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelInfo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LabelInfo.Location = New System.Drawing.Point(32, 288)
		Me.LabelInfo.Name = "LabelInfo"
		Me.LabelInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LabelInfo.Size = New System.Drawing.Size(233, 76)
		Me.LabelInfo.TabIndex = 66
		Me.LabelInfo.Text = "Enter addresses to forward above. Addresses are given in decimal with the hexadecim" & _
			"al equivalent in brackets. Addresses may be entered in any order and in any of t" & _
			"he boxes 1 to 32."
		Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.ComboBox1.FormattingEnabled = True
		Me.ComboBox1.Location = New System.Drawing.Point(51, 17)
		Me.ComboBox1.Name = "ComboBox1"
		Me.ComboBox1.Size = New System.Drawing.Size(73, 21)
		Me.ComboBox1.TabIndex = 72
		Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.ComboBox2.FormattingEnabled = True
		Me.ComboBox2.Location = New System.Drawing.Point(162, 17)
		Me.ComboBox2.Name = "ComboBox2"
		Me.ComboBox2.Size = New System.Drawing.Size(73, 21)
		Me.ComboBox2.TabIndex = 73
		Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.ComboBox3.FormattingEnabled = True
		Me.ComboBox3.Location = New System.Drawing.Point(273, 17)
		Me.ComboBox3.Name = "ComboBox3"
		Me.ComboBox3.Size = New System.Drawing.Size(73, 21)
		Me.ComboBox3.TabIndex = 74
		Me.ComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.ComboBox4.FormattingEnabled = True
		Me.ComboBox4.Location = New System.Drawing.Point(384, 17)
		Me.ComboBox4.Name = "ComboBox4"
		Me.ComboBox4.Size = New System.Drawing.Size(73, 21)
		Me.ComboBox4.TabIndex = 75
		Me.Label1.Location = New System.Drawing.Point(22, 20)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(25, 13)
		Me.Label1.TabIndex = 104
		Me.Label1.Text = "1"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Label2.Location = New System.Drawing.Point(133, 20)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(25, 13)
		Me.Label2.TabIndex = 105
		Me.Label2.Text = "1"
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Label3.Location = New System.Drawing.Point(244, 20)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(25, 13)
		Me.Label3.TabIndex = 106
		Me.Label3.Text = "1"
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Label4.Location = New System.Drawing.Point(355, 20)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(25, 13)
		Me.Label4.TabIndex = 107
		Me.Label4.Text = "1"
		Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Label5.Location = New System.Drawing.Point(22, 52)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(25, 13)
		Me.Label5.TabIndex = 109
		Me.Label5.Text = "1"
		Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.ComboBox5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.ComboBox5.FormattingEnabled = True
		Me.ComboBox5.Location = New System.Drawing.Point(51, 49)
		Me.ComboBox5.Name = "ComboBox5"
		Me.ComboBox5.Size = New System.Drawing.Size(73, 21)
		Me.ComboBox5.TabIndex = 108
		Me.Label6.Location = New System.Drawing.Point(133, 53)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(25, 13)
		Me.Label6.TabIndex = 111
		Me.Label6.Text = "1"
		Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.ComboBox6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.ComboBox6.FormattingEnabled = True
		Me.ComboBox6.Location = New System.Drawing.Point(162, 50)
		Me.ComboBox6.Name = "ComboBox6"
		Me.ComboBox6.Size = New System.Drawing.Size(73, 21)
		Me.ComboBox6.TabIndex = 110
		Me.Label7.Location = New System.Drawing.Point(244, 54)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(25, 13)
		Me.Label7.TabIndex = 113
		Me.Label7.Text = "1"
		Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.ComboBox7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.ComboBox7.FormattingEnabled = True
		Me.ComboBox7.Location = New System.Drawing.Point(273, 51)
		Me.ComboBox7.Name = "ComboBox7"
		Me.ComboBox7.Size = New System.Drawing.Size(73, 21)
		Me.ComboBox7.TabIndex = 112
		Me.Label8.Location = New System.Drawing.Point(355, 53)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(25, 13)
		Me.Label8.TabIndex = 115
		Me.Label8.Text = "1"
		Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.ComboBox8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.ComboBox8.FormattingEnabled = True
		Me.ComboBox8.Location = New System.Drawing.Point(384, 50)
		Me.ComboBox8.Name = "ComboBox8"
		Me.ComboBox8.Size = New System.Drawing.Size(73, 21)
		Me.ComboBox8.TabIndex = 114
		Me.Label9.Location = New System.Drawing.Point(22, 84)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(25, 13)
		Me.Label9.TabIndex = 117
		Me.Label9.Text = "1"
		Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.ComboBox9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.ComboBox9.FormattingEnabled = True
		Me.ComboBox9.Location = New System.Drawing.Point(51, 81)
		Me.ComboBox9.Name = "ComboBox9"
		Me.ComboBox9.Size = New System.Drawing.Size(73, 21)
		Me.ComboBox9.TabIndex = 116
		Me.Label10.Location = New System.Drawing.Point(133, 84)
		Me.Label10.Name = "Label10"
		Me.Label10.Size = New System.Drawing.Size(25, 13)
		Me.Label10.TabIndex = 119
		Me.Label10.Text = "1"
		Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.ComboBox10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.ComboBox10.FormattingEnabled = True
		Me.ComboBox10.Location = New System.Drawing.Point(162, 81)
		Me.ComboBox10.Name = "ComboBox10"
		Me.ComboBox10.Size = New System.Drawing.Size(73, 21)
		Me.ComboBox10.TabIndex = 118
		Me.Label11.Location = New System.Drawing.Point(244, 84)
		Me.Label11.Name = "Label11"
		Me.Label11.Size = New System.Drawing.Size(25, 13)
		Me.Label11.TabIndex = 121
		Me.Label11.Text = "1"
		Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.ComboBox11.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.ComboBox11.FormattingEnabled = True
		Me.ComboBox11.Location = New System.Drawing.Point(273, 81)
		Me.ComboBox11.Name = "ComboBox11"
		Me.ComboBox11.Size = New System.Drawing.Size(73, 21)
		Me.ComboBox11.TabIndex = 120
		Me.Label12.Location = New System.Drawing.Point(355, 84)
		Me.Label12.Name = "Label12"
		Me.Label12.Size = New System.Drawing.Size(25, 13)
		Me.Label12.TabIndex = 123
		Me.Label12.Text = "1"
		Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.ComboBox12.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.ComboBox12.FormattingEnabled = True
		Me.ComboBox12.Location = New System.Drawing.Point(384, 81)
		Me.ComboBox12.Name = "ComboBox12"
		Me.ComboBox12.Size = New System.Drawing.Size(73, 21)
		Me.ComboBox12.TabIndex = 122
		Me.Label13.Location = New System.Drawing.Point(22, 116)
		Me.Label13.Name = "Label13"
		Me.Label13.Size = New System.Drawing.Size(25, 13)
		Me.Label13.TabIndex = 125
		Me.Label13.Text = "1"
		Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.ComboBox13.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.ComboBox13.FormattingEnabled = True
		Me.ComboBox13.Location = New System.Drawing.Point(51, 113)
		Me.ComboBox13.Name = "ComboBox13"
		Me.ComboBox13.Size = New System.Drawing.Size(73, 21)
		Me.ComboBox13.TabIndex = 124
		Me.Label14.Location = New System.Drawing.Point(133, 116)
		Me.Label14.Name = "Label14"
		Me.Label14.Size = New System.Drawing.Size(25, 13)
		Me.Label14.TabIndex = 127
		Me.Label14.Text = "1"
		Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.ComboBox14.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.ComboBox14.FormattingEnabled = True
		Me.ComboBox14.Location = New System.Drawing.Point(162, 113)
		Me.ComboBox14.Name = "ComboBox14"
		Me.ComboBox14.Size = New System.Drawing.Size(73, 21)
		Me.ComboBox14.TabIndex = 126
		Me.Label15.Location = New System.Drawing.Point(244, 116)
		Me.Label15.Name = "Label15"
		Me.Label15.Size = New System.Drawing.Size(25, 13)
		Me.Label15.TabIndex = 129
		Me.Label15.Text = "1"
		Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.ComboBox15.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.ComboBox15.FormattingEnabled = True
		Me.ComboBox15.Location = New System.Drawing.Point(273, 113)
		Me.ComboBox15.Name = "ComboBox15"
		Me.ComboBox15.Size = New System.Drawing.Size(73, 21)
		Me.ComboBox15.TabIndex = 128
		Me.Label16.Location = New System.Drawing.Point(355, 116)
		Me.Label16.Name = "Label16"
		Me.Label16.Size = New System.Drawing.Size(25, 13)
		Me.Label16.TabIndex = 131
		Me.Label16.Text = "1"
		Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.ComboBox16.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.ComboBox16.FormattingEnabled = True
		Me.ComboBox16.Location = New System.Drawing.Point(384, 113)
		Me.ComboBox16.Name = "ComboBox16"
		Me.ComboBox16.Size = New System.Drawing.Size(73, 21)
		Me.ComboBox16.TabIndex = 130
		Me.Label17.Location = New System.Drawing.Point(22, 148)
		Me.Label17.Name = "Label17"
		Me.Label17.Size = New System.Drawing.Size(25, 13)
		Me.Label17.TabIndex = 133
		Me.Label17.Text = "1"
		Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.ComboBox17.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.ComboBox17.FormattingEnabled = True
		Me.ComboBox17.Location = New System.Drawing.Point(51, 145)
		Me.ComboBox17.Name = "ComboBox17"
		Me.ComboBox17.Size = New System.Drawing.Size(73, 21)
		Me.ComboBox17.TabIndex = 132
		Me.Label18.Location = New System.Drawing.Point(133, 149)
		Me.Label18.Name = "Label18"
		Me.Label18.Size = New System.Drawing.Size(25, 13)
		Me.Label18.TabIndex = 135
		Me.Label18.Text = "1"
		Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.ComboBox18.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.ComboBox18.FormattingEnabled = True
		Me.ComboBox18.Location = New System.Drawing.Point(162, 146)
		Me.ComboBox18.Name = "ComboBox18"
		Me.ComboBox18.Size = New System.Drawing.Size(73, 21)
		Me.ComboBox18.TabIndex = 134
		Me.Label19.Location = New System.Drawing.Point(244, 149)
		Me.Label19.Name = "Label19"
		Me.Label19.Size = New System.Drawing.Size(25, 13)
		Me.Label19.TabIndex = 137
		Me.Label19.Text = "1"
		Me.Label19.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.ComboBox19.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.ComboBox19.FormattingEnabled = True
		Me.ComboBox19.Location = New System.Drawing.Point(273, 146)
		Me.ComboBox19.Name = "ComboBox19"
		Me.ComboBox19.Size = New System.Drawing.Size(73, 21)
		Me.ComboBox19.TabIndex = 136
		Me.Label20.Location = New System.Drawing.Point(355, 148)
		Me.Label20.Name = "Label20"
		Me.Label20.Size = New System.Drawing.Size(25, 13)
		Me.Label20.TabIndex = 139
		Me.Label20.Text = "1"
		Me.Label20.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.ComboBox20.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.ComboBox20.FormattingEnabled = True
		Me.ComboBox20.Location = New System.Drawing.Point(384, 145)
		Me.ComboBox20.Name = "ComboBox20"
		Me.ComboBox20.Size = New System.Drawing.Size(73, 21)
		Me.ComboBox20.TabIndex = 138
		Me.Label21.Location = New System.Drawing.Point(22, 180)
		Me.Label21.Name = "Label21"
		Me.Label21.Size = New System.Drawing.Size(25, 13)
		Me.Label21.TabIndex = 141
		Me.Label21.Text = "1"
		Me.Label21.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.ComboBox21.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.ComboBox21.FormattingEnabled = True
		Me.ComboBox21.Location = New System.Drawing.Point(51, 177)
		Me.ComboBox21.Name = "ComboBox21"
		Me.ComboBox21.Size = New System.Drawing.Size(73, 21)
		Me.ComboBox21.TabIndex = 140
		Me.Label22.Location = New System.Drawing.Point(133, 181)
		Me.Label22.Name = "Label22"
		Me.Label22.Size = New System.Drawing.Size(25, 13)
		Me.Label22.TabIndex = 143
		Me.Label22.Text = "1"
		Me.Label22.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.ComboBox22.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.ComboBox22.FormattingEnabled = True
		Me.ComboBox22.Location = New System.Drawing.Point(162, 178)
		Me.ComboBox22.Name = "ComboBox22"
		Me.ComboBox22.Size = New System.Drawing.Size(73, 21)
		Me.ComboBox22.TabIndex = 142
		Me.Label23.Location = New System.Drawing.Point(244, 182)
		Me.Label23.Name = "Label23"
		Me.Label23.Size = New System.Drawing.Size(25, 13)
		Me.Label23.TabIndex = 145
		Me.Label23.Text = "1"
		Me.Label23.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.ComboBox23.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.ComboBox23.FormattingEnabled = True
		Me.ComboBox23.Location = New System.Drawing.Point(273, 179)
		Me.ComboBox23.Name = "ComboBox23"
		Me.ComboBox23.Size = New System.Drawing.Size(73, 21)
		Me.ComboBox23.TabIndex = 144
		Me.Label24.Location = New System.Drawing.Point(355, 181)
		Me.Label24.Name = "Label24"
		Me.Label24.Size = New System.Drawing.Size(25, 13)
		Me.Label24.TabIndex = 147
		Me.Label24.Text = "1"
		Me.Label24.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.ComboBox24.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.ComboBox24.FormattingEnabled = True
		Me.ComboBox24.Location = New System.Drawing.Point(384, 178)
		Me.ComboBox24.Name = "ComboBox24"
		Me.ComboBox24.Size = New System.Drawing.Size(73, 21)
		Me.ComboBox24.TabIndex = 146
		Me.Label25.Location = New System.Drawing.Point(22, 212)
		Me.Label25.Name = "Label25"
		Me.Label25.Size = New System.Drawing.Size(25, 13)
		Me.Label25.TabIndex = 149
		Me.Label25.Text = "1"
		Me.Label25.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.ComboBox25.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.ComboBox25.FormattingEnabled = True
		Me.ComboBox25.Location = New System.Drawing.Point(51, 209)
		Me.ComboBox25.Name = "ComboBox25"
		Me.ComboBox25.Size = New System.Drawing.Size(73, 21)
		Me.ComboBox25.TabIndex = 148
		Me.Label26.Location = New System.Drawing.Point(133, 212)
		Me.Label26.Name = "Label26"
		Me.Label26.Size = New System.Drawing.Size(25, 13)
		Me.Label26.TabIndex = 151
		Me.Label26.Text = "1"
		Me.Label26.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.ComboBox26.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.ComboBox26.FormattingEnabled = True
		Me.ComboBox26.Location = New System.Drawing.Point(162, 209)
		Me.ComboBox26.Name = "ComboBox26"
		Me.ComboBox26.Size = New System.Drawing.Size(73, 21)
		Me.ComboBox26.TabIndex = 150
		Me.Label27.Location = New System.Drawing.Point(244, 213)
		Me.Label27.Name = "Label27"
		Me.Label27.Size = New System.Drawing.Size(25, 13)
		Me.Label27.TabIndex = 153
		Me.Label27.Text = "1"
		Me.Label27.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.ComboBox27.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.ComboBox27.FormattingEnabled = True
		Me.ComboBox27.Location = New System.Drawing.Point(273, 210)
		Me.ComboBox27.Name = "ComboBox27"
		Me.ComboBox27.Size = New System.Drawing.Size(73, 21)
		Me.ComboBox27.TabIndex = 152
		Me.Label28.Location = New System.Drawing.Point(355, 212)
		Me.Label28.Name = "Label28"
		Me.Label28.Size = New System.Drawing.Size(25, 13)
		Me.Label28.TabIndex = 155
		Me.Label28.Text = "1"
		Me.Label28.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.ComboBox28.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.ComboBox28.FormattingEnabled = True
		Me.ComboBox28.Location = New System.Drawing.Point(384, 209)
		Me.ComboBox28.Name = "ComboBox28"
		Me.ComboBox28.Size = New System.Drawing.Size(73, 21)
		Me.ComboBox28.TabIndex = 154
		Me.Label29.Location = New System.Drawing.Point(22, 244)
		Me.Label29.Name = "Label29"
		Me.Label29.Size = New System.Drawing.Size(25, 13)
		Me.Label29.TabIndex = 157
		Me.Label29.Text = "1"
		Me.Label29.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.ComboBox29.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.ComboBox29.FormattingEnabled = True
		Me.ComboBox29.Location = New System.Drawing.Point(51, 241)
		Me.ComboBox29.Name = "ComboBox29"
		Me.ComboBox29.Size = New System.Drawing.Size(73, 21)
		Me.ComboBox29.TabIndex = 156
		Me.Label30.Location = New System.Drawing.Point(133, 244)
		Me.Label30.Name = "Label30"
		Me.Label30.Size = New System.Drawing.Size(25, 13)
		Me.Label30.TabIndex = 159
		Me.Label30.Text = "1"
		Me.Label30.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.ComboBox30.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.ComboBox30.FormattingEnabled = True
		Me.ComboBox30.Location = New System.Drawing.Point(162, 241)
		Me.ComboBox30.Name = "ComboBox30"
		Me.ComboBox30.Size = New System.Drawing.Size(73, 21)
		Me.ComboBox30.TabIndex = 158
		Me.Label31.Location = New System.Drawing.Point(244, 245)
		Me.Label31.Name = "Label31"
		Me.Label31.Size = New System.Drawing.Size(25, 13)
		Me.Label31.TabIndex = 161
		Me.Label31.Text = "1"
		Me.Label31.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.ComboBox31.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.ComboBox31.FormattingEnabled = True
		Me.ComboBox31.Location = New System.Drawing.Point(273, 242)
		Me.ComboBox31.Name = "ComboBox31"
		Me.ComboBox31.Size = New System.Drawing.Size(73, 21)
		Me.ComboBox31.TabIndex = 160
		Me.Label32.Location = New System.Drawing.Point(355, 245)
		Me.Label32.Name = "Label32"
		Me.Label32.Size = New System.Drawing.Size(25, 13)
		Me.Label32.TabIndex = 163
		Me.Label32.Text = "1"
		Me.Label32.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.ComboBox32.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.ComboBox32.FormattingEnabled = True
		Me.ComboBox32.Location = New System.Drawing.Point(384, 242)
		Me.ComboBox32.Name = "ComboBox32"
		Me.ComboBox32.Size = New System.Drawing.Size(73, 21)
		Me.ComboBox32.TabIndex = 162
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(503, 405)
		Me.ControlBox = False
		Me.Controls.Add(Me.Label32)
		Me.Controls.Add(Me.ComboBox32)
		Me.Controls.Add(Me.Label31)
		Me.Controls.Add(Me.ComboBox31)
		Me.Controls.Add(Me.Label30)
		Me.Controls.Add(Me.ComboBox30)
		Me.Controls.Add(Me.Label29)
		Me.Controls.Add(Me.ComboBox29)
		Me.Controls.Add(Me.Label28)
		Me.Controls.Add(Me.ComboBox28)
		Me.Controls.Add(Me.Label27)
		Me.Controls.Add(Me.ComboBox27)
		Me.Controls.Add(Me.Label26)
		Me.Controls.Add(Me.ComboBox26)
		Me.Controls.Add(Me.Label25)
		Me.Controls.Add(Me.ComboBox25)
		Me.Controls.Add(Me.Label24)
		Me.Controls.Add(Me.ComboBox24)
		Me.Controls.Add(Me.Label23)
		Me.Controls.Add(Me.ComboBox23)
		Me.Controls.Add(Me.Label22)
		Me.Controls.Add(Me.ComboBox22)
		Me.Controls.Add(Me.Label21)
		Me.Controls.Add(Me.ComboBox21)
		Me.Controls.Add(Me.Label20)
		Me.Controls.Add(Me.ComboBox20)
		Me.Controls.Add(Me.Label19)
		Me.Controls.Add(Me.ComboBox19)
		Me.Controls.Add(Me.Label18)
		Me.Controls.Add(Me.ComboBox18)
		Me.Controls.Add(Me.Label17)
		Me.Controls.Add(Me.ComboBox17)
		Me.Controls.Add(Me.Label16)
		Me.Controls.Add(Me.ComboBox16)
		Me.Controls.Add(Me.Label15)
		Me.Controls.Add(Me.ComboBox15)
		Me.Controls.Add(Me.Label14)
		Me.Controls.Add(Me.ComboBox14)
		Me.Controls.Add(Me.Label13)
		Me.Controls.Add(Me.ComboBox13)
		Me.Controls.Add(Me.Label12)
		Me.Controls.Add(Me.ComboBox12)
		Me.Controls.Add(Me.Label11)
		Me.Controls.Add(Me.ComboBox11)
		Me.Controls.Add(Me.Label10)
		Me.Controls.Add(Me.ComboBox10)
		Me.Controls.Add(Me.Label9)
		Me.Controls.Add(Me.ComboBox9)
		Me.Controls.Add(Me.Label8)
		Me.Controls.Add(Me.ComboBox8)
		Me.Controls.Add(Me.Label7)
		Me.Controls.Add(Me.ComboBox7)
		Me.Controls.Add(Me.Label6)
		Me.Controls.Add(Me.ComboBox6)
		Me.Controls.Add(Me.Label5)
		Me.Controls.Add(Me.ComboBox5)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.ComboBox4)
		Me.Controls.Add(Me.ComboBox3)
		Me.Controls.Add(Me.ComboBox2)
		Me.Controls.Add(Me.ComboBox1)
		Me.Controls.Add(Me.Commandclr)
		Me.Controls.Add(Me.ComboNTXB)
		Me.Controls.Add(Me.ComboNRXB)
		Me.Controls.Add(Me.Commandok)
		Me.Controls.Add(Me.Commandcancel)
		Me.Controls.Add(Me.LabelNTXB)
		Me.Controls.Add(Me.LabelNRXB)
		Me.Controls.Add(Me.LabelInfo)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(4, 30)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "SFaddrForm"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "WinA4P - Forwarding address edit"
		Me.ResumeLayout(False)

	End Sub
#End Region
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ComboBox5 As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ComboBox6 As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ComboBox7 As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ComboBox8 As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ComboBox9 As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ComboBox10 As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ComboBox11 As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ComboBox12 As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents ComboBox13 As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents ComboBox14 As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents ComboBox15 As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents ComboBox16 As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents ComboBox17 As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents ComboBox18 As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents ComboBox19 As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents ComboBox20 As System.Windows.Forms.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents ComboBox21 As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents ComboBox22 As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents ComboBox23 As System.Windows.Forms.ComboBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents ComboBox24 As System.Windows.Forms.ComboBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents ComboBox25 As System.Windows.Forms.ComboBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents ComboBox26 As System.Windows.Forms.ComboBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents ComboBox27 As System.Windows.Forms.ComboBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents ComboBox28 As System.Windows.Forms.ComboBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents ComboBox29 As System.Windows.Forms.ComboBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents ComboBox30 As System.Windows.Forms.ComboBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents ComboBox31 As System.Windows.Forms.ComboBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents ComboBox32 As System.Windows.Forms.ComboBox
End Class
