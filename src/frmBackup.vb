Imports System.IO

Public Class frmBackup

    Private destFolder As String    'バックアップ先フォルダ

    Private Sub frmBackup_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.BackColor = BaseMiddleColor2
        destFolder = ""
        TextBox2.Text = ""
        Label4.Text = ""
        TextBox1.Text = AccountBookPath
        ToolTip1.SetToolTip(TextBox1, AccountBookPath)
        Label2.Text = "フォルダ数：" & FolderCount(AccountBookPath) & "　ファイル数：" & FileCount(AccountBookPath) &
                      "　合計サイズ：" & FolderSize(AccountBookPath).ToString("#,0") & " バイト"
    End Sub

    'バックアップ先フォルダの参照
    Private Sub refBtn_Click(sender As Object, e As EventArgs) Handles refBtn.Click
        Using Dialog As New FolderBrowserDialog()
            Dialog.RootFolder = Environment.SpecialFolder.MyComputer
            Dialog.ShowNewFolderButton = True
            Dialog.Description = "バックアップ先のフォルダを指定して下さい。"
            If Dialog.ShowDialog() = DialogResult.OK Then
                destFolder = Dialog.SelectedPath
                TextBox2.Text = destFolder
                ToolTip1.SetToolTip(TextBox2, destFolder)
            End If
        End Using
    End Sub

    'バックアップの実行
    Private Sub backupBtn_Click(sender As Object, e As EventArgs) Handles backupBtn.Click

        If destFolder = "" Then
            MsgBox("バックアップ先のフォルダを指定して下さい。", mBoxStyle.Exclamation, "徒然AccountBook.NX")
            Exit Sub
        End If

        ' The copy goes into a folder of the root folder's name under the destination.
        Dim backupFolder As String = destFolder & "\" & Path.GetFileName(AccountBookPath.TrimEnd("\"c, "/"c))

        ' The copy may not be the root folder itself or lie inside it: the root would be deleted or copied into itself.
        If ComparablePath(backupFolder).StartsWith(ComparablePath(AccountBookPath), StringComparison.OrdinalIgnoreCase) Then
            MsgBox("ルートフォルダ、またはその中にはバックアップできません。" & vbCrLf &
                   "別のバックアップ先のフォルダを指定して下さい。", mBoxStyle.Exclamation, "徒然AccountBook.NX")
            Exit Sub
        End If

        If MsgBox("ルートフォルダ " & AccountBookPath & " の全てのデータを" & vbCrLf &
                  backupFolder & " にバックアップします。" & vbCrLf &
                  "以前のバックアップがある場合は置き換えられます。実行しますか？",
                  mBoxStyle.Question Or MsgBoxStyle.YesNo, "徒然AccountBook.NX") = MsgBoxResult.No Then Exit Sub

        Label4.Text = "バックアップしています。暫くお待ち下さい。"
        Application.DoEvents()
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        Try
            folderFileDeleteSub(backupFolder)
            directoryCopySub(AccountBookPath, backupFolder)
        Catch ex As Exception
            System.Windows.Forms.Cursor.Current = Cursors.Default
            Label4.Text = ""
            MsgBox("バックアップ中に異常が発生しました。処理を中断します。" & vbCrLf & vbCrLf & ex.Message, mBoxStyle.Critical, "徒然AccountBook.NX")
            Exit Sub
        End Try

        System.Windows.Forms.Cursor.Current = Cursors.Default
        Label4.Text = ""
        MsgBox("バックアップが終了しました。" & vbCrLf & vbCrLf &
               "フォルダ数：" & FolderCount(backupFolder) & "　ファイル数：" & FileCount(backupFolder) &
               "　合計サイズ：" & FolderSize(backupFolder).ToString("#,0") & " バイト", mBoxStyle.Information, "徒然AccountBook.NX")

    End Sub

    ' The folder's names joined by one separator and ending in one, so that a folder inside another starts with its path
    ' (the destination's own separator is doubled when it is a drive's or the file system's root).
    Private Function ComparablePath(folder As String) As String
        Return String.Join("/", folder.Split({"\"c, "/"c}, StringSplitOptions.RemoveEmptyEntries)) & "/"
    End Function

    Private Sub CloseBtn_Click(sender As Object, e As EventArgs) Handles CloseBtn.Click
        Me.Close()
    End Sub

End Class
