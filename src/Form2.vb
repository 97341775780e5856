' Loads a workbook into the ReoGrid control Reo_excel and offers buttons that rewrite the current
' selection of the current worksheet in place. The range handlers read the selection's start and
' end positions and walk it row by row and column by column. For each cell they reset the
' background to transparent, skip empty cells, and paint cells they matched or accepted
' YellowGreen; most also paint cells they examined without success Yellow. The number, text and
' bracket handlers work with regular expressions. The date handlers reduce cell text to digits and
' rebuild YYYY-MM-DD strings through the CheckDate functions, which return an empty string when
' IsDate rejects the result. Values are overwritten directly in the sheet, so a second click works
' on the already changed text.
Imports System.Text.RegularExpressions

Public Class Form2
    ''' <summary>
    ''' Caption shared by every message box this form shows.
    ''' </summary>
    Dim title As String = "宝鼎波波提醒"
    Dim Flag

    ''' <summary>
    ''' Sets up the toolbar's image list and the hover help of the two date buttons; the help text
    ''' describes btn_trq_Click and btn_checkrq_Click.
    ''' </summary>
    Private Sub Form2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Tool_menu.ImageList = ImgList_menu
        btn_trq.ToolTipText = "从选中区域中使用正则表达式提取日期，会改变单元格值,日期需要是正确的日期格式才能提取出来，错误的日期是无法提取和纠正的！"
        btn_checkrq.ToolTipText = "从选中的区域中对错误的日期格式进行纠正，可以纠正三位月份或三位天数的日期，也可纠正纯数字的日期，如果有字母或汉字，则无法纠正！"
    End Sub

    Private Sub btn_open_Click(sender As Object, e As EventArgs) Handles btn_open.Click
        Dim ImportPath As String
        ' The dialog keeps FileName from an earlier pick, so it is cleared on cancel; otherwise
        ' cancelling would reload the previously chosen file.
        If OFD_Excel.ShowDialog() <> DialogResult.OK Then OFD_Excel.FileName = ""
        ImportPath = OFD_Excel.FileName
        ' An empty FileName, as left when no file has been picked or the dialog was cancelled,
        ' fails this length check. Any path shorter than five characters is also treated as no
        ' selection.
        If ImportPath.Length < 5 Then
            MessageBox.Show("请先选择一个需要提取数字的表格", title, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Try
                ' Any exception thrown by Load, such as for an unreadable file, is caught and its
                ' message shown instead of ending the program.
                Reo_excel.Load(ImportPath)
            Catch ex As Exception
                MessageBox.Show("打开文件时遇到错误，信息如下:" & ex.Message, title, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Sets Number format on the whole selection and then only judges each cell: YellowGreen when
    ''' IsNumeric accepts its text, Yellow otherwise. Cell values are not rewritten here.
    ''' </summary>
    Private Sub btn_sz_Click(sender As Object, e As EventArgs) Handles btn_sz.Click
        Dim ws As unvell.ReoGrid.Worksheet = Reo_excel.CurrentWorksheet
        Dim r As unvell.ReoGrid.RangePosition
        r = ws.SelectionRange
        Dim startrow As Integer, startcol As Integer, endrow As Integer, endcol As Integer
        Dim istr As String
        startrow = r.StartPos.Row
        startcol = r.StartPos.Col
        ' EndRow and EndCol are the last row and column inside the selection, so the loops below
        ' run To them inclusively.
        endrow = r.EndRow
        endcol = r.EndCol

        istr = ""

        ws.SetRangeDataFormat(r, unvell.ReoGrid.DataFormat.CellDataFormatFlag.Number, Nothing)
        For row As Integer = startrow To endrow
            For col As Integer = startcol To endcol
                ws.Cells(row, col).Style.BackColor = System.Drawing.Color.Transparent
                If ws(row, col) Is Nothing Then
                Else
                    ' The cell's value is converted to its string form for IsNumeric, so a numeric
                    ' cell and a text cell holding "12.5" are judged alike.
                    istr = ws(row, col)
                    If IsNumeric(istr) Then
                        ws.Cells(row, col).Style.BackColor = System.Drawing.Color.YellowGreen
                    Else
                        ws.Cells(row, col).Style.BackColor = System.Drawing.Color.Yellow
                    End If

                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Sets Text format on the selection and writes each non-empty cell's value back as a string,
    ''' so a number such as 12.5 becomes the text "12.5". Only the background is reset; no cell is
    ''' painted.
    ''' </summary>
    Private Sub btn_word_Click(sender As Object, e As EventArgs) Handles btn_word.Click
        Dim ws As unvell.ReoGrid.Worksheet = Reo_excel.CurrentWorksheet
        Dim r As unvell.ReoGrid.RangePosition
        r = ws.SelectionRange
        Dim startrow As Integer, startcol As Integer, endrow As Integer, endcol As Integer
        Dim istr As String
        startrow = r.StartPos.Row
        startcol = r.StartPos.Col
        endrow = r.EndRow
        endcol = r.EndCol

        istr = ""

        ws.SetRangeDataFormat(r, unvell.ReoGrid.DataFormat.CellDataFormatFlag.Text, Nothing)
        For row As Integer = startrow To endrow
            For col As Integer = startcol To endcol
                ws.Cells(row, col).Style.BackColor = System.Drawing.Color.Transparent
                If ws(row, col) Is Nothing Then
                Else
                    istr = ws(row, col)
                    ' Writing the string back replaces the stored object, for example a Double,
                    ' with a String holding its text.
                    ws(row, col) = istr
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Same walk as btn_sz_Click but with DateTime format and IsDate: a cell whose text reads as a
    ''' date turns YellowGreen, anything else turns Yellow, and values stay untouched.
    ''' </summary>
    Private Sub btn_date_Click(sender As Object, e As EventArgs) Handles btn_date.Click
        Dim ws As unvell.ReoGrid.Worksheet = Reo_excel.CurrentWorksheet
        Dim r As unvell.ReoGrid.RangePosition
        r = ws.SelectionRange
        Dim startrow As Integer, startcol As Integer, endrow As Integer, endcol As Integer
        Dim istr As String
        startrow = r.StartPos.Row
        startcol = r.StartPos.Col
        endrow = r.EndRow
        endcol = r.EndCol

        istr = ""

        ws.SetRangeDataFormat(r, unvell.ReoGrid.DataFormat.CellDataFormatFlag.DateTime, Nothing)
        For row As Integer = startrow To endrow
            For col As Integer = startcol To endcol
                ws.Cells(row, col).Style.BackColor = System.Drawing.Color.Transparent
                If ws(row, col) Is Nothing Then
                Else
                    istr = ws(row, col)
                    If IsDate(istr) Then
                        ws.Cells(row, col).Style.BackColor = System.Drawing.Color.YellowGreen
                    Else
                        ws.Cells(row, col).Style.BackColor = System.Drawing.Color.Yellow
                    End If

                End If
            Next
        Next
    End Sub

    Private Sub btn_tsz_Click(sender As Object, e As EventArgs)

    End Sub


    Private Sub btn_trq_Click(sender As Object, e As EventArgs) Handles btn_trq.Click
        Dim ws As unvell.ReoGrid.Worksheet = Reo_excel.CurrentWorksheet
        Dim r As unvell.ReoGrid.RangePosition
        r = ws.SelectionRange
        Dim startrow As Integer, startcol As Integer, endrow As Integer, endcol As Integer
        startrow = r.StartPos.Row
        startcol = r.StartPos.Col
        endrow = r.EndRow
        endcol = r.EndCol
        Dim outstr As String = ""
        Dim OutDate As String = ""
        Dim DateLen As Integer = 0

        ' The year is four digits starting with 1 or 2, followed by a 1–2 digit month and a 1–2
        ' digit day. An optional '-', ',' or '.' may sit between the parts. A match of eight digits
        ' is the unseparated form YYYYMMDD.
        Dim pattern As String = "[1-2]{1}\d{3}[-,.]?\d{1,2}[-,.]?\d{1,2}"

        For row As Integer = startrow To endrow
            For col As Integer = startcol To endcol
                ws.Cells(row, col).Style.BackColor = System.Drawing.Color.Transparent
                If ws(row, col) Is Nothing Then
                Else
                    outstr = ws(row, col)
                    ' Each non-empty cell starts Yellow and only turns YellowGreen once a written
                    ' match passes IsDate; a cell with no match keeps its original text.
                    ws.Cells(row, col).Style.BackColor = System.Drawing.Color.Yellow

                    ' Every match overwrites the cell, so the last match wins:
                    ' "2020-01-05至20210310" ends as "2021-03-10". A YellowGreen mark from an
                    ' earlier match stays even if a later one fails IsDate.
                    For Each s As Match In Regex.Matches(outstr, pattern)
                        OutDate = (s.Groups(0)).ToString() '返回文本中所有匹配项目

                        DateLen = Len(OutDate)
                        ' Only the eight-digit form is reshaped to YYYY-MM-DD. If it is not a
                        ' valid date, CheckDate8 returns "" and the cell is emptied. Matches with
                        ' separators, eight characters long or not, are written exactly as found.
                        If DateLen = 8 AndAlso OutDate Like "########" Then
                            OutDate = CheckDate8(OutDate)
                        End If
                        ws(row, col) = OutDate
                        If IsDate(OutDate) Then
                            ws.Cells(row, col).Style.BackColor = System.Drawing.Color.YellowGreen
                        End If

                    Next
                End If
            Next
        Next
        ' DateTime format is applied after the loop, once the cells already hold the extracted
        ' strings.
        ws.SetRangeDataFormat(r, unvell.ReoGrid.DataFormat.CellDataFormatFlag.DateTime, Nothing)
    End Sub

    ''' <summary>
    ''' Keeps only the first number in each cell. The pattern takes a digit run plus any further
    ''' groups joined by '.' or ',', so "单价1,250.5元，数量3" becomes "1,250.5". Cells with no digits
    ''' stay unchanged and Yellow.
    ''' </summary>
    Private Sub btn_firstnum_Click(sender As Object, e As EventArgs) Handles btn_firstnum.Click
        Dim ws As unvell.ReoGrid.Worksheet = Reo_excel.CurrentWorksheet
        Dim r As unvell.ReoGrid.RangePosition
        r = ws.SelectionRange
        Dim startrow As Integer, startcol As Integer, endrow As Integer, endcol As Integer
        Dim istr As String
        startrow = r.StartPos.Row
        startcol = r.StartPos.Col
        endrow = r.EndRow
        endcol = r.EndCol

        istr = ""
        Dim pattern As String = "\d+(?:[.,]\d+)*"

        For row As Integer = startrow To endrow
            For col As Integer = startcol To endcol
                ws.Cells(row, col).Style.BackColor = System.Drawing.Color.Transparent
                If ws(row, col) Is Nothing Then
                Else
                    istr = ws(row, col)
                    ws.Cells(row, col).Style.BackColor = System.Drawing.Color.Yellow

                    For Each s As Match In Regex.Matches(istr, pattern)
                        ws(row, col) = (s.Groups(0)).ToString()
                        ws.Cells(row, col).Style.BackColor = System.Drawing.Color.YellowGreen
                        ' Leaving the loop after the first match stops later matches from
                        ' overwriting it.
                        Exit For
                    Next
                End If
            Next
        Next
        ' Number format is set after the values are written, on the whole selection including
        ' untouched cells.
        ws.SetRangeDataFormat(r, unvell.ReoGrid.DataFormat.CellDataFormatFlag.Number, Nothing)
    End Sub

    ''' <summary>
    ''' Same scan as btn_firstnum_Click without the early exit, so each match overwrites the
    ''' previous one and the last number stays: "单价1,250.5元，数量3" becomes "3".
    ''' </summary>
    Private Sub btn_nextnum_Click(sender As Object, e As EventArgs) Handles btn_nextnum.Click
        Dim ws As unvell.ReoGrid.Worksheet = Reo_excel.CurrentWorksheet
        Dim r As unvell.ReoGrid.RangePosition
        r = ws.SelectionRange
        Dim startrow As Integer, startcol As Integer, endrow As Integer, endcol As Integer
        Dim istr As String
        startrow = r.StartPos.Row
        startcol = r.StartPos.Col
        endrow = r.EndRow
        endcol = r.EndCol

        istr = ""
        Dim pattern As String = "\d+(?:[.,]\d+)*"

        For row As Integer = startrow To endrow
            For col As Integer = startcol To endcol
                ws.Cells(row, col).Style.BackColor = System.Drawing.Color.Transparent
                If ws(row, col) Is Nothing Then
                Else
                    istr = ws(row, col)
                    ws.Cells(row, col).Style.BackColor = System.Drawing.Color.Yellow

                    For Each s As Match In Regex.Matches(istr, pattern)
                        ws(row, col) = (s.Groups(0)).ToString()
                        ws.Cells(row, col).Style.BackColor = System.Drawing.Color.YellowGreen
                    Next
                End If
            Next
        Next
        ws.SetRangeDataFormat(r, unvell.ReoGrid.DataFormat.CellDataFormatFlag.Number, Nothing)
    End Sub

    ''' <summary>
    ''' Replaces each cell with the sum of all numbers found in it, each converted by CDbl:
    ''' "3个加4.5个" becomes 7.5. The running total is written after every match, so the cell ends with
    ''' the full sum; cells without digits keep their text and stay Yellow.
    ''' </summary>
    Private Sub btn_numcount_Click(sender As Object, e As EventArgs) Handles btn_numcount.Click
        Dim ws As unvell.ReoGrid.Worksheet = Reo_excel.CurrentWorksheet
        Dim r As unvell.ReoGrid.RangePosition
        r = ws.SelectionRange
        Dim startrow As Integer, startcol As Integer, endrow As Integer, endcol As Integer
        Dim istr As String
        startrow = r.StartPos.Row
        startcol = r.StartPos.Col
        endrow = r.EndRow
        endcol = r.EndCol

        istr = ""
        Dim pattern As String = "\d+(?:[.,]\d+)*"
        Dim sumnum As Double

        For row As Integer = startrow To endrow
            For col As Integer = startcol To endcol
                ws.Cells(row, col).Style.BackColor = System.Drawing.Color.Transparent
                If ws(row, col) Is Nothing Then
                Else
                    istr = ws(row, col)
                    ws.Cells(row, col).Style.BackColor = System.Drawing.Color.Yellow
                    ' Reset per cell so a total does not carry over from the previous cell.
                    sumnum = 0
                    For Each s As Match In Regex.Matches(istr, pattern)
                        sumnum += CDbl(s.Groups(0).ToString())
                        ws(row, col) = sumnum
                        ws.Cells(row, col).Style.BackColor = System.Drawing.Color.YellowGreen
                    Next
                End If
            Next
        Next
        ws.SetRangeDataFormat(r, unvell.ReoGrid.DataFormat.CellDataFormatFlag.Number, Nothing)
    End Sub

    ''' <summary>
    ''' Strips '-', '.' and '/' from each cell and picks a CheckDate function by the length of what
    ''' remains: "2021/03/15" becomes "20210315", length 8, so CheckDate8 gives "2021-03-15". Only
    ''' results that pass IsDate are written; other cells keep their text and stay Yellow. No data
    ''' format is set here.
    ''' </summary>
    Private Sub btn_checkrq_Click(sender As Object, e As EventArgs) Handles btn_checkrq.Click
        Dim ws As unvell.ReoGrid.Worksheet = Reo_excel.CurrentWorksheet
        Dim r As unvell.ReoGrid.RangePosition
        r = ws.SelectionRange
        Dim startrow As Integer, startcol As Integer, endrow As Integer, endcol As Integer
        startrow = r.StartPos.Row
        startcol = r.StartPos.Col
        endrow = r.EndRow
        endcol = r.EndCol
        Dim cellText As String = ""
        Dim DateLen As Integer = 0

        Dim outstr As String = ""

        For row As Integer = startrow To endrow
            For col As Integer = startcol To endcol
                ws.Cells(row, col).Style.BackColor = System.Drawing.Color.Transparent
                If ws(row, col) Is Nothing Then
                Else
                    cellText = ws(row, col)
                    ws.Cells(row, col).Style.BackColor = System.Drawing.Color.Yellow
                    cellText = cellText.Replace("-", "").Replace(".", "").Replace("/", "")
                    DateLen = Len(cellText)
                    Select Case DateLen
                        ' Length 0 means the cell held only separators; outstr is "", which fails
                        ' IsDate, so the cell stays as it was.
                        Case 0
                            outstr = ""
                        Case 8
                            outstr = CheckDate8(cellText)
                        Case 5
                            outstr = CheckDate5(cellText)
                        Case 9
                            outstr = CheckDate9(cellText)
                        Case 10
                            outstr = CheckDate10(cellText)
                        Case Else
                            ' Other lengths, such as "2021年03月15日" with 11 characters, go to
                            ' CheckDateOther, which reads fixed positions and ignores the
                            ' characters between the parts.
                            outstr = CheckDateOther(cellText)
                    End Select
                    If IsDate(outstr) Then
                        ws(row, col) = outstr
                        ws.Cells(row, col).Style.BackColor = System.Drawing.Color.YellowGreen
                    End If
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Treats a five-character number as an OLE Automation date serial, the day count Excel also
    ''' stores: 44197 gives 2021-01-01. The Date is turned into a string by VB conversion, so its
    ''' layout follows the current culture; non-numeric input returns "".
    ''' </summary>
    Function CheckDate5(DateStr As String) As String
        Dim outstr As String = ""
        Dim dd As Date
        If IsNumeric(DateStr) Then
            dd = Date.FromOADate(DateStr)
            outstr = dd
        End If
        If IsDate(outstr) Then
        Else
            outstr = ""
        End If
        Return outstr
    End Function

    ''' <summary>
    ''' Reads YYYYMMDD by fixed positions: "20210315" gives "2021-03-15", while "20211315" returns
    ''' "" because month 13 fails IsDate. Used by both btn_trq_Click and btn_checkrq_Click.
    ''' </summary>
    Function CheckDate8(DateStr As String) As String
        Dim outstr As String = ""
        outstr = Strings.Left(DateStr, 4) & "-" & Mid(DateStr, 5, 2) & "-" & Strings.Right(DateStr, 2)
        If IsDate(outstr) Then
        Else
            outstr = ""
        End If
        Return outstr
    End Function

    ''' <summary>
    ''' For nine digits, one part has three characters. The first try drops the fifth character,
    ''' fitting a three-digit month: "202100315" gives "2021-03-15". If that fails, characters five
    ''' and six become the month and the last two the day, fitting a three-digit day: "202103015"
    ''' first yields "2021-30-15", then "2021-03-15". Only the first valid reading is returned.
    ''' </summary>
    Function CheckDate9(DateStr As String) As String
        Dim outstr As String = ""
        outstr = Strings.Left(DateStr, 4) & "-" & Mid(DateStr, 6, 2) & "-" & Strings.Right(DateStr, 2)
        If IsDate(outstr) Then
        Else
            outstr = Strings.Left(DateStr, 4) & "-" & Mid(DateStr, 5, 2) & "-" & Strings.Right(DateStr, 2)
        End If
        If IsDate(outstr) Then
        Else
            outstr = ""
        End If
        Return outstr
    End Function

    ''' <summary>
    ''' Ten characters are read as a four-digit year, a three-digit month and a three-digit day,
    ''' each part keeping its last two digits: "2021003015" gives "2021-03-15". It also fits
    ''' "2021,03,15", whose commas survive the stripping and sit at the skipped positions 5 and 8.
    ''' </summary>
    Function CheckDate10(DateStr As String) As String
        Dim outstr As String = ""
        outstr = Strings.Left(DateStr, 4) & "-" & Mid(DateStr, 6, 2) & "-" & Strings.Right(DateStr, 2)
        If IsDate(outstr) Then
        Else
            outstr = ""
        End If
        Return outstr
    End Function

    ''' <summary>
    ''' Reads the year from characters 1–4, the month from 6–7 and the day from 9–10, assuming one
    ''' filler character after the year and after the month: "2021年03月15日" gives "2021-03-15".
    ''' </summary>
    Function CheckDateOther(DateStr As String) As String
        Dim outstr As String = ""
        outstr = Strings.Left(DateStr, 4) & "-" & Mid(DateStr, 6, 2) & "-" & Mid(DateStr, 9, 2)
        If IsDate(outstr) Then
        Else
            outstr = ""
        End If
        Return outstr
    End Function


    ''' <summary>
    ''' Replaces every non-empty cell in the selection with the concatenation of all matches of reg,
    ''' in order: with "[A-Za-z]+" the text "abc中文123def" becomes "abcdef". Cells with no match are
    ''' set to an empty string and stay unpainted; matched cells turn YellowGreen.
    ''' </summary>
    Function RegexStr(reg As String) As String
        Dim outstr As String = "" '返回内容
        Dim matchs As MatchCollection
        Dim m As Match
        Dim ws As unvell.ReoGrid.Worksheet = Reo_excel.CurrentWorksheet
        Dim r As unvell.ReoGrid.RangePosition
        r = ws.SelectionRange
        Dim startrow As Integer, startcol As Integer, endrow As Integer, endcol As Integer
        Dim cellText As String
        startrow = r.StartPos.Row
        startcol = r.StartPos.Col
        endrow = r.EndRow
        endcol = r.EndCol

        cellText = ""
        Dim Result As String = ""

        ws.SetRangeDataFormat(r, unvell.ReoGrid.DataFormat.CellDataFormatFlag.Text, Nothing)
        For row As Integer = startrow To endrow
            For col As Integer = startcol To endcol
                ws.Cells(row, col).Style.BackColor = System.Drawing.Color.Transparent
                Result = ""
                If ws(row, col) Is Nothing Then
                Else
                    cellText = ws(row, col)
                    matchs = Regex.Matches(cellText, reg)
                    For Each m In matchs
                        Result = Result & m.Groups(0).ToString()
                        ws.Cells(row, col).Style.BackColor = System.Drawing.Color.YellowGreen
                    Next
                    ws(row, col) = Result
                End If
            Next
        Next
        Return outstr
    End Function

    Private Sub btn_yingwei_Click(sender As Object, e As EventArgs) Handles btn_yingwei.Click
        Dim regex As String = "[A-Za-z]+"
        RegexStr(regex)
    End Sub

    Private Sub btn_zhongwei_Click(sender As Object, e As EventArgs) Handles btn_zhongwei.Click
        Dim regex As String = "[\u4e00-\u9fa5]+"
        RegexStr(regex)
    End Sub

    Private Sub btn_ywhsz_Click(sender As Object, e As EventArgs) Handles btn_ywhsz.Click
        Dim regex As String = "[A-Za-z0-9]+"
        RegexStr(regex)
    End Sub

    Private Sub btn_zwhsz_Click(sender As Object, e As EventArgs) Handles btn_zwhsz.Click
        ' The class joins the CJK range with 0-9, so "订单A12号" becomes "订单12号".
        Dim regex As String = "[\u4e00-\u9fa50-9]+"
        RegexStr(regex)
    End Sub

    Private Sub btn_zywsz_Click(sender As Object, e As EventArgs) Handles btn_zywsz.Click
        ' Chinese characters, Latin letters and digits are kept, and punctuation and spaces are
        ' dropped: "A-1, 测试!" becomes "A1测试".
        Dim regex As String = "[\u4E00-\u9FA5A-Za-z0-9]+"
        RegexStr(regex)
    End Sub

    ''' <summary>
    ''' Keeps only the text inside brackets. 【】, {} and [] are first turned into parentheses, and
    ''' the lazy pattern takes each shortest (…) span. The spans are then joined with their
    ''' parentheses removed: "名称[型号A](红色)" becomes "型号A红色". A cell with no bracketed part becomes
    ''' empty.
    ''' </summary>
    Private Sub btn_khn_Click(sender As Object, e As EventArgs) Handles btn_khn.Click
        Dim ws As unvell.ReoGrid.Worksheet = Reo_excel.CurrentWorksheet
        Dim r As unvell.ReoGrid.RangePosition
        r = ws.SelectionRange
        Dim startrow As Integer, startcol As Integer, endrow As Integer, endcol As Integer
        Dim cellText As String

        startrow = r.StartPos.Row
        startcol = r.StartPos.Col
        endrow = r.EndRow
        endcol = r.EndCol
        Dim pattern As String = "\(.*?\)"
        cellText = ""
        Dim Result As String = ""

        Dim matchs As MatchCollection
        Dim m As Match

        ws.SetRangeDataFormat(r, unvell.ReoGrid.DataFormat.CellDataFormatFlag.Text, Nothing)
        For row As Integer = startrow To endrow
            For col As Integer = startcol To endcol
                ws.Cells(row, col).Style.BackColor = System.Drawing.Color.Transparent
                Result = ""
                If ws(row, col) Is Nothing Then
                Else
                    cellText = ws(row, col)
                    cellText = cellText.Replace("【", "(").Replace("】", ")").Replace("{", "(").Replace("}", ")").Replace("[", "(").Replace("]", ")")
                    matchs = Regex.Matches(cellText, pattern)
                    For Each m In matchs
                        Result = Result & m.Groups(0).ToString()
                        ws.Cells(row, col).Style.BackColor = System.Drawing.Color.YellowGreen
                    Next
                    ws(row, col) = Result.Replace("(", "").Replace(")", "")
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' The opposite of btn_khn_Click: after the same bracket normalization, every bracketed span is
    ''' deleted and stray parentheses are removed, so "名称[型号A](红色)" becomes "名称". The cell is
    ''' rewritten even without a match, so a lone "]" in "a]b" still disappears, giving "ab"; only
    ''' cells with a match turn YellowGreen.
    ''' </summary>
    Private Sub btn_khw_Click(sender As Object, e As EventArgs) Handles btn_khw.Click
        Dim ws As unvell.ReoGrid.Worksheet = Reo_excel.CurrentWorksheet
        Dim r As unvell.ReoGrid.RangePosition
        r = ws.SelectionRange
        Dim startrow As Integer, startcol As Integer, endrow As Integer, endcol As Integer
        Dim cellText As String

        startrow = r.StartPos.Row
        startcol = r.StartPos.Col
        endrow = r.EndRow
        endcol = r.EndCol
        Dim pattern As String = "\(.*?\)"
        cellText = ""
        Dim Result As String = ""

        Dim matchs As MatchCollection
        Dim m As Match

        ws.SetRangeDataFormat(r, unvell.ReoGrid.DataFormat.CellDataFormatFlag.Text, Nothing)
        For row As Integer = startrow To endrow
            For col As Integer = startcol To endcol
                ws.Cells(row, col).Style.BackColor = System.Drawing.Color.Transparent
                Result = ""
                If ws(row, col) Is Nothing Then
                Else
                    cellText = ws(row, col)
                    cellText = cellText.Replace("【", "(").Replace("】", ")").Replace("{", "(").Replace("}", ")").Replace("[", "(").Replace("]", ")")
                    Result = cellText
                    matchs = Regex.Matches(cellText, pattern)
                    For Each m In matchs
                        ' Replace removes every occurrence of the matched text, so a span that
                        ' appears twice is gone after its first match.
                        Result = Result.Replace(m.Groups(0).ToString(), "")
                        ws.Cells(row, col).Style.BackColor = System.Drawing.Color.YellowGreen
                    Next
                    ws(row, col) = Result.Replace("(", "").Replace(")", "")
                End If
            Next
        Next
    End Sub
End Class
