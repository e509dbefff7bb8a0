Imports System.IO

''' <summary>The budget screen (frmYosanInput) as the main window opens it.</summary>
Public Class BudgetTests

    ''' <summary>
    ''' The grid checks below show the order these items take: the one with 1 in the third field
    ''' comes first, those with 2 follow in code order, and 0202, whose last field is 1, is left
    ''' out.
    ''' </summary>
    Private Shared Sub WriteItems()
        ItemsTests.WriteLines(ABKamokuPath,
                              "0201" & vbTab & "食費" & vbTab & "2" & vbTab & "0",
                              "0101" & vbTab & "給料" & vbTab & "1" & vbTab & "0",
                              "0202" & vbTab & "住居費" & vbTab & "2" & vbTab & "1",
                              "0001" & vbTab & "雑費" & vbTab & "2" & vbTab & "0")
    End Sub

    ''' <summary>
    ''' Only the box for the row's own side is enabled, so the amount goes to whichever box accepts
    ''' input, and enterBtn commits it to the grid.
    ''' </summary>
    Private Shared Sub Enter(f As frmYosanInput, row As Integer, amount As String)
        ItemsTests.ClickRow(f.DataGridView1, row)
        If f.TextBox3.Enabled Then f.TextBox3.Text = amount Else f.TextBox4.Text = amount
        f.enterBtn.PerformClick()
    End Sub

    Private Shared Function Line(year As String, code As String, amount As String) As String
        Return year & vbTab & code & vbTab & amount
    End Function

    <Fact>
    Public Sub BudgetsAreEnteredTotalledAndSavedOnlyWhenIncomeAndExpenseMatch()
        RunOnUiThread(Sub()
                          NewBook()
                          WriteItems()
                          ' Lines of another year must survive every save; they stay at the top of
                          ' the file while the shown year's lines are appended after them.
                          ItemsTests.WriteLines(ABYosanPath, Line("2020", "0101", "5000"), Line("2020", "0201", "5000"))
                          Using d As New Dialogs()
                              ItemsTests.OpenScreen(2)
                              Dim f = Forms.frmYosanInput
                              Dim year As String = CStr(Today.Year)
                              Assert.InRange(f.enterBtn.Top, f.GroupBox1.Bottom, f.ClientSize.Height - f.enterBtn.Height)
                              Assert.Equal(year, f.ComboBox6.Text)
                              Assert.Equal({"0101", "0001", "0201", Nothing}, ItemsTests.Column(f.DataGridView1, 0))
                              Assert.Equal("合　計", f.DataGridView1(1, 3).Value)

                              ItemsTests.ClickRow(f.DataGridView1, 0)
                              Assert.True(f.TextBox3.Enabled)
                              Assert.False(f.TextBox4.Enabled)
                              ' Pasted text containing letters (O, not zero) is rejected whole:
                              ' the box stays empty and Label1 shows nothing.
                              f.TextBox3.Paste("3OO")
                              Assert.Equal("", f.TextBox3.Text & f.Label1.Text)
                              f.TextBox3.Text = "300000"
                              f.enterBtn.PerformClick()
                              Enter(f, 1, "50000")
                              Assert.False(f.TextBox3.Enabled)
                              Enter(f, 2, "200000")
                              ' Only the total row is prefixed with a backslash, and every amount
                              ' gets thousands separators.
                              Assert.Equal({"300,000", "", "", "\300,000"}, ItemsTests.Column(f.DataGridView1, 3))
                              Assert.Equal({"", "50,000", "200,000", "\250,000"}, ItemsTests.Column(f.DataGridView1, 4))
                              Assert.Equal("科目の件数：3件", Forms.frmMDIForm.ssLabel1.Text)

                              ' Income of 300,000 against expense of 50,000 + 200,000 = 250,000
                              ' does not match, so the switch is refused: the screen stays active
                              ' and the file keeps its two lines.
                              Forms.frmMDIForm.ViewOpenSub(1)
                              Pump()
                              Assert.Equal("収入予算と支出予算の合計が等しくありません。" & vbCrLf & "等しくなるように修正して下さい", d.Messages.Last())
                              Assert.Same(f, Forms.frmMDIForm.ActiveMdiChild)
                              Assert.Equal(2, File.ReadAllLines(ABYosanPath).Length)

                              ' Raising the last expense to 250,000 balances 300,000 against
                              ' 50,000 + 250,000, so the switch now saves the shown year's three
                              ' lines in grid order.
                              Enter(f, 2, "250000")
                              Forms.frmMDIForm.ViewOpenSub(1)
                              Assert.Equal({Line("2020", "0101", "5000"), Line("2020", "0201", "5000"),
                                            Line(year, "0101", "300000"), Line(year, "0001", "50000"), Line(year, "0201", "250000")},
                                           File.ReadAllLines(ABYosanPath))
                          End Using
                      End Sub)
    End Sub

    <Fact>
    Public Sub SwitchingTheYearSavesTheShownYearAndDropsAYearLeftEmpty()
        RunOnUiThread(Sub()
                          NewBook()
                          WriteItems()
                          ItemsTests.WriteLines(ABYosanPath, Line("2019", "0001", "7"), Line("2020", "0101", "1000"), Line("2020", "0001", "1000"))
                          Using d As New Dialogs()
                              ItemsTests.OpenScreen(2)
                              Dim f = Forms.frmYosanInput
                              Dim year As String = CStr(Today.Year)
                              ' 100 income against 100 expense balances the current year, which
                              ' switching to 2020 then appends to the file before 2020's amounts
                              ' are loaded.
                              Enter(f, 0, "100")
                              Enter(f, 2, "100")
                              f.ComboBox6.Text = "2020"
                              Assert.Equal({"1,000", "", "", "\1,000"}, ItemsTests.Column(f.DataGridView1, 3))
                              Assert.Equal({"", "1,000", "", "\1,000"}, ItemsTests.Column(f.DataGridView1, 4))
                              Assert.Equal({Line("2019", "0001", "7"), Line("2020", "0101", "1000"), Line("2020", "0001", "1000"),
                                            Line(year, "0101", "100"), Line(year, "0201", "100")}, File.ReadAllLines(ABYosanPath))

                              ' Clearing both 2020 amounts leaves 0 against 0, which balances;
                              ' switching back then removes every 2020 line, while the 2019 and
                              ' current-year lines stay.
                              Enter(f, 0, "")
                              Enter(f, 1, "")
                              f.ComboBox6.Text = year
                              Assert.Equal({"100", "", "", "\100"}, ItemsTests.Column(f.DataGridView1, 3))
                              Assert.Equal({Line("2019", "0001", "7"), Line(year, "0101", "100"), Line(year, "0201", "100")},
                                           File.ReadAllLines(ABYosanPath))
                          End Using
                      End Sub)
    End Sub

End Class
