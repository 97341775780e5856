Namespace My

    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            ' 带参数 rename 启动时打开文件批量重命名，否则打开选择区域数据转换。
            If Me.CommandLineArgs.Contains("rename") Then
                Me.MainForm = Global.Excel读写.ReName
            Else
                Me.MainForm = Global.Excel读写.Form2
            End If
        End Sub

    End Class

End Namespace
