Imports System.Threading

''' <summary>
''' Runs test code on one UI thread with a message loop, as the program's forms live on one thread
''' (their default instances are per thread), and drives the program as a user would.
''' </summary>
Friend Module Ui
    Private ReadOnly host As Form = StartHost()

    Private Function StartHost() As Form
        Dim ready As New ManualResetEvent(False)
        Dim f As Form = Nothing
        Dim t As New Thread(Sub()
                                f = New Form()
                                f.Handle.ToString()
                                ready.Set()
                                Application.Run()
                            End Sub)
        t.IsBackground = True
        t.Start()
        ready.WaitOne()
        Return f
    End Function

    Public Sub Run(action As Action)
        host.Invoke(action)
    End Sub

    Public Function Run(Of T)(func As Func(Of T)) As T
        Return DirectCast(host.Invoke(func), T)
    End Function

    ''' <summary>Starts an action that waits for the user, such as a question box.</summary>
    Public Sub Post(action As Action)
        host.BeginInvoke(action)
    End Sub

    ''' <summary>Waits until the condition, read on the UI thread, holds.</summary>
    Public Function WaitFor(condition As Func(Of Boolean), Optional seconds As Integer = 20) As Boolean
        Dim deadline = Now.AddSeconds(seconds)
        Do
            If Run(condition) Then Return True
            Thread.Sleep(100)
        Loop While Now < deadline
        Return False
    End Function

    Public Function NewFolder() As String
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), "ip-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(dir)
        Return dir
    End Function

    ''' <summary>
    ''' A new frmMain on a settings folder, started as Application.Run starts it: shown, loaded,
    ''' activated, then hidden. Earlier forms are closed, as at quit.
    ''' </summary>
    Public Function StartMain(Optional optionLines As String = Nothing, Optional dir As String = Nothing) As ImagePrint.frmMain
        If dir Is Nothing Then dir = NewFolder()
        If optionLines IsNot Nothing Then IO.File.WriteAllText(IO.Path.Combine(dir, "option.dat"), optionLines)
        Dim main = Run(Function()
                           With ImagePrint.My.MyProject.Forms
                               CloseMain()
                               .frmMain = Nothing
                               .frmInfo = Nothing
                               .frmSwReg = Nothing
                               Dim f = .frmMain
                               started = f
                               f.sDir1 = dir
                               f.sDir3 = IO.Path.Combine(dir, "out")
                               f.Show()
                               f.Activate()
                               Return f
                           End With
                       End Function)
        WaitFor(Function() Not main.Visible)
        Return main
    End Function

    ''' <summary>A started program that saves its captures, so each capture can be read back.</summary>
    Public Function StartCapturing() As ImagePrint.frmMain
        Dim f = StartMain()
        Run(Sub() f.putFile.Checked = True)
        Return f
    End Function

    ''' <summary>How many captures the program has saved in its output folder.</summary>
    Public Function SavedCount(f As ImagePrint.frmMain) As Integer
        Return If(IO.Directory.Exists(f.sDir3), IO.Directory.GetFiles(f.sDir3).Length, 0)
    End Function

    Private started As ImagePrint.frmMain

    ''' <summary>Closes the started frmMain as quit does.</summary>
    Public Sub CloseMain()
        If started IsNot Nothing Then started.Close()
    End Sub

    ''' <summary>Presses keys on the desktop, as a user would.</summary>
    Public Sub Keys(ParamArray keyNames As String())
        Xdotool("key --delay 100 " & String.Join(" ", keyNames))
    End Sub

    ''' <summary>Clicks at a point of the screen with a mouse button (1 left, 3 right).</summary>
    Public Sub Click(at As Point, Optional button As Integer = 1)
        Xdotool("mousemove " & at.X & " " & at.Y & " click " & button)
    End Sub

    Private Sub Xdotool(arguments As String)
        Process.Start(New ProcessStartInfo("xdotool", arguments) With {.UseShellExecute = False}).WaitForExit()
    End Sub

    ''' <summary>Starts an action that opens a question box, waits for the box, then answers it with keys.</summary>
    Public Sub Answer(action As Action, ParamArray keyNames As String())
        Dim forms = Run(Function() Application.OpenForms.Count)
        Post(action)
        Assert.True(WaitFor(Function() Application.OpenForms.Count > forms))
        Dim box = Run(Function() Application.OpenForms(Application.OpenForms.Count - 1))
        Keys(keyNames)
        Assert.True(WaitFor(Function() Not Application.OpenForms.Cast(Of Form)().Contains(box)))
    End Sub

    ''' <summary>Another program's window, borderless, given the input focus.</summary>
    Public Function ActiveWindow(color As Color) As Form
        Dim w = Run(Function()
                        Dim f As New Form With {.FormBorderStyle = FormBorderStyle.None, .StartPosition = FormStartPosition.Manual,
                                                .Location = New Point(200, 150), .Size = New Size(300, 200), .BackColor = color}
                        f.Show()
                        f.Activate()
                        Return f
                    End Function)
        WaitFor(Function() Form.ActiveForm Is w)
        Return w
    End Function
End Module

''' <summary>The tests share the one desktop and the program's forms, so they run one at a time.</summary>
<CollectionDefinition("Desktop")>
Public Class DesktopCollection
    Implements ICollectionFixture(Of DesktopFixture)
End Class

Public Class DesktopFixture
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        Run(AddressOf CloseMain)
    End Sub
End Class
