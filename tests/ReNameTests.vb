''' <summary>
''' Tests that drive the ReName form on the shared form thread, loading files either by typing names
''' into the file dialog or by accepting the folder browser. Each test starts from a new default
''' ReName from Fresh. It applies replace, character rules, numbering, input-dialog text or an
''' extension change, then reads the previews from the list's rows. Input and Extensions are replies
''' that fill a dialog and press OK, and the notices Ui.Click returns are compared with the form's
''' messages. Rename tests then check the files in a temporary folder and each row's colour.
''' </summary>
Public Class ReNameTests

    ''' <summary>
    ''' This is the notice every naming button shows while the list is empty. Assert.Equal({Empty},
    ''' ...) expects it as the only notice.
    ''' </summary>
    Private Const Empty As String = "没有需要修改的文件，请选择文件后重试！"

    ''' <summary>
    ''' 程序打开的 ReName 默认实例，换成新的一个。
    ''' </summary>
    Private Shared Function Fresh() As ReName
        ' Setting the default instance to Nothing disposes the old form, and reading it again
        ' creates a new one, so no list or preview carries over between tests.
        Global.Excel读写.My.MyProject.Forms.ReName = Nothing
        Global.Excel读写.My.MyProject.Forms.ReName.Show()
        Return Global.Excel读写.My.MyProject.Forms.ReName
    End Function

    ''' <summary>
    ''' 用“添加文件夹”载入 folder：对话框停在 folder，用户按确定。
    ''' </summary>
    Private Shared Function AddFolder(form As ReName, folder As String) As List(Of String)
        ' The folder browser opens at SelectedPath, so pressing its accept button loads folder.
        form.FBD_file.SelectedPath = folder
        Return Ui.Click(form.btn_addfolder, Sub(dialog) dialog.AcceptButton.PerformClick())
    End Function

    Private Shared Function Loaded(ParamArray names() As String) As ReName
        Dim form As ReName = Fresh()
        AddFolder(form, Ui.NewFolder(names))
        Return form
    End Function

    Private Shared Function Rows(form As ReName) As IEnumerable(Of ListViewItem)
        Return form.L_file.Items.Cast(Of ListViewItem)()
    End Function

    Private Shared Function Preview(form As ReName) As String
        ' Column 1 is the preview of the new name. Single requires the list to hold exactly one
        ' row.
        Return Rows(form).Single().SubItems(1).Text
    End Function

    ''' <summary>
    ''' 在 FrmInputDialog 中输入 text 并按确定。
    ''' </summary>
    Private Shared Function Input(text As String) As Action(Of Form)
        Return Sub(dialog)
                   ' Pressing OK runs btn_ok_Click, which stores the text in ReName.s_word and
                   ' closes the dialog.
                   DirectCast(dialog, FrmInputDialog).txt_word.Text = text
                   DirectCast(dialog, FrmInputDialog).btn_ok.PerformClick()
               End Sub
    End Function

    ''' <summary>
    ''' 在 ExtensionDialog 中输入原后缀名和新后缀名并按确定。
    ''' </summary>
    Private Shared Function Extensions(oldext As String, newext As String) As Action(Of Form)
        Return Sub(dialog)
                   ' The extensions are typed without a leading dot, as a user would type them.
                   DirectCast(dialog, ExtensionDialog).txt_oldext.Text = oldext
                   DirectCast(dialog, ExtensionDialog).txt_newext.Text = newext
                   DirectCast(dialog, ExtensionDialog).btn_ok.PerformClick()
               End Sub
    End Function

    <Fact>
    Sub AddFilesReplacesTheList()
        Ui.Run(Sub()
                   Dim folder As String = Ui.NewFolder("a.txt", "b.dat")
                   Dim form As ReName = Fresh()
                   Ui.Click(form.btn_addfile, Ui.TypeFileName(Path.Combine(folder, "a.txt")))
                   ' The quoted, space-separated pair is how a multi-select file dialog takes two
                   ' names. Only a and b are expected afterwards, so this second pick replaces the
                   ' first list instead of adding to it.
                   Ui.Click(form.btn_addfile, Ui.TypeFileName($"""{Path.Combine(folder, "a.txt")}"" ""{Path.Combine(folder, "b.dat")}"""))
                   ' Row text is the name without its extension. Sorting removes any dependence on
                   ' the order of the rows.
                   Assert.Equal({"a", "b"}, Rows(form).Select(Function(row) row.Text).OrderBy(Function(name) name))
                   Dim a As ListViewItem = Rows(form).Single(Function(row) row.Text = "a")
                   ' The columns are the name, an empty preview, the extension with its dot, and
                   ' the full path.
                   Assert.Equal({"a", "", ".txt", Path.Combine(folder, "a.txt")}, a.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(item) item.Text))
               End Sub)
    End Sub

    <Fact>
    Sub AddFolderListsEveryFileBelowIt()
        Ui.Run(Sub()
                   ' A file in a subfolder is listed too, so the folder is read to every depth.
                   Dim form As ReName = Loaded("a.txt", Path.Combine("子目录", "c.md"))
                   Assert.Equal({"a", "c"}, Rows(form).Select(Function(row) row.Text).OrderBy(Function(name) name))
               End Sub)
    End Sub

    <Fact>
    Sub ReplaceChainsOnThePreview()
        Ui.Run(Sub()
                   Dim form As ReName = Loaded("报告v1.txt")
                   form.txt_old.Text = "v1"
                   form.txt_new.Text = "v2"
                   Ui.Click(form.btn_th)
                   form.txt_old.Text = "报告"
                   form.txt_new.Text = "总结"
                   ' The second replace works on the preview "报告v2" rather than the original name,
                   ' so the result is "总结v2", without the extension.
                   Ui.Click(form.btn_th)
                   Assert.Equal("总结v2", Preview(form))
               End Sub)
    End Sub

    <Fact>
    Sub RulesKeepTheChosenCharacters()
        Ui.Run(Sub()
                   Dim form As ReName = Loaded("报告v2 (草稿)_终-稿!.txt")
                   ' For "报告v2 (草稿)_终-稿!" the rules give: Chinese only, letters only, Chinese with
                   ' digits, Chinese with letters and digits, the bracketed part removed, and
                   ' spaces, brackets and "!" removed while "_" and "-" stay.
                   For Each pair In {(form.btn_gz1, "报告草稿终稿"), (form.btn_gz2, "v"), (form.btn_gz3, "报告2草稿终稿"), (form.btn_gz4, "报告v2草稿终稿"), (form.btn_gz5, "报告v2 _终-稿!"), (form.btn_gz6, "报告v2草稿_终-稿")}
                       ' Reset before each rule makes every rule start from the original name
                       ' instead of the last rule's result.
                       Ui.Click(form.btn_reset)
                       Ui.Click(pair.Item1)
                       Assert.Equal(pair.Item2, Preview(form))
                   Next
               End Sub)
    End Sub

    <Fact>
    Sub NumbersGoBeforeAndAfterTheName()
        Ui.Run(Sub()
                   Dim form As ReName = Loaded("a.txt", "b.txt")
                   Ui.Click(form.btn_xh1)
                   Ui.Click(form.btn_xh2)
                   For Each row As ListViewItem In Rows(form)
                       ' The row's position from 1 goes before and after the name, joined by
                       ' hyphens. For the first row "a" that gives "1-a-1".
                       Assert.Equal($"{row.Index + 1}-{row.Text}-{row.Index + 1}", row.SubItems(1).Text)
                   Next
               End Sub)
    End Sub

    <Fact>
    Sub TextFromInputDialogGoesBeforeAndAfterTheName()
        Ui.Run(Sub()
                   Dim form As ReName = Loaded("a.txt")
                   Ui.Click(form.btn_xh3, Input("新"))
                   Ui.Click(form.btn_xh4, Input("旧"))
                   Assert.Equal("新a旧", Preview(form))
                   ' 关闭输入框（取消）不再用上一次的文字。
                   Ui.Click(form.btn_xh3)
                   Assert.Equal("新a旧", Preview(form))
               End Sub)
    End Sub

    <Fact>
    Sub ExtensionChangesRowsHoldingTheOldOne()
        Ui.Run(Sub()
                   Dim form As ReName = Loaded("a.txt", "b.dat")
                   Assert.Equal({"文件后缀名称替换完成！"}, Ui.Click(form.btn_ext, Extensions("txt", "md")))
                   ' Only rows whose extension matched the old one change, and the dot is kept:
                   ' ".txt" becomes ".md", while ".dat" stays.
                   Assert.Equal(".md", Rows(form).Single(Function(row) row.Text = "a").SubItems(2).Text)
                   Assert.Equal(".dat", Rows(form).Single(Function(row) row.Text = "b").SubItems(2).Text)
               End Sub)
    End Sub

    <Fact>
    Sub ResetClearsThePreviews()
        Ui.Run(Sub()
                   Dim form As ReName = Loaded("a.txt")
                   Ui.Click(form.btn_xh1)
                   Ui.Click(form.btn_reset)
                   ' Reset clears a preview back to the empty string.
                   Assert.Equal("", Preview(form))
               End Sub)
    End Sub

    <Fact>
    Sub RenameMovesTheFilesOnDisk()
        Ui.Run(Sub()
                   Dim folder As String = Ui.NewFolder("a.txt", "b.txt")
                   Dim form As ReName = Fresh()
                   AddFolder(form, folder)
                   Ui.Click(form.btn_xh1)
                   Assert.Equal({"文件重命名已完成，成功2个，失败0个！"}, Ui.Click(form.btn_rename))
                   For Each row As ListViewItem In Rows(form)
                       ' Each file's new name is its preview plus its original extension, for
                       ' example "1-a.txt".
                       Assert.True(File.Exists(Path.Combine(folder, row.SubItems(1).Text & ".txt")))
                       Assert.Equal(Color.YellowGreen, row.BackColor)
                   Next
                   ' Two files before and two after: the files are renamed in place, not copied.
                   Assert.Equal(2, Directory.GetFiles(folder).Length)
               End Sub)
    End Sub

    <Fact>
    Sub RulesOnAnEmptyListShowNotice()
        Ui.Run(Sub()
                   Dim form As ReName = Fresh()
                   ' Typed as Object so one array can hold buttons of any control type; Ui.Click
                   ' calls PerformClick late bound.
                   For Each button As Object In {form.btn_th, form.btn_gz1, form.btn_gz2, form.btn_gz3, form.btn_gz4, form.btn_gz5, form.btn_gz6, form.btn_xh1, form.btn_xh2, form.btn_reset}
                       Assert.Equal({Empty}, Ui.Click(button))
                   Next
                   ' Buttons that open a dialog first take their reply, then show the same notice.
                   Assert.Equal({Empty}, Ui.Click(form.btn_xh3, Input("新")))
                   Assert.Equal({Empty}, Ui.Click(form.btn_ext, Extensions("txt", "md")))
               End Sub)
    End Sub

    <Fact>
    Sub EmptySearchOrInputChangesNothing()
        Ui.Run(Sub()
                   Dim form As ReName = Loaded("a.txt")
                   ' A search made only of a space, like the empty input below, gives no notice
                   ' and no change.
                   form.txt_old.Text = " "
                   Assert.Empty(Ui.Click(form.btn_th))
                   Assert.Empty(Ui.Click(form.btn_xh3, Input("")))
                   Assert.Equal("", Preview(form))
               End Sub)
    End Sub

    <Fact>
    Sub OneLetterExtensionIsRefused()
        Ui.Run(Sub()
                   Dim form As ReName = Loaded("a.txt")
                   ' A one-letter old extension is refused with this notice, and the row keeps
                   ' ".txt".
                   Assert.Equal({"后缀名长度不能超过五个字母！"}, Ui.Click(form.btn_ext, Extensions("t", "md")))
                   Assert.Equal(".txt", Rows(form).Single().SubItems(2).Text)
               End Sub)
    End Sub

    <Fact>
    Sub RenameOntoAnExistingFileFails()
        Ui.Run(Sub()
                   Dim folder As String = Ui.NewFolder("a.txt", "b.txt")
                   Dim form As ReName = Fresh()
                   Ui.Click(form.btn_addfile, Ui.TypeFileName(Path.Combine(folder, "a.txt")))
                   form.txt_old.Text = "a"
                   form.txt_new.Text = "b"
                   ' Replacing "a" with "b" makes the preview "b", and b.txt already exists in the
                   ' folder.
                   Ui.Click(form.btn_th)
                   Assert.Equal({"文件重命名已完成，成功0个，失败1个！"}, Ui.Click(form.btn_rename))
                   ' The failed row turns Yellow and a.txt stays on disk, which matches the count
                   ' of 0 renamed and 1 failed.
                   Assert.Equal(Color.Yellow, Rows(form).Single().BackColor)
                   Assert.True(File.Exists(Path.Combine(folder, "a.txt")))
               End Sub)
    End Sub

    <Fact>
    Sub RulesRefuseAfterRenameUntilTheListIsLoadedAgain()
        Ui.Run(Sub()
                   Dim folder As String = Ui.NewFolder("a.txt")
                   Dim form As ReName = Fresh()
                   AddFolder(form, folder)
                   Ui.Click(form.btn_xh1)
                   Ui.Click(form.btn_rename)
                   ' After a rename the list refers to old names, so rules are refused until files
                   ' are loaded again.
                   Assert.Equal({"重命名文件后文件名已经更改，请重新加载文件或文件夹！"}, Ui.Click(form.btn_gz2))
                   AddFolder(form, folder)
                   Assert.Empty(Ui.Click(form.btn_gz2))
                   ' Reloading finds the renamed "1-a", and keeping only English letters leaves
                   ' "a".
                   Assert.Equal("a", Preview(form))
               End Sub)
    End Sub

End Class
