<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class commportForm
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
	Public WithEvents Combo1 As System.Windows.Forms.ComboBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(commportForm))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Commandcancel = New System.Windows.Forms.Button()
        Me.Commandok = New System.Windows.Forms.Button()
        Me.Combo1 = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Commandcancel
        '
        Me.Commandcancel.BackColor = System.Drawing.SystemColors.Control
        Me.Commandcancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.Commandcancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Commandcancel.Location = New System.Drawing.Point(8, 56)
        Me.Commandcancel.Name = "Commandcancel"
        Me.Commandcancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Commandcancel.Size = New System.Drawing.Size(73, 25)
        Me.Commandcancel.TabIndex = 3
        Me.Commandcancel.Text = "Cancel"
        Me.Commandcancel.UseVisualStyleBackColor = False
        '
        'Commandok
        '
        Me.Commandok.BackColor = System.Drawing.SystemColors.Control
        Me.Commandok.Cursor = System.Windows.Forms.Cursors.Default
        Me.Commandok.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Commandok.Location = New System.Drawing.Point(136, 56)
        Me.Commandok.Name = "Commandok"
        Me.Commandok.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Commandok.Size = New System.Drawing.Size(73, 25)
        Me.Commandok.TabIndex = 2
        Me.Commandok.Text = "OK"
        Me.Commandok.UseVisualStyleBackColor = False
        '
        'Combo1
        '
        Me.Combo1.BackColor = System.Drawing.SystemColors.Window
        Me.Combo1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combo1.Location = New System.Drawing.Point(136, 16)
        Me.Combo1.Name = "Combo1"
        Me.Combo1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combo1.Size = New System.Drawing.Size(73, 21)
        Me.Combo1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(105, 17)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Communications port"
        '
        'commportForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(217, 91)
        Me.ControlBox = False
        Me.Controls.Add(Me.Commandcancel)
        Me.Controls.Add(Me.Commandok)
        Me.Controls.Add(Me.Combo1)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 23)
        Me.Name = "commportForm"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Communications port setting"
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
