' Fills the about dialog's labels, hides the description, and loads the window icon from an
' embedded resource when the form opens.
Option Strict Off
Option Explicit On

Friend Class aboutform
    Inherits System.Windows.Forms.Form

    Private Sub aboutform_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Labeltitle.Text = "WinA4P"
        Labeldesc.Visible = False
        Labelweb.Text = "www.northwind.example"
        ' Looks up the icon resource relative to this form type's namespace.
        Me.Icon = New System.Drawing.Icon(Me.GetType(), "Selrovo.ico")
        Labelvers.Text = "Version " & conVERSION

    End Sub
End Class
