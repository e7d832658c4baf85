' Test helpers: a fresh data folder as the program's current folder, and answers for the
' modal boxes that the program's jobs raise (a message box or a file dialog), given from a timer.
Imports WinA4P

Public Module Ui

    ''' <summary>Texts of the message boxes answered so far.</summary>
    Public ReadOnly Seen As New List(Of String)
    Private ReadOnly answers As New Queue(Of Object)
    Private WithEvents ticker As Timer
    Private ReadOnly acted As New HashSet(Of Form)
    Private lastDir As String = ""

    ''' <summary>A copy of the shipped data files in a new folder, made the current folder.</summary>
    Public Function DataFolder() As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), "wa4p-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(dir, conDATFILEDIR))
        Dim src As String = AppDomain.CurrentDomain.BaseDirectory
        For Each f As String In Directory.GetFiles(src)
            If f.EndsWith(".def") Or f.EndsWith(".dat") Or f.EndsWith(".txt") Then File.Copy(f, Path.Combine(dir, Path.GetFileName(f)))
        Next
        Directory.SetCurrentDirectory(dir)
        If lastDir <> "" Then Directory.Delete(lastDir, True)
        lastDir = dir
        Seen.Clear()
        answers.Clear()
        Answer()
        Return dir
    End Function

    ''' <summary>Queues answers, in order: a DialogResult for the next message box, a String
    ''' for the next file dialog (the file name), "" to cancel a file dialog, or an
    ''' Action(Of Form) for the next modal form of any kind, or a Func(Of Form, Boolean) asked at
    ''' each tick until it returns True.</summary>
    Public Sub Answer(ParamArray items As Object())
        For Each i As Object In items
            answers.Enqueue(i)
        Next
        If ticker Is Nothing Then
            ticker = New Timer With {.Interval = 50}
            ticker.Start()
        End If
    End Sub

    Public ReadOnly Property Pending As Integer
        Get
            Return answers.Count
        End Get
    End Property

    Private Sub ticker_Tick(sender As Object, e As EventArgs) Handles ticker.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().Reverse().ToList()
            If Not f.Modal OrElse acted.Contains(f) Then Continue For
            Dim a As Object = If(answers.Count > 0, answers.Peek(), Nothing)
            If TypeOf a Is Func(Of Form, Boolean) Then
                ' Answered once it returns True, for a form that works while it is shown.
                If CType(a, Func(Of Form, Boolean))(f) Then answers.Dequeue() : Exit Sub
            ElseIf TypeOf a Is Action(Of Form) Then
                ' Run from the form's own message loop, so that boxes it raises are answered too.
                ' An exception is recorded as seen and ends the form, so the test goes on to fail.
                answers.Dequeue()
                acted.Add(f)
                f.BeginInvoke(New Action(Sub()
                                             Try
                                                 CType(a, Action(Of Form))(f)
                                             Catch ex As Exception
                                                 Seen.Add(ex.Message)
                                                 f.Dispose()
                                             End Try
                                         End Sub))
                Exit Sub
            End If
            ' The program's own dialogs wait for an action; a box or file dialog takes the rest.
            If f.GetType().Assembly Is GetType(MAINFORM).Assembly Then Continue For
            Dim fileBox As Control = AllControls(f).OfType(Of ComboBox)().FirstOrDefault(Function(c) c.Visible AndAlso c.DropDownStyle = ComboBoxStyle.DropDown)
            If f.GetType().Name.Contains("MessageBox") OrElse fileBox Is Nothing Then
                Seen.Add(BoxText(f))
                ' A box that no answer was queued for is recorded and closed with OK.
                f.DialogResult = If(TypeOf a Is DialogResult, CType(answers.Dequeue(), DialogResult), DialogResult.OK)
            Else
                FileDialogAnswer(f, fileBox, If(TypeOf a Is String, CStr(answers.Dequeue()), ""))
            End If
            Exit Sub
        Next
    End Sub

    Private Sub FileDialogAnswer(f As Form, fileBox As Control, name As String)
        If name = "" Then
            f.DialogResult = DialogResult.Cancel
            Exit Sub
        End If
        fileBox.Text = name
        For Each b As Button In AllControls(f).OfType(Of Button)()
            If b.Text.Contains("Open") Or b.Text.Contains("Save") Then b.PerformClick() : Exit Sub
        Next
    End Sub

    Private Function AllControls(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(AllControls(x)))
    End Function

    ' Mono's message box draws its text itself, from a private field.
    Private Function BoxText(f As Form) As String
        Dim field = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Return If(field Is Nothing, f.Text, CStr(field.GetValue(f)))
    End Function

    ''' <summary>Raises a control's Leave event, as moving the focus away does.</summary>
    Public Sub Leave(c As Control)
        GetType(Control).GetMethod("OnLeave", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    ''' <summary>Closes the comms port and disposes every open form, the main window's too.</summary>
    Public Sub CloseAll()
        CloseComms()
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Dispose()
        Next
    End Sub

    ''' <summary>Runs work once, ms milliseconds from now, from the message loop.</summary>
    Public Sub Later(ms As Integer, work As Action)
        Dim t As New Timer With {.Interval = ms}
        AddHandler t.Tick, Sub()
                               t.Dispose()
                               work()
                           End Sub
        t.Start()
    End Sub

    ''' <summary>Pumps messages until the condition holds or the seconds run out.</summary>
    Public Function WaitFor(cond As Func(Of Boolean), Optional seconds As Integer = 20) As Boolean
        Dim limit As Date = Now.AddSeconds(seconds)
        Do Until cond()
            If Now > limit Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Return True
    End Function

End Module
