' Keeps a list of records, each made of a four-digit code, a name, an income/expense category and
' a usage flag, in a five-column grid. ReadAndDisplaySub loads the grid from the tab-separated
' Shift_JIS file at ABKamokuPath, and KamokuDataSaveSub writes the whole grid back to that file
' when the form closes. The rowSave field drives editing: -1 means enterBtn adds a new row, while
' any other value is the grid row being updated or deleted. A row click sets rowSave and locks the
' grid and window, and enter, cancel or delete reset rowSave to -1 and unlock them. Column 4 holds
' a sort key made of the category tag plus the code, so rows with tag "1" come before rows with
' tag "2", each ordered by code.
Imports System.IO
Imports System.Text

Public Class frmKamokuInput

    ''' <summary>
    ''' False while Load runs and set to True in Shown.
    ''' </summary>
    Dim LoadSw As Boolean

    Private Sub frmKamokuInput_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        LoadSw = False

        Me.BackColor = BaseMiddleColor2
        Me.ControlBox = False

        Me.WindowState = FormWindowState.Maximized

        InputAreaInitSub()

        frmMDIForm.ssLabel1.Text = ""

        ' Starts with no row selected, so the first press of enterBtn adds a new record.
        rowSave = -1

        ComboBox1.Items.Clear()
        ' The blank first item lets the box be cleared, and enterBtn rejects a blank category.
        ComboBox1.Items.Add("")
        ComboBox1.Items.Add("収入")
        ComboBox1.Items.Add("支出")
        ComboBox1.Text = ""

        ComboBox2.Items.Clear()
        ' A blank flag means the record is in use: DGVDisplaySub stores "" as tag "0" and any
        ' other text as "1".
        ComboBox2.Items.Add("")
        ComboBox2.Items.Add("利用しない")
        ComboBox2.Text = ""

        ' Caps the code at four characters; enterBtn_Click also rejects codes shorter than four.
        TextBox1.MaxLength = 4
        TextBox2.MaxLength = 30

        DataGridViewInitSub(DataGridView1)

        DataGridView1.BackgroundColor = BaseMiddleColor2
        DataGridView1.BorderStyle = BorderStyle.None
        DataGridView1.ColumnHeadersDefaultCellStyle.BackColor = BaseLightColor

        ' Header-click sorting is switched off so that the grid order only ever comes from the
        ' programmatic sort on column 4.
        DataGridView1.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridView1.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridView1.Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridView1.Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridView1.Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable

        ToolTip1.SetToolTip(DataGridView1, "クリックすると変更・削除する科目データを選択することができます")

        ReadAndDisplaySub()

        ToolTipTextSub()

    End Sub

    Private Sub frmKamokuInput_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown

        ' The input group and the grid become visible only once the form is shown, and focus is
        ' set after that.
        GroupBox1.Visible = True
        DataGridView1.Visible = True

        LoadSw = True

        TextBox1.Focus()

    End Sub

    Private Sub frmKamokuInput_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing

        ' Saves unconditionally on every close, overwriting the file with the current grid
        ' contents.
        KamokuDataSaveSub()

    End Sub
    ' ============================================================================================================================
    ' ==   クリックでフォーカスを取得するときは真っ先にフォーカスを取得します
    ' ============================================================================================================================
    Private Sub DataGridView1_MouseEnter(sender As Object, e As EventArgs) Handles DataGridView1.MouseEnter

        DataGridView1.Focus()

    End Sub
    ' ============================================================================================================================
    ' ==   科目コードは数値(BS)限定
    ' ============================================================================================================================
    Private Sub TextBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox1.KeyPress

        ' Backspace passes through; any other character outside '0'..'9' beeps, and setting
        ' Handled stops it from reaching the box.
        If e.KeyChar <> ChrW(Keys.Back) Then
            If e.KeyChar < "0" Or e.KeyChar > "9" Then
                Beep()
                e.Handled = True
            End If
        End If

    End Sub
    ' ============================================================================================================================
    ' ==   入力
    ' ============================================================================================================================
    Private Sub enterBtn_Click(sender As Object, e As EventArgs) Handles enterBtn.Click

        ' The checks run in order, and the first one that fails shows its message and returns
        ' without touching the grid.
        If TextBox1.Text = "" Then
            MsgBox("科目コードを入力して下さい", MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Critical, "徒然AccountBook.NX")
            TextBox1.Focus()
            Exit Sub
        End If

        If TextBox1.Text.Length <> 4 Then
            MsgBox("科目コードは４桁の数字で入力して下さい", MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Critical, "徒然AccountBook.NX")
            TextBox1.Focus()
            Exit Sub
        End If

        If TextBox2.Text = "" Then
            MsgBox("科目名を入力して下さい", MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Critical, "徒然AccountBook.NX")
            TextBox2.Focus()
            Exit Sub
        End If

        If ComboBox1.Text = "" Then
            MsgBox("収入支出区分を入力して下さい", MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Critical, "徒然AccountBook.NX")
            ComboBox1.Focus()
            Exit Sub
        End If

        ' The name must be unique among all rows except the one being edited, so an update that
        ' keeps its own name passes; when rowSave is -1, every row is checked.
        For i = 0 To DataGridView1.RowCount - 1
            If i <> rowSave Then
                If DataGridView1(1, i).Value = TextBox2.Text Then
                    MsgBox("同じ科目名が存在します。同じ科目名を登録することはできません", MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Critical, "徒然AccountBook.NX")
                    TextBox1.Focus()
                    Exit Sub
                End If
            End If
        Next

        ' rowSave -1 appends a new row; any other value overwrites that row in place.
        Select Case rowSave
            Case -1   ' New

                ' Code uniqueness is checked only for new records, because TextBox1 is read-only
                ' during an update and the code cannot change.
                For i = 0 To DataGridView1.RowCount - 1
                    If DataGridView1(0, i).Value = TextBox1.Text Then
                        MsgBox("既に存在する科目コードです。同じ科目コードを登録することはできません", MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Critical, "徒然AccountBook.NX")
                        TextBox1.Focus()
                        Exit Sub
                    End If
                Next

                Dim rowMax As Integer

                ' The row count before adding is the index of the new row, e.g. with 3 rows the
                ' new row lands at index 3.
                rowMax = DataGridView1.RowCount

                DataGridView1.Rows.Add(1)

                DGVDisplaySub(rowMax)

                ' ==   DataGridViewの表示順をセット

                DataGridView1.Sort(DataGridView1.Columns(4), System.ComponentModel.ListSortDirection.Ascending)

                ' The sort on column 4 moves the new row to its keyed position, so it is found
                ' again by its code, scrolled into view and selected.
                For i = 0 To DataGridView1.RowCount - 1
                    If DataGridView1(0, i).Value = TextBox1.Text Then
                        DataGridView1.FirstDisplayedScrollingRowIndex = i
                        DataGridView1.ClearSelection()
                        DataGridView1.Rows(i).Selected = True
                        Exit For
                    End If
                Next


            Case Else ' Update

                ' --表の書換え
                DGVDisplaySub(rowSave)

                DataGridView1.FirstDisplayedScrollingRowIndex = rowSave
                DataGridView1.Rows(rowSave).Selected = True

                ' Clears the edit target so that the next entry is treated as new.
                rowSave = -1

        End Select

        KensuDisplaySub(DataGridView1.RowCount)

        InputAreaInitSub()

        WinChangeEnabledSub(True)

        DataGridView1.Enabled = True

        TextBox1.ReadOnly = False

        ' ==   メニュー、Toolstripを活性にします

        frmMDIForm.mnABInput.Enabled = True     ' 入出金入力
        ' These menus are enabled after every successful entry because the grid now has at least
        ' one row; deleteBtn_Click disables them when the last row is removed.
        frmMDIForm.tsABInput.Enabled = True
        frmMDIForm.mnYosanInput.Enabled = True  ' 予算入力
        frmMDIForm.tsYosanInput.Enabled = True

        TextBox1.Focus()

    End Sub

    Private Sub DGVDisplaySub(row As Integer)

        ' Copies the input area into the given row. The category tag becomes "1" when ComboBox1
        ' holds the income text and "2" otherwise. Column 4 gets tag & code, e.g. "1" & "0105"
        ' gives "10105", the same key that ReadAndDisplaySub builds. Because codes are four
        ' digits, a string sort on this key orders them numerically.
        DataGridView1(0, row).Value = TextBox1.Text
        DataGridView1(1, row).Value = TextBox2.Text
        DataGridView1(2, row).Value = ComboBox1.Text
        DataGridView1(2, row).Tag = IIf(ComboBox1.Text = "収入", "1", "2")
        DataGridView1(3, row).Value = ComboBox2.Text
        DataGridView1(3, row).Tag = IIf(ComboBox2.Text = "", "0", "1")
        DataGridView1(4, row).Value = DataGridView1(2, row).Tag & TextBox1.Text    '読込と同じ区分＋コードの並べ替えキー

    End Sub
    ' ============================================================================================================================
    ' ==   キャンセル
    ' ============================================================================================================================
    Private Sub cancelBtn_Click(sender As Object, e As EventArgs) Handles cancelBtn.Click

        ' Returns to new-entry mode and unlocks everything that a row click locked.
        rowSave = -1

        ' --入力域の初期化
        InputAreaInitSub()

        ' --ウィンドウ操作可能にします
        WinChangeEnabledSub(True)

        DataGridView1.Enabled = True

        TextBox1.ReadOnly = False

        DataGridView1.ClearSelection()

        TextBox1.Focus()

    End Sub
    ' ============================================================================================================================
    ' ==   削除
    ' ============================================================================================================================
    Private Sub deleteBtn_Click(sender As Object, e As EventArgs) Handles deleteBtn.Click

        If MsgBox("削除してもいいですか？", MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "徒然AccountBook.NX") = MsgBoxResult.Yes Then

            ' --表示とデータの繰り上げ
            Dim SortDisplayNext As Integer
            ' Instead of removing row rowSave directly, each later row's values and tags are
            ' copied up by one and the last row is removed. For example, with 5 rows and rowSave
            ' 1, rows 2..4 move into 1..3 and row 4 is dropped, which keeps the sorted order. This
            ' relies on rowSave being set, which a row click does before deleteBtn is enabled.
            SortDisplayNext = rowSave + 1

            Dim i As Integer

            For i = SortDisplayNext To DataGridView1.RowCount - 1
                For k = 0 To DataGridView1.ColumnCount - 1
                    DataGridView1(k, i - 1).Value = DataGridView1(k, i).Value
                    DataGridView1(k, i - 1).Tag = DataGridView1(k, i).Tag
                Next
            Next

            DataGridView1.Rows.RemoveAt(DataGridView1.RowCount - 1)

            KensuDisplaySub(DataGridView1.RowCount)

            ' With no records left, the entry screens that depend on them are disabled.
            If DataGridView1.RowCount = 0 Then
                frmMDIForm.mnABInput.Enabled = False     ' 入出金入力
                frmMDIForm.tsABInput.Enabled = False
                frmMDIForm.mnYosanInput.Enabled = False  ' 予算入力
                frmMDIForm.tsYosanInput.Enabled = False
            End If

            ' Reuses cancel to reset rowSave and the input area and to unlock the grid and window.
            cancelBtn.PerformClick()

            ' ==   メニュー、Toolstripを活性にします

            frmMDIForm.mnKamoku.Enabled = True
            frmMDIForm.tsKamoku.Enabled = True

        End If


    End Sub
    ' ============================================================================================================================
    ' ==   読込
    ' ============================================================================================================================
    Private Sub ReadAndDisplaySub()

        ' Each line is split on tabs into code, name, category tag and flag tag, so every line
        ' needs at least four fields. The display texts are derived from the tags, while the raw
        ' tags stay in the cells' Tag properties for saving. If the file is missing, the grid
        ' stays empty and the status shows the no-data message.
        Dim SosuABKamoku As Integer = 0

        DataGridView1.RowCount = 0

        Me.Cursor = Cursors.WaitCursor

        If System.IO.File.Exists(ABKamokuPath) = True Then
            Dim sr_ABKamoku As New System.IO.StreamReader(ABKamokuPath, System.Text.Encoding.GetEncoding("shift_jis"))

            While sr_ABKamoku.Peek() > -1
                Dim sc As String() = sr_ABKamoku.ReadLine().Split(New Char() {ControlChars.Tab})

                SosuABKamoku += 1

                ' The grid was cleared and rows are added one at a time, so the counter minus one
                ' is the index of the row just added.
                DataGridView1.Rows.Add(1)

                DataGridView1(0, SosuABKamoku - 1).Value = sc(0)
                DataGridView1(1, SosuABKamoku - 1).Value = sc(1)
                DataGridView1(2, SosuABKamoku - 1).Value = IONameSetFunction(sc(2))
                DataGridView1(2, SosuABKamoku - 1).Tag = sc(2)
                DataGridView1(3, SosuABKamoku - 1).Value = ExistNameSetFunction(sc(3))
                DataGridView1(3, SosuABKamoku - 1).Tag = sc(3)

                ' The same category-plus-code key as DGVDisplaySub, so loaded and newly entered
                ' rows sort together.
                DataGridView1(4, SosuABKamoku - 1).Value = sc(2) + sc(0)

            End While

            sr_ABKamoku.Close()

        End If

        DataGridView1.Sort(DataGridView1.Columns(4), System.ComponentModel.ListSortDirection.Ascending)

        KensuDisplaySub(SosuABKamoku)

        DataGridView1.ClearSelection()

        DataGridView1.Enabled = True

        TextBox1.ReadOnly = False

        Me.Cursor = Cursors.Default

    End Sub
    ' ============================================================================================================================
    ' ==   保存
    ' ============================================================================================================================
    Private Sub KamokuDataSaveSub()

        ' False overwrites the file. Each row with a non-empty code is written as code, name,
        ' category tag and flag tag, in the order ReadAndDisplaySub reads them back. The column 4
        ' key is not stored; it is rebuilt on load.
        Dim sw_ABKamoku As New System.IO.StreamWriter(ABKamokuPath, False, Encoding.GetEncoding("Shift_Jis"))

        For i = 0 To DataGridView1.RowCount - 1
            If DataGridView1(0, i).Value <> "" Then
                Dim Str As String = ""
                Str += DataGridView1(0, i).Value & vbTab
                Str += DataGridView1(1, i).Value & vbTab
                Str += DataGridView1(2, i).Tag & vbTab
                Str += DataGridView1(3, i).Tag

                sw_ABKamoku.WriteLine(Str)
            End If
        Next

        sw_ABKamoku.Close()  ' ファイルが閉じる

        ' When no rows were written, the file is empty and gets deleted, so the next load takes
        ' the no-file path.
        Dim File As New System.IO.FileInfo(ABKamokuPath)

        ' ==   データがない時はデータファイルを削除

        If File.Length = 0 Then
            Call System.IO.File.Delete(ABKamokuPath)
        End If

    End Sub
    ' ============================================================================================================================
    ' ==   更新、削除をする時はDataGridViewの行をクリックします
    ' ============================================================================================================================
    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick

        ' --空の行のセルをクリックした場合は何もしない
        If e.RowIndex <> -1 AndAlso DataGridView1(0, e.RowIndex).Value <> "" Then
            ' --rowSave にデータを保管
            rowSave = e.RowIndex

            ' --クリックされたデータを入力域に表示
            TextBox1.Text = DataGridView1(0, e.RowIndex).Value
            ' rowSave now points at the clicked row. The combo boxes receive the display texts,
            ' which DGVDisplaySub maps back to tags on enter. A click on the header (RowIndex -1)
            ' or on a row with an empty code does nothing.
            TextBox2.Text = DataGridView1(1, e.RowIndex).Value
            ComboBox1.Text = DataGridView1(2, e.RowIndex).Value
            ComboBox2.Text = DataGridView1(3, e.RowIndex).Value

            deleteBtn.Enabled = True

            ' --ウィンドウ操作をできなくします
            WinChangeEnabledSub(False)

            ' Until enter, cancel or delete, the grid cannot be clicked again to move rowSave, and
            ' the code stays fixed; only the name, category and flag can be changed.
            DataGridView1.Enabled = False

            TextBox1.ReadOnly = True

        End If

    End Sub
    ' ============================================================================================================================
    ' ==   入力域の初期化
    ' ============================================================================================================================
    Private Sub InputAreaInitSub()

        TextBox1.Text = ""
        TextBox2.Text = ""
        ComboBox1.Text = ""
        ComboBox2.Text = ""

        TextBox1.Enabled = True
        TextBox2.Enabled = True
        ComboBox1.Enabled = True
        ComboBox2.Enabled = True

        enterBtn.Enabled = True
        cancelBtn.Enabled = True
        ' Delete stays off until a row click selects a record to act on.
        deleteBtn.Enabled = False

    End Sub
    ' ============================================================================================================================
    ' ==   表示用名称
    ' ============================================================================================================================
    Private Function IONameSetFunction(data As String)

        ' Maps tag "1" to the income text and any other tag to the expense text, the inverse of
        ' the mapping in DGVDisplaySub.
        Return IIf(data = "1", "収入", "支出")

    End Function
    ' ============================================================================================================================
    ' ==   表示用存在について
    ' ============================================================================================================================
    Private Function ExistNameSetFunction(data As String)

        ' Tag "0" shows as blank, meaning in use; any other tag shows the not-used text.
        Return IIf(data = "0", "", "利用しない")

    End Function
    ' ============================================================================================================================
    ' ==   科目の件数を表示します
    ' ============================================================================================================================
    Private Sub KensuDisplaySub(kensu As Integer)

        ' A count of 0 shows the no-data message; otherwise the status shows the count.
        frmMDIForm.ssLabel1.Text = IIf(kensu = 0, "科目データは存在しません", "科目の件数：" & kensu & "件")

    End Sub
    ' ============================================================================================================================
    ' ==   ツールチップテキスト保存
    ' ============================================================================================================================
    Private Sub ToolTipTextSub()

        ' Called once from Load, after the grid is filled.
        ToolTip1.SetToolTip(TextBox1, "科目コードを入力して下さい")
        ToolTip1.SetToolTip(TextBox2, "科目名を入力して下さい")
        ToolTip1.SetToolTip(ComboBox1, "収入、支出のいずれか、あるいは両方に利用する科目であるか指定して下さい")
        ToolTip1.SetToolTip(ComboBox2, "現在利用している科目であるか否かを指定して下さい")

        ToolTip1.SetToolTip(deleteBtn, "データを削除します")
        ToolTip1.SetToolTip(cancelBtn, "入力操作をキャンセルします")
        ToolTip1.SetToolTip(enterBtn, "入力します")

    End Sub

End Class
