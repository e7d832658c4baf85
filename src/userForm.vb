#Region "Imports statements"

Imports System.Drawing.Printing
Imports Microsoft.VisualBasic.PowerPacks

#End Region 

''' <summary>
''' Shows the active profile and lets the user submit a user name, which is placed in gUSERNAME
''' before mycfgwrite and getprofile run, after which the profile label is redrawn.
''' </summary>
Public Class userForm
#Region "Form level routines"

    Private Sub userForm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Icon = New Icon(Me.GetType(), "Selrovo.ico")
        initform()
    End Sub

    Private Sub CommandOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommandOK.Click
        Me.Close()
    End Sub

    Private Sub Commandsubmit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Commandsubmit.Click

        gUSERNAME = Textuser.Text

        ' gUSERNAME must be set first; initform runs last so the label shows gPROFILE as it stands
        ' after getprofile.
        mycfgwrite()
        getprofile()
        initform()

    End Sub

    Private Sub initform()


        ' Any gPROFILE value matching neither constant is shown as "Standard".
        If (gPROFILE = conPROFFACT) Then
            Labelprofile.Text = "Factory"
        ElseIf (gPROFILE = conPROFENG) Then
            Labelprofile.Text = "Engineering"
        Else
            Labelprofile.Text = "Standard"
        End If
    End Sub
#End Region 


End Class
