''' <summary>
''' 测试辅助：所有窗体都在同一个窗体线程上创建和操作（默认实例按线程保存），
''' 点击期间弹出的模态提示框和对话框由这里像用户一样回答。
''' </summary>
Friend Module Ui

    ''' <summary>
    ''' Every job is run in order by the one worker thread below.
    ''' </summary>
    Private ReadOnly jobs As New Concurrent.BlockingCollection(Of Action)()

    ''' <summary>
    ''' One thread serves all tests, so the default forms, kept per thread, persist between tests
    ''' until Fresh replaces them.
    ''' </summary>
    Private ReadOnly worker As Threading.Thread = StartWorker()

    Private Function StartWorker() As Threading.Thread
        Dim thread As New Threading.Thread(Sub()
                                               For Each job As Action In jobs.GetConsumingEnumerable()
                                                   job()
                                               Next
                                           End Sub)
        ' Background keeps the thread from holding the test process open. STA is required for
        ' WinForms and its common dialogs.
        thread.IsBackground = True
        thread.SetApartmentState(Threading.ApartmentState.STA)
        thread.Start()
        Return thread
    End Function

    ''' <summary>
    ''' 在窗体线程上运行 body，其中的断言失败带回测试线程。
    ''' </summary>
    Sub Run(body As Action)
        Dim failure As Runtime.ExceptionServices.ExceptionDispatchInfo = Nothing
        Using done As New Threading.ManualResetEventSlim()
            jobs.Add(Sub()
                         Try
                             body()
                         Catch ex As Exception
                             ' The capture keeps the original stack trace when the failure is
                             ' rethrown on the test thread.
                             failure = Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex)
                         End Try
                         done.Set()
                     End Sub)
            ' Blocks the test until its job has run, so tests never touch forms at the same time.
            done.Wait()
        End Using
        If failure IsNot Nothing Then failure.Throw()
    End Sub

    ''' <summary>
    ''' 点击 item。期间弹出的提示框记下文字后按确定；其它模态窗口依次交给 replies 回答，
    ''' 没有回答可用时直接关闭（用户取消）。返回各提示框的文字。
    ''' </summary>
    Function Click(item As Object, ParamArray replies() As Action(Of Form)) As List(Of String)
        Dim pending As New Queue(Of Action(Of Form))(replies)
        Dim notices As New List(Of String)
        ' Stops later ticks from starting a second reply while one is queued but has not yet run.
        Dim busy As Boolean = False
        ' The WinForms Timer ticks on this thread, including while a modal dialog opened inside
        ' PerformClick pumps messages.
        Using timer As New Timer() With {.Interval = 50}
            AddHandler timer.Tick,
                Sub()
                    Dim dialog As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
                    If dialog Is Nothing Then Return
                    ' A window with a private msgbox_text field counts as a notice: its text is
                    ' recorded, and setting DialogResult closes the modal window.
                    Dim text As Reflection.FieldInfo = dialog.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                    If text IsNot Nothing Then
                        notices.Add(text.GetValue(dialog))
                        dialog.DialogResult = DialogResult.OK
                    ElseIf Not busy Then
                        busy = True
                        ' With no reply left the window is closed, as a user cancelling.
                        Dim reply As Action(Of Form) = If(pending.Count > 0, pending.Dequeue(), Sub(f) f.Close())
                        ' BeginInvoke runs the reply after this tick returns, through the dialog's
                        ' own message loop.
                        dialog.BeginInvoke(Sub()
                                               reply(dialog)
                                               busy = False
                                           End Sub)
                    End If
                End Sub
            timer.Start()
            item.PerformClick()
        End Using
        ' Fails the test if any reply was never used.
        Assert.Empty(pending)
        Return notices
    End Function

    ''' <summary>
    ''' 像用户一样在文件对话框的文件名框中输入 name 并按打开。
    ''' </summary>
    Function TypeFileName(name As String) As Action(Of Form)
        Return Sub(dialog)
                   ' The file name box is the first editable (DropDown) combo box among the
                   ' dialog's controls.
                   All(dialog).OfType(Of ComboBox)().First(Function(box) box.DropDownStyle = ComboBoxStyle.DropDown).Text = name
                   dialog.AcceptButton.PerformClick()
               End Sub
    End Function

    Private Function All(parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(child) {child}.Concat(All(child)))
    End Function

    ''' <summary>
    ''' 新建一个只含 names 这些空文件的临时文件夹。
    ''' </summary>
    Function NewFolder(ParamArray names() As String) As String
        ' A new Guid in "N" form, without hyphens, gives a fresh folder name.
        Dim folder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        For Each name As String In names
            ' Creates any parent folder a name includes, such as a subfolder.
            Directory.CreateDirectory(Path.GetDirectoryName(Path.Combine(folder, name)))
            File.WriteAllText(Path.Combine(folder, name), "")
        Next
        Return folder
    End Function

End Module
