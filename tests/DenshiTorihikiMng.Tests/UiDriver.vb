Imports System.Reflection

''' <summary>
''' Drives modal forms and message boxes from the test's own thread: the steps run, in order, from a
''' Windows Forms timer while the code under test waits in ShowDialog or MessageBox.Show.
''' </summary>
Public Class UiDriver

    Private Class StepItem
        Public Match As Func(Of Form, Boolean)
        Public Act As Action(Of Form)
        Public Label As String
    End Class

    Private ReadOnly _steps As New Queue(Of StepItem)
    Private ReadOnly _handled As New HashSet(Of Form)
    Private _pendingClose As Form
    Private _error As Exception
    Private _timedOut As Boolean
    Private ReadOnly _started As Date = Now

    ''' <summary>Caption and text of every message box that came up.</summary>
    Public ReadOnly Messages As New List(Of String)

    ''' <summary>Seconds before every open dialog is cancelled and the run fails.</summary>
    Public Property TimeoutSeconds As Integer = 60

    ''' <summary>Runs act on the next visible form of type T.</summary>
    Public Function OnForm(Of T As Form)(act As Action(Of T)) As UiDriver
        _steps.Enqueue(New StepItem With {.Match = Function(f) TypeOf f Is T, .Act = Sub(f) act(DirectCast(f, T)), .Label = GetType(T).Name})
        Return Me
    End Function

    ''' <summary>Answers the next message box whose caption or text contains part.</summary>
    Public Function Answer(part As String, Optional result As DialogResult = DialogResult.OK) As UiDriver
        _steps.Enqueue(New StepItem With {
            .Match = Function(f) IsMessageBox(f) AndAlso (f.Text & vbLf & MessageText(f)).Contains(part),
            .Act = Sub(f) CloseMessageBox(f, result), .Label = "message " & part})
        Return Me
    End Function

    ''' <summary>Answers the next file dialog (under Mono a form of type CommonDialog+DialogForm): types path, clicks button.</summary>
    Public Function FileDialog(path As String, button As String) As UiDriver
        ' Mono's file dialog may open at the desktop folder, and stops with a message where that is missing.
        IO.Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory))
        _steps.Enqueue(New StepItem With {
            .Match = Function(f) f.GetType().Name = "DialogForm",
            .Act = Sub(f)
                       Dim all = AllControls(f).ToList()
                       all.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
                       all.OfType(Of Button)().First(Function(b) b.Text = button).PerformClick()
                   End Sub, .Label = "file dialog " & path})
        Return Me
    End Function

    Public Shared Function AllControls(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(AllControls(x)))
    End Function

    Public Shared Function IsMessageBox(f As Form) As Boolean
        Return f.GetType().Name = "MessageBoxForm"
    End Function

    Public Shared Function MessageText(f As Form) As String
        Dim fi As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        Return If(fi Is Nothing, "", CStr(fi.GetValue(f)))
    End Function

    Private Shared Sub CloseMessageBox(f As Form, result As DialogResult)
        f.DialogResult = result
        f.Close()
    End Sub

    ''' <summary>Runs action (which shows the modal forms) while the steps are played.</summary>
    Public Sub Run(action As Action)
        Using tm As New Timer With {.Interval = 50}
            AddHandler tm.Tick, AddressOf Tick
            tm.Start()
            Try
                action()
            Finally
                tm.Stop()
            End Try
        End Using
        If _error IsNot Nothing Then Throw New Exception("a step failed", _error)
        If _timedOut Then Throw New TimeoutException("steps left: " & String.Join(", ", _steps.Select(Function(s) s.Label)) & " / messages: " & String.Join(" | ", Messages))
        If _steps.Count > 0 Then Throw New Exception("steps not reached: " & String.Join(", ", _steps.Select(Function(s) s.Label)) & " / messages: " & String.Join(" | ", Messages))
    End Sub

    Private _busy As Boolean
    Private _inFlight As Boolean

    Private Sub Tick(sender As Object, e As EventArgs)
        If _busy Then Return
        _busy = True
        Try
            Dim forms As List(Of Form) = Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible).ToList()
            For Each f In forms
                If IsMessageBox(f) AndAlso Not _handled.Contains(f) Then
                    _handled.Add(f)
                    Messages.Add(f.Text & ": " & MessageText(f))
                End If
            Next
            If (Now - _started).TotalSeconds > TimeoutSeconds + 30 Then
                ' The forms would not close: end the run rather than hang it.
                Console.Error.WriteLine("UiDriver: forms left open, ending the run: " & String.Join(", ", forms.Select(Function(f) f.Text)))
                Environment.Exit(2)
            End If
            If (Now - _started).TotalSeconds > TimeoutSeconds OrElse _error IsNot Nothing Then
                _timedOut = _error Is Nothing
                ' One form a tick, the last first: an outer modal closed while an inner one runs never returns on Mono.
                ' Posted, as a closing form may ask a question of its own (answered Yes, such as "discard the changes?").
                Dim top As Form = forms.LastOrDefault()
                If top IsNot Nothing AndAlso Not top.IsDisposed Then
                    top.BeginInvoke(New Action(Sub()
                                                   Try
                                                       top.DialogResult = If(IsMessageBox(top), DialogResult.Yes, DialogResult.Cancel)
                                                       top.Close()
                                                   Catch
                                                   End Try
                                               End Sub))
                End If
                Return
            End If
            If _steps.Count = 0 OrElse _inFlight Then Return
            Dim st As StepItem = _steps.Peek()
            Dim target As Form = forms.LastOrDefault(Function(f) st.Match(f))
            ' A form waits for the forms over it to close (a dialog still closing), message boxes aside.
            If target Is Nothing OrElse Not IsMessageBox(target) AndAlso target IsNot forms.Last(Function(f) Not IsMessageBox(f)) Then Return
            _steps.Dequeue()
            _inFlight = True
            ' Posted, not called: a step that opens another modal form must not hold up the timer.
            target.BeginInvoke(New Action(Sub()
                                              Try
                                                  _inFlight = False
                                                  st.Act(target)
                                              Catch ex As Exception
                                                  _error = ex
                                              End Try
                                          End Sub))
        Catch ex As Exception
            _error = ex
        Finally
            _busy = False
        End Try
    End Sub

End Class
