<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class relform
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
	Public WithEvents relntext As System.Windows.Forms.TextBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(relform))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.relntext = New System.Windows.Forms.TextBox
		Me.SuspendLayout()
		'
		'relntext
		'
		Me.relntext.AcceptsReturn = True
		Me.relntext.BackColor = System.Drawing.SystemColors.Window
		Me.relntext.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.relntext.Font = New System.Drawing.Font("Lucida Console", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.relntext.ForeColor = System.Drawing.SystemColors.WindowText
		Me.relntext.Location = New System.Drawing.Point(8, 8)
		Me.relntext.MaxLength = 0
		Me.relntext.Multiline = True
		Me.relntext.Name = "relntext"
		Me.relntext.ReadOnly = True
		Me.relntext.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.relntext.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.relntext.Size = New System.Drawing.Size(673, 403)
		Me.relntext.TabIndex = 0
		Me.relntext.Text = "Text1"
		'
		'relform
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(689, 421)
		Me.Controls.Add(Me.relntext)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(4, 23)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "relform"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "WinA4P - Release Notes"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
