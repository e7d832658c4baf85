<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class userForm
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
    Public WithEvents Labelprofile As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents Commandsubmit As System.Windows.Forms.Button
    Public WithEvents CommandOK As System.Windows.Forms.Button
    Public WithEvents Textuser As System.Windows.Forms.TextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(userForm))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.Labelprofile = New System.Windows.Forms.Label
        Me.Commandsubmit = New System.Windows.Forms.Button
        Me.CommandOK = New System.Windows.Forms.Button
        Me.Textuser = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.Labelprofile)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(16, 72)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(121, 65)
        Me.Frame1.TabIndex = 4
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Application Profile"
        '
        'Labelprofile
        '
        Me.Labelprofile.BackColor = System.Drawing.SystemColors.Control
        Me.Labelprofile.Cursor = System.Windows.Forms.Cursors.Default
        Me.Labelprofile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Labelprofile.Location = New System.Drawing.Point(8, 32)
        Me.Labelprofile.Name = "Labelprofile"
        Me.Labelprofile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Labelprofile.Size = New System.Drawing.Size(81, 17)
        Me.Labelprofile.TabIndex = 5
        Me.Labelprofile.Text = "Standard"
        '
        'Commandsubmit
        '
        Me.Commandsubmit.BackColor = System.Drawing.SystemColors.Control
        Me.Commandsubmit.Cursor = System.Windows.Forms.Cursors.Default
        Me.Commandsubmit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Commandsubmit.Location = New System.Drawing.Point(152, 80)
        Me.Commandsubmit.Name = "Commandsubmit"
        Me.Commandsubmit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Commandsubmit.Size = New System.Drawing.Size(65, 25)
        Me.Commandsubmit.TabIndex = 3
        Me.Commandsubmit.Text = "Submit"
        Me.Commandsubmit.UseVisualStyleBackColor = False
        '
        'CommandOK
        '
        Me.CommandOK.BackColor = System.Drawing.SystemColors.Control
        Me.CommandOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommandOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommandOK.Location = New System.Drawing.Point(152, 112)
        Me.CommandOK.Name = "CommandOK"
        Me.CommandOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommandOK.Size = New System.Drawing.Size(65, 25)
        Me.CommandOK.TabIndex = 2
        Me.CommandOK.Text = "OK/Cancel"
        Me.CommandOK.UseVisualStyleBackColor = False
        '
        'Textuser
        '
        Me.Textuser.AcceptsReturn = True
        Me.Textuser.BackColor = System.Drawing.SystemColors.Window
        Me.Textuser.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Textuser.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Textuser.Location = New System.Drawing.Point(16, 40)
        Me.Textuser.MaxLength = 0
        Me.Textuser.Name = "Textuser"
        Me.Textuser.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Textuser.Size = New System.Drawing.Size(201, 19)
        Me.Textuser.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(16, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(129, 17)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Enter user name"
        '
        'userForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(236, 153)
        Me.ControlBox = False
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Commandsubmit)
        Me.Controls.Add(Me.CommandOK)
        Me.Controls.Add(Me.Textuser)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 23)
        Me.Name = "userForm"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "WinA4P - User ID"
        Me.Frame1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
