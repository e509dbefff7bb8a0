''' <summary>
''' Changes the root data folder by copying it. RootPathChange asks for confirmation, checks the
''' destination drive's free space against the source tree size from GetDirectorySize, then copies
''' the whole tree with directoryCopySub and reports the outcome. It returns True only when the copy
''' finished; a No or Cancel answer, lack of space, or an exception during copying returns False.
''' The source folder is left in place.
''' </summary>
Module MdRootPathChange

    Public Function RootPathChange(ByRef sourceFolder As String, ByRef destFolder As String, ByRef lbl As System.Windows.Forms.Label) As Boolean

        If MsgBox("ルートフォルダの変更が指定されました。" + vbCrLf + vbCrLf +
           "このまま続行すると、" + vbCrLf +
           "現在のルートフォルダ " + sourceFolder + " に含まれる全てのデータを、" + vbCrLf +
           "新しいルートフォルダ " + destFolder + " にコピーします。" + vbCrLf + vbCrLf +
           "このまま続行してもよろしいですか？",
           vbInformation Or vbYesNo Or vbMsgBoxSetForeground) = MsgBoxResult.No Then Return False

        MsgBox("他の徒然シリーズが起動中の場合は停止して下さい｡ ", vbInformation Or vbMsgBoxSetForeground)

        '容量チェック
        If MsgBox("容量が十分か否かチェックします", vbMsgBoxSetForeground Or vbOKCancel) = vbCancel Then Return False

        Dim DI1 As New System.IO.DriveInfo(destFolder)
        Dim Di2 As New System.IO.DirectoryInfo(sourceFolder)

        ' Both sides are compared in whole kilobytes: 2,048,000 free bytes give 2000, and a
        ' 1,500,000-byte tree gives 1464, so the change goes ahead.
        If Int(DI1.AvailableFreeSpace / 1024) < Int(GetDirectorySize(Di2) / 1024) Then
            MsgBox("新しいルートフォルダを作成するための十分な空き容量がありません。処理を中断します",
                   vbCritical Or vbMsgBoxSetForeground, "徒然AccountBook.NX")
            Return False
        End If

        MsgBox("ＯＫボタンを押すと、ルートフォルダの変更処理を開始します｡ ", vbInformation + vbMsgBoxSetForeground, "徒然AccountBook.NX")

        lbl.Text = "ルートフォルダを変更しています。暫くお待ち下さい。"
        System.Windows.Forms.Application.DoEvents()        '必要。これがないと、lblの文字が表示されない

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        Try
            directoryCopySub(sourceFolder, destFolder)
        Catch ex As Exception
            System.Windows.Forms.Cursor.Current = Cursors.Default
            lbl.Text = ""
            MsgBox("新ルートフォルダへのコピー中に異常が発生しました（" & Err.Number & "）。処理を中断します｡", vbCritical Or vbMsgBoxSetForeground, "徒然AccountBook.NX")
            Return False
        End Try

        System.Windows.Forms.Cursor.Current = Cursors.Default
        lbl.Text = ""

        MsgBox("ルートフォルダの変更処理が正常に終了しました｡ " + vbCrLf +
               "これからは " + destFolder + " をルートフォルダとして利用します。" + vbCrLf + vbCrLf +
               "徒然AccountBook.NXが自動的に閉じられますので、利用を続ける場合は再起動して下さい。",
               vbInformation + vbMsgBoxSetForeground, "徒然AccountBook.NX")

        Return True     '戻り値はtrueで終了

    End Function
    Public Function GetDirectorySize(ByVal dirInfo As System.IO.DirectoryInfo) As Long
        Dim dSize As Long = 0

        'フォルダ内のすべてのファイルのサイズを合計する
        Dim f As System.IO.FileInfo
        ' Recurses through every subfolder, so the result is the total byte size of the whole
        ' tree.
        For Each f In dirInfo.GetFiles()
            dSize += f.Length
        Next

        'サブフォルダのサイズを合計する
        Dim d As System.IO.DirectoryInfo
        For Each d In dirInfo.GetDirectories()
            dSize += GetDirectorySize(d)
        Next

        Return dSize
    End Function
    Public Sub directoryCopySub(sourceDirName As String, destDirName As String)
        If Not System.IO.Directory.Exists(destDirName) Then
            System.IO.Directory.CreateDirectory(destDirName)

            ' The source folder's attributes are copied only when the destination is newly
            ' created; an existing folder keeps its own.
            System.IO.File.SetAttributes(destDirName, System.IO.File.GetAttributes(sourceDirName))
        End If

        ' Ensures a trailing separator, since file and folder names below are appended by plain
        ' concatenation.
        If destDirName(destDirName.Length - 1) <> System.IO.Path.DirectorySeparatorChar Then
            destDirName = destDirName & System.IO.Path.DirectorySeparatorChar
        End If

        Dim files As String() = System.IO.Directory.GetFiles(sourceDirName)
        Dim file As String
        For Each file In files
            ' Existing files of the same name are overwritten. For a source holding x.dat and
            ' folder B, x.dat goes to dest\x.dat, and B recurses into dest\B.
            System.IO.File.Copy(file, destDirName & System.IO.Path.GetFileName(file), True)
        Next

        Dim dirs As String() = System.IO.Directory.GetDirectories(sourceDirName)
        Dim dir As String
        For Each dir In dirs
            directoryCopySub(dir, destDirName & System.IO.Path.GetFileName(dir))
        Next
    End Sub

End Module
