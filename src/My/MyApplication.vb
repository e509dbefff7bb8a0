' Runs at application start-up to fix the data root folder in AccountBookPath, load the user
' colours and show the login form. The path comes from the registry, or defaults to a folder on D:
' or on the application's drive, and is saved back. RootFolderAssignSub then checks the drive and
' folder and may ask for another folder or end the process. Colours are read only after the path
' is settled, and the login dialog comes last.
Imports System.IO

Namespace My
Partial Class MyApplication

    Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As  _
    Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup


        'レジストリから設定読み込み
        AccountBookPath = GetSetting("PriveRex.NX", "Startup", "PATH")
        ' An empty setting means first run, so a default root folder is built, for example
        ' "D:\AccountBook_Folder\".
        If AccountBookPath = "" Then

            'ルートフォルダ（データファイル格納フォルダ）が未設定ならDドライブ、またはアプリケーションのあるドライブのルートに作成する

            AccountBookPath = rootDrive() & "AccountBook_Folder\"

            ' The path is saved before the folder exists, so a failed create still leaves a
            ' registry value on the next start.
            SaveSetting("PriveRex.NX", "Startup", "PATH", AccountBookPath)

            If Directory.Exists(AccountBookPath) = False Then

                Directory.CreateDirectory(AccountBookPath)

            End If

        End If

        ' Must run before any folder use, because it can replace AccountBookPath or end the
        ' application with End.
        RootFolderAssignSub()

        'ディレクトリが存在する場合
        If Directory.Exists(AccountBookPath) = True Then

            '------------------ 2020/1/19　追加  ----------------------- 

            FileAttrResetSub(AccountBookPath)

            '--------------------------------------------------------------
        End If

        'レジストリからユーザ色情報を取得
        registryGetSub()

        ' The colour helper derives the three lighter shades from BaseColor and may also adjust
        ' BaseColor itself.
        Dim colorComp As New TALNOREL_ClassLibrary.BaseColorComp(BaseColor, "render")
        BaseColor = colorComp.BaseColorPro
        BaseMiddleColor = colorComp.BaseMiddleColorPro
        BaseMiddleColor2 = colorComp.BaseMiddleColor2Pro
        BaseLightColor = colorComp.BaseLightColorPro

        'ディレクトリが存在しなければ作成
        If Directory.Exists(AccountBookPath) = False Then
            ' This covers the "Yes" answer in RootFolderAssignSub's missing-folder prompt, which
            ' keeps the current path without creating the folder.
            Directory.CreateDirectory(AccountBookPath)
        End If

        'ログインフォーム表示
        'ログインフラグがTrueの場合、ログインフォームを表示
        If loginFlag = True Then

            ' The dialog is modal, so start-up does not finish until the login form closes, and it
            ' is disposed right after.
            frmLogin.ShowDialog()
            frmLogin.Dispose()

        End If

    End Sub

    ''' <summary>
    ''' With a single-instance application, this event fires in the running instance when a second
    ''' launch is attempted.
    ''' </summary>
    Private Sub MyApplication_StartupNextInstance(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupNextInstanceEventArgs) Handles Me.StartupNextInstance

        MsgBox("既に起動されています。２重起動はできません", vbCritical Or vbMsgBoxSetForeground, "徒然AccountBook.NX")

    End Sub

    ''' <summary>
    ''' Returns "D:\" only when a D: drive exists and is ready; otherwise it returns the root of the
    ''' executable's path, for example "C:\" for an application under C:\Apps.
    ''' </summary>
    Public Function rootDrive() As String

        Dim drive As System.IO.DriveInfo = Array.Find(System.IO.DriveInfo.GetDrives(), Function(d) d.Name = "D:\")

        If drive IsNot Nothing AndAlso drive.IsReady Then
            Return "D:\"
        Else
            Return System.IO.Path.GetPathRoot(System.Windows.Forms.Application.StartupPath)
        End If

    End Function

    ''' <summary>
    ''' Checks the drive and folder of AccountBookPath and lets the user pick a new folder, which is
    ''' saved to the registry, or stop start-up.
    ''' </summary>
    Private Sub RootFolderAssignSub()

        'データファイル格納フォルダが存在しない場合、もしくは指定のドライブが存在しない場合の処理

        Try

            ' Takes the drive from the path. drv.ToString gives a name such as "E:\", so Left(…,
            ' 2) shows "E:".
            Dim drv = My.Computer.FileSystem.GetDriveInfo(AccountBookPath)

            If drv.IsReady = False Then

                'ドライブが存在しなかった場合

                Dim msgGet As MsgBoxResult

                msgGet = MsgBox("ルートフォルダがあるドライブ（" & Left(drv.ToString, 2) & "）が利用可能な状態ではありません" +
                ControlChars.CrLf + ControlChars.CrLf +
                "他のフォルダをルートフォルダとして割り当てる場合は「はい」、" + ControlChars.CrLf +
                "起動を中止する場合は「いいえ」をクリックして下さい。", vbYesNo Or vbQuestion Or vbMsgBoxSetForeground, "徒然AccountBook.NX")

                Select Case msgGet

                    Case MsgBoxResult.Yes

                        'フォルダ選択ダイアログ
                        Using fbd As New FolderBrowserDialog
                            'RootFolder プロパティを宣言
                            fbd.RootFolder = Environment.SpecialFolder.MyComputer
                            ' [新しいフォルダ]ボタンを表示する
                            fbd.ShowNewFolderButton = True
                            'ダイアログに表示する説明テキスト
                            fbd.Description = "ルートフォルダとして割り当てるフォルダを指定して下さい"
                            ' フォルダを選択するダイアログを表示
                            If fbd.ShowDialog() = DialogResult.OK Then

                                'ルートフォルダ（データファイル格納フォルダ）の再割り当て
                                AccountBookPath = fbd.SelectedPath & "\"

                                'レジストリに書き込み
                                SaveSetting("PriveRex.NX", "Startup", "PATH", AccountBookPath)

                            Else
                                'ダイアログがキャンセルされた

                                End
                            End If
                        End Using

                    ' "No" ends the process at once, before any form is shown.
                    Case MsgBoxResult.No

                        End

                End Select


            ElseIf Directory.Exists(AccountBookPath) = False Then

                Dim msgGetSub As MsgBoxResult

                msgGetSub = MsgBox(Left(drv.ToString, 2) & "ドライブにルートフォルダが存在しません。" + ControlChars.CrLf +
                ControlChars.CrLf +
                "現在のフォルダ名で新しくルートフォルダを作成する場合は「はい」、" + ControlChars.CrLf +
                "他のフォルダをルートフォルダとして割り当てる場合は「いいえ」、" + ControlChars.CrLf +
                "起動を中止する場合は「キャンセル」をクリックして下さい。", vbYesNoCancel + vbQuestion + vbMsgBoxSetForeground, "徒然AccountBook.NX")

                ' There is no case for "Yes"; the path is kept unchanged and the folder is created
                ' later in the Startup handler.
                Select Case msgGetSub

                    Case MsgBoxResult.Cancel

                        End

                    Case MsgBoxResult.No

                        'フォルダ選択ダイアログ
                        Using fbdSub As New FolderBrowserDialog
                            'RootFolder プロパティを宣言
                            fbdSub.RootFolder = Environment.SpecialFolder.MyComputer
                            ' [新しいフォルダ]ボタンを表示する
                            fbdSub.ShowNewFolderButton = True
                            'ダイアログに表示する説明テキスト
                            fbdSub.Description = "ルートフォルダとして割り当てるフォルダを指定して下さい"
                            ' フォルダを選択するダイアログを表示
                            If fbdSub.ShowDialog() = DialogResult.OK Then

                                'ルートフォルダ（データファイル格納フォルダ）の再割り当て
                                AccountBookPath = fbdSub.SelectedPath & "\"

                                'レジストリに書き込み
                                SaveSetting("PriveRex.NX", "Startup", "PATH", AccountBookPath)

                            Else
                                'ダイアログがキャンセルされた

                                End
                            End If
                        End Using

                End Select

            End If

        Catch ex As Exception

            ' Any exception ends start-up, for example a path whose drive cannot be resolved.
            MsgBox("データ用のルートフォルダを割り当てることができませんでした。起動を中止します 。", vbCritical Or vbQuestion Or vbMsgBoxSetForeground, "徒然AccountBook.NX")

            End

        End Try
    End Sub

End Class
End Namespace
