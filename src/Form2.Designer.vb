<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form2))
        Me.Tool_menu = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImgList_menu = New System.Windows.Forms.ImageList(Me.components)
        Me.Reo_excel = New unvell.ReoGrid.ReoGridControl()
        Me.OFD_Excel = New System.Windows.Forms.OpenFileDialog()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.tip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.btn_open = New System.Windows.Forms.ToolStripButton()
        Me.btn_sz = New System.Windows.Forms.ToolStripButton()
        Me.btn_word = New System.Windows.Forms.ToolStripButton()
        Me.btn_date = New System.Windows.Forms.ToolStripButton()
        Me.btn_tqsz = New System.Windows.Forms.ToolStripDropDownButton()
        Me.btn_firstnum = New System.Windows.Forms.ToolStripMenuItem()
        Me.btn_nextnum = New System.Windows.Forms.ToolStripMenuItem()
        Me.btn_numcount = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.btn_yingwei = New System.Windows.Forms.ToolStripMenuItem()
        Me.btn_zhongwei = New System.Windows.Forms.ToolStripMenuItem()
        Me.btn_khn = New System.Windows.Forms.ToolStripMenuItem()
        Me.btn_khw = New System.Windows.Forms.ToolStripMenuItem()
        Me.btn_ywhsz = New System.Windows.Forms.ToolStripMenuItem()
        Me.btn_zwhsz = New System.Windows.Forms.ToolStripMenuItem()
        Me.btn_zywsz = New System.Windows.Forms.ToolStripMenuItem()
        Me.btn_trq = New System.Windows.Forms.ToolStripButton()
        Me.btn_checkrq = New System.Windows.Forms.ToolStripButton()
        Me.Tool_menu.SuspendLayout()
        Me.SuspendLayout()
        '
        'Tool_menu
        '
        Me.Tool_menu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.Tool_menu.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.Tool_menu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_open, Me.ToolStripSeparator1, Me.btn_sz, Me.ToolStripSeparator2, Me.btn_word, Me.ToolStripSeparator3, Me.btn_date, Me.ToolStripSeparator4, Me.btn_tqsz, Me.ToolStripSeparator5, Me.ToolStripDropDownButton1, Me.ToolStripSeparator6, Me.btn_trq, Me.ToolStripSeparator7, Me.btn_checkrq, Me.ToolStripSeparator8})
        Me.Tool_menu.Location = New System.Drawing.Point(0, 0)
        Me.Tool_menu.Name = "Tool_menu"
        Me.Tool_menu.Size = New System.Drawing.Size(934, 39)
        Me.Tool_menu.TabIndex = 0
        Me.Tool_menu.Text = "ToolStrip1"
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
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 39)
        '
        'ImgList_menu
        '
        Me.ImgList_menu.ImageStream = CType(resources.GetObject("ImgList_menu.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgList_menu.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgList_menu.Images.SetKeyName(0, "fileexplorer.png")
        Me.ImgList_menu.Images.SetKeyName(1, "fmradio.png")
        Me.ImgList_menu.Images.SetKeyName(2, "gallery.png")
        Me.ImgList_menu.Images.SetKeyName(3, "mms.png")
        Me.ImgList_menu.Images.SetKeyName(4, "notes.png")
        Me.ImgList_menu.Images.SetKeyName(5, "password.png")
        '
        'Reo_excel
        '
        Me.Reo_excel.BackColor = System.Drawing.Color.White
        Me.Reo_excel.ColumnHeaderContextMenuStrip = Nothing
        Me.Reo_excel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Reo_excel.LeadHeaderContextMenuStrip = Nothing
        Me.Reo_excel.Location = New System.Drawing.Point(0, 39)
        Me.Reo_excel.Name = "Reo_excel"
        Me.Reo_excel.RowHeaderContextMenuStrip = Nothing
        Me.Reo_excel.Script = Nothing
        Me.Reo_excel.SheetTabContextMenuStrip = Nothing
        Me.Reo_excel.SheetTabNewButtonVisible = False
        Me.Reo_excel.SheetTabVisible = True
        Me.Reo_excel.SheetTabWidth = 400
        Me.Reo_excel.ShowScrollEndSpacing = False
        Me.Reo_excel.Size = New System.Drawing.Size(934, 473)
        Me.Reo_excel.TabIndex = 4
        '
        'OFD_Excel
        '
        Me.OFD_Excel.Filter = "Excel文件|*.xlsx"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 39)
        '
        'tip1
        '
        Me.tip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.tip1.ToolTipTitle = "宝鼎波波提醒"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 39)
        '
        'btn_open
        '
        Me.btn_open.Image = My.Resources.Resources.数据监管
        Me.btn_open.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_open.Name = "btn_open"
        Me.btn_open.Size = New System.Drawing.Size(97, 36)
        Me.btn_open.Text = "打开Excel"
        Me.btn_open.ToolTipText = "打开一个xlsx格式的表格文件"
        '
        'btn_sz
        '
        Me.btn_sz.Image = My.Resources.Resources.分布式
        Me.btn_sz.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_sz.Name = "btn_sz"
        Me.btn_sz.Size = New System.Drawing.Size(80, 36)
        Me.btn_sz.Text = "转数字"
        Me.btn_sz.ToolTipText = "选中区域转换为数字格式，并对数字格式进行校验"
        '
        'btn_word
        '
        Me.btn_word.Image = My.Resources.Resources.订单
        Me.btn_word.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_word.Name = "btn_word"
        Me.btn_word.Size = New System.Drawing.Size(80, 36)
        Me.btn_word.Text = "转文本"
        Me.btn_word.ToolTipText = "选中区域转换为文本格式"
        '
        'btn_date
        '
        Me.btn_date.Image = My.Resources.Resources.哈希
        Me.btn_date.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_date.Name = "btn_date"
        Me.btn_date.Size = New System.Drawing.Size(80, 36)
        Me.btn_date.Text = "转日期"
        Me.btn_date.ToolTipText = "选中区域转换为日期，并对日期格式进行校验"
        '
        'btn_tqsz
        '
        Me.btn_tqsz.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_firstnum, Me.btn_nextnum, Me.btn_numcount})
        Me.btn_tqsz.Image = My.Resources.Resources.流转
        Me.btn_tqsz.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_tqsz.Name = "btn_tqsz"
        Me.btn_tqsz.Size = New System.Drawing.Size(101, 36)
        Me.btn_tqsz.Text = "提取数字"
        Me.btn_tqsz.ToolTipText = "从选中单元格中提取数字，存在多个数字的情况时，可以选择提取首个数字或最后一个数字，或者是对所有提取到的数字进行求和"
        '
        'btn_firstnum
        '
        Me.btn_firstnum.Image = My.Resources.Resources.灵活扩展
        Me.btn_firstnum.Name = "btn_firstnum"
        Me.btn_firstnum.Size = New System.Drawing.Size(124, 22)
        Me.btn_firstnum.Text = "首个数字"
        '
        'btn_nextnum
        '
        Me.btn_nextnum.Image = My.Resources.Resources.接口配置
        Me.btn_nextnum.Name = "btn_nextnum"
        Me.btn_nextnum.Size = New System.Drawing.Size(124, 22)
        Me.btn_nextnum.Text = "未尾数字"
        '
        'btn_numcount
        '
        Me.btn_numcount.Image = My.Resources.Resources.远程穿透
        Me.btn_numcount.Name = "btn_numcount"
        Me.btn_numcount.Size = New System.Drawing.Size(124, 22)
        Me.btn_numcount.Text = "数值累加"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_yingwei, Me.btn_zhongwei, Me.btn_khn, Me.btn_khw, Me.btn_ywhsz, Me.btn_zwhsz, Me.btn_zywsz})
        Me.ToolStripDropDownButton1.Image = My.Resources.Resources.智能合约
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(101, 36)
        Me.ToolStripDropDownButton1.Text = "提取文本"
        '
        'btn_yingwei
        '
        Me.btn_yingwei.Image = My.Resources.Resources.版权
        Me.btn_yingwei.Name = "btn_yingwei"
        Me.btn_yingwei.Size = New System.Drawing.Size(168, 38)
        Me.btn_yingwei.Text = "纯英文"
        '
        'btn_zhongwei
        '
        Me.btn_zhongwei.Image = My.Resources.Resources.链接
        Me.btn_zhongwei.Name = "btn_zhongwei"
        Me.btn_zhongwei.Size = New System.Drawing.Size(168, 38)
        Me.btn_zhongwei.Text = "纯中文"
        '
        'btn_khn
        '
        Me.btn_khn.Image = My.Resources.Resources.应用场景
        Me.btn_khn.Name = "btn_khn"
        Me.btn_khn.Size = New System.Drawing.Size(168, 38)
        Me.btn_khn.Text = "括号内"
        '
        'btn_khw
        '
        Me.btn_khw.Image = My.Resources.Resources.降本
        Me.btn_khw.Name = "btn_khw"
        Me.btn_khw.Size = New System.Drawing.Size(168, 38)
        Me.btn_khw.Text = "括号外"
        '
        'btn_ywhsz
        '
        Me.btn_ywhsz.Image = My.Resources.Resources.精确准确
        Me.btn_ywhsz.Name = "btn_ywhsz"
        Me.btn_ywhsz.Size = New System.Drawing.Size(168, 38)
        Me.btn_ywhsz.Text = "英文和数字"
        '
        'btn_zwhsz
        '
        Me.btn_zwhsz.Image = My.Resources.Resources.融资资金
        Me.btn_zwhsz.Name = "btn_zwhsz"
        Me.btn_zwhsz.Size = New System.Drawing.Size(168, 38)
        Me.btn_zwhsz.Text = "中文和数字"
        '
        'btn_zywsz
        '
        Me.btn_zywsz.Image = My.Resources.Resources.底层架构
        Me.btn_zywsz.Name = "btn_zywsz"
        Me.btn_zywsz.Size = New System.Drawing.Size(168, 38)
        Me.btn_zywsz.Text = "中英文数字"
        Me.btn_zywsz.ToolTipText = "中文英文和数字，去除特殊字符"
        '
        'btn_trq
        '
        Me.btn_trq.Image = My.Resources.Resources.票据
        Me.btn_trq.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_trq.Name = "btn_trq"
        Me.btn_trq.Size = New System.Drawing.Size(92, 36)
        Me.btn_trq.Text = "提取日期"
        '
        'btn_checkrq
        '
        Me.btn_checkrq.Image = My.Resources.Resources.身份认证
        Me.btn_checkrq.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_checkrq.Name = "btn_checkrq"
        Me.btn_checkrq.Size = New System.Drawing.Size(92, 36)
        Me.btn_checkrq.Text = "日期纠错"
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(934, 512)
        Me.Controls.Add(Me.Reo_excel)
        Me.Controls.Add(Me.Tool_menu)
        Me.Name = "Form2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "选择区域数据转换"
        Me.Tool_menu.ResumeLayout(False)
        Me.Tool_menu.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Tool_menu As System.Windows.Forms.ToolStrip
    Friend WithEvents btn_open As System.Windows.Forms.ToolStripButton
    Friend WithEvents ImgList_menu As System.Windows.Forms.ImageList
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_sz As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_word As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_date As System.Windows.Forms.ToolStripButton
    Friend WithEvents Reo_excel As unvell.ReoGrid.ReoGridControl
    Friend WithEvents OFD_Excel As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_trq As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_tqsz As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents btn_firstnum As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn_nextnum As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn_numcount As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_checkrq As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_yingwei As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn_zhongwei As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn_khn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn_khw As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn_ywhsz As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn_zwhsz As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn_zywsz As System.Windows.Forms.ToolStripMenuItem

End Class
