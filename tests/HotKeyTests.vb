''' <summary>Jobs 2, 3, 4, 9, 10 and 11: real key presses on the desktop, through the user32 stand-in.</summary>
<Collection("Desktop")>
Public Class HotKeyTests
    ''' <summary>
    ''' Folder counted for new PDF files after a whole-desktop print; files already there from
    ''' earlier runs are counted first, so they can't pass the check.
    ''' </summary>
    Private ReadOnly pdfDir As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")

    ''' <summary>
    ''' Empties picMain before pressing so that a capture left from an earlier step can't count. It
    ''' then returns the new image's size, or Size.Empty when none appears within five seconds,
    ''' which is how callers prove a key did nothing.
    ''' </summary>
    Private Function CaptureSize(f As ImagePrint.frmMain, ParamArray keyNames As String()) As Size
        Run(Sub() f.picMain.Image = Nothing)
        Keys(keyNames)
        If Not WaitFor(Function() f.picMain.Image IsNot Nothing, 5) Then Return Size.Empty
        Return Run(Function() f.picMain.Image.Size)
    End Function

    <Fact>
    Public Sub CtrlPrintScreen_PrintsWholeDesktopOnLandscapePage()
        Dim f = StartMain()
        Dim before = If(IO.Directory.Exists(pdfDir), IO.Directory.GetFiles(pdfDir).Length, 0)
        Keys("ctrl+Print")
        Assert.True(WaitFor(Function() IO.Directory.Exists(pdfDir) AndAlso IO.Directory.GetFiles(pdfDir).Length > before, 30))
        Run(Sub() Assert.Equal(SystemInformation.VirtualScreen.Size, f.picMain.Image.Size))
        Dim pdf = IO.Directory.GetFiles(pdfDir).OrderBy(Function(p) IO.File.GetLastWriteTime(p)).Last()
        ' The PDF may still be being written, so its text is polled; a MediaBox wider than tall,
        ' 841 by 595 points, is an A4 landscape page.
        Assert.True(WaitFor(Function() IO.File.ReadAllText(pdf).Contains("/MediaBox [0 0 841 595]"), 10))
        Assert.Equal(1, Run(Function() ImagePrint.My.MyProject.Forms.frmSwReg.iExecCount))
    End Sub

    <Fact>
    Public Sub CtrlAltPrintScreen_CapturesForegroundWindowRectangle()
        Dim f = StartCapturing()
        Dim w = ActiveWindow(Color.Red)
        Dim captured = CaptureSize(f, "ctrl+alt+Print")
        ' ActiveWindow's window is 300 by 200 at (200, 150), and up to two extra pixels are
        ' allowed; (150, 100) is its centre, so that pixel must be red.
        Assert.InRange(captured.Width, 300, 302)
        Assert.InRange(captured.Height, 200, 202)
        Run(Sub() Assert.Equal(Color.Red.ToArgb(), DirectCast(f.picMain.Image, Bitmap).GetPixel(150, 100).ToArgb()))
        Run(AddressOf w.Dispose)
        ' HotKey turns Keys' Shift and Alt into RegisterHotKey's MOD_SHIFT (4) and MOD_ALT (1).
        Dim shiftF5 = Run(Function() New ImagePrint.HotKey(f.Handle, 12, System.Windows.Forms.Keys.F5 Or System.Windows.Forms.Keys.Shift))
        shiftF5.Unregister()
        ' &H740004 packs Keys.F5's value &H74 in the high word and MOD_SHIFT 4 in the low word.
        Assert.Equal(New IntPtr(&H740004), shiftF5.LParam)
    End Sub

    <Fact>
    Public Sub NumPadKeys_PrintOnlyMonitorsThatExist()
        Dim f = StartCapturing()
        ' The desktop must have exactly two monitors: KP_2 captures the second (index 1), KP_3
        ' names a missing third and captures nothing, and KP_0 captures the whole desktop.
        Assert.Equal(2, Screen.AllScreens.Length)
        Assert.Equal(Screen.AllScreens(1).Bounds.Size, CaptureSize(f, "ctrl+alt+KP_2"))
        Assert.Equal(Size.Empty, CaptureSize(f, "ctrl+alt+KP_3"))
        Assert.Equal(SystemInformation.VirtualScreen.Size, CaptureSize(f, "ctrl+alt+KP_0"))
    End Sub

    <Fact>
    Public Sub NoCtrlKey_ReRegistersWithoutCtrlAndTurnsRed()
        Dim f = StartCapturing()
        Run(Sub() f.noctrlkey.PerformClick())
        Run(Sub()
                Assert.Equal(Color.Red, f.noctrlkey.ForeColor)
                Assert.Equal("Ctrlキーを押さずに印刷（非推奨）", f.noctrlkey.Text)
            End Sub)
        Assert.Equal(SystemInformation.VirtualScreen.Size, CaptureSize(f, "Print"))
        Assert.Equal(Size.Empty, CaptureSize(f, "ctrl+Print"))
    End Sub

    <Fact>
    Public Sub NoAltKey_SwapsTheTwoPrintScreenKeys()
        Dim f = StartCapturing()
        Dim w = ActiveWindow(Color.Blue)
        Run(Sub() f.noaltkey.PerformClick())
        ' With noaltkey on, ctrl+Print takes the 300-pixel-wide foreground window and
        ' ctrl+alt+Print takes the whole desktop, the reverse of the default.
        Assert.InRange(CaptureSize(f, "ctrl+Print").Width, 300, 302)
        Assert.Equal(SystemInformation.VirtualScreen.Size, CaptureSize(f, "ctrl+alt+Print"))
        Run(AddressOf w.Dispose)
    End Sub

    <Fact>
    Public Sub StopFunction_IgnoresHotKeysAndIsNotSaved()
        Dim f = StartCapturing()
        Run(Sub() f.stopFunction.PerformClick())
        Assert.Equal(Size.Empty, CaptureSize(f, "ctrl+Print"))
        ' Saving and restarting on the same folder shows that the stop setting comes back
        ' unchecked.
        Run(Sub() f.saveData())
        f = StartMain(dir:=f.sDir1)
        Run(Sub() Assert.False(f.stopFunction.Checked))
    End Sub
End Class
