Imports System.IO
Imports System.Reflection
Imports System.Text

''' <summary>The account item screen (frmKamokuInput) as the main window opens it.</summary>
Public Class ItemsTests


    ''' <summary>Opens book 1 from the top window, then the screen numbered view in the main window.</summary>
    Friend Shared Sub OpenScreen(view As Integer)
        ' Book 1 is opened through the top window's first book button before the main window is
        ' asked for a view, because the view opens inside the main window that this click brings
        ' up.
        Forms.frmTop.Show()
        Forms.frmTop.KaikeiBtn1.PerformClick()
        Pump()
        Forms.frmMDIForm.ViewOpenSub(view)
        Pump()
    End Sub

    ''' <summary>A click on a grid row, as the mouse gives it.</summary>
    Friend Shared Sub ClickRow(grid As DataGridView, row As Integer)
        ' The grid's protected OnCellClick is raised through Raise with column 0 and the given
        ' row, so the form's own cell-click handling runs as it does for a mouse click. The row
        ' index is the grid's displayed order, not the order in which items were added.
        Raise(grid, "OnCellClick", New DataGridViewCellEventArgs(0, row))
    End Sub

    Friend Shared Function Column(grid As DataGridView, col As Integer) As String()
        ' Reads column col of every row from top to bottom, so the tests compare what the grid
        ' shows, in the order it shows it. With no rows the array is empty.
        Return Enumerable.Range(0, grid.RowCount).Select(Function(i) CStr(grid(col, i).Value)).ToArray()
    End Function

    Friend Shared Sub WriteLines(path As String, ParamArray lines() As String)
        ' Writes the lines in ShiftJis, the encoding the tests also use to read the item file
        ' back. WriteAllLines ends every line, the last one included, with a newline.
        File.WriteAllLines(path, lines, ShiftJis)
    End Sub

    ''' <summary>
    ''' Fills the four input fields and presses the enter button, so every entry check and the grid
    ''' update run as for a user. When unused is left empty, the item is written with mark 0. When
    ''' it is "利用しない", the mark is 1, as the file seeded in the last test shows.
    ''' </summary>
    Private Shared Sub Add(f As frmKamokuInput, code As String, name As String, type As String, Optional unused As String = "")
        f.TextBox1.Text = code
        f.TextBox2.Text = name
        f.ComboBox1.Text = type
        f.ComboBox2.Text = unused
        f.enterBtn.PerformClick()
    End Sub

    <Fact>
    Public Sub ItemsAreAddedUpdatedDeletedAndWrittenWhenTheScreenCloses()
        RunOnUiThread(Sub()
                          NewBook()
                          Using d As New Dialogs()
                              OpenScreen(1)
                              Dim f = Forms.frmKamokuInput
                              ' The enter button must lie below GroupBox1 and wholly inside the
                              ' client area. Its Top has to fall between GroupBox1.Bottom and
                              ' ClientSize.Height minus the button's own height.
                              Assert.InRange(f.enterBtn.Top, f.GroupBox1.Bottom, f.ClientSize.Height - f.enterBtn.Height)
                              ' A new book has no items, so the entry menu starts disabled. The
                              ' first accepted Add enables it together with the budget tool
                              ' button.
                              Assert.False(Forms.frmMDIForm.mnABInput.Enabled)
                              Add(f, "0201", "食費", "支出")
                              Assert.True(Forms.frmMDIForm.mnABInput.Enabled)
                              Assert.True(Forms.frmMDIForm.tsYosanInput.Enabled)
                              Add(f, "0101", "給料", "収入")
                              Add(f, "0202", "住居費", "支出", "利用しない")
                              Add(f, "0001", "雑費", "支出")
                              ' Income first, then by code, as a load lists them; the added item is selected.
                              Assert.Equal({"0101", "0001", "0201", "0202"}, Column(f.DataGridView1, 0))
                              ' 0001 was added last. The income item 0101 sorts ahead of it, so
                              ' 0001 lands at index 1 and is the one selected row.
                              Assert.Equal(1, f.DataGridView1.SelectedRows(0).Index)
                              Assert.Equal(1, f.DataGridView1.SelectedRows.Count)

                              ' Row 2 is 0201. Clicking it loads the item into the fields and
                              ' makes the code read-only, so the enter press below renames 0201
                              ' instead of adding a new item.
                              ClickRow(f.DataGridView1, 2)
                              Assert.True(f.TextBox1.ReadOnly)
                              Assert.Equal("食費", f.TextBox2.Text)
                              f.TextBox2.Text = "食料費"
                              f.enterBtn.PerformClick()

                              ' Row 3 is 0202. The Yes answer is queued before the delete click
                              ' because the delete asks for confirmation.
                              ClickRow(f.DataGridView1, 3)
                              d.Answer("Yes")
                              f.deleteBtn.PerformClick()
                              Assert.Equal({"0101", "0001", "0201"}, Column(f.DataGridView1, 0))
                              Assert.Equal("科目の件数：3件", Forms.frmMDIForm.ssLabel1.Text)
                              ' A delete does not write the item file; it is still absent while
                              ' the screen stays open.
                              Assert.False(File.Exists(ABKamokuPath))

                              ' Leaving for view 2 writes the file. Each item becomes one
                              ' tab-separated line in grid order: code, name, type number (1 for
                              ' the income type, 2 for the expense type) and the unused mark.
                              Forms.frmMDIForm.ViewOpenSub(2)
                              Dim expected = "0101" & vbTab & "給料" & vbTab & "1" & vbTab & "0" & Environment.NewLine &
                                             "0001" & vbTab & "雑費" & vbTab & "2" & vbTab & "0" & Environment.NewLine &
                                             "0201" & vbTab & "食料費" & vbTab & "2" & vbTab & "0" & Environment.NewLine
                              ' The raw bytes are compared, so the ShiftJis encoding and the line
                              ' endings must both match.
                              Assert.Equal(ShiftJis.GetBytes(expected), File.ReadAllBytes(ABKamokuPath))

                              ' Opened again, the items list income first, then by code.
                              Forms.frmMDIForm.ViewOpenSub(1)
                              ' Reading the written file back gives the same income-first order,
                              ' and the type number is shown again as its text.
                              Assert.Equal({"0101", "0001", "0201"}, Column(Forms.frmKamokuInput.DataGridView1, 0))
                              Assert.Equal({"収入", "支出", "支出"}, Column(Forms.frmKamokuInput.DataGridView1, 2))
                          End Using
                      End Sub)
    End Sub

    <Fact>
    Public Sub EachCheckRefusesTheEntryWithItsMessage()
        RunOnUiThread(Sub()
                          NewBook()
                          Using d As New Dialogs()
                              OpenScreen(1)
                              Dim f = Forms.frmKamokuInput
                              Add(f, "0101", "給料", "収入")
                              ' Each of the next six entries is refused with one message and adds
                              ' nothing. They are, in order: an empty code, a code that is not
                              ' four digits, an empty name, an empty type, the name already held
                              ' by 0101, and the code 0101 again.
                              Add(f, "", "賞与", "収入")
                              Add(f, "012", "賞与", "収入")
                              Add(f, "0102", "", "収入")
                              Add(f, "0102", "賞与", "")
                              Add(f, "0102", "給料", "収入")
                              Add(f, "0101", "賞与", "収入")
                              Pump()
                              ' Skip(1) drops the message raised before the refusals, so the
                              ' expected list lines up one-to-one with the six refused Add calls.
                              Assert.Equal({"科目コードを入力して下さい",
                                            "科目コードは４桁の数字で入力して下さい",
                                            "科目名を入力して下さい",
                                            "収入支出区分を入力して下さい",
                                            "同じ科目名が存在します。同じ科目名を登録することはできません",
                                            "既に存在する科目コードです。同じ科目コードを登録することはできません"}, d.Messages.Skip(1).ToArray())
                              Assert.Equal(1, f.DataGridView1.RowCount)

                              ' An update may keep its own name; a delete answered No keeps the item.
                              ClickRow(f.DataGridView1, 0)
                              ' The update keeps 0101's own name, which the duplicate-name check
                              ' has to let through.
                              f.ComboBox2.Text = "利用しない"
                              f.enterBtn.PerformClick()
                              ClickRow(f.DataGridView1, 0)
                              d.Answer("No")
                              f.deleteBtn.PerformClick()
                              Pump()
                              ' Eight messages in all: the six refusals, the one before them that
                              ' Skip(1) dropped, and the delete confirmation that was answered No.
                              Assert.Equal(8, d.Messages.Count)
                              ' The single row is still there after the No, and its unused column
                              ' now shows the updated mark.
                              Assert.Equal({"利用しない"}, Column(f.DataGridView1, 3))
                          End Using
                      End Sub)
    End Sub

    <Fact>
    Public Sub DeletingTheLastItemDisablesEntryAndBudgetsAndRemovesTheFile()
        RunOnUiThread(Sub()
                          NewBook()
                          ' Seeds one income item whose last field is 1. On load this shows as
                          ' "利用しない" in column 3 and already enables the budget menu.
                          WriteLines(ABKamokuPath, "0101" & vbTab & "給料" & vbTab & "1" & vbTab & "1")
                          Using d As New Dialogs()
                              OpenScreen(1)
                              Dim f = Forms.frmKamokuInput
                              Assert.Equal({"給料"}, Column(f.DataGridView1, 1))
                              Assert.Equal({"利用しない"}, Column(f.DataGridView1, 3))
                              Assert.True(Forms.frmMDIForm.mnYosanInput.Enabled)
                              ClickRow(f.DataGridView1, 0)
                              d.Answer("Yes")
                              ' Deleting the only item empties the grid, disables the entry menu
                              ' and the budget tool button, and changes the status text to the
                              ' no-data message.
                              f.deleteBtn.PerformClick()
                              Assert.Equal(0, f.DataGridView1.RowCount)
                              Assert.False(Forms.frmMDIForm.mnABInput.Enabled)
                              Assert.False(Forms.frmMDIForm.tsYosanInput.Enabled)
                              Assert.Equal("科目データは存在しません", Forms.frmMDIForm.ssLabel1.Text)
                              ' The file is checked after Close. With no items left, closing
                              ' leaves no item file behind.
                              f.Close()
                              Assert.False(File.Exists(ABKamokuPath))
                          End Using
                      End Sub)
    End Sub

End Class
