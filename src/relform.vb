' On load, copies Relnotes.txt from gMYDIR into the text box one character at a time, and shows a
' placeholder line if anything fails.
Option Strict Off
Option Explicit On
Friend Class relform
	Inherits System.Windows.Forms.Form
	
	Dim x As String
	Dim y As String
	Dim discard As Integer
	
	Private Sub relform_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		Me.Icon = New System.Drawing.Icon(Me.GetType, "Selrovo.ico")
		relntext.Text = ""
		y = ""
		' The file name has no directory part, so this sets where FileOpen looks.
		ChDir(gMYDIR)
		On Error GoTo ErrHandler

		x = "Relnotes.txt"
2000:   FileOpen(1, x, OpenMode.Input)
		
		Do Until EOF(1)
			x = InputString(1, 1)
			y = y & x
		Loop 
		
		relntext.Text = y
		relntext.SelectionStart = 0
		relntext.SelectionLength = 0
		
		FileClose(1)
		
		Exit Sub
NotFound:
		relntext.Text = "Release notes not found."
		Exit Sub
ErrHandler:
		' Erl returns the 2000 label, so only a failed open shows the message box, and every other
		' error goes straight to the placeholder.
		If Erl() = 2000 Then
			x = "ERROR - Can't find file " & x
			discard = MsgBox(x, MsgBoxStyle.OkOnly)
			On Error GoTo 0
			Resume NotFound
		End If
		On Error GoTo 0
		Resume NotFound
	End Sub
	
End Class
