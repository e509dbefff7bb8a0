Imports System.IO

''' <summary>The backup dialog of the top window.</summary>
Public Class BackupTests

    ''' <summary>Writes an item and one entry of it in the open book.</summary>
    Private Shared Sub WriteEntry(summary As String)
        ' The item list is rewritten on each call with the one item the entry uses, so
        ' KamokuToTableSub has loaded it before the entry form's boxes are filled and ABWriteSub
        ' saves the entry into whichever book is open.
        File.WriteAllText(ABKamokuPath, "1001" & vbTab & "給与" & vbTab & "1" & vbTab & "0" & vbCrLf, ShiftJis)
        KamokuToTableSub()
        Forms.frmABInput.ComboBox1.Text = summary
        Forms.frmABInput.ComboBox2.Text = "給与"
        Forms.frmABInput.TextBox1.Text = "1000"
        ABWriteSub()
    End Sub

    ''' <summary>Every file under the folder, by relative path, with its bytes.</summary>
    Private Shared Function Tree(folder As String) As String()
        ' Cutting the folder's length off each path makes the lists of a root and of its copy
        ' comparable; sorting fixes the order, and Base64 lets file bytes compare as strings.
        Return Directory.GetFiles(folder, "*", SearchOption.AllDirectories).OrderBy(Function(f) f).Select(Function(f) f.Substring(folder.Length) & ":" & Convert.ToBase64String(File.ReadAllBytes(f))).ToArray()
    End Function

    <Fact>
    Public Sub BackupCopiesEveryBookAndReplacesAnOlderCopy()
        RunOnUiThread(Sub()
            Dim root As String = NewBook().TrimEnd("\"c)
            WriteEntry("book1")
            ' A second book under Data1 gives the root a subfolder, so the backup has to copy more
            ' than one level.
            ABSubFolder = "Data1\"
            fPathCreateSub()
            WriteEntry("book2")
            Directory.CreateDirectory(ABSimulationFolder)
            File.WriteAllText(ABSiOrderFile, "sheet1")
            Dim before() As String = Tree(root)
            Dim dest As String = NewFolder()
            Dim copy As String = Path.Combine(dest, Path.GetFileName(root))
            Dim shown As String = Nothing, refused As Boolean, first() As String = Nothing
            Dim messages As New List(Of String)
            Using d As New Dialogs()
                d.Handle(Of frmBackup)(Sub(f)
                                           ' Boxes shown while this runs need a second Dialogs (a timer does not tick inside its own tick).
                                           Using inner As New Dialogs()
                                               shown = f.TextBox1.Text & " " & f.Label2.Text
                                               ' No destination has been chosen yet, so this click
                                               ' only warns, and that warning is the first message
                                               ' collected.
                                               f.backupBtn.PerformClick()
                                               ' The root's parent (the copy would be the root) and the root itself (the copy would lie inside it) are refused.
                                               For Each bad In {Path.GetDirectoryName(root), root}
                                                   Using OnCommonDialog(Sub(c) DirectCast(c, FolderBrowserDialog).SelectedPath = bad)
                                                       f.refBtn.PerformClick()
                                                   End Using
                                                   f.backupBtn.PerformClick()
                                               Next
                                               ' Both refusals must leave no copy folder behind and
                                               ' the root byte for byte as it was before.
                                               refused = Not Directory.Exists(copy) AndAlso Tree(root).SequenceEqual(before)
                                               Using OnCommonDialog(Sub(c) DirectCast(c, FolderBrowserDialog).SelectedPath = dest)
                                                   f.refBtn.PerformClick()
                                               End Using
                                               ' Yes answers the replace question and OK the
                                               ' completion box. Each real backup raises both, so
                                               ' one warning, two refusals and two backups make
                                               ' seven messages, the last being the second
                                               ' completion.
                                               inner.Answer("Yes", "OK")
                                               f.backupBtn.PerformClick()
                                               first = Tree(copy)
                                               ' A stray file in the copy and a changed sheet in
                                               ' the root show that the second backup deletes the
                                               ' old copy before copying, rather than merging into
                                               ' it.
                                               File.WriteAllText(Path.Combine(copy, "old.txt"), "old")
                                               File.AppendAllText(ABSiOrderFile, "sheet2")
                                               inner.Answer("Yes", "OK")
                                               f.backupBtn.PerformClick()
                                               messages.AddRange(inner.Messages)
                                           End Using
                                           f.CloseBtn.PerformClick()
                                       End Sub)
                Forms.frmTop.Show()
                Forms.frmTop.BackupBtn.PerformClick()
                Assert.Equal(0, d.Pending)
            End Using
            ' The root was trimmed of its separator above, so the expected text adds it back,
            ' because TextBox1 shows AccountBookPath as stored.
            Assert.Equal(root & "\ フォルダ数：2　ファイル数：5　合計サイズ：1,178 バイト", shown)
            Assert.True(refused)
            Assert.Equal("バックアップ先のフォルダを指定して下さい。", messages(0))
            Assert.Equal({"ルートフォルダ、またはその中にはバックアップできません。" & vbCrLf & "別のバックアップ先のフォルダを指定して下さい。"}, messages.Skip(1).Take(2).Distinct())
            Assert.Equal(7, messages.Count)
            Assert.StartsWith("バックアップが終了しました。", messages(6))
            Assert.Equal(5, first.Length)
            Assert.Equal(before, first)
            Assert.Equal(Tree(root), Tree(copy))
        End Sub)
    End Sub

    ''' <summary>A root holding more than 2 GB shows its full size (a sparse file takes no disk space).</summary>
    <Fact>
    Public Sub SizeOfARootOverTwoGigabytesIsShown()
        RunOnUiThread(Sub()
            Dim big As String = NewBook() & "big.bin"
            Using fs As New FileStream(big, FileMode.Create)
                ' 3L << 30 is 3,221,225,472 bytes, beyond Integer's maximum of 2,147,483,647, so
                ' the label shows this figure only if the size is summed as a Long.
                fs.SetLength(3L << 30)
            End Using
            Dim shown As String = Nothing
            Using d As New Dialogs()
                d.Handle(Of frmBackup)(Sub(f)
                                           shown = f.Label2.Text
                                           f.CloseBtn.PerformClick()
                                       End Sub)
                Forms.frmTop.Show()
                Forms.frmTop.BackupBtn.PerformClick()
            End Using
            ' The file is removed before asserting, so a failed check does not leave it behind.
            File.Delete(big)
            Assert.Equal("フォルダ数：0　ファイル数：1　合計サイズ：3,221,225,472 バイト", shown)
        End Sub)
    End Sub

End Class
