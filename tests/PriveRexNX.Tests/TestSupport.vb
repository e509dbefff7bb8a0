Imports System.IO
Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's forms on a thread of their own, as the program does, gives each test an
''' empty root folder and settings, and answers the message boxes and dialogs the forms show.
''' </summary>
Module TestSupport

    Public ReadOnly ShiftJis As Text.Encoding = Text.Encoding.GetEncoding("shift_jis")

    ''' <summary>The program's My.Forms default instances of the calling thread.</summary>
    Friend ReadOnly Property Forms As Global.PriveRex.NX.My.MyProject.MyForms
        Get
            Return Global.PriveRex.NX.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>
    ''' Runs the body on a new STA thread, so the My.Forms default instances are new for each test.
    ''' </summary>
    Public Sub RunOnUiThread(body As Action)
        Dim failure As Exception = Nothing
        Dim thread As New Thread(Sub()
                                     Try
                                         body()
                                     Catch ex As Exception
                                         failure = ex
                                     Finally
                                         For Each open As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                             open.Dispose()
                                         Next
                                     End Try
                                 End Sub)
        thread.SetApartmentState(ApartmentState.STA)
        thread.Start()
        thread.Join()
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>Lets the form's events and timers run for the given time.</summary>
    Public Sub Pump(Optional ms As Integer = 300)
        Dim until As Date = Now.AddMilliseconds(ms)
        Do
            Application.DoEvents()
            Thread.Sleep(10)
        Loop While Now < until
    End Sub

    ''' <summary>Raises a control's event through its protected On... method, as the mouse or keyboard does.</summary>
    Public Sub Raise(target As Object, method As String, args As EventArgs)
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {args.GetType()}, Nothing).Invoke(target, {args})
    End Sub

    ''' <summary>
    ''' Answers the next colour or folder dialog (under Mono a CommonDialog's form) with the
    ''' action given its dialog, then presses its OK button.
    ''' </summary>
    Public Function OnCommonDialog(answer As Action(Of CommonDialog)) As System.Windows.Forms.Timer
        Dim t As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                   If f.Visible AndAlso f.GetType().Name = "DialogForm" Then
                                       t.Stop()
                                       Dim owner = DirectCast(f.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), CommonDialog)
                                       answer(owner)
                                       Dim ok = owner.GetType().GetFields(BindingFlags.NonPublic Or BindingFlags.Instance).First(Function(x) x.Name.ToLower() = "okbutton")
                                       DirectCast(ok.GetValue(owner), Button).PerformClick()
                                   End If
                               Next
                           End Sub
        t.Start()
        Return t
    End Function

    Public Function NewFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "PriveRexNX.Tests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    ''' <summary>
    ''' Starts from no saved settings (the test command points HOME at an empty folder) and an empty root folder, reads the settings and colours as
    ''' the start does, and opens the book whose sub folder is given ("" for book 1).
    ''' </summary>
    Public Function NewBook(Optional subFolder As String = "") As String
        Try
            DeleteSetting("PriveRex.NX")
        Catch ex As ArgumentException
        End Try
        Dim root As String = NewFolder() & "\"
        SaveSetting("PriveRex.NX", "Startup", "PATH", root)
        registryGetSub()
        Dim colorComp As New TALNOREL_ClassLibrary.BaseColorComp(BaseColor, "render")
        BaseColor = colorComp.BaseColorPro
        BaseMiddleColor = colorComp.BaseMiddleColorPro
        BaseMiddleColor2 = colorComp.BaseMiddleColor2Pro
        BaseLightColor = colorComp.BaseLightColorPro
        perDpiX = 1
        perDpiY = 1
        ABSubFolder = subFolder
        fPathCreateSub()
        Return root
    End Function

End Module

''' <summary>
''' Answers, in order, the message boxes and dialogs that the code under test shows, from a timer
''' on the test's UI thread. A message box with no answer queued gets its OK, No or Cancel.
''' </summary>
Public Class Dialogs
    Implements IDisposable

    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly steps As New Queue(Of Func(Of Form, Boolean))
    Private ReadOnly handled As New HashSet(Of Form)
    Private WithEvents timer As New System.Windows.Forms.Timer With {.Interval = 50, .Enabled = True}

    ''' <summary>Answers the next message boxes with these buttons ("Yes", "No", "OK", "Cancel").</summary>
    Public Function Answer(ParamArray buttons() As String) As Dialogs
        For Each button As String In buttons
            steps.Enqueue(Function(f) IsMessageBox(f) AndAlso Click(f, button))
        Next
        Return Me
    End Function

    ''' <summary>Hands the next open form of type T to the action, which answers it.</summary>
    Public Function Handle(Of T As Form)(action As Action(Of T)) As Dialogs
        steps.Enqueue(Function(f)
                          If Not TypeOf f Is T Then Return False
                          action(DirectCast(f, T))
                          Return True
                      End Function)
        Return Me
    End Function

    Public ReadOnly Property Pending As Integer
        Get
            Return steps.Count
        End Get
    End Property

    Public Shared Function IsMessageBox(f As Form) As Boolean
        Return f.GetType().Name = "MessageBoxForm"
    End Function

    Private Sub timer_Tick(sender As Object, e As EventArgs) Handles timer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
            If Not f.Visible OrElse handled.Contains(f) Then Continue For
            Dim text As String = If(IsMessageBox(f), CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)), Nothing)
            handled.Add(f)
            If text IsNot Nothing Then Messages.Add(text)
            If steps.Count > 0 AndAlso steps.Peek()(f) Then
                steps.Dequeue()
            ElseIf text IsNot Nothing Then
                If Not Click(f, "OK") AndAlso Not Click(f, "No") Then Click(f, "Cancel")
            Else
                handled.Remove(f)
            End If
        Next
    End Sub

    Private Shared Function Click(f As Form, text As String) As Boolean
        For Each c As Control In f.Controls
            If TypeOf c Is Button AndAlso c.Text = text Then
                DirectCast(c, Button).PerformClick()
                Return True
            End If
        Next
        Return False
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        timer.Dispose()
    End Sub
End Class
