' Runs as a hidden tray form that registers global hotkeys, captures the whole desktop, one
' monitor or the foreground window into picMain, and then either saves the capture as a PNG or
' sends it to the printer. WndProc maps each hotkey message to printScreen or printWindow and then
' calls printImage, which drops captures whose sampled pixels are all black. Printing goes through
' prtMain, whose PrintPage handler scales the image to fit inside a margin and shifts it by the X
' and Y offsets. The margin, the offsets and several option flags are read and written as a
' Shift_JIS text file in a fixed line order by loadData and saveData. The tray menus keep their
' check marks in step with these fields through the setCheck methods.
Imports System.Runtime.InteropServices
Imports Microsoft.Win32

Public Class frmMain
    ''' <summary>
    ''' Folder holding option.dat; frmMain_Load reads from it and saveData() writes to it.
    ''' </summary>
    Public sDir1 As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\VELDEVIA\スナップシューター"
    ''' <summary>
    ''' Folder that receives PNG captures when putFile is checked; printImage and openFolder_Click
    ''' create it on demand.
    ''' </summary>
    Public sDir3 As String = Environment.GetFolderPath(Environment.SpecialFolder.MyPictures) & "\スナップシューター"
    '設定ファイル（SWメモ）
    Const APPLICATION_NAME As String = "スナップシューター"
    Const FILE_OPTION As String = "option.dat"
    Const FILE_LOG As String = "parameter.txt"

    ''' <summary>
    ''' Page margin in millimetres, applied on all four sides; the menus offer 3 to 12, and
    ''' prtMain_PrintPage converts it to hundredths of an inch.
    ''' </summary>
    Public iMargin As Integer = 7
    ''' <summary>
    ''' Horizontal and vertical print offsets in millimetres, -7 to 7 in the menus, added to the
    ''' image position after the margin; loadData also falls back to -3 when its line is empty.
    ''' </summary>
    Public iSegX As Integer = -3
    Public iSegY As Integer = -3

    Const SRCCOPY As Integer = &HCC0020
    Const CAPTUREBLT = &H40000000

    ''' <summary>
    ''' Each HotKey is built against this form's handle, and clearHotKey calls Unregister on all
    ''' twelve, so setHotKey must have run before clearHotKey.
    ''' </summary>
    Private hotkeyPrintScreen As HotKey
    Private hotkeyAltPrintScreen As HotKey

    Private hotkeyNumPad0 As HotKey
    Private hotkeyNumPad1 As HotKey
    Private hotkeyNumPad2 As HotKey
    Private hotkeyNumPad3 As HotKey
    Private hotkeyNumPad4 As HotKey
    Private hotkeyNumPad5 As HotKey
    Private hotkeyNumPad6 As HotKey
    Private hotkeyNumPad7 As HotKey
    Private hotkeyNumPad8 As HotKey
    Private hotkeyNumPad9 As HotKey

    Private bCaptureActiveWindow As Boolean = False

    ''' <summary>
    ''' Unchecks every margin item, then checks the one whose number equals iMargin, so exactly one
    ''' item is checked for values 3 to 12 and none for any other value.
    ''' </summary>
    Public Sub setCheckMargin()

        margin3.Checked = False
        margin4.Checked = False
        margin5.Checked = False
        margin6.Checked = False
        margin7.Checked = False
        margin8.Checked = False
        margin9.Checked = False
        margin10.Checked = False
        margin11.Checked = False
        margin12.Checked = False

        If iMargin = 3 Then
            margin3.Checked = True
        End If
        If iMargin = 4 Then
            margin4.Checked = True
        End If
        If iMargin = 5 Then
            margin5.Checked = True
        End If
        If iMargin = 6 Then
            margin6.Checked = True
        End If
        If iMargin = 7 Then
            margin7.Checked = True
        End If
        If iMargin = 8 Then
            margin8.Checked = True
        End If
        If iMargin = 9 Then
            margin9.Checked = True
        End If
        If iMargin = 10 Then
            margin10.Checked = True
        End If
        If iMargin = 11 Then
            margin11.Checked = True
        End If
        If iMargin = 12 Then
            margin12.Checked = True
        End If

    End Sub

    ''' <summary>
    ''' Same scheme as setCheckMargin for iSegX: item Xm7 stands for -7, X0 for 0 and Xp7 for 7, and
    ''' a value outside -7 to 7 leaves all fifteen unchecked.
    ''' </summary>
    Public Sub setCheckMarkSegX()
        posSelectXm7.Checked = False

        posSelectXm6.Checked = False
        posSelectXm5.Checked = False
        posSelectXm4.Checked = False
        posSelectXm3.Checked = False
        posSelectXm2.Checked = False
        posSelectXm1.Checked = False
        posSelectX0.Checked = False
        posSelectXp1.Checked = False
        posSelectXp2.Checked = False
        posSelectXp3.Checked = False
        posSelectXp4.Checked = False
        posSelectXp5.Checked = False
        posSelectXp6.Checked = False
        posSelectXp7.Checked = False

        If iSegX = -7 Then
            posSelectXm7.Checked = True
        End If

        If iSegX = -6 Then
            posSelectXm6.Checked = True
        End If
        If iSegX = -5 Then
            posSelectXm5.Checked = True
        End If
        If iSegX = -4 Then
            posSelectXm4.Checked = True
        End If
        If iSegX = -3 Then
            posSelectXm3.Checked = True
        End If
        If iSegX = -2 Then
            posSelectXm2.Checked = True
        End If
        If iSegX = -1 Then
            posSelectXm1.Checked = True
        End If
        If iSegX = 0 Then
            posSelectX0.Checked = True
        End If
        If iSegX = 1 Then
            posSelectXp1.Checked = True
        End If
        If iSegX = 2 Then
            posSelectXp2.Checked = True
        End If
        If iSegX = 3 Then
            posSelectXp3.Checked = True
        End If
        If iSegX = 4 Then
            posSelectXp4.Checked = True
        End If
        If iSegX = 5 Then
            posSelectXp5.Checked = True
        End If
        If iSegX = 6 Then
            posSelectXp6.Checked = True
        End If
        If iSegX = 7 Then
            posSelectXp7.Checked = True
        End If

    End Sub
    ''' <summary>
    ''' Y counterpart of setCheckMarkSegX, mapping iSegY from -7 to 7 onto items Ym7 through Yp7.
    ''' </summary>
    Public Sub setCheckMarkSegY()
        posSelectYm7.Checked = False
        posSelectYm6.Checked = False
        posSelectYm5.Checked = False
        posSelectYm4.Checked = False
        posSelectYm3.Checked = False
        posSelectYm2.Checked = False
        posSelectYm1.Checked = False
        posSelectY0.Checked = False
        posSelectYp1.Checked = False
        posSelectYp2.Checked = False
        posSelectYp3.Checked = False
        posSelectYp4.Checked = False
        posSelectYp5.Checked = False
        posSelectYp6.Checked = False
        posSelectYp7.Checked = False

        If iSegY = -7 Then
            posSelectYm7.Checked = True
        End If
        If iSegY = -6 Then
            posSelectYm6.Checked = True
        End If
        If iSegY = -5 Then
            posSelectYm5.Checked = True
        End If
        If iSegY = -4 Then
            posSelectYm4.Checked = True
        End If
        If iSegY = -3 Then
            posSelectYm3.Checked = True
        End If
        If iSegY = -2 Then
            posSelectYm2.Checked = True
        End If
        If iSegY = -1 Then
            posSelectYm1.Checked = True
        End If
        If iSegY = 0 Then
            posSelectY0.Checked = True
        End If
        If iSegY = 1 Then
            posSelectYp1.Checked = True
        End If
        If iSegY = 2 Then
            posSelectYp2.Checked = True
        End If
        If iSegY = 3 Then
            posSelectYp3.Checked = True
        End If
        If iSegY = 4 Then
            posSelectYp4.Checked = True
        End If
        If iSegY = 5 Then
            posSelectYp5.Checked = True
        End If
        If iSegY = 6 Then
            posSelectYp6.Checked = True
        End If
        If iSegY = 7 Then
            posSelectYp7.Checked = True
        End If
    End Sub

    Private Sub SystemEvents_SessionEnding(sender As Object, e As Microsoft.Win32.SessionEndingEventArgs)

    End Sub


    ''' <summary>
    ''' Reads option.dat in the order saveData writes it: margin, noctrlkey flag, printDlg flag,
    ''' iSegX, iSegY, noaltkey flag. Each line is read only while the stream still has data, so a
    ''' shorter file leaves the later fields at their current values. frmSwReg loads from the same
    ''' folder first.
    ''' </summary>
    Public Sub loadData(sDir As String)

        frmSwReg.loadData(sDir)

        Dim sFileName As String

        Dim sLine As String


        sFileName = sDir & "\" & FILE_OPTION

        If System.IO.File.Exists(sFileName) Then

            ' Shift_JIS matches the encoding saveData writes with.
            Dim sr As New System.IO.StreamReader(sFileName, System.Text.Encoding.GetEncoding("shift_jis"))

            If sr.Peek() > -1 Then
                sLine = sr.ReadLine()
                ' An empty line restores the default of 7; a non-numeric line makes Int32.Parse
                ' throw, which ends loadData before the check marks below are refreshed.
                If sLine = "" Then
                    iMargin = 7
                Else
                    iMargin = Int32.Parse(sLine)
                End If
            End If

            If sr.Peek() > -1 Then
                sLine = sr.ReadLine()
                ' A flag line of "1" checks the item; any other text, including "0", unchecks it.
                If sLine = "1" Then
                    noctrlkey.Checked = True
                Else
                    noctrlkey.Checked = False
                End If
            End If

            If sr.Peek() > -1 Then
                sLine = sr.ReadLine()
                If sLine = "1" Then
                    printDlg.Checked = True
                Else
                    printDlg.Checked = False
                End If
            End If


            If sr.Peek() > -1 Then
                sLine = sr.ReadLine()
                If sLine = "" Then
                    iSegX = -3
                Else
                    iSegX = Int32.Parse(sLine)
                End If
            End If

            If sr.Peek() > -1 Then
                sLine = sr.ReadLine()
                If sLine = "" Then
                    iSegY = -3
                Else
                    iSegY = Int32.Parse(sLine)
                End If
            End If

            If sr.Peek() > -1 Then
                sLine = sr.ReadLine()
                If sLine = "1" Then
                    noaltkey.Checked = True
                Else
                    noaltkey.Checked = False
                End If
            End If

            sr.Close()
        End If

        ' Refreshes the menu check marks from the values just read, and from the defaults when no
        ' file exists.
        setCheckMargin()
        setCheckMarkSegX()
        setCheckMarkSegY()

    End Sub

    ''' <summary>
    ''' Writes to sDir1 and discards any exception, so a failed save does not interrupt closing or
    ''' the capture that triggered it.
    ''' </summary>
    Public Sub saveData()
        '設定ファイルの保存

        Try
            saveData(sDir1)
        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Overwrites option.dat (append is False) with six lines in the order loadData reads them,
    ''' after frmSwReg saves to the same folder.
    ''' </summary>
    Public Sub saveData(sDir As String)
        '設定ファイルの保存

        frmSwReg.saveData(sDir)

        ' Creates the folder when it is missing and returns silently if it still does not exist
        ' afterwards.
        If Not System.IO.Directory.Exists(sDir) Then
            System.IO.Directory.CreateDirectory(sDir)
            If Not System.IO.Directory.Exists(sDir) Then
                Exit Sub
            End If
        End If

        Dim sFileName As String

        sFileName = sDir & "\" & FILE_OPTION
        Dim sw As New System.IO.StreamWriter(sFileName, False, System.Text.Encoding.GetEncoding("shift_jis"))
        sw.WriteLine(iMargin.ToString)

        If noctrlkey.Checked = True Then
            sw.WriteLine("1")
        Else
            sw.WriteLine("0")
        End If

        If printDlg.Checked = True Then
            sw.WriteLine("1")
        Else
            sw.WriteLine("0")
        End If

        sw.WriteLine(iSegX.ToString)
        sw.WriteLine(iSegY.ToString)

        If noaltkey.Checked = True Then
            sw.WriteLine("1")
        Else
            sw.WriteLine("0")
        End If

        sw.Close()

    End Sub

    ''' <summary>
    ''' noctrlkey removes Ctrl from the two PrintScreen combinations only; the NumPad keys always
    ''' need Ctrl+Alt. The ids 0 to 11 must stay distinct.
    ''' </summary>
    Public Sub setHotKey()
        ' The hotkeys are tied to Me.Handle, so their WM_HOTKEY messages arrive in this form's
        ' WndProc even while it is hidden.
        If noctrlkey.Checked = True Then
            hotkeyPrintScreen = New HotKey(Me.Handle, 0, Keys.Snapshot)
            hotkeyAltPrintScreen = New HotKey(Me.Handle, 1, Keys.Snapshot Or Keys.Alt)

        Else
            hotkeyPrintScreen = New HotKey(Me.Handle, 0, Keys.Snapshot Or Keys.Control)
            hotkeyAltPrintScreen = New HotKey(Me.Handle, 1, Keys.Snapshot Or Keys.Control Or Keys.Alt)
        End If

        hotkeyNumPad0 = New HotKey(Me.Handle, 2, Keys.NumPad0 Or Keys.Control Or Keys.Alt)
        hotkeyNumPad1 = New HotKey(Me.Handle, 3, Keys.NumPad1 Or Keys.Control Or Keys.Alt)
        hotkeyNumPad2 = New HotKey(Me.Handle, 4, Keys.NumPad2 Or Keys.Control Or Keys.Alt)
        hotkeyNumPad3 = New HotKey(Me.Handle, 5, Keys.NumPad3 Or Keys.Control Or Keys.Alt)
        hotkeyNumPad4 = New HotKey(Me.Handle, 6, Keys.NumPad4 Or Keys.Control Or Keys.Alt)
        hotkeyNumPad5 = New HotKey(Me.Handle, 7, Keys.NumPad5 Or Keys.Control Or Keys.Alt)
        hotkeyNumPad6 = New HotKey(Me.Handle, 8, Keys.NumPad6 Or Keys.Control Or Keys.Alt)
        hotkeyNumPad7 = New HotKey(Me.Handle, 9, Keys.NumPad7 Or Keys.Control Or Keys.Alt)
        hotkeyNumPad8 = New HotKey(Me.Handle, 10, Keys.NumPad8 Or Keys.Control Or Keys.Alt)
        hotkeyNumPad9 = New HotKey(Me.Handle, 11, Keys.NumPad9 Or Keys.Control Or Keys.Alt)
    End Sub

    ''' <summary>
    ''' Releases all twelve registrations so setHotKey can reuse the same ids 0 to 11;
    ''' noctrlkey_Click depends on this running first.
    ''' </summary>
    Public Sub clearHotKey()
        hotkeyPrintScreen.Unregister()
        hotkeyAltPrintScreen.Unregister()
        hotkeyNumPad0.Unregister()
        hotkeyNumPad1.Unregister()
        hotkeyNumPad2.Unregister()
        hotkeyNumPad3.Unregister()
        hotkeyNumPad4.Unregister()
        hotkeyNumPad5.Unregister()
        hotkeyNumPad6.Unregister()
        hotkeyNumPad7.Unregister()
        hotkeyNumPad8.Unregister()
        hotkeyNumPad9.Unregister()
    End Sub

    ''' <summary>
    ''' A failure in either step is swallowed and the form still loads; a failed loadData leaves
    ''' whatever fields it had not yet set at their declared defaults.
    ''' </summary>
    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            loadData(sDir1)
        Catch ex As Exception

        End Try

        Try
            setHotKey()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub frmMain_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        ' The form hides itself every time it is activated and lives on as the tray icon; its
        ' handle stays valid, so hotkey messages keep reaching WndProc.
        Me.Visible = False
    End Sub

    ''' <summary>
    ''' Saves, releases the hotkeys and removes the tray icon in that order; an exception stops the
    ''' remaining steps but never cancels the close.
    ''' </summary>
    Private Sub frmMain_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Try
            saveData()
            clearHotKey()
            icoTaskTray.Dispose()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Captures into picMain: an Index below zero takes the virtual screen, the bounding rectangle
    ''' of all monitors, and any other value takes Screen.AllScreens(Index). WndProc checks the
    ''' screen count before passing indexes from 1 up.
    ''' </summary>
    Private Sub printScreen(Index As Integer)

        Dim hwnd As IntPtr

        ' If a top-level window with this title exists it is brought to the front before the
        ' pixels are copied.
        hwnd = FindWindow(Nothing, "印刷")
        If Not hwnd.Equals(IntPtr.Zero) Then
            SetForegroundWindow(hwnd)
        End If

        Dim bmp As Bitmap
        Dim g As Graphics

        If Index < 0 Then
            ' For example, two 1920x1080 monitors side by side give a 3840x1080 bitmap; the copy
            ' starts at VirtualScreen.Location, which is negative when a monitor sits left of or
            ' above the primary one.
            bmp = New Bitmap(SystemInformation.VirtualScreen.Width, SystemInformation.VirtualScreen.Height)
            g = Graphics.FromImage(bmp)
            g.CopyFromScreen(SystemInformation.VirtualScreen.Location, New Point(0, 0), bmp.Size)
        Else
            bmp = New Bitmap(Screen.AllScreens(Index).Bounds.Width, Screen.AllScreens(Index).Bounds.Height)
            g = Graphics.FromImage(bmp)
            g.CopyFromScreen(Screen.AllScreens(Index).Bounds.Location, New Point(0, 0), bmp.Size)
        End If

        g.Dispose()
        ' The previous capture is disposed before being replaced; picMain.Image holds the one
        ' capture that printImage and prtMain_PrintPage read.
        If picMain.Image IsNot Nothing Then picMain.Image.Dispose()
        picMain.Image = bmp

    End Sub

    ''' <summary>
    ''' Win32 imports used by printWindow to locate and measure the foreground window.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("user32.dll")>
    Private Shared Function GetWindowDC(ByVal hwnd As IntPtr) As IntPtr
    End Function

    <DllImport("user32.dll")>
    Private Shared Function ReleaseDC(ByVal hwnd As IntPtr, ByVal hdc As IntPtr) As Integer
    End Function

    <DllImport("user32.dll")>
    Private Shared Function GetForegroundWindow() As IntPtr
    End Function

    <DllImport("user32.dll")>
    Private Shared Function GetWindowRect(ByVal hwnd As IntPtr, ByRef lpRect As RECT) As Integer
    End Function

    ''' <summary>
    ''' Field order matches the Win32 RECT layout, so GetWindowRect can fill it ByRef with screen
    ''' coordinates.
    ''' </summary>
    Private Structure RECT
        Public left As Integer
        Public top As Integer
        Public right As Integer
        Public bottom As Integer
    End Structure

    ''' <summary>
    ''' Captures the foreground window's outer rectangle, frame included, by copying that region of
    ''' the screen.
    ''' </summary>
    Private Sub printWindow()

        Dim hwnd As IntPtr
        hwnd = FindWindow(Nothing, "印刷")
        If Not hwnd.Equals(IntPtr.Zero) Then
            SetForegroundWindow(hwnd)
        End If

        hwnd = GetForegroundWindow()

        ' The window device context is released again without being drawn from; the pixels come
        ' from CopyFromScreen below.
        Dim hdc As IntPtr = GetWindowDC(hwnd)

        Dim rc As RECT
        GetWindowRect(hwnd, rc)
        ReleaseDC(hwnd, hdc)

        ' For example, a window rectangle from (100,50) to (900,650) gives an 800x600 bitmap.
        Dim bmp As New Bitmap(rc.right - rc.left, rc.bottom - rc.top)

        Dim g As Graphics = Graphics.FromImage(bmp)
        g.CopyFromScreen(
            New Point(rc.left, rc.top),
            New Point(0, 0),
            bmp.Size
        )
        g.Dispose()
        If picMain.Image IsNot Nothing Then picMain.Image.Dispose()
        picMain.Image = bmp

    End Sub

    <DllImport("user32.dll", CharSet:=System.Runtime.InteropServices.CharSet.Auto)>
    Public Shared Function FindWindow(lpClassName As String, lpWindowName As String) As IntPtr
    End Function

    <DllImport("user32.dll")>
    Public Shared Function SetForegroundWindow(
        hWnd As IntPtr
    ) As Boolean
    End Function

    ''' <summary>
    ''' Handles WM_HOTKEY (&amp;H312) whose LParam equals the value exposed by one of the registered
    ''' HotKey objects. Matched messages are consumed rather than passed to the base class and, when
    ''' a capture was made, lead to printImage. While stopFunction is checked every message goes
    ''' straight to the base class.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As Message)
        Try
            If stopFunction.Checked = True Then
                MyBase.WndProc(m)
                Exit Sub
            End If
            Dim bPrintExec As Boolean = False
            If m.Msg = &H312 AndAlso m.LParam = hotkeyPrintScreen.LParam Then
                ' noaltkey swaps the two PrintScreen combinations: when off, the plain one
                ' captures the whole desktop and the Alt one the active window; when on, the
                ' reverse.
                If noaltkey.Checked = False Then
                    printScreen(-1)
                Else
                    printWindow()
                End If
                bPrintExec = True
            ElseIf m.Msg = &H312 AndAlso m.LParam = hotkeyNumPad0.LParam Then
                ' NumPad0 captures the whole desktop and NumPad1 the first entry of
                ' Screen.AllScreens; NumPad2 to NumPad9 map to indexes 1 to 8.
                printScreen(-1)
                bPrintExec = True
            ElseIf m.Msg = &H312 AndAlso m.LParam = hotkeyNumPad1.LParam Then
                printScreen(0)
                bPrintExec = True
            ElseIf m.Msg = &H312 AndAlso m.LParam = hotkeyNumPad2.LParam Then
                ' Each higher index is used only when that many screens exist: with two monitors
                ' NumPad2 passes 1 < 2 and captures index 1, while NumPad3 fails 2 < 2, captures
                ' nothing and skips printImage.
                If 1 < Screen.AllScreens.GetLength(0) Then
                    printScreen(1)
                    bPrintExec = True
                End If
            ElseIf m.Msg = &H312 AndAlso m.LParam = hotkeyNumPad3.LParam Then
                If 2 < Screen.AllScreens.GetLength(0) Then
                    printScreen(2)
                    bPrintExec = True
                End If
            ElseIf m.Msg = &H312 AndAlso m.LParam = hotkeyNumPad4.LParam Then
                If 3 < Screen.AllScreens.GetLength(0) Then
                    printScreen(3)
                    bPrintExec = True
                End If
            ElseIf m.Msg = &H312 AndAlso m.LParam = hotkeyNumPad5.LParam Then
                If 4 < Screen.AllScreens.GetLength(0) Then
                    printScreen(4)
                    bPrintExec = True
                End If
            ElseIf m.Msg = &H312 AndAlso m.LParam = hotkeyNumPad6.LParam Then
                If 5 < Screen.AllScreens.GetLength(0) Then
                    printScreen(5)
                    bPrintExec = True
                End If
            ElseIf m.Msg = &H312 AndAlso m.LParam = hotkeyNumPad7.LParam Then
                If 6 < Screen.AllScreens.GetLength(0) Then
                    printScreen(6)
                    bPrintExec = True
                End If
            ElseIf m.Msg = &H312 AndAlso m.LParam = hotkeyNumPad8.LParam Then
                If 7 < Screen.AllScreens.GetLength(0) Then
                    printScreen(7)
                    bPrintExec = True
                End If
            ElseIf m.Msg = &H312 AndAlso m.LParam = hotkeyNumPad9.LParam Then
                If 8 < Screen.AllScreens.GetLength(0) Then
                    printScreen(8)
                    bPrintExec = True
                End If
            ElseIf m.Msg = &H312 AndAlso m.LParam = hotkeyAltPrintScreen.LParam Then
                If noaltkey.Checked = False Then
                    printWindow()
                Else
                    printScreen(-1)
                End If
                bPrintExec = True
            Else
                MyBase.WndProc(m)
            End If

            ' printImage runs only when one of the branches above actually produced a capture.
            If bPrintExec = True Then
                printImage()
            End If

        Catch ex As Exception
            ' Capture and print exceptions are written to the console and the message is not
            ' forwarded.
            Console.WriteLine(ex)
        End Try

    End Sub


    ''' <summary>
    ''' Checks whether the capture in picMain has any non-black sampled pixel, then saves it as a
    ''' PNG or prints it, and finally counts the use in frmSwReg.iExecCount.
    ''' </summary>
    Private Sub printImage()

        Dim myBitmap As Bitmap = picMain.Image

        Dim bitmapNotEmpty As Boolean = False

        ' The sample grid covers the middle half of the image: rows from H/4 to 3H/4 in steps of
        ' H/8, and columns likewise, giving 5x5 = 25 points; a 1080-pixel-high image is sampled at
        ' rows 270, 405, 540, 675 and 810.
        Dim dHeight As Double = myBitmap.Size.Height / 4 * 3 - myBitmap.Size.Height / 4
        Dim dWidth As Double = myBitmap.Size.Width / 4 * 3 - myBitmap.Size.Width / 4

        For PointY As Double = myBitmap.Size.Height / 4 To myBitmap.Size.Height / 4 * 3 Step dHeight / 4

            '全画面
            For PointX As Double = myBitmap.Size.Width / 4 To myBitmap.Size.Width / 4 * 3 Step dWidth / 4
                Dim mc As Color = myBitmap.GetPixel(PointX, PointY)

                Dim sKei As String
                ' The joined decimal strings equal "000" only when R, G and B are each 0 (0,0,10
                ' gives "0010"), so the first non-black sample marks the image as non-empty and
                ' ends both loops.
                sKei = mc.R.ToString() + mc.G.ToString() + mc.B.ToString()
                If sKei <> "000" Then
                    bitmapNotEmpty = True
                    Exit For
                End If
            Next

            If bitmapNotEmpty = True Then
                Exit For
            End If

        Next

        ' When all 25 samples are black nothing is saved or printed and iExecCount is not
        ' increased.
        If bitmapNotEmpty Then

            If putFile.Checked = True Then

                If Not System.IO.Directory.Exists(sDir3) Then
                    System.IO.Directory.CreateDirectory(sDir3)
                    If Not System.IO.Directory.Exists(sDir3) Then
                        Exit Sub
                    End If
                End If

                ' The file name is the current time down to milliseconds; FileMode.Create
                ' overwrites a file that already has the same name.
                Dim fs As New System.IO.FileStream(sDir3 & "\" & Format(Now(), "yyyyMMdd-hhmmss-fff") & ".png", System.IO.FileMode.Create)
                myBitmap.Save(fs, System.Drawing.Imaging.ImageFormat.Png)
                fs.Close()

            Else
                ' A Static local keeps its value between calls. While the print dialog is open it
                ' is True, so a hotkey that arrives through the dialog's message loop re-enters
                ' printImage and returns here instead of opening a second dialog.
                Static bStopPrint As Boolean = False

                If printDlg.Checked = True Then

                    '印刷ダイアログ
                    Dim PDialog As New PrintDialog

                    If bStopPrint = False Then
                        SetForegroundWindow(Me.Handle)
                        bStopPrint = True
                        PDialog.Document = prtMain        'プリントする文書を参照
                        If PDialog.ShowDialog() = DialogResult.OK Then
                            '印刷ボタンが押された（OKダイアログ）
                            bStopPrint = False
                            Dim i As Integer
                            ' Pumps window messages for about one second (100 times 10 ms) after
                            ' OK before printing starts.
                            For i = 1 To 100
                                System.Windows.Forms.Application.DoEvents()
                                System.Threading.Thread.Sleep(10)
                            Next
                        Else
                            bStopPrint = False
                            Exit Sub
                        End If
                    Else
                        Exit Sub
                    End If
                End If

                Dim iHeight As Integer = picMain.Image.Height

                Dim iWidth As Integer = picMain.Image.Width

                ' Orientation follows the image: an image wider than tall prints landscape
                ' (1920x1080 gives 0.5625 < 1) and a square or taller one prints portrait. The
                ' saved setting is restored after Print, so DefaultPageSettings is left as it was
                ' before the print.
                Dim bLandscape As Boolean = prtMain.DefaultPageSettings.Landscape
                If iHeight / iWidth < 1 Then
                    prtMain.DefaultPageSettings.Landscape = True
                Else
                    prtMain.DefaultPageSettings.Landscape = False
                End If

                prtMain.Print()

                prtMain.DefaultPageSettings.Landscape = bLandscape

            End If

            ' Counting stops at 30000; each increment saves the settings, which also calls
            ' frmSwReg.saveData.
            If frmSwReg.iExecCount < 30000 Then
                frmSwReg.iExecCount += 1
                saveData()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Fits the capture inside the page bounds less the margin, keeps its aspect ratio, centres it
    ''' along the spare axis and then moves it by the offsets.
    ''' </summary>
    Private Sub prtMain_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles prtMain.PrintPage

        Try

            ' PageBounds is measured in hundredths of an inch, so millimetres are scaled by
            ' 10/2.54: 7 mm gives 27.56, rounded to 28, and -3 mm gives -11.81, rounded to -12.
            Dim iMargin As Integer = (Me.iMargin * 10 / 2.54)
            Dim iSegX As Integer = (Me.iSegX * 10 / 2.54)
            Dim iSegY As Integer = (Me.iSegY * 10 / 2.54)


            ' The drawable box is the page less twice the margin: a landscape page of 1169x827
            ' with margin 28 leaves 1113x771.
            Dim iWidth As Integer = e.PageBounds.Width - iMargin * 2
            Dim iHeight As Integer = e.PageBounds.Height - iMargin * 2

            Dim dPrintPaperAspect As Double = iHeight / iWidth
            Dim dImageAspect As Double = picMain.Image.Height / picMain.Image.Width

            Dim iGap As Integer = 0

            ' When the image is relatively wider than the box, width fills the box and height
            ' follows. For example, box 1113x771 has aspect 0.693 and a 1920x1080 image 0.5625, so
            ' height is 1113 * 0.5625 = 626 and the gap is (771 - 626) / 2 = 72.5, rounded to even
            ' 72; the image is drawn at x = 28 - 12 = 16 and y = 72 + 28 - 12 = 88.
            If dImageAspect <= dPrintPaperAspect Then
                Dim iPrintHeight As Integer = iWidth * dImageAspect
                iGap = (iHeight - iPrintHeight) / 2
                e.Graphics.DrawImage(picMain.Image, e.PageBounds.X + iMargin + iSegX, e.PageBounds.Y + iGap + iMargin + iSegY, iWidth, iPrintHeight)
            Else
                ' Otherwise the height fills the box and the width is scaled down, with the gap
                ' centring it horizontally.
                Dim iPrintWidth As Integer = iHeight / dImageAspect
                iGap = (iWidth - iPrintWidth) / 2
                e.Graphics.DrawImage(picMain.Image, e.PageBounds.X + iGap + iMargin + iSegX, e.PageBounds.Y + iMargin + iSegY, iPrintWidth, iHeight)
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Each margin item's Tag holds its millimetre value, converted implicitly to Integer here, so
    ''' a Tag that is not numeric makes this handler throw.
    ''' </summary>
    Private Sub margin_Click(sender As Object, e As EventArgs) Handles margin3.Click, margin8.Click, margin12.Click, margin10.Click, margin11.Click, margin6.Click, margin5.Click, margin4.Click, margin9.Click, margin7.Click
        iMargin = DirectCast(sender, ToolStripMenuItem).Tag
        setCheckMargin()

    End Sub

    Private Sub noctrlkey_Click(sender As Object, e As EventArgs) Handles noctrlkey.Click

        ' Checked is flipped here, then both PrintScreen hotkeys are rebuilt with the new
        ' modifiers; clearHotKey must come first because setHotKey reuses the same ids.
        noctrlkey.Checked = Not noctrlkey.Checked

        clearHotKey()
        setHotKey()

    End Sub

    ''' <summary>
    ''' Opens the support page through the shell, which uses the default browser.
    ''' </summary>
    Private Sub dispWebPage_Click(sender As Object, e As EventArgs) Handles dispWebPage.Click

        Diagnostics.Process.Start("https://support.example/")

    End Sub

    Private Sub printDlg_Click(sender As Object, e As EventArgs) Handles printDlg.Click

        printDlg.Checked = Not printDlg.Checked

    End Sub

    ''' <summary>
    ''' Quit is disabled while frmSwReg is shown topmost, and this handler does not re-enable it.
    ''' </summary>
    Private Sub setLicense_Click(sender As Object, e As EventArgs) Handles setLicense.Click
        quitApp.Enabled = False
        frmSwReg.Visible = True
        frmSwReg.TopMost = True
    End Sub

    ''' <summary>
    ''' WndProc reads this flag at every hotkey, so no re-registration is needed; both PrintScreen
    ''' combinations stay registered.
    ''' </summary>
    Private Sub noaltkey_Click(sender As Object, e As EventArgs) Handles noaltkey.Click
        noaltkey.Checked = Not noaltkey.Checked
    End Sub

    ''' <summary>
    ''' WndProc checks this first and lets every message pass through to the base class while it is
    ''' checked.
    ''' </summary>
    Private Sub stopFunction_Click(sender As Object, e As EventArgs) Handles stopFunction.Click
        stopFunction.Checked = Not stopFunction.Checked
    End Sub

    ''' <summary>
    ''' printImage saves a PNG to sDir3 instead of printing while this is checked.
    ''' </summary>
    Private Sub putFile_Click(sender As Object, e As EventArgs) Handles putFile.Click
        putFile.Checked = Not putFile.Checked
    End Sub

    Private Sub quitApp_Click(sender As Object, e As EventArgs) Handles quitApp.Click

        ' Button2, No, is the default, and Chr(13) breaks the prompt into two lines.
        If MessageBox.Show("スナップシューターを終了します。" & Chr(13) & "よろしいですか？", APPLICATION_NAME, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Exit Sub
        End If

        ' Settings are saved here and again in frmMain_FormClosing.
        saveData()

        Me.Close()
    End Sub

    Private Sub btnSupportPage_Click(sender As Object, e As EventArgs) Handles btnSupportPage.Click
        Diagnostics.Process.Start("https://support.example/")
    End Sub

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        Me.Visible = False
    End Sub

    ''' <summary>
    ''' Each item's Tag holds its vertical offset in millimetres, -7 to 7, converted implicitly to
    ''' Integer.
    ''' </summary>
    Private Sub posSelectY_Click(sender As Object, e As EventArgs) Handles posSelectYm3.Click, posSelectYm2.Click, posSelectYm1.Click, posSelectY0.Click, posSelectYp1.Click, posSelectYp2.Click, posSelectYp3.Click, posSelectYm5.Click, posSelectYm4.Click, posSelectYp4.Click, posSelectYp5.Click, posSelectYm7.Click, posSelectYm6.Click, posSelectYp6.Click, posSelectYp7.Click
        iSegY = DirectCast(sender, ToolStripMenuItem).Tag
        setCheckMarkSegY()

    End Sub

    ''' <summary>
    ''' Horizontal counterpart of posSelectY_Click, storing the Tag value in iSegX.
    ''' </summary>
    Private Sub posSelectX_Click(sender As Object, e As EventArgs) Handles posSelectXm5.Click, posSelectXm4.Click, posSelectXp4.Click, posSelectXp5.Click, posSelectXm3.Click, posSelectXm2.Click, posSelectXm1.Click, posSelectX0.Click, posSelectXp1.Click, posSelectXp2.Click, posSelectXp3.Click, posSelectXm7.Click, posSelectXm6.Click, posSelectXp6.Click, posSelectXp7.Click
        iSegX = DirectCast(sender, ToolStripMenuItem).Tag

        setCheckMarkSegX()

    End Sub

    ''' <summary>
    ''' A left click copies the current settings into frmInfo before showing it: combo indexes are
    ''' iMargin - 3 (margin 3 gives 0, 12 gives 9) and iSegY + 7 or iSegX + 7 (-7 gives 0, 7 gives
    ''' 14).
    ''' </summary>
    Private Sub icoTaskTray_MouseClick(sender As Object, e As MouseEventArgs) Handles icoTaskTray.MouseClick
        Select Case e.Button
            Case MouseButtons.Left
                frmInfo.cmbYohaku.SelectedIndex = iMargin - 3
                frmInfo.cmbJoge.SelectedIndex = iSegY + 7
                frmInfo.cmbSayu.SelectedIndex = iSegX + 7
                frmInfo.chkPrintDlg.Checked = printDlg.Checked
                frmInfo.chkNoCtrlKey.Checked = noctrlkey.Checked
                frmInfo.chkNoAltKey.Checked = noaltkey.Checked
                frmInfo.chkStopFunction.Checked = stopFunction.Checked
                frmInfo.chkPutFile.Checked = putFile.Checked
                frmInfo.Visible = True
            Case MouseButtons.Middle, MouseButtons.XButton1
        End Select
    End Sub


    Private Sub timMain_Tick(sender As Object, e As EventArgs) Handles timMain.Tick
        Try
            Dim strBuffer As String
            strBuffer = DateTime.Now.ToString("HH:mm")
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' frmInfo is hidden whenever the tray context menu opens or closes.
    ''' </summary>
    Private Sub menTaskTray_VisibleChanged(sender As Object, e As EventArgs) Handles menTaskTray.VisibleChanged
        frmInfo.Visible = False
    End Sub

    ''' <summary>
    ''' Creates the picture folder when it is missing, returns if that fails, then opens it through
    ''' the shell.
    ''' </summary>
    Private Sub openFolder_Click(sender As Object, e As EventArgs) Handles openFolder.Click

        Try
            If Not System.IO.Directory.Exists(sDir3) Then
                System.IO.Directory.CreateDirectory(sDir3)
                If Not System.IO.Directory.Exists(sDir3) Then
                    Exit Sub
                End If
            End If

            Diagnostics.Process.Start(sDir3)

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Also fires when loadData sets Checked, so the red warning text matches the loaded setting
    ''' from startup.
    ''' </summary>
    Private Sub noctrlkey_CheckedChanged(sender As Object, e As EventArgs) Handles noctrlkey.CheckedChanged
        If noctrlkey.Checked Then
            noctrlkey.ForeColor = Color.Red
            noctrlkey.Text = "Ctrlキーを押さずに印刷（非推奨）"
        Else
            noctrlkey.ForeColor = System.Drawing.SystemColors.ControlText
            noctrlkey.Text = "Ctrlキーを押さずに印刷"
        End If
    End Sub
End Class
