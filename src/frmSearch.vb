' Searches the records in ABDataPath by a year range and free-text terms, shows the hits in
' DataGridView1, and can export the grid to a CSV file or an Excel workbook. Load fills the year
' lists and defaults. searchSub then streams the file through ABReadFunction into the shared
' ABFileRec and keeps records inside the range whose ABFlag is "0" and that pass CeSsearchOK. Both
' exports read back from the grid, not the file, so they reflect the last search, and their
' buttons stay disabled until a search has run.
Imports System.IO
Imports System.Text
Friend Class frmSearch
    Dim LoadSw As Boolean
    ''' <summary>
    ''' Excel objects are set only inside ExcelBtn_Click and set back to Nothing once the workbook
    ''' has been handed to ExcelSaveSub.
    ''' </summary>
    Dim xlAppl As Microsoft.Office.Interop.Excel.Application
    Dim xlBook As Microsoft.Office.Interop.Excel.Workbook
    Dim xlSheet As Microsoft.Office.Interop.Excel.Worksheet

    Private Sub frmSearch_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        LoadSw = False
        Me.BackColor = BaseMiddleColor2
        Me.ControlBox = False
        Me.WindowState = FormWindowState.Maximized
        DataGridViewInitSub(DataGridView1)
        DataGridView1.ColumnHeadersDefaultCellStyle.BackColor = BaseLightColor
        DataGridView1.BackgroundColor = BaseMiddleColor2
        DataGridView1.BorderStyle = BorderStyle.None
        csvBtn.Enabled = False
        ExcelBtn.Enabled = False

        'コンボボックスの初期設定
        ComboBox1.Items.Clear()
        ComboBox2.Items.Clear()
        ' Years run from next year down to 2000, so in 2024 each list holds 2025 through 2000,
        ' newest first.
        For i = Today.Year + 1 To 2000 Step -1
            ComboBox1.Items.Add(i)
            ComboBox2.Items.Add(i)
        Next

        KamokuToTableSub()

        'ラジオボタンの初期設定
        RadioButton1.Checked = True
        RadioButton3.Checked = True

        'テキストボックスのクリア
        ComboBox1.Text = 2000
        ComboBox2.Text = Today.Year
        TextBox1.Text = ""

        'ツールチップ表示
        toolTipSub()
    End Sub

    Private Sub DataGridView1_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles DataGridView1.MouseEnter
        ' Focusing on hover lets wheel and keyboard input reach the grid without a click first.
        DataGridView1.Focus()
    End Sub

    Private Sub frmSearch_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        GroupBox1.Visible = True
        GroupBox2.Visible = True
        DataGridView1.Visible = True
        LoadSw = True
    End Sub

    Private Sub RadioButton1_2_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadioButton1.CheckedChanged, RadioButton2.CheckedChanged
        ' The year lists are editable only when RadioButton2 is checked; with RadioButton1 they
        ' stay disabled but keep their values.
        ComboBox1.Enabled = IIf(RadioButton2.Checked, True, False)
        ComboBox2.Enabled = ComboBox1.Enabled
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        '開始年度<=最終年度 となるよう調整
        If ComboBox1.Text > ComboBox2.Text Then
            ComboBox2.Text = ComboBox1.Text
        End If
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBox2.SelectedIndexChanged
        '開始年度<=最終年度 となるよう調整
        If ComboBox1.Text > ComboBox2.Text Then
            ComboBox1.Text = ComboBox2.Text
        End If
    End Sub

    Private Sub searchBtn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles searchBtn.Click
        Cursor = Cursors.WaitCursor
        searchSub()
        DataGridView1.Focus()
        Cursor = Cursors.Default
    End Sub

    Private Sub searchSub()
        ' Full-width spaces become normal spaces so the user sees the same separators searchEngine
        ' splits on.
        TextBox1.Text = Replace(TextBox1.Text, "　", " ")
        DataGridView1.RowCount = 0

        Dim ht As Integer
        ht = 0

        'データの読み込み
        Dim sYYYYMMDD As String
        sYYYYMMDD = sYYYYMMDDCompFunc(ComboBox1.Text)
        Dim eYYYYMMDD As String
        eYYYYMMDD = eYYYYMMDDCompFunc(ComboBox2.Text)

        If IO.File.Exists(ABDataPath) Then
            Dim ABStream As System.IO.FileStream
            ABStream = New System.IO.FileStream(ABDataPath, IO.FileMode.Open, IO.FileAccess.Read)

            Dim ppp As Integer
            ' The loop ends only when the position reaches the length, so each ABReadFunction call
            ' has to advance the stream.
            Do While ABStream.Position < ABStream.Length
                ppp = CInt(ABStream.Position)
                If ABReadFunction(ABStream) Then
                    ' The date test compares strings, so ABYMD and both bounds need the same digit
                    ' layout for this to follow date order.
                    If ABFileRec.ABYMD.ToString >= sYYYYMMDD AndAlso ABFileRec.ABYMD.ToString <= eYYYYMMDD Then
                        If ABFileRec.ABFlag = "0" Then
                            If CeSsearchOK() Then
                                ht = ht + 1
                                ' RowCount was reset to 0, so after adding a row its index is ht -
                                ' 1.
                                DataGridView1.Rows.Add(1)
                                DataGridView1.Item(0, ht - 1).Value = ABFileRec.ABYMD
                                DataGridView1.Item(1, ht - 1).Value = ABFileRec.ABTekiyo.Trim
                                DataGridView1.Item(2, ht - 1).Value = KamokuNGetFunction(ABFileRec.ABKamoku.Trim)
                                ' The grid shows the name looked up from the code, while the Tag
                                ' keeps the raw code.
                                DataGridView1.Item(2, ht - 1).Tag = ABFileRec.ABKamoku.Trim
                                DataGridView1.Item(3, ht - 1).Value = ABFileRec.ABTanto.Trim
                                ' The "#,#" format turns 1234567 into "1,234,567" but turns 0 into
                                ' an empty string, so zero amounts show as blank cells.
                                DataGridView1.Item(4, ht - 1).Value = CType((ABFileRec.ABInput), Long).ToString("#,#")
                                DataGridView1.Item(5, ht - 1).Value = CType((ABFileRec.ABOutput), Long).ToString("#,#")
                                DataGridView1.Item(6, ht - 1).Value = ABFileRec.ABShop.Trim
                                DataGridView1.Item(7, ht - 1).Value = ABFileRec.ABDetail.Trim

                            End If
                        End If
                    End If
                End If
            Loop

            ABStream.Close()
        End If

        frmMDIForm.ssLabel1.Text = "検索結果：" & ht & "件"

        '表示順を設定し、選択を解除する
        With DataGridView1
            ' Rows are added in file order, so sorting on the date column puts the results in date
            ' order.
            .Sort(.Columns(0), System.ComponentModel.ListSortDirection.Ascending)
            DataGridView1.ClearSelection()
        End With

        ' Exports are enabled after any search, including one with no hits, which exports just the
        ' header.
        csvBtn.Enabled = True
        ExcelBtn.Enabled = True

    End Sub

    Private Function CeSsearchOK() As Boolean
        Dim TRSrec As String
        ' Only these text fields are joined, with tabs, so a term can match the description,
        ' subject name, person, shop or detail, but not the date or amounts.
        TRSrec = Trim(ABFileRec.ABTekiyo.Trim)
        TRSrec = TRSrec & vbTab & Trim(KamokuNGetFunction(ABFileRec.ABKamoku.Trim))
        TRSrec = TRSrec & vbTab & Trim(ABFileRec.ABTanto.Trim)
        TRSrec = TRSrec & vbTab & Trim(ABFileRec.ABShop.Trim)
        TRSrec = TRSrec & vbTab & Trim(ABFileRec.ABDetail.Trim)
        Return searchEngine(TextBox1.Text, TRSrec, IIf(RadioButton3.Checked, "AND", "OR"))
    End Function

    ''' <summary>
    ''' An empty search string matches every record. Terms are split on spaces and matched with
    ''' Like, so wildcard characters such as * or ? in a term act as patterns. With "OR", any one
    ''' term must match; otherwise every term must match.
    ''' </summary>
    Public Function searchEngine(ByVal txt As String, ByVal data As String, ByVal AndOrSw As String) As Boolean
        'txt : 検索文字列
        'data : 検索対象データ

        If txt = "" Then
            searchEngine = True
            Exit Function
        End If

        txt = txt.Replace("　", " ")
        Dim ss() As String
        ' Repeated spaces produce empty terms, which are skipped. A string made only of spaces
        ' therefore gives False under OR and True under AND.
        ss = Split(txt, " ")

        If AndOrSw = "OR" Then
            Dim s As String
            For Each s In ss
                If s <> "" Then
                    If data Like "*" & s & "*" Then
                        searchEngine = True
                        Exit Function
                    End If
                End If
            Next
            searchEngine = False
        Else
            Dim s As String
            For Each s In ss
                If s <> "" Then
                    If Not data Like "*" & s & "*" Then
                        searchEngine = False
                        Exit Function
                    End If
                End If
            Next
            searchEngine = True
        End If

    End Function

    Private Sub textBtn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles csvBtn.Click
        '一覧の内容をファイルに出力する
        If MsgBox("このウィンドウの内容を 拡張子「csv」に関連付いたエディタ に出力します。実行しますか？", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxSetForeground, "徒然Ceremony.NX") = MsgBoxResult.No Then Exit Sub

        Dim outFname As String
        ' GetTempFileName creates an empty file such as tmp12.tmp. Appending ".csv" gives
        ' tmp12.tmp.csv, and ChangeExtension with Nothing strips that back to tmp12.tmp, which is
        ' the empty file deleted here.
        outFname = System.IO.Path.GetTempFileName() & ".csv"
        System.IO.File.Delete(System.IO.Path.ChangeExtension(outFname, Nothing))    'GetTempFileName が作った空ファイル

        ' The CSV is written in Shift_JIS, with a header row naming the eight grid columns.
        Dim sw As New System.IO.StreamWriter(outFname, False, System.Text.Encoding.GetEncoding("Shift_Jis"))
        sw.WriteLine("""日付"",""摘要"",""科目"",""担当者"",""収入"",""支出"",""購入先"",""内訳""")

        For i As Integer = 0 To DataGridView1.RowCount - 1
            Dim ss As String
            ss = ""
            ' The amount columns pass True as the second argument and the last column passes True
            ' as the third; every other column passes False for both.
            ss = ss & convFunction1(DataGridView1.Item(0, i).Value, False, False)
            ss = ss & convFunction1(DataGridView1.Item(1, i).Value, False, False)
            ss = ss & convFunction1(DataGridView1.Item(2, i).Value, False, False)
            ss = ss & convFunction1(DataGridView1.Item(3, i).Value, False, False)
            ss = ss & convFunction1(DataGridView1.Item(4, i).Value, True, False)
            ss = ss & convFunction1(DataGridView1.Item(5, i).Value, True, False)
            ss = ss & convFunction1(DataGridView1.Item(6, i).Value, False, False)
            ss = ss & convFunction1(DataGridView1.Item(7, i).Value, False, True)

            sw.WriteLine(ss)
        Next

        sw.Close()

        ' Starting the file path opens it in whatever program is associated with .csv.
        Process.Start(outFname)
    End Sub

    Private Sub ExcelBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExcelBtn.Click
        'グリッドの内容をエクセルへ出力する
        If MsgBox("このウィンドウの内容を Excelで開きます。実行しますか？", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxSetForeground, "徒然AccountBook.NX") = MsgBoxResult.No Then Exit Sub

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        Dim iMax As Integer
        iMax = DataGridView1.RowCount

        Try

            'エクセルの活用
            xlAppl = New Microsoft.Office.Interop.Excel.ApplicationClass
            xlAppl.SheetsInNewWorkbook = 1
            xlBook = xlAppl.Workbooks.Add
            xlSheet = xlBook.Sheets(1)
            xlSheet.Name = "検索結果一覧"

            ' The workbook is shown before it is filled, so the user sees cells being written.
            xlAppl.Visible = True

            ' Row 1 is the header and data occupies rows 2 to iMax + 1, so the font range covers
            ' both.
            xlAppl.Range(xlAppl.Cells(1, 1), xlAppl.Cells(iMax + 1, 8)).Font.Name = "メイリオ"
            xlAppl.Range(xlAppl.Cells(1, 1), xlAppl.Cells(iMax + 1, 8)).Font.Size = 9

            Dim i As Integer
            For i = 0 To 7
                xlAppl.Cells(1, i + 1).value = DataGridView1.Columns(i).HeaderText
            Next
            ' ToOle converts the form colour into the OLE colour value Excel expects.
            xlAppl.Range(xlAppl.Cells(1, 1), xlAppl.Cells(1, 8)).Interior.Color = ColorTranslator.ToOle(BaseMiddleColor2)
            xlAppl.Range(xlAppl.Cells(1, 1), xlAppl.Cells(1, 8)).HorizontalAlignment = Constants_xlCenter

            For i = 0 To iMax - 1
                xlAppl.Cells(i + 2, 1).value = DataGridView1.Item(0, i).Value
                xlAppl.Cells(i + 2, 2).value = DataGridView1.Item(1, i).Value
                xlAppl.Cells(i + 2, 3).value = DataGridView1.Item(2, i).Value
                xlAppl.Cells(i + 2, 4).value = DataGridView1.Item(3, i).Value
                xlAppl.Cells(i + 2, 5).value = DataGridView1.Item(4, i).Value
                xlAppl.Cells(i + 2, 6).value = DataGridView1.Item(5, i).Value
                xlAppl.Cells(i + 2, 7).value = DataGridView1.Item(6, i).Value
                xlAppl.Cells(i + 2, 8).value = DataGridView1.Item(7, i).Value
            Next
            '水平線を描く
            For i = 1 To iMax + 2
                xlAppl.Range(xlAppl.Cells(i, 1), xlAppl.Cells(i, 8)).Borders(XlBordersIndex_xlEdgeTop).Color = RGB(180, 180, 180)
                xlAppl.Range(xlAppl.Cells(i, 1), xlAppl.Cells(i, 8)).Borders(XlBordersIndex_xlEdgeTop).Weight = XlBorderWeight_xlThin
            Next
            '垂直線を描く
            For i = 1 To 9
                xlAppl.Range(xlAppl.Cells(1, i), xlAppl.Cells(iMax + 1, i)).Borders(XlBordersIndex_xlEdgeLeft).Color = RGB(180, 180, 180)
                xlAppl.Range(xlAppl.Cells(1, i), xlAppl.Cells(iMax + 1, i)).Borders(XlBordersIndex_xlEdgeLeft).Weight = XlBorderWeight_xlThin
            Next

            xlSheet.Columns.AutoFit()
            xlSheet.Rows.AutoFit()

            '名前を付けて保存
            ExcelSaveSub(xlBook)

            xlSheet = Nothing
            xlBook = Nothing
            xlAppl = Nothing

            System.Windows.Forms.Cursor.Current = Cursors.Default

            MsgBox("終了しました", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "徒然AccountBook.NX")
        Catch ex As Exception
            ExcelExceptionMsgSub(ex)
        End Try
    End Sub

    Private Sub toolTipSub()
        ToolTip1.SetToolTip(DataGridView1, "ここに検索結果を表示します")
        ToolTip1.SetToolTip(RadioButton1, "検索対象の範囲を指定します")
        ' RadioButton2 copies RadioButton1's text, so RadioButton1 must be set first; RadioButton4
        ' copies RadioButton3 the same way.
        ToolTip1.SetToolTip(RadioButton2, ToolTip1.GetToolTip(RadioButton1))
        ToolTip1.SetToolTip(Label1, "検索範囲の先頭年度を指定します")
        ToolTip1.SetToolTip(Label20, "検索範囲を最終年度を指定します")
        ToolTip1.SetToolTip(TextBox1, "検索するテキストを指定します。スペースで区切って複数の文字列を指定できます")
        ToolTip1.SetToolTip(RadioButton3, "複数の検索テキストを指定した場合、その関係を指定します")
        ToolTip1.SetToolTip(RadioButton4, ToolTip1.GetToolTip(RadioButton3))
        ToolTip1.SetToolTip(searchBtn, "検索を開始します")
        ToolTip1.SetToolTip(csvBtn, "拡張子「csv」に関連付いたエディタに検索結果を出力します")
        ToolTip1.SetToolTip(ExcelBtn, "集計結果をExcelで開きます")
    End Sub
End Class
