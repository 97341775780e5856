' Previews and performs batch renaming of the files listed in L_file. Either load button fills one
' row per file with four columns: the base name, an empty preview, the extension and the full
' path. Each editing button rewrites only the preview or extension column. It starts from the
' current preview, or from the original name when the preview is empty, so edits stack in the
' order they are clicked. btn_rename_Click alone touches the disk, moving each file that has a
' preview within its own folder. Flag links these steps: loading sets it, renaming clears it, and
' each editing button refuses to run while it is False.
Imports System.IO
Imports System.Text.RegularExpressions

Public Class ReName

    ''' <summary>
    ''' Set to the folder of the first file added by either load button; btn_rename_Click builds
    ''' each target from that file's own folder instead.
    ''' </summary>
    Dim fileDir As String = ""
    Dim title As String = "宝鼎波波提醒！"
    ''' <summary>
    ''' True after either load button and False after btn_rename_Click; every preview, reset and
    ''' extension button checks it before doing anything.
    ''' </summary>
    Dim Flag As Boolean = True '重命名文件状态反应

    ''' <summary>
    ''' Builds a row with only three columns: name, preview and extension. btn_rename_Click reads
    ''' the full path from SubItems(3), which only the four-argument overload adds.
    ''' </summary>
    Sub AddFileName(fileName As String, newName As String, ext As String)

        Dim l As New ListViewItem()
        l.ImageIndex = 1 '显示图片2
        l.Text = fileName '文件名
        l.SubItems.Add(newName) '添加到第二个元素
        l.SubItems.Add(ext)
        L_file.Items.Add(l)

    End Sub

    ''' <summary>
    ''' Builds the row layout that every other method reads by position. SubItems(0) is the base
    ''' name without extension, (1) is the preview name (empty means unchanged so far), (2) is the
    ''' extension including its dot, and (3) is the full path. Reordering these breaks every button
    ''' that indexes them.
    ''' </summary>
    Sub AddFileName(fileName As String, newName As String, ext As String, fullname As String)

        Dim l As New ListViewItem()
        l.ImageIndex = 1 '显示图片2
        l.Text = fileName '文件名
        l.SubItems.Add(newName) '添加到第二个元素
        l.SubItems.Add(ext)
        l.SubItems.Add(fullname)
        L_file.Items.Add(l)

    End Sub

    '正则表达式   
    Public Function RegexStr(reg As String, mes As String) As String
        ' Keeps only the parts of mes that match reg, joined in order, and drops everything
        ' between them. For example, reg "[A-Za-z]+" on "ab12cd" finds "ab" and "cd" and returns
        ' "abcd". Zero-length matches from patterns such as {0,} add empty strings and change
        ' nothing. If nothing matches, the result is empty.
        Dim joined As String = ""
        Dim matchs As MatchCollection = Regex.Matches(mes, reg)
        For Each match As Match In matchs
            joined += match.Groups(0).ToString
        Next
        Return joined '返回拼接后的匹配内容
    End Function

    Public Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。

    End Sub
    ''' <summary>
    ''' Public so that code outside this form can fill them. s_word carries the text for the prefix
    ''' and suffix buttons; s_oldext and s_newext carry the extensions for btn_ext_Click. Each
    ''' caller clears its fields before showing the dialog and reads them after it closes.
    ''' </summary>
    Public s_word As String = ""
    Public s_oldext As String
    Public s_newext As String

    Private Sub ReName_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Only Details view shows the subitems as columns; the other views show just the item text
        ' and icon, hiding the preview and extension.
        L_file.View = View.Details

    End Sub

    Private Sub btn_addfile_Click(sender As Object, e As EventArgs) Handles btn_addfile.Click

        Dim result As DialogResult
        result = OpenFile.ShowDialog()
        Dim name As String
        Dim ext As String
        Dim fullname As String
        Dim complete As Integer = 0
        If result = DialogResult.OK Then
            '清空列表，再添加内容
            L_file.Items.Clear()
            ' Flag returns to True because the rows now hold current names and paths again.
            Flag = True
            For Each filename As String In OpenFile.FileNames

                ext = System.IO.Path.GetExtension(filename) '后缀
                name = System.IO.Path.GetFileNameWithoutExtension(filename)  '名字
                fullname = filename  '完整
                ' The preview column starts empty, which every button reads as the file keeping
                ' its original name.
                AddFileName(name, "", ext, fullname)

                '重命名转存时需要用到
                If complete = 0 Then

                    ' Only the first file's folder is kept; complete becomes 1 after it, so later
                    ' files do not overwrite fileDir.
                    fileDir = System.IO.Path.GetDirectoryName(filename)
                    complete = 1

                End If

            Next

        End If
    End Sub
    Private Sub btn_addfolder_Click(sender As Object, e As EventArgs) Handles btn_addfolder.Click
        Dim fullname As String
        Dim ext As String
        Dim name As String
        Dim fn As String = ""
        Dim result As DialogResult
        result = FBD_file.ShowDialog()

        Dim complete As Integer = 0
        If result = DialogResult.OK Then
            '清空列表，再添加内容
            L_file.Items.Clear()
            Flag = True
            ' Directory.GetFiles with AllDirectories lists the chosen folder and all its
            ' subfolders, so rows can come from different directories. Each file is later renamed
            ' inside its own directory.
            fn = FBD_file.SelectedPath
            '选择实现（所有文件夹和子文件夹）
            For Each s As String In Directory.GetFiles(fn, "*.*", SearchOption.AllDirectories)
                ext = System.IO.Path.GetExtension(s) '后缀
                name = System.IO.Path.GetFileNameWithoutExtension(s)  '名字
                fullname = s  '完整
                AddFileName(name, "", ext, fullname)

                '重命名转存时需要用到
                If complete = 0 Then
                    fileDir = System.IO.Path.GetDirectoryName(s)
                    complete = 1
                End If

            Next

        End If

    End Sub
    Private Sub btn_th_Click(sender As Object, e As EventArgs) Handles btn_th.Click
        '替换关键文字为新的内容
        Dim sum As Integer = L_file.Items.Count
        Dim oldname As String
        Dim newname As String
        Dim fullname As String = ""
        ' Both fields are trimmed, so leading or trailing spaces can neither be searched for nor
        ' inserted.
        Dim oldstr As String = txt_old.Text.Trim
        Dim newstr As String = txt_new.Text.Trim
        If Flag = False Then

            MessageBox.Show("重命名文件后文件名已经更改，请重新加载文件或文件夹！", title, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return

        End If
        If sum < 1 Then

            MessageBox.Show("没有需要修改的文件，请选择文件后重试！", title, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return

        End If
        ' An empty search text returns silently, because String.Replace rejects an empty old value
        ' with an exception. An empty replacement is allowed and deletes every occurrence.
        If oldstr.Length < 1 Then

            Return

        End If
        For i As Integer = 0 To sum - 1 '显示之前修改过的值

            Dim item As New ListViewItem()
            item = L_file.Items(i) '将值写入到ListViewItem中显示
            oldname = item.SubItems(0).Text '获取文件的原始名称

            newname = item.SubItems(1).Text

            ' Starting from the current preview lets edits stack. With preview "a-b" and "-"
            ' replaced by "_", the result is "a_b"; with an empty preview the original name is
            ' used.
            If newname.Length < 1 Then

                newname = oldname

            End If

            ' Replace is ordinal and case-sensitive and changes all occurrences, so "aXa" with "a"
            ' replaced by "b" gives "bXb".
            newname = newname.Replace(oldstr, newstr)

            item.SubItems(1).Text = newname

        Next

    End Sub
    Private Sub btn_gz1_Click(sender As Object, e As EventArgs) Handles btn_gz1.Click
        Dim sum As Integer = L_file.Items.Count
        Dim oldname As String
        Dim newname As String
        Dim regstr As String = ""

        If Flag = False Then

            MessageBox.Show("重命名文件后文件名已经更改，请重新加载文件或文件夹！", title, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return

        End If
        If sum < 1 Then

            MessageBox.Show("没有需要修改的文件，请选择文件后重试！", title, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return

        End If
        For i As Integer = 0 To sum - 1 '显示之前修改过的值

            Dim item As New ListViewItem()
            item = L_file.Items(i) '将值写入到ListViewItem中显示
            oldname = item.SubItems(0).Text '获取文件的原始名称

            newname = item.SubItems(1).Text

            If newname.Length < 1 Then

                newname = oldname

            End If
            regstr = "[\u4e00-\u9fa5]{0,}"

            newname = RegexStr(regstr, newname)

            item.SubItems(1).Text = newname

        Next

    End Sub

    Private Sub btn_gz2_Click(sender As Object, e As EventArgs) Handles btn_gz2.Click
        Dim sum As Integer = L_file.Items.Count
        Dim oldname As String
        Dim newname As String
        Dim regstr As String = ""

        If Flag = False Then

            MessageBox.Show("重命名文件后文件名已经更改，请重新加载文件或文件夹！", title, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return

        End If
        If sum < 1 Then

            MessageBox.Show("没有需要修改的文件，请选择文件后重试！", title, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return

        End If
        For i As Integer = 0 To sum - 1 '显示之前修改过的值

            Dim item As New ListViewItem()
            item = L_file.Items(i) '将值写入到ListViewItem中显示
            oldname = item.SubItems(0).Text '获取文件的原始名称

            newname = item.SubItems(1).Text

            If newname.Length < 1 Then

                newname = oldname

            End If
            ' Keeps only ASCII letters, so "v2_Report" becomes "vReport"; a name with no letters
            ' becomes empty and is skipped at rename.
            regstr = "[A-Za-z]+"

            newname = RegexStr(regstr, newname)

            item.SubItems(1).Text = newname

        Next

    End Sub

    Private Sub btn_gz3_Click(sender As Object, e As EventArgs) Handles btn_gz3.Click
        Dim sum As Integer = L_file.Items.Count
        Dim oldname As String
        Dim newname As String
        Dim regstr As String = ""

        If Flag = False Then

            MessageBox.Show("重命名文件后文件名已经更改，请重新加载文件或文件夹！", title, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return

        End If
        If sum < 1 Then

            MessageBox.Show("没有需要修改的文件，请选择文件后重试！", title, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return

        End If
        For i As Integer = 0 To sum - 1 '显示之前修改过的值

            Dim item As New ListViewItem()
            item = L_file.Items(i) '将值写入到ListViewItem中显示
            oldname = item.SubItems(0).Text '获取文件的原始名称

            newname = item.SubItems(1).Text

            If newname.Length < 1 Then

                newname = oldname

            End If
            ' Same range as btn_gz1_Click but also keeps the digits 0-9, dropping letters, spaces
            ' and punctuation.
            regstr = "[\u4e00-\u9fa50-9]{0,}"

            newname = RegexStr(regstr, newname)

            item.SubItems(1).Text = newname

        Next

    End Sub

    Private Sub btn_gz4_Click(sender As Object, e As EventArgs) Handles btn_gz4.Click
        Dim sum As Integer = L_file.Items.Count
        Dim oldname As String
        Dim newname As String
        Dim regstr As String = ""

        If Flag = False Then

            MessageBox.Show("重命名文件后文件名已经更改，请重新加载文件或文件夹！", title, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return

        End If
        If sum < 1 Then

            MessageBox.Show("没有需要修改的文件，请选择文件后重试！", title, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return

        End If
        For i As Integer = 0 To sum - 1 '显示之前修改过的值

            Dim item As New ListViewItem()
            item = L_file.Items(i) '将值写入到ListViewItem中显示
            oldname = item.SubItems(0).Text '获取文件的原始名称

            newname = item.SubItems(1).Text

            If newname.Length < 1 Then

                newname = oldname

            End If
            regstr = "[\u4E00-\u9FA5A-Za-z0-9]+"

            newname = RegexStr(regstr, newname)

            item.SubItems(1).Text = newname

        Next
    End Sub

    Private Sub btn_gz5_Click(sender As Object, e As EventArgs) Handles btn_gz5.Click
        Dim sum As Integer = L_file.Items.Count
        Dim oldname As String
        Dim newname As String
        Dim regstr As String = ""
        Dim backstr As String = ""

        If Flag = False Then

            MessageBox.Show("重命名文件后文件名已经更改，请重新加载文件或文件夹！", title, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return

        End If
        If sum < 1 Then

            MessageBox.Show("没有需要修改的文件，请选择文件后重试！", title, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return

        End If
        For i As Integer = 0 To sum - 1 '显示之前修改过的值

            Dim item As New ListViewItem()
            item = L_file.Items(i) '将值写入到ListViewItem中显示
            oldname = item.SubItems(0).Text '获取文件的原始名称

            newname = item.SubItems(1).Text

            If newname.Length < 1 Then

                newname = oldname

            End If
            ' Bracket removal runs in three steps. The other bracket kinds are first turned into
            ' round ones. Each lazy \(.*?\) match is then deleted along with its contents.
            ' Finally, any unpaired round bracket that remains is stripped.
            regstr = "\(.*?\)"

            newname = newname.Replace("【", "(").Replace("】", ")").Replace("{", "(").Replace("}", ")").Replace("[", "(").Replace("]", ")")

            Dim matchs As MatchCollection = Regex.Matches(newname, regstr)
            '匹配字符

            For Each match As Match In matchs
                ' Replace removes every copy of the matched text at once, so a repeated group
                ' disappears on its first pass. Example: "a【b】c[d]" becomes "a(b)c(d)", the
                ' matches "(b)" and "(d)" are removed, and the result is "ac".
                newname = newname.Replace(match.Groups(0).ToString, backstr)
            Next

            newname = newname.Replace("(", "").Replace(")", "")

            item.SubItems(1).Text = newname

        Next

    End Sub

    Private Sub btn_gz6_Click(sender As Object, e As EventArgs) Handles btn_gz6.Click
        Dim sum As Integer = L_file.Items.Count
        Dim oldname As String
        Dim newname As String
        Dim regstr As String = ""

        If Flag = False Then

            MessageBox.Show("重命名文件后文件名已经更改，请重新加载文件或文件夹！", title, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return

        End If
        If sum < 1 Then

            MessageBox.Show("没有需要修改的文件，请选择文件后重试！", title, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return

        End If
        For i As Integer = 0 To sum - 1 '显示之前修改过的值

            Dim item As New ListViewItem()
            item = L_file.Items(i) '将值写入到ListViewItem中显示
            oldname = item.SubItems(0).Text '获取文件的原始名称

            newname = item.SubItems(1).Text

            If newname.Length < 1 Then

                newname = oldname

            End If
            ' Same set as btn_gz4_Click plus underscore and hyphen, so "a-b_c d" matches "a-b_c"
            ' and "d" and becomes "a-b_cd".
            regstr = "[\u4E00-\u9FA5A-Za-z0-9_-]+"

            newname = RegexStr(regstr, newname)

            item.SubItems(1).Text = newname

        Next

    End Sub

    Private Sub btn_reset_Click(sender As Object, e As EventArgs) Handles btn_reset.Click
        Dim sum As Integer = L_file.Items.Count
        Dim oldname As String = ""
        Dim newname As String = ""

        If Flag = False Then

            MessageBox.Show("重命名文件后文件名已经更改，请重新加载文件或文件夹！", title, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return

        End If
        If sum < 1 Then

            MessageBox.Show("没有需要修改的文件，请选择文件后重试！", title, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return

        End If
        For i As Integer = 0 To sum - 1 '显示之前修改过的值

            Dim item As New ListViewItem()
            item = L_file.Items(i) '将值写入到ListViewItem中显示
            ' Clears any row colour and empties the preview, returning every row to its original
            ' name. Because of the Flag check above, this cannot run after a rename; reloading
            ' rebuilds the list instead.
            L_file.Items(i).BackColor = Color.Transparent

            item.SubItems(1).Text = ""

        Next

    End Sub

    Private Sub btn_rename_Click(sender As Object, e As EventArgs) Handles btn_rename.Click
        Dim sum As Integer = L_file.Items.Count
        Dim ext As String
        Dim newname As String = ""
        Dim successf As Integer = 0
        Dim faile As Integer = 0
        Dim fullname As String
        If sum < 1 Then

            MessageBox.Show("当前文件列表是空的哦！", title, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return

        End If
        For i As Integer = 0 To sum - 1 '显示之前修改过的值

            Dim item As New ListViewItem()
            item = L_file.Items(i) '将值写入到ListViewItem中显示
            fullname = item.SubItems(3).Text '获取文件的完整路径
            newname = item.SubItems(1).Text

            ext = item.SubItems(2).Text

            ' Rows with an empty preview are skipped and counted neither as successes nor as
            ' failures. An extension changed by btn_ext_Click alone is therefore not applied
            ' unless the preview also has text.
            If newname.Length < 1 Then

                '文件名为空时不处理
                Continue For
            End If
            Try
                ' The target joins the file's own folder, the preview and column 2 as-is.
                ' File.Move throws if the target already exists or the source is missing or
                ' locked. The catch marks such a row yellow and counts it, so one failure does not
                ' stop the remaining rows.
                System.IO.File.Move(fullname, System.IO.Path.GetDirectoryName(fullname) + "\" + newname + ext)
                L_file.Items(i).BackColor = Color.YellowGreen
                successf = successf + 1
            Catch ex As Exception

                L_file.Items(i).BackColor = Color.Yellow
                faile = faile + 1

            End Try
        Next
        MessageBox.Show("文件重命名已完成，成功" & successf & "个，失败" & faile & "个！", title, MessageBoxButtons.OK, MessageBoxIcon.Information)
        ' From here on, every editing button refuses to run until the files or folder are loaded
        ' again. Column 0 and column 3 still hold the names and paths from before the rename, so
        ' further previews would point at files that may no longer exist.
        Flag = False

    End Sub

    Private Sub btn_xh3_Click(sender As Object, e As EventArgs) Handles btn_xh3.Click
        Dim sum As Integer


        Dim oldname As String
        Dim newname As String
        Dim head As String
        If Flag = False Then

            MessageBox.Show("重命名文件后文件名已经更改，请重新加载文件或文件夹！", title, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return

        End If

        ' Cleared first so a value left from an earlier dialog cannot be taken as this one.
        s_word = ""
        Dim inp As New FrmInputDialog()
        inp.ShowDialog()

        ' The prefix is taken from s_word after the dialog closes. An empty value, as left when the
        ' dialog is closed without 确定, cancels without changing any row.
        head = s_word
        If head.Length < 1 Then

            Return

        End If

        sum = L_file.Items.Count

        oldname = ""
        newname = ""
        If sum < 1 Then

            MessageBox.Show("没有需要修改的文件，请选择文件后重试！", title, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return

        End If
        For i As Integer = 0 To sum - 1 '显示之前修改过的值

            Dim item As New ListViewItem()
            item = L_file.Items(i)

            '将值写入到ListViewItem中显示
            oldname = item.SubItems(0).Text '获取原始文件名称
            newname = item.SubItems(1).Text

            If newname.Length < 1 Then

                newname = oldname

            End If

            ' The prefix goes before the current preview, so "new_" with preview "1-cat" gives
            ' "new_1-cat".
            newname = head + newname
            item.SubItems(1).Text = newname

        Next

    End Sub

    Private Sub btn_xh4_Click(sender As Object, e As EventArgs) Handles btn_xh4.Click
        Dim sum As Integer


        Dim oldname As String
        Dim newname As String
        Dim head As String
        If Flag = False Then

            MessageBox.Show("重命名文件后文件名已经更改，请重新加载文件或文件夹！", title, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return

        End If

        ' Cleared first so a value left from an earlier dialog cannot be taken as this one.
        s_word = ""
        Dim inp As New FrmInputDialog()
        inp.ShowDialog()

        ' The suffix is taken from s_word after the dialog closes. An empty value, as left when the
        ' dialog is closed without 确定, cancels without changing any row.
        head = s_word
        If head.Length < 1 Then

            Return

        End If

        sum = L_file.Items.Count

        oldname = ""
        newname = ""
        If sum < 1 Then

            MessageBox.Show("没有需要修改的文件，请选择文件后重试！", title, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return

        End If
        For i As Integer = 0 To sum - 1 '显示之前修改过的值

            Dim item As New ListViewItem()
            item = L_file.Items(i)

            '将值写入到ListViewItem中显示
            oldname = item.SubItems(0).Text '获取原始文件名称
            newname = item.SubItems(1).Text

            If newname.Length < 1 Then

                newname = oldname

            End If

            ' The suffix is added to the base name only, because the extension stays in column 2.
            ' A ".jpg" row named "cat" with "_v2" is renamed to "cat_v2.jpg".
            newname = newname + head
            item.SubItems(1).Text = newname

        Next

    End Sub

    Private Sub btn_xh1_Click(sender As Object, e As EventArgs) Handles btn_xh1.Click
        Dim sum As Integer
        Dim oldname As String
        Dim newname As String

        If Flag = False Then

            MessageBox.Show("重命名文件后文件名已经更改，请重新加载文件或文件夹！", title, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return

        End If

        sum = L_file.Items.Count

        oldname = ""
        newname = ""
        If sum < 1 Then

            MessageBox.Show("没有需要修改的文件，请选择文件后重试！", title, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return

        End If
        For i As Integer = 0 To sum - 1 '显示之前修改过的值

            Dim item As New ListViewItem()
            item = L_file.Items(i)

            '将值写入到ListViewItem中显示
            oldname = item.SubItems(0).Text '获取原始文件名称
            newname = item.SubItems(1).Text

            If newname.Length < 1 Then

                newname = oldname

            End If

            ' Numbers follow the current row order, start at 1 and have no padding. Rows "cat" and
            ' "dog" become "1-cat" and "2-dog"; the tenth row gets "10-", which sorts as text
            ' before "2-".
            newname = (i + 1).ToString + "-" + newname
            item.SubItems(1).Text = newname

        Next

    End Sub

    Private Sub btn_xh2_Click(sender As Object, e As EventArgs) Handles btn_xh2.Click
        Dim sum As Integer
        Dim oldname As String
        Dim newname As String

        If Flag = False Then

            MessageBox.Show("重命名文件后文件名已经更改，请重新加载文件或文件夹！", title, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return

        End If

        sum = L_file.Items.Count

        oldname = ""
        newname = ""
        If sum < 1 Then

            MessageBox.Show("没有需要修改的文件，请选择文件后重试！", title, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return

        End If
        For i As Integer = 0 To sum - 1 '显示之前修改过的值

            Dim item As New ListViewItem()
            item = L_file.Items(i)

            '将值写入到ListViewItem中显示
            oldname = item.SubItems(0).Text '获取原始文件名称
            newname = item.SubItems(1).Text

            If newname.Length < 1 Then

                newname = oldname

            End If

            ' Same numbering as btn_xh1_Click but after the name, so "cat" in the first row
            ' becomes "cat-1". Clicking again appends once more, giving "cat-1-1".
            newname = newname + "-" + (i + 1).ToString
            item.SubItems(1).Text = newname

        Next

    End Sub

    Private Sub btn_ext_Click(sender As Object, e As EventArgs) Handles btn_ext.Click
        '包含才进行替换，不要暴力替换
        Dim sum As Integer
        Dim newname As String
        Dim extname As String
        Dim replaceext As String
        If Flag = False Then

            MessageBox.Show("重命名文件后文件名已经更改，请重新加载文件或文件夹！", title, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return

        End If
        ' Cleared before the dialog so that values from an earlier use cannot carry over. If
        ' either field is left empty, the method returns right after the dialog.
        s_newext = ""
        s_oldext = ""

        Dim inp As New ExtensionDialog()
        inp.ShowDialog()

        If s_newext.Length < 1 Or s_oldext.Length < 1 Then

            Return

        End If
        sum = L_file.Items.Count

        newname = ""
        extname = ""
        replaceext = ""
        If sum < 1 Then

            MessageBox.Show("没有需要修改的文件，请选择文件后重试！", title, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return

        End If
        ' Only column 2 changes; the preview name and the full path are left as they are.
        For i As Integer = 0 To sum - 1 '显示之前修改过的值

            Dim item As New ListViewItem()
            item = L_file.Items(i)

            '将值写入到ListViewItem中显示

            replaceext = item.SubItems(2).Text '获取原始文件后缀
            ' Contains is a case-sensitive substring test. For example, old "jp" matches ".jpeg"
            ' and ".jpg", and the whole column is replaced. The new value is joined to the name
            ' as-is in btn_rename_Click, so it needs its own leading dot.
            If replaceext.Contains(s_oldext) Then

                item.SubItems(2).Text = s_newext '后缀发生了改变

            End If

        Next

        ' Shown even when no row's extension contained the old value and nothing changed.
        MessageBox.Show("文件后缀名称替换完成！", title, MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub
End Class
