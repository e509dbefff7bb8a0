''' <summary>
''' Runs the personal account-book entry screen. It reads fixed-length records from ABDataPath,
''' shows those for the chosen year in DataGridView1, and lets the user add, change or delete them
''' through input controls laid out above the grid. Each grid row's Tag holds the 1-based record
''' number in the file, which enterBtn_Click and deleteBtn_Click turn back into a byte position for
''' ABUpdateSub and ABDeleteSub. rowSave is -1 while a new entry is being typed and holds the grid
''' row index while an existing row is being edited; enter, cancel and delete return it to -1. After
''' each load, sort, add, change or delete, ZandakaCompSub recomputes the running balance column in
''' display order, and the grid can be exported to CSV or Excel or a right-clicked row appended to a
''' simulation file.
''' </summary>
Friend Class frmABInput

    '****************************************************************
    '*　作成日：平成21年6月8日                      　              *
    '*　処理概要：個人出納帳 入力画面                         　　　*
    '*           　　　　　　　　　　　　　　                       *
    '****************************************************************

    Dim LoadSw As Boolean
    ''' <summary>
    ''' Grid row last right-clicked. MouseDown sets it, and the context menu's Closing handler and
    ''' csSimulationAdd_Click read it, so it must stay valid while the menu is open.
    ''' </summary>
    Dim RowIdx As Integer
    ''' <summary>
    ''' Excel objects used during ExcelBtn_Click; they are set back to Nothing after the workbook is
    ''' saved.
    ''' </summary>
    Dim xlAppl As Microsoft.Office.Interop.Excel.Application
    Dim xlBook As Microsoft.Office.Interop.Excel.Workbook
    Dim xlSheet As Microsoft.Office.Interop.Excel.Worksheet

    Private Sub frmABInput_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' LoadSw stays False until Shown has read the data, so Resize, ColumnWidthChanged and
        ' ComboBox6 changes fired during setup are ignored.
        LoadSw = False
        Me.BackColor = BaseMiddleColor2
        Me.ControlBox = False
        Me.WindowState = FormWindowState.Maximized

        'データ年度を今日日付にする（注：日付は年度内に限る）
        DateTimePicker1.Value = Today
        '科目関連のテーブルをセットする
        KamokuToTableSub()
        '科目用コンボボックスの設定
        KamokuComboSetSub(Me.ComboBox2)
        Call InputAreaInitSub()

        frmMDIForm.ssLabel1.Text = ""

        '連想リストのクリア
        rowSave = -1
        Call ABAutoCompleteSetSub()
        Call ABAcReadySub()

        ComboBox1.MaxLength = 60
        ComboBox3.MaxLength = 60
        TextBox1.MaxLength = 8
        TextBox2.MaxLength = 8
        ComboBox4.MaxLength = 60
        ComboBox5.MaxLength = 200

        DataGridViewInitSub(Me.DataGridView1)
        Me.DataGridView1.ColumnHeadersDefaultCellStyle.BackColor = BaseLightColor

        ' NendoComboInitSub sets ComboBox6.Text, which can fire SelectedIndexChanged; because
        ' LoadSw is still False, the grid is not reloaded here and Shown does that instead.
        Call NendoComboInitSub()
        Call ToolTipTextSub()

    End Sub

    Private Sub frmABInput_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        ' The range label uses the same start and end functions that filter records in
        ' ABReadAndDisplaySub and check the date in enterBtn_Click.
        Me.Label3.Text = "入力可能範囲：" & sYYYYMMDDCompFunc(ComboBox6.Text) & "～" & eYYYYMMDDCompFunc(ComboBox6.Text)

        Call ABReadAndDisplaySub()
        GroupBox1.Visible = True
        Me.DataGridView1.Visible = True
        LoadSw = True

        Call ResizeSub()

        ' A non-empty value under the KisyuKbn key means the older form of the year-start setting
        ' is still stored, so the user is told to set it again.
        If GetSetting("PriveRex.NX", "Startup", "KisyuKbn") <> "" Then
            MsgBox("期首（年度）の指定方法が月から日に変わりました。" & Chr(13) & Chr(10) & _
                    "環境設定ダイアログを開いて、指定し直して下さい", _
                        MsgBoxStyle.Information, "徒然AccountBook.NX")
        End If

        enterBtn.Focus()

    End Sub

    ''' <summary>
    ''' The input controls track the column widths, so any width change re-aligns them once loading
    ''' is complete.
    ''' </summary>
    Private Sub frmABInput_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        If LoadSw = True Then
            Call ResizeSub()
        End If
    End Sub

    Private Sub DataGridView1_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles DataGridView1.ColumnWidthChanged
        If LoadSw = True Then
            Call ResizeSub()
        End If
    End Sub

    ''' <summary>
    ''' Lines the input controls up over the grid columns: each starts 2 pixels right of the
    ''' previous one and is about as wide as its column. Column 5 is the balance, which has no
    ''' input, so ComboBox3 is shifted past it (less 20 pixels). Label1 and Label2 sit over the two
    ''' amount boxes to show the formatted amounts.
    ''' </summary>
    Private Sub ResizeSub()
        DateTimePicker1.Left = 8
        DateTimePicker1.Width = DataGridView1.Columns(0).Width - 2
        ComboBox1.Left = DateTimePicker1.Right + 2
        ComboBox1.Width = DataGridView1.Columns(1).Width - 2
        ComboBox2.Left = ComboBox1.Right + 2
        ComboBox2.Width = DataGridView1.Columns(2).Width - 2
        TextBox1.Left = ComboBox2.Right + 2
        TextBox1.Width = DataGridView1.Columns(3).Width + 8
        TextBox2.Left = TextBox1.Right + 2
        TextBox2.Width = DataGridView1.Columns(4).Width + 8
        ComboBox3.Left = TextBox2.Right + 2 + DataGridView1.Columns(5).Width - 20
        ComboBox3.Width = DataGridView1.Columns(6).Width - 2
        ComboBox4.Left = ComboBox3.Right + 2
        ComboBox4.Width = DataGridView1.Columns(7).Width - 2
        ComboBox5.Left = ComboBox4.Right + 2
        ComboBox5.Width = DataGridView1.Columns(8).Width - 2
        Label1.Width = TextBox1.Width
        Label2.Width = TextBox2.Width
        Label1.Left = TextBox1.Left + 1
        Label2.Left = TextBox2.Left + 1
    End Sub

    ''' <summary>
    ''' Moves focus to the grid when the pointer enters it, except while an amount box has focus, so
    ''' typing there is not interrupted.
    ''' </summary>
    Private Sub DataGridView1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.MouseEnter
        If TextBox1.Focused = False And TextBox2.Focused = False Then
            DataGridView1.Focus()
        End If
    End Sub

    Private Sub frmABInput_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Call ABAcDataSaveSub()
    End Sub

    Private Sub ComboBox6_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox6.SelectedIndexChanged

        ' Changing the year reloads the grid for the new range and stores the year so it is
        ' selected again at the next start.
        If LoadSw = True Then

            Call ABReadAndDisplaySub()

            dCurNendo = ComboBox6.Text
            SaveSetting("PriveRex.NX", "Startup", "dCurNendo", dCurNendo)

            Me.Label3.Text = "入力可能範囲：" & sYYYYMMDDCompFunc(ComboBox6.Text) & "～" & eYYYYMMDDCompFunc(ComboBox6.Text)

        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the grid from the data file. Each record is read in turn and kept only if its ABYMD
    ''' text lies between the year's start and end strings (a plain string comparison) and ABFlag is
    ''' "0". The kept rows are sorted by date ascending, balances recomputed and the view scrolled
    ''' to the last row; a missing file or no matches leaves the grid empty with a status message.
    ''' </summary>
    Private Sub ABReadAndDisplaySub()

        Dim toCount As Integer
        Dim fpos As Integer

        toCount = 0
        DataGridView1.RowCount = 0

        Cursor = Cursors.WaitCursor

        Dim yyyymmddSt1 As String = sYYYYMMDDCompFunc(ComboBox6.Text)
        Dim yyyymmddEnd1 As String = eYYYYMMDDCompFunc(ComboBox6.Text)

        If System.IO.File.Exists(ABDataPath) = True Then

            Dim fnum As New System.IO.FileStream(ABDataPath, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            Do While fnum.Position < fnum.Length

                ' Position before the read is kept so the record number can be derived for the row
                ' Tag.
                fpos = fnum.Position

                If ABReadFunction(fnum) Then
                    If (ABFileRec.ABYMD.ToString >= yyyymmddSt1 And ABFileRec.ABYMD.ToString <= yyyymmddEnd1) AndAlso ABFileRec.ABFlag = "0" Then
                        toCount += 1
                        DataGridView1.Rows.Add(1)
                        Call DGVDisplaySub(toCount - 1)
                        ' Record numbers are 1-based: with a 100-byte record, one starting at fpos
                        ' 200 gets Tag 3. The edit and delete paths invert this as (3-1)*100+1 =
                        ' 201, a 1-based byte position.
                        DataGridView1.Rows(toCount - 1).Tag() = Int(fpos / Len(ABFileRec)) + 1
                    End If
                End If
            Loop
            fnum.Close()

        End If

        If toCount = 0 Then
            frmMDIForm.ssLabel1.Text = "該当するデータが存在しません"
        Else
            DataGridView1.Sort(DataGridView1.Columns(0), System.ComponentModel.ListSortDirection.Ascending)

            Call ZandakaCompSub()

            ToolTip1.SetToolTip(DataGridView1, "クリックすると変更・削除するデータを選択することができます")

            frmMDIForm.ssLabel1.Text = "検索結果：" & toCount & "件"

        End If

        DataGridView1.ClearSelection()
        If DataGridView1.RowCount > 0 Then
            ' Shows the last row, which after the ascending sort holds the latest date.
            DataGridView1.FirstDisplayedScrollingRowIndex = DataGridView1.RowCount - 1
        End If

        DataGridView1.Enabled = True
        Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Loads the clicked row into the input controls and enters edit mode. rowSave keeps the row
    ''' index for enterBtn_Click and deleteBtn_Click, and the grid and year combo are disabled so
    ''' the selection cannot change until enter, cancel or delete finishes. Header clicks (row -1)
    ''' and rows with an empty date change nothing.
    ''' </summary>
    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick

        If e.RowIndex <> -1 Then
            If DataGridView1(0, e.RowIndex).Value <> "" Then

                rowSave = e.RowIndex

                DateTimePicker1.Value = DataGridView1(0, e.RowIndex).Value
                ComboBox1.Text = DataGridView1(1, e.RowIndex).Value
                ' Column 2 shows the category name, but its Tag keeps the stored code, which is
                ' carried over to ComboBox2.Tag.
                ComboBox2.Text = KamokuNGetFunction(DataGridView1(2, e.RowIndex).Tag)
                ComboBox2.Tag = DataGridView1(2, e.RowIndex).Tag
                ' Grid amounts are comma-formatted text; commas are stripped so the digit-only
                ' boxes accept them, e.g. "12,000" becomes "12000".
                TextBox1.Text = Replace(DataGridView1(3, e.RowIndex).Value, ",", "")
                TextBox2.Text = Replace(DataGridView1(4, e.RowIndex).Value, ",", "")
                ComboBox3.Text = DataGridView1(6, e.RowIndex).Value
                ComboBox4.Text = DataGridView1(7, e.RowIndex).Value
                ComboBox5.Text = DataGridView1(8, e.RowIndex).Value

                Call NendoComboEnabledSub(False)
                deleteBtn.Enabled = True

                Call WinChangeEnabledSub(False)

            End If
        End If

        enterBtn.Focus()

    End Sub

    ''' <summary>
    ''' Each drop-down is filled from its table when opened, so entries added since the last opening
    ''' appear.
    ''' </summary>
    Private Sub ComboBox1_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.DropDown
        Call ComboBoxSetSub(ComboBox1, ABTekiyoHt)
    End Sub

    Private Sub ComboBox3_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox3.DropDown
        Call ComboBoxSetSub(ComboBox3, ABTantoHt)
    End Sub

    Private Sub ComboBox4_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox4.DropDown
        Call ComboBoxSetSub(ComboBox4, ABShopHt)
    End Sub

    Private Sub ComboBox5_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox5.DropDown
        Call ComboBoxSetSub(ComboBox5, ABDetailHt)
    End Sub

    Private Sub ComboBox1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.GotFocus
        aCompleteSetSub(ComboBox1, ABTekiyoHt)
    End Sub

    Private Sub ComboBox3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox3.GotFocus
        aCompleteSetSub(ComboBox3, ABTantoHt)
    End Sub

    Private Sub ComboBox4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox4.GotFocus
        aCompleteSetSub(ComboBox4, ABShopHt)
    End Sub

    Private Sub ComboBox5_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox5.GotFocus
        aCompleteSetSub(ComboBox5, ABDetailHt)
    End Sub

    Private Sub DateTimePicker1_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker1.CloseUp
        ComboBox1.Focus()
    End Sub

    ''' <summary>
    ''' After a category is chosen, focus jumps to the amount box it uses: TextBox2 (expense) when
    ''' KubunGetFunction returns "2", otherwise TextBox1 (income). Clearing the combo moves nothing.
    ''' </summary>
    Private Sub ComboBox2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox2.TextChanged
        If ComboBox2.Text <> "" Then
            If KubunGetFunction(ComboBox2.Text) = "2" Then
                TextBox2.Focus()
            Else
                TextBox1.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' KeyPress already blocks non-digits, so this catches pasted text: text that is not numeric or
    ''' holds any character other than a digit or comma, e.g. "1,2a", is cleared with a beep. Valid
    ''' text is echoed in Label1 through the format "\\#,0", which adds a leading backslash and
    ''' digit grouping, so 12000 shows as \12,000.
    ''' </summary>
    Private Sub TextBox1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        If TextBox1.Text = "" Then
            Label1.Text = ""
        ElseIf Not IsNumeric(TextBox1.Text) OrElse TextBox1.Text Like "*[!0-9,]*" Then
            Beep()                      '貼り付けられた数字（桁区切りのカンマ可）以外の文字はキー入力と同じく受け付けない
            TextBox1.Text = ""
        Else
            Label1.Text = CDbl(TextBox1.Text).ToString("\\#,0")
        End If
    End Sub

    ''' <summary>
    ''' Same rules as TextBox1_ValueChanged, applied to the expense box and Label2.
    ''' </summary>
    Private Sub TextBox2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged
        If TextBox2.Text = "" Then
            Label2.Text = ""
        ElseIf Not IsNumeric(TextBox2.Text) OrElse TextBox2.Text Like "*[!0-9,]*" Then
            Beep()                      '貼り付けられた数字（桁区切りのカンマ可）以外の文字はキー入力と同じく受け付けない
            TextBox2.Text = ""
        Else
            Label2.Text = CDbl(TextBox2.Text).ToString("\\#,0")
        End If
    End Sub

    ''' <summary>
    ''' Only digits 0-9 and backspace pass from the keyboard, so commas arrive in these boxes by
    ''' paste.
    ''' </summary>
    Private Sub TextBox1_2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress, TextBox2.KeyPress

        If e.KeyChar <> vbBack AndAlso (e.KeyChar < "0" Or e.KeyChar > "9") Then
            Beep()
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Saves the input. After checking that the date lies in the chosen year, that the description
    ''' and category are filled, and that at least one amount is given, it either appends a new
    ''' record (rowSave -1) or rewrites the edited row's record. It then re-sorts, recomputes
    ''' balances, feeds the typed values into the autocomplete tables and returns to new-entry mode.
    ''' </summary>
    Private Sub enterBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles enterBtn.Click

        ' The current sort column and direction are captured before the rows change so the grid
        ' can be re-sorted the same way; with no sort yet, date ascending is used.
        Dim sColumn As DataGridViewColumn = IIf(DataGridView1.SortedColumn IsNot Nothing, DataGridView1.SortedColumn, DataGridView1.Columns(0))
        Dim SortOrder As SortOrder = IIf(DataGridView1.SortedColumn IsNot Nothing, DataGridView1.SortOrder, SortOrder.Ascending)
        Dim fpos As Integer

        Dim yyyymmddSt1 As String = sYYYYMMDDCompFunc(ComboBox6.Text)
        Dim yyyymmddEnd1 As String = eYYYYMMDDCompFunc(ComboBox6.Text)
        ' Compares the picker's display text with the range strings as plain strings.
        If (DateTimePicker1.Text.ToString < yyyymmddSt1 Or DateTimePicker1.Text.ToString > yyyymmddEnd1) Then
            MsgBox("年月日が現在の年度ではありません", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "徒然AccountBook.NX")
            DateTimePicker1.Focus()
            Exit Sub
        End If

        If ComboBox1.Text = "" Then
            MsgBox("摘要を入力して下さい", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "徒然AccountBook.NX")
            enterBtn.Focus()
            Exit Sub
        End If

        If ComboBox2.Text = "" Then
            MsgBox("科目を入力して下さい", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "徒然AccountBook.NX")
            enterBtn.Focus()
            Exit Sub
        End If

        If TextBox1.Text = "" And TextBox2.Text = "" Then
            MsgBox("収入と支出のいずれか、あるいは両方を入力して下さい", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "徒然AccountBook.NX")
            TextBox1.Focus()
            Exit Sub
        End If

        If rowSave = -1 Then
            Call ABWriteSub()
            ' The new row goes at the end and its Tag comes from ABNewRecNo after ABWriteSub;
            ' selecting it lets the scroll below find it after sorting.
            fpos = DataGridView1.RowCount
            DataGridView1.Rows.Add(1)
            Call DGVDisplaySub(fpos)
            DataGridView1.Rows(fpos).Tag() = ABNewRecNo
            DataGridView1.Rows(fpos).Selected = True
        Else
            ' Tag 3 with a 100-byte record gives position 201, the 1-based start of that record.
            Call ABUpdateSub((CInt(DataGridView1.Rows(rowSave).Tag) - 1) * Len(ABFileRec) + 1)
            Call DGVDisplaySub(rowSave)
            rowSave = -1
        End If

        If SortOrder = SortOrder.Ascending Then
            DataGridView1.Sort(sColumn, System.ComponentModel.ListSortDirection.Ascending)
        Else
            DataGridView1.Sort(sColumn, System.ComponentModel.ListSortDirection.Descending)
        End If
        Call ZandakaCompSub()
        ' Brings the selected row into view after sorting may have moved it.
        DataGridView1.FirstDisplayedScrollingRowIndex = DataGridView1.SelectedRows(0).Index

        Call ABAutoCompleteSourceAddSub(ABTekiyoHt, ComboBox1)
        Call ABAutoCompleteSourceAddSub(ABTantoHt, ComboBox3)
        Call ABAutoCompleteSourceAddSub(ABShopHt, ComboBox4)
        Call ABAutoCompleteSourceAddSub(ABDetailHt, ComboBox5)

        Call InputAreaInitSub()

        Call NendoComboEnabledSub(True)
        Call WinChangeEnabledSub(True)

        enterBtn.Focus()

    End Sub

    ''' <summary>
    ''' Drops any edit in progress: clears the inputs, resets the date to today, sets rowSave back
    ''' to -1 and re-enables the grid and year combo.
    ''' </summary>
    Private Sub cancelBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cancelBtn.Click
        DateTimePicker1.Value = Today
        Call InputAreaInitSub()
        rowSave = -1
        Call NendoComboEnabledSub(True)
        Call WinChangeEnabledSub(True)
        DataGridView1.ClearSelection()
        enterBtn.Focus()
    End Sub

    ''' <summary>
    ''' CellClick enables deleteBtn after setting rowSave, and InputAreaInitSub disables it again,
    ''' so rowSave here is the row being deleted.
    ''' </summary>
    Private Sub deleteBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles deleteBtn.Click

        If MsgBox("削除してもいいですか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation Or MsgBoxStyle.MsgBoxSetForeground, "徒然AccountBook.NX") = MsgBoxResult.Yes Then

            Call ABDeleteSub((CInt(DataGridView1.Rows(rowSave).Tag) - 1) * Len(ABFileRec) + 1)

            ' Each later row's values and tags are copied one place up, and the now-duplicated
            ' last row is removed. For example, deleting row 1 of 4 copies rows 2 and 3 into 1 and
            ' 2, then removes row 3.
            For fpos1 As Integer = rowSave + 1 To DataGridView1.RowCount - 1
                DataGridView1.Rows(fpos1 - 1).Tag = DataGridView1.Rows(fpos1).Tag
                For col1 As Integer = 0 To DataGridView1.ColumnCount - 1
                    DataGridView1.Item(col1, fpos1 - 1).Value = DataGridView1.Item(col1, fpos1).Value
                    DataGridView1.Item(col1, fpos1 - 1).Tag = DataGridView1.Item(col1, fpos1).Tag
                Next col1
            Next fpos1

            DataGridView1.Rows.RemoveAt(DataGridView1.RowCount - 1)

            Call ZandakaCompSub()

            ' Reuses cancel's reset so rowSave returns to -1 and the grid is enabled again.
            Call cancelBtn.PerformClick()

        End If

    End Sub

    ''' <summary>
    ''' The balance follows the visible order, so any user sort recomputes it.
    ''' </summary>
    Private Sub DataGridView1_Sorted(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.Sorted
        Call ZandakaCompSub()
    End Sub

    ''' <summary>
    ''' Writes the rows with a date to a Shift_JIS CSV file in the temp folder and opens it with the
    ''' program associated with .csv.
    ''' </summary>
    Private Sub textBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles csvBtn.Click

        If MsgBox("このウィンドウの内容を 拡張子「csv」に関連付いたエディタ " & _
                  "に出力します。実行しますか？", MsgBoxStyle.Question Or _
                  MsgBoxStyle.YesNo Or MsgBoxStyle.MsgBoxSetForeground, "徒然AccountBook.NX") = MsgBoxResult.No Then
            Exit Sub
        End If

        Dim txtStrm As System.IO.StreamWriter
        ' GetTempFileName creates an empty file X.tmp and the CSV goes to X.tmp.csv;
        ' ChangeExtension with Nothing strips ".csv" to get X.tmp back for deletion.
        Dim FilePath As String = System.IO.Path.GetTempFileName & ".csv"
        System.IO.File.Delete(System.IO.Path.ChangeExtension(FilePath, Nothing))    'GetTempFileName が作った空ファイル
        txtStrm = New System.IO.StreamWriter(FilePath, False, System.Text.Encoding.GetEncoding("Shift_Jis"))

        txtStrm.WriteLine("""日付"",""摘要"",""科目"",""収入"",""支出"",""残高"",""担当者"",""購入先"",""内訳""")
        For k = 0 To DataGridView1.RowCount - 1
            If DataGridView1(0, k).Value <> "" Then
                Dim lWorks As String = ""
                lWorks = lWorks + convFunction1(DataGridView1(0, k).Value, False)
                lWorks = lWorks + convFunction1(DataGridView1(1, k).Value, False)
                lWorks = lWorks + convFunction1(DataGridView1(2, k).Value, False)
                lWorks = lWorks + convFunction1(DataGridView1(3, k).Value, True)
                lWorks = lWorks + convFunction1(DataGridView1(4, k).Value, True)
                lWorks = lWorks + convFunction1(DataGridView1(5, k).Value, True)
                lWorks = lWorks + convFunction1(DataGridView1(6, k).Value, False)
                lWorks = lWorks + convFunction1(DataGridView1(7, k).Value, False)
                lWorks = lWorks + convFunction1(DataGridView1(8, k).Value, False, True)
                txtStrm.WriteLine(lWorks)
            End If
        Next

        txtStrm.Close()

        System.Diagnostics.Process.Start(FilePath)

    End Sub

    ''' <summary>
    ''' Copies the header and every grid row into a new one-sheet workbook, draws light grey grid
    ''' lines, auto-fits, and saves through ExcelSaveSub. Any exception is passed to
    ''' ExcelExceptionMsgSub.
    ''' </summary>
    Private Sub ExcelBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExcelBtn.Click
        If MsgBox("このウィンドウの内容を Excelで開きます。" _
                    & "実行しますか？", MsgBoxStyle.Question Or _
                    MsgBoxStyle.YesNo Or MsgBoxStyle.MsgBoxSetForeground _
                        , "徒然AccountBook.NX") = MsgBoxResult.No Then
            Exit Sub
        End If

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        Dim Row, i, col As Integer
        Row = DataGridView1.RowCount

        Try

            xlAppl = New Microsoft.Office.Interop.Excel.ApplicationClass
            xlAppl.SheetsInNewWorkbook = 1
            xlBook = xlAppl.Workbooks.Add
            xlSheet = CType(xlBook.Sheets(1), Microsoft.Office.Interop.Excel.Worksheet)

            xlSheet.Name = ComboBox6.Text & "年度 入力画面"

            xlAppl.Visible = True

            ' Row+1 covers the header plus every data row.
            xlAppl.Range(xlAppl.Cells(1, 1), xlAppl.Cells(Row + 1, 9)).Font.Name = "メイリオ"
            xlAppl.Range(xlAppl.Cells(1, 1), xlAppl.Cells(Row + 1, 9)).Font.Size = 9

            For col = 0 To 8
                xlAppl.Cells(1, col + 1).value = DataGridView1.Columns(col).HeaderText
            Next
            xlAppl.Range(xlAppl.Cells(1, 1), xlAppl.Cells(1, 9)).Interior.Color = System.Drawing.ColorTranslator.ToOle(BaseMiddleColor2)
            xlAppl.Range(xlAppl.Cells(1, 1), xlAppl.Cells(1, 9)).HorizontalAlignment = Constants_xlCenter
            For i = 0 To Row - 1
                xlAppl.Cells(i + 2, 1).value = DataGridView1(0, i).Value
                xlAppl.Cells(i + 2, 2).value = DataGridView1(1, i).Value
                xlAppl.Cells(i + 2, 3).value = DataGridView1(2, i).Value
                xlAppl.Cells(i + 2, 4).value = DataGridView1(3, i).Value
                xlAppl.Cells(i + 2, 5).value = DataGridView1(4, i).Value
                xlAppl.Cells(i + 2, 6).value = DataGridView1(5, i).Value
                xlAppl.Cells(i + 2, 7).value = DataGridView1(6, i).Value
                xlAppl.Cells(i + 2, 8).value = DataGridView1(7, i).Value
                xlAppl.Cells(i + 2, 9).value = DataGridView1(8, i).Value
            Next

            ' Top edges for rows 1 to Row+2; the edge of row Row+2 closes the bottom of the last
            ' data row. For example, with 3 data rows, rows 1-5 get top borders.
            For k = 1 To Row + 2
                xlAppl.Range(xlAppl.Cells(k, 1), xlAppl.Cells(k, 9)).Borders(XlBordersIndex_xlEdgeTop).Color = RGB(180, 180, 180)
                xlAppl.Range(xlAppl.Cells(k, 1), xlAppl.Cells(k, 9)).Borders(XlBordersIndex_xlEdgeTop).Weight = XlBorderWeight_xlThin
            Next

            ' Left edges for columns 1 to 10; column 10's left edge forms the right border of
            ' column 9.
            For k = 1 To 10
                xlAppl.Range(xlAppl.Cells(1, k), xlAppl.Cells(Row + 1, k)).Borders(XlBordersIndex_xlEdgeLeft).Color = RGB(180, 180, 180)
                xlAppl.Range(xlAppl.Cells(1, k), xlAppl.Cells(Row + 1, k)).Borders(XlBordersIndex_xlEdgeLeft).Weight = XlBorderWeight_xlThin
            Next

            xlSheet.Columns.AutoFit()
            xlSheet.Rows.AutoFit()

            Call ExcelSaveSub(xlBook)

            xlSheet = Nothing
            xlBook = Nothing
            xlAppl = Nothing

            System.Windows.Forms.Cursor.Current = Cursors.Default

            MsgBox("終了しました", MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground, "徒然AccountBook.NX")

        Catch ex As Exception
            Call ExcelExceptionMsgSub(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Returns the input area to new-entry state, with all fields empty and enabled and delete
    ''' disabled. It does not touch rowSave, so callers reset that themselves.
    ''' </summary>
    Private Sub InputAreaInitSub()

        ComboBox1.Text = ""
        ComboBox2.Text = ""
        ComboBox3.Text = ""
        ComboBox4.Text = ""
        ComboBox5.Text = ""
        TextBox1.Text = ""
        TextBox2.Text = ""
        Label1.Text = ""
        Label2.Text = ""

        DateTimePicker1.Enabled = True
        ComboBox1.Enabled = True
        ComboBox2.Enabled = True
        ComboBox3.Enabled = True
        ComboBox4.Enabled = True
        ComboBox5.Enabled = True
        TextBox1.Enabled = True
        TextBox2.Enabled = True

        ComboBox2.Text = ""

        enterBtn.Enabled = True
        cancelBtn.Enabled = True
        deleteBtn.Enabled = False

    End Sub

    ''' <summary>
    ''' Enabled together so the year and the grid selection cannot change while a row is being
    ''' edited.
    ''' </summary>
    Private Sub NendoComboEnabledSub(ByRef para As Boolean)
        DataGridView1.Enabled = para
        ComboBox6.Enabled = para
    End Sub

    ''' <summary>
    ''' Years run from next year down to 2000, newest first; the saved year dCurNendo is then
    ''' selected as text.
    ''' </summary>
    Private Sub NendoComboInitSub()
        Dim i As Integer

        ComboBox6.Items.Clear()

        For i = Today.Year + 1 To 2000 Step -1
            ComboBox6.Items.Add(CStr(i))
        Next
        ComboBox6.Text = dCurNendo

        Call NendoComboEnabledSub(True)

    End Sub

    ''' <summary>
    ''' Running balance in display order: income (column 3) is added and expense (column 4)
    ''' subtracted. For example, income 1,000 then expense 300 gives 1,000 and 700. Empty cells
    ''' count as zero, and the "#,#" format shows a zero balance as an empty cell.
    ''' </summary>
    Private Sub ZandakaCompSub()

        Dim i As Integer, k As Long

        k = 0
        For i = 0 To DataGridView1.RowCount - 1
            If DataGridView1(3, i).Value <> "" Then
                k = k + CLng(DataGridView1(3, i).Value)
            End If
            If DataGridView1(4, i).Value <> "" Then
                k = k - CLng(DataGridView1(4, i).Value)
            End If
            DataGridView1(5, i).Value = k.ToString("#,#")
        Next

    End Sub

    ''' <summary>
    ''' Copies the current ABFileRec into the given grid row, so a read or write must have filled
    ''' ABFileRec first. With "#,#", a zero amount shows as an empty cell, which CellClick loads as
    ''' an empty box. The balance is cleared for ZandakaCompSub to fill.
    ''' </summary>
    Private Sub DGVDisplaySub(ByVal row As Integer)

        DataGridView1(0, row).Value = ABFileRec.ABYMD
        DataGridView1(1, row).Value = ABFileRec.ABTekiyo.Trim
        DataGridView1(2, row).Value = KamokuNGetFunction(ABFileRec.ABKamoku)
        DataGridView1(2, row).Tag = ABFileRec.ABKamoku
        DataGridView1(3, row).Value = CInt(ABFileRec.ABInput).ToString("#,#")
        DataGridView1(4, row).Value = CInt(ABFileRec.ABOutput).ToString("#,#")
        DataGridView1(5, row).Value = ""
        DataGridView1(6, row).Value = ABFileRec.ABTanto.Trim
        DataGridView1(7, row).Value = ABFileRec.ABShop.Trim
        DataGridView1(8, row).Value = ABFileRec.ABDetail.Trim

    End Sub

    Private Sub ToolTipTextSub()
        ToolTip1.SetToolTip(Me.ComboBox1, "収入、支出の摘要を入力して下さい")
        ToolTip1.SetToolTip(Me.ComboBox2, "科目を選択して下さい")
        ToolTip1.SetToolTip(Me.ComboBox3, "担当者を入力して下さい")
        ToolTip1.SetToolTip(Me.ComboBox4, "購入先を入力して下さい")
        ToolTip1.SetToolTip(Me.ComboBox5, "収入、支出の内訳を入力して下さい")
        ToolTip1.SetToolTip(Me.TextBox1, "収入金額を入力して下さい")
        ToolTip1.SetToolTip(Me.TextBox2, "支出金額を入力して下さい")
        ToolTip1.SetToolTip(Me.deleteBtn, "データを削除します")
        ToolTip1.SetToolTip(Me.cancelBtn, "入力操作をキャンセルします")
        ToolTip1.SetToolTip(Me.enterBtn, "入力します")
        ToolTip1.SetToolTip(Me.ComboBox6, "データを抽出する年度を指定します")
        ToolTip1.SetToolTip(Me.csvBtn, "拡張子「csv」に関連付いたエディタに集計結果を出力します")
        ToolTip1.SetToolTip(Me.ExcelBtn, "集計結果をExcelで開きます")
    End Sub

    ''' <summary>
    ''' On a right-click on a cell, builds the menu from the lines of ABSiOrderFile, one item per
    ''' name with the name in Tag. The menu is shown only if it got at least one item, and the row
    ''' is painted pink while it is open.
    ''' </summary>
    Private Sub DataGridView1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseDown

        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim hti As DataGridView.HitTestInfo = DataGridView1.HitTest(e.X, e.Y)
            If hti.Type = DataGridViewHitTestType.Cell Then

                RowIdx = hti.RowIndex

                ContextMenuStrip1.Items.Clear()

                If System.IO.File.Exists(ABSiOrderFile) = True Then

                    Dim fnum As New System.IO.StreamReader(ABSiOrderFile, System.Text.Encoding.GetEncoding("shift_jis"))

                    Do While fnum.Peek > -1
                        Dim string1 As String = fnum.ReadLine
                        Dim tsi As ToolStripItem = ContextMenuStrip1.Items.Add(string1 & " に追加する")
                        tsi.Tag = string1
                        AddHandler tsi.Click, AddressOf csSimulationAdd_Click
                    Loop
                    fnum.Close()

                    If ContextMenuStrip1.Items.Count > 0 Then

                        For i As Integer = 0 To DataGridView1.ColumnCount - 1
                            DataGridView1.Item(i, RowIdx).Style.BackColor = System.Drawing.Color.Pink
                        Next

                        ContextMenuStrip1.Show(DataGridView1, New Point(e.X, e.Y))

                    End If

                End If

            End If
        End If

    End Sub

    ''' <summary>
    ''' Paints the row white again however the menu closes.
    ''' </summary>
    Private Sub ContextMenuStrip1_Closing(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripDropDownClosingEventArgs) Handles ContextMenuStrip1.Closing

        For i As Integer = 0 To DataGridView1.ColumnCount - 1
            DataGridView1.Item(i, RowIdx).Style.BackColor = System.Drawing.Color.White
        Next

    End Sub

    ''' <summary>
    ''' Appends the right-clicked row to the simulation file named by the item's Tag as one
    ''' tab-separated line: description, income, expense, the fixed value "1", then detail. Existing
    ''' lines are read and written back with the new line last; a missing file is created.
    ''' </summary>
    Private Sub csSimulationAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim dt() As String = Nothing

        Dim sim_name As String = CType(sender, ToolStripItem).Tag

        Dim w_index As Integer = -1
        Dim w_FilePath As String = ABSimulationFolder & sim_name & ".abd"

        If System.IO.File.Exists(w_FilePath) = True Then

            dt = IO.File.ReadAllLines(w_FilePath, System.Text.Encoding.GetEncoding("shift_jis"))
            w_index = dt.GetUpperBound(0)

        End If

        ' With no file, w_index is still -1, so the new line lands at index 0 of a one-element
        ' array made by ReDim Preserve.
        w_index = w_index + 1

        ReDim Preserve dt(w_index)

        dt(w_index) = DataGridView1(1, RowIdx).Value
        dt(w_index) = dt(w_index) & Chr(9) & DataGridView1(3, RowIdx).Value
        dt(w_index) = dt(w_index) & Chr(9) & DataGridView1(4, RowIdx).Value
        dt(w_index) = dt(w_index) & Chr(9) & "1"
        dt(w_index) = dt(w_index) & Chr(9) & DataGridView1(8, RowIdx).Value

        If System.IO.File.Exists(w_FilePath) = True Then
            ' Setting Normal first clears attributes such as read-only so the StreamWriter can
            ' overwrite the file; Archive is then set on its own.
            System.IO.File.SetAttributes(w_FilePath, IO.FileAttributes.Normal)
            System.IO.File.SetAttributes(w_FilePath, IO.FileAttributes.Archive)
        End If
        Dim fnum As New System.IO.StreamWriter(w_FilePath, False, System.Text.Encoding.GetEncoding("shift_jis"))

        For i As Integer = 0 To w_index
            fnum.WriteLine(dt(i))
        Next

        fnum.Close()

        MsgBox(sim_name & "に追加しました", MsgBoxStyle.Information, "徒然AccountBook.NX")

    End Sub

End Class
