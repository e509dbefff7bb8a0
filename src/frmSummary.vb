' Shows a per-account summary of income, expenses, achievement and budget for one fiscal year in a
' grid, and can export it to CSV or to a new Excel workbook. SummarySub drives each refresh.
' KamokuReadSub rebuilds the parallel account arrays from the account file, and YosanReadSub adds
' that year's budgets into them. The data file is then scanned to total income and expenses per
' account, after which the account rows and a closing total row are written and sorted. The shared
' year value sCurNendo selects both the budget lines and the date range, and the year combo
' changes it; LoadSw keeps the combo from recalculating until the first summary has run in Shown.
Option Explicit On

Imports Microsoft.Office.Interop     ' for Microsoft.Office.Interop.Excel.Windows.Workbooks.Workbook.Worksheets.Worksheet
Imports TALNOREL_ClassLibrary.TalnorelIO

''' <summary>
''' Both export handlers copy what is already in the grid rather than reading the files again, so
''' they reflect the last SummarySub run.
''' </summary>
Friend Class frmSummary
    '*******************************************************
    'プロシージャ名: .Load＆.Shown   : frmAiteSummary
    'パラメーター   :
    'リターン値     :
    'スクリプト説明 : Formが開いたとき、または再表示されたときに発生するプロシージャ
    '-------------------------------------------------------
    'Rev.##　編集内容
    '2.0.5　2022.10.05　作成
    '*******************************************************
    ' 初期表示フラグ
    Dim LoadSw As Boolean

    ' 科目マスタ用配列
    Dim tKamokuC() As String      ' - 科目コード
    ''' <summary>
    ''' These arrays are parallel: index i in every one of them describes the same account, in the
    ''' order of lines in the account file. KamokuReadSub resizes all of them together, and
    ''' Array.IndexOf on tKamokuC is how other code finds that index from a code.
    ''' </summary>
    Dim tKamokuN() As String      ' - 科目名称
    ''' <summary>
    ''' Filled by YosanReadSub with "+=", so several budget lines for the same account and year add
    ''' up.
    ''' </summary>
    Dim tYosan() As Long          ' - 予算
    ''' <summary>
    ''' A value of "1" sends the account's achievement to the income-results column; "2" sends it to
    ''' the expense-results column. Remaining budget and the totals also branch on it.
    ''' </summary>
    Dim tInOut() As String        ' - 収支区分
    Dim tLiveKbn() As Integer    ' - 生存区分
    ''' <summary>
    ''' tInput and tOutput are running totals that SummarySub accumulates from the data file;
    ''' KamokuReadSub sets them to zero before each scan.
    ''' </summary>
    Dim tInput() As Long          ' - 収入
    Dim tOutput() As Long        ' - 支出

    ' EXCEL用オブジェクト
    Dim xlAppl As Microsoft.Office.Interop.Excel.Application
    ''' <summary>
    ''' xlBook and xlSheet are used only by ExcelBtn_Click and are set to Nothing again when it
    ''' finishes normally.
    ''' </summary>
    Dim xlBook As Microsoft.Office.Interop.Excel.Workbook
    Dim xlSheet As Microsoft.Office.Interop.Excel.Worksheet

    Private Sub frmSummary_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' 初期表示フラグ
        LoadSw = False

        ' パラメーターセット
        ' - BackColor
        Me.BackColor = BaseMiddleColor2
        ' - コントロールボックスは表示しない
        Me.ControlBox = False
        ' - フォームの表示サイズによらず、常に最大化
        Me.WindowState = FormWindowState.Maximized

        ' - Csvボタン制御
        CsvBtn.Enabled = False

        ' - DataGridView初期設定
        DataGridViewInitSub(DataGridView1)
        DataGridView1.BackgroundColor = BaseMiddleColor2
        DataGridView1.BorderStyle = BorderStyle.None
        DataGridView1.ColumnHeadersDefaultCellStyle.BackColor = BaseLightColor

        ' - DataGridViewがソートされないようにする
        DataGridView1.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
        ' Header clicks cannot reorder columns 0 to 8; row order comes only from SummarySub's
        ' programmatic sort on column 9.
        DataGridView1.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridView1.Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridView1.Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridView1.Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridView1.Columns(5).SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridView1.Columns(6).SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridView1.Columns(7).SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridView1.Columns(8).SortMode = DataGridViewColumnSortMode.NotSortable

        ' - 列およびヘッダーの幅の調整を禁止
        DataGridView1.AllowUserToResizeColumns = False
        ' - セルのデータが表示できるように行の高さを調節するボタンを無効にする
        DataGridView1.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
        ' - ヘッダー部の高さを設定
        DataGridView1.ColumnHeadersHeight = 24

        ' 年度コンボ初期化ｓブルーチン
        NendoComboInitSub()
        ' This overrides the year set inside NendoComboInitSub, so the form opens on the shared
        ' current year. Because LoadSw is still False, the SelectedIndexChanged this may raise
        ' does not run a summary yet.
        ComboBox2.Text = sCurNendo

        ' - ツールチップ表示設定サブルーチン
        ToolTipTextSub()
    End Sub

    Private Sub frmSummary_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Lets the form finish painting before the summary, which may take a while on a large data
        ' file, blocks the UI thread.
        Application.DoEvents()
        ' The label uses the same two functions that SummarySub uses to filter records, so the
        ' displayed range matches the dates actually counted.
        Label3.Text = "集計範囲：" & sYYYYMMDDCompFunc(ComboBox2.Text) & "～" & eYYYYMMDDCompFunc(ComboBox2.Text)

        ' GridView1表示
        DataGridView1.Visible = True

        ' 集計サブルーチン
        SummarySub()

        '消さないとlabelに謎の数字が残る
        DataGridView1.ClearSelection()

        ' Only from here on does a change of year in ComboBox2 trigger a recalculation.
        LoadSw = True

    End Sub

    '-------------------------------------------------------------
    'プロシージャ名: .MouseEnter : DataGridView1
    'パラメーター   :
    'リターン値     :
    'スクリプト説明 : GridViewにマウスが来た時
    '-------------------------------------------------------------
    'Rev.##　編集内容
    '2.0.5　2022.10.05　作成
    '-------------------------------------------------------------
    Private Sub DataGridView1_MouseEnter(sender As System.Object, e As System.EventArgs) Handles DataGridView1.MouseEnter
        ' フォーカス設定（ホイールスクロールのみ使用時にページスクロールを確実に動作させるため）
        DataGridView1.Focus()
    End Sub

    '-------------------------------------------------------------
    'プロシージャ名: .CellMouseClick : DataGridView1
    'パラメーター   :
    'リターン値     :
    'スクリプト説明 : セルクリック時
    '-------------------------------------------------------------
    'Rev.##　編集内容
    '2.0.5　2022.10.05　作成
    '-------------------------------------------------------------
    Private Sub DataGridView1_CellMouseClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseClick
        ' A header click gives RowIndex -1 and is ignored. The total row leaves column 0 unset, so
        ' clicking it opens no popup either.
        If e.RowIndex <> -1 Then
            If DataGridView1(0, e.RowIndex).Value <> "" Then
                Dim frmInstance As New frmPopup
                frmInstance.KamokuCXLink = DataGridView1(0, e.RowIndex).Value
                frmInstance.KamokuNXLink = DataGridView1(1, e.RowIndex).Value
                ' The popup receives the shared year, which is the one currently summarised, not a
                ' value read from the row.
                frmInstance.NendoLink = sCurNendo
                frmInstance.ShowDialog()
            End If
        End If
        '消さないとlabelに謎の数字が残る
        DataGridView1.ClearSelection()
    End Sub

    '-------------------------------------------------------------
    'プロシージャ名: .SelectedIndexChanged : ComboBox2
    'パラメーター   :
    'リターン値     :
    'スクリプト説明 : OK 処理
    '-------------------------------------------------------------
    'Rev.##　編集内容
    '2.0.5　2022.10.05　作成
    '-------------------------------------------------------------
    Private Sub ComboBox2_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        ' Ignores the selection changes raised while Load fills and sets the combo.
        If LoadSw = True Then
            ' sCurNendo must be updated before SummarySub runs, because SummarySub and
            ' YosanReadSub read this shared value rather than the combo.
            sCurNendo = ComboBox2.Text
            Label3.Text = "集計範囲：" & sYYYYMMDDCompFunc(ComboBox2.Text) & "～" & eYYYYMMDDCompFunc(ComboBox2.Text)
            ' 集計サブルーチン
            SummarySub()
            '消さないとlabelに謎の数字が残る
            DataGridView1.ClearSelection()

        End If
    End Sub

    '-------------------------------------------------------------
    'プロシージャ名: SummarySub : frmAiteSummary
    'パラメーター   :
    'リターン値     :
    'スクリプト説明 : 集計処理
    '-------------------------------------------------------------
    'Rev.##　編集内容
    '2.0.5　2022.10.05　作成
    '-------------------------------------------------------------
    Private Sub SummarySub()
        ' マウスカーソルを待機状態にする
        Cursor = Cursors.WaitCursor

        ' Csv出力ボタン制御
        CsvBtn.Enabled = False

        ' 科目競合クリア
        KamokuReadSub()

        ' 予算競合クリア
        YosanReadSub()

        'データファイル
        Dim file As System.IO.FileStream
        ' When the data file is missing, nothing below runs: the grid keeps its previous rows and
        ' the CSV button stays disabled from the step above.
        If System.IO.File.Exists(ABDataPath) = True Then
            ' FileStreamオブジェクトの作成
            file = New System.IO.FileStream(ABDataPath, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            ' The Finally block closes the stream even if reading a record or converting an amount
            ' throws.
            Try
            ' The loop ends only when the stream reaches its end, so it depends on ABReadFunction
            ' moving the stream position forward on each call.
            Do While file.Position < file.Length
                Dim sTextLine As Integer = file.Position
                If ABReadFunction(file) = True Then
                    Dim sStartYMD As String = sYYYYMMDDCompFunc(sCurNendo)
                    Dim sEndYMD As String = eYYYYMMDDCompFunc(sCurNendo)
                    ' The date test compares strings, which follows date order only when both
                    ' sides are digit strings of the same length. Only records whose ABFlag is "0"
                    ' are counted.
                    If ABFileRec.ABYMD.ToString >= sStartYMD AndAlso ABFileRec.ABYMD.ToString <= sEndYMD AndAlso ABFileRec.ABFlag = "0" Then
                        ' 科目ﾁｪｯｸ
                        Dim sKxY As Integer = Array.IndexOf(tKamokuC, ABFileRec.ABKamoku)
                        ' Records whose account code is not in the account file are not added
                        ' anywhere. A message box appears for each such record, so one bad code
                        ' repeated across many records produces many boxes.
                        If sKxY >= 0 Then
                            tInput(sKxY) += CLng(ABFileRec.ABInput)
                            tOutput(sKxY) += CLng(ABFileRec.ABOutput)
                        Else
                            MsgBox("入出金データの中に存在しない科目（" + ABFileRec.ABKamoku + "）が見つかりました", vbCritical + vbMsgBoxSetForeground, "徒然AccountBook.NX")
                        End If
                    End If
                End If
            Loop
            Finally
            ' ファイルクローズ
            file.Close()
            End Try
            ' - Rowをクリアする
            DataGridView1.Rows.Clear()


            ' 科目数で行数設定
            DataGridView1.RowCount = tKamokuC.GetUpperBound(0) + 2


            ' 実績カラムの自動消し込みを考慮し色付け
            DataGridView1.Columns(4).DefaultCellStyle.BackColor = Color.LightBlue
            ' These are column defaults; cell-level back colours set later for banding take
            ' precedence over them, which is why the banding loop skips columns 4, 5 and 7.
            DataGridView1.Columns(5).DefaultCellStyle.BackColor = Color.LightGreen
            DataGridView1.Columns(7).DefaultCellStyle.BackColor = Color.LightPink
            ' グリッドに表示する
            For w As Integer = 0 To tKamokuC.GetUpperBound(0)
                ' - 科目コード
                DataGridView1(0, w).Value = tKamokuC(w)
                ' - 科目名
                DataGridView1(1, w).Value = tKamokuN(w)
                ' - 収入
                DataGridView1(2, w).Value = tInput(w).ToString("#,#")
                ' - 支出
                DataGridView1(3, w).Value = tOutput(w).ToString("#,#")
                ' - 収入実績
                ' - 支出実績
                Dim sWork As Long
                ' Achievement is net in the account's own direction. For example, an expense
                ' account with output 30,000 and input 2,000 gives sWork = 28,000, while an income
                ' account with input 100,000 and output 0 gives 100,000.
                If tInOut(w) = "1" Then
                    sWork = tInput(w) - tOutput(w)
                Else
                    sWork = tOutput(w) - tInput(w)
                End If
                ' Each account fills exactly one of columns 4 or 5, decided by its InOut value;
                ' any other value leaves both empty.
                If tInOut(w) = "1" Then
                    DataGridView1(4, w).Value = sWork.ToString("#,0")
                End If
                If tInOut(w) = "2" Then
                    DataGridView1(5, w).Value = sWork.ToString("#,0")
                End If
                ' - 予算
                DataGridView1(6, w).Value = tYosan(w).ToString("#,0")
                ' - 予算残高
                If tInOut(w) = "1" Then
                    ' For income, remaining is achievement minus budget, so falling short is
                    ' negative. In the income example above, a budget of 120,000 gives -20,000,
                    ' shown in red. For expenses it is budget minus achievement: 50,000 - 28,000 =
                    ' 22,000.
                    DataGridView1(7, w).Value = (sWork - tYosan(w)).ToString("#,0")
                Else
                    DataGridView1(7, w).Value = (tYosan(w) - sWork).ToString("#,0")
                End If
                ' - 消化率
                If tYosan(w) <> 0 Then
                    ' 予算コントロールするので実績（支出-収入）を対象とする
                    DataGridView1(8, w).Value = CSng(sWork * 100 / tYosan(w)).ToString("#,0.0") + "%"
                End If
                ' - ソート
                DataGridView1(9, w).Value = tInOut(w) + tKamokuC(w)


                ' Reads back the formatted text in column 7. That column uses "#,0", which writes
                ' "0" for zero, where "#,#" would leave an empty string that could not be
                ' converted.
                If CLng(DataGridView1(7, w).Value) < 0 Then
                    DataGridView1(7, w).Style.ForeColor = Color.Red
                    DataGridView1(8, w).Style.ForeColor = Color.Red
                Else
                    DataGridView1(7, w).Style.ForeColor = Color.Black
                    DataGridView1(8, w).Style.ForeColor = Color.Black
                End If
            Next

            ' トータル
            Dim sSyunyuTotal As Long = 0
            ' These totals repeat the per-account achievement calculation instead of reading the
            ' grid, so the formulas here must be kept in step with the loop above.
            Dim sShisyutuTotal As Long = 0
            Dim sSyunyuJissekiTotal As Long = 0
            Dim sShisyutuJissekiTotal As Long = 0
            Dim sYosanTotal As Long = 0
            Dim sYosanZandakaTotal As Long = 0
            For w As Integer = 0 To tKamokuC.GetUpperBound(0)
                '収入
                sSyunyuTotal = sSyunyuTotal + tInput(w)
                ' 支出
                sShisyutuTotal = sShisyutuTotal + tOutput(w)
                ' 収入実績
                ' 支出実績
                Dim sWork As Long
                ' Must match the sWork calculation in the display loop exactly, or the total row
                ' will disagree with the rows above it.
                If tInOut(w) = "1" Then
                    sWork = tInput(w) - tOutput(w)
                Else
                    sWork = tOutput(w) - tInput(w)
                End If
                If tInOut(w) = "1" Then
                    sSyunyuJissekiTotal = sSyunyuJissekiTotal + sWork
                End If
                If tInOut(w) = "2" Then
                    sShisyutuJissekiTotal = sShisyutuJissekiTotal + sWork
                End If
                ' 予算
                If tInOut(w) = "2" Then
                    ' Only accounts with InOut "2" feed the budget total and the remaining-budget
                    ' total, so the total row's rate at the end compares expense achievement with
                    ' expense budgets.
                    sYosanTotal = sYosanTotal + tYosan(w)
                End If
                ' 予算残高
                If tInOut(w) = "2" Then
                    sYosanZandakaTotal = sYosanZandakaTotal + (tYosan(w) - sWork)
                End If
            Next
            ' 高々２件のために、個別処理
            '科目名
            DataGridView1(1, DataGridView1.RowCount - 1).Value = "合　計"
            ' 収入
            DataGridView1(2, DataGridView1.RowCount - 1).Value = sSyunyuTotal.ToString("#,#")
            ' 支出
            DataGridView1(3, DataGridView1.RowCount - 1).Value = sShisyutuTotal.ToString("#,#")
            ' 収入実績
            DataGridView1(4, DataGridView1.RowCount - 1).Value = sSyunyuJissekiTotal.ToString("#,#")
            ' 支出実績
            DataGridView1(5, DataGridView1.RowCount - 1).Value = sShisyutuJissekiTotal.ToString("#,0")
            '予算
            DataGridView1(6, DataGridView1.RowCount - 1).Value = sYosanTotal.ToString("#,#")
            ' 予算残高
            DataGridView1(7, DataGridView1.RowCount - 1).Value = sYosanZandakaTotal.ToString("#,0")
            ' 消化率
            If sYosanTotal <> 0 Then
                ' 予算コントロールするので実績（支出-収入）を対象とする
                DataGridView1(8, DataGridView1.RowCount - 1).Value = CSng(sShisyutuJissekiTotal * 100 / sYosanTotal).ToString("#,0.0") + "%"
            End If
            ' - ソート
            DataGridView1(9, DataGridView1.RowCount - 1).Value = "99999"

            ' The sign of the remaining-budget total colours the total row the same way as
            ' individual rows are coloured.
            If sYosanZandakaTotal < 0 Then
                DataGridView1(7, DataGridView1.RowCount - 1).Style.ForeColor = Color.Red
                DataGridView1(8, DataGridView1.RowCount - 1).Style.ForeColor = Color.Red
            Else
                DataGridView1(7, DataGridView1.RowCount - 1).Style.ForeColor = Color.Black
                DataGridView1(8, DataGridView1.RowCount - 1).Style.ForeColor = Color.Black
            End If
            ' 見栄えの良い高さにする
            DataGridView1.Rows(DataGridView1.RowCount - 1).Height = 32

            ' ソートする
            DataGridView1.Sort(DataGridView1.Columns(9), System.ComponentModel.ListSortDirection.Ascending)

            ' 行に色を塗る
            For w As Integer = 1 To DataGridView1.RowCount - 1 Step 2
                ' Banding runs after the sort so that it follows the rows' final display
                ' positions: every second row, starting at index 1, is tinted. Columns 4, 5 and 7
                ' keep their column colours.
                DataGridView1(0, w).Style.BackColor = BaseLightColor
                DataGridView1(1, w).Style.BackColor = BaseLightColor
                DataGridView1(2, w).Style.BackColor = BaseLightColor
                DataGridView1(3, w).Style.BackColor = BaseLightColor
                DataGridView1(6, w).Style.BackColor = BaseLightColor
                DataGridView1(8, w).Style.BackColor = BaseLightColor
            Next

            ' Csv出力ボタン制御
            CsvBtn.Enabled = True


        End If

        ' マウスカーソルを通常に戻す
        Cursor = Cursors.Default

    End Sub
    '*******************************************************
    'プロシージャ名: クリア: frmAiteSummary
    'パラメーター   :
    'リターン値     :
    'スクリプト説明 : サマリー用配列　初期化
    '-------------------------------------------------------
    'Rev.##　編集内容
    '2.0.5　2022.10.05　作成
    '*******************************************************
    Private Sub KamokuReadSub()

        '-------------------------------------------------------------------
        ' 科目ファイル存在チェック
        '-------------------------------------------------------------------
        Dim sKxY As Integer = -1      ' －１スタート
        ' - 科目ファイルがあれば、科目ファイルの情報を読み込む
        If System.IO.File.Exists(ABKamokuPath) = True Then

            ' The account file is read as Shift_JIS, with one tab-separated account per line:
            ' code, name, InOut and a fourth field stored in tLiveKbn. A line with fewer than four
            ' fields makes the sp index throw.
            Using sr As New System.IO.StreamReader(ABKamokuPath, System.Text.Encoding.GetEncoding("shift_jis"))
            Do While sr.Peek() > -1
                Dim sp() As String
                sp = sr.ReadLine().Split(vbTab)
                ' sKxY starts at -1, so the first line lands at index 0. After the loop, each
                ' array holds exactly as many elements as the file has lines.
                sKxY += 1  ' 次の科目がきたので＋１
                ' 配列のサイズを拡張します
                ReDim Preserve tKamokuC(sKxY), tKamokuN(sKxY), tYosan(sKxY), tInOut(sKxY), tLiveKbn(sKxY), tInput(sKxY), tOutput(sKxY)
                ' 科目コード
                tKamokuC(sKxY) = sp(0)
                ' 科目名称
                tKamokuN(sKxY) = sp(1)
                tInOut(sKxY) = sp(2)
                ' 生存区分
                tLiveKbn(sKxY) = sp(3)
                ' クリア
                tYosan(sKxY) = 0
                ' These zeroes are required: ReDim Preserve keeps values from the previous summary
                ' run, and SummarySub adds to tInput and tOutput with "+=".
                tInput(sKxY) = 0
                tOutput(sKxY) = 0
            Loop
            ' The Using block already disposes the reader; this call closes it a little earlier.
            sr.Close()
            End Using

        End If
    End Sub

    ''' <summary>
    ''' Must run after KamokuReadSub, because budgets are placed by looking codes up in tKamokuC.
    ''' </summary>
    Private Sub YosanReadSub()
        ' 予算をクリア
        If tYosan IsNot Nothing Then
            ' Budgets accumulate with "+=", so old values must be zeroed first. Otherwise an
            ' account dropped from the budget file, or a year change, would carry over the
            ' previous amounts.
            Array.Clear(tYosan, 0, tYosan.Length)
        End If

        '-------------------------------------------------------------------
        ' 予算ファイルを見る
        '-------------------------------------------------------------------
        '繰り返し読み込む
        If System.IO.File.Exists(ABYosanPath) = True Then
            ' - 予算ファイルがあれば、予算ファイルを読む
            Dim sr As New System.IO.StreamReader(ABYosanPath, System.Text.Encoding.GetEncoding("shift_jis"))
            ' Each line is year, account code and amount, tab-separated. Only lines whose first
            ' field equals sCurNendo are used; an empty amount is skipped.
            Do While sr.Peek() > -1
                Dim sp() As String
                sp = sr.ReadLine().Split(vbTab)
                '   現在の年度なら
                If sp(0) = sCurNendo Then
                    '       科目ﾁｪｯｸ
                    Dim sKxY As Integer = Array.IndexOf(tKamokuC, sp(1))
                    If sKxY >= 0 Then
                        '           科目があれば再設定
                        '           エラーがあればエラー表示（とりあえずは読み込まない）
                        If sp(2) <> "" Then
                            tYosan(sKxY) += CLng(sp(2))
                        End If
                    Else
                        ' Budget lines for an unknown account add nothing; one message box is
                        ' shown for each such line.
                        MsgBox("予算の中に存在しない科目（" + sp(1) + "）が見つかりました", vbCritical + vbMsgBoxSetForeground, "徒然AccountBook.NX")
                    End If
                End If
            Loop
            sr.Close()
        End If
        '繰り返しおわり

    End Sub

    '-------------------------------------------------------------------
    'プロシージャ名: Via Csvボタン: frmAiteSummary.
    'パラメーター    : なし
    'リターン値       : なし
    'スクリプト説明 : 画面の内容をCsv出力
    '-------------------------------------------------------------------
    '2.0.5  2022.10.05　作成
    '-------------------------------------------------------------------
    Private Sub CsvBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CsvBtn.Click

        ' The export happens only if the user answers Yes to this prompt.
        If MsgBox("このウィンドウの内容を 拡張子「csv」に関連付いたエディタ に出力します。実行しますか？", MsgBoxStyle.Question + MsgBoxStyle.YesNo + vbMsgBoxSetForeground, "徒然AccountBook.NX") = vbNo Then
            Exit Sub
        End If

        '-------------------------------------------------------------------
        ' Csv出力用処理
        '-------------------------------------------------------------------
        Dim sWorkFileName As String = System.IO.Path.GetTempFileName()
        ' GetTempFileName creates an empty file under a unique name. That file is removed, and the
        ' ".csv" name derived from it is written in its place, so the file can be opened by
        ' extension.
        System.IO.File.Delete(sWorkFileName)        'GetTempFileName が作った空ファイル
        sWorkFileName = sWorkFileName + ".csv"
        ' Csv出力
        Dim sw As New System.IO.StreamWriter(sWorkFileName, False, System.Text.Encoding.GetEncoding("Shift_Jis"))
        Dim sWork As String = ""

        ' 項目行書き込み
        sWork = """科目コード"",""科目名"",""収入"",""支出"",""収入実績"",""支出実績"",""予算"",""予算残高"",""消化率"""
        ' The header lists the nine visible columns; the sort key in column 9 is never exported.
        sw.WriteLine(sWork)

        ' Every grid row is written, including the total row, in the current sorted order. CStr
        ' turns empty cells into empty strings before convFunction1 formats them.
        For x = 0 To DataGridView1.RowCount - 1
            sWork = ""

            sWork = sWork + convFunction1(CStr(DataGridView1(0, x).Value), False, False)
            sWork = sWork + convFunction1(CStr(DataGridView1(1, x).Value), False, False)
            ' Columns 2 to 7 pass True as the second argument, and only column 8 passes True as
            ' the third; the text is built by appending each call's output in column order.
            sWork = sWork + convFunction1(CStr(DataGridView1(2, x).Value), True, False)
            sWork = sWork + convFunction1(CStr(DataGridView1(3, x).Value), True, False)
            sWork = sWork + convFunction1(CStr(DataGridView1(4, x).Value), True, False)
            sWork = sWork + convFunction1(CStr(DataGridView1(5, x).Value), True, False)
            sWork = sWork + convFunction1(CStr(DataGridView1(6, x).Value), True, False)
            sWork = sWork + convFunction1(CStr(DataGridView1(7, x).Value), True, False)
            sWork = sWork + convFunction1(CStr(DataGridView1(8, x).Value), False, True)
            sw.WriteLine(sWork)
        Next

        sw.Close()
        ' The writer is closed above, before Process.Start hands the finished file to the program
        ' associated with .csv.
        System.Diagnostics.Process.Start(sWorkFileName)

    End Sub

    '-------------------------------------------------------------------
    'プロシージャ名: Exceｌボタン: .
    'パラメーター    : なし
    'リターン値       : なし
    'スクリプト説明 : Excelへのコピー（書式設定含む）
    '             フォントサイズ指定、先頭行（カラム名）は罫線なし
    '-------------------------------------------------------------------
    '2.0.5  2022.10.05　作成
    '-------------------------------------------------------------------
    Private Sub ExcelBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExcelBtn.Click

        ' Exports only after the user confirms.
        If MsgBox("このウィンドウの内容を Excelで開きます。実行しますか？", MsgBoxStyle.Question + MsgBoxStyle.YesNo + vbMsgBoxSetForeground, "徒然AccountBook.NX") = vbNo Then
            Exit Sub
        End If

        ' マウスカーソルを待機状態にする
        Cursor.Current = Cursors.WaitCursor

        ' FbiBasic is the font size in points applied to the whole table.
        Const FbiBasic As Integer = 9      ' 対象ソースのデフォルトフォントサイズ(ポイント)
        Dim MaxRow As Integer              ' データグリッドビューの行数
        Dim ws As Integer                  ' 作業用ワーク

        '　エクセル操作用宣言
        '-------------------------------------------------------------------------------------------------
        '※事前にプロジェクト設定[参照（.NETタブ、COMタブ）]にoffice、Excel を追加しておくこと

        ' - データグリッドビューの行数を取得する
        MaxRow = Me.DataGridView1.RowCount


        ' Any exception from Excel automation goes to ExcelExceptionMsgSub; the assignments before
        ' it may by then have left Excel open.
        Try

            xlAppl = New Excel.Application ' オブジェクト登録
            ' With exactly one sheet in the new workbook, the Cells and Range calls on xlAppl
            ' below write to the active sheet, which is that sheet.
            xlAppl.SheetsInNewWorkbook = 1 ' 前提として初期シートは１枚

            xlBook = xlAppl.Workbooks.Add()
            xlSheet = CType(xlBook.Sheets(1), Microsoft.Office.Interop.Excel.Worksheet) ' (1)

            ' The sheet name is the selected year plus a fixed suffix.
            xlSheet.Name = ComboBox2.Text & "年度集計表" ' シート名を当月に変更

            '-------------------------------------------------------------------------------------------------
            ' 後退処理性のため、最初に書式設定してから書き込む

            ' エクセル可視可
            xlAppl.Visible = True

            ' 全体フォントとフォントサイズを設定する
            xlAppl.Range(xlAppl.Cells(1, 1), xlAppl.Cells(MaxRow + 1, 9)).Font.Name = "メイリオ"
            ' フォントサイズを設定する
            xlAppl.Range(xlAppl.Cells(1, 1), xlAppl.Cells(MaxRow + 1, 9)).Font.Size = FbiBasic

            'カラムヘッダーの作成
            For ws = 0 To 8
                ' Sheet row 1 holds the first nine grid headers, so data starts at sheet row 2 and
                ' grid row r lands on sheet row r + 2.
                xlAppl.Cells(1, ws + 1).value = DataGridView1.Columns(ws).HeaderText
            Next

            ' １行目の色を変えて、中央寄せとする
            xlAppl.Range(xlAppl.Cells(1, 1), xlAppl.Cells(1, 9)).Interior.Color = ColorTranslator.ToOle(BaseMiddleColor2) '背景パターンの色を設定
            ' 中央寄せとする
            xlAppl.Range(xlAppl.Cells(1, 1), xlAppl.Cells(1, 9)).HorizontalAlignment = Constants_xlCenter


            ' 表のセットアップ
            '-------------------------------------------------------------------------------------------------
            For ws = 0 To MaxRow - 1
                ' Grid values are copied as the formatted text in the cells, thousands separators
                ' and "%" included.
                xlAppl.Cells(ws + 2, 1).value = DataGridView1(0, ws).Value
                xlAppl.Cells(ws + 2, 2).value = DataGridView1(1, ws).Value
                xlAppl.Cells(ws + 2, 3).value = DataGridView1(2, ws).Value
                xlAppl.Cells(ws + 2, 4).value = DataGridView1(3, ws).Value
                xlAppl.Cells(ws + 2, 5).value = DataGridView1(4, ws).Value
                xlAppl.Cells(ws + 2, 6).value = DataGridView1(5, ws).Value
                xlAppl.Cells(ws + 2, 7).value = DataGridView1(6, ws).Value
                xlAppl.Cells(ws + 2, 8).value = DataGridView1(7, ws).Value
                xlAppl.Cells(ws + 2, 9).value = DataGridView1(8, ws).Value
            Next

            ' 各行に水平罫線をつける
            For ws = 1 To MaxRow + 2
                ' Top edges run from row 1 to MaxRow + 2, so the top border of the row after the
                ' total row closes the table. For example, 20 accounts give MaxRow 21, data ending
                ' on sheet row 22, and borders on rows 1 to 23.
                xlAppl.Range(xlAppl.Cells(ws, 1), xlAppl.Cells(ws, 9)).Borders(XlBordersIndex_xlEdgeTop).Color = RGB(180, 180, 180)   ' 罫線の色を設定
                xlAppl.Range(xlAppl.Cells(ws, 1), xlAppl.Cells(ws, 9)).Borders(XlBordersIndex_xlEdgeTop).Weight = XlBorderWeight_xlThin '罫線の太さを設定
            Next

            ' 各列に垂直罫線をつける
            For ws = 1 To 10
                ' Left edges run over columns 1 to 10, so the left border of column 10 forms the
                ' right edge of column 9.
                xlAppl.Range(xlAppl.Cells(1, ws), xlAppl.Cells(MaxRow + 1, ws)).Borders(XlBordersIndex_xlEdgeLeft).Color = RGB(180, 180, 180)   ' 罫線の色を設定
                xlAppl.Range(xlAppl.Cells(1, ws), xlAppl.Cells(MaxRow + 1, ws)).Borders(XlBordersIndex_xlEdgeLeft).Weight = XlBorderWeight_xlThin '罫線の太さを設定
            Next

            ' 合計行
            ' 末行１列目を塗る
            xlAppl.Range(xlAppl.Cells(MaxRow + 1, 1), xlAppl.Cells(MaxRow + 1, 9)).Interior.Color = ColorTranslator.ToOle(BaseMiddleColor2) '背景パターンの色を設定

            ' Column and row autofit run after every value is written, so sizes fit the final
            ' content.
            xlSheet.Columns.AutoFit()
            xlSheet.Rows.AutoFit()    ' 高さの調整

            ' エクセルの保存
            ExcelSaveSub(xlBook)   ' 新しくオープンされたワークシート

            ' エクセル破棄
            xlSheet = Nothing
            ' Only the references are dropped; the workbook stays open and visible in Excel for
            ' the user.
            xlBook = Nothing
            xlAppl = Nothing

            ' マウスカーソルを通常に戻す
            Cursor.Current = Cursors.Default

            ' This message appears only when every step above has succeeded.
            MsgBox("終了しました", vbInformation + vbMsgBoxSetForeground, "徒然AccountBook.NX")


        Catch ex As System.Exception

            ' Failures are reported here instead of propagating, and the handler ends after
            ' reporting.
            ExcelExceptionMsgSub(ex)

        End Try

    End Sub

    '-------------------------------------------------------------
    'プロシージャ名: 年度コンボ初期化ｓブルーチン: frmAiteSummary, frmIOList, frmMoneyTransfer
    'パラメーター: なし
    'リターン値: なし
    'スクリプト説明:
    '-------------------------------------------------------------
    'Rev.##　編集内容
    '2.0.5　2022.10.05　作成
    '-------------------------------------------------------------
    Private Sub NendoComboInitSub()
        Dim Syear As Integer

        ' 年度コンボボックス初期化
        ComboBox2.Items.Clear()

        ' Lists years from the current calendar year down to 2000, newest first, as text.
        For Syear = Today.Year To 2000 Step -1
            ComboBox2.Items.Add(CStr(Syear))
        Next
        ' Load later replaces this selection with sCurNendo.
        ComboBox2.Text = yCurNendo

    End Sub

    '-------------------------------------------------------------
    'プロシージャ名:ツールチップ表示設定サブルーチン:　frmAiteSummary
    'パラメーター: なし
    'リターン値: なし
    'スクリプト説明:
    '-------------------------------------------------------------
    'Rev.##　編集内容
    '2.0.5　2022.10.05　作成
    '-------------------------------------------------------------
    Private Sub ToolTipTextSub()

        ' Only the two export buttons get tooltips.
        ToolTip1.SetToolTip(CsvBtn, "拡張子「csv」に関連付いたエディタに集計結果を出力します")
        ToolTip1.SetToolTip(ExcelBtn, "集計結果をExcelで開きます")
    End Sub
End Class
