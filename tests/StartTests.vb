Public Class StartTests

    ''' <summary>
    ''' 程序自己的启动：OnCreateMainForm 按命令行选出主窗体。
    ''' </summary>
    Private Class Start
        Inherits Global.Excel读写.My.MyApplication

        Function MainFormFor(ParamArray args() As String) As Form
            InternalCommandLine = New ObjectModel.ReadOnlyCollection(Of String)(args)
            OnCreateMainForm()
            Return MainForm
        End Function
    End Class

    <Fact>
    Sub NoArgumentOpensForm2WithItsImages()
        Ui.Run(Sub()
                   Dim form As Form2 = New Start().MainFormFor()
                   form.Show()
                   Assert.Same(Global.Excel读写.My.MyProject.Forms.Form2, form)
                   Assert.Equal(6, form.ImgList_menu.Images.Count)
                   Assert.NotNull(form.btn_open.Image)
                   Assert.NotNull(form.btn_checkrq.Image)
               End Sub)
    End Sub

    <Fact>
    Sub RenameArgumentOpensReNameWithItsImages()
        Ui.Run(Sub()
                   Dim form As ReName = New Start().MainFormFor("rename")
                   form.Show()
                   Assert.Same(Global.Excel读写.My.MyProject.Forms.ReName, form)
                   Assert.Equal(2, form.ImageList1.Images.Count)
                   Assert.NotNull(form.btn_addfile.Image)
                   Assert.NotNull(form.btn_th.Image)
               End Sub)
    End Sub

End Class
