Imports System.ComponentModel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class aboutform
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
	Public WithEvents Labelweb As System.Windows.Forms.Label
	Public WithEvents Labeldesc As System.Windows.Forms.Label
	Public WithEvents Labelvers As System.Windows.Forms.Label
	Public WithEvents Labeltitle As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(aboutform))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.Labelweb = New System.Windows.Forms.Label()
		Me.Labeldesc = New System.Windows.Forms.Label()
		Me.Labelvers = New System.Windows.Forms.Label()
		Me.Labeltitle = New System.Windows.Forms.Label()
		Me.SuspendLayout()
		Me.Labelweb.BackColor = System.Drawing.SystemColors.Control
		Me.Labelweb.Cursor = System.Windows.Forms.Cursors.Default
		Me.Labelweb.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Labelweb.Location = New System.Drawing.Point(16, 136)
		Me.Labelweb.Name = "Labelweb"
		Me.Labelweb.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Labelweb.Size = New System.Drawing.Size(225, 17)
		Me.Labelweb.TabIndex = 3
		Me.Labelweb.Text = "www.fabrikam.example"
		Me.Labelweb.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Labeldesc.BackColor = System.Drawing.SystemColors.Control
		Me.Labeldesc.Cursor = System.Windows.Forms.Cursors.Default
		Me.Labeldesc.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Labeldesc.Location = New System.Drawing.Point(24, 72)
		Me.Labeldesc.Name = "Labeldesc"
		Me.Labeldesc.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Labeldesc.Size = New System.Drawing.Size(217, 49)
		Me.Labeldesc.TabIndex = 2
		Me.Labeldesc.Text = "WinA4P is a configuration and test utilty program for Fabrikam radio produc" & "ts."
		Me.Labeldesc.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Labelvers.BackColor = System.Drawing.SystemColors.Control
		Me.Labelvers.Cursor = System.Windows.Forms.Cursors.Default
		Me.Labelvers.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Labelvers.Location = New System.Drawing.Point(16, 40)
		Me.Labelvers.Name = "Labelvers"
		Me.Labelvers.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Labelvers.Size = New System.Drawing.Size(225, 17)
		Me.Labelvers.TabIndex = 1
		Me.Labelvers.Text = "Version"
		Me.Labelvers.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Labeltitle.BackColor = System.Drawing.SystemColors.Control
		Me.Labeltitle.Cursor = System.Windows.Forms.Cursors.Default
		Me.Labeltitle.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Labeltitle.Location = New System.Drawing.Point(16, 16)
		Me.Labeltitle.Name = "Labeltitle"
		Me.Labeltitle.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Labeltitle.Size = New System.Drawing.Size(225, 17)
		Me.Labeltitle.TabIndex = 0
		Me.Labeltitle.Text = "WinA4P copyright Fabrikam 2007"
		Me.Labeltitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(253, 158)
		Me.Controls.Add(Me.Labelweb)
		Me.Controls.Add(Me.Labeldesc)
		Me.Controls.Add(Me.Labelvers)
		Me.Controls.Add(Me.Labeltitle)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(4, 23)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "aboutform"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "About WinA4P"
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
