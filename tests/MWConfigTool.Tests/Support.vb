Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports MW_ConfigTool
Imports MW_ConfigTool.My
Imports Res = MW_ConfigTool.My.Resources.Resources
Imports Xunit

' The tests share one serial port, one update server and the program's module state.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A stand-in from stubs/, started by New and stopped by Dispose.
''' </summary>
Friend NotInheritable Class StandIn
    Implements IDisposable

    Private ReadOnly Script As Process

    Private Sub New(Command As String, Ready As Func(Of Boolean))
        Script = Process.Start("bash", Command)
        Assert.True(UI.WaitFor(Ready), "stand-in did not start: " & Command)
    End Sub

    ''' <summary>
    ''' Where the car writes an uploaded firmware image.
    ''' </summary>
    Friend Const CarImage As String = "/tmp/measuring-car-test.bin"

    ''' <summary>
    ''' The measuring car on /dev/ttyUSB0, with its factory settings.
    ''' </summary>
    Friend Shared Function Car() As StandIn
        File.Delete(CarImage)
        Dim Started As Date = Now
        ' The car program sends its first header half a second after it has started.
        Return New StandIn(Repo("stubs/measuring-car.sh") & " " & CarImage,
                           Function() File.Exists("/dev/ttyUSB0") AndAlso Now > Started.AddSeconds(2))
    End Function

    ''' <summary>
    ''' The update server, serving a versions file that says CT:Version.
    ''' </summary>
    Friend Shared Function UpdateServer(Version As String) As StandIn
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "update-server-test")
        Directory.CreateDirectory(Folder)
        File.WriteAllText(Path.Combine(Folder, "55050_Versions.txt"), "CT:" & Version & vbCrLf & "MW:1.10" & vbCrLf & "PA:1.00" & vbCrLf)
        Return New StandIn(Repo("stubs/update-server.sh") & " " & Folder, AddressOf ServerAnswers)
    End Function

    Private Shared Function ServerAnswers() As Boolean
        Try
            Using Client As New Net.Sockets.TcpClient("127.0.0.1", 80)
                Return True
            End Using
        Catch ex As Net.Sockets.SocketException
            Return False
        End Try
    End Function

    Friend Shared Function Repo(RelativePath As String) As String
        Dim Folder As String = AppDomain.CurrentDomain.BaseDirectory
        While Not Directory.Exists(Path.Combine(Folder, "stubs"))
            Folder = Path.GetDirectoryName(Folder.TrimEnd("/"c))
        End While
        Return Path.Combine(Folder, RelativePath)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Process.Start("kill", Script.Id.ToString()).WaitForExit()
        Script.WaitForExit(10000)
    End Sub
End Class

Friend Module UI
    ''' <summary>
    ''' Keeps the UI running until Condition holds; False when Seconds have passed first.
    ''' </summary>
    Friend Function WaitFor(Condition As Func(Of Boolean), Optional Seconds As Double = 10) As Boolean
        Dim Deadline As Date = Now.AddSeconds(Seconds)
        While Not Condition()
            If Now > Deadline Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
        Return True
    End Function

    ''' <summary>
    ''' A new main window, made by the program's start (My.Application.OnCreateMainForm) and shown.
    ''' </summary>
    Friend Function MainWindow() As frm_Main
        Main.USB_Port = Nothing
        Dim App As Object = MyProject.Application
        App.GetType().GetMethod("OnCreateMainForm", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(App, Nothing)
        Dim Window As frm_Main = MyProject.Forms.frm_Main
        Window.Show()
        Return Window
    End Function

    ''' <summary>
    ''' Runs Act with a new main window, and drops the window after, so that the next test gets a
    ''' new one. (Closing it would end the process.)
    ''' </summary>
    Friend Sub WithWindow(Act As Action(Of frm_Main))
        Dim Window As frm_Main = MainWindow()
        Try
            Act(Window)
        Finally
            Window.Hide()
            MyProject.Forms.frm_Main = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Connects the window to the running car by its own auto-detect.
    ''' </summary>
    Friend Sub Connect(Window As frm_Main)
        Window.cmd_Connect.PerformClick()
        Assert.Equal(Res.Connected, Window.l_State.Text)
        ' Auto-detect's thread closes its trial port just after this; a user's next click comes
        ' later than that.
        Assert.True(WaitFor(Function() Not Main.USB_Port.IsOpen), "port left open")
    End Sub

    ''' <summary>
    ''' Runs Act with the main window connected to a newly started car.
    ''' </summary>
    Friend Sub WithCar(Act As Action(Of frm_Main))
        Using Car As StandIn = StandIn.Car()
            WithWindow(Sub(Window)
                           Connect(Window)
                           Act(Window)
                       End Sub)
        End Using
    End Sub

    ''' <summary>
    ''' Clicks Button once its window takes clicks again: the owner of a dialog that has just
    ''' closed is enabled a moment later, and PerformClick does nothing until then.
    ''' </summary>
    Friend Sub Click(Button As Button)
        Assert.True(WaitFor(Function() Button.CanSelect), Button.Name & " takes no click")
        Button.PerformClick()
    End Sub

    ''' <summary>
    ''' Clicks Button and works the modal dialog of type T that it opens with Act.
    ''' </summary>
    Friend Sub Use(Of T As Form)(Button As Button, Act As Action(Of T))
        Dim Dialog As New OnDialog(Of T)(Act)
        Click(Button)
        Dialog.Check()
    End Sub

    ''' <summary>
    ''' Shows Dialog and cancels it with its Cancel button before any answer has come, then keeps
    ''' the UI running for longer than the dialog's retries take.
    ''' </summary>
    Friend Sub CancelBeforeAnAnswer(Of T As Form)(Dialog As T, Cancel As Func(Of T, Button))
        Dim Closing As New OnDialog(Of T)(Sub(Shown) Cancel(Shown).PerformClick())
        Dialog.ShowDialog()
        Closing.Check()
        WaitFor(Function() False, 1)
    End Sub

    ''' <summary>
    ''' Clicks Button and answers the message box that it shows with the button Reply. Gives back
    ''' the message.
    ''' </summary>
    Friend Function Answer(Button As Button, Reply As String) As String
        Dim Text As String = Nothing
        Dim Box As New OnDialog(Of Form)(
            Sub(Dialog)
                Text = CStr(Dialog.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Dialog))
                Dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = Reply).PerformClick()
            End Sub, Function(Dialog) Dialog.GetType().Name = "MessageBoxForm")
        Click(Button)
        Box.Check()
        Return Text
    End Function
End Module

''' <summary>
''' Works a modal dialog as a user would: when a form of type T (that Matches) shows, Act runs on it
''' from a UI timer. Check gives back what went wrong in Act, or that the dialog never came.
''' </summary>
Friend Class OnDialog(Of T As Form)
    Private WithEvents Timer As New Timer With {.Interval = 50}
    Private ReadOnly Act As Action(Of T)
    Private ReadOnly Matches As Func(Of Form, Boolean)
    Private Shown As Boolean
    Private Failure As Exception

    Friend Sub New(Act As Action(Of T), Optional Matches As Func(Of Form, Boolean) = Nothing)
        Me.Act = Act
        Me.Matches = If(Matches, Function(Dialog) True)
        Timer.Start()
    End Sub

    Private Sub Timer_Tick(sender As Object, e As EventArgs) Handles Timer.Tick
        For Each Dialog As Form In Application.OpenForms
            If TypeOf Dialog Is T AndAlso Dialog.Visible AndAlso Matches(Dialog) AndAlso InLoop(Dialog) Then
                Timer.Stop()
                Shown = True
                Try
                    Act(DirectCast(Dialog, T))
                Catch ex As Exception
                    Failure = ex
                    Dialog.Hide()
                End Try
                Return
            End If
        Next
    End Sub

    ''' <summary>
    ''' Whether Dialog's modal loop runs: ShowDialog disables the other windows just before, while
    ''' showing the dialog can already run this timer. A dialog closed before its loop is disposed.
    ''' </summary>
    Private Shared Function InLoop(Dialog As Form) As Boolean
        Dim IsEnabled As MethodInfo = GetType(Form).Assembly.GetType("System.Windows.Forms.XplatUI").GetMethod("IsEnabled", BindingFlags.Static Or BindingFlags.NonPublic)
        Return Application.OpenForms.Cast(Of Form)().All(
            Function(Other) Other Is Dialog OrElse Not Other.Visible OrElse Not CBool(IsEnabled.Invoke(Nothing, New Object() {Other.Handle})))
    End Function

    Friend Sub Check()
        Timer.Stop()
        If Failure IsNot Nothing Then Throw New Exception(Failure.Message, Failure)
        Assert.True(Shown, GetType(T).Name & " did not show")
    End Sub
End Class
