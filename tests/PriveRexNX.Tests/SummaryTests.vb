Imports System.IO
Imports System.Reflection
Imports System.Text

''' <summary>
''' Book 1 with four items, budgets and entries in this year (Y) and last year (P), written the way
''' the program writes them; the entries through the entry screen's own fields and buttons.
''' </summary>
Friend Module SummaryBook
    ''' <summary>
    ''' Y and P are fixed when the module is first used, and every entry and budget line is dated
    ''' from them.
    ''' </summary>
    Friend ReadOnly Y As Integer = Today.Year, P As Integer = Today.Year - 1

    Friend Sub WriteLines(path As String, ParamArray lines() As String)
        ' The "|" in the test data becomes a tab, and the lines are written in Shift-JIS, the
        ' layout the program's data files use.
        File.WriteAllLines(path, lines.Select(Function(l) l.Replace("|", vbTab)), ShiftJis)
    End Sub

    Friend Sub OpenBook(Optional extraBudget As String = Nothing)
        NewBook()
        ' frmKamokuInput: code, name, kind (1 income, 2 expense), in use (0). frmYosanInput: year, code, amount.
        WriteLines(ABKamokuPath, "1001|給料|1|0", "2001|食費|2|0", "2002|光熱費|2|0", "2003|交際費|2|0")
        ' The optional extra budget line is Nothing unless given, and the Where filter removes it
        ' so no blank line is written.
        WriteLines(ABYosanPath, {$"{Y}|1001|300000", $"{Y}|2001|50000", $"{Y}|2002|20000", $"{Y}|2003|5000",
                                 $"{P}|1001|250000", $"{P}|2001|40000", extraBudget}.Where(Function(l) l IsNot Nothing).ToArray())
        Forms.frmTop.Show()
        ' Clicking the first book button opens the book and its entry screen, which the Entry
        ' calls below depend on.
        Forms.frmTop.KaikeiBtn1.PerformClick()
        Application.DoEvents()
        ' Entries in P fall in December and those in Y in March, so the Y summary excludes every P
        ' entry.
        Entry(P, 12, 16, "給与", "給料", "250000", "", "太郎", "会社", "十二月分")
        Entry(P, 12, 14, "買い物", "食費", "", "45000", "花子", "スーパー", "米")
        Entry(P, 12, 12, "贈り物", "交際費", "", "1000", "太郎", "花屋", "花束")
        Entry(Y, 3, 10, "給与", "給料", "300000", "", "太郎", "会社", "三月分")
        Entry(Y, 3, 12, "買い物", "食費", "", "60000", "太郎", "スーパー", "米と魚")
        Entry(Y, 3, 15, "返品", "食費", "2000", "", "花子", "スーパー", "返金")
        Entry(Y, 3, 20, "電気", "光熱費", "", "15000", "花子", "電力会社", "電気代")
        Entry(Y, 3, 25, "飲み会", "交際費", "", "8000", "太郎", "居酒屋", "ビール")
        Entry(Y, 3, 28, "誤り", "食費", "", "99999", "太郎", "スーパー", "削除")
        ' The mistaken entry is deleted as a user does: click its row, press delete, answer Yes.
        Using d As New Dialogs()
            d.Answer("Yes")
            With Forms.frmABInput
                ' The row is found by the text in column 1. First() throws if the entry was not
                ' added.
                Dim row As Integer = Enumerable.Range(0, .DataGridView1.RowCount).First(Function(r) CStr(.DataGridView1(1, r).Value) = "誤り")
                ' The cell click selects the row, so the delete button removes that entry. The Yes
                ' answer accepts the confirmation.
                Raise(.DataGridView1, "OnCellClick", New DataGridViewCellEventArgs(0, row))
                .deleteBtn.PerformClick()
            End With
        End Using
    End Sub

    Private Sub Entry(year As Integer, month As Integer, day As Integer, summary As String, item As String,
                      income As String, expense As String, person As String, shop As String, detail As String)
        With Forms.frmABInput
            ' The year box is set before the date and the other fields, and then the enter button
            ' saves the entry the way the screen's own input does.
            .ComboBox6.Text = CStr(year)
            .DateTimePicker1.Value = New Date(year, month, day)
            .ComboBox1.Text = summary
            .ComboBox2.Text = item
            .TextBox1.Text = income
            .TextBox2.Text = expense
            .ComboBox3.Text = person
            .ComboBox4.Text = shop
            .ComboBox5.Text = detail
            .enterBtn.PerformClick()
        End With
    End Sub

    ''' <summary>Raises a grid event the way a mouse click does, through the grid's own On... method.</summary>
    Friend Function Rows(grid As DataGridView, columns As Integer) As String()
        ' Each grid row becomes its first `columns` cell values joined by "|", with empty cells as
        ' empty text, so a row can be compared as a single string.
        Return Enumerable.Range(0, grid.RowCount).Select(
            Function(r) String.Join("|", Enumerable.Range(0, columns).Select(Function(c) CStr(grid(c, r).Value)))).ToArray()
    End Function

    ''' <summary>Presses a CSV button, answering Yes, and returns the lines of the file it wrote.</summary>
    Friend Function CsvLines(button As Button) As String()
        ' The CSV file is identified as the single .csv file in the temp folder that was not there
        ' before the click.
        Dim before = Directory.GetFiles(Path.GetTempPath(), "*.csv")
        Using d As New Dialogs()
            d.Answer("Yes")
            ' Debian's Mono cannot hand the written file to another program (see NOTES.md).
            Assert.Throws(Of ComponentModel.Win32Exception)(Sub() button.PerformClick())
        End Using
        ' Single() fails if the click wrote no new CSV file or more than one.
        Return File.ReadAllLines(Directory.GetFiles(Path.GetTempPath(), "*.csv").Except(before).Single(), ShiftJis)
    End Function

    ''' <summary>Presses an Excel button answering No, then Yes; returns the lines saved by Yes.</summary>
    Friend Function ExcelLines(button As Button) As String()
        ' The Excel output goes to a fixed file name in the temp folder, and it is deleted first
        ' so the No check cannot see an old file.
        Dim saved As String = Path.GetTempPath() & "徒然AccountBook.NX.xls"
        File.Delete(saved)
        Using d As New Dialogs()
            d.Answer("No")
            button.PerformClick()
            ' Answering No must write nothing.
            Assert.False(File.Exists(saved))
            ' The second click gets Yes to save and OK for the completion message, which is then
            ' checked as the last message.
            d.Answer("Yes", "OK")
            button.PerformClick()
            Assert.Equal("終了しました", d.Messages.Last())
        End Using
        Return File.ReadAllLines(saved)
    End Function
End Module

Public Class SummaryTests

    ''' <summary>
    ''' These rows are the expected Y summary. For 食費, the income is the 2,000 return and the
    ''' expense is 60,000, because the 99,999 entry was deleted. The net expense is 58,000 against a
    ''' 50,000 budget, which gives -8,000 and 58,000/50,000 = 116.0%. The total budget, 75,000, adds
    ''' only the expense budgets. The total rate is 81,000/75,000 = 108.0%.
    ''' </summary>
    Private Shared ReadOnly ThisYear As String() = {
        "1001|給料|300,000||300,000||300,000|0|100.0%",
        "2001|食費|2,000|60,000||58,000|50,000|-8,000|116.0%",
        "2002|光熱費||15,000||15,000|20,000|5,000|75.0%",
        "2003|交際費||8,000||8,000|5,000|-3,000|160.0%",
        "|合　計|302,000|83,000|300,000|81,000|75,000|-6,000|108.0%"}

    <Fact>
    Public Sub SummaryShowsEachItemAndTheTotalsForTheChosenYear()
        RunOnUiThread(Sub()
                          OpenBook()
                          Forms.frmMDIForm.ViewOpenSub(3)
                          Application.DoEvents()
                          Dim g As DataGridView = Forms.frmSummary.DataGridView1
                          ' The grid ends above the notes box, so every row can be scrolled to.
                          Assert.True(g.Bottom <= Forms.frmSummary.GroupBox1.Top)
                          Assert.Equal(ThisYear, Rows(g, 9))
                          ' The budget balance column is red exactly where the balance is
                          ' negative, in rows 1, 3 and 4. The zero balance and the 5,000 balance
                          ' stay black.
                          Assert.Equal({Color.Black, Color.Red, Color.Black, Color.Red, Color.Red},
                                       Enumerable.Range(0, 5).Select(Function(r) g(7, r).Style.ForeColor))
                          ' Changing the year recomputes the grid. An item with a zero budget
                          ' leaves its rate empty, as in 交際費: -1,000 with no rate. The total rate
                          ' is 46,000/40,000 = 115.0%.
                          Forms.frmSummary.ComboBox2.Text = CStr(P)
                          Assert.Equal({"1001|給料|250,000||250,000||250,000|0|100.0%",
                                        "2001|食費||45,000||45,000|40,000|-5,000|112.5%",
                                        "2002|光熱費||||0|0|0|",
                                        "2003|交際費||1,000||1,000|0|-1,000|",
                                        "|合　計|250,000|46,000|250,000|46,000|40,000|-6,000|115.0%"}, Rows(g, 9))
                      End Sub)
    End Sub

    <Fact>
    Public Sub ClickingAnItemRowShowsItsEntriesOfTheYearAndTheTotalsRowNothing()
        RunOnUiThread(Sub()
                          OpenBook()
                          Forms.frmMDIForm.ViewOpenSub(3)
                          Application.DoEvents()
                          Dim shown As New List(Of String())
                          Using d As New Dialogs()
                              Dim record As Action(Of frmPopup) = Sub(p)
                                                                     shown.Add(Rows(p.DataGridView1, 7).Concat({p.Text, p.Label1.Text}).ToArray())
                                                                     p.CloseBtn.PerformClick()
                                                                 End Sub
                              ' The popup searches in Shown. Its Load pumps messages, so it may be found before Shown; it is then read after its search.
                              Dim answer As Action(Of frmPopup) = Sub(p)
                                                                     ' While the label still shows the searching text,
                                                                     ' the popup has not finished its search, so the
                                                                     ' reading is deferred to Shown.
                                                                     If p.Label1.Text = "検索中です" Then
                                                                         AddHandler p.Shown, Sub() record(p)
                                                                     Else
                                                                         record(p)
                                                                     End If
                                                                 End Sub
                              ' Two popup handlers are queued but only the first is used, because
                              ' the totals row opens no popup.
                              d.Handle(answer).Handle(answer)
                              ' Row 1 is 食費 and row 4 is the totals row. shown.Single() later
                              ' proves that only row 1 opened a popup.
                              For Each row As Integer In {1, 4}
                                  Raise(Forms.frmSummary.DataGridView1, "OnCellMouseClick",
                                        New DataGridViewCellMouseEventArgs(1, row, 0, 0, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)))
                              Next
                          End Using
                          ' The popup lists only the two Y entries of 食費 that remain after the
                          ' deletion. Its totals row is 2,000 income and 60,000 expense, and its
                          ' label reports 2 results.
                          Assert.Equal({$"{Y}/03/12|買い物|太郎||60,000|スーパー|米と魚",
                                        $"{Y}/03/15|返品|花子|2,000||スーパー|返金",
                                        "|合計||2,000|60,000||", "食費の明細", "検索結果：2件"}, shown.Single())
                      End Sub)
    End Sub

    <Fact>
    Public Sub SummaryCsvAndExcelHoldTheHeaderAndEveryRow()
        RunOnUiThread(Sub()
                          OpenBook()
                          Forms.frmMDIForm.ViewOpenSub(3)
                          Application.DoEvents()
                          Dim csv = CsvLines(Forms.frmSummary.CsvBtn)
                          Assert.Equal("""科目コード"",""科目名"",""収入"",""支出"",""収入実績"",""支出実績"",""予算"",""予算残高"",""消化率""", csv(0))
                          ' In the CSV each field is quoted and the thousands separators are
                          ' removed. For example, the 食費 row becomes
                          ' "2001","食費","2000","60000","","58000","50000","-8000","116.0%".
                          Assert.Equal(ThisYear.Select(Function(l) """" & l.Replace(",", "").Replace("|", """,""") & """"), csv.Skip(1))
                          Dim xls = ExcelLines(Forms.frmSummary.ExcelBtn)
                          ' The Excel file is tab-separated and starts with a byte-order mark,
                          ' which is stripped before its header is compared.
                          Assert.Equal("科目コード|科目名|収入|支出|収入実績|支出実績|予算|予算残高|消化率", xls(0).TrimStart(ChrW(&HFEFF)).Replace(vbTab, "|"))
                          ' Unlike the CSV, the Excel rows keep their thousands separators.
                          Assert.Equal(ThisYear, xls.Skip(1).Select(Function(l) l.Replace(vbTab, "|")))
                      End Sub)
    End Sub

    <Fact>
    Public Sub UnknownItemCodesInBudgetsAndEntriesAreReportedAndLeftOut()
        RunOnUiThread(Sub()
                          ' The extra budget for code 9999 refers to an item that never existed.
                          OpenBook($"{Y}|9999|100")
                          ' The item 2003 is gone from the item file, as after its deletion.
                          WriteLines(ABKamokuPath, "1001|給料|1|0", "2001|食費|2|0", "2002|光熱費|2|0")
                          Using d As New Dialogs()
                              Forms.frmMDIForm.ViewOpenSub(3)
                              Application.DoEvents()
                              ' The messages report the budget problems first, in code order, and
                              ' then the entry problem.
                              Assert.Equal({"予算の中に存在しない科目（2003）が見つかりました",
                                            "予算の中に存在しない科目（9999）が見つかりました",
                                            "入出金データの中に存在しない科目（2003）が見つかりました"}, d.Messages)
                          End Using
                          ' Without 2003, the expense falls by 8,000 to 75,000 and the expense
                          ' actual to 73,000. The budget drops by 5,000 to 70,000, giving -3,000
                          ' and 73,000/70,000 = 104.3%.
                          Assert.Equal("|合　計|302,000|75,000|300,000|73,000|70,000|-3,000|104.3%", Rows(Forms.frmSummary.DataGridView1, 9).Last())
                      End Sub)
    End Sub

End Class
