''' <summary>
''' Drives the search screen (view 4) of an opened book. Search fills the keyword box, picks the AND
''' or OR radio button, presses search, checks that the status count equals the grid's row count,
''' and returns the grid rows as joined strings from Rows. One test checks AND and OR matching
''' across the fields, then narrows the range to a single year. The other test compares the CSV and
''' Excel exports, line by line, with the same result rows.
''' </summary>
Public Class SearchTests

    Private Shared Function Search(keywords As String, Optional useOr As Boolean = False) As String()
        With Forms.frmSearch
            .TextBox1.Text = keywords
            .RadioButton4.Checked = useOr
            ' Both radio buttons are set on every call, so the choice made by the previous search
            ' never carries over.
            .RadioButton3.Checked = Not useOr
            .searchBtn.PerformClick()
            Assert.Equal($"検索結果：{ .DataGridView1.RowCount}件", Forms.frmMDIForm.ssLabel1.Text)
            Return Rows(.DataGridView1, 8)
        End With
    End Function

    <Fact>
    Public Sub SearchMatchesKeywordsWithAndOrOverTheFieldsWithinTheYearRange()
        RunOnUiThread(Sub()
                          OpenBook()
                          Forms.frmMDIForm.ViewOpenSub(4)
                          Application.DoEvents()
                          With Forms.frmSearch
                              ' The search boxes lie inside the screen and the grid ends above the buttons.
                              Assert.True(.GroupBox1.Bottom <= .ClientSize.Height AndAlso .DataGridView1.Bottom <= .searchBtn.Top)
                              ' An empty keyword matches every entry. The eight entries come back
                              ' in date order across both years.
                              Assert.Equal({$"{P}/12/12", $"{P}/12/14", $"{P}/12/16", $"{Y}/03/10", $"{Y}/03/12", $"{Y}/03/15", $"{Y}/03/20", $"{Y}/03/25"},
                                           Search("").Select(Function(r) r.Split("|"c)(0)))
                              ' A full-width space separates keywords just as an ASCII space does,
                              ' and AND needs both words in one row.
                              Assert.Equal({$"{Y}/03/12|買い物|食費|太郎||60,000|スーパー|米と魚"}, Search("スーパー　太郎"))
                              Assert.Equal({$"{P}/12/12", $"{Y}/03/20"}, Search("花屋 電力会社", True).Select(Function(r) r.Split("|"c)(0)))
                              Assert.Empty(Search("給料 ビール"))
                              Assert.Equal(2, Search("給料").Length)
                              Assert.Single(Search("ビール 居酒屋 飲み会"))
                              ' With RadioButton2 checked and both year boxes set to the same
                              ' year, only that year's three entries remain; their summaries are
                              ' compared.
                              .RadioButton2.Checked = True
                              .ComboBox1.Text = CStr(P)
                              .ComboBox2.Text = CStr(P)
                              Assert.Equal({"贈り物", "買い物", "給与"}, Search("").Select(Function(r) r.Split("|"c)(1)))
                          End With
                      End Sub)
    End Sub

    <Fact>
    Public Sub SearchCsvAndExcelHoldTheHeaderAndEveryResultRow()
        RunOnUiThread(Sub()
                          OpenBook()
                          Forms.frmMDIForm.ViewOpenSub(4)
                          Application.DoEvents()
                          Dim found = Search("スーパー")
                          Assert.Equal(3, found.Length)
                          Dim csv = CsvLines(Forms.frmSearch.csvBtn)
                          Assert.Equal("""日付"",""摘要"",""科目"",""担当者"",""収入"",""支出"",""購入先"",""内訳""", csv(0))
                          ' CSV fields are each quoted and the thousands separators are removed,
                          ' so each found row is rebuilt that way for the comparison.
                          Assert.Equal(found.Select(Function(l) """" & l.Replace(",", "").Replace("|", """,""") & """"), csv.Skip(1))
                          Dim xls = ExcelLines(Forms.frmSearch.ExcelBtn)
                          ' The Excel text may begin with a byte order mark, which is trimmed. Its
                          ' fields are tab-separated and keep their thousands separators.
                          Assert.Equal("日付|摘要|科目|担当者|収入|支出|購入先|内訳", xls(0).TrimStart(ChrW(&HFEFF)).Replace(vbTab, "|"))
                          Assert.Equal(found, xls.Skip(1).Select(Function(l) l.Replace(vbTab, "|")))
                      End Sub)
    End Sub

End Class
