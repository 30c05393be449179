<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program through its own start for one test: work runs on Form1 once it shows, each modal
''' dialog is handed to answer or else closed (a message box's caption and text go to Messages), then
''' every window is closed.
''' </summary>
Friend Module Program

    Friend Messages As New List(Of String)

    ''' <summary>葛 with the variation selector U+E0102 (MJ022335).</summary>
    Friend ReadOnly Kuzu As String = "葛" & Char.ConvertFromUtf32(&HE0102)

    Friend Sub Run(work As Action(Of Form1), Optional answer As Func(Of Form, Boolean) = Nothing)
        Dim failure As Exception = Nothing
        Messages.Clear()
        Dim thread As New Threading.Thread(
            Sub()
                Dim timer As New Timer With {.Interval = 100}
                AddHandler timer.Tick,
                    Sub()
                        For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal).ToList()
                            Dim text = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                            If text IsNot Nothing Then Messages.Add(f.Text & "|" & CStr(text.GetValue(f)))
                            If answer Is Nothing OrElse Not answer(f) Then f.Close()
                        Next
                    End Sub
                Dim idle As EventHandler = Nothing
                idle = Sub()
                           RemoveHandler Application.Idle, idle
                           Dim main = Gaiji.Forms.Form1
                           Try
                               work(main)
                           Catch ex As Exception
                               failure = ex
                           End Try
                           timer.Stop()
                           For Each f In Application.OpenForms.Cast(Of Form).ToList()
                               f.Close()
                           Next
                       End Sub
                AddHandler Application.Idle, idle
                timer.Start()
                Gaiji.Application.Run(New String() {})
            End Sub)
        thread.IsBackground = True
        thread.Start()
        If Not thread.Join(TimeSpan.FromMinutes(1)) Then Throw New TimeoutException("The program did not close: " & String.Join(", ", Messages))
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>Answers a file dialog with the given path; other dialogs are closed.</summary>
    Friend Function Choose(path As String) As Func(Of Form, Boolean)
        Return Function(f)
                   Dim name = f.Controls.OfType(Of ComboBox).FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                   If name Is Nothing Then Return False
                   name.Text = path
                   f.AcceptButton.PerformClick()
                   Return True
               End Function
    End Function

    ''' <summary>Answers a font dialog with the given size; other dialogs are closed.</summary>
    Friend Function ChooseSize(size As String) As Func(Of Form, Boolean)
        Return Function(f)
                   Dim sizes = f.Controls.OfType(Of ListBox).FirstOrDefault(Function(l) l.Items.Contains(size))
                   If sizes Is Nothing Then Return False
                   sizes.SelectedItem = size
                   f.AcceptButton.PerformClick()
                   Return True
               End Function
    End Function

    Friend Function NewFile(name As String) As String
        Return IO.Path.Combine(IO.Path.GetTempPath(), "gaiji-" & Guid.NewGuid().ToString("N") & "-" & name)
    End Function

End Module
