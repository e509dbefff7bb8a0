''' <summary>
''' Start screen for choosing one of five account books. On load it stores DPI scale factors in the
''' shared perDpiX and perDpiY, sets the background colour, and copies the BookTitle entries into
''' the five selection buttons. Each selection button sets the shared ABSubFolder, builds the paths,
''' records curTitle and curKaikeiNo, then shows frmMDIForm and hides this form. The remaining
''' buttons open the settings, help, version and backup screens, or close this form.
''' </summary>
Public Class frmTop

    ''' <summary>
    ''' FORMのロードイベントです。
    ''' </summary>
    Private Sub frmTop_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        '画面座標の変換用係数をセットします
        Dim g As Graphics = Me.CreateGraphics()
        ' 96 DPI is the standard baseline, so a 144 DPI screen gives 1.5; VersionBtn_Click uses
        ' perDpiX to scale its offset.
        perDpiX = g.DpiX / 96.0F
        perDpiY = g.DpiY / 96.0F
        ' The Graphics object from CreateGraphics is only needed for the two readings, so it is
        ' released at once.
        g.Dispose()


        '背景色を設定します
        Me.BackColor = BaseMiddleColor2

        '各会計の名称をセットします
        KaikeiBtn1.Text = BookTitle(0)
        KaikeiBtn2.Text = BookTitle(1)
        KaikeiBtn3.Text = BookTitle(2)
        KaikeiBtn4.Text = BookTitle(3)
        KaikeiBtn5.Text = BookTitle(4)

    End Sub

    ''' <summary>
    ''' FORMの表示イベントです。
    ''' </summary>
    Private Sub frmTop_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown

        'とりあえずKaikeiBtn1にフォーカスを与えておく
        KaikeiBtn1.Select()

    End Sub

    ''' <summary>
    ''' 会計情報選択ボタン1のクリックイベントです。
    ''' </summary>
    Private Sub KaikeiBtn1_Click(sender As Object, e As EventArgs) Handles KaikeiBtn1.Click

        ' The first book uses an empty subfolder, and ABSubFolder is set before fPathCreateSub
        ' runs.
        ABSubFolder = ""
        fPathCreateSub()        'サブフォルダとファイルのパスを構築する
        curTitle = BookTitle(0) 'タイトルを選択させる
        curKaikeiNo = 0         '作業中の会計を設定する

        ' Hide, unlike Close, leaves this form undisposed while the menu is in use.
        frmMDIForm.Show()       'メニューを表示する
        Me.Hide()               'Form-topを隠す

    End Sub

    ''' <summary>
    ''' 会計情報選択ボタン2のクリックイベントです。
    ''' </summary>
    Private Sub KaikeiBtn2_Click(sender As Object, e As EventArgs) Handles KaikeiBtn2.Click

        ' The indices are one below the button number: button 2 uses BookTitle(1), curKaikeiNo 1
        ' and Data1\.
        ABSubFolder = "Data1\"
        fPathCreateSub()        'サブフォルダとファイルのパスを構築する
        curTitle = BookTitle(1) 'タイトルを選択させる
        curKaikeiNo = 1         '作業中の会計を設定する

        frmMDIForm.Show()       'メニューを表示する
        Me.Hide()               'Form-topを隠す
    End Sub

    ''' <summary>
    ''' 会計情報選択ボタン3のクリックイベントです。
    ''' </summary>
    Private Sub KaikeiBtn3_Click(sender As Object, e As EventArgs) Handles KaikeiBtn3.Click

        ABSubFolder = "Data2\"
        fPathCreateSub()        'サブフォルダとファイルのパスを構築する
        curTitle = BookTitle(2) 'タイトルを選択させる
        curKaikeiNo = 2         '作業中の会計を設定する

        frmMDIForm.Show()       'メニューを表示する
        Me.Hide()               'Form-topを隠す

    End Sub

    ''' <summary>
    ''' 会計情報選択ボタン4のクリックイベントです。
    ''' </summary>
    Private Sub KaikeiBtn4_Click(sender As Object, e As EventArgs) Handles KaikeiBtn4.Click

        ABSubFolder = "Data3\"
        fPathCreateSub()        'サブフォルダとファイルのパスを構築する
        curTitle = BookTitle(3) 'タイトルを選択させる
        curKaikeiNo = 3         '作業中の会計を設定する

        frmMDIForm.Show()       'メニューを表示する
        Me.Hide()               'Form-topを隠す

    End Sub

    ''' <summary>
    ''' 会計情報選択ボタン5のクリックイベントです。
    ''' </summary>
    Private Sub KaikeiBtn5_Click(sender As Object, e As EventArgs) Handles KaikeiBtn5.Click

        ABSubFolder = "Data4\"
        fPathCreateSub()            'サブフォルダとファイルのパスを構築する
        curTitle = BookTitle(4)     'タイトルを選択させる
        curKaikeiNo = 4             '作業中の会計を設定する

        frmMDIForm.Show()           'メニューを表示する
        Me.Hide()                   'Form-topを隠す

    End Sub

    ''' <summary>
    ''' 環境設定ボタンのクリックイベントです。
    ''' </summary>
    Private Sub ConfigurationBtn_Click(sender As Object, e As EventArgs) Handles ConfigurationBtn.Click
        ' A new instance is created on each click and shown modally, so the code waits here until
        ' it closes.
        Dim f As New frmConfiguration
        f.ShowDialog()

        ' A form shown with ShowDialog is not disposed when it closes, so it is released here.
        f.Dispose()

    End Sub

    ''' <summary>
    ''' ヘルプボタンのクリックイベントです。
    ''' </summary>
    Private Sub HelpBtn_Click(sender As Object, e As EventArgs) Handles HelpBtn.Click
        Try
            '規定のアプリケーションでヘルプを表示する
            Process.Start(My.Application.Info.DirectoryPath & "\Html\Help.html")

        Catch ex As Exception
            ' Any exception from Process.Start ends here, whether the file is missing or no
            ' application can open it.
            MsgBox("Help用ファイルが見つかりません", MsgBoxStyle.MsgBoxSetForeground Or MsgBoxStyle.Exclamation, "徒然AccountBook.NX")

        End Try

    End Sub

    ''' <summary>
    ''' バージョン情報ボタンのクリックイベントです。
    ''' </summary>
    Private Sub VersionBtn_Click(sender As Object, e As EventArgs) Handles VersionBtn.Click

        ' Bounds are in the parent's client coordinates, so the button's top-left corner is
        ' converted to screen coordinates.
        Dim pt As Point = VersionBtn.Parent.PointToScreen(New Point(VersionBtn.Bounds.X, VersionBtn.Bounds.Y))

        ' The offset is 200 logical pixels scaled by DPI, so at 120 DPI (factor 1.25) the dialog
        ' sits 250 pixels to the right of the button.
        frmAbout.LocationXLink = CInt(pt.X + 200 * perDpiX)
        frmAbout.LocationYLink = pt.Y
        frmAbout.ShowDialog()

    End Sub

    ''' <summary>
    ''' 「閉じる」ボタンのクリックイベントです。
    ''' </summary>
    Private Sub CloseBtn_Click(sender As Object, e As EventArgs) Handles CloseBtn.Click

        Me.Close()
    End Sub

    ''' <summary>
    ''' バックアップボタンのクリックイベントです。
    ''' </summary>
    Private Sub BackupBtn_Click(sender As Object, e As EventArgs) Handles BackupBtn.Click

        frmBackup.ShowDialog()
        ' Disposing the default instance after the modal dialog means the next reference creates a
        ' fresh form.
        frmBackup.Dispose()


    End Sub
End Class
