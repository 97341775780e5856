' 本文件是 ReoGrid 工作表、单元格和区域的替代品（stand-in），不是 ReoGrid 本身：只含 Form2 用到的成员。
Namespace unvell.ReoGrid

    Public Class Worksheet

        Private ReadOnly grid As DataGridView

        Friend Sub New(grid As DataGridView)
            Me.grid = grid
            Resize(0, 0)
            ' 用户输入的内容也按单元格的格式保存。
            AddHandler grid.CellParsing, Sub(sender As Object, e As DataGridViewCellParsingEventArgs)
                                             e.Value = Hold(grid(e.ColumnIndex, e.RowIndex).Tag, e.Value)
                                             e.ParsingApplied = True
                                         End Sub
        End Sub

        ''' <summary>
        ''' 清空表格，大小至少为一张空表的 100 行 26 列。
        ''' </summary>
        Friend Sub Resize(rows As Integer, cols As Integer)
            grid.ColumnCount = 0
            grid.ColumnCount = Math.Max(cols, 26)
            grid.RowCount = Math.Max(rows, 100)
            For col As Integer = 0 To grid.ColumnCount - 1
                grid.Columns(col).SortMode = DataGridViewColumnSortMode.NotSortable
                grid.Columns(col).HeaderText = If(col < 26, "", ChrW(64 + col \ 26)) & ChrW(65 + col Mod 26)
            Next
            For row As Integer = 0 To grid.RowCount - 1
                grid.Rows(row).HeaderCell.Value = (row + 1).ToString()
            Next
        End Sub

        ''' <summary>
        ''' 用户选中的区域，没有选中单元格时为 A1。
        ''' </summary>
        Public ReadOnly Property SelectionRange As RangePosition
            Get
                Dim selected As List(Of DataGridViewCell) = grid.SelectedCells.Cast(Of DataGridViewCell)().ToList()
                Dim range As New RangePosition()
                If selected.Count > 0 Then
                    range.StartPos.Row = selected.Min(Function(cell) cell.RowIndex)
                    range.StartPos.Col = selected.Min(Function(cell) cell.ColumnIndex)
                    range.EndRow = selected.Max(Function(cell) cell.RowIndex)
                    range.EndCol = selected.Max(Function(cell) cell.ColumnIndex)
                End If
                Return range
            End Get
        End Property

        ''' <summary>
        ''' 单元格的值，空单元格为 Nothing；写入的值按单元格的格式保存。
        ''' </summary>
        Default Public Property Item(row As Integer, col As Integer) As Object
            Get
                Return grid(col, row).Value
            End Get
            Set(value As Object)
                grid(col, row).Value = Hold(grid(col, row).Tag, value)
            End Set
        End Property

        Public ReadOnly Property Cells(row As Integer, col As Integer) As Cell
            Get
                Return New Cell(grid(col, row))
            End Get
        End Property

        ''' <summary>
        ''' 设置区域的格式，区域中已有的值也按新格式重新保存。
        ''' </summary>
        Public Sub SetRangeDataFormat(range As RangePosition, flag As CellDataFormatFlag, dataFormatArgs As Object)
            For row As Integer = range.StartPos.Row To range.EndRow
                For col As Integer = range.StartPos.Col To range.EndCol
                    ' The format flag is kept in the DataGridView cell's Tag and dataFormatArgs is
                    ' ignored, whereas ReoGrid passes such arguments, such as decimal places, to
                    ' its formatter.
                    grid(col, row).Tag = flag
                    Me(row, col) = Me(row, col)
                Next
            Next
        End Sub

        ''' <summary>
        ''' 数字格式把数字文本存为数字，日期格式把日期文本存为日期，文本格式把值存为文本，其余原样保存。
        ''' </summary>
        Private Shared Function Hold(format As Object, value As Object) As Object
            Dim text As String = TryCast(value, String)
            If format Is Nothing OrElse value Is Nothing Then
                Return value
            ElseIf format = CellDataFormatFlag.Text Then
                Return CStr(value)
            ElseIf format = CellDataFormatFlag.Number AndAlso text IsNot Nothing AndAlso IsNumeric(text) Then
                Return CDbl(text)
            ElseIf format = CellDataFormatFlag.DateTime AndAlso text IsNot Nothing AndAlso IsDate(text) Then
                Return CDate(text)
            End If
            Return value
        End Function

    End Class

    Public Class Cell

        Friend Sub New(cell As DataGridViewCell)
            Style = New CellStyle(cell)
        End Sub

        Public ReadOnly Property Style As CellStyle

    End Class

    Public Class CellStyle

        Private ReadOnly cell As DataGridViewCell

        Friend Sub New(cell As DataGridViewCell)
            Me.cell = cell
        End Sub

        ''' <summary>
        ''' 单元格在屏幕上的背景色，Transparent 恢复表格本来的颜色。
        ''' </summary>
        Public Property BackColor As Color
            Get
                Return cell.Style.BackColor
            End Get
            Set(value As Color)
                cell.Style.BackColor = If(value = Color.Transparent, Color.Empty, value)
            End Set
        End Property

    End Class

    Public Structure CellPosition
        Public Row As Integer
        Public Col As Integer
    End Structure

    Public Structure RangePosition
        Public StartPos As CellPosition
        Public EndRow As Integer
        Public EndCol As Integer
    End Structure

End Namespace

Namespace unvell.ReoGrid.DataFormat

    Public Enum CellDataFormatFlag
        Number
        Text
        DateTime
    End Enum

End Namespace
