''' <summary>Drives the forms as a user does: pumps their messages and answers their dialogs.</summary>
Public Module Ui

    Public Sub Pump(ms As Integer)
        Dim until = DateTime.Now.AddMilliseconds(ms)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop While DateTime.Now < until
    End Sub

    Public Iterator Function All(root As Control) As IEnumerable(Of Control)
        For Each c As Control In root.Controls
            Yield c
            For Each d In All(c)
                Yield d
            Next
        Next
    End Function

    ''' <summary>Once a window that holds a matching control shows, runs the action on it (from a timer of this thread).</summary>
    Public Sub WhenShown(match As Func(Of Control, Boolean), action As Action(Of Control))
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                For Each f In Application.OpenForms.Cast(Of Form)().ToArray()
                    If Not f.Visible Then Continue For
                    Dim hit = All(f).FirstOrDefault(match)
                    If hit IsNot Nothing Then
                        timer.Stop()
                        action(hit)
                        Return
                    End If
                Next
            End Sub
        timer.Start()
    End Sub

    ''' <summary>Clicks the button of that text in the next message box or dialog.</summary>
    Public Sub ClickWhenShown(text As String)
        AnswerMessage(text)
    End Sub

    ''' <summary>Clicks the button of that text in the next message box and keeps its text (Mono draws it, so it is read from the box).</summary>
    Public Function AnswerMessage(button As String) As Func(Of String)
        Dim text = ""
        WhenShown(Function(c) TypeOf c Is Button AndAlso c.Text.Replace("&", "") = button AndAlso c.FindForm().Modal,
                  Sub(c)
                      Dim box = c.FindForm()
                      Dim field = box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                      text = box.Text & ": " & If(field Is Nothing, "", CStr(field.GetValue(box)))
                      DirectCast(c, Button).PerformClick()
                  End Sub)
        Return Function() text
    End Function

    ''' <summary>Types the path into the next file dialog and confirms it.</summary>
    Public Sub FileWhenShown(path As String)
        WhenShown(Function(c) TypeOf c Is ComboBox AndAlso DirectCast(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown AndAlso c.FindForm().GetType().Name = "DialogForm",
                  Sub(c)
                      c.Text = path
                      Dim ok = All(c.FindForm()).OfType(Of Button).First(Function(b) b.Text = "Save" OrElse b.Text = "Open")
                      ok.PerformClick()
                  End Sub)
    End Sub

    ''' <summary>The folder of the test assembly, where the build put the program and its files.</summary>
    Public ReadOnly Property OutputDir As String = IO.Path.GetDirectoryName(GetType(Ui).Assembly.Location)

    Public Function TempFile(name As String) As String
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), "evviza-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Return IO.Path.Combine(dir, name)
    End Function

End Module
