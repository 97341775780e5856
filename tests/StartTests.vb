''' <summary>
''' Checks the program's startup: OnCreateMainForm opens Form2 without arguments and ReName for
''' "rename", makes the chosen form the My.Forms default instance, and loads the images of its image
''' list and toolbar.
''' </summary>
Public Class StartTests

    ''' <summary>
    ''' 程序自己的启动：OnCreateMainForm 按命令行选出主窗体。
    ''' </summary>
    Private Class Start
        Inherits Global.Excel读写.My.MyApplication

        Function MainFormFor(ParamArray args() As String) As Form
            ' CommandLineArgs reads this protected collection, so replacing it lets
            ' OnCreateMainForm see the given arguments without starting the application.
            InternalCommandLine = New ObjectModel.ReadOnlyCollection(Of String)(args)
            OnCreateMainForm()
            Return MainForm
        End Function
    End Class

    ''' <summary>
    ''' 工具栏上每个按钮和下拉菜单项的图片都已载入。
    ''' </summary>
    Private Shared Sub AssertImages(toolbar As ToolStrip)
        Dim items As IEnumerable(Of ToolStripItem) = toolbar.Items.Cast(Of ToolStripItem)().Where(Function(item) TypeOf item IsNot ToolStripSeparator)
        ' Adds the items of each drop-down button, one level deep, so their images are checked
        ' too.
        items = items.Concat(items.OfType(Of ToolStripDropDownButton)().SelectMany(Function(button) button.DropDownItems.Cast(Of ToolStripItem)()))
        Assert.All(items, Sub(item) Assert.NotNull(item.Image))
    End Sub

    <Fact>
    Sub NoArgumentOpensForm2WithItsImages()
        Ui.Run(Sub()
                   Dim form As Form2 = New Start().MainFormFor()
                   form.Show()
                   ' Same instance means code that refers to the default Form2 reaches this
                   ' window.
                   Assert.Same(Global.Excel读写.My.MyProject.Forms.Form2, form)
                   Assert.Equal(6, form.ImgList_menu.Images.Count)
                   AssertImages(form.Tool_menu)
               End Sub)
    End Sub

    <Fact>
    Sub RenameArgumentOpensReNameWithItsImages()
        Ui.Run(Sub()
                   Dim form As ReName = New Start().MainFormFor("rename")
                   form.Show()
                   Assert.Same(Global.Excel读写.My.MyProject.Forms.ReName, form)
                   Assert.Equal(2, form.ImageList1.Images.Count)
                   AssertImages(form.tool1)
                   Assert.NotNull(form.btn_th.Image)
               End Sub)
    End Sub

End Class
