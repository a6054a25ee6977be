''' <summary>Jobs 19 and 20: the licence dialog. Only keys that fail are used.</summary>
<Collection("Desktop")>
Public Class LicenseTests
    ''' <summary>
    ''' Fills the five key boxes in order, so callers must pass at least five strings.
    ''' </summary>
    Private Shared Sub SetKey(reg As ImagePrint.frmSwReg, ParamArray boxes As String())
        reg.txtKey1.Text = boxes(0)
        reg.txtKey2.Text = boxes(1)
        reg.txtKey3.Text = boxes(2)
        reg.txtKey4.Text = boxes(3)
        reg.txtKey5.Text = boxes(4)
    End Sub

    <Fact>
    Public Sub Dialog_WrongKeyRefusedThenNotNowEnablesQuit()
        Dim f = StartMain()
        Run(Sub() f.setLicense.PerformClick())
        Dim reg = Run(Function() ImagePrint.My.MyProject.Forms.frmSwReg)
        Run(Sub()
                Assert.True(reg.Visible)
                Assert.False(f.quitApp.Enabled)
                SetKey(reg, "1111", "2222", "3333", "4444", "5555")
            End Sub)
        ' A wrong key raises a message box, answered with Return; the dialog must stay open and
        ' quitApp must stay disabled until Cancel hides the dialog.
        Answer(AddressOf reg.btnOk.PerformClick, "Return")
        Run(Sub()
                Assert.False(reg.bLicenseKey)
                Assert.True(reg.Visible)
                Assert.False(f.quitApp.Enabled)
                reg.btnCancel.PerformClick()
                Assert.False(reg.Visible)
                Assert.True(f.quitApp.Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub CheckLicense_RefusesKeyWithShortBox()
        StartMain()
        Run(Sub()
                Dim reg = ImagePrint.My.MyProject.Forms.frmSwReg
                ' The third box has only three digits, and checkLicense must refuse the key.
                SetKey(reg, "1111", "2222", "333", "4444", "5555")
                reg.checkLicense()
                Assert.False(reg.bLicenseKey)
            End Sub)
    End Sub

    <Fact>
    Public Sub Typing_TakesDigitsOnlyAndMovesOnAfterFour()
        Dim f = StartMain()
        Run(Sub() f.setLicense.PerformClick())
        Dim reg = Run(Function() ImagePrint.My.MyProject.Forms.frmSwReg)
        ' Typed keys go to the active window, so the dialog must be active before typing.
        Assert.True(WaitFor(Function() Form.ActiveForm Is reg))
        Run(Sub() reg.txtKey1.Focus())
        ' The letter is refused, four digits fill the first box and move focus on, and the fifth
        ' digit lands in the second box.
        Keys("a", "1", "2", "3", "4", "5")
        Assert.True(WaitFor(Function() reg.txtKey2.Text = "5"))
        Run(Sub()
                Assert.Equal("1234", reg.txtKey1.Text)
                Assert.Same(reg.txtKey2, reg.ActiveControl)
                reg.txtKey5.Focus()
            End Sub)
        ' Filling the last box wraps focus back to the first.
        Keys("6", "7", "8", "9")
        Assert.True(WaitFor(Function() reg.ActiveControl Is reg.txtKey1))
        Assert.Equal("6789", Run(Function() reg.txtKey5.Text))
    End Sub

    <Fact>
    Public Sub SettingsWindow_RemovesKeyAndShowsDialog()
        StartMain()
        Dim info = Run(Function() ImagePrint.My.MyProject.Forms.frmInfo)
        Dim reg = Run(Function() ImagePrint.My.MyProject.Forms.frmSwReg)
        Run(Sub()
                SetKey(reg, "1111", "2222", "3333", "4444", "5555")
                info.Visible = True
            End Sub)
        Assert.True(WaitFor(Function() Form.ActiveForm Is info))
        ' A point inside the label, converted to screen coordinates because xdotool clicks on the
        ' screen.
        Dim label = Run(Function() info.lblLicenseKey2.PointToScreen(New Point(10, 8)))
        ' Tab moves off the question box's default button before Return; afterwards the boxes must
        ' be empty, the settings window hidden and the dialog shown.
        Answer(Sub() Click(label), "Tab", "Return")
        Run(Sub()
                Assert.Equal("", reg.txtKey1.Text & reg.txtKey5.Text)
                Assert.False(info.Visible)
                Assert.True(reg.Visible)
            End Sub)
    End Sub
End Class
