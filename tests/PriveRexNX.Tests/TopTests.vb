Imports System.IO

''' <summary>The top window's buttons and the main window's menus, toolbar and exit.</summary>
Public Class TopTests

    ''' <summary>
    ''' A click on a toolbar button: Mono's PerformClick of a ToolStripButton does not raise the
    ''' toolbar's ItemClicked, which the main window handles.
    ''' </summary>
    Private Shared Sub Click(item As ToolStripItem)
        ' Menu items take the plain PerformClick path; any other item is clicked by calling the
        ' protected OnItemClicked of its owning ToolStrip, so item.Owner must not be Nothing.
        If TypeOf item Is ToolStripMenuItem Then
            item.PerformClick()
        Else
            GetType(ToolStrip).GetMethod("OnItemClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(item.Owner, {New ToolStripItemClickedEventArgs(item)})
        End If
    End Sub

    <Fact>
    Public Sub EachBookButtonOpensItsBookAndClosingShowsTheTopAgain()
        RunOnUiThread(Sub()
            Dim root As String = NewBook()
            Using d As New Dialogs()
                Dim top As frmTop = Forms.frmTop
                top.Show()
                ' Button n opens book n+1: the first uses the root folder itself and the rest use
                ' Data1\ to Data4\, so for n = 2 the folder is root & "Data2\" and the title reads
                ' 会計3.
                Dim buttons() As Button = {top.KaikeiBtn1, top.KaikeiBtn2, top.KaikeiBtn3, top.KaikeiBtn4, top.KaikeiBtn5}
                For n As Integer = 0 To 4
                    Dim subFolder As String = If(n = 0, "", "Data" & n & "\")
                    buttons(n).PerformClick()
                    Pump()
                    Assert.False(top.Visible)
                    Assert.Equal("徒然AccountBook.NX／会計" & (n + 1) & "／入力＆閲覧", Forms.frmMDIForm.Text)
                    Assert.Equal(root & subFolder & "AccountData.dat", ABDataPath)
                    Assert.True(Directory.Exists(root & subFolder))
                    ' Exiting the main window brings the top window back, which the next pass of
                    ' the loop needs before it can click the following button.
                    Forms.frmMDIForm.mnExit.PerformClick()
                    Pump()
                    Assert.True(top.Visible)
                Next
                ' Each of the five fresh books yields exactly one message with this prefix, so the
                ' count equals the number of buttons clicked.
                Assert.Equal(5, d.Messages.FindAll(Function(m) m.StartsWith("最初に科目登録用")).Count)
                top.CloseBtn.PerformClick()
                Assert.True(top.IsDisposed)
            End Using
        End Sub)
    End Sub

    <Fact>
    Public Sub MenusFollowTheItemFileAndSwitchTheSixScreens()
        RunOnUiThread(Sub()
            NewBook()
            Using New Dialogs()
                Forms.frmTop.Show()
                Forms.frmTop.KaikeiBtn1.PerformClick()
                Pump()
                Dim m As frmMDIForm = Forms.frmMDIForm
                ' With the item file still empty, only the item-entry and simulation screens are
                ' reachable from the menu, and the toolbar below must agree item for item.
                Assert.Equal({False, True, False, False, False, True}, {m.mnABInput.Enabled, m.mnKamoku.Enabled, m.mnYosanInput.Enabled, m.mnSummary.Enabled, m.mnSearch.Enabled, m.mnSimulation.Enabled})
                Assert.Equal({False, True, False, False, False, True}, {m.tsABInput.Enabled, m.tsKamoku.Enabled, m.tsYosanInput.Enabled, m.tsSummary.Enabled, m.tsSearch.Enabled, m.tsSimulation.Enabled})

                ' One tab-separated item row, written in Shift-JIS, is enough for every other
                ' screen to become reachable in the loop that follows.
                File.WriteAllText(ABKamokuPath, "1001" & vbTab & "給与" & vbTab & "1" & vbTab & "0" & vbCrLf, ShiftJis)
                Dim menus() As ToolStripItem = {m.mnKamoku, m.mnYosanInput, m.mnSummary, m.mnSearch, m.mnSimulation, m.mnABInput}
                Dim tools() As ToolStripItem = {m.tsKamoku, m.tsYosanInput, m.tsSummary, m.tsSearch, m.tsSimulation, m.tsABInput}
                Dim screens() As Type = {GetType(frmKamokuInput), GetType(frmYosanInput), GetType(frmSummary), GetType(frmSearch), GetType(frmSimulation), GetType(frmABInput)}
                ' Menus and toolbar run the same six steps in the same order, with the entry
                ' screen last, because that is the screen active when the loop starts.
                For Each items As ToolStripItem() In {menus, tools}
                    For i As Integer = 0 To 5
                        Click(items(i))
                        Pump()
                        Assert.IsType(screens(i), m.ActiveMdiChild)
                        Assert.False(items(i).Enabled)
                        ' (i + 5) Mod 6 is the previous index, so for i = 0 it is 5: clicking an
                        ' item disables it and re-enables the item of the screen just left.
                        Assert.True(items((i + 5) Mod 6).Enabled)
                    Next
                Next

                ' Ending on frmYosanInput fixes the CurrentView value that is written at exit and
                ' checked below.
                m.mnYosanInput.PerformClick()
                Pump()
                ' Known bounds let the four MDI position and size settings saved at exit be
                ' compared as strings.
                m.Bounds = New Rectangle(30, 40, 900, 600)
                Click(m.tsExit)
                Pump()
                Assert.True(m.IsDisposed)
                Assert.True(Forms.frmTop.Visible)
                Assert.Equal("2", GetSetting("PriveRex.NX", "Startup", "CurrentView"))
                Assert.Equal({"30", "40", "900", "600"}, {"MDILeft", "MDITop", "MDIWidth", "MDIHeight"}.Select(Function(k) GetSetting("PriveRex.NX", "Startup", k)).ToArray())
            End Using
        End Sub)
    End Sub

    ''' <summary>The menu and toolbar start calc.exe found on PATH, or say that it is missing.</summary>
    <Fact>
    Public Sub CalculatorStartsCalcExeFromPathOrSaysItIsMissing()
        ' A shell script named calc.exe touches a marker file when it runs, so the test needs
        ' /bin/sh and chmod and proves the launch by the file appearing.
        Dim bin As String = NewFolder()
        Dim marker As String = Path.Combine(bin, "started")
        File.WriteAllText(Path.Combine(bin, "calc.exe"), "#!/bin/sh" & vbLf & "touch '" & marker & "'" & vbLf)
        Process.Start("chmod", "+x " & Path.Combine(bin, "calc.exe")).WaitForExit()
        Dim oldPath As String = Environment.GetEnvironmentVariable("PATH")
        Try
            RunOnUiThread(Sub()
                NewBook()
                Using d As New Dialogs()
                    Forms.frmTop.Show()
                    Forms.frmTop.KaikeiBtn1.PerformClick()
                    Pump()
                    ' PATH is changed only after the book is open, with the test folder put first
                    ' and ':' as the separator.
                    Environment.SetEnvironmentVariable("PATH", bin & ":" & oldPath)
                    Forms.frmMDIForm.mnCalculator.PerformClick()
                    ' The launch does not wait for the script, so this polls up to 100 times at 50
                    ' ms, about five seconds, for the marker.
                    For i As Integer = 1 To 100
                        If File.Exists(marker) Then Exit For
                        Threading.Thread.Sleep(50)
                    Next
                    Assert.True(File.Exists(marker))
                    ' With no calc.exe anywhere on PATH, the toolbar click must add exactly one
                    ' message, counted from the value saved just below.
                    Environment.SetEnvironmentVariable("PATH", "/nonexistent")
                    Dim before As Integer = d.Messages.Count
                    Click(Forms.frmMDIForm.tsCalculator)
                    Pump()
                    Assert.Equal({"Windows標準の電卓プログラムが見つかりません"}, d.Messages.Skip(before).ToArray())
                End Using
            End Sub)
        Finally
            ' PATH is restored here so that a failed assertion does not leave other tests with the
            ' altered search path.
            Environment.SetEnvironmentVariable("PATH", oldPath)
        End Try
    End Sub

    ''' <summary>The help page ships beside the program, where the help button looks for it.</summary>
    <Fact>
    Public Sub HelpButtonLooksForThePageBesideTheProgram()
        RunOnUiThread(Sub()
            NewBook()
            ' The program's own folder (xunit runs a shadow copy of the assembly).
            Dim page As String = Path.GetDirectoryName(New Uri(GetType(frmTop).Assembly.CodeBase).LocalPath) & "\Html\Help.html"
            ' The page must be copied beside the assembly and contain this heading text; the click
            ' below is asserted only by not throwing.
            Assert.True(File.Exists(page))
            Assert.Contains("予測シート", File.ReadAllText(page))
            Using New Dialogs()
                Forms.frmTop.Show()
                Forms.frmTop.HelpBtn.PerformClick()
            End Using
        End Sub)
    End Sub

    <Fact>
    Public Sub VersionButtonShowsTheInformationBesideTheButton()
        RunOnUiThread(Sub()
            NewBook()
            Using d As New Dialogs()
                Dim top As frmTop = Forms.frmTop
                top.Show()
                ' Screen coordinates of the button's top-left corner; the About form is expected
                ' 200 pixels to its right at the same height.
                Dim pt As Point = top.VersionBtn.PointToScreen(Point.Empty)
                Dim seen As frmAbout = Nothing
                Dim shown As String() = Nothing
                ' The handler reads the form's location and labels while it is shown, then closes
                ' it with its own button, which lets PerformClick return and the assertions below
                ' run.
                d.Handle(Of frmAbout)(Sub(f)
                                          seen = f
                                          shown = {f.Location.ToString(), f.Label1.Text, f.Label2.Text, f.Label3.Text}
                                          f.CloseBtn.PerformClick()
                                      End Sub)
                top.VersionBtn.PerformClick()
                Assert.Equal({New Point(pt.X + 200, pt.Y).ToString(), "PriveRex.NX", "バージョン 1.0.0.0", "Copyright © PriveRex.NX"}, shown)
                Assert.False(seen.Visible)
            End Using
        End Sub)
    End Sub

End Class
