' Drives Main as a user does and closes the message boxes it shows, recording them.
Module Ui

    ' Main as the program builds it, shown behind the version check: its Load handler is detached.
    Function Shown() As Main
        Dim f As New Main()
        RemoveHandler f.Load, DirectCast([Delegate].CreateDelegate(GetType(EventHandler), f, "Main_Load"), EventHandler)
        f.Show()
        Return f
    End Function

    ' Pumps the window messages until the condition holds, ten seconds at most.
    Function Until(condition As Func(Of Boolean)) As Boolean
        Dim limit = Now.AddSeconds(10)
        Do Until condition() OrElse Now > limit
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Return condition()
    End Function

    ' Runs the action and pumps until count message boxes were shown; each is closed and its text
    ' kept.
    Function Boxes(action As Action, count As Integer) As List(Of String)
        Dim seen As New List(Of String)
        Dim text = GetType(MessageBox).GetNestedType("MessageBoxForm", BindingFlags.NonPublic).GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        Using closer As New Timer With {.Interval = 50}
            AddHandler closer.Tick, Sub()
                                        For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(o) text.DeclaringType.IsInstanceOfType(o)).ToList()
                                            seen.Add(text.GetValue(box))
                                            box.Close()
                                        Next
                                    End Sub
            closer.Start()
            action()
            Until(Function() seen.Count >= count)
        End Using
        Return seen
    End Function
End Module
