''' <summary>
''' MDI parent that shows one child screen at a time and keeps its bounds and the last screen in the
''' registry under "PriveRex.NX".
''' </summary>
Friend Class frmMDIForm

    Dim WindowStateSave As Int32 = 0

    ''' <summary>
    ''' Runs once when the MDI form loads: it sets the colours, blanks the three status labels,
    ''' fills the year globals and opens screen 0.
    ''' </summary>
    Private Sub frmMDIForm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        '背景色を指定
        Me.BackColor = BaseMiddleColor2
        StatusStrip1.BackColor = BaseMiddleColor2

        ssLabel1.Text = ""
        ssLabel2.Text = ""
        ssLabel3.Text = ""

        '初期設定
        If dCurNendo = "" Then
            ' dCurNendo is only filled when it is still empty, so a value set before loading is
            ' kept. yCurNendo and sCurNendo are always reset to the current year.
            dCurNendo = Today.Year()
        End If

        yCurNendo = Today.Year()
        sCurNendo = Today.Year()
        '画面の状態をすべて初期化する
        '全画面をクリア

        CurrentView = 0
        ' Every load starts on screen 0. The CurrentView written to the registry on closing is not
        ' read back here.
        ViewOpenSub(0)
    End Sub

    Private Sub frmMDIForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Shown fires after the form is first displayed, so this warning appears over the opened
        ' screen. MenuEnabledSub has already disabled the screens that depend on this file.
        If Not System.IO.File.Exists(ABKamokuPath) Then
            MsgBox("最初に科目登録用のウィンドウを開いて科目を登録して下さい", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "徒然AccoutBook.NX")
        End If
    End Sub

    Private Sub frmMDIForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' When an MDI child cancels its own FormClosing, the parent receives e.Cancel already set.
        ' Nothing is saved and frmTop is not shown in that case.
        If e.Cancel Then Exit Sub           '子ウィンドウが閉じるのを取り消した

        WindowSizeSaveSub()

        ' Stores the number of the screen open at closing, for example 3 when the summary screen
        ' is active.
        SaveSetting("PriveRex.NX", "Startup", "CurrentView", CurrentView)

        frmTop.Show()
    End Sub

    ''' <summary>
    ''' Switches the single visible child screen. It saves the current bounds, closes the active
    ''' child, updates CurrentView and the menus, restores the saved bounds, then shows the
    ''' requested child. A view outside 0 to 5 still updates CurrentView and the menus but opens no
    ''' child.
    ''' </summary>
    Public Sub ViewOpenSub(view As Int32)

        'すでにウィンドウが開いている場合は閉じる
        'MDIウィンドウは閉じられない仕様
        If Me.ActiveMdiChild IsNot Nothing Then
            '閉じる前にステータスを記憶
            WindowSizeSaveSub()
            Me.ActiveMdiChild.Close()
            ' If the child refused to close, it is still active. Leaving here keeps CurrentView,
            ' the menus and the title unchanged.
            If Me.ActiveMdiChild Is Nothing = False Then Exit Sub
        End If
        'ViewOpenSubが呼ばれる前の画面を記憶しておく
        'MDIForm_LoadをコールドスタートのときだけCurrentViewをクリアする
        'それ以外は保持したままとする

        CurrentView = view

        'メニューの活性化
        'MDIウィンドウが開く前にメニューを閉じとかないと
        'メニューがちらちらする
        MenuEnabledSub(CurrentView)

        '指定したウィンドウのサイズにする
        Me.Top = GetSetting("PriveRex.NX", "Startup", "MDITop", 0)
        ' GetSetting returns a string, converted to an integer on assignment. The default of 0
        ' applies when the key has never been saved.
        Me.Left = GetSetting("PriveRex.NX", "Startup", "MDILeft", 0)
        ' Width and height default to the current size, so a first run keeps the designer size.
        Me.Width = GetSetting("PriveRex.NX", "Startup", "MDIWidth", Me.Width)
        Me.Height = GetSetting("PriveRex.NX", "Startup", "MDIHeight", Me.Height)

        ' Each case sets the title, made from curTitle and the screen name, and makes the chosen
        ' form a child of this window before showing it.
        Select Case CurrentView
            Case 0
                Me.Text = "徒然AccountBook.NX／" + curTitle + "／入力＆閲覧"
                frmABInput.MdiParent = Me   '自身を親として設定
                frmABInput.Show()           '子フォームの起動
            Case 1
                Me.Text = "徒然AccountBook.NX／" + curTitle + "／科目のメンテナンス"
                frmKamokuInput.MdiParent = Me   '自身を親として設定
                frmKamokuInput.Show()           '子フォームの起動
            Case 2
                Me.Text = "徒然AccountBook.NX／" + curTitle + "／予算の入力"
                frmYosanInput.MdiParent = Me   '自身を親として設定
                frmYosanInput.Show()           '子フォームの起動
            Case 3
                Me.Text = "徒然AccountBook.NX／" + curTitle + "／実績集計"
                frmSummary.MdiParent = Me   '自身を親として設定
                frmSummary.Show()           '子フォームの起動
            Case 4
                Me.Text = "徒然AccountBook.NX／" + curTitle + "／検索"
                frmSearch.MdiParent = Me   '自身を親として設定
                frmSearch.Show()           '子フォームの起動
            Case 5
                Me.Text = "徒然AccountBook.NX／" + curTitle + "／収支予測計算"
                frmSimulation.MdiParent = Me    '自身を親として設定
                frmSimulation.Show()            '子フォームの起動
            ' No child is opened for unknown numbers.
            Case Else
        End Select

    End Sub

    ''' <summary>
    ''' Each menu handler dispatches on the Name of the clicked item, not its text.
    ''' </summary>
    Private Sub mnExitOya_DropDownItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles mnExitOya.DropDownItemClicked

        Dim cItem As String = e.ClickedItem.Name

        Select Case cItem
            Case "mnExit"
                mnExitOya.HideDropDown()
                ' The drop-down is hidden before closing so it does not stay on screen while
                ' FormClosing runs.
                Me.Close()
        End Select

    End Sub

    ''' <summary>
    ''' These items go through ViewOpenSub, so switching screens saves and restores bounds in the
    ''' same way as the toolbar.
    ''' </summary>
    Private Sub mnOyaHensyu_DropDownItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles mnOyaHensyu.DropDownItemClicked

        Dim cItem As String = e.ClickedItem.Name

        Select Case cItem
            Case "mnABInput"
                ViewOpenSub(0)
            Case "mnKamoku"
                ViewOpenSub(1)
            Case "mnYosanInput"
                ViewOpenSub(2)
        End Select
    End Sub

    Private Sub mnOperationOya_DropDownItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles mnOperationOya.DropDownItemClicked

        Dim cItem As String = e.ClickedItem.Name

        Select Case cItem
            Case "mnSummary"
                ViewOpenSub(3)
            Case "mnSearch"
                ViewOpenSub(4)
        End Select
    End Sub

    Private Sub mnOyaYosoku_DropDownItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles mnOyaYosoku.DropDownItemClicked

        Dim cItem As String = e.ClickedItem.Name

        Select Case cItem
            Case "mnSimulation"
                ViewOpenSub(5)
        End Select
    End Sub

    Private Sub mnUtilityOya_DropDownItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles mnUtilityOya.DropDownItemClicked

        Dim cItem As String = e.ClickedItem.Name

        Select Case cItem
            Case "mnCalculator"
                Try
                    ' Process.Start throws if calc.exe cannot be started. The exception is turned
                    ' into a message instead of ending the program.
                    Process.Start("calc.exe")
                Catch ex As Exception
                    MsgBox("Windows標準の電卓プログラムが見つかりません", CType(MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, MsgBoxStyle), "徒然AccountBook.NX")
                End Try
        End Select

    End Sub

    ''' <summary>
    ''' The toolbar repeats the menu commands with ts names mapping to the same view numbers, for
    ''' example tsSearch to 4.
    ''' </summary>
    Private Sub ToolStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked

        Dim p As ToolStripItem
        p = e.ClickedItem

        Dim pos As System.Drawing.Point

        pos = Me.PointToScreen(New Point(p.Bounds.X, p.Bounds.Y))

        Dim cItem As String = e.ClickedItem.Name

        Select Case cItem
            Case "tsExit"
                Me.Close()
            Case "tsABInput"
                ViewOpenSub(0)
            Case "tsKamoku"
                ViewOpenSub(1)
            Case "tsYosanInput"
                ViewOpenSub(2)
            Case "tsSummary"
                ViewOpenSub(3)
            Case "tsSearch"
                ViewOpenSub(4)
            Case "tsSimulation"
                ViewOpenSub(5)
            Case "tsCalculator"
                Try
                    Process.Start("calc.exe")
                Catch ex As Exception
                    MsgBox("Windows標準の電卓プログラムが見つかりません", CType(MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, MsgBoxStyle), "徒然AccountBook.NX")
                End Try
            Case Else
        End Select

    End Sub

    ''' <summary>
    ''' Items needing ABKamokuPath are enabled only when that file exists. The item for the current
    ''' view is then disabled so the open screen cannot be reopened. With the file present and view
    ''' 3, everything is enabled except the summary items. With the file absent and view 1, only the
    ''' simulation items stay enabled.
    ''' </summary>
    Private Sub MenuEnabledSub(ByVal view As Int32)

        'メニューの非活性化
        mnABInput.Enabled = IIf(IO.File.Exists(ABKamokuPath) = True, True, False)
        mnKamoku.Enabled = True
        mnYosanInput.Enabled = IIf(IO.File.Exists(ABKamokuPath) = True, True, False)
        mnSummary.Enabled = IIf(IO.File.Exists(ABKamokuPath) = True, True, False)
        mnSearch.Enabled = IIf(IO.File.Exists(ABKamokuPath) = True, True, False)
        mnSimulation.Enabled = True

        ' Toolbar buttons copy the menu states, so these lines must follow the menu assignments
        ' and come before the per-view disabling.
        tsABInput.Enabled = mnABInput.Enabled
        tsKamoku.Enabled = True
        tsYosanInput.Enabled = mnYosanInput.Enabled
        tsSummary.Enabled = mnSummary.Enabled
        tsSearch.Enabled = mnSearch.Enabled
        tsSimulation.Enabled = mnSimulation.Enabled

        Select Case view
            Case 0
                mnABInput.Enabled = False
                tsABInput.Enabled = False
            Case 1
                mnKamoku.Enabled = False
                tsKamoku.Enabled = False
            Case 2
                mnYosanInput.Enabled = False
                tsYosanInput.Enabled = False
            Case 3
                mnSummary.Enabled = False
                tsSummary.Enabled = False
            Case 4
                mnSearch.Enabled = False
                tsSearch.Enabled = False
            Case 5
                mnSimulation.Enabled = False
                tsSimulation.Enabled = False
            Case Else

        End Select


    End Sub

    ''' <summary>
    ''' Records the window state. Bounds are written only in the Normal state, so maximised or
    ''' minimised sizes never overwrite the last normal bounds that ViewOpenSub restores.
    ''' </summary>
    Private Sub WindowSizeSaveSub()

        '閉じる前に現在のステータスを記憶
        WindowStateSave = Me.WindowState
        If Me.WindowState = FormWindowState.Normal Then
            SaveSetting("PriveRex.NX", "Startup", "MDITop", Me.Top)
            SaveSetting("PriveRex.NX", "Startup", "MDILeft", Me.Left)
            SaveSetting("PriveRex.NX", "Startup", "MDIWidth", Me.Width)
            SaveSetting("PriveRex.NX", "Startup", "MDIHeight", Me.Height)
        End If


    End Sub

End Class
