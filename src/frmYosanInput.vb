' Lets the user enter an income or expense budget for each listed account of a chosen year, and
' keeps those amounts in the budget file. The account file supplies the grid rows, and that year's
' lines from the budget file fill in the amounts. A final totals row holds the income and expense
' sums. Clicking a row locks the grid and the year combo until Enter or Cancel is pressed. Unsaved
' edits are written when the year changes. Closing saves only when the two totals are equal, and
' is refused otherwise.
Imports System.IO
Imports System.Text
Imports System.ComponentModel
Public Class frmYosanInput

#Region "グローバル変数定義"
    ''' <summary>
    ''' Stays False until the form is shown. This keeps the year combo's change event, raised when
    ''' the combo is filled during load, from saving or reloading.
    ''' </summary>
    Dim LoadSw As Boolean
    ''' <summary>
    ''' Set when an amount is entered and cleared by each reload. It tells the year change handler
    ''' whether the grid must be saved before switching.
    ''' </summary>
    Dim UpdateSw As Boolean
#End Region

#Region "フォームロード"
    ''' <summary>
    ''' LoadSw is cleared first. The year list is filled before ReadAndDisplaySub because the read
    ''' uses ComboBox6.Text as the year.
    ''' </summary>
    Private Sub frmYosanInput_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '起動完了までロードスイッチオフ
        LoadSw = False

        'フォームの背景色
        Me.BackColor = BaseMiddleColor2
        '閉じる・最大化・最小化ボタン削除
        Me.ControlBox = False
        '最大表示
        Me.WindowState = FormWindowState.Maximized

        'デフォルトのボタンを登録ボタンに設定
        Me.AcceptButton = enterBtn

        '入力域初期化サブルーチン
        InputAreaInitSub()

        'ステータスバーの表示を消去
        frmMDIForm.ssLabel1.Text = ""

        '入力桁数の制限
        TextBox3.MaxLength = 8
        ' Eight digits cap an amount at 99,999,999, which stays inside the Integer range that CInt
        ' uses when amounts are written back and summed.
        TextBox4.MaxLength = 8

        'グリッドビュー初期化
        DataGridViewInitSub(DataGridView1)

        '科目グリッドビューの背景色
        DataGridView1.BackgroundColor = BaseMiddleColor2
        DataGridView1.BorderStyle = BorderStyle.None
        DataGridView1.ColumnHeadersDefaultCellStyle.BackColor = BaseLightColor

        'ソート見出しフリー
        DataGridView1.Columns(0).SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        DataGridView1.Columns(1).SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        DataGridView1.Columns(2).SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        DataGridView1.Columns(3).SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        DataGridView1.Columns(4).SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable

        'グリッドビューのヒントテキスト設定
        ToolTip1.SetToolTip(DataGridView1, "クリックすると予算を入力する科目を選択することができます")

        '年度コンボボックス初期化サブルーチン
        NendoComboInitSub()
        '科目の読み込み・表示
        ReadAndDisplaySub()
        'ヒントテキストの設定
        ToolTipTextSub()

    End Sub
#End Region

#Region "フォーム表示完了"
    ''' <summary>
    ''' LoadSw is turned on only here, after load has finished, so later year selections are
    ''' handled.
    ''' </summary>
    Private Sub frmYosanInput_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        'フォーム内コントロール表示
        GroupBox1.Visible = True
        DataGridView1.Visible = True

        '起動完了ロードスイッチオン
        LoadSw = True

        enterBtn.Focus()
    End Sub
#End Region

#Region "フォーム閉じる"
    Private Sub frmYosanInput_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        '合計の計算
        Dim SyunyuAmount As Integer = 0
        Dim ShisyutuAmount As Integer = 0

        ' The last row is the totals row, so only account rows are summed. Thousands separators
        ' are stripped before CInt, e.g. "1,200" becomes 1200.
        For i = 0 To DataGridView1.RowCount - 2
            If DataGridView1.Item(3, i).Value <> "" Then
                SyunyuAmount += CInt(Replace(CStr(DataGridView1.Item(3, i).Value), ",", ""))
            End If
            If DataGridView1.Item(4, i).Value <> "" Then
                ShisyutuAmount += CInt(Replace(CStr(DataGridView1.Item(4, i).Value), ",", ""))
            End If
        Next

        ' Closing is refused while the totals differ, e.g. income 500,000 against expense 480,000.
        ' When they are equal, the grid is saved even if nothing changed.
        If SyunyuAmount <> ShisyutuAmount Then
            MsgBox("収入予算と支出予算の合計が等しくありません。" & vbCrLf & "等しくなるように修正して下さい", MsgBoxStyle.Critical, "徒然AccountBook.NX")
            e.Cancel = True
        Else
            '予算を保存
            YosanDataSaveSub()
        End If
    End Sub
#End Region

#Region "科目グリッドビュー範囲内マウス移動"
    ''' <summary>
    ''' Taking focus on mouse entry lets the wheel scroll the grid without a click first.
    ''' </summary>
    Private Sub DataGridView1_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridView1.MouseEnter
        DataGridView1.Focus()
    End Sub
#End Region

#Region "年度コンボボックス選択変更(予算年度)"
    Private Sub ComboBox6_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox6.SelectedIndexChanged

        '年度コンボにより読込
        If LoadSw = True Then
            ' The save must come before yCurNendo is overwritten. YosanDataSaveSub writes the grid
            ' under yCurNendo, which still holds the year the grid was loaded for.
            If UpdateSw = True Then
                YosanDataSaveSub()
            End If
            yCurNendo = ComboBox6.Text           '選択された年度をセット
            ' The reload reads the newly selected year from ComboBox6.Text and clears UpdateSw.
            ReadAndDisplaySub()
        End If

    End Sub
#End Region

#Region "科目グリッドビュークリック"
    Private Sub DataGridView1_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick

        Dim keyB As Object

        ' Header clicks have row index -1. Rows without a code in column 0, such as the totals
        ' row, cannot be edited and only lose their selection.
        If e.RowIndex <> -1 Then
            If DataGridView1.Item(0, e.RowIndex).Value <> "" Then
                ' enterBtn_Click writes back to rowSave. The grid is disabled below, so the index
                ' cannot change before then.
                rowSave = e.RowIndex      '行番号を保存

                TextBox1.Text = DataGridView1.Item(0, e.RowIndex).Value     '選択された行の科目コード
                TextBox2.Text = DataGridView1.Item(1, e.RowIndex).Value     '選択された行の科目名
                ' Separators are removed so the text passes the digit checks in the TextChanged
                ' handlers.
                TextBox3.Text = Replace(DataGridView1.Item(3, e.RowIndex).Value, ",", "")     '選択された行の収入予算
                TextBox4.Text = Replace(DataGridView1.Item(4, e.RowIndex).Value, ",", "")     '選択された行の支出予算

                '収入項目なら支出予算を不活性、支出項目なら収入予算を不活性
                TextBox3.Enabled = True
                TextBox4.Enabled = True
                ' The tag holds the account type from the account file. "1" leaves only income
                ' editable and "2" leaves only expense editable; any other value leaves both boxes
                ' open.
                keyB = DataGridView1.Rows(e.RowIndex).Tag
                If keyB = "1" Then
                    TextBox4.Enabled = False
                ElseIf keyB = "2" Then
                    TextBox3.Enabled = False
                End If

                cancelBtn.Enabled = True
                enterBtn.Enabled = True

                'ウィンドウ操作不可
                WinChangeEnabledSub(False)
                'DataGridView不可
                DataGridView1.Enabled = False
                'コンボ不可
                ComboBox6.Enabled = False

            Else
                '消込
                DataGridView1.ClearSelection()
            End If

        Else
            '消込
            DataGridView1.ClearSelection()
        End If

    End Sub
#End Region

#Region "収入予算の表示"
    Private Sub TextBox3_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox3.TextChanged

        ' Pasted text bypasses the KeyPress filter, so it is checked here: it must parse as a
        ' number and contain only digits and commas. Valid text is echoed in Label1 with a leading
        ' backslash and separators, e.g. 1234567 shows as \1,234,567.
        If TextBox3.Text = "" Then
            Label1.Text = ""
        ElseIf Not IsNumeric(TextBox3.Text) OrElse TextBox3.Text Like "*[!0-9,]*" Then
            Beep()                      '貼り付けられた数字（桁区切りのカンマ可）以外の文字はキー入力と同じく受け付けない
            TextBox3.Text = ""
        Else
            Dim x As Double = CDbl(TextBox3.Text)
            Label1.Text = x.ToString("\\#,0")
        End If

    End Sub
#End Region

#Region "支出予算の表示"
    ''' <summary>
    ''' Same checks and echo as the income box, shown in Label2.
    ''' </summary>
    Private Sub TextBox4_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox4.TextChanged

        If TextBox4.Text = "" Then
            Label2.Text = ""
        ElseIf Not IsNumeric(TextBox4.Text) OrElse TextBox4.Text Like "*[!0-9,]*" Then
            Beep()                      '貼り付けられた数字（桁区切りのカンマ可）以外の文字はキー入力と同じく受け付けない
            TextBox4.Text = ""
        Else
            Dim x As Double = CDbl(TextBox4.Text)
            Label2.Text = x.ToString("\\#,0")
        End If

    End Sub
#End Region

#Region "金額入力文字制限"
    '入力域に入力する文字制限
    Private Sub TextBox3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox3.KeyPress, TextBox4.KeyPress
        '0～9, バックスペースのみ入力可とする
        If e.KeyChar <> vbBack Then
            ' Any character outside 0 to 9 except backspace is beeped at and dropped by marking it
            ' handled.
            If e.KeyChar < "0" Or e.KeyChar > "9" Then
                Beep()
                e.Handled = True
            End If
        End If
    End Sub
#End Region

#Region "入力ボタンクリック(更新ボタン)"
    Private Sub enterBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles enterBtn.Click

        '消込
        DataGridView1.Item(3, rowSave).Value = ""
        DataGridView1.Item(4, rowSave).Value = ""
        If TextBox3.Text <> "" Then
            DataGridView1.Item(3, rowSave).Value = CInt(TextBox3.Text).ToString("#,#0")    '収入予算の書込
        End If
        If TextBox4.Text <> "" Then
            DataGridView1.Item(4, rowSave).Value = CInt(TextBox4.Text).ToString("#,#0")    '支出予算の書込
        End If
        ' RowCount - 1 leaves out the totals row from the count.
        KensuDisplaySub(DataGridView1.RowCount - 1)     'データ件数の表示
        TotalDisplaySub()           '合計欄の計算表示
        '入力域の初期化
        InputAreaInitSub()
        'ウィンドウ操作可
        WinChangeEnabledSub(True)
        'データを更新したのでフラグオン
        UpdateSw = True

        enterBtn.Focus()

    End Sub
#End Region

#Region "ｷｬﾝｾﾙボタンクリック"
    Private Sub cancelBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cancelBtn.Click

        '入力域の初期化
        InputAreaInitSub()
        'ウィンドウ操作可
        WinChangeEnabledSub(True)
        '行選択を解除
        DataGridView1.ClearSelection()

        enterBtn.Focus()

    End Sub
#End Region

#Region "予算の読み込み"
    ''' <summary>
    ''' Rebuilds the grid for the year in ComboBox6. Account lines whose fourth field is "0" become
    ''' rows, then that year's budget lines fill in the amounts.
    ''' </summary>
    Private Sub ReadAndDisplaySub()

        Dim RecordNo As Integer
        Dim WID() As String

        RecordNo = 0
        '読込データ消去
        DataGridView1.RowCount = 0

        'ウェイトカーソルの表示
        Me.Cursor = Cursors.WaitCursor
        If File.Exists(ABKamokuPath) Then
            Dim ReadFile As New StreamReader(ABKamokuPath, Encoding.GetEncoding("shift_jis"))
            Do While (ReadFile.Peek() > -1)
                WID = ReadFile.ReadLine.Split(vbTab) '1行読込
                ' Account fields are code, name, type and flag, and only flag "0" lines are
                ' listed. Column 5 holds type followed by code, e.g. "1" and "101" give "1101", so
                ' the text sort groups rows by type, then code.
                If WID(3) = "0" Then
                    RecordNo += 1
                    DataGridView1.Rows.Add(1)
                    DataGridView1.Item(0, RecordNo - 1).Value = WID(0)
                    DataGridView1.Item(1, RecordNo - 1).Value = WID(1)
                    DataGridView1.Item(2, RecordNo - 1).Value = IIf(WID(2) = "1", "収入", "支出")
                    DataGridView1.Item(3, RecordNo - 1).Value = ""
                    DataGridView1.Item(4, RecordNo - 1).Value = ""
                    DataGridView1.Rows(RecordNo - 1).Tag = WID(2)
                    DataGridView1.Item(5, RecordNo - 1).Value = WID(2) & WID(0)
                End If
            Loop
            ReadFile.Close()
        End If

        '予算データがある場合の読込
        If File.Exists(ABYosanPath) Then
            Dim ReadFile As New StreamReader(ABYosanPath, Encoding.GetEncoding("shift_jis"))
            Do While (ReadFile.Peek() > -1)
                WID = ReadFile.ReadLine.Split(vbTab) '1行読込
                ' Budget fields are year, code and amount. The amount goes to the income column
                ' for type "1" rows and to the expense column otherwise, at the first row with
                ' that code. "#,#" turns 250000 into "250,000" and 0 into a blank cell.
                If WID(0) = ComboBox6.Text Then
                    For i = 0 To DataGridView1.RowCount - 1
                        If WID(1) = DataGridView1.Item(0, i).Value Then
                            If WID(2) <> "" Then
                                If DataGridView1.Rows(i).Tag = "1" Then
                                    DataGridView1.Item(3, i).Value = CInt(WID(2)).ToString("#,#")
                                    Exit For
                                Else
                                    DataGridView1.Item(4, i).Value = CInt(WID(2)).ToString("#,#")
                                    Exit For
                                End If
                            End If
                        End If
                    Next i
                End If
            Loop
            ReadFile.Close()
        End If

        'ソート実行
        DataGridView1.Sort(DataGridView1.Columns(5), ComponentModel.ListSortDirection.Ascending)

        DataGridView1.Rows.Add(1)   '空行を追加

        '件数の表示
        KensuDisplaySub(RecordNo)

        '合計値の表示
        TotalDisplaySub()

        '科目グリッドの選択解除
        DataGridView1.ClearSelection()

        'ウェイトカーソルの表示解除
        Me.Cursor = Cursors.Default

        '更新フラグオフ
        UpdateSw = False

    End Sub
#End Region

#Region "予算の書込"
    ''' <summary>
    ''' Lines for other years are copied unchanged to the temporary file, then one line per account
    ''' row with an amount is added, so yCurNendo's lines are fully replaced.
    ''' </summary>
    Private Sub YosanDataSaveSub()

        '一時ファイル作成
        Dim CreateFile As New StreamWriter(ABTempPath, False, Encoding.GetEncoding("Shift_Jis"))
        Dim WKRead As String
        Dim WID() As String

        If File.Exists(ABYosanPath) Then
            Dim ReadFile As New StreamReader(ABYosanPath, Encoding.GetEncoding("shift_jis"))
            Do While (ReadFile.Peek() > -1)
                '1行読込
                WKRead = ReadFile.ReadLine
                WID = WKRead.Split(vbTab)
                If WID(0) <> yCurNendo Then
                    CreateFile.WriteLine(WKRead)
                End If
            Loop
            ReadFile.Close()
        End If

        '新しいレコードの作成
        For i = 0 To DataGridView1.RowCount - 2
            If DataGridView1.Item(3, i).Value <> "" Or DataGridView1.Item(4, i).Value <> "" Then
                Dim WriteString As String = yCurNendo & vbTab
                WriteString = WriteString & DataGridView1.Item(0, i).Value & vbTab
                ' One amount per account is stored: income for type "1" rows, expense for the
                ' rest, matching how ReadAndDisplaySub places it back.
                If DataGridView1.Rows(i).Tag = "1" Then
                    WriteString += Replace(CStr(DataGridView1.Item(3, i).Value), ",", "")
                Else
                    WriteString += Replace(CStr(DataGridView1.Item(4, i).Value), ",", "")
                End If
                CreateFile.WriteLine(WriteString)
            End If
        Next i

        ' The writer must be closed before the file is renamed.
        CreateFile.Close()

        '元ファイル削除
        If File.Exists(ABYosanPath) Then
            File.Delete(ABYosanPath)
        End If
        'ワークファイルを本番にする
        My.Computer.FileSystem.RenameFile(ABTempPath, Path.GetFileName(ABYosanPath))

        Dim fi As New System.IO.FileInfo(ABYosanPath)
        ' When no year has any amount, the file is removed rather than left empty.
        ' ReadAndDisplaySub treats a missing file as having no budgets.
        If fi.Length = 0 Then
            '空のファイルの時は削除
            File.Delete(ABYosanPath)
        End If

    End Sub
#End Region

#Region "入力域初期化"
    ''' <summary>
    ''' Returns the form to browse mode. The boxes are cleared and disabled, the grid and combo are
    ''' enabled again, and both buttons wait for a row click.
    ''' </summary>
    Private Sub InputAreaInitSub()

        '入力不可にする
        TextBox1.Enabled = False
        TextBox2.Enabled = False
        TextBox3.Enabled = False
        TextBox4.Enabled = False

        '消込
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4.Text = ""
        Label1.Text = ""
        Label2.Text = ""

        'コンボ有効
        ComboBox6.Enabled = True
        'DataGridView有効
        DataGridView1.Enabled = True
        'ｷｬﾝｾﾙボタン無効
        cancelBtn.Enabled = False
        '入力ボタン無効
        enterBtn.Enabled = False

    End Sub
#End Region

#Region "合計表示"
    ''' <summary>
    ''' Needs the totals row to exist. A zero sum shows blank, and others get a leading backslash,
    ''' e.g. 1500000 becomes \1,500,000.
    ''' </summary>
    Private Sub TotalDisplaySub()

        Dim SyunyuAmount As Integer = 0
        Dim ShisyutuAmount As Integer = 0

        For i = 0 To DataGridView1.RowCount - 2
            If DataGridView1.Item(3, i).Value <> "" Then
                SyunyuAmount += CInt(Replace(CStr(DataGridView1.Item(3, i).Value), ",", ""))
            End If
            If DataGridView1.Item(4, i).Value <> "" Then
                ShisyutuAmount += CInt(Replace(CStr(DataGridView1.Item(4, i).Value), ",", ""))
            End If
        Next

        '文字「合計」と合計を枠内に表示
        DataGridView1.Item(1, DataGridView1.RowCount - 1).Value = "合　計"
        DataGridView1.Item(3, DataGridView1.RowCount - 1).Value = IIf(SyunyuAmount = 0, "", SyunyuAmount.ToString("\\#,#"))
        DataGridView1.Item(4, DataGridView1.RowCount - 1).Value = IIf(ShisyutuAmount = 0, "", ShisyutuAmount.ToString("\\#,#"))
    End Sub
#End Region

#Region "データ件数の表示"
    Private Sub KensuDisplaySub(ByVal kensu As Integer)
        ' Shown in the MDI parent's status bar. Zero gives the no-accounts message, while 12 gives
        ' 科目の件数：12件.
        frmMDIForm.ssLabel1.Text = IIf(kensu = 0, "科目データは存在しません", "科目の件数：" & CStr(kensu) & "件")
    End Sub
#End Region

#Region "年度コンボ可・不可サブルーチン"
    Private Sub NendoComboEnabledSub(ByRef para As Boolean)
        DataGridView1.Enabled = para                  'DataGridView可・不可
        ComboBox6.Enabled = para                     'コンボ可・不可
    End Sub
#End Region

#Region "年度コンボ初期化"
    Private Sub NendoComboInitSub()
        ComboBox6.Items.Clear()     '年度コンボ消去（リロード時の為)
        ' Years run from next calendar year down to 2000, newest first. Setting the text then
        ' selects yCurNendo, which reads nothing while LoadSw is False.
        For i As Integer = Today.Year + 1 To 2000 Step -1
            ComboBox6.Items.Add(CStr(i))
        Next i

        ComboBox6.Text = yCurNendo

        NendoComboEnabledSub(True)
    End Sub
#End Region

#Region "各項目のヒントテキスト"
    ''' <summary>
    ''' Hints for the input boxes and buttons; the grid's hint is set during load.
    ''' </summary>
    Private Sub ToolTipTextSub()
        ToolTip1.SetToolTip(TextBox3, "収入の予算を入力して下さい")
        ToolTip1.SetToolTip(TextBox4, "支出の予算を入力して下さい")
        ToolTip1.SetToolTip(cancelBtn, "入力操作をキャンセルします")
        ToolTip1.SetToolTip(enterBtn, "入力します")
    End Sub
#End Region

End Class
