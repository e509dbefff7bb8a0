''' <summary>
''' Recursive helpers for a folder tree that reset attributes, delete a folder with its contents,
''' and count subfolders, files and total bytes. Each one handles the entries directly in the given
''' folder, then calls itself for every subfolder to cover the levels below.
''' </summary>
Module Module2

    Public Sub FileAttrResetSub(ByVal DirName As String)
        Dim files As String() = IO.Directory.GetFiles(DirName)    'フォルダDirName内のファイルの処理
        Dim f As String
        For Each f In files
            IO.File.SetAttributes(f, System.IO.FileAttributes.Normal)   '件ファイル属性を一旦「標準」に戻し
            ' Setting Archive after Normal leaves Archive as the only attribute, so read-only,
            ' hidden and similar flags are cleared.
            IO.File.SetAttributes(f, System.IO.FileAttributes.Archive)  '続けて「アーカイブ」にする
        Next
        Dim dirs As String() = IO.Directory.GetDirectories(DirName)    'フォルダDirName内のフォルダの処理
        Dim d As String
        For Each d In dirs
            IO.File.SetAttributes(d, System.IO.FileAttributes.Normal)
            IO.File.SetAttributes(d, System.IO.FileAttributes.Archive)
            ' The subfolder's own attributes are reset before descending into it, so every level
            ' of the tree is covered.
            FileAttrResetSub(d)    '再帰処理
        Next
    End Sub

    ''' <summary>
    ''' 指定したフォルダおよびその内容を削除する
    ''' </summary>
    ''' <param name="fo">削除するフォルダを指定する</param>
    Public Sub folderFileDeleteSub(ByVal fo As String)

        ' A folder that does not exist is silently ignored.
        If System.IO.Directory.Exists(fo) Then
            'fo内に存在するフォルダについて
            '再帰的に本関数を呼び出す
            Dim fName As String
            For Each fName In System.IO.Directory.GetDirectories(fo)
                ' Subfolders are emptied depth-first, so deeper levels are removed before this
                ' folder's files are handled.
                folderFileDeleteSub(fName)
            Next

            Dim fs As String
            'fo内のファイルをすべて削除する
            For Each fs In System.IO.Directory.GetFiles(fo)
                '読み取り専用属性を解除する
                System.IO.File.SetAttributes(fs, System.IO.FileAttributes.Normal)
                System.IO.File.Delete(fs)
            Next

            'フォルダを削除する
            System.IO.Directory.Delete(fo, True)
        End If
    End Sub

    'フォルダーの数を調べる関数
    Public Function FolderCount(ByVal fo As String) As Integer
        Dim cnt As Integer = 0
        Dim fName As String
        For Each fName In System.IO.Directory.GetDirectories(fo)
            cnt = cnt + 1
        Next

        ' Adds subfolders at every depth, not counting fo itself: fo holding A and B, with C
        ' inside A, gives 2 + 1 = 3.
        For Each fName In System.IO.Directory.GetDirectories(fo)
            cnt = cnt + FolderCount(fName)
        Next
        Return cnt
    End Function

    'ファイルの数を調べる関数
    Public Function FileCount(ByVal fo As String) As Integer
        Dim cnt As Integer = 0
        Dim fName As String
        For Each fName In System.IO.Directory.GetFiles(fo)
            cnt = cnt + 1
        Next

        For Each fName In System.IO.Directory.GetDirectories(fo)
            ' Files in nested folders are included, so the result covers the whole tree.
            cnt = cnt + FileCount(fName)
        Next
        Return cnt
    End Function

    'ファイルの容量の合計を調べる関数
    Public Function FolderSize(ByVal fo As String) As Long
        Dim sz As Long = 0
        Dim fName As String
        For Each fName In System.IO.Directory.GetFiles(fo)
            Dim fInfo As IO.FileInfo = _
                New System.IO.FileInfo(fName)
            ' Lengths are in bytes and summed across the whole tree, which is why the total is a
            ' Long.
            sz = sz + fInfo.Length
        Next

        For Each fName In System.IO.Directory.GetDirectories(fo)
            sz = sz + FolderSize(fName)
        Next
        Return sz

    End Function

End Module
