''' <summary>
''' Tests that drive Form2 on the shared form thread through Ui.Run and Ui.Click, which answers its
''' file dialog and collects its notices. Most tests take a new default Form2 from Fresh, fill
''' column A of the grid and select just those cells with SelectedIn, click one of the form's
''' buttons, then check each cell's stored value and background. The backgrounds expected are
''' YellowGreen for a converted cell, Yellow for a cell left as it was, and Color.Empty where
''' nothing was marked. The opening tests build a one-sheet .xlsx with Xlsx and pick it by typing
''' its path into the open dialog.
''' </summary>
Public Class Form2Tests

    ''' <summary>
    ''' 程序打开的 Form2 默认实例，换成新的一个。
    ''' </summary>
    Private Shared Function Fresh() As Form2
        ' Assigning Nothing to a My.Forms default instance disposes the old form, so the next read
        ' creates a new one; without this a test would inherit the loaded file, formats and
        ' colours of the one before.
        Global.Excel读写.My.MyProject.Forms.Form2 = Nothing
        ' Reading the property here creates the new instance, and Show puts it on screen as the
        ' program would before anyone clicks it.
        Global.Excel读写.My.MyProject.Forms.Form2.Show()
        Return Global.Excel读写.My.MyProject.Forms.Form2
    End Function

    Private Shared Function Grid(form As Form2) As DataGridView
        ' The stub ReoGridControl hosts exactly one DataGridView, so Single finds it. Cells are
        ' read and written there directly, which bypasses the Worksheet's format conversion. Its
        ' indexer takes the column first.
        Return form.Reo_excel.Controls.OfType(Of DataGridView)().Single()
    End Function

    Private Shared Function Selected(ParamArray values() As Object) As Form2
        Return SelectedIn(Fresh(), values)
    End Function

    ''' <summary>
    ''' 在 form 的 A 列从第一行起填入 values，并像用户一样只选中这些单元格。
    ''' </summary>
    Private Shared Function SelectedIn(form As Form2, ParamArray values() As Object) As Form2
        ' Clearing first makes the filled cells the whole selection, also when
        ' ExtractTextKeepsOnlyTheChosenCharacters refills the same form for each button.
        Grid(form).ClearSelection()
        For row As Integer = 0 To values.Length - 1
            ' Writing through the DataGridView stores each value as given, so "12" stays a String
            ' until a button converts it; (0, row) is column A.
            Grid(form)(0, row).Value = values(row)
            Grid(form)(0, row).Selected = True
        Next
        Return form
    End Function

    Private Shared Sub AssertCell(form As Form2, row As Integer, value As Object, color As Color)
        ' The comparison goes through Object equality, so the type counts: 12.0 as a Double does
        ' not equal the text "12".
        Assert.Equal(value, Grid(form)(0, row).Value)
        Assert.Equal(color, Grid(form)(0, row).Style.BackColor)
    End Sub

    ''' <summary>
    ''' 写一个最小的 .xlsx 文件，只有一个工作表，rows 是它的行。
    ''' </summary>
    Private Shared Function Xlsx(rows As String) As String
        ' GetTempFileName creates an empty file, and appending .xlsx names a second, new file,
        ' which the zip is written to.
        Dim file As String = Path.GetTempFileName() & ".xlsx"
        ' Holds {0}, the relationship type, and {1}, its target. It serves both the package root,
        ' which points to the workbook, and the workbook, which points to its one sheet.
        Dim relations As String = "<Relationships xmlns=""http://schemas.openxmlformats.org/package/2006/relationships""><Relationship Id=""rId1"" Type=""http://schemas.openxmlformats.org/officeDocument/2006/relationships/{0}"" Target=""{1}""/></Relationships>"
        Using zip As New Compression.ZipArchive(IO.File.Create(file), Compression.ZipArchiveMode.Create)
            ' The four parts chain the package root to the workbook, the workbook to Sheet1, and
            ' Sheet1 to the rows given by the caller.
            For Each part As KeyValuePair(Of String, String) In New Dictionary(Of String, String) From {
                {"_rels/.rels", String.Format(relations, "officeDocument", "xl/workbook.xml")},
                {"xl/_rels/workbook.xml.rels", String.Format(relations, "worksheet", "worksheets/sheet1.xml")},
                {"xl/workbook.xml", "<workbook xmlns=""http://schemas.openxmlformats.org/spreadsheetml/2006/main"" xmlns:r=""http://schemas.openxmlformats.org/officeDocument/2006/relationships""><sheets><sheet name=""Sheet1"" sheetId=""1"" r:id=""rId1""/></sheets></workbook>"},
                {"xl/worksheets/sheet1.xml", "<worksheet xmlns=""http://schemas.openxmlformats.org/spreadsheetml/2006/main""><sheetData>" & rows & "</sheetData></worksheet>"}}
                ' A ZipArchive in Create mode allows only one open entry stream, so each entry is
                ' written and closed before the next is created.
                Using writer As New StreamWriter(zip.CreateEntry(part.Key).Open())
                    writer.Write(part.Value)
                End Using
            Next
        End Using
        Return file
    End Function

    <Fact>
    Sub OpenShowsThePickedWorkbook()
        Ui.Run(Sub()
                   Dim form As Form2 = Fresh()
                   ' A1 is an inline string and B1 a plain number, so the reader should give a
                   ' String and the Double 12.5.
                   Dim file As String = Xlsx("<row r=""1""><c r=""A1"" t=""inlineStr""><is><t>名称</t></is></c><c r=""B1""><v>12.5</v></c></row>")
                   ' TypeFileName answers the open dialog. Empty means the form showed no notice
                   ' for a file it could read.
                   Assert.Empty(Ui.Click(form.btn_open, Ui.TypeFileName(file)))
                   Assert.Equal("名称", Grid(form)(0, 0).Value)
                   Assert.Equal(12.5, Grid(form)(1, 0).Value)
                   ' 再次打开时取消，不重新载入，改过的单元格还在。
                   Grid(form)(0, 0).Value = "改过"
                   ' With no reply left, Ui.Click closes the open dialog as a cancel. The form
                   ' then shows its notice and keeps the edited cell instead of reloading.
                   Assert.Equal({"请先选择一个需要提取数字的表格"}, Ui.Click(form.btn_open))
                   Assert.Equal("改过", Grid(form)(0, 0).Value)
               End Sub)
    End Sub

    <Fact>
    Sub OpenWithoutFileOrWithUnreadableFileShowsNotice()
        Ui.Run(Sub()
                   Dim form As Form2 = Fresh()
                   Assert.Equal({"请先选择一个需要提取数字的表格"}, Ui.Click(form.btn_open))
                   Dim file As String = Path.GetTempFileName() & ".xlsx"
                   ' Plain text under an .xlsx name cannot be read as a workbook, so exactly one
                   ' notice with the error prefix is expected.
                   IO.File.WriteAllText(file, "不是表格")
                   Assert.StartsWith("打开文件时遇到错误", Ui.Click(form.btn_open, Ui.TypeFileName(file)).Single())
               End Sub)
    End Sub

    <Fact>
    Sub ToNumberMarksNumericCellsAndSkipsEmptyOnes()
        Ui.Run(Sub()
                   ' Nothing leaves row 3 empty, which the button must skip without marking it.
                   Dim form As Form2 = Selected("12", "1,234.5", "abc", Nothing)
                   Ui.Click(form.btn_sz)
                   AssertCell(form, 0, 12.0, Color.YellowGreen)
                   ' The thousands separator does not stop the conversion: "1,234.5" is stored as
                   ' the Double 1234.5.
                   AssertCell(form, 1, 1234.5, Color.YellowGreen)
                   AssertCell(form, 2, "abc", Color.Yellow)
                   AssertCell(form, 3, Nothing, Color.Empty)
               End Sub)
    End Sub

    <Fact>
    Sub ToTextStoresValuesAsText()
        Ui.Run(Sub()
                   Dim form As Form2 = Selected(12.0, "文字")
                   Ui.Click(form.btn_word)
                   ' Text conversion turns the Double 12.0 into "12" and does not mark the cell.
                   AssertCell(form, 0, "12", Color.Empty)
                   AssertCell(form, 1, "文字", Color.Empty)
               End Sub)
    End Sub

    <Fact>
    Sub ToDateMarksValidDates()
        Ui.Run(Sub()
                   Dim form As Form2 = Selected("2020-01-05", "2020-13-45")
                   Ui.Click(form.btn_date)
                   ' A VB date literal reads month/day/year, so #1/5/2020# is 5 January 2020.
                   ' "2020-13-45" has no month 13 and stays as typed.
                   AssertCell(form, 0, #1/5/2020#, Color.YellowGreen)
                   AssertCell(form, 1, "2020-13-45", Color.Yellow)
               End Sub)
    End Sub

    <Fact>
    Sub FirstNumberKeepsTheFirstNumberAndMarksCellsWithout()
        Ui.Run(Sub()
                   Dim form As Form2 = Selected("ab12cd3.5", "无数字")
                   Ui.Click(form.btn_firstnum)
                   ' Only the first run of digits counts: "ab12cd3.5" gives 12, and the later 3.5
                   ' is dropped.
                   AssertCell(form, 0, 12.0, Color.YellowGreen)
                   AssertCell(form, 1, "无数字", Color.Yellow)
               End Sub)
    End Sub

    <Fact>
    Sub LastNumberKeepsTheLastNumber()
        Ui.Run(Sub()
                   Dim form As Form2 = Selected("ab12cd3.5")
                   Ui.Click(form.btn_nextnum)
                   ' The last number keeps its decimal point, so the result is 3.5, not 5.
                   AssertCell(form, 0, 3.5, Color.YellowGreen)
               End Sub)
    End Sub

    <Fact>
    Sub SumAddsDecimalsWithoutRounding()
        Ui.Run(Sub()
                   Dim form As Form2 = Selected("1.2和2.2", "a3b4", "生于20200105")
                   Ui.Click(form.btn_numcount)
                   ' 1.2 + 2.2 in Double is 3.4000000000000004, so expecting that sum rather than
                   ' 3.4 shows no rounding. "a3b4" gives 3 + 4 = 7, and a run of eight digits
                   ' counts as one number.
                   AssertCell(form, 0, 1.2 + 2.2, Color.YellowGreen)
                   AssertCell(form, 1, 7.0, Color.YellowGreen)
                   AssertCell(form, 2, 20200105.0, Color.YellowGreen)
               End Sub)
    End Sub

    <Fact>
    Sub ExtractTextKeepsOnlyTheChosenCharacters()
        Ui.Run(Sub()
                   Dim form As Form2 = Fresh()
                   ' For "ab12中文!" each pair holds a button and its expected result: English
                   ' letters, Chinese, letters with digits, digits with Chinese, then all three.
                   For Each pair In {(form.btn_yingwei, "ab"), (form.btn_zhongwei, "中文"), (form.btn_ywhsz, "ab12"), (form.btn_zwhsz, "12中文"), (form.btn_zywsz, "ab12中文")}
                       SelectedIn(form, "ab12中文!", "!?")
                       Ui.Click(pair.Item1)
                       AssertCell(form, 0, pair.Item2, Color.YellowGreen)
                       ' "!?" holds none of the chosen characters, so the expected cell is the
                       ' empty string, not Nothing.
                       Assert.Equal("", Grid(form)(0, 1).Value)
                   Next
               End Sub)
    End Sub

    <Fact>
    Sub InsideBracketsKeepsBracketedText()
        Ui.Run(Sub()
                   Dim form As Form2 = Selected("x(a)y[b]z【c】{d}")
                   Ui.Click(form.btn_khn)
                   ' The contents of (), [], 【】 and {} are joined in order, giving "abcd".
                   AssertCell(form, 0, "abcd", Color.YellowGreen)
               End Sub)
    End Sub

    <Fact>
    Sub OutsideBracketsRemovesBracketedText()
        Ui.Run(Sub()
                   Dim form As Form2 = Selected("x(a)y[b]z【c】{d}")
                   Ui.Click(form.btn_khw)
                   ' Each bracket pair is removed with what it holds, leaving "xyz".
                   AssertCell(form, 0, "xyz", Color.YellowGreen)
               End Sub)
    End Sub

    <Fact>
    Sub ExtractDateReshapesEightDigitDates()
        Ui.Run(Sub()
                   Dim form As Form2 = Selected("生于20200105", "无日期", "生于2020-1-5")
                   Ui.Click(form.btn_trq)
                   ' The eight digits 20200105 are read as year 2020, month 01, day 05, and the
                   ' hyphenated "2020-1-5" gives the same date.
                   AssertCell(form, 0, #1/5/2020#, Color.YellowGreen)
                   AssertCell(form, 1, "无日期", Color.Yellow)
                   AssertCell(form, 2, #1/5/2020#, Color.YellowGreen)
               End Sub)
    End Sub

    <Fact>
    Sub CheckDateRepairsDatesAndLeavesOthers()
        Ui.Run(Sub()
                   Dim form As Form2 = Selected("2020/01/05", "2020-13-45")
                   Ui.Click(form.btn_checkrq)
                   ' Date checking rewrites "2020/01/05" as the text "2020-01-05", a String rather
                   ' than a Date.
                   AssertCell(form, 0, "2020-01-05", Color.YellowGreen)
                   AssertCell(form, 1, "2020-13-45", Color.Yellow)
               End Sub)
    End Sub

    <Fact>
    Sub CheckDateReadsEachLength()
        Ui.Run(Sub()
                   ' Covers four input lengths: a bare number, a three-digit day, a Chinese date
                   ' without 日 and the same date with it.
                   Dim form As Form2 = Selected("43831", "2020-12-005", "2020年01月05", "2020年01月05日")
                   Ui.Click(form.btn_checkrq)
                   ' CDate lets either a Date or date text pass here. The background of this cell
                   ' is not checked.
                   Assert.Equal(#1/1/2020#, CDate(Grid(form)(0, 0).Value))
                   AssertCell(form, 1, "2020-12-05", Color.YellowGreen)
                   AssertCell(form, 2, "2020-01-05", Color.YellowGreen)
                   AssertCell(form, 3, "2020-01-05", Color.YellowGreen)
               End Sub)
    End Sub

End Class
