Imports System.IO
Imports System.Reflection
Imports System.Text

''' <summary>The entry screen (frmABInput with MdIO and MdAutoComplete), opened as the program opens it.</summary>
Public Class EntryTests

    ''' <summary>
    ''' Read once when the class is first used, so the dates and expected strings of every test
    ''' agree with the year the entry screen treats as current; entries dated in Y are accepted, and
    ''' one dated in Y+1 is refused.
    ''' </summary>
    Private Shared ReadOnly Y As Integer = Today.Year

    ''' <summary>Registers items as frmKamokuInput writes them, then opens book 1 on the entry screen.</summary>
    Friend Shared Function OpenEntry(Optional newBookFirst As Boolean = True) As frmABInput
        ' Callers that run NewBook themselves, then write settings or check files, pass False so
        ' the call is not repeated after those steps.
        If newBookFirst Then NewBook()
        ' Writes two items in Shift-JIS, each as a code, a name and two more fields split by tabs.
        ' The add test later finds code 0201 stored next to the person, so the code is what
        ' reaches the data file, not the name.
        File.WriteAllText(ABKamokuPath, "0101" & vbTab & "給料" & vbTab & "1" & vbTab & "0" & vbCrLf &
                                        "0201" & vbTab & "食費" & vbTab & "2" & vbTab & "0" & vbCrLf, ShiftJis)
        Forms.frmTop.Show()
        ' The entry screen is reached the way a user reaches it, through the button on the top
        ' window. Settings and files written before this point are therefore in place when it
        ' loads.
        Forms.frmTop.KaikeiBtn1.PerformClick()
        ' Lets queued window messages run, so the form's load work is finished before callers
        ' touch its controls.
        Application.DoEvents()
        Return Forms.frmABInput
    End Function

    ''' <summary>Closes the entry screen and opens it again through the main window.</summary>
    Friend Shared Function Reopen() As frmABInput
        ' Callers replace their form variable with this result. Later checks then look at the
        ' screen as loaded again from the saved files, not at rows kept in memory.
        Forms.frmMDIForm.ViewOpenSub(0)
        Application.DoEvents()
        Return Forms.frmABInput
    End Function

    ''' <summary>Fills the input row as a user does and presses the enter button.</summary>
    Friend Shared Sub Add(f As frmABInput, day As Date, summary As String, item As String, income As String, expense As String,
                          Optional person As String = "", Optional shop As String = "", Optional detail As String = "")
        f.DateTimePicker1.Value = day
        f.ComboBox1.Text = summary
        f.ComboBox2.Text = item
        f.TextBox1.Text = income
        f.TextBox2.Text = expense
        f.ComboBox3.Text = person
        f.ComboBox4.Text = shop
        f.ComboBox5.Text = detail
        ' The click runs the screen's checks. A refused entry shows a message instead of writing
        ' anything, so tests that expect refusals wrap their calls in Dialogs to collect the
        ' messages.
        f.enterBtn.PerformClick()
    End Sub

    ''' <summary>Clicks a row of the grid, which selects it and loads it into the input row.</summary>
    Friend Shared Sub ClickRow(f As frmABInput, row As Integer)
        ' The current cell is set first, as a real click would set it, so a handler that reads the
        ' grid's current row sees the clicked one.
        f.DataGridView1.CurrentCell = f.DataGridView1(1, row)
        ' OnCellClick is protected, so Raise calls it by reflection. Column 1 holds the summary.
        Raise(f.DataGridView1, "OnCellClick", New DataGridViewCellEventArgs(1, row))
    End Sub

    ''' <summary>The grid rows as shown, cells joined with "|".</summary>
    Friend Shared Function Rows(f As frmABInput) As String()
        ' Reads nine columns: date, summary, item, income, expense, balance, person, shop and
        ' detail. Empty cells come out as "", so a row with no income reads "…|食費||1,850|…".
        Return Enumerable.Range(0, f.DataGridView1.RowCount).Select(
            Function(r) String.Join("|", Enumerable.Range(0, 9).Select(Function(c) CStr(f.DataGridView1(c, r).Value)))).ToArray()
    End Function

    ''' <summary>
    ''' Splits the data file into its fixed-length records of 571 bytes. A file of 1713 bytes gives
    ''' three records, and any length that is not a multiple of 571 fails the test.
    ''' </summary>
    Friend Shared Function Records() As Byte()()
        Dim data As Byte() = File.ReadAllBytes(ABDataPath)
        Assert.Equal(0, data.Length Mod 571)
        Return Enumerable.Range(0, data.Length \ 571).Select(Function(i) data.Skip(i * 571).Take(571).ToArray()).ToArray()
    End Function

    <Fact>
    Public Sub AddWritesARecordAndARowAfterItsChecks()
        RunOnUiThread(Sub()
                          Using d As New Dialogs()
                              Dim f = OpenEntry()
                              ' Four entries are each refused by a different check: a date outside
                              ' the current year, an empty summary, an empty item, and both
                              ' amounts empty. The messages must come in that order.
                              Add(f, New Date(Y + 1, 1, 1), "昼食代", "食費", "", "850")
                              Add(f, New Date(Y, 3, 1), "", "食費", "", "850")
                              Add(f, New Date(Y, 3, 1), "昼食代", "", "", "850")
                              Add(f, New Date(Y, 3, 1), "昼食代", "食費", "", "")
                              ' Lets the last message box be handled before the collected messages
                              ' are compared.
                              Application.DoEvents()
                              Assert.Equal({"年月日が現在の年度ではありません", "摘要を入力して下さい", "科目を入力して下さい",
                                            "収入と支出のいずれか、あるいは両方を入力して下さい"}, d.Messages)
                              ' Nothing is written until an entry passes every check, so the data
                              ' file is not even created.
                              Assert.False(File.Exists(ABDataPath))

                              Dim key As New KeyPressEventArgs("a"c)
                              ' A letter is marked Handled, which means the amount box drops it; a
                              ' digit passes through.
                              Raise(f.TextBox2, "OnKeyPress", key)
                              Assert.True(key.Handled)
                              key = New KeyPressEventArgs("5"c)
                              Raise(f.TextBox2, "OnKeyPress", key)
                              Assert.False(key.Handled)
                              ' A paste passes the key filter; text that is no amount is refused all the same.
                              f.TextBox2.Paste("85O")
                              Assert.Equal("", f.TextBox2.Text & f.Label2.Text)

                              ' An amount with a thousands separator is accepted. With only an
                              ' expense, the row's balance is its negative, -1,850.
                              Add(f, New Date(Y, 3, 1), "昼食代", "食費", "", "1,850", "山田", "丸和", "おにぎり")
                              Assert.Equal({Y & "/03/01|昼食代|食費||1,850|-1,850|山田|丸和|おにぎり"}, Rows(f))
                              Dim rec As String = ShiftJis.GetString(Records().Single())
                              ' A record starts with a one-character flag ("0" for live), then the
                              ' date as yyyy/MM/dd, then the summary. That makes 1 + 10 + 3 = 14
                              ' characters once decoded.
                              Assert.Equal("0" & Y & "/03/01昼食代", rec.Substring(0, 14))
                              Assert.Contains("0201山田", rec)
                              ' Amounts are stored as 16 zero-padded digits, directly followed by
                              ' the shop.
                              Assert.Contains("0000000000001850丸和", rec)
                              ' After a successful add, the input row is cleared for the next
                              ' entry.
                              Assert.Equal("", f.ComboBox1.Text)
                          End Using
                      End Sub)
    End Sub

    <Fact>
    Public Sub UpdateRewritesTheRecordInPlaceAndCancelLeavesIt()
        RunOnUiThread(Sub()
                          Dim f = OpenEntry()
                          Add(f, New Date(Y, 1, 5), "給与", "給料", "300000", "")
                          Add(f, New Date(Y, 2, 5), "昼食代", "食費", "", "850")
                          Add(f, New Date(Y, 3, 5), "夕食代", "食費", "", "1200")
                          ' Reopening loads the rows from the file, so the edit below works on
                          ' saved records.
                          f = Reopen()
                          Dim before = Records()
                          ClickRow(f, 1)
                          Assert.Equal("昼食代", f.ComboBox1.Text)
                          Assert.Equal("850", f.TextBox2.Text)
                          ' While a row is loaded for editing, the grid is locked, so no other row
                          ' can be picked until the edit is entered or cancelled.
                          Assert.False(f.DataGridView1.Enabled)
                          f.TextBox2.Text = "999"
                          f.cancelBtn.PerformClick()
                          ' Cancel discards the changed amount; the file stays the same byte for
                          ' byte.
                          Assert.Equal(before, Records())
                          Assert.True(f.DataGridView1.Enabled)

                          ClickRow(f, 1)
                          f.ComboBox1.Text = "昼食代（社食）"
                          f.TextBox2.Text = "650"
                          ' Entering while a row is loaded rewrites that record. No record is
                          ' added, and its neighbours stay unchanged.
                          f.enterBtn.PerformClick()
                          Dim after = Records()
                          Assert.Equal(3, after.Length)
                          Assert.Equal(before(0), after(0))
                          Assert.Equal(before(2), after(2))
                          Assert.StartsWith("0" & Y & "/02/05昼食代（社食）", ShiftJis.GetString(after(1)))
                          ' Balance 300,000 - 650 = 299,350. The first 36 characters run from the
                          ' date through the empty person cell.
                          Assert.Equal(Y & "/02/05|昼食代（社食）|食費||650|299,350||", Rows(Reopen())(1).Substring(0, 36))
                      End Sub)
    End Sub

    <Fact>
    Public Sub DeleteMarksTheRecordAndItNeverShowsAgain()
        RunOnUiThread(Sub()
                          Using d As New Dialogs()
                              Dim f = OpenEntry()
                              Add(f, New Date(Y, 1, 5), "給与", "給料", "300000", "")
                              Add(f, New Date(Y, 2, 5), "昼食代", "食費", "", "850")
                              Add(f, New Date(Y, 3, 5), "夕食代", "食費", "", "1200")
                              ClickRow(f, 1)
                              d.Answer("No")
                              ' Answering No to the confirmation leaves the row in place.
                              f.deleteBtn.PerformClick()
                              Assert.Equal(3, f.DataGridView1.RowCount)
                              ClickRow(f, 1)
                              d.Answer("Yes")
                              f.deleteBtn.PerformClick()
                              Assert.Equal({"給与", "夕食代"}, Rows(f).Select(Function(r) r.Split("|"c)(1)))
                              ' With the middle row gone, the balance skips it: 300,000 - 1,200 =
                              ' 298,800.
                              Assert.Equal("298,800", f.DataGridView1(5, 1).Value)
                              Dim recs = Records()
                              Assert.Equal(3, recs.Length)
                              ' Deleting does not remove the record. It sets the first byte to "1"
                              ' and keeps the count at three.
                              Assert.Equal({CByte(AscW("0")), CByte(AscW("1")), CByte(AscW("0"))}, recs.Select(Function(r) r(0)))
                              Assert.StartsWith("1" & Y & "/02/05昼食代", ShiftJis.GetString(recs(1)))
                              ' Flagged records are skipped on loading, so the deleted row stays
                              ' hidden after a reopen.
                              Assert.Equal({"給与", "夕食代"}, Rows(Reopen()).Select(Function(r) r.Split("|"c)(1)))
                          End Using
                      End Sub)
    End Sub

    <Fact>
    Public Sub YearSwitchShowsThatYearSavesItAndMovesTheRange()
        RunOnUiThread(Sub()
                          Dim f = OpenEntry()
                          Add(f, New Date(Y, 6, 1), "今年", "食費", "", "100")
                          ' Choosing another year empties the grid, saves the choice as dCurNendo
                          ' and moves the accepted range to 1 January through 31 December of that
                          ' year.
                          f.ComboBox6.SelectedItem = CStr(Y - 1)
                          Assert.Empty(Rows(f))
                          Assert.Equal(CStr(Y - 1), GetSetting("PriveRex.NX", "Startup", "dCurNendo"))
                          Assert.Equal("入力可能範囲：" & (Y - 1) & "/01/01～" & (Y - 1) & "/12/31", f.Label3.Text)
                          ' A date in the previous year is accepted now because it falls inside
                          ' the moved range.
                          Add(f, New Date(Y - 1, 12, 31), "去年", "食費", "", "200")
                          f.ComboBox6.SelectedItem = CStr(Y)
                          Assert.Equal({"今年"}, Rows(f).Select(Function(r) r.Split("|"c)(1)))
                          f = Reopen()
                          ' The reopened screen shows the year saved last, not the one it first
                          ' opened with.
                          Assert.Equal(CStr(Y), f.ComboBox6.Text)
                          Assert.Equal({"今年"}, Rows(f).Select(Function(r) r.Split("|"c)(1)))
                      End Sub)
    End Sub

    <Fact>
    Public Sub YearStartFromTheSettingsSetsTheRangeAndTheDateCheck()
        RunOnUiThread(Sub()
                          Using d As New Dialogs()
                              NewBook()
                              SaveSetting("PriveRex.NX", "Startup", "KisyuType", "0")
                              SaveSetting("PriveRex.NX", "Startup", "KisyuMMDD", "04/01")
                              SaveSetting("PriveRex.NX", "Startup", "dCurNendo", CStr(Y))
                              ' Loads the settings just written, so the screen built next uses a
                              ' year that starts on 1 April.
                              registryGetSub()
                              Dim f = OpenEntry(False)
                              ' With the start at 04/01 and the current year Y, the range runs
                              ' from (Y-1)/04/01 to Y/03/31, so the year named Y ends inside it.
                              Assert.Equal("入力可能範囲：" & (Y - 1) & "/04/01～" & Y & "/03/31", f.Label3.Text)
                              ' The days just outside each end are refused, which gives the two
                              ' messages; the first and last days inside are accepted.
                              Add(f, New Date(Y - 1, 3, 31), "前年度", "食費", "", "100")
                              Add(f, New Date(Y, 4, 1), "翌年度", "食費", "", "100")
                              Add(f, New Date(Y - 1, 4, 1), "初日", "食費", "", "100")
                              Add(f, New Date(Y, 3, 31), "末日", "食費", "", "100")
                              Application.DoEvents()
                              Assert.Equal(2, d.Messages.Count)
                              Assert.Equal({"初日", "末日"}, Rows(Reopen()).Select(Function(r) r.Split("|"c)(1)))
                          End Using
                      End Sub)
    End Sub

    <Fact>
    Public Sub BalanceFollowsTheGridOrderAlsoAfterSorting()
        RunOnUiThread(Sub()
                          Dim f = OpenEntry()
                          ' The entries are added out of date order; the grid shows them by date,
                          ' A, B, C, with balances 1,000, 900 and 600.
                          Add(f, New Date(Y, 3, 1), "C", "食費", "", "300")
                          Add(f, New Date(Y, 1, 1), "A", "給料", "1000", "")
                          Add(f, New Date(Y, 2, 1), "B", "食費", "", "100")
                          Assert.Equal({"A|1,000", "B|900", "C|600"}, Rows(f).Select(Function(r) r.Split("|"c)(1) & "|" & r.Split("|"c)(5)))
                          f.DataGridView1.Sort(f.DataGridView1.Columns(1), ComponentModel.ListSortDirection.Descending)
                          ' After sorting by summary, descending, the balance runs top to bottom
                          ' in the new order: -300, -300 - 100 = -400, -400 + 1,000 = 600.
                          Assert.Equal({"C|-300", "B|-400", "A|600"}, Rows(f).Select(Function(r) r.Split("|"c)(1) & "|" & r.Split("|"c)(5)))
                          Add(f, New Date(Y, 4, 1), "D", "食費", "", "50")
                          ' A new row takes its place in the current sort order, and every balance
                          ' below it is worked out again.
                          Assert.Equal({"D|-50", "C|-350", "B|-450", "A|550"}, Rows(f).Select(Function(r) r.Split("|"c)(1) & "|" & r.Split("|"c)(5)))
                      End Sub)
    End Sub

    <Fact>
    Public Sub EnteredTextsAreSavedOnCloseOfferedAgainAndKeptForAYear()
        RunOnUiThread(Sub()
                          NewBook()
                          Dim f = OpenEntry(False)
                          Assert.False(File.Exists(ABInputAcDataFile))
                          Add(f, New Date(Y, 3, 1), "昼食代", "食費", "", "850", "鈴木", "丸和", "おにぎり")
                          Dim t As String = Today.ToString("yyyy/MM/dd")
                          ' Lines are sorted ordinally because the test relies on the file's
                          ' content only, not on the order it is written in. Each line holds a
                          ' kind (1 summary, 2 person, 3 shop, 4 detail), the text and the date it
                          ' was last entered.
                          Dim saved = Function() File.ReadAllLines(ABInputAcDataFile, ShiftJis).OrderBy(Function(l) l, StringComparer.Ordinal)
                          ' The texts are written to the file only when the screen closes.
                          f.Close()
                          Assert.Equal({"1" & vbTab & "昼食代" & vbTab & t, "2" & vbTab & "鈴木" & vbTab & t, "3" & vbTab & "丸和" & vbTab & t, "4" & vbTab & "おにぎり" & vbTab & t}, saved())
                          ' Adds a summary last used two years ago and a person last used three
                          ' days ago.
                          File.AppendAllText(ABInputAcDataFile, "1" & vbTab & "古い摘要" & vbTab & Today.AddYears(-2).ToString("yyyy/MM/dd") & vbCrLf &
                                                                "2" & vbTab & "山田" & vbTab & Today.AddDays(-3).ToString("yyyy/MM/dd") & vbCrLf, ShiftJis)
                          f = Reopen()
                          For Each box In {f.ComboBox1, f.ComboBox3, f.ComboBox4, f.ComboBox5}
                              ' Each list is filled when it drops down, so the event is raised
                              ' before its items are read.
                              Raise(box, "OnDropDown", EventArgs.Empty)
                          Next
                          ' Every list starts with an empty entry. The summary from two years ago
                          ' is left out as older than a year.
                          Assert.Equal({"", "昼食代"}, f.ComboBox1.Items.Cast(Of String))
                          Assert.Equal({"", "山田", "鈴木"}, f.ComboBox3.Items.Cast(Of String))
                          Assert.Equal({"", "丸和"}, f.ComboBox4.Items.Cast(Of String))
                          Assert.Equal({"", "おにぎり"}, f.ComboBox5.Items.Cast(Of String))
                          f.Close()
                          ' On closing, the expired line is dropped, and the recent one keeps its
                          ' original date.
                          Assert.Equal({"1" & vbTab & "昼食代" & vbTab & t, "2" & vbTab & "山田" & vbTab & Today.AddDays(-3).ToString("yyyy/MM/dd"),
                                        "2" & vbTab & "鈴木" & vbTab & t, "3" & vbTab & "丸和" & vbTab & t, "4" & vbTab & "おにぎり" & vbTab & t}, saved())
                          File.WriteAllText(ABInputAcDataFile, "1" & vbTab & "古い摘要" & vbTab & Today.AddYears(-2).ToString("yyyy/MM/dd") & vbCrLf, ShiftJis)
                          Reopen().Close()
                          ' When every saved text has expired, the file is deleted instead of
                          ' being left empty.
                          Assert.False(File.Exists(ABInputAcDataFile))
                      End Sub)
    End Sub

    <Fact>
    Public Sub CsvExportWritesTheHeaderAndEveryRowOnYesAndNothingOnNo()
        RunOnUiThread(Sub()
                          Using d As New Dialogs()
                              Dim f = OpenEntry()
                              Add(f, New Date(Y, 1, 5), "給与", "給料", "300000", "")
                              Add(f, New Date(Y, 2, 5), "昼食""代", "食費", "", "1850", "山田", "丸和", "おにぎり")
                              ' The export is found by comparing the .csv files in the temp folder
                              ' before and after the click.
                              Dim csvs = Function() Directory.GetFiles(Path.GetTempPath(), "*.csv")
                              Dim old = csvs()
                              d.Answer("No")
                              f.csvBtn.PerformClick()
                              ' Answering No writes no file.
                              Assert.Equal(old, csvs())
                              d.Answer("Yes")
                              ' Debian's Mono cannot hand the written file on to another program.
                              Assert.Throws(Of ComponentModel.Win32Exception)(Sub() f.csvBtn.PerformClick())
                              ' The file is fully written before the exception, so it can still be
                              ' checked.
                              Dim written = csvs().Except(old).Single()
                              ' Every field is quoted, including empty ones. Amounts and balance
                              ' have no separators (300,000 - 1,850 = 298150), and a double quote
                              ' inside a text is turned into a single quote.
                              Assert.Equal({"""日付"",""摘要"",""科目"",""収入"",""支出"",""残高"",""担当者"",""購入先"",""内訳""",
                                            """" & Y & "/01/05"",""給与"",""給料"",""300000"","""",""300000"","""","""",""""",
                                            """" & Y & "/02/05"",""昼食'代"",""食費"","""",""1850"",""298150"",""山田"",""丸和"",""おにぎり"""},
                                           File.ReadAllLines(written, ShiftJis))
                              File.Delete(written)
                          End Using
                      End Sub)
    End Sub

    <Fact>
    Public Sub ExcelExportSavesTheHeaderAndEveryRowAsShownOnYesAndNothingOnNo()
        RunOnUiThread(Sub()
                          Using d As New Dialogs()
                              Dim f = OpenEntry()
                              Add(f, New Date(Y, 1, 5), "給与", "給料", "300000", "")
                              Add(f, New Date(Y, 2, 5), "昼食代", "食費", "", "1850", "山田", "丸和", "おにぎり")
                              Dim saved As String = Path.GetTempPath() & "徒然AccountBook.NX.xls"
                              ' Removes a file left from an earlier run, so the existence check
                              ' after No means something.
                              File.Delete(saved)
                              d.Answer("No")
                              f.ExcelBtn.PerformClick()
                              Assert.False(File.Exists(saved))
                              ' Yes confirms the export, and OK dismisses the completion message
                              ' that follows.
                              d.Answer("Yes", "OK")
                              f.ExcelBtn.PerformClick()
                              Application.DoEvents()
                              Assert.Equal("終了しました", d.Messages.Last())
                              ' The saved file is tab-separated text whose rows match the grid
                              ' cell for cell, with formatted amounts, after a header line.
                              Assert.Equal({"日付|摘要|科目|収入|支出|残高|担当者|購入先|内訳"}.Concat(Rows(f)),
                                           File.ReadAllLines(saved).Select(Function(l) l.Replace(vbTab, "|")))
                          End Using
                      End Sub)
    End Sub

    <Fact>
    Public Sub RightClickAddsTheRowToTheChosenSheetAndWithoutSheetsShowsNoMenu()
        RunOnUiThread(Sub()
                          Using d As New Dialogs()
                              Dim f = OpenEntry()
                              Add(f, New Date(Y, 1, 5), "給与", "給料", "300000", "")
                              Add(f, New Date(Y, 2, 5), "昼食代", "食費", "", "1850", "山田", "丸和", "おにぎり")
                              Dim cell = f.DataGridView1.GetCellDisplayRectangle(1, 1, False)
                              ' The right click is aimed 5 pixels inside the summary cell of the
                              ' second row.
                              Dim rightClick = Sub() Raise(f.DataGridView1, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, cell.X + 5, cell.Y + 5, 0))
                              rightClick()
                              ' With no sheets listed yet, no menu opens.
                              Assert.False(f.ContextMenuStrip1.Visible)

                              Directory.CreateDirectory(ABSimulationFolder)
                              ' Two sheet names are listed in the order file, but only the first
                              ' has a sheet file.
                              File.WriteAllText(ABSiOrderFile, "生活費" & vbCrLf & "旅行" & vbCrLf, ShiftJis)
                              File.WriteAllText(ABSimulationFolder & "生活費.abd", "家賃" & vbTab & vbTab & "80000" & vbTab & "0" & vbTab & vbCrLf, ShiftJis)
                              rightClick()
                              Assert.True(f.ContextMenuStrip1.Visible)
                              ' The menu offers one item per listed name, in the order of the
                              ' file.
                              Assert.Equal({"生活費 に追加する", "旅行 に追加する"}, f.ContextMenuStrip1.Items.Cast(Of ToolStripItem).Select(Function(i) i.Text))
                              d.Answer("OK")
                              f.ContextMenuStrip1.Items(0).PerformClick()
                              f.ContextMenuStrip1.Close()
                              Application.DoEvents()
                              Assert.Equal("生活費に追加しました", d.Messages.Last())
                              ' The row is appended after the sheet's existing line. It carries
                              ' the summary, the amount as shown with its separator, and the
                              ' detail in the last field.
                              Assert.Equal({"家賃" & vbTab & vbTab & "80000" & vbTab & "0" & vbTab, "昼食代" & vbTab & vbTab & "1,850" & vbTab & "1" & vbTab & "おにぎり"},
                                           File.ReadAllLines(ABSimulationFolder & "生活費.abd", ShiftJis))
                          End Using
                      End Sub)
    End Sub

End Class
