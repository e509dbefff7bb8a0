Imports System.IO
Imports System.Reflection
Imports System.Text

''' <summary>Forecast sheets (frmSimulation), opened and driven through the program's own forms.</summary>
Public Class SimulationTests


    ''' <summary>Writes a sheet file as the screen does: summary, income, expense, mark 0/1, detail.</summary>
    Private Shared Sub WriteSheet(name As String, ParamArray lines() As String)
        ' CreateDirectory does nothing when the folder already exists, so several sheets can be
        ' written in turn. A call with no lines leaves an empty sheet file.
        Directory.CreateDirectory(ABSimulationFolder)
        File.WriteAllLines(ABSimulationFolder & name & ".abd", lines, ShiftJis)
    End Sub

    Private Shared Function Sheet(name As String) As String()
        ' Returns one string per saved row, read with the same ShiftJis encoding that WriteSheet
        ' uses.
        Return File.ReadAllLines(ABSimulationFolder & name & ".abd", ShiftJis)
    End Function

    ''' <summary>Opens book 1 from the top window and the forecast screen, last left on the given sheet, from the main window.</summary>
    Private Shared Function OpenScreen(Optional current As String = "") As frmSimulation
        ' CurItemName is stored before the screen opens, since the screen reads it to choose the
        ' sheet to show first.
        SaveSetting("PriveRex.NX", "Simulation", "CurItemName", current)
        ' View 5 opens the forecast screen, reached through book 1 in the same way as the items
        ' screen.
        ItemsTests.OpenScreen(5)
        Return Forms.frmSimulation
    End Function

    ''' <summary>Types text into a grid cell as the user does: the cell is entered, edited and left.</summary>
    Private Shared Sub TypeCell(f As frmSimulation, col As Integer, row As Integer, text As String)
        ' CurrentCell is set first so that BeginEdit opens the editor on that cell. EndEdit
        ' commits the text, which the tests then find already saved in the sheet file.
        f.DataGridView1.CurrentCell = f.DataGridView1(col, row)
        f.DataGridView1.BeginEdit(True)
        f.DataGridView1.EditingControl.Text = text
        f.DataGridView1.EndEdit()
        Pump(50)
    End Sub

    ''' <summary>Right-clicks a grid row, which opens the row menu.</summary>
    Private Shared Sub RightClickRow(f As frmSimulation, row As Integer)
        ' The click lands 5 pixels inside column 0's display rectangle, so the grid's hit test
        ' finds that row. The row must be on screen for the rectangle to be non-empty.
        Dim r As Rectangle = f.DataGridView1.GetCellDisplayRectangle(0, row, False)
        ' This is a single right-button press with no wheel movement, raised on the protected
        ' OnMouseDown.
        Raise(f.DataGridView1, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, r.X + 5, r.Y + 5, 0))
        Pump(50)
    End Sub

    ''' <summary>Leaves the cell being edited, as a click elsewhere does.</summary>
    Private Shared Sub LeaveCell(f As frmSimulation)
        ' The row menu leaves a summary cell in edit mode. Ending that edit lets the balance
        ' column update before the checks read it.
        f.DataGridView1.EndEdit()
        Pump(50)
    End Sub

    Private Shared Function Row(ParamArray fields() As String) As String
        ' Builds a sheet file line: summary, income, expense, mark 0 or 1, and detail, joined by
        ' tabs.
        Return String.Join(vbTab, fields)
    End Function

    Private Shared Function Cells(f As frmSimulation, row As Integer) As String
        ' Joins the first six grid columns: summary, income, expense, balance, mark and detail. A
        ' blank row reads as five bars.
        Return String.Join("|", Enumerable.Range(0, 6).Select(Function(c) CStr(f.DataGridView1(c, row).Value)))
    End Function

    Private Shared Sub ClickNode(f As frmSimulation, node As TreeNode, button As MouseButtons)
        ' The node itself is handed to the handler, so the click position is given as 0,0.
        Raise(f.TreeView1, "OnNodeMouseClick", New TreeNodeMouseClickEventArgs(node, button, 1, 0, 0))
        Pump(50)
    End Sub

    ''' <summary>Types a name into the tree's label edit box and confirms it, as Enter does.</summary>
    Private Shared Sub TypeLabel(f As frmSimulation, node As TreeNode, text As String)
        ' The label editor is the visible TextBox among the tree's child controls. Single throws
        ' unless exactly one is visible, that is, unless a label edit is under way.
        f.TreeView1.Controls.OfType(Of TextBox)().Single(Function(t) t.Visible).Text = text
        ' EndEdit(False) confirms the new text instead of cancelling it, so the screen's name
        ' checks run.
        node.EndEdit(False)
        Pump(50)
    End Sub

    ''' <summary>
    ''' Drags a sheet over a target and drops it there: the drag events are raised from within Mono's
    ''' drag loop, which a release of the mouse button then ends.
    ''' </summary>
    Private Shared Function DragNode(f As frmSimulation, node As TreeNode, target As TreeNode) As DragDropEffects
        ' effect is set inside the posted lambda and read only after the drag. It stays None when
        ' DragOver refuses the drop.
        Dim effect As DragDropEffects
        ' BeginInvoke queues the lambda, so it runs only after OnItemDrag below has started the
        ' drag loop and that loop processes messages.
        f.TreeView1.BeginInvoke(Sub()
                                    Dim r As Rectangle = target.Bounds
                                    ' The drop point is 5 pixels in from the target node's left
                                    ' edge and halfway down it, in screen coordinates as
                                    ' DragEventArgs expects.
                                    Dim p As Point = f.TreeView1.PointToScreen(New Point(r.X + 5, r.Y + r.Height \ 2))
                                    ' The key state is 0, Move is the one allowed effect, and the
                                    ' effect starts as None. OnDragOver must set Effect for the
                                    ' drop to go ahead.
                                    Dim args As New DragEventArgs(New DataObject(node), 0, p.X, p.Y, DragDropEffects.Move, DragDropEffects.None)
                                    Raise(f.TreeView1, "OnDragOver", args)
                                    effect = args.Effect
                                    ' Drop is raised only when DragOver accepted, as in a real
                                    ' drag.
                                    If effect <> DragDropEffects.None Then Raise(f.TreeView1, "OnDragDrop", args)
                                    Dim ui As Assembly = GetType(Form).Assembly
                                    Dim msg As Type = ui.GetType("System.Windows.Forms.Msg")
                                    ' Posts the button release the summary mentions (0x202)
                                    ' through XplatUI's non-public PostMessage, found by
                                    ' reflection with its Msg parameter type. This ends the drag
                                    ' loop, so OnItemDrag returns.
                                    ui.GetType("System.Windows.Forms.XplatUI").GetMethod("PostMessage", BindingFlags.NonPublic Or BindingFlags.Static, Nothing, {GetType(IntPtr), msg, GetType(IntPtr), GetType(IntPtr)}, Nothing).Invoke(Nothing, {f.TreeView1.Handle, [Enum].ToObject(msg, &H202), IntPtr.Zero, IntPtr.Zero})
                                End Sub)
        ' Starts the drag. The queued lambda runs inside the loop that this call enters.
        Raise(f.TreeView1, "OnItemDrag", New ItemDragEventArgs(MouseButtons.Left, node))
        Pump(50)
        Return effect
    End Function

    <Fact>
    Public Sub OpeningShowsTheLastSheetAndSplitterAndKeepsTheLoadedRows()
        RunOnUiThread(Sub()
                          Using d As New Dialogs()
                              NewBook()
                              ' House has two rows, and Rent's mark is 1. Car is written with no
                              ' rows.
                              WriteSheet("House", Row("Salary", "300000", "", "0", ""), Row("Rent", "", "350000", "1", "monthly"))
                              WriteSheet("Car")
                              Dim f As frmSimulation = OpenScreen("House")
                              Assert.Equal("House", f.TreeView1.SelectedNode.Text)
                              ' The balance is a running total. Salary's 300000 of income gives
                              ' 300,000, and Rent's 350000 of expense gives 300,000 − 350,000 =
                              ' −50,000. The income and expense cells keep their digits without
                              ' separators.
                              Assert.Equal("Salary|300000||300,000||", Cells(f, 0))
                              Assert.Equal("Rent||350000|-50,000|●|monthly", Cells(f, 1))
                              ' The negative balance is shown in red, and mark 1 is shown as ●.
                              Assert.Equal(Color.Red, f.DataGridView1(3, 1).Style.ForeColor)
                              TypeCell(f, 5, 0, "base")
                              Assert.Equal("Salary|300000||300,000||base", Cells(f, 0))
                              ' The typed detail is saved to the sheet file at once, with no
                              ' explicit save.
                              Assert.Equal(Row("Salary", "300000", "", "0", "base"), Sheet("House")(0))
                              ClickNode(f, f.TreeView1.Nodes(0).Nodes("Car"), MouseButtons.Left)
                              ' An empty sheet still shows nine rows to type into.
                              Assert.Equal(9, f.DataGridView1.RowCount)
                              ' The splitter position and the selected sheet survive closing the
                              ' screen, by opening view 1, and reopening it with view 5.
                              f.SplitContainer1.SplitterDistance = 250
                              Forms.frmMDIForm.ViewOpenSub(1)
                              Forms.frmMDIForm.ViewOpenSub(5)
                              Pump()
                              ' f is read again because the screen was closed and opened anew.
                              f = Forms.frmSimulation
                              Assert.Equal("Car", f.TreeView1.SelectedNode.Text)
                              Assert.Equal(250, f.SplitContainer1.SplitterDistance)
                          End Using
                      End Sub)
    End Sub

    <Fact>
    Public Sub RowMenuCopiesPastesCutsInsertsDeletesAddsAndMarks()
        RunOnUiThread(Sub()
                          Using d As New Dialogs()
                              NewBook()
                              WriteSheet("House", Row("Salary", "300000", "", "0", ""), Row("Rent", "", "350000", "0", "monthly"))
                              Dim f As frmSimulation = OpenScreen("House")
                              ' Paste stays disabled with an empty clipboard, with plain text on
                              ' the clipboard, and on the occupied row 0 after a row copy. It is
                              ' enabled on the empty row 3 once a row has been copied.
                              Clipboard.Clear()
                              RightClickRow(f, 3)
                              Assert.False(f.csRowPaste.Enabled)
                              f.csCancel1.PerformClick()
                              Clipboard.SetText("Rent")
                              RightClickRow(f, 3)
                              Assert.False(f.csRowPaste.Enabled)
                              f.csCancel1.PerformClick()
                              RightClickRow(f, 1)
                              f.csRowCopy.PerformClick()
                              RightClickRow(f, 0)
                              Assert.False(f.csRowPaste.Enabled)
                              f.csCancel1.PerformClick()
                              RightClickRow(f, 3)
                              f.csRowPaste.PerformClick()
                              LeaveCell(f)
                              ' Rent pasted into row 3 gives 300,000 − 350,000 − 350,000 =
                              ' −400,000.
                              Assert.Equal("Rent||350000|-400,000||monthly", Cells(f, 3))
                              RightClickRow(f, 3)
                              ' csKakutei sets the mark on the row, shown as ●.
                              f.csKakutei.PerformClick()
                              Assert.Equal("Rent||350000|-400,000|●|monthly", Cells(f, 3))
                              RightClickRow(f, 1)
                              ' Cut blanks row 1 without removing it. Row 3's balance rises to
                              ' 300,000 − 350,000 = −50,000.
                              f.csRowCut.PerformClick()
                              LeaveCell(f)
                              Assert.Equal("|||||", Cells(f, 1))
                              Assert.Equal("-50,000", Cells(f, 3).Split("|"c)(3))
                              RightClickRow(f, 0)
                              ' Insert at row 0 pushes Salary down to row 1, and the delete below
                              ' pulls it back to row 0.
                              f.csRowInsert.PerformClick()
                              LeaveCell(f)
                              Assert.Equal("Salary|300000||300,000||", Cells(f, 1))
                              RightClickRow(f, 0)
                              f.csRowDelete.PerformClick()
                              LeaveCell(f)
                              Assert.Equal("Salary|300000||300,000||", Cells(f, 0))
                              RightClickRow(f, 0)
                              f.csRowAdd.PerformClick()
                              Assert.Equal(21, f.DataGridView1.RowCount)
                              ' The saved file holds the rows down to the last filled one. Blank
                              ' rows become empty fields with mark 0, and the marked Rent row is
                              ' saved with 1.
                              Assert.Equal({Row("Salary", "300000", "", "0", ""), Row("", "", "", "0", ""), Row("", "", "", "0", ""), Row("Rent", "", "350000", "1", "monthly")}, Sheet("House"))
                          End Using
                      End Sub)
    End Sub

    <Fact>
    Public Sub CsvExportWritesTheRowsDownToTheLastSummaryAndTheExitAfterItKeepsTheSheets()
        RunOnUiThread(Sub()
                          Using d As New Dialogs()
                              NewBook()
                              WriteSheet("House", Row("Salary", "300000", "", "0", ""), Row("", "", "", "0", ""), Row("Rent", "", "350000", "1", "monthly"))
                              Dim f As frmSimulation = OpenScreen("House")
                              ' The temp CSV files that already exist are recorded, so the
                              ' exported file can be found by difference.
                              Dim before As New HashSet(Of String)(Directory.GetFiles(Path.GetTempPath(), "*.csv"))
                              ' Answering No to the confirmation writes no CSV.
                              d.Answer("No")
                              f.CsvBtn.PerformClick()
                              Assert.Empty(Directory.GetFiles(Path.GetTempPath(), "*.csv").Where(Function(p) Not before.Contains(p)))
                              d.Answer("Yes")
                              ' Debian's Mono cannot hand the file on; the file is written before that call.
                              Assert.Throws(Of ComponentModel.Win32Exception)(Sub() f.CsvBtn.PerformClick())
                              Dim csv As String = Directory.GetFiles(Path.GetTempPath(), "*.csv").Single(Function(p) Not before.Contains(p))
                              ' Every field is quoted and the numbers have no separators. The
                              ' empty middle row is kept as empty fields, and the mark is ● or
                              ' empty.
                              Assert.Equal({"""収支科目"",""収入"",""支出"",""残高"",""確定"",""内訳""",
                                            """Salary"",""300000"","""",""300000"","""",""""",
                                            """"","""","""","""","""",""""",
                                            """Rent"","""",""350000"",""-50000"",""●"",""monthly"""}, File.ReadAllLines(csv, ShiftJis))
                              ' Under Mono that failure ends the program through Application.Exit, which
                              ' raises the screen's FormClosing a second time after it has closed.
                              Application.Exit()
                              Pump()
                              ' After the second FormClosing, the sheet still has its three lines
                              ' and the order file still lists House.
                              Assert.Equal(3, Sheet("House").Length)
                              Assert.Equal({"House"}, File.ReadAllLines(ABSiOrderFile, ShiftJis))
                          End Using
                      End Sub)
    End Sub

    <Fact>
    Public Sub UndoAndRedoStepThroughChangesOneByOneAndSheetSwitchesAndAddsResetThem()
        RunOnUiThread(Sub()
                          Using d As New Dialogs()
                              NewBook()
                              WriteSheet("House", Row("Salary", "300000", "", "0", ""), Row("Rent", "", "350000", "0", ""))
                              WriteSheet("Car", Row("Tax", "", "40000", "0", ""))
                              Dim f As frmSimulation = OpenScreen("House")
                              RightClickRow(f, 1)
                              ' Four changes follow: the mark, the typed income of 5000, the cut
                              ' and the paste. They are the four redos counted later.
                              f.csKakutei.PerformClick()
                              TypeCell(f, 1, 1, "5000")
                              RightClickRow(f, 0)
                              f.csRowCut.PerformClick()
                              Assert.Equal(Row("", "", "", "0", ""), Sheet("House")(0))
                              RightClickRow(f, 0)
                              f.csRowPaste.PerformClick()
                              Assert.Equal(Row("Salary", "300000", "", "0", ""), Sheet("House")(0))
                              ' Each row menu is opened on a summary cell, which Mono puts in edit mode; a click elsewhere then ends that edit.
                              RightClickRow(f, 3)
                              ' The first undo reverses the paste, so row 0 is blank again.
                              f.csUndo.PerformClick()
                              LeaveCell(f)
                              Assert.Equal("|||||", Cells(f, 0))
                              RightClickRow(f, 3)
                              ' The second undo reverses the cut, bringing Salary back while Rent
                              ' keeps its income and mark.
                              f.csUndo.PerformClick()
                              Assert.Equal("Salary|300000||300,000||", Cells(f, 0))
                              Assert.Equal("Rent|5000|350000|-45,000|●|", Cells(f, 1))
                              Dim undos As Integer = 0, redos As Integer = 0
                              ' Undoes until the menu shows undo disabled. The menu is opened each
                              ' time because its state is read on opening. This counts the two
                              ' remaining changes and leaves Rent as it was loaded.
                              Do
                                  RightClickRow(f, 3)
                                  If Not f.csUndo.Enabled Then Exit Do
                                  f.csUndo.PerformClick()
                                  undos += 1
                              Loop
                              Assert.Equal("Rent||350000|-50,000||", Cells(f, 1))
                              ' Redo is clicked while enabled, and the menu is reopened after each
                              ' click to refresh that state. All four changes come back.
                              Do While f.csRedo.Enabled
                                  f.csRedo.PerformClick()
                                  redos += 1
                                  RightClickRow(f, 3)
                              Loop
                              ' Two undos in the loop plus the two before it make four changes,
                              ' and all four are redone.
                              Assert.Equal({2, 4}, {undos, redos})
                              Assert.Equal("Salary|300000||300,000||", Cells(f, 0))
                              Assert.Equal("Rent|5000|350000|-45,000|●|", Cells(f, 1))
                              ' Switching to Car clears the history, so neither undo nor redo is
                              ' enabled there.
                              ClickNode(f, f.TreeView1.Nodes(0).Nodes("Car"), MouseButtons.Left)
                              Assert.Equal("Tax||40000|-40,000||", Cells(f, 0))
                              RightClickRow(f, 0)
                              Assert.False(f.csUndo.Enabled)
                              Assert.False(f.csRedo.Enabled)
                              f.ContextMenuStrip1.Close()
                              TypeCell(f, 1, 0, "100")
                              ' Adding a sheet from the tree also clears the history. Car's typed
                              ' 100 has already been saved to its file.
                              ClickNode(f, f.TreeView1.Nodes(0), MouseButtons.Right)
                              f.csTbAdd1.PerformClick()
                              TypeLabel(f, f.TreeView1.Nodes(0).Nodes(2), "New")
                              RightClickRow(f, 0)
                              Assert.False(f.csUndo.Enabled)
                              Assert.Equal({Row("Tax", "100", "40000", "0", "")}, Sheet("Car"))
                              ' Deleting a sheet and dragging one load another sheet, which resets the history too.
                              Dim root As TreeNode = f.TreeView1.Nodes(0)
                              f.ContextMenuStrip1.Close()
                              ClickNode(f, root.Nodes("Car"), MouseButtons.Left)
                              TypeCell(f, 1, 0, "200")
                              ' Yes answers the delete confirmation for the sheet New.
                              d.Answer("Yes")
                              ClickNode(f, root.Nodes("New"), MouseButtons.Right)
                              f.csTbDelete.PerformClick()
                              RightClickRow(f, 0)
                              Assert.False(f.csUndo.Enabled)
                              f.ContextMenuStrip1.Close()
                              ClickNode(f, root.Nodes("Car"), MouseButtons.Left)
                              TypeCell(f, 1, 0, "300")
                              ' Dropping House onto Car reloads a sheet as well, and again leaves
                              ' undo disabled.
                              DragNode(f, root.Nodes("House"), root.Nodes("Car"))
                              RightClickRow(f, 0)
                              Assert.False(f.csUndo.Enabled)
                          End Using
                      End Sub)
    End Sub

    <Fact>
    Public Sub ExcelExportSavesTheHeaderAndEachRowAsShown()
        RunOnUiThread(Sub()
                          Using d As New Dialogs()
                              NewBook()
                              WriteSheet("House", Row("Salary", "300000", "", "0", ""), Row("Rent", "", "1350000", "1", "monthly"))
                              Dim f As frmSimulation = OpenScreen("House")
                              RightClickRow(f, 1)
                              f.csRowInsert.PerformClick()
                              ' The export goes to this fixed temp name. Deleting it first lets
                              ' the check after No show that nothing was written.
                              Dim xls As String = Path.GetTempPath() & "徒然AccountBook.NX.xls"
                              File.Delete(xls)
                              d.Answer("No")
                              f.ExcelBtn.PerformClick()
                              Assert.False(File.Exists(xls))
                              ' Yes answers the export confirmation, and OK answers the finishing
                              ' message.
                              d.Answer("Yes", "OK")
                              f.ExcelBtn.PerformClick()
                              Assert.Equal("終了しました", d.Messages.Last())
                              ' The tab-separated file has a header and then each row as shown,
                              ' with separators. The balance is 300,000 − 1,350,000 = −1,050,000,
                              ' and the inserted row is all empty.
                              Assert.Equal({Row("摘要", "収入", "支出", "残高", "確定", "内訳"),
                                            Row("Salary", "300,000", "", "300,000", "", ""), Row("", "", "", "", "", ""),
                                            Row("Rent", "", "1,350,000", "-1,050,000", "●", "monthly")}, File.ReadAllLines(xls))
                          End Using
                      End Sub)
    End Sub

    <Fact>
    Public Sub TreeMenuAddsBlankAndCopiedSheetsRenamesWithItsChecksAndDeletes()
        RunOnUiThread(Sub()
                          Using d As New Dialogs()
                              NewBook()
                              WriteSheet("House", Row("Salary", "300000", "", "0", ""))
                              Dim f As frmSimulation = OpenScreen("House")
                              Dim root As TreeNode = f.TreeView1.Nodes(0)
                              ClickNode(f, root, MouseButtons.Right)
                              ' Renaming is disabled on the root node.
                              Assert.False(f.csTbHenko.Enabled)
                              f.csTbAdd1.PerformClick()
                              ' A blank sheet takes the prefix with the first free number, _1.
                              Assert.Equal("新しい予測シート_1", root.Nodes(1).Text)
                              TypeLabel(f, root.Nodes(1), "Plan")
                              Assert.Equal("Plan", f.TreeView1.SelectedNode.Text)
                              Assert.Equal("|||||", Cells(f, 0))
                              TypeCell(f, 0, 0, "Gift")
                              TypeCell(f, 2, 0, "1000")
                              ' The new sheet is saved once its summary and expense are both
                              ' typed.
                              Assert.Equal({Row("Gift", "", "1000", "0", "")}, Sheet("Plan"))
                              ClickNode(f, root, MouseButtons.Right)
                              ' csTbAdd2 copies the current sheet, Plan. Because _1 was renamed,
                              ' the copy takes _1 again.
                              f.csTbAdd2.PerformClick()
                              Dim copy As TreeNode = root.Nodes(2)
                              ' Confirming the offered name keeps it, and the copy holds Plan's
                              ' lines.
                              TypeLabel(f, copy, copy.Text)
                              Assert.Equal(Sheet("Plan"), Sheet("新しい予測シート_1"))
                              ClickNode(f, copy, MouseButtons.Right)
                              f.csTbHenko.PerformClick()
                              ' A blank name, a name with a slash and an existing sheet's name are
                              ' each refused. The edit stays open and the old name stays.
                              For Each refused As String In {"  ", "a/b", "House"}
                                  TypeLabel(f, copy, refused)
                                  Assert.True(copy.IsEditing)
                                  Assert.Equal("新しい予測シート_1", copy.Text)
                              Next
                              ' The rename moves the file: the old file is gone, the new one holds
                              ' the same lines, and House is untouched.
                              TypeLabel(f, copy, "Trip")
                              Assert.Equal(Sheet("Plan"), Sheet("Trip"))
                              Assert.False(File.Exists(ABSimulationFolder & "新しい予測シート_1.abd"))
                              Assert.Equal(Sheet("House"), {Row("Salary", "300000", "", "0", "")})
                              ' No keeps the sheet. The Yes below deletes both the file and the
                              ' node, and the confirmation names the sheet.
                              d.Answer("No")
                              ClickNode(f, copy, MouseButtons.Right)
                              f.csTbDelete.PerformClick()
                              Assert.True(File.Exists(ABSimulationFolder & "Trip.abd"))
                              d.Answer("Yes")
                              ClickNode(f, copy, MouseButtons.Right)
                              f.csTbDelete.PerformClick()
                              Assert.False(File.Exists(ABSimulationFolder & "Trip.abd"))
                              Assert.Equal({"House", "Plan"}, root.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
                              Assert.Equal("Tripを削除してもいいですか？", d.Messages.Last())
                              ' A sheet named with the prefix but no number is no clash for the next name.
                              ClickNode(f, root, MouseButtons.Right)
                              ' _x carries no number, so it does not take a slot, and the next
                              ' blank sheet is again _1.
                              f.csTbAdd1.PerformClick()
                              TypeLabel(f, root.Nodes(2), "新しい予測シート_x")
                              ClickNode(f, root, MouseButtons.Right)
                              f.csTbAdd1.PerformClick()
                              TypeLabel(f, root.Nodes(3), root.Nodes(3).Text)
                              Assert.Equal("新しい予測シート_1", root.Nodes(3).Text)
                          End Using
                      End Sub)
    End Sub

    <Fact>
    Public Sub TreeOrderIsReadWithUnlistedSheetsAfterChangedByDraggingAndSavedOnClose()
        RunOnUiThread(Sub()
                          Using d As New Dialogs()
                              NewBook()
                              For Each name As String In {"A", "B", "C"}
                                  WriteSheet(name)
                              Next
                              ' The order file lists C, the missing sheet Gone, then A. The tree
                              ' shows C and A in that order, skips Gone, and puts the unlisted B
                              ' after them.
                              File.WriteAllLines(ABSiOrderFile, {"C", "Gone", "A"}, ShiftJis)
                              Dim f As frmSimulation = OpenScreen()
                              Dim root As TreeNode = f.TreeView1.Nodes(0)
                              Dim order As Func(Of String()) = Function() root.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray()
                              Assert.Equal({"C", "A", "B"}, order())
                              ' Dropping A onto C above it is refused, and so is dropping onto the
                              ' root.
                              Assert.Equal(DragDropEffects.None, DragNode(f, root.Nodes(1), root.Nodes(0)))
                              Assert.Equal(DragDropEffects.None, DragNode(f, root.Nodes(1), root))
                              ' Dropping C onto A below it is accepted, and C moves to just after
                              ' A.
                              Assert.Equal(DragDropEffects.Move, DragNode(f, root.Nodes(0), root.Nodes(1)))
                              Assert.Equal({"A", "C", "B"}, order())
                              ' Leaving the screen writes the new order to the order file.
                              Forms.frmMDIForm.ViewOpenSub(1)
                              Pump()
                              Assert.Equal({"A", "C", "B"}, File.ReadAllLines(ABSiOrderFile, ShiftJis))
                          End Using
                      End Sub)
    End Sub

    <Fact>
    Public Sub TypingSavesAtOnceAndInvalidRowsBlockTheTreeMenusAndClosing()
        RunOnUiThread(Sub()
                          Using d As New Dialogs()
                              NewBook()
                              WriteSheet("House")
                              Dim f As frmSimulation = OpenScreen("House")
                              f.DataGridView1.CurrentCell = f.DataGridView1(1, 0)
                              f.DataGridView1.BeginEdit(True)
                              ' In the income editor, x, minus and comma are rejected (Handled is
                              ' True), while the digit 7 passes.
                              For Each key As Char In "x-,7"
                                  Dim e As New KeyPressEventArgs(key)
                                  Raise(f.DataGridView1.EditingControl, "OnKeyPress", e)
                                  Assert.Equal(key <> "7"c, e.Handled)
                              Next
                              f.DataGridView1.CancelEdit()
                              TypeCell(f, 0, 0, "Salary")
                              ' A summary with no amount shows this message and turns the cell
                              ' pink. It disables the tree and the main menu and saves nothing.
                              Assert.Equal("収入と支出のいずれか、または両方を入力して下さい", f.Label1.Text)
                              Assert.Equal(Color.Pink, f.DataGridView1(0, 0).Style.BackColor)
                              Assert.False(f.TreeView1.Enabled)
                              Assert.False(Forms.frmMDIForm.MenuStrip1.Enabled)
                              Assert.Empty(Sheet("House"))
                              ' While the row is invalid, opening another view does not replace
                              ' this screen.
                              Forms.frmMDIForm.ViewOpenSub(1)
                              Assert.Same(f, Forms.frmMDIForm.ActiveMdiChild)
                              ' An amount makes the row valid. This re-enables the tree and the
                              ' tool strip and saves the row.
                              TypeCell(f, 1, 0, "1234567")
                              Assert.Equal("Salary|1,234,567||1,234,567||", Cells(f, 0))
                              Assert.True(f.TreeView1.Enabled)
                              Assert.True(Forms.frmMDIForm.ToolStrip1.Enabled)
                              Assert.Equal({Row("Salary", "1234567", "", "0", "")}, Sheet("House"))
                              ' A row with only a detail gets the amount message. With an expense
                              ' but no summary it gets the summary message, and the summary clears
                              ' it.
                              TypeCell(f, 5, 1, "note")
                              Assert.Equal("収入と支出のいずれか、または両方を入力して下さい", f.Label1.Text)
                              TypeCell(f, 2, 1, "2000000")
                              Assert.Equal("収支科目を入力して下さい", f.Label1.Text)
                              TypeCell(f, 0, 1, "Car")
                              Assert.Equal("", f.Label1.Text)
                              ' The balance is 1,234,567 − 2,000,000 = −765,433, shown in red.
                              Assert.Equal("Car||2,000,000|-765,433||note", Cells(f, 1))
                              Assert.Equal(Color.Red, f.DataGridView1(3, 1).Style.ForeColor)
                              Assert.Equal(Row("Car", "", "2000000", "0", "note"), Sheet("House")(1))
                          End Using
                      End Sub)
    End Sub

End Class
