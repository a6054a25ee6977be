''' <summary>Jobs 12, 13, 14, 15 and 18: the tray menu and the settings window.</summary>
<Collection("Desktop")>
Public Class MenuTests
    <Fact>
    Public Sub MarginAndPositionMenus_SetValueWithOneCheckMark()
        Dim f = StartMain()
        Run(Sub()
                f.margin10.PerformClick()
                f.posSelectXp7.PerformClick()
                f.posSelectYm7.PerformClick()
                Assert.Equal(10, f.iMargin)
                Assert.Equal(7, f.iSegX)
                Assert.Equal(-7, f.iSegY)
                ' Each menu must end with exactly the clicked item checked, so clicking one item
                ' unchecks the rest.
                Assert.Equal({f.margin10}, f.marginSelect.DropDownItems.OfType(Of ToolStripMenuItem)().Where(Function(i) i.Checked))
                Assert.Equal({f.posSelectXp7}, f.posSelectX.DropDownItems.OfType(Of ToolStripMenuItem)().Where(Function(i) i.Checked))
                Assert.Equal({f.posSelectYm7}, f.posSelectY.DropDownItems.OfType(Of ToolStripMenuItem)().Where(Function(i) i.Checked))
            End Sub)
    End Sub

    <Fact>
    Public Sub TrayLeftClick_ShowsSettingsAndCloseAppliesAndSaves()
        Dim f = StartMain()
        Run(Sub() f.margin10.PerformClick())
        Click(New Point(1267, 11))
        Dim info = Run(Function() ImagePrint.My.MyProject.Forms.frmInfo)
        Assert.True(WaitFor(Function() info.Visible))
        Run(Sub()
                ' The settings window mirrors the margin chosen in the menu and the default -3 mm
                ' offset.
                Assert.Equal("10mm", info.cmbYohaku.Text)
                Assert.Equal("-3mm", info.cmbSayu.Text)
                Assert.False(info.chkNoAltKey.Checked)
                ' Index 0 is the 3 mm entry, as the asserts below show.
                info.cmbYohaku.SelectedIndex = 0
                info.chkNoAltKey.Checked = True
                info.btnSaveAndClose.PerformClick()
                Assert.False(info.Visible)
                Assert.Equal(3, f.iMargin)
                Assert.True(f.margin3.Checked)
                Assert.True(f.noaltkey.Checked)
            End Sub)
        ' The option.dat lines are, in order: margin, no-Ctrl flag, printer-dialog flag, X offset,
        ' Y offset and no-Alt flag; here they are 3, off, off, -3, -3 and on.
        Assert.Equal({"3", "0", "0", "-3", "-3", "1"}, IO.File.ReadAllLines(IO.Path.Combine(f.sDir1, "option.dat")))
    End Sub

    <Fact>
    Public Sub OpenFolder_CreatesOutputFolderAndOpensIt()
        Dim f = StartMain()
        ' The log path goes into OPENER_LOG before the click, so the launched opener writes where
        ' the test reads.
        Dim opened = OpenerLog()
        Run(Sub() f.openFolder.PerformClick())
        Assert.True(IO.Directory.Exists(f.sDir3))
        ' The log may appear late, so it is polled until it names sDir3.
        Assert.True(WaitFor(Function() IO.File.Exists(opened) AndAlso IO.File.ReadAllText(opened).Contains("opened: " & f.sDir3)))
    End Sub

    <Fact>
    Public Sub WebPage_OpensItsAddress()
        Dim f = StartMain()
        Dim opened = OpenerLog()
        Run(Sub() f.dispWebPage.PerformClick())
        Assert.True(WaitFor(Function() IO.File.Exists(opened) AndAlso IO.File.ReadAllText(opened).Contains("opened: https://support.example/")))
    End Sub

    <Fact>
    Public Sub Quit_NoKeepsRunningYesSavesAndCloses()
        Dim f = StartMain()
        Run(Sub() f.iMargin = 11)
        ' Return picks the question's default button, which keeps the program running; the unsaved
        ' margin of 11 must not reach option.dat.
        Answer(AddressOf f.quitApp.PerformClick, "Return")
        Assert.False(Run(Function() f.IsDisposed))
        Assert.False(IO.File.Exists(IO.Path.Combine(f.sDir1, "option.dat")))
        ' Tab then Return picks the other button, which saves 11 as the first option line and
        ' closes the form.
        Answer(AddressOf f.quitApp.PerformClick, "Tab", "Return")
        Assert.True(WaitFor(Function() f.IsDisposed))
        Assert.Equal("11", IO.File.ReadAllLines(IO.Path.Combine(f.sDir1, "option.dat"))(0))
    End Sub

    ''' <summary>Where the opener stand-in writes what it was asked to open.</summary>
    Private Shared Function OpenerLog() As String
        ' Each call gets a fresh folder, so a log from an earlier test can't match.
        Dim log = IO.Path.Combine(NewFolder(), "opened.txt")
        Environment.SetEnvironmentVariable("OPENER_LOG", log)
        Return log
    End Function
End Class
