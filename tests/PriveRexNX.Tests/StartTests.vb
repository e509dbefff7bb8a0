Imports System.Collections.ObjectModel
Imports System.IO
Imports System.Runtime.InteropServices

Public Class StartTests

    <Fact>
    Public Sub TopWindowShowsTheFiveBookTitles()
        RunOnUiThread(Sub()
            NewBook()
            ' The titles are saved as one tab-separated value; registryGetSub must read them
            ' before the form is shown, and the first and fifth buttons show the first and last
            ' parts.
            SaveSetting("PriveRex.NX", "Startup", "BookTitle", "家計" & vbTab & "B" & vbTab & "C" & vbTab & "D" & vbTab & "E")
            registryGetSub()
            Forms.frmTop.Show()
            Assert.Equal("家計", Forms.frmTop.KaikeiBtn1.Text)
            Assert.Equal("E", Forms.frmTop.KaikeiBtn5.Text)
        End Sub)
    End Sub

    ''' <summary>Runs the program's start handler, as the start does before the top window.</summary>
    Friend Shared Sub RunStartup()
        ' A fresh MyApplication and an empty argument list stand in for a real launch. The handler
        ' is private, so it is found by name through reflection and invoked with the application
        ' as its sender.
        Dim app As New Global.PriveRex.NX.My.MyApplication()
        Dim args As New ApplicationServices.StartupEventArgs(New ReadOnlyCollection(Of String)(New List(Of String)))
        GetType(Global.PriveRex.NX.My.MyApplication).GetMethod("MyApplication_Startup", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(app, {app, args})
    End Sub

    ''' <summary>A saved root folder that is gone is made again on Yes; the saved colour and titles are applied.</summary>
    <Fact>
    Public Sub StartMakesAMissingRootFolderOnYesAndAppliesTheSettings()
        RunOnUiThread(Sub()
            NewBook()
            Dim gone As String = NewFolder()
            Directory.Delete(gone)
            ' The saved path keeps a trailing backslash, and the later check expects
            ' AccountBookPath to hold it unchanged.
            SaveSetting("PriveRex.NX", "Startup", "PATH", gone & "\")
            ' The colour is stored as its Win32 integer form, the way the start reads it back.
            SaveSetting("PriveRex.NX", "Startup", "BaseColor", ColorTranslator.ToWin32(Color.FromArgb(0, 96, 160)))
            SaveSetting("PriveRex.NX", "Startup", "BookTitle", "A" & vbTab & "B" & vbTab & "C" & vbTab & "D" & vbTab & "E")
            Using d As New Dialogs()
                d.Answer("Yes")
                RunStartup()
                ' Single() also asserts that exactly one message box appeared during the start.
                Assert.Contains("ルートフォルダが存在しません", d.Messages.Single())
            End Using
            Assert.True(Directory.Exists(gone))
            Assert.Equal(gone & "\", AccountBookPath)
            ' The expected shades come from BaseColorComp applied to the saved colour, so the test
            ' checks that the start derived all four shades from it.
            Dim comp As New TALNOREL_ClassLibrary.BaseColorComp(Color.FromArgb(0, 96, 160), "render")
            Assert.Equal({comp.BaseColorPro, comp.BaseMiddleColorPro, comp.BaseMiddleColor2Pro, comp.BaseLightColorPro}, {BaseColor, BaseMiddleColor, BaseMiddleColor2, BaseLightColor})
            Assert.Equal("E", BookTitle(4))
        End Sub)
    End Sub

    <Fact>
    Public Sub StartClearsReadOnlyFilesInTheRootFolder()
        RunOnUiThread(Sub()
            Dim root As String = NewBook()
            Directory.CreateDirectory(root & "Data1")
            Dim data As String = root & "Data1\AccountData.dat"
            File.WriteAllText(data, "x")
            ' With the read-only flag set, the test can check that the start clears it on files
            ' found under the root folder.
            File.SetAttributes(data, FileAttributes.ReadOnly)
            RunStartup()
            Assert.False(File.GetAttributes(data).HasFlag(FileAttributes.ReadOnly))
        End Sub)
    End Sub

    Private Declare Function XOpenDisplay Lib "libX11.so.6" (name As IntPtr) As IntPtr
    Private Declare Function XDefaultRootWindow Lib "libX11.so.6" (display As IntPtr) As IntPtr
    Private Declare Function XQueryTree Lib "libX11.so.6" (display As IntPtr, w As IntPtr, ByRef root As IntPtr, ByRef parent As IntPtr, ByRef children As IntPtr, ByRef count As Integer) As Integer
    Private Declare Function XInternAtom Lib "libX11.so.6" (display As IntPtr, name As String, onlyIfExists As Boolean) As IntPtr
    Private Declare Function XGetWindowProperty Lib "libX11.so.6" (display As IntPtr, w As IntPtr, prop As IntPtr, offset As IntPtr, length As IntPtr, delete As Boolean, reqType As IntPtr, ByRef actualType As IntPtr, ByRef format As Integer, ByRef count As IntPtr, ByRef after As IntPtr, ByRef data As IntPtr) As Integer
    Private Declare Function XFree Lib "libX11.so.6" (data As IntPtr) As Integer
    Private Declare Function XCloseDisplay Lib "libX11.so.6" (display As IntPtr) As Integer

    ''' <summary>How many top-level windows on the X display have this title (the program's message boxes share its title).</summary>
    Private Shared Function WindowsTitled(title As String) As Integer
        Dim display As IntPtr = XOpenDisplay(IntPtr.Zero)
        Dim root, parent, children As IntPtr, count, found As Integer
        ' Only direct children of the root window are listed, so only top-level windows are
        ' counted.
        XQueryTree(display, XDefaultRootWindow(display), root, parent, children, count)
        Dim netName As IntPtr = XInternAtom(display, "_NET_WM_NAME", False)
        For i As Integer = 0 To count - 1
            Dim w As IntPtr = Marshal.ReadIntPtr(children, i * IntPtr.Size)
            Dim type, n, after, data As IntPtr, format As Integer
            ' The length is in 32-bit units, so up to 1024 bytes of the title are read. A zero
            ' result with non-null data means the window has the property.
            If XGetWindowProperty(display, w, netName, IntPtr.Zero, New IntPtr(256), False, IntPtr.Zero, type, format, n, after, data) = 0 AndAlso data <> IntPtr.Zero Then
                ' n is the number of 8-bit items returned, so it is used as the byte count.
                Dim bytes(n.ToInt32() - 1) As Byte
                Marshal.Copy(data, bytes, 0, bytes.Length)
                If Text.Encoding.UTF8.GetString(bytes) = title Then found += 1
                XFree(data)
            End If
        Next
        ' Both each property buffer and the child list are allocated by Xlib and are freed with
        ' XFree.
        If children <> IntPtr.Zero Then XFree(children)
        XCloseDisplay(display)
        Return found
    End Function

    Private Shared Function StartExe(home As String) As Process
        ' The built assembly is run under mono as a separate process, not inside the test runner.
        Dim info As New ProcessStartInfo("mono", """" & New Uri(GetType(frmTop).Assembly.CodeBase).LocalPath & """") With {.UseShellExecute = False}
        ' HOME points the emulated registry at the test's own folder, so the child starts with no
        ' saved settings.
        info.EnvironmentVariables("HOME") = home
        ' MONO_IOMAP=all lets the program's backslash paths and mixed-case names resolve on this
        ' file system.
        info.EnvironmentVariables("MONO_IOMAP") = "all"
        Return Process.Start(info)
    End Function

    Private Shared Function WaitFor(condition As Func(Of Boolean)) As Boolean
        ' The condition is polled every 100 ms for 300 tries, giving about 30 seconds before the
        ' helper returns False.
        For i As Integer = 1 To 300
            If condition() Then Return True
            Threading.Thread.Sleep(100)
        Next
        Return False
    End Function

    ''' <summary>
    ''' The built program started with no settings saves the default root folder as PATH, makes it and
    ''' shows the top window; a second start on the same settings is refused with a message in the first.
    ''' </summary>
    <Fact>
    Public Sub FirstStartSavesTheDefaultRootFolderAndASecondStartIsRefused()
        Dim home As String = NewFolder()
        ' This is where the emulated registry keeps the Startup values for this HOME.
        Dim values As String = Path.Combine(home, ".mono/registry/CurrentUser/software/vb and vba program settings/priverex.nx/startup/values.xml")
        Dim title As String = "徒然AccountBook.NX"
        ' Windows with this title that are already open are counted first, so the later checks
        ' look only for new ones.
        Dim already As Integer = WindowsTitled(title)
        Dim first As Process = StartExe(home)
        Try
            Assert.True(WaitFor(Function() WindowsTitled(title) = already + 1))
            ' The default root folder is saved with a trailing backslash, which is why the match
            ' includes it.
            Assert.Contains(">/AccountBook_Folder\<", File.ReadAllText(values))
            Assert.True(Directory.Exists("/AccountBook_Folder"))
            Dim second As Process = StartExe(home)
            Assert.True(second.WaitForExit(30000))
            ' A count of two more windows shows the refusal message box from the first process,
            ' because it shares the program's title.
            Assert.True(WaitFor(Function() WindowsTitled(title) = already + 2))
            Assert.False(first.HasExited)
        Finally
            ' The first process is killed even when an assertion fails, so no window remains for
            ' later tests.
            If Not first.HasExited Then first.Kill()
        End Try
    End Sub

End Class
