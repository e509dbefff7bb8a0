Imports System.IO
Imports System.Reflection
Imports System.Text

''' <summary>Forecast sheets (frmSimulation), opened and driven through the program's own forms.</summary>
Public Class SimulationTests

    Private Shared ReadOnly SJ As Encoding = Encoding.GetEncoding("shift_jis")

    Private Shared Sub Pump(Optional ms As Integer = 300)
        Dim until As Date = Now.AddMilliseconds(ms)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop While Now < until
    End Sub

    ''' <summary>Writes a sheet file as the screen does: summary, income, expense, mark 0/1, detail.</summary>
    Private Shared Sub WriteSheet(name As String, ParamArray lines() As String)
        Directory.CreateDirectory(ABSimulationFolder)
        File.WriteAllLines(ABSimulationFolder & name & ".abd", lines, SJ)
    End Sub

    Private Shared Function Sheet(name As String) As String()
        Return File.ReadAllLines(ABSimulationFolder & name & ".abd", SJ)
    End Function

    ''' <summary>Opens book 1 from the top window and the forecast screen from the main window.</summary>
    Private Shared Function OpenScreen() As frmSimulation
        Forms.frmTop.Show()
        Forms.frmTop.KaikeiBtn1.PerformClick()
        Pump()
        Forms.frmMDIForm.ViewOpenSub(5)
        Pump()
        Return Forms.frmSimulation
    End Function

    Private Shared Sub Raise(target As Object, method As String, args As EventArgs)
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {args.GetType()}, Nothing).Invoke(target, {args})
    End Sub

    ''' <summary>Types text into a grid cell as the user does: the cell is entered, edited and left.</summary>
    Private Shared Sub TypeCell(f As frmSimulation, col As Integer, row As Integer, text As String)
        f.DataGridView1.CurrentCell = f.DataGridView1(col, row)
        f.DataGridView1.BeginEdit(True)
        f.DataGridView1.EditingControl.Text = text
        f.DataGridView1.EndEdit()
        Pump(50)
    End Sub

    ''' <summary>Right-clicks a grid row, which opens the row menu.</summary>
    Private Shared Sub RightClickRow(f As frmSimulation, row As Integer)
        Dim r As Rectangle = f.DataGridView1.GetCellDisplayRectangle(0, row, False)
        Raise(f.DataGridView1, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, r.X + 5, r.Y + 5, 0))
        Pump(50)
    End Sub

    ''' <summary>Leaves the cell being edited, as a click elsewhere does.</summary>
    Private Shared Sub LeaveCell(f As frmSimulation)
        f.DataGridView1.EndEdit()
        Pump(50)
    End Sub

    Private Shared Function Cells(f As frmSimulation, row As Integer) As String
        Return String.Join("|", Enumerable.Range(0, 6).Select(Function(c) CStr(f.DataGridView1(c, row).Value)))
    End Function

    <Fact>
    Public Sub OpeningKeepsTheCurrentSheetAndItsRows()
        RunOnUiThread(Sub()
                          Using d As New Dialogs()
                              NewBook()
                              WriteSheet("House", "Salary" & vbTab & "300000" & vbTab & "" & vbTab & "0" & vbTab & "", "Rent" & vbTab & "" & vbTab & "350000" & vbTab & "1" & vbTab & "monthly")
                              WriteSheet("Car")
                              SaveSetting("PriveRex.NX", "Simulation", "CurItemName", "House")
                              Dim f As frmSimulation = OpenScreen()
                              Assert.Equal("House", f.TreeView1.SelectedNode.Text)
                              Assert.Equal("Salary|300000||300,000||", Cells(f, 0))
                              Assert.Equal("Rent||350000|-50,000|●|monthly", Cells(f, 1))
                              Assert.Equal(Color.Red, f.DataGridView1(3, 1).Style.ForeColor)
                              TypeCell(f, 5, 0, "base")
                              Assert.Equal("Salary|300000||300,000||base", Cells(f, 0))
                              Assert.Equal("Salary" & vbTab & "300000" & vbTab & "" & vbTab & "0" & vbTab & "base", Sheet("House")(0))
                          End Using
                      End Sub)
    End Sub

    <Fact>
    Public Sub RowMenuCopiesPastesInsertsDeletesAndMarks()
        RunOnUiThread(Sub()
                          Using d As New Dialogs()
                              NewBook()
                              WriteSheet("House", "Salary" & vbTab & "300000" & vbTab & "" & vbTab & "0" & vbTab & "", "Rent" & vbTab & "" & vbTab & "350000" & vbTab & "0" & vbTab & "monthly")
                              SaveSetting("PriveRex.NX", "Simulation", "CurItemName", "House")
                              Dim f As frmSimulation = OpenScreen()
                              RightClickRow(f, 1)
                              f.csRowCopy.PerformClick()
                              RightClickRow(f, 3)
                              Assert.True(f.csRowPaste.Enabled)
                              f.csRowPaste.PerformClick()
                              LeaveCell(f)
                              Assert.Equal("Rent||350000|-400,000||monthly", Cells(f, 3))
                              RightClickRow(f, 1)
                              f.csRowInsert.PerformClick()
                              LeaveCell(f)
                              Assert.Equal("|||||", Cells(f, 1))
                              Assert.Equal("Rent||350000|-50,000||monthly", Cells(f, 2))
                              RightClickRow(f, 0)
                              f.csRowDelete.PerformClick()
                              LeaveCell(f)
                              Assert.Equal("|||||", Cells(f, 0))
                              Assert.Equal("Rent||350000|-350,000||monthly", Cells(f, 1))
                              Console.WriteLine(String.Join(vbLf, Sheet("House")))
                          End Using
                      End Sub)
    End Sub

    <Fact>
    Public Sub CsvExportWritesTheRowsDownToTheLastSummaryAndTheExitAfterItKeepsTheSheets()
        RunOnUiThread(Sub()
                          Using d As New Dialogs()
                              NewBook()
                              WriteSheet("House", "Salary" & vbTab & "300000" & vbTab & "" & vbTab & "0" & vbTab & "", "" & vbTab & "" & vbTab & "" & vbTab & "0" & vbTab & "", "Rent" & vbTab & "" & vbTab & "350000" & vbTab & "1" & vbTab & "monthly")
                              SaveSetting("PriveRex.NX", "Simulation", "CurItemName", "House")
                              Dim f As frmSimulation = OpenScreen()
                              Dim before As New HashSet(Of String)(Directory.GetFiles(Path.GetTempPath(), "*.csv"))
                              d.Answer("No")
                              f.CsvBtn.PerformClick()
                              Assert.Empty(Directory.GetFiles(Path.GetTempPath(), "*.csv").Where(Function(p) Not before.Contains(p)))
                              d.Answer("Yes")
                              ' Debian's Mono cannot hand the file on; the file is written before that call.
                              Assert.Throws(Of ComponentModel.Win32Exception)(Sub() f.CsvBtn.PerformClick())
                              Dim csv As String = Directory.GetFiles(Path.GetTempPath(), "*.csv").Single(Function(p) Not before.Contains(p))
                              Assert.Equal({"""収支科目"",""収入"",""支出"",""残高"",""確定"",""内訳""",
                                            """Salary"",""300000"","""",""300000"","""",""""",
                                            """"","""","""","""","""",""""",
                                            """Rent"","""",""350000"",""-50000"",""●"",""monthly"""}, File.ReadAllLines(csv, SJ))
                              ' Under Mono that failure ends the program through Application.Exit, which
                              ' raises the screen's FormClosing a second time after it has closed.
                              Application.Exit()
                              Pump()
                              Assert.Equal(3, Sheet("House").Length)
                              Assert.Equal({"House"}, File.ReadAllLines(ABSiOrderFile, SJ))
                          End Using
                      End Sub)
    End Sub

    <Fact>
    Public Sub UndoAndRedoStepThroughChangesAndASheetSwitchResetsThem()
        RunOnUiThread(Sub()
                          Using d As New Dialogs()
                              NewBook()
                              WriteSheet("House", "Salary" & vbTab & "300000" & vbTab & "" & vbTab & "0" & vbTab & "", "Rent" & vbTab & "" & vbTab & "350000" & vbTab & "0" & vbTab & "")
                              WriteSheet("Car", "Tax" & vbTab & "" & vbTab & "40000" & vbTab & "0" & vbTab & "")
                              SaveSetting("PriveRex.NX", "Simulation", "CurItemName", "House")
                              Dim f As frmSimulation = OpenScreen()
                              RightClickRow(f, 1)
                              f.csKakutei.PerformClick()
                              TypeCell(f, 1, 1, "5000")
                              RightClickRow(f, 0)
                              f.csRowCut.PerformClick()
                              Assert.Equal(vbTab & vbTab & vbTab & "0" & vbTab, Sheet("House")(0))
                              RightClickRow(f, 3)
                              f.csUndo.PerformClick()
                              Assert.Equal("Salary|300000||300,000||", Cells(f, 0))
                              Assert.Equal("Rent|5000|350000|-45,000|●|", Cells(f, 1))
                              Do
                                  RightClickRow(f, 3)
                                  If Not f.csUndo.Enabled Then Exit Do
                                  f.csUndo.PerformClick()
                              Loop
                              Assert.Equal("Rent||350000|-50,000||", Cells(f, 1))
                              Do While f.csRedo.Enabled
                                  f.csRedo.PerformClick()
                                  RightClickRow(f, 3)
                              Loop
                              Assert.Equal("|||||", Cells(f, 0))
                              Assert.Equal("Rent|5000|350000|-345,000|●|", Cells(f, 1))
                              Raise(f.TreeView1, "OnNodeMouseClick", New TreeNodeMouseClickEventArgs(f.TreeView1.Nodes(0).Nodes("Car"), MouseButtons.Left, 1, 0, 0))
                              Assert.Equal("Tax||40000|-40,000||", Cells(f, 0))
                              RightClickRow(f, 0)
                              Assert.False(f.csUndo.Enabled)
                              Assert.False(f.csRedo.Enabled)
                          End Using
                      End Sub)
    End Sub

    <Fact>
    Public Sub ExcelExportSavesTheHeaderAndEachRowAsShown()
        RunOnUiThread(Sub()
                          Using d As New Dialogs()
                              NewBook()
                              WriteSheet("House", "Salary" & vbTab & "300000" & vbTab & "" & vbTab & "0" & vbTab & "", "Rent" & vbTab & "" & vbTab & "1350000" & vbTab & "1" & vbTab & "monthly")
                              SaveSetting("PriveRex.NX", "Simulation", "CurItemName", "House")
                              Dim f As frmSimulation = OpenScreen()
                              Dim xls As String = Path.GetTempPath() & "徒然AccountBook.NX.xls"
                              File.Delete(xls)
                              d.Answer("No")
                              f.ExcelBtn.PerformClick()
                              Assert.False(File.Exists(xls))
                              d.Answer("Yes", "OK")
                              f.ExcelBtn.PerformClick()
                              Assert.Equal("終了しました", d.Messages.Last())
                              Assert.Equal({"摘要" & vbTab & "収入" & vbTab & "支出" & vbTab & "残高" & vbTab & "確定" & vbTab & "内訳",
                                            "Salary" & vbTab & "300,000" & vbTab & "" & vbTab & "300,000" & vbTab & "" & vbTab & "",
                                            "Rent" & vbTab & "" & vbTab & "1,350,000" & vbTab & "-1,050,000" & vbTab & "●" & vbTab & "monthly"}, File.ReadAllLines(xls))
                          End Using
                      End Sub)
    End Sub

End Class
