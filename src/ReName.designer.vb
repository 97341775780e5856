<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReName
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReName))
        Me.tool1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txt_new = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_old = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.L_file = New System.Windows.Forms.ListView()
        Me.oldname = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.newname = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.extname = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.fullname = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.OpenFile = New System.Windows.Forms.OpenFileDialog()
        Me.FBD_file = New System.Windows.Forms.FolderBrowserDialog()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.btn_th = New System.Windows.Forms.Button()
        Me.btn_addfile = New System.Windows.Forms.ToolStripButton()
        Me.btn_addfolder = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.btn_gz1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btn_gz2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btn_gz3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btn_gz4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btn_gz5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btn_gz6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripDropDownButton2 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.btn_xh1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btn_xh2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btn_xh3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btn_xh4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btn_ext = New System.Windows.Forms.ToolStripButton()
        Me.btn_reset = New System.Windows.Forms.ToolStripButton()
        Me.btn_rename = New System.Windows.Forms.ToolStripButton()
        Me.tool1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'tool1
        '
        Me.tool1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tool1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.tool1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_addfile, Me.ToolStripSeparator1, Me.btn_addfolder, Me.ToolStripSeparator2, Me.ToolStripDropDownButton1, Me.ToolStripSeparator3, Me.ToolStripDropDownButton2, Me.ToolStripSeparator5, Me.btn_ext, Me.ToolStripSeparator6, Me.btn_reset, Me.ToolStripSeparator4, Me.btn_rename})
        Me.tool1.Location = New System.Drawing.Point(0, 0)
        Me.tool1.Name = "tool1"
        Me.tool1.Size = New System.Drawing.Size(906, 39)
        Me.tool1.TabIndex = 0
        Me.tool1.Text = "ToolStrip1"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 39)
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.IsSplitterFixed = True
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 39)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.L_file)
        Me.SplitContainer1.Size = New System.Drawing.Size(906, 474)
        Me.SplitContainer1.SplitterDistance = 95
        Me.SplitContainer1.TabIndex = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(906, 95)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btn_th)
        Me.GroupBox2.Controls.Add(Me.txt_new)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.txt_old)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox2.Location = New System.Drawing.Point(3, 17)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(900, 65)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "替换文本"
        '
        'txt_new
        '
        Me.txt_new.Location = New System.Drawing.Point(331, 27)
        Me.txt_new.Name = "txt_new"
        Me.txt_new.Size = New System.Drawing.Size(141, 21)
        Me.txt_new.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(284, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "替换为"
        '
        'txt_old
        '
        Me.txt_old.Location = New System.Drawing.Point(102, 27)
        Me.txt_old.Name = "txt_old"
        Me.txt_old.Size = New System.Drawing.Size(141, 21)
        Me.txt_old.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "要查找的内容"
        '
        'L_file
        '
        Me.L_file.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.oldname, Me.newname, Me.extname, Me.fullname})
        Me.L_file.Dock = System.Windows.Forms.DockStyle.Fill
        Me.L_file.FullRowSelect = True
        Me.L_file.GridLines = True
        Me.L_file.LargeImageList = Me.ImageList1
        Me.L_file.Location = New System.Drawing.Point(0, 0)
        Me.L_file.Name = "L_file"
        Me.L_file.Size = New System.Drawing.Size(906, 375)
        Me.L_file.SmallImageList = Me.ImageList1
        Me.L_file.TabIndex = 0
        Me.L_file.UseCompatibleStateImageBehavior = False
        Me.L_file.View = System.Windows.Forms.View.Details
        '
        'oldname
        '
        Me.oldname.Text = "原文件名"
        Me.oldname.Width = 400
        '
        'newname
        '
        Me.newname.Text = "新文件名"
        Me.newname.Width = 320
        '
        'extname
        '
        Me.extname.Text = "扩展名"
        Me.extname.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'fullname
        '
        Me.fullname.Text = "文件全名"
        Me.fullname.Width = 0
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "select.png")
        Me.ImageList1.Images.SetKeyName(1, "select-bold.png")
        '
        'OpenFile
        '
        Me.OpenFile.Multiselect = True
        Me.OpenFile.Title = "批量选择多个文件"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 39)
        '
        'btn_th
        '
        Me.btn_th.Image = My.Resources.Resources.远程穿透
        Me.btn_th.Location = New System.Drawing.Point(487, 17)
        Me.btn_th.Name = "btn_th"
        Me.btn_th.Size = New System.Drawing.Size(92, 40)
        Me.btn_th.TabIndex = 4
        Me.btn_th.Text = "替换"
        Me.btn_th.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_th.UseVisualStyleBackColor = True
        '
        'btn_addfile
        '
        Me.btn_addfile.Image = My.Resources.Resources.智能合约
        Me.btn_addfile.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_addfile.Name = "btn_addfile"
        Me.btn_addfile.Size = New System.Drawing.Size(92, 36)
        Me.btn_addfile.Text = "添加文件"
        '
        'btn_addfolder
        '
        Me.btn_addfolder.Image = My.Resources.Resources.数据监管
        Me.btn_addfolder.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_addfolder.Name = "btn_addfolder"
        Me.btn_addfolder.Size = New System.Drawing.Size(104, 36)
        Me.btn_addfolder.Text = "添加文件夹"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_gz1, Me.btn_gz2, Me.btn_gz3, Me.btn_gz4, Me.btn_gz5, Me.btn_gz6})
        Me.ToolStripDropDownButton1.Image = My.Resources.Resources.底层架构
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(101, 36)
        Me.ToolStripDropDownButton1.Text = "选择规则"
        '
        'btn_gz1
        '
        Me.btn_gz1.Image = My.Resources.Resources.链接1
        Me.btn_gz1.Name = "btn_gz1"
        Me.btn_gz1.Size = New System.Drawing.Size(196, 22)
        Me.btn_gz1.Text = "名称为中文"
        '
        'btn_gz2
        '
        Me.btn_gz2.Image = My.Resources.Resources.链接1
        Me.btn_gz2.Name = "btn_gz2"
        Me.btn_gz2.Size = New System.Drawing.Size(196, 22)
        Me.btn_gz2.Text = "名称为英文"
        '
        'btn_gz3
        '
        Me.btn_gz3.Image = My.Resources.Resources.链接1
        Me.btn_gz3.Name = "btn_gz3"
        Me.btn_gz3.Size = New System.Drawing.Size(196, 22)
        Me.btn_gz3.Text = "名称为中文和数字"
        '
        'btn_gz4
        '
        Me.btn_gz4.Image = My.Resources.Resources.链接1
        Me.btn_gz4.Name = "btn_gz4"
        Me.btn_gz4.Size = New System.Drawing.Size(196, 22)
        Me.btn_gz4.Text = "名称为中英文和数字"
        '
        'btn_gz5
        '
        Me.btn_gz5.Image = My.Resources.Resources.链接1
        Me.btn_gz5.Name = "btn_gz5"
        Me.btn_gz5.Size = New System.Drawing.Size(196, 22)
        Me.btn_gz5.Text = "去除各种括号内的内容"
        '
        'btn_gz6
        '
        Me.btn_gz6.Image = My.Resources.Resources.链接1
        Me.btn_gz6.Name = "btn_gz6"
        Me.btn_gz6.Size = New System.Drawing.Size(196, 22)
        Me.btn_gz6.Text = "去除各种特殊的符号"
        '
        'ToolStripDropDownButton2
        '
        Me.ToolStripDropDownButton2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_xh1, Me.btn_xh2, Me.btn_xh3, Me.btn_xh4})
        Me.ToolStripDropDownButton2.Image = My.Resources.Resources.分布式1
        Me.ToolStripDropDownButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton2.Name = "ToolStripDropDownButton2"
        Me.ToolStripDropDownButton2.Size = New System.Drawing.Size(101, 36)
        Me.ToolStripDropDownButton2.Text = "添加编号"
        '
        'btn_xh1
        '
        Me.btn_xh1.Image = My.Resources.Resources.合同
        Me.btn_xh1.Name = "btn_xh1"
        Me.btn_xh1.Size = New System.Drawing.Size(168, 38)
        Me.btn_xh1.Text = "开头加序号"
        '
        'btn_xh2
        '
        Me.btn_xh2.Image = My.Resources.Resources.合同
        Me.btn_xh2.Name = "btn_xh2"
        Me.btn_xh2.Size = New System.Drawing.Size(168, 38)
        Me.btn_xh2.Text = "未尾加序号"
        '
        'btn_xh3
        '
        Me.btn_xh3.Image = My.Resources.Resources.合同
        Me.btn_xh3.Name = "btn_xh3"
        Me.btn_xh3.Size = New System.Drawing.Size(168, 38)
        Me.btn_xh3.Text = "开头加字符"
        '
        'btn_xh4
        '
        Me.btn_xh4.Image = My.Resources.Resources.合同
        Me.btn_xh4.Name = "btn_xh4"
        Me.btn_xh4.Size = New System.Drawing.Size(168, 38)
        Me.btn_xh4.Text = "未尾加字符"
        '
        'btn_ext
        '
        Me.btn_ext.Image = My.Resources.Resources.接口配置1
        Me.btn_ext.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_ext.Name = "btn_ext"
        Me.btn_ext.Size = New System.Drawing.Size(92, 36)
        Me.btn_ext.Text = "改后缀名"
        '
        'btn_reset
        '
        Me.btn_reset.Image = My.Resources.Resources.查验
        Me.btn_reset.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_reset.Name = "btn_reset"
        Me.btn_reset.Size = New System.Drawing.Size(92, 36)
        Me.btn_reset.Text = "重新开始"
        '
        'btn_rename
        '
        Me.btn_rename.Image = My.Resources.Resources.流转
        Me.btn_rename.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_rename.Name = "btn_rename"
        Me.btn_rename.Size = New System.Drawing.Size(80, 36)
        Me.btn_rename.Text = "重命名"
        '
        'ReName
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(906, 513)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.tool1)
        Me.Name = "ReName"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "文件批量重命名 by lorsaza 【吾爱破解】"
        Me.tool1.ResumeLayout(False)
        Me.tool1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tool1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btn_addfile As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_addfolder As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_rename As System.Windows.Forms.ToolStripButton
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents L_file As System.Windows.Forms.ListView
    Friend WithEvents oldname As System.Windows.Forms.ColumnHeader
    Friend WithEvents newname As System.Windows.Forms.ColumnHeader
    Friend WithEvents extname As System.Windows.Forms.ColumnHeader
    Friend WithEvents OpenFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_reset As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_gz1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn_gz2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn_gz3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn_gz4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn_gz5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn_gz6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_new As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_old As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btn_th As System.Windows.Forms.Button
    Friend WithEvents FBD_file As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripDropDownButton2 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents btn_xh1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn_xh2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn_xh3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn_xh4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents fullname As System.Windows.Forms.ColumnHeader
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_ext As System.Windows.Forms.ToolStripButton

End Class
