' Runs an editable budget-forecast window: a tree on the left lists forecast sheets, and a grid on
' the right edits the selected one. Each sheet is stored as a tab-separated Shift_JIS file named
' after its tree node, and the tree order is kept in a separate order file. CurItemName links the
' selected node, the loaded grid and the file that DataSaveSub and DataReadSub write and read.
' Before each grid edit the current file is copied into a numbered undo folder, and after it the
' result is copied there too, so UndoCtr can step back and forth. The grid can also be exported to
' CSV or to Excel.
Imports System.IO
Imports System.Text

Imports Microsoft
Imports Microsoft.Office
Imports Microsoft.Office.Interop

Public Class frmSimulation

    ''' <summary>
    ''' Stays False until the Shown handler has restored the splitter, so splitter moves made during
    ''' startup are not written back to the settings.
    ''' </summary>
    Dim LoadSw As Boolean   'フォームロード中フラグ(スプリッタイベント処理用)

    ''' <summary>
    ''' Root of the tree; its Name is set to "" so drag handling can tell it from sheet nodes. It is
    ''' set to Nothing once the form has closed, which marks the form as already closed.
    ''' </summary>
    Dim rn As New TreeNode      'ルートノード
    ''' <summary>
    ''' Name of the sheet whose file backs the grid. It is "" when no sheet is loaded, and then
    ''' DataSaveSub does nothing and edits are not snapshotted for undo.
    ''' </summary>
    Dim CurItemName As String   'データグリッドに表示する予測シート名
    ''' <summary>
    ''' Tells AfterLabelEdit why the label is being edited: 0 for a rename, 1 for a new empty sheet,
    ''' 2 for a new sheet copied from CurItemName.
    ''' </summary>
    Dim AddSw As Integer        'Add処理中フラグ

    ''' <summary>
    ''' orgNode is the dragged sheet node, and SourceControl is the tree only while DoDragDrop runs.
    ''' sNdOld is the node currently painted red as the drop target, so its colour can be reset when
    ''' the pointer moves on.
    ''' </summary>
    Dim orgNode As TreeNode             ' Drag & Drop用
    Dim SourceControl As Object         ' Drag & Drop用
    Dim sNdOld As TreeNode = Nothing    ' Drag & Drop用

    ''' <summary>
    ''' Set by a right-click on a cell and read by every grid context-menu handler and by
    ''' ClipboardCopySub.
    ''' </summary>
    Dim csDgvRowIdx As Integer          'Main処理中のコピー元　行のインデックス
    Dim csDgvColIdx As Integer          'Main処理中のコピー元　列のインデックス

    ''' <summary>
    ''' UndoCtr is the number of the latest applied snapshot folder. UndoMaxCtr is the highest
    ''' folder that still holds a redoable result; the gap between them is the number of available
    ''' redos.
    ''' </summary>
    Dim UndoCtr As Integer      '作業分割用保存フォルダー用カウンター
    Dim UndoMaxCtr As Integer   '作業分割用保存フォルダー用カウンター最大値

    ''' <summary>
    ''' The grid reuses its editing control, so a KeyPress handler is attached at each edit start
    ''' and detached at edit end. The Nothing check in CellEndEdit relies on this field being
    ''' cleared.
    ''' </summary>
    Dim DGVTextBox As DataGridViewTextBoxEditingControl = Nothing   'DataGridView編集中用テキストボックス
    Dim EditCol As Integer = 0, EditRow As Integer = 0    '編集しているセルのカラムインデックスとローインデックス

    ''' <summary>
    ''' True while InputDataCheckSub finds a row error. Closing the form is then refused, and the
    ''' tree and main menus stay disabled.
    ''' </summary>
    Dim ErrFlag As Boolean          '入力エラーフラグ

    ''' <summary>
    ''' Held only for the span of one Excel export, and set back to Nothing at its end.
    ''' </summary>
    Dim xlAppl As Excel.Application
    Dim xlBook As Excel.Workbook
    Dim xlSheet As Excel.Worksheet

    Private Sub frmSimulation_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadSw = False
        Me.BackColor = BaseMiddleColor2         'フォームの背景色
        Me.ControlBox = False                   'フォームのコントロールボタン非表示
        Me.WindowState = FormWindowState.Maximized
        Label1.Text = ""
        DataGridView1.ContextMenuStrip = ContextMenuStrip1
        ' The sheet files live here, so the folder must exist before TreeviewInitSub lists it.
        If Not Directory.Exists(ABSimulationFolder) Then
            Directory.CreateDirectory(ABSimulationFolder)
        End If
        UndoCtr = 0
        UndoMaxCtr = 0
        ' Undo snapshots are not carried over from an earlier session.
        If Directory.Exists(ABSUndoFolder) Then Directory.Delete(ABSUndoFolder, True)
        Call DataGridViewInitSub(DataGridView1)
        DataGridView1.ColumnHeadersDefaultCellStyle.BackColor = BaseLightColor 'ヘッダーの背景色
        Call DataGridViewInitSub2()
    End Sub
    Private Sub frmSimulation_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' The saved distance is read back as a string. The current distance is the default when
        ' nothing has been stored yet.
        SplitContainer1.SplitterDistance = CInt(GetSetting("PriveRex.NX", "Simulation", "SplitterPos", CStr(SplitContainer1.SplitterDistance)))
        Call TreeviewInitSub()
        Dim s As String = GetSetting("PriveRex.NX", "Simulation", "CurItemName", "")
        ' The last shown sheet is looked up by node key. If it no longer exists the lookup yields
        ' Nothing, and DataReadSub then hides the grid as it does for the root.
        TreeView1.SelectedNode = IIf(s = "", rn, rn.Nodes(s))       '既存データーが無ければルートを表示
        Call DataReadSub()
        ' Set only after startup so that later splitter moves are persisted.
        LoadSw = True
    End Sub
    Private Sub frmSimulation_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If rn Is Nothing Then Exit Sub      'already closed: Mono's Application.Exit raises FormClosing again on the emptied form
        If ErrFlag Then
            e.Cancel = True
            Call ShowWarningToolTipSub("入力域にエラーがあるためウィンドウを閉じることはできません")
            Exit Sub
        End If
        ' The grid is written before the tree order, and both are written before rn is cleared,
        ' because both save routines read rn and CurItemName.
        Call DataSaveSub()
        Call strOrderSaveSub()
        rn = Nothing
        If Directory.Exists(ABSUndoFolder) Then Directory.Delete(ABSUndoFolder, True)
    End Sub

    Private Sub SplitContainer1_SplitterMoved(sender As Object, e As SplitterEventArgs) Handles SplitContainer1.SplitterMoved
        ' Saved only after startup has finished; see LoadSw.
        If LoadSw Then SaveSetting("PriveRex.NX", "Simulation", "SplitterPos", CStr(SplitContainer1.SplitterDistance))
    End Sub
    Private Sub DataGridView1_MouseEnter(sender As Object, e As EventArgs) Handles DataGridView1.MouseEnter
        DataGridView1.Focus()               'マウスのある場所へ自動的にフォーカスを移す
    End Sub
    Private Sub ShowWarningToolTipSub(ByVal ToolTipString As String)
        ToolTip1.IsBalloon = True
        ToolTip1.ToolTipIcon = ToolTipIcon.Warning
        ToolTip1.ToolTipTitle = "警告"
        ' The balloon appears 40 pixels below the mouse pointer and disappears after 5000 ms.
        ToolTip1.Show(vbCrLf & ToolTipString & vbCrLf, Me, Me.PointToClient(New Point(Cursor.Position.X, Cursor.Position.Y + 40)), 5000)
        DataGridView1.ClearSelection()
    End Sub
    Private Sub TreeView1_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreeView1.AfterSelect
        SaveSetting("PriveRex.NX", "Simulation", "CurItemName", TreeView1.SelectedNode.Text)
    End Sub
    Private Sub TreeView1_NodeMouseClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseClick
        ' A right-click saves the grid and opens the sheet menu. On the root only the two add
        ' items are enabled; on a sheet only rename and delete are enabled. The sheet is selected
        ' but not reloaded here.
        If e.Button = MouseButtons.Right Then
            Call DataSaveSub()
            If e.Node Is rn Then            'ルートの場合
                csTbAdd1.Enabled = True
                csTbAdd2.Enabled = True
                csTbHenko.Enabled = False
                csTbDelete.Enabled = False
            Else
                TreeView1.SelectedNode = e.Node
                csTbAdd1.Enabled = False
                csTbAdd2.Enabled = False
                csTbHenko.Enabled = True
                csTbDelete.Enabled = True
            End If
            ContextMenuStrip2.Show(TreeView1, New Point(e.X, e.Y))
        Else                                'if e.button=MouseButton.Right 以外
            ' A left-click saves the current sheet before switching. Undo is then reset, because
            ' the snapshots copy over whatever file CurItemName names and would otherwise
            ' overwrite the newly loaded sheet.
            Call DataSaveSub()
            TreeView1.SelectedNode = e.Node
            Call DataReadSub()
            Call UndoResetSub()
        End If
    End Sub
    Private Sub UndoResetSub()
        UndoCtr = 0
        UndoMaxCtr = 0
        If Directory.Exists(ABSUndoFolder) Then Directory.Delete(ABSUndoFolder, True)
    End Sub
    Private Sub csTbAdd1_2_Click(sender As Object, e As EventArgs) Handles csTbAdd1.Click, csTbAdd2.Click        'ContextMenuStrip2
        ' Only the tree node is created here, and the file is handled in AfterLabelEdit. Mode 2
        ' copies the file of the sheet still named by CurItemName. Mode 1 leaves the file to be
        ' created by the next DataSaveSub.
        AddSw = IIf(sender Is csTbAdd1, 1, 2)           'コンテキストメニュー追加なら新規１、現在のコピーなら２
        Dim s As String = SheetNameCreateFunction(rn)               'ルートオブジェクトを入力
        Dim fn As String = ABSimulationFolder & s & ".abd"        '追加するファイル名
        Call DataGridViewInitSub(DataGridView1)
        Call DataGridViewInitSub2()
        Dim n As New TreeNode
        n.ImageIndex = 0
        n.SelectedImageIndex = 1
        n.Text = s
        n.Name = s
        ' The node gets a free default name from SheetNameCreateFunction, and label editing lets
        ' the user replace it at once. AfterLabelEdit completes the add.
        rn.Nodes.Add(n)                   '新規に追加
        rn.Expand()
        TreeView1.LabelEdit = True
        n.BeginEdit()
    End Sub
    Private Sub csTbHenko_Click(sender As Object, e As EventArgs) Handles csTbHenko.Click               'ContextMenuStrip2
        Dim nd As TreeNode = TreeView1.SelectedNode
        ' Saving first ensures the file matches the grid before AfterLabelEdit may move it to a
        ' new name.
        If Not nd.IsEditing Then
            AddSw = 0           '想定外（変更）だが一応クリアー
            Call DataSaveSub()
            TreeView1.LabelEdit = True              'ラベル編集を可能にする
            nd.BeginEdit()
        End If
    End Sub
    Private Sub TreeView1_BeforeLabelEdit(sender As Object, e As NodeLabelEditEventArgs) Handles TreeView1.BeforeLabelEdit
        TreeView1.SelectedNode = Nothing
    End Sub
    Private Sub TreeView1_AfterLabelEdit(sender As Object, e As NodeLabelEditEventArgs) Handles TreeView1.AfterLabelEdit
        Dim OldName As String = e.Node.Text
        ' Label is Nothing when the edit ends without a change. The old name is then kept: a
        ' rename with no change just finishes, while an add keeps the default name and still goes
        ' through the file steps below.
        Dim NewName As String = Trim(IIf(e.Label Is Nothing, OldName, e.Label))
        ' Blank names and names with characters that are not allowed in a file name are rejected,
        ' and editing restarts so the node is never left without a usable file name.
        If NewName.Length = 0 Then      'ラベルが全て空白
            e.CancelEdit = True
            e.Node.BeginEdit()
            Exit Sub
        End If
        Dim invalidChars As Char() = Path.GetInvalidFileNameChars()             '不正文字の確認
        If NewName.IndexOfAny(invalidChars) <> -1 Then  '不正文字チェック
            e.CancelEdit = True
            e.Node.BeginEdit()
            Exit Sub
        End If
        Dim oldFileName As String = ABSimulationFolder & OldName & ".abd"
        Dim newFileName As String = ABSimulationFolder & NewName & ".abd"
        ' A rename that differs only in letter case keeps the same file name. It finishes here
        ' before the exists check below, which would otherwise find the node's own file and reject
        ' it.
        If AddSw = 0 AndAlso OldName.ToLower = NewName.ToLower Then     '変更する場合
            e.Node.EndEdit(False)
            TreeView1.LabelEdit = False
            Exit Sub
        End If
        ' Refusing an existing target prevents a rename or add from overwriting another sheet's
        ' file. For example, renaming A to B while B.abd exists reopens the editor on A.
        If File.Exists(newFileName) Then                '新しいファイルが既に存在する場合
            e.CancelEdit = True
            e.Node.BeginEdit()
            Exit Sub
        End If
        e.Node.EndEdit(False)
        TreeView1.LabelEdit = False                     'ラベル編集を不能にする
        e.Node.Name = NewName
        e.Node.Text = NewName
        ' Mode 1 needs no file step: DataReadSub finds no file and shows an empty grid, and the
        ' next DataSaveSub writes the file.
        Select Case AddSw                               'Add追加中ならAddSw=1
            Case 0                                      'メニューから或いはF2から名称変更
                If File.Exists(oldFileName) Then
                    File.SetAttributes(oldFileName, FileAttributes.Normal)
                    File.Move(oldFileName, newFileName)
                End If
            Case 2                                      'メニューから追加のコピー追加
                Dim strSrcFileName As String = ABSimulationFolder & CurItemName & ".abd"    ' コピー元ファイル
                If File.Exists(strSrcFileName) Then
                    File.Copy(strSrcFileName, newFileName, True)
                End If
        End Select
        ' The node is reselected by its new key, so DataReadSub loads the renamed, copied or empty
        ' sheet and sets CurItemName to it.
        TreeView1.SelectedNode = rn.Nodes(NewName)
        If OldName <> CurItemName Then Call UndoResetSub() 'an added sheet, or another sheet renamed, is loaded
        Call DataReadSub()
    End Sub
    Private Sub csTbDelete_Click(sender As Object, e As EventArgs) Handles csTbDelete.Click         'ContextMenuStrip2
        ' The file is deleted before the node is removed. DataReadSub then loads whatever node the
        ' tree selects next, or hides the grid, and the undo history of the deleted sheet is
        ' dropped.
        If MsgBox(TreeView1.SelectedNode.Name & "を削除してもいいですか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "徒然AccountBook.NX") = MsgBoxResult.Yes Then
            Dim fn As String = ABSimulationFolder & TreeView1.SelectedNode.Name & ".abd"
            If File.Exists(fn) Then
                File.SetAttributes(fn, FileAttributes.Normal)
                File.Delete(fn)
            End If
            TreeView1.SelectedNode.Remove()
            Call DataReadSub()
            Call UndoResetSub()
        End If
    End Sub
    Private Sub TreeView1_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles TreeView1.ItemDrag
        ' Dragging starts only from sheet nodes, never from the root. The dragged sheet is loaded
        ' first so the grid and CurItemName follow it. DoDragDrop blocks until the drop ends,
        ' which is why SourceControl can be cleared right after.
        If e.Item IsNot rn Then
            SourceControl = sender      ' ドラッグ＆ドロップ処理用
            orgNode = e.Item            ' 移動するノードとして保存
            TreeView1.SelectedNode = e.Item
            Call DataReadSub()
            Call UndoResetSub()
            TreeView1.DoDragDrop(e.Item, DragDropEffects.Move)  ' ドラッグ開始
            SourceControl = Nothing     ' 終了後はクリアーする
        End If
    End Sub
    Private Sub TreeView1_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeView1.DragOver
        If SourceControl Is sender Then
            If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", False) Then
                Dim tv As TreeView = CType(sender, TreeView)
                Dim pt As Point = tv.PointToClient(New Point(e.X, e.Y))
                Dim sNd As TreeNode = tv.GetNodeAt(pt)
                ' Only one node is painted red at a time: the previous target is reset to black
                ' whenever the pointer leaves it.
                If sNdOld IsNot Nothing _
                AndAlso sNd IsNot sNdOld Then
                    sNdOld.ForeColor = Color.Black
                    sNdOld = Nothing
                End If
                ' Drops are refused on empty space, on the root (Name ""), and on the node just
                ' above the dragged one, because inserting after that node would leave the order
                ' unchanged. For example, dragging index 3 onto index 2 is refused, while dropping
                ' onto index 0 moves it to index 1.
                If sNd Is Nothing _
                OrElse sNd.Name = "" _
                OrElse sNd.Index = orgNode.Index - 1 Then
                    e.Effect = DragDropEffects.None
                Else
                    sNd.ForeColor = Color.Red
                    sNdOld = sNd
                    e.Effect = DragDropEffects.Move ' ドロップを許可する
                End If
            Else
                e.Effect = DragDropEffects.None ' ドロップを許可しない
            End If
        End If
    End Sub
    Private Sub TreeView1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeView1.DragDrop
        If SourceControl Is sender Then
            Dim tv As TreeView = CType(sender, TreeView)
            Dim pt As Point = tv.PointToClient(New Point(e.X, e.Y))
            Dim sNd As TreeNode = tv.GetNodeAt(pt)
            ' DragOver only allows a Move over a sheet node, so sNd here is a sheet and its Parent
            ' is the root.
            sNd.ForeColor = Color.Black
            ' A fresh node is inserted after the target and then the original is removed. Dropping
            ' on the dragged node itself therefore inserts a copy right after it and removes the
            ' original, leaving the order as it was. The new order is written to the order file
            ' only by strOrderSaveSub when the form closes.
            Dim newNode As New TreeNode(orgNode.Text, orgNode.ImageIndex, orgNode.SelectedImageIndex)
            newNode.Name = orgNode.Text
            ' ドロップ先のノードの下に挿入する
            sNd.Parent.Nodes.Insert(sNd.Index + 1, newNode)
            '        ドロップしたファイルのノードを選択する
            TreeView1.SelectedNode = newNode
            '        元のノードを削除する
            orgNode.Remove()
        End If
    End Sub
    Private Sub TreeviewInitSub()                                                'ノード初期設定
        Dim NodeList As New ArrayList()                                        '読み込んだ名称を一時集積するA
        Dim idx As Integer                                                      '存在するファイルと順番定義ファイルの名称不一致チェック変数
        ' The order file fixes the display order. A name listed there is kept only if its .abd
        ' file still exists, so deleted or renamed files drop out.
        If File.Exists(ABSiOrderFile) Then                                      'iorder.dat が存在すれば
            Dim sr As New StreamReader(ABSiOrderFile, Encoding.GetEncoding("shift_jis"))
            While sr.Peek() > -1
                Dim rBuf As String = sr.ReadLine()                              'データ読み込み
                ' ReadLine gives each line without its line break, and each line names one sheet.
                If File.Exists(ABSimulationFolder & rBuf & ".abd") Then         '存在するデータファイルのみ読み込む
                    NodeList.Add(rBuf)
                End If
            End While
            sr.Close()
        End If
        '次に存在するファイルをチェックして読み込み、先ほど読み込んだ順番定義と差異がある場合NodeListに追加
        Dim AbdFile As String() = Directory.GetFiles(ABSimulationFolder)
        ' Any .abd file that the order file did not list is appended after the listed ones, in the
        ' order GetFiles returns them.
        For Each fn As String In AbdFile
            If Path.GetExtension(fn).ToLower = ".abd" Then
                Dim FileName As String = Path.GetFileNameWithoutExtension(fn)               'フルパスファイル名を読み込んでファイル名を抽出
                If NodeList IsNot Nothing Then idx = NodeList.IndexOf(FileName) Else idx = -1   '不一致
                If idx = -1 Then                    'NodeListに不一致の場合
                    NodeList.Add(FileName)
                End If
            End If
        Next fn
        TreeView1.ImageList = ImageList1                    'ノードにイメージリストを適用する
        ' The tree is rebuilt from scratch, and the same rn instance is reused as its root.
        TreeView1.Nodes.Clear()
        rn.Text = "予測シート"
        ' An empty Name marks the root; DragOver refuses drops on nodes with this name.
        rn.Name = ""
        rn.ImageIndex = 3
        rn.SelectedImageIndex = 3
        TreeView1.Nodes.Add(rn)                             'ノードにルートを追加する
        If NodeList IsNot Nothing Then
            For i As Integer = 0 To NodeList.Count - 1      '予測シート用ノードの設定と追加
                Dim n As New TreeNode
                n.ImageIndex = 0
                n.SelectedImageIndex = 1
                n.Text = NodeList(i)
                n.Name = NodeList(i)
                rn.Nodes.Add(n)
                n = Nothing
            Next
            TreeView1.ExpandAll()                           '展開する
        End If
    End Sub
    ''' <summary>
    ''' Finds the smallest i from 1 upward for which no child of sn has the prefix followed by a
    ''' number equal to i. For example, with children "_1" and "_3" the loop rejects 1 and returns
    ''' "_2". A child "_01" also blocks 1, because the suffix is parsed as an integer.
    ''' </summary>
    Private Function SheetNameCreateFunction(ByVal sn As TreeNode) As String          'ノードオブジェクトを渡すと指定子ノードの子の名称に
        Dim i As Integer = 0
        Dim ChkSw As Boolean                                        '新しい予測シート_？で被りが発生してるとTrue
        Dim ItemName As String = ""
        Do
            i += 1                                                  '連番を作成する。全てのチェックを終了してないならカウントアップ
            ChkSw = False                                           '被りスイッチ０
            ItemName = ""                                           '予測シート_？の名称を初期化
            For Each aTn As TreeNode In sn.Nodes                    '第１階層目のノードの数だけ繰り返す。
                Dim s As String = aTn.Text                          'ノードテキストを読み込む
                Dim n As Integer                                    '_の後ろが整数でない名称は被りなし
                ' The prefix is 9 characters long. A name of exactly the prefix with nothing after
                ' it fails the length test and blocks nothing.
                If s.Length > 9 AndAlso s.Substring(0, 9) = "新しい予測シート_" Then
                    If Integer.TryParse(s.Substring(9), n) AndAlso i = n Then
                        ChkSw = True
                        Exit For                                    '被りが発生したら抜ける
                    End If
                End If
            Next aTn
            ' The loop ends at the first i with no collision, so it ends after at most one more
            ' round than the number of children.
            If Not ChkSw Then ItemName = "新しい予測シート_" & CStr(i)  '被りなしなら予測シート_？を生成する
        Loop Until ItemName <> ""

        Return ItemName         '被る共通ワードがない名称を返す

    End Function
    ''' <summary>
    ''' Writes one line per sheet in the current tree order, with Shift_JIS encoding as
    ''' TreeviewInitSub reads it. The file is overwritten each time.
    ''' </summary>
    Private Sub strOrderSaveSub()
        Dim sw As New StreamWriter(ABSiOrderFile, False, Encoding.GetEncoding("shift_jis"))
        For Each tn As TreeNode In rn.Nodes
            sw.WriteLine(tn.Text)
        Next tn
        sw.Close()
    End Sub

    Private Sub DataGridView1_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles DataGridView1.EditingControlShowing
        ' The cell position is saved for KeyPress and CellEndEdit, which do not receive it.
        EditCol = DataGridView1.CurrentCell.OwningColumn.Index              '列インデックス
        EditRow = DataGridView1.CurrentCell.OwningRow.Index                 '行インデックス
        If TypeOf (e.Control) Is DataGridViewTextBoxEditingControl Then
            DGVTextBox = CType(e.Control, DataGridViewTextBoxEditingControl)
            ' Paired with the RemoveHandler in CellEndEdit. Without it, handlers would pile up on
            ' the reused editing control.
            AddHandler DGVTextBox.KeyPress, AddressOf DGVTextBox_KeyPress
            Select Case EditCol                 '金額カラムなら
                Case 1
                    DGVTextBox.ImeMode = ImeMode.Disable
                    ' Eight digits allow amounts up to 99,999,999 in the income and expense
                    ' columns. Typing is limited to digits by DGVTextBox_KeyPress.
                    DGVTextBox.MaxLength = 8
                Case 2
                    DGVTextBox.ImeMode = ImeMode.Disable
                    DGVTextBox.MaxLength = 8
                Case Else
                    DGVTextBox.ImeMode = ImeMode.On                         ' 摘要、内訳はひらがな入力可
            End Select
        End If
    End Sub
    Private Sub DGVTextBox_KeyPress(sender As Object, e As KeyPressEventArgs)
        ' Backspace is let through before the digit test, because its character lies outside 0–9.
        If CStr(e.KeyChar) = vbBack Then Exit Sub                           'バックスペースキーは押せる
        If EditCol = 1 Or EditCol = 2 Then                                  '金額カラムで半角数字以外なら
            If e.KeyChar < "0"c Or e.KeyChar > "9"c Then e.Handled = True
        End If
    End Sub
    Private Sub DataGridView1_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        RemoveHandler DGVTextBox.KeyPress, AddressOf DGVTextBox_KeyPress    '後処理　テキスト数字チェック
        ' CellEndEdit can be raised twice for one edit, and clearing DGVTextBox makes the second
        ' call skip the work below.
        If DGVTextBox IsNot Nothing Then                                    '２回目のイベント呼び出しを回避
            DGVTextBox = Nothing
            If EditCol = 1 Or EditCol = 2 Then                              '収入か支出カラムなら
                If DataGridView1(EditCol, EditRow).Value IsNot Nothing _
                AndAlso DataGridView1(EditCol, EditRow).Value.ToString() <> "" Then '空白以外なら
                    ' Amounts are shown with thousands separators, for example 1234567 becomes
                    ' 1,234,567. A typed 0 becomes "", because the format has only # placeholders.
                    DataGridView1(EditCol, EditRow).Value = CDbl(DataGridView1(EditCol, EditRow).Value).ToString("###,###,###")
                Else
                    DataGridView1(EditCol, EditRow).Value = ""              '空白なら空白のまま
                End If
            End If
            '入力データチェック
            ErrFlag = InputDataCheckSub()
            ' While an error stands, the tree and main menus are disabled so the user cannot
            ' switch sheets or close through them with invalid rows.
            TreeView1.Enabled = Not ErrFlag
            frmMDIForm.MenuStrip1.Enabled = Not ErrFlag
            frmMDIForm.ToolStrip1.Enabled = Not ErrFlag
            ' Mono also ends edits on a right-click and, with no sheet loaded yet, while the screen
            ' is being shown; those are no change to save or undo.
            If Not ErrFlag AndAlso Not ContextMenuStrip1.Visible AndAlso CurItemName <> "" Then
                Call PreUndoDataSaveSub()                                       '編集前データ保存
                Call DataSaveSub()                                              '現シートの表示データを保存
                Call UndoDataSaveSub()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Checks every row: a name or breakdown without any amount, or an amount or breakdown without
    ''' a name, is an error. The row turns pink, and the message of the last failing row stays in
    ''' Label1. The label's red colour doubles as the error result. Balances are recomputed only
    ''' when no row fails. Because VB compares a Nothing string as equal to "", unset cells count as
    ''' empty.
    ''' </summary>
    Private Function InputDataCheckSub() As Boolean
        Label1.Text = ""                                            'ラベルを空っぽにする
        Label1.ForeColor = Color.Black
        For i As Integer = 0 To DataGridView1.RowCount - 1
            Dim ErrSW As Boolean = False
            Dim s1 As String = DataGridView1(0, i).Value                  '摘要の値を取り出す
            Dim s2 As String = DataGridView1(1, i).Value                   '収入の値を取り出す
            Dim s3 As String = DataGridView1(2, i).Value                   '支出の値を取り出す
            Dim s4 As String = DataGridView1(5, i).Value                   '内訳の値を取り出す
            ' `And` evaluates every operand, but all operands are plain string comparisons, so the
            ' result matches a short-circuit test.
            If s1 <> "" And s2 = "" And s3 = "" Then
                ErrSW = True
                Label1.Text = "収入と支出のいずれか、または両方を入力して下さい"
                Label1.ForeColor = Color.Red
            ElseIf s4 <> "" And s2 = "" And s3 = "" Then
                ErrSW = True
                Label1.Text = "収入と支出のいずれか、または両方を入力して下さい"
                Label1.ForeColor = Color.Red
            ElseIf s1 = "" And (s2 <> "" Or s3 <> "" Or s4 <> "") Then
                ErrSW = True
                Label1.Text = "収支科目を入力して下さい"
                Label1.ForeColor = Color.Red
            End If
            If ErrSW Then
                DataGridView1(0, i).Style.BackColor = Color.Pink
                DataGridView1(1, i).Style.BackColor = Color.Pink
                DataGridView1(2, i).Style.BackColor = Color.Pink
                DataGridView1(3, i).Style.BackColor = Color.Pink
                DataGridView1(4, i).Style.BackColor = Color.Pink
                DataGridView1(5, i).Style.BackColor = Color.Pink
            Else
                Call RowDefaultColorSet(i)
            End If
        Next i
        If Label1.ForeColor = Color.Red Then
            InputDataCheckSub = True
        Else
            Call ZandakaCompSub()
            InputDataCheckSub = False
        End If
    End Function

    Private Sub DataGridView1_MouseDown(sender As Object, e As MouseEventArgs) Handles DataGridView1.MouseDown    '右クリックメニューの挙動
        '表示するコンテクストメニューの切り替え
        If e.Button = MouseButtons.Right Then
            ' Only right-clicks on a cell open the menu. The row highlighted in light blue is
            ' reset to its normal colours by ContextMenuStrip1_Closing.
            Dim ht As DataGridView.HitTestInfo = DataGridView1.HitTest(e.X, e.Y)
            If ht.Type = DataGridViewHitTestType.Cell Then
                csDgvRowIdx = ht.RowIndex                                   '右クリックメニュー処理中の対象行と列インデックス(ローカル変数を他で使う)
                csDgvColIdx = ht.ColumnIndex
                csRowCopy.Enabled = IIf(DataGridView1(0, csDgvRowIdx).Value <> "", True, False)         '摘要に文言が入っている場合コピー可
                csRowCut.Enabled = csRowCopy.Enabled
                csRowPaste.Enabled = False
                Dim cData As IDataObject = Clipboard.GetDataObject()                                    'クリップボード内のデータを読み込む
                If cData IsNot Nothing AndAlso cData.GetDataPresent(DataFormats.Text) Then
                    ' Paste is offered only for clipboard text that starts with the five-% marker
                    ' and a tab, as written by ClipboardCopySub, and only onto a row with an empty
                    ' name. This way a copied row never overwrites an existing entry.
                    If Microsoft.VisualBasic.Left(CStr(cData.GetData(DataFormats.Text)), 6) = "%%%%%" & vbTab AndAlso DataGridView1(0, csDgvRowIdx).Value = "" Then
                        csRowPaste.Enabled = True
                    End If
                End If
                csRowInsert.Enabled = True
                csRowDelete.Enabled = True
                csKakutei.Enabled = IIf(DataGridView1(0, csDgvRowIdx).Value <> "", True, False)         '摘要に文言が入っている場合確定作業可
                csUndo.Enabled = False
                csRedo.Enabled = False
                ' Undo needs a snapshot below the current position, and redo needs one above it.
                ' See UndoCtr.
                If UndoCtr > 0 Then csUndo.Enabled = True
                If UndoMaxCtr > UndoCtr Then csRedo.Enabled = True
                DataGridView1(0, csDgvRowIdx).Style.BackColor = Color.LightBlue
                DataGridView1(1, csDgvRowIdx).Style.BackColor = Color.LightBlue
                DataGridView1(2, csDgvRowIdx).Style.BackColor = Color.LightBlue
                DataGridView1(3, csDgvRowIdx).Style.BackColor = Color.LightBlue
                DataGridView1(4, csDgvRowIdx).Style.BackColor = Color.LightBlue
                DataGridView1(5, csDgvRowIdx).Style.BackColor = Color.LightBlue
                ContextMenuStrip1.Show(DataGridView1, e.X, e.Y)
                Exit Sub
            End If
        End If
    End Sub
    Private Sub ContextMenuStrip1_Closing(sender As Object, e As ToolStripDropDownClosingEventArgs) Handles ContextMenuStrip1.Closing 'メニュー以外をクリックして閉じる
        ' Closing the menu, whether by picking an item or clicking elsewhere, restores the
        ' highlighted row.
        Call RowDefaultColorSet(csDgvRowIdx)
        DataGridView1.EndEdit()             'Mono starts an edit on the right-clicked cell; it ends here, while the menu is still visible
    End Sub
    Public Sub csRowCopy_Click(sender As Object, e As EventArgs) Handles csRowCopy.Click        'コンテクストメニューからのコピー処理
        Call ClipboardCopySub()
    End Sub
    Public Sub csRowCut_Click(sender As Object, e As EventArgs) Handles csRowCut.Click          'コンテクストメニューからの切取処理
        Call PreUndoDataSaveSub()                        'アンドゥー用処理前データ保存
        Call ClipboardCopySub()
        DataGridView1(0, csDgvRowIdx).Value = ""
        DataGridView1(1, csDgvRowIdx).Value = ""
        DataGridView1(2, csDgvRowIdx).Value = ""
        DataGridView1(3, csDgvRowIdx).Value = ""
        DataGridView1(4, csDgvRowIdx).Value = ""
        DataGridView1(5, csDgvRowIdx).Value = ""
        Call ZandakaCompSub()
        Call DataSaveSub()                               'データの保存
        Call UndoDataSaveSub()                           'アンドゥー用処理後データ保存
        DataGridView1.ClearSelection()
    End Sub
    ''' <summary>
    ''' Builds six tab-separated fields: the marker, name, income, expense, confirmed mark and
    ''' breakdown. The balance is left out because ZandakaCompSub recomputes it after a paste.
    ''' </summary>
    Private Sub ClipboardCopySub()
        '「T」にタブを追加してクリップボードにコピー(開始子 %%%%% は他データと混在をカットの為)
        Clipboard.SetDataObject("%%%%%" & vbTab _
                            & DataGridView1(0, csDgvRowIdx).Value & vbTab _
                            & DataGridView1(1, csDgvRowIdx).Value & vbTab _
                            & DataGridView1(2, csDgvRowIdx).Value & vbTab _
                            & DataGridView1(4, csDgvRowIdx).Value & vbTab _
                            & DataGridView1(5, csDgvRowIdx).Value)
    End Sub
    Public Sub csRowPaste_Click(sender As Object, e As EventArgs) Handles csRowPaste.Click      'コンテクストメニューからの貼り付け処理
        Call PreUndoDataSaveSub()                        'アンドゥー用処理前データ保存
        ' The fields are read by position, so s(1) to s(5) line up with the fields written by
        ' ClipboardCopySub.
        Dim s() As String = Clipboard.GetDataObject.GetData(DataFormats.Text, False).ToString.Split(vbTab)
        '貼付先がカラならクリップボードからデータをコピーする
        DataGridView1(0, csDgvRowIdx).Value = s(1)
        ' Empty amounts leave the target cell unchanged rather than setting zero. Non-empty ones
        ' are converted with CLng.
        If s(2) <> "" Then DataGridView1(1, csDgvRowIdx).Value = CLng(s(2))
        If s(3) <> "" Then DataGridView1(2, csDgvRowIdx).Value = CLng(s(3))
        DataGridView1(4, csDgvRowIdx).Value = s(4)
        DataGridView1(4, csDgvRowIdx).Style.ForeColor = IIf(s(4) <> "", Color.Green, Color.Black)
        DataGridView1(5, csDgvRowIdx).Value = s(5)
        Call ZandakaCompSub()
        Call DataSaveSub()                               'データの保存
        Call UndoDataSaveSub()                           'アンドゥー用処理後データ保存
        DataGridView1.ClearSelection()
    End Sub
    Public Sub csRowInsert_Click(sender As Object, e As EventArgs) Handles csRowInsert.Click     'コンテクストメニューからの行挿入処理
        Call PreUndoDataSaveSub()                        'アンドゥー用処理前データ保存
        ' The blank row is inserted above the clicked row. Because its name is empty, balances
        ' need no recomputing.
        DataGridView1.Rows.Insert(csDgvRowIdx)
        Call RowDefaultColorSet(csDgvRowIdx)
        Call DataSaveSub()                               'データの保存
        Call UndoDataSaveSub()                           'アンドゥー用処理後データ保存
        DataGridView1.ClearSelection()
    End Sub
    Public Sub csRowDelete_Click(sender As Object, e As EventArgs) Handles csRowDelete.Click     'コンテクストメニューからの削除処理
        Call PreUndoDataSaveSub()                        'アンドゥー用処理前データ保存
        ' Deleting a row changes every later balance, hence the recompute before saving.
        DataGridView1.Rows.RemoveAt(csDgvRowIdx)
        Call ZandakaCompSub()
        Call DataSaveSub()                               'データの保存
        Call UndoDataSaveSub()                           'アンドゥー用処理後データ保存
        DataGridView1.ClearSelection()
    End Sub
    Private Sub csRowAdd_Click(sender As Object, e As EventArgs) Handles csRowAdd.Click         'コンテクストメニューからの行追加処理
        ' Only the grid grows here, with no save or undo snapshot. DataSaveSub drops trailing rows
        ' that have no name, so the added rows reach the file only once they are filled.
        DataGridView1.Rows.Add(10)
        For i As Integer = DataGridView1.RowCount - 1 To DataGridView1.RowCount - 10 Step -1      '背景色ピンク解除
            Call RowDefaultColorSet(i)
        Next
        DataGridView1.ClearSelection()
    End Sub
    Public Sub csKakutei_Click(sender As Object, e As EventArgs) Handles csKakutei.Click          'コンテクストメニューからの収支確定切替処理
        Call PreUndoDataSaveSub()                        'アンドゥー用処理前データ保存
        ' Toggles the confirmed mark. DataSaveSub stores it as 1 when the cell holds a mark and 0
        ' when it is empty, and DataReadSub turns 1 back into a green mark.
        If DataGridView1(4, csDgvRowIdx).Value = "" Then
            DataGridView1(4, csDgvRowIdx).Value = "●"                                               '収支項目確定段階
            DataGridView1(4, csDgvRowIdx).Style.ForeColor = Color.Green
        Else
            DataGridView1(4, csDgvRowIdx).Value = ""                                               '収支項目未確定段階
            DataGridView1(4, csDgvRowIdx).Style.ForeColor = Color.Black
        End If
        Call DataSaveSub()                               'データの保存
        Call UndoDataSaveSub()
        DataGridView1.ClearSelection()
    End Sub
    Public Sub csUndo_Click(sender As Object, e As EventArgs) Handles csUndo.Click              'アンドゥー処理
        Call doUndoSub()
    End Sub
    Public Sub csRedo_Click(sender As Object, e As EventArgs) Handles csRedo.Click              'リドゥー処理
        Call doRedoSub()
    End Sub
    ''' <summary>
    ''' Opens the next snapshot folder, for example 00004 after three edits, and copies the sheet's
    ''' file as it was before the edit into it. A folder left over from steps that were undone is
    ''' emptied, so its old result file cannot be redone.
    ''' </summary>
    Private Sub PreUndoDataSaveSub()            'undo元ファイル(Pre)の作成
        If Directory.Exists(ABSimulationFolder) Then        '収入予測ファイルあるときのみ
            If Not Directory.Exists(ABSUndoFolder) Then Directory.CreateDirectory(ABSUndoFolder)
            UndoCtr += 1
            Dim ChildFolder As String = Path.Combine(ABSUndoFolder, UndoCtr.ToString("00000"))
            If Not Directory.Exists(ChildFolder) Then           '第３階層目のフォルダーがなければフォルダーを作成。
                Directory.CreateDirectory(ChildFolder)
            Else
                For Each fn As String In Directory.GetFiles(ChildFolder)
                    File.Delete(fn)
                Next fn
            End If
            Call DataSaveEngineSub("pre")                '処理前ファイル(Pre)の作成
        End If
    End Sub
    ''' <summary>
    ''' Captures the file after the edit and sets UndoMaxCtr to UndoCtr, which discards any redo
    ''' steps beyond the current one.
    ''' </summary>
    Private Sub UndoDataSaveSub()               'undo元ファイル(Res)の作成
        If Directory.Exists(ABSimulationFolder) Then
            Call DataSaveEngineSub("res")                '処理結果ファイル(Res)の作成
            UndoMaxCtr = UndoCtr
        End If
    End Sub
    ''' <summary>
    ''' Copies the file of the current sheet into the active snapshot folder as pre.dat or res.dat.
    ''' If the sheet has no file yet, an empty snapshot is written so that restoring it gives an
    ''' empty sheet.
    ''' </summary>
    Private Sub DataSaveEngineSub(ByVal PreRes As String)
        Dim ChildFolder As String = Path.Combine(ABSUndoFolder, UndoCtr.ToString("00000"))
        Dim oldFn As String = ABSimulationFolder & CurItemName & ".abd"                                'フルパスファイル名
        Dim newFn As String = Path.Combine(ChildFolder, PreRes & ".dat")              'フルパスファイル名
        If File.Exists(oldFn) Then             '存在するデータファイルのみコピー
            File.Copy(oldFn, newFn, True)
        Else                                        'ファイルが存在しない場合に空白ファイルを作成
            Dim sw As New StreamWriter(newFn, False, Encoding.GetEncoding("Shift_Jis"))
            sw.Write("")
            sw.Close()
        End If
    End Sub
    ''' <summary>
    ''' Restores the before-edit file of the current step, then steps back. For example, with
    ''' UndoCtr 3 and UndoMaxCtr 3, undo restores 00003\pre.dat and leaves UndoCtr at 2, which
    ''' enables redo. The menu only allows this when UndoCtr is above 0.
    ''' </summary>
    Private Sub doUndoSub()
        If Directory.Exists(ABSUndoFolder) Then
            Call doRestoreSub("pre", Path.Combine(ABSUndoFolder, UndoCtr.ToString("00000")))
            UndoCtr -= 1                                   'プレリストアの実行後UndoCtrを減数
        End If
    End Sub
    ''' <summary>
    ''' Steps forward, then restores the after-edit file of that step. Continuing the undo example,
    ''' redo raises UndoCtr to 3 and restores 00003\res.dat.
    ''' </summary>
    Private Sub doRedoSub()
        If Directory.Exists(ABSUndoFolder) Then
            UndoCtr += 1                                   'リストアの前にUndoCtrを加算
            Call doRestoreSub("res", Path.Combine(ABSUndoFolder, UndoCtr.ToString("00000")))
        End If
    End Sub
    ''' <summary>
    ''' Overwrites the current sheet's file with the snapshot and reloads the grid from it. A
    ''' missing folder or missing file leaves everything unchanged.
    ''' </summary>
    Private Sub doRestoreSub(ByVal PreRes As String, ByVal UndoChildFolder As String)
        If Directory.Exists(UndoChildFolder) Then
            Dim gettingFile As String = UndoChildFolder & "\" & PreRes & ".dat"             '読み込みファイル
            If File.Exists(gettingFile) Then
                If Not Directory.Exists(ABSimulationFolder) Then Directory.CreateDirectory(ABSimulationFolder)  'フォルダーが無ければ作成
                Dim oldfn As String = ABSimulationFolder & CurItemName & ".abd"                        'フルパスファイル名
                File.Copy(gettingFile, oldfn, True)
                Call DataReadSub()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Keeps a running balance through the rows that have a name: income is added, expense is
    ''' subtracted, and the total so far goes into column 3. For example, income 1,000 and then
    ''' expense 1,300 give 1,000 and -300, with the second shown in red. Rows without a name keep
    ''' their old balance text.
    ''' </summary>
    Private Sub ZandakaCompSub()
        Dim Sum As Long = 0
        For i As Integer = 0 To DataGridView1.RowCount - 1
            If DataGridView1(0, i).Value IsNot Nothing Then         '項目が空白以外なら
                If DataGridView1(0, i).Value <> "" Then
                    If DataGridView1(1, i).Value IsNot Nothing AndAlso DataGridView1(1, i).Value.ToString() <> "" Then
                        Sum += CLng(Replace(DataGridView1(1, i).Value, ",", ""))
                    End If
                    If DataGridView1(2, i).Value IsNot Nothing AndAlso DataGridView1(2, i).Value.ToString() <> "" Then
                        Sum -= CLng(Replace(DataGridView1(2, i).Value, ",", ""))
                    End If
                    ' Commas are stripped before CLng, because amounts may be shown with
                    ' separators.
                    DataGridView1(3, i).Value = Sum.ToString("###,###,##0")       'シートの残高欄を計算
                    DataGridView1(3, i).Style.ForeColor = IIf(Sum >= 0, Color.Black, Color.Red) 'シートの残高欄文字色を計算
                End If
            End If
        Next i
    End Sub

    ''' <summary>
    ''' Only columns 3 (balance) and 4 (confirmed mark) are read-only: the first is computed and the
    ''' second is changed from the menu. Every cell is set to "" so later comparisons and Replace
    ''' calls get strings.
    ''' </summary>
    Private Sub DataGridViewInitSub2()
        DataGridView1.Visible = True
        DataGridView1.ClearSelection()
        DataGridView1.ReadOnly = False                     '読み取り専用の解除
        DataGridView1.Columns(3).ReadOnly = True           'カラムによって読み取り専用を再設定する。
        DataGridView1.Columns(4).ReadOnly = True           'カラムによって読み取り専用を再設定する。
        DataGridView1.SelectionMode = DataGridViewSelectionMode.CellSelect  '選択モードを「セル選択」にする
        '空白データを入れておく
        If DataGridView1.RowCount > 0 Then
            For i As Integer = 0 To DataGridView1.RowCount - 1
                DataGridView1(0, i).Value = ""
                DataGridView1(1, i).Value = ""
                DataGridView1(2, i).Value = ""
                DataGridView1(3, i).Value = ""
                DataGridView1(4, i).Value = ""
                DataGridView1(5, i).Value = ""
                Call RowDefaultColorSet(i)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Computed columns 3 and 4 get the base colour, and editable columns get white, so the user
    ''' can tell them apart.
    ''' </summary>
    Private Sub RowDefaultColorSet(ByVal row As Integer)
        DataGridView1(0, row).Style.BackColor = Color.White
        DataGridView1(1, row).Style.BackColor = Color.White
        DataGridView1(2, row).Style.BackColor = Color.White
        DataGridView1(3, row).Style.BackColor = BaseLightColor
        DataGridView1(4, row).Style.BackColor = BaseLightColor
        DataGridView1(5, row).Style.BackColor = Color.White
    End Sub
    ''' <summary>
    ''' Loads the selected sheet's file into parallel arrays and then into the grid. Each line holds
    ''' the name, income, expense, confirmed flag and breakdown, separated by tabs. With no sheet or
    ''' the root selected, the grid is hidden and CurItemName becomes "".
    ''' </summary>
    Private Sub DataReadSub()
        Dim IKNm() As String = Nothing      '科目名
        Dim Insi() As Long = Nothing        '収入
        Dim Sisi() As Long = Nothing        '支出
        Dim KkFlg() As Integer = Nothing    '確定フラグ
        Dim Ucwk() As String = Nothing      '内訳
        ' Clearing CurItemName here makes later DataSaveSub calls do nothing, so the root never
        ' gets a file.
        If TreeView1.SelectedNode Is Nothing OrElse TreeView1.SelectedNode Is rn Then    'シート未選択時またはルート選択時はグリッドを非表示
            CurItemName = ""
            Me.DataGridView1.Visible = False
            Exit Sub
        End If
        CurItemName = TreeView1.SelectedNode.Text
        Dim i As Integer = -1
        Dim fn As String = ABSimulationFolder & CurItemName & ".abd"                   'フルパスファイル名
        If File.Exists(fn) Then                           'ファイルが存在する場合
            Dim sr As New StreamReader(fn, Encoding.GetEncoding("shift_jis"))
            While sr.Peek() > -1
                Dim s As String = sr.ReadLine()
                Dim strBuf As String() = s.Split(vbTab)                                  'タブで区切って一項目ずつ読み込む
                ' Padding to five elements lets short lines load: the fields they lack are empty.
                ReDim Preserve strBuf(4)
                i += 1
                ReDim Preserve IKNm(i)
                ReDim Preserve Insi(i)
                ReDim Preserve Sisi(i)
                ReDim Preserve KkFlg(i)
                ReDim Preserve Ucwk(i)
                IKNm(i) = strBuf(0)
                If strBuf(1) = "" Then Insi(i) = 0 Else Insi(i) = CLng(strBuf(1))
                If strBuf(2) = "" Then Sisi(i) = 0 Else Sisi(i) = CLng(strBuf(2))
                KkFlg(i) = CInt(strBuf(3))
                Ucwk(i) = strBuf(4)
            End While
            sr.Close()
        End If
        ' i is the index of the last line read, so the grid gets the file's lines plus nine blank
        ' rows. For example, 3 lines give 12 rows, and a missing file gives 9.
        DataGridView1.RowCount = i + 10
        Call DataGridViewInitSub2()
        If i >= 0 Then
            For j As Integer = 0 To i
                ' Lines with an empty name stay blank. Zero amounts are shown as empty cells
                ' rather than 0.
                If IKNm(j) <> "" Then
                    DataGridView1(0, j).Value = IKNm(j)
                    DataGridView1(1, j).Value = IIf(Insi(j) <> 0, Insi(j), "")
                    DataGridView1(2, j).Value = IIf(Sisi(j) <> 0, Sisi(j), "")
                    DataGridView1(4, j).Value = IIf(KkFlg(j) = 0, "", "●")
                    DataGridView1(4, j).Style.ForeColor = IIf(KkFlg(j) = 0, Color.Black, Color.Green)
                    DataGridView1(5, j).Value = Ucwk(j)
                End If
            Next
            Call ZandakaCompSub()
        End If
        ' A cell already in edit mode would keep its text from before the load and write it back.
        DataGridView1.RefreshEdit()
        Me.DataGridView1.Visible = True
    End Sub
    ''' <summary>
    ''' Overwrites the sheet's file with the grid, up to the last row that has a name. If no row has
    ''' a name, an empty file is written. The fields match those DataReadSub reads: amounts without
    ''' commas, and the confirmed mark as 1 or 0.
    ''' </summary>
    Private Sub DataSaveSub()
        '予測シートが未定なら何もしない
        If CurItemName = "" Then Exit Sub
        '予測シートが決定していれば
        Dim fn As String = ABSimulationFolder & CurItemName & ".abd"                   'フルパスファイル名
        ' Setting Normal and then Archive clears a read-only attribute, so the StreamWriter below
        ' can overwrite the file.
        If File.Exists(fn) Then         'ファイルが存在する場合 読み取り専属を放棄
            File.SetAttributes(fn, FileAttributes.Normal)
            File.SetAttributes(fn, FileAttributes.Archive)
        End If
        Dim RowCount As Integer = DataGridView1.RowCount        'ファイルに書き込む行数を数える
        ' Trailing rows without a name are not written. For example, 12 rows with names only up to
        ' row 4 give 5 lines. Blank rows in the middle are still written.
        For i As Integer = RowCount - 1 To 0 Step -1            '下から上ヘチェックする
            If DataGridView1(0, i).Value <> "" Then Exit For
            RowCount -= 1
        Next i
        If RowCount > 0 Then            '有効行があればデータ保存する

            Dim sw As New StreamWriter(fn, False, Encoding.GetEncoding("shift_jis"))
            For i As Integer = 0 To RowCount - 1
                Dim s As String = DataGridView1(0, i).Value & vbTab
                s += Replace(DataGridView1(1, i).Value, ",", "") & vbTab
                s += Replace(DataGridView1(2, i).Value, ",", "") & vbTab
                s += IIf(DataGridView1(4, i).Value = "", "0", "1") & vbTab
                s += DataGridView1(5, i).Value
                sw.WriteLine(s)
            Next i
            sw.Close()
        Else                            '有効行がなければ無名ファイル書き込み
            Call New StreamWriter(fn, False, Encoding.GetEncoding("shift_jis")).Close()
        End If

    End Sub


    Private Sub CsvBtn_Click(sender As Object, e As EventArgs) Handles CsvBtn.Click
        If MsgBox("このウィンドウの内容を 拡張子「csv」に関連付いたエディタ に出力します。実行しますか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.MsgBoxSetForeground, "徒然AccountBook.NX") = MsgBoxResult.No Then Exit Sub
        ' GetTempFileName creates an empty X.tmp and returns its path. The export goes to
        ' X.tmp.csv, and the next line deletes the empty X.tmp.
        Dim FnName As String = Path.GetTempFileName() & ".csv"      'テンプファイルを用意してその拡張子をリネームする
        File.Delete(Path.ChangeExtension(FnName, Nothing))          'GetTempFileName が作った空ファイル
        Dim sw As New StreamWriter(FnName, False, Encoding.GetEncoding("Shift_Jis"))
        sw.WriteLine("""収支科目"",""収入"",""支出"",""残高"",""確定"",""内訳""")
        Dim RowCount As Integer = DataGridView1.RowCount                '総行数
        ' Trailing rows without a name are left out, as in DataSaveSub.
        For ChkRow As Integer = RowCount - 1 To 0 Step -1   '一番下の空行をカット
            If DataGridView1(0, ChkRow).Value <> "" Then Exit For
            RowCount -= 1
        Next ChkRow
        For i As Integer = 0 To RowCount - 1
            Dim swstr As String = ""
            swstr += convFunction1(DataGridView1(0, i).Value, False, False)
            swstr += convFunction1(DataGridView1(1, i).Value, True, False)
            swstr += convFunction1(DataGridView1(2, i).Value, True, False)
            swstr += convFunction1(DataGridView1(3, i).Value, True, False)
            swstr += convFunction1(DataGridView1(4, i).Value, True, False)
            swstr += convFunction1(DataGridView1(5, i).Value, False, True)
            sw.WriteLine(swstr)
        Next i
        sw.Close()
        ' The CSV opens in whatever program the system associates with .csv.
        Process.Start(FnName)
    End Sub                 '「csv」に関連付いたエディタで開く
    Private Sub ExcelBtn_Click(sender As Object, e As EventArgs) Handles ExcelBtn.Click
        If MsgBox("このウィンドウの内容を Excelで開きます。実行しますか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.MsgBoxSetForeground, "徒然AccountBook.NX") = MsgBoxResult.No Then Exit Sub
        Cursor.Current = Cursors.WaitCursor

        Try
            ' Creates a new Excel instance with a single-sheet workbook named after the current
            ' sheet. Excel is shown before the cells are filled.
            xlAppl = New Excel.ApplicationClass                                 'Excel本体オブジェクトを作成
            xlAppl.SheetsInNewWorkbook = 1                                      'シート数を１に設定
            xlBook = xlAppl.Workbooks.Add()                                     'ブックを作成
            xlSheet = xlBook.Sheets(1)                                          'シートオブジェクトを作成
            xlSheet.Name = CurItemName
            xlAppl.Visible = True                                               'Excelウィンドウが表示されるようにする

            ' The font is set for a fixed block of 999 rows by 6 columns.
            xlAppl.Range(xlAppl.Cells(1, 1), xlAppl.Cells(999, 6)).Font.Name = "メイリオ"   'フォント
            xlAppl.Range(xlAppl.Cells(1, 1), xlAppl.Cells(999, 6)).Font.Size = 9            'フォントサイズ
            'フィールド名
            For i As Integer = 0 To 5
                xlAppl.Cells(1, i + 1).value = DataGridView1.Columns(i).HeaderText
            Next i
            ' The header row uses the form's background colour, converted to the OLE colour value
            ' that Excel expects.
            xlAppl.Range(xlAppl.Cells(1, 1), xlAppl.Cells(1, 6)).Interior.Color = System.Drawing.ColorTranslator.ToOle(BaseMiddleColor2)
            xlAppl.Range(xlAppl.Cells(1, 1), xlAppl.Cells(1, 6)).HorizontalAlignment = Constants_xlCenter
            'データは２行目から
            Dim RowCount As Integer = DataGridView1.RowCount                '総行数
            For ChkRow As Integer = RowCount - 1 To 0 Step -1   '一番下の空行をカット
                If DataGridView1(0, ChkRow).Value <> "" Then Exit For
                RowCount -= 1
            Next ChkRow
            For i As Integer = 0 To RowCount - 1
                xlAppl.Cells(i + 2, 1).value = DataGridView1(0, i).Value 'Value 科目名
                If DataGridView1(1, i).Value IsNot Nothing _
                AndAlso DataGridView1(1, i).Value.ToString() <> "" Then
                    ' Amounts are reformatted as text with separators. Otherwise cells holding a
                    ' Long from DataReadSub would appear without commas next to edited ones.
                    xlAppl.Cells(i + 2, 2).value = CLng(Replace(DataGridView1(1, i).Value.ToString(), ",", "")).ToString("###,###,##0")       '収入
                End If
                If DataGridView1(2, i).Value IsNot Nothing _
                AndAlso DataGridView1(2, i).Value.ToString() <> "" Then
                    xlAppl.Cells(i + 2, 3).value = CLng(Replace(DataGridView1(2, i).Value.ToString(), ",", "")).ToString("###,###,##0")       '支出
                End If
                xlAppl.Cells(i + 2, 4).value = CStr(DataGridView1(3, i).Value)   '残高
                xlAppl.Cells(i + 2, 5).value = DataGridView1(4, i).Value              '確定
                xlAppl.Cells(i + 2, 6).value = DataGridView1(5, i).Value              '内訳
                xlAppl.Cells(i + 2, 5).HorizontalAlignment = Constants_xlCenter
            Next i
            ' Rows 1 to RowCount+2 get a top border; the extra row closes the bottom of the last
            ' data row at RowCount+1.
            For i As Integer = 1 To RowCount + 2     '罫線
                xlAppl.Range(xlAppl.Cells(i, 1), xlAppl.Cells(i, 6)).Borders(XlBordersIndex_xlEdgeTop).Color = RGB(180, 180, 180)
                xlAppl.Range(xlAppl.Cells(i, 1), xlAppl.Cells(i, 6)).Borders(XlBordersIndex_xlEdgeTop).Weight = XlBorderWeight_xlThin
            Next i
            ' Columns 1 to 7 get a left border; column 7's left edge forms the right edge of
            ' column 6.
            For col As Integer = 1 To 7    '罫線
                xlAppl.Range(xlAppl.Cells(1, col), xlAppl.Cells(RowCount + 1, col)).Borders(XlBordersIndex_xlEdgeLeft).Color = RGB(180, 180, 180)
                xlAppl.Range(xlAppl.Cells(1, col), xlAppl.Cells(RowCount + 1, col)).Borders(XlBordersIndex_xlEdgeLeft).Weight = XlBorderWeight_xlThin
            Next col
            xlSheet.Columns.AutoFit()                       '列幅の自動調節
            xlSheet.Rows.AutoFit()                          '行高さの自動調節
            ' The workbook is passed to ExcelSaveSub before the references are cleared.
            Call ExcelSaveSub(xlBook)            'xlBookの内容をファイルに保存した後xlBookの内容を破棄する
            xlSheet = Nothing
            xlBook = Nothing
            xlAppl = Nothing
            Cursor.Current = Cursors.Default
            MsgBox("終了しました", MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground, "徒然AccountBook.NX")     '終了メッセージの表示
        Catch ex As Exception
            Call ExcelExceptionMsgSub(ex)
        End Try
    End Sub                   'Excelで開く
    Private Sub ToolTipTextSub()
        ToolTip1.SetToolTip(CsvBtn, "拡張子「csv」に関連付いたエディタに集計結果を出力します")
        ToolTip1.SetToolTip(ExcelBtn, "集計結果をExcelで開きます")
    End Sub
End Class
