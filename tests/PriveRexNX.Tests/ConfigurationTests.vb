Imports System.IO
Imports System.Reflection

''' <summary>The configuration dialog, opened from the top window as the program does.</summary>
Public Class ConfigurationTests

    ''' <summary>
    ''' Opens the configuration from the top window's button and runs body on the open dialog;
    ''' closes it afterwards (answering Yes to the unsaved-changes question).
    ''' </summary>
    Private Shared Sub WithConfiguration(d As Dialogs, body As Action(Of frmConfiguration))
        ' Exceptions raised by body inside the dialog are caught and kept, then rethrown with the
        ' original as the inner exception once the top window's click returns, so a failed
        ' assertion surfaces after the dialog has closed.
        Dim failure As Exception = Nothing
        ' BeginInvoke queues body to run once the dialog is processing messages, so body acts on
        ' the shown dialog and can open message boxes of its own.
        d.Handle(Of frmConfiguration)(Sub(f) f.BeginInvoke(New Action(
            Sub()
                Try
                    body(f)
                Catch ex As Exception
                    failure = ex
                End Try
                ' A body that has already closed the dialog is not closed again; an enabled
                ' kosinBtn is taken as the sign that closing will ask about unsaved settings.
                If f.Visible Then
                    If f.kosinBtn.Enabled Then d.Answer("Yes")
                    f.endBtn.PerformClick()
                End If
            End Sub)))
        Forms.frmTop.ConfigurationBtn.PerformClick()
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    Private Shared Function Setting(name As String) As String
        ' GetSetting reads the value the configuration stored under the program's Startup section.
        Return GetSetting("PriveRex.NX", "Startup", name, Nothing)
    End Function

    Private Shared Sub ChooseFolder(f As frmConfiguration, folder As String)
        ' The hook fills in SelectedPath on the folder dialog that rootBtn then opens, in place of
        ' a user picking a folder.
        OnCommonDialog(Sub(c) DirectCast(c, FolderBrowserDialog).SelectedPath = folder)
        f.rootBtn.PerformClick()
    End Sub

    <Fact>
    Public Sub RootFolderYesCopiesEveryFileAndFolderAndSavesIt()
        RunOnUiThread(Sub()
                          Dim root As String = NewBook()
                          ' A file at the root and a file two folders down check that the copy
                          ' reaches every level.
                          File.WriteAllText(root & "ABKamokuFile.dat", "1000")
                          Directory.CreateDirectory(root & "Data1\ABSimulationFolder")
                          File.WriteAllText(root & "Data1\ABSimulationFolder\s.abd", "x")
                          Dim dest As String = NewFolder()
                          Forms.frmTop.Show()
                          Using d As New Dialogs()
                              WithConfiguration(d, Sub(f)
                                                       ChooseFolder(f, dest)
                                                       ' The chosen folder gets a trailing separator, the
                                                       ' same form the saved setting and AccountBookPath
                                                       ' are expected to hold below.
                                                       Assert.Equal(dest & "\", f.ToolTip1.GetToolTip(f.TextBox1))
                                                       ' Two Yes answers are queued for the questions the
                                                       ' update asks before copying.
                                                       d.Answer("Yes", "Yes")
                                                       f.kosinBtn.PerformClick()
                                                   End Sub)
                              ' The success message confirms the change completed before the
                              ' copied files are read.
                              Assert.Contains(d.Messages, Function(m) m.StartsWith("ルートフォルダの変更処理が正常に終了しました"))
                          End Using
                          Assert.Equal("1000", File.ReadAllText(Path.Combine(dest, "ABKamokuFile.dat")))
                          Assert.Equal("x", File.ReadAllText(Path.Combine(dest, "Data1", "ABSimulationFolder", "s.abd")))
                          Assert.Equal(dest & "\", Setting("PATH"))
                          ' The new root takes effect in memory at once, not only in the saved
                          ' setting.
                          Assert.Equal(dest & "\", AccountBookPath)
                      End Sub)
    End Sub

    <Fact>
    Public Sub RootFolderNoCancelNotEmptyAndMissingFolder()
        RunOnUiThread(Sub()
                          Dim root As String = NewBook()
                          File.WriteAllText(root & "ABKamokuFile.dat", "1000")
                          ' notEmpty and gone are refused because of their state; plain is
                          ' acceptable, which is why Cancel is tried on it.
                          Dim notEmpty As String = NewFolder()
                          File.WriteAllText(Path.Combine(notEmpty, "a.txt"), "a")
                          Dim gone As String = NewFolder()
                          Dim plain As String = NewFolder()
                          Forms.frmTop.Show()
                          Using d As New Dialogs()
                              ' Cancel, a folder that is not empty, and a folder deleted after choosing it change nothing.
                              WithConfiguration(d, Sub(f)
                                                       ChooseFolder(f, plain)
                                                       d.Answer("Cancel")
                                                       f.kosinBtn.PerformClick()
                                                       ChooseFolder(f, notEmpty)
                                                       d.Answer("Yes")
                                                       f.kosinBtn.PerformClick()
                                                       ChooseFolder(f, gone)
                                                       ' The folder is deleted between choosing and
                                                       ' updating, so the missing-folder check must run at
                                                       ' update time; no answer is queued for this update.
                                                       Directory.Delete(gone)
                                                       f.kosinBtn.PerformClick()
                                                   End Sub)
                              Assert.Contains("設定変更は行なわれませんでした。", d.Messages)
                              Assert.Contains("指定したフォルダは空ではありません。中を空にしてからやり直して下さい。", d.Messages)
                              Assert.Contains("指定したフォルダは存在しません。確認後、処理をやり直して下さい。", d.Messages)
                              ' After all three attempts the saved root is unchanged and nothing
                              ' has been copied into plain.
                              Assert.Equal(root, Setting("PATH"))
                              Assert.Empty(Directory.GetFileSystemEntries(plain))
                              ' No takes the folder as it is, without copying.
                              WithConfiguration(d, Sub(f)
                                                       ChooseFolder(f, plain)
                                                       d.Answer("No")
                                                       f.kosinBtn.PerformClick()
                                                   End Sub)
                          End Using
                          ' No saves plain as the new root but copies nothing, and the old root's
                          ' file stays where it was.
                          Assert.Equal(plain & "\", Setting("PATH"))
                          Assert.Empty(Directory.GetFileSystemEntries(plain))
                          Assert.True(File.Exists(root & "ABKamokuFile.dat"))
                      End Sub)
    End Sub

    <Fact>
    Public Sub BaseColourChosenInTheColourDialogIsSavedAndColoursTheNextStart()
        RunOnUiThread(Sub()
                          NewBook()
                          ' The shade at start is kept so the shade derived from the new colour
                          ' can be shown to differ from it.
                          Dim before As Color = BaseMiddleColor2
                          ' ToWin32 packs red + green×256 + blue×65536 and drops alpha, so (0,
                          ' 128, 255) is saved as 32,768 + 16,711,680 = 16,744,448.
                          Dim chosen As Color = Color.FromArgb(0, 128, 255)
                          Forms.frmTop.Show()
                          Using d As New Dialogs()
                              WithConfiguration(d, Sub(f)
                                                       Dim started As Color
                                                       f.TabControl1.SelectedTab = f.SSTab1_TabPage2
                                                       OnCommonDialog(Sub(c)
                                                                          started = DirectCast(c, ColorDialog).Color
                                                                          DirectCast(c, ColorDialog).Color = chosen
                                                                      End Sub)
                                                       f.ColorBtn1.PerformClick()
                                                       ' Using ToWin32 on both sides ignores alpha, so only
                                                       ' the red, green and blue of the dialog's starting
                                                       ' colour must match BaseColor.
                                                       Assert.Equal(ColorTranslator.ToWin32(BaseColor), ColorTranslator.ToWin32(started))
                                                       ' The preview label takes the chosen colour before
                                                       ' anything is saved.
                                                       Assert.Equal(chosen.ToArgb(), f.Label1.BackColor.ToArgb())
                                                       f.kosinBtn.PerformClick()
                                                   End Sub)
                          End Using
                          Assert.Equal(CStr(ColorTranslator.ToWin32(chosen)), Setting("BaseColor"))
                          ' The start reads the setting and derives the other colours from it.
                          registryGetSub()
                          Dim colorComp As New TALNOREL_ClassLibrary.BaseColorComp(BaseColor, "render")
                          Assert.Equal(chosen.ToArgb(), colorComp.BaseColorPro.ToArgb())
                          Assert.NotEqual(before.ToArgb(), colorComp.BaseMiddleColor2Pro.ToArgb())
                          ' The shades are checked only for order: the light one must be brighter
                          ' than the middle one.
                          Assert.True(colorComp.BaseLightColorPro.GetBrightness() > colorComp.BaseMiddleColorPro.GetBrightness())
                      End Sub)
    End Sub

    <Fact>
    Public Sub LongRootFolderIsShortenedToFitItsBox()
        RunOnUiThread(Sub()
                          NewBook()
                          ' Two 60-character folders make the path far wider than the box, so the
                          ' form has to shorten it for display.
                          AccountBookPath = "/tmp/" & New String("a"c, 60) & "/" & New String("b"c, 60) & "/root\"
                          Forms.frmTop.Show()
                          Using d As New Dialogs()
                              WithConfiguration(d, Sub(f)
                                                       Assert.Contains("...", f.TextBox1.Text)
                                                       ' The last folder stays whole at the end, the
                                                       ' shortened text fits the box's client width, and
                                                       ' the tooltip keeps the full path.
                                                       Assert.EndsWith("root\", f.TextBox1.Text)
                                                       Assert.True(TextRenderer.MeasureText(f.TextBox1.Text, f.TextBox1.Font).Width <= f.TextBox1.ClientSize.Width)
                                                       Assert.Equal(AccountBookPath, f.ToolTip1.GetToolTip(f.TextBox1))
                                                   End Sub)
                          End Using
                      End Sub)
    End Sub

    <Fact>
    Public Sub YearStartIsSavedAndTheYearRangesFollowIt()
        RunOnUiThread(Sub()
                          NewBook()
                          Forms.frmTop.Show()
                          Using d As New Dialogs()
                              WithConfiguration(d, Sub(f)
                                                       ' RadioButton2 is selected by default; RadioButton1
                                                       ' saves KisyuType 0 and RadioButton2 saves 1.
                                                       Assert.True(f.RadioButton2.Checked)
                                                       f.RadioButton1.Checked = True
                                                       f.ComboBox1.SelectedItem = "04/01"
                                                       f.kosinBtn.PerformClick()
                                                   End Sub)
                              Assert.Equal("0", Setting("KisyuType"))
                              Assert.Equal("04/01", Setting("KisyuMMDD"))
                              ' Under type 0 with 04/01, year 2024 runs from 2023/04/01 to
                              ' 2024/03/31: the named year is the one the period ends in, and the
                              ' period ends the day before the next start.
                              Assert.Equal("2023/04/01", sYYYYMMDDCompFunc("2024"))
                              Assert.Equal("2024/03/31", eYYYYMMDDCompFunc("2024"))
                              WithConfiguration(d, Sub(f)
                                                       Assert.True(f.RadioButton1.Checked)
                                                       Assert.Equal("04/01", f.ComboBox1.Text)
                                                       f.RadioButton2.Checked = True
                                                       f.ComboBox1.SelectedItem = "02/29"
                                                       f.kosinBtn.PerformClick()
                                                   End Sub)
                          End Using
                          Assert.Equal("1", Setting("KisyuType"))
                          ' Under type 1 the named year is the one the period starts in. A 02/29
                          ' start falls back to 02/28 in years without that day, as 2025 shows,
                          ' and each period ends the day before the following year's start, so
                          ' 2024 ends on 2025/02/27.
                          Assert.Equal("2024/02/29", sYYYYMMDDCompFunc("2024"))
                          Assert.Equal("2025/02/27", eYYYYMMDDCompFunc("2024"))
                          Assert.Equal("2025/02/28", sYYYYMMDDCompFunc("2025"))
                          Assert.Equal("2026/02/27", eYYYYMMDDCompFunc("2025"))
                      End Sub)
    End Sub

    <Fact>
    Public Sub LoginNeedsTwoMatchingPasswordsAndIsReadAtTheNextStart()
        RunOnUiThread(Sub()
                          NewBook()
                          Forms.frmTop.Show()
                          Using d As New Dialogs()
                              WithConfiguration(d, Sub(f)
                                                       f.TabControl1.SelectedTab = f.SSTab1_TabPage3
                                                       ' The password boxes appear only once Check5 is
                                                       ' checked.
                                                       Assert.False(f.TextBox2.Visible)
                                                       f.Check5.CheckState = CheckState.Checked
                                                       Assert.True(f.TextBox2.Visible AndAlso f.TextBox3.Visible)
                                                       f.TextBox2.Text = "pass"
                                                       f.TextBox3.Text = "pasS"
                                                       f.kosinBtn.PerformClick()
                                                       ' A mismatch saves nothing, so loginFlag is still
                                                       ' the empty setting at this point.
                                                       Assert.Equal("", Setting("loginFlag"))
                                                       f.TextBox3.Text = "pass"
                                                       f.kosinBtn.PerformClick()
                                                   End Sub)
                              Assert.Contains("パスワードに誤りがあります", d.Messages)
                          End Using
                          ' Clearing the in-memory values first proves that registryGetSub is what
                          ' sets them again.
                          loginFlag = False
                          Password1 = ""
                          registryGetSub()
                          Assert.True(loginFlag)
                          ' Only a salted hash of the password is saved; it is kept when the boxes still hold it.
                          Assert.DoesNotContain("pass", Password1)
                          ' PasswordHashFunction takes its salt from the stored value, so hashing
                          ' the right password against it reproduces the stored text; frmLogin's
                          ' check relies on the same equality.
                          Assert.Equal(Password1, PasswordHashFunction("pass", Password1))
                          Dim saved As String = Password1
                          Using d As New Dialogs()
                              WithConfiguration(d, Sub(f)
                                                       f.TextBox4.Text = "家計"
                                                       f.kosinBtn.PerformClick()
                                                   End Sub)
                          End Using
                          ' Comparing against the earlier copy shows that the second update drew
                          ' no new salt.
                          Assert.Equal(saved, Setting("Password1"))
                      End Sub)
    End Sub

    <Fact>
    Public Sub BookTitlesRenameTheTopButtonsAndAnEmptyTitleIsRefused()
        RunOnUiThread(Sub()
                          NewBook()
                          Forms.frmTop.Show()
                          Using d As New Dialogs()
                              WithConfiguration(d, Sub(f)
                                                       ' TextBox4 holds the first book's title and TextBox8
                                                       ' the fifth, matching KaikeiBtn1 and KaikeiBtn5.
                                                       f.TextBox4.Text = "家計"
                                                       f.TextBox8.Text = "旅行"
                                                       f.TextBox6.Text = ""
                                                       ' Emptying a title is refused at once: the box
                                                       ' returns to its default title and a message is
                                                       ' shown.
                                                       Assert.Equal("会計3", f.TextBox6.Text)
                                                       f.kosinBtn.PerformClick()
                                                   End Sub)
                              Assert.Contains("未入力は誤りです", d.Messages)
                          End Using
                          ' All five titles are saved as one tab-separated setting, with untouched
                          ' ones keeping their default names.
                          Assert.Equal("家計" & vbTab & "会計2" & vbTab & "会計3" & vbTab & "会計4" & vbTab & "旅行", Setting("BookTitle"))
                          Assert.Equal("家計", Forms.frmTop.KaikeiBtn1.Text)
                          Assert.Equal("旅行", Forms.frmTop.KaikeiBtn5.Text)
                      End Sub)
    End Sub

    <Fact>
    Public Sub ClosingWithUnsavedChangesAsksAndNoKeepsTheDialogOpen()
        RunOnUiThread(Sub()
                          NewBook()
                          Forms.frmTop.Show()
                          Using d As New Dialogs()
                              WithConfiguration(d, Sub(f)
                                                       ' Checking Check5 leaves a change unsaved, so
                                                       ' closing asks first.
                                                       f.Check5.CheckState = CheckState.Checked
                                                       d.Answer("No")
                                                       ' No to the closing question keeps the dialog open
                                                       ' with the change still in place.
                                                       f.endBtn.PerformClick()
                                                       Assert.True(f.Visible)
                                                       d.Answer("Yes")
                                                       f.endBtn.PerformClick()
                                                       Assert.False(f.Visible)
                                                   End Sub)
                              Assert.Contains("更新されていない設定があります。終了してもいいですか？", d.Messages)
                          End Using
                          ' Yes closes without saving, so the login setting is still empty.
                          Assert.Equal("", Setting("loginFlag"))
                      End Sub)
    End Sub

End Class
