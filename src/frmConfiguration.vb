Imports TALNOREL_ClassLibrary

Friend Class frmConfiguration
    ''' <summary>
    ''' False while Load fills the controls, True once Shown fires. Every change handler checks it,
    ''' so changes made by Load itself never enable kosinBtn or toggle the password fields.
    ''' </summary>
    Private LoadSw As Boolean       '初期設定の場合False

    ''' <summary>
    ''' Pending root folder. It starts as AccountBookPath, browsing can replace it, and
    ''' kosinbtn_Click compares it with AccountBookPath to decide whether the root is changing.
    ''' </summary>
    Private folderName As String    'フォルダ名

    '構成初期設定　ロード()
    Private Sub frmConfiguration_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Reset on each load so that the assignments below do not count as user edits.
        LoadSw = False
        'データファイル用ルートフォルダ
        TextBox1.ReadOnly = True
        ' TextBox1 shows the text from CompactPathStringPro, while the tooltip set below carries
        ' the full path.
        Dim c As New CompactPath(AccountBookPath, TextBox1, Me)
        TextBox1.Text = c.CompactPathStringPro
        c = Nothing
        ToolTip1.SetToolTip(TextBox1, AccountBookPath)
        ' Label7 is passed to RootPathChange during an update, so it starts empty.
        Label7.Text = ""        'パス表示欄クリア
        'ユーザーフォルダのパス
        folderName = AccountBookPath

        '基本カラー
        Label1.BackColor = BaseColor

        '期首月日のタイプ
        If KisyuType = 0 Then
            ' KisyuType 0 selects RadioButton1; kosinbtn_Click writes back "0" for RadioButton1
            ' and "1" otherwise.
            RadioButton1.Checked = True     '前年の指定月日
        Else
            RadioButton2.Checked = True     '当年の指定月日
        End If
        ' Fills 366 "MM/DD" entries (7×31 + 4×30 + 29), with February always listed to 29 so any
        ' start date can be picked, e.g. "02/29".
        ComboBox1.Items.Clear()
        For i As Integer = 1 To 12
            Dim dd As Integer
            Select Case i
                Case 2                          '2月は29日
                    dd = 29
                Case 4, 6, 9, 11                     '4, 6, 9, 11月は30日
                    dd = 30
                Case Else                       '1, 3, 5, 7, 8, 10, 12月は31日
                    dd = 31
            End Select
            For j As Integer = 1 To dd
                ComboBox1.Items.Add(i.ToString("00") & "/" & j.ToString("00"))
            Next
        Next
        '期首月日
        ComboBox1.Text = KisyuMMDD
        'ログインフラグ
        Check5.Checked = loginFlag
        'パスワード
        TextBox2.Text = Password1       '空白
        ' Both boxes start with the stored Password1, so an untouched TextBox2 still equals
        ' Password1 when kosinbtn_Click decides whether to rewrite the hash.
        TextBox3.Text = Password1       '空白
        ' Check5 changed during Load raises no visibility update because LoadSw is False, so the
        ' fields are hidden here directly.
        If Check5.CheckState = CheckState.Unchecked Then
            TextBox2.Visible = False
            TextBox3.Visible = False
            Label4.Visible = False
            Label5.Visible = False
        End If

        '会計情報名称
        TextBox4.Text = BookTitle(0)
        ' BookTitle(0)..(4) map to TextBox4..TextBox8; TextBox4_8_TextChanged and the saved
        ' tab-joined string use the same order.
        TextBox5.Text = BookTitle(1)
        TextBox6.Text = BookTitle(2)
        TextBox7.Text = BookTitle(3)
        TextBox8.Text = BookTitle(4)

        TabControl1.SelectedIndex = 0
        ' The form opens with nothing pending; kosinBtn being enabled is what marks unsaved
        ' changes.
        kosinBtn.Enabled = False
    End Sub

    Private Sub frmConfiguration_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Shown runs after Load, so from here on control changes are treated as user edits.
        LoadSw = True
    End Sub

    Private Sub frmConfiguration_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' An enabled kosinBtn means there are unsaved settings, so the user must confirm before
        ' the form closes.
        If kosinBtn.Enabled Then
            If MsgBox("更新されていない設定があります。終了してもいいですか？", MsgBoxStyle.Question +
                      MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.YesNo, "徒然AccountBook.NX") =
                        MsgBoxResult.No Then
                e.Cancel = True
            End If
        End If
    End Sub

    'データフォルダの参照(rootBtn)　クリック
    Private Sub rootBtn_Click(ByVal sender As Object, _
                            ByVal e As EventArgs) _
                            Handles rootBtn.Click
        ' Using disposes the dialog whether or not a folder is chosen.
        Using Dialog As New FolderBrowserDialog()
            'ダイアログボックスの説明を設定する
            'Windows10の既定のルートフォルダは「デスクトップ」
            'Windows10以外の既定のルートフォルダは「マイコンピュータ」
            Dialog.RootFolder = Environment.SpecialFolder.MyComputer
            '新しいフォルダを作成するボタンを表示するか設定する
            Dialog.ShowNewFolderButton = True
            'ダイアログボックスの説明文を設定する
            Dialog.Description = "AccountBook.NX用の新しいルートフォルダを指定して下さい。"
            'ダイアログボックスを表示する
            If Dialog.ShowDialog() = DialogResult.OK Then
                'データファイルのルートフォルダパスを取得
                'ユーザーフォルダ名の取得（変更の場合もこちら)
                folderName = Dialog.SelectedPath
                ' Ensures folderName ends in "\", e.g. "D:\Data" becomes "D:\Data\".
                If Microsoft.VisualBasic.Right(folderName, 1) <> "\" Then
                    folderName = folderName & "\"
                End If
                'データファイル用ルートフォルダパス（ユーザフォルダ名に変更)
                Dim c As New CompactPath(folderName, TextBox1, Me)
                TextBox1.Text = c.CompactPathStringPro
                c = Nothing
                ToolTip1.SetToolTip(TextBox1, folderName)
                '決定(使用)ボタンを有効にする
                kosinBtn.Enabled = True
            End If
        End Using
    End Sub

    Private Sub ColorBtn1_Click(sender As Object, e As EventArgs) Handles ColorBtn1.Click
        ' The dialog starts from the current base color, and a ResultPro of 1 is taken as
        ' acceptance of newColorPro.
        Dim dlgColor As New ColorDialogClass(Label1.BackColor)
        If dlgColor.ResultPro = 1 Then
            Label1.BackColor = dlgColor.newColorPro
            kosinBtn.Enabled = True   '更新等ボタン有効
        End If
        dlgColor = Nothing
    End Sub

    ''' <summary>
    ''' Shared by both radio buttons; switching one unchecks the other, so this may run twice, and
    ''' each run only enables kosinBtn.
    ''' </summary>
    Private Sub RadioButton1_2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged, RadioButton2.CheckedChanged
        If LoadSw = True Then
            '更新等ボタン有効
            kosinBtn.Enabled = True
        End If
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        If LoadSw = True Then
            '更新等ボタン有効
            kosinBtn.Enabled = True
        End If
    End Sub

    '----------------------------------------------------
    Private Sub Check5_CheckStateChanged(sender As Object, e As EventArgs) Handles Check5.CheckStateChanged
        ' Checking shows the password fields and refills them; unchecking hides them without
        ' clearing them, so TextBox2 still holds its text when saving.
        If LoadSw = True Then
            If Check5.CheckState = CheckState.Checked Then
                'Check5はチェックあり:true, チェックなし:false
                'ログインにチェックが入っていれば、パスワードを入力
                Label4.Visible = True
                Label5.Visible = True
                TextBox2.Visible = True
                TextBox3.Visible = True
                ' Each time login is switched on, any text typed earlier is replaced with the
                ' stored Password1.
                TextBox2.Text = Password1         '毎回パスワードを入力
                TextBox3.Text = Password1         '毎回パスワードを入力
            Else
                'ログインのチェックが入っていなければ、パスワードの変更はしない
                Label4.Visible = False
                Label5.Visible = False
                TextBox2.Visible = False
                TextBox3.Visible = False
            End If
            kosinBtn.Enabled = True   '更新等ボタン有効
        End If
    End Sub

    '新パスワードの変更 - テキストボックス　TextBox2
    Private Sub TextBox2_TextChanged(sender As Object, e As EventArgs) Handles TextBox2.TextChanged
        If LoadSw = True Then
            kosinBtn.Enabled = True   '更新等ボタン有効
        End If
    End Sub

    'パスワードの再入力 - テキストボックス　TextBox3
    Private Sub TextBox3_TextChanged(sender As Object, e As EventArgs) Handles TextBox3.TextChanged
        If LoadSw = True Then
            kosinBtn.Enabled = True   '更新等ボタン有効
        End If
    End Sub

    Private Sub TextBox4_8_TextChanged(sender As Object, e As EventArgs) Handles TextBox4.TextChanged, TextBox5.TextChanged,
                                                                                 TextBox6.TextChanged, TextBox8.TextChanged,
                                                                                 TextBox7.TextChanged
        ' indx selects the BookTitle entry matching the sender: TextBox4→0 through TextBox8→4.
        Dim indx As Integer = 0
        If LoadSw = True Then
            If CType(sender, TextBox) Is TextBox4 Then indx = 0
            If CType(sender, TextBox) Is TextBox5 Then indx = 1
            If CType(sender, TextBox) Is TextBox6 Then indx = 2
            If CType(sender, TextBox) Is TextBox7 Then indx = 3
            If CType(sender, TextBox) Is TextBox8 Then indx = 4
            ' An emptied title is restored from BookTitle(indx). That assignment raises
            ' TextChanged again with the restored text, which then takes the Else branch.
            If CType(sender, TextBox).Text = "" Then
                CType(sender, TextBox).Text = BookTitle(indx)
                MsgBox("未入力は誤りです", vbCritical, "徒然AccountBook.NX")
            Else
                kosinBtn.Enabled = True   '更新等ボタン有効
            End If
        End If
    End Sub
    Private Sub endBtn_Click(sender As Object, e As EventArgs) Handles endBtn.Click
        ' Closing goes through FormClosing, so unsaved settings still prompt.
        Me.Close()
    End Sub


    'レジストリへの書き込みとメニューの変更　更新(kosinBtn)　クリック
    Private Sub kosinbtn_Click(sender As Object, e As EventArgs) Handles kosinBtn.Click

        ' Set when the two password entries differ; nothing at all is saved in that case.
        Dim NG As Boolean = False

        'パスワードが間違っていれば、メッセージを出して戻る
        If Check5.CheckState = CheckState.Checked Then
            ' Compared only while login is checked; with login off the boxes are hidden and not
            ' compared.
            If Not TextBox2.Text = TextBox3.Text Then
                MsgBox("パスワードに誤りがあります", vbCritical + vbMsgBoxSetForeground, "徒然AccountBook.NX")
                NG = True
            End If
        End If

        If NG = False Then
            'フォルダ移行の有無にかかわらず、
            '　新しいフォルダに指定されたフォルダ及びフォルダが存在せず、
            '　フォルダ移行がされていても後に新しいルートフォルダに変更するフラグ
            Dim flag1 As Boolean = False
            ' flag1 stops all registry writes. flag2 means the root folder changed, so the main
            ' form is closed after saving.
            Dim flag2 As Boolean = False
            Dim r As MsgBoxResult       '2020.3.31 v4用
            ' Case-insensitive, so "C:\Data\" and "c:\data\" count as unchanged and go straight to
            ' saving.
            If LCase(folderName) <> LCase(AccountBookPath) Then
                If Not IO.Directory.Exists(folderName) Then
                    MsgBox("指定したフォルダは存在しません。確認後、処理をやり直して下さい。", vbCritical + vbMsgBoxSetForeground, "徒然AccountBook.NX")
                    flag1 = True    'return
                Else
                    ' 　「はい」の場合は、従来のフォルダから指定したフォルダにデータを移行後、新しいルートフォルダとして利用します
                    '　「いいえ」の場合は、データを移行せず、指定したフォルダをそのまま新しいルートフォルダとして利用します
                    '　「キャンセル」の場合は設定変更を中止します
                    r = MsgBox("「はい」の場合は、従来のフォルダから指定したフォルダにデータを移行後、新しいルートフォルダとして利用します。" & vbNewLine & vbNewLine &
                        "「いいえ」の場合は、データを移行せず、指定したフォルダをそのまま新しいルートフォルダとして利用します。" & vbNewLine & vbNewLine &
                        "「キャンセル」の場合は設定変更を中止します。", MsgBoxStyle.YesNoCancel + MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Question, "徒然AccountBook.NX")
                    ' Yes migrates data into the new folder, No switches to it without migrating,
                    ' and Cancel aborts.
                    Select Case r
                        Case MsgBoxResult.Yes
                            ' Migration needs an empty target; any file or subfolder in it aborts
                            ' the update.
                            If (System.IO.Directory.GetFiles(folderName).GetLength(0) > 0) _
                                Or (System.IO.Directory.GetDirectories(folderName).GetLength(0) > 0) Then
                                MsgBox("指定したフォルダは空ではありません。中を空にしてからやり直して下さい。", vbCritical + vbQuestion + vbMsgBoxSetForeground, "徒然AccountBook.NX")
                                flag1 = True    'return
                            Else

                                ' Controls are disabled while RootPathChange runs, so the update
                                ' cannot be started again or the settings edited mid-transfer.
                                TextBox1.Enabled = False
                                rootBtn.Enabled = False
                                TabControl1.Enabled = False
                                kosinBtn.Enabled = False

                                ' RootPathChange receives the old path, the new path and Label7; a
                                ' False result aborts without saving anything.
                                If Not RootPathChange(AccountBookPath, folderName, Label7) Then
                                    MsgBox("設定変更は行なわれませんでした。", vbInformation + vbMsgBoxSetForeground, "徒然AccountBook.NX")
                                    flag1 = True
                                Else
                                    flag2 = True
                                End If

                                TextBox1.Enabled = True
                                rootBtn.Enabled = True
                                TabControl1.Enabled = True
                                ' kosinBtn comes back enabled, so the settings stay pending until
                                ' the writes below disable it.
                                kosinBtn.Enabled = True

                            End If
                        Case MsgBoxResult.No
                            MsgBox("指定したフォルダを新しいフォルダとして利用します｡" & vbNewLine &
                                    "データは移行しませんでした｡" & vbNewLine &
                                    "徒然AccountBook.NXが自動的に閉じられますので、利用を続ける場合は再起動して下さい。",
                                    vbInformation + vbMsgBoxSetForeground, "徒然AccountBook.NX")
                            ' No migration, but the root still changes, so the main form will be
                            ' closed as the message says.
                            flag2 = True
                        Case MsgBoxResult.Cancel
                            MsgBox("設定変更は行なわれませんでした。", vbCritical + vbQuestion + vbMsgBoxSetForeground, "徒然AccountBook.NX")
                            flag1 = True
                    End Select
                End If
            End If

            If Not flag1 Then
                ' SaveSetting writes under application "PriveRex.NX", section "Startup"; the keys
                ' match the globals shown in Load.
                SaveSetting("PriveRex.NX", "Startup", "PATH", folderName)          'ルートフォルダのパスを書き込み
                ' The color is stored as its Win32 integer from ColorTranslator.ToWin32.
                SaveSetting("PriveRex.NX", "Startup", "BaseColor", CStr(ColorTranslator.ToWin32(Label1.BackColor)))   '基本カラーを書き込み
                If RadioButton1.Checked Then
                    SaveSetting("PriveRex.NX", "Startup", "KisyuType", "0")              '期首月日のタイプを書き込み
                Else
                    SaveSetting("PriveRex.NX", "Startup", "KisyuType", "1")              '期首月日のタイプを書き込み
                End If
                SaveSetting("PriveRex.NX", "Startup", "KisyuMMDD", ComboBox1.Text) '期首月日を書き込み
                ' Stores the numeric value of CheckState as a string.
                SaveSetting("PriveRex.NX", "Startup", "loginFlag", CStr(Check5.CheckState))        'ログインを書き込み
                ' Skips the write only when TextBox2 still equals Password1 and Password1 contains
                ' ":". For example, a stored hash containing ":" left untouched is not hashed a
                ' second time. Any other text, or a Password1 without ":", is hashed with
                ' PasswordHashFunction and written.
                If TextBox2.Text <> Password1 OrElse Not Password1.Contains(":") Then     '読み込んだハッシュのままなら書き換えない
                    SaveSetting("PriveRex.NX", "Startup", "Password1", PasswordHashFunction(TextBox2.Text))        '新パスワード（ハッシュ）
                End If
                ' The five titles are joined with tabs in TextBox4..TextBox8 order.
                SaveSetting("PriveRex.NX", "Startup", "BookTitle",
                            TextBox4.Text & vbTab & TextBox5.Text & vbTab & TextBox6.Text & vbTab & TextBox7.Text & vbTab & TextBox8.Text) '会計情報名称

                '○○会計の置き換え
                frmTop.KaikeiBtn1.Text = BookTitle(0)    '　のボタン表示
                ' Runs after every write, before frmTop's buttons are relabelled from BookTitle
                ' below.
                registryGetSub()             '変数の再設定

                ' Nothing is pending after a save, so FormClosing will not prompt.
                kosinBtn.Enabled = False      'ボタンを無効にする

                frmTop.KaikeiBtn1.Text = BookTitle(0)    '　のボタン表示
                frmTop.KaikeiBtn2.Text = BookTitle(1)    '　のボタン表示
                frmTop.KaikeiBtn3.Text = BookTitle(2)    '　のボタン表示
                frmTop.KaikeiBtn4.Text = BookTitle(3)    '　のボタン表示
                frmTop.KaikeiBtn5.Text = BookTitle(4)    '　のボタン表示

                '変更後のユーザーフォルダに対応したメニューの変更
                If flag2 Then
                    ' After a root folder change the main MDI form is closed, which the messages
                    ' above tell the user to restart after.
                    frmMDIForm.Close()
                End If

            End If
        End If
    End Sub

End Class
