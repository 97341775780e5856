' 本文件是 ReoGrid 表格控件的替代品（stand-in），不是 ReoGrid 本身：只含 Form2 用到的成员。
' 当前工作表用一个 DataGridView 显示，.xlsx 文件用 ExcelDataReader 读取。
Namespace unvell.ReoGrid

    Public Class ReoGridControl
        Inherits UserControl

        Private ReadOnly grid As New DataGridView()

        Public Sub New()
            grid.Dock = DockStyle.Fill
            grid.AllowUserToAddRows = False
            Controls.Add(grid)
            CurrentWorksheet = New Worksheet(grid)
        End Sub

        ''' <summary>
        ''' 当前工作表，打开文件之前是一张空表。
        ''' </summary>
        Public ReadOnly Property CurrentWorksheet As Worksheet

        ' 以下属性只保存设计器设置的值。
        Public Property ColumnHeaderContextMenuStrip As ContextMenuStrip
        Public Property LeadHeaderContextMenuStrip As ContextMenuStrip
        Public Property RowHeaderContextMenuStrip As ContextMenuStrip
        Public Property SheetTabContextMenuStrip As ContextMenuStrip
        Public Property Script As String
        Public Property SheetTabNewButtonVisible As Boolean
        Public Property SheetTabVisible As Boolean
        Public Property SheetTabWidth As Integer
        Public Property ShowScrollEndSpacing As Boolean

        ''' <summary>
        ''' 把 .xlsx 文件的第一个工作表读入表格；文件无法读取时抛出异常。
        ''' </summary>
        Public Shadows Sub Load(path As String)
            Dim rows As New List(Of Object())
            Using stream As FileStream = File.Open(path, FileMode.Open, FileAccess.Read, FileShare.ReadWrite),
                  reader As IExcelDataReader = ExcelReaderFactory.CreateOpenXmlReader(stream)
                While reader.Read()
                    Dim values(reader.FieldCount - 1) As Object
                    For col As Integer = 0 To values.Length - 1
                        values(col) = reader.GetValue(col)
                    Next
                    rows.Add(values)
                End While
            End Using
            CurrentWorksheet.Resize(rows.Count, If(rows.Count = 0, 0, rows.Max(Function(values) values.Length)))
            For row As Integer = 0 To rows.Count - 1
                For col As Integer = 0 To rows(row).Length - 1
                    ' Only each cell's value reaches the grid; ReoGrid's own Load also brings in
                    ' the workbook's other sheets and the cells' styles, which this stub drops.
                    grid(col, row).Value = rows(row)(col)
                Next
            Next
        End Sub

    End Class

End Namespace
