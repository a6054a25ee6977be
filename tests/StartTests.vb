''' <summary>
''' Checks start-up from option.dat. A full file sets the margin, offsets and flags along with their
''' check marks, and the form ends hidden with its tray icon shown. A short file fills only its own
''' lines, with an empty line meaning the default. saveData writes six option lines, which a restart
''' on the same folder reads back.
''' </summary>
<Collection("Desktop")>
Public Class StartTests
    <Fact>
    Public Sub Start_LoadsOptionFileSetsCheckMarksAndHides()
        ' The lines in order are margin 5, no-Ctrl off, printer dialog on, X +2, Y -4 and no-Alt
        ' on.
        Dim f = StartMain("5" & vbCrLf & "0" & vbCrLf & "1" & vbCrLf & "2" & vbCrLf & "-4" & vbCrLf & "1" & vbCrLf)
        Run(Sub()
                Assert.False(f.Visible)
                Assert.Equal(5, f.iMargin)
                Assert.True(f.margin5.Checked)
                Assert.False(f.margin7.Checked)
                Assert.True(f.posSelectXp2.Checked)
                Assert.True(f.posSelectYm4.Checked)
                Assert.False(f.posSelectYm3.Checked)
                Assert.True(f.printDlg.Checked)
                Assert.False(f.noctrlkey.Checked)
                Assert.True(f.noaltkey.Checked)
                Assert.True(f.icoTaskTray.Visible)
            End Sub)
    End Sub

    <Fact>
    Public Sub Start_ShortFileKeepsLaterValuesAndEmptyLineRestoresDefault()
        ' An empty first line gives the default margin of 7, and the second line turns on no-Ctrl;
        ' the missing lines leave X at -3.
        Dim f = StartMain(vbCrLf & "1" & vbCrLf)
        Run(Sub()
                Assert.Equal(7, f.iMargin)
                Assert.True(f.noctrlkey.Checked)
                Assert.Equal(-3, f.iSegX)
                Assert.True(f.posSelectXm3.Checked)
            End Sub)
    End Sub

    <Fact>
    Public Sub Settings_SavedInSixLinesAndReadBackAtStart()
        Dim f = StartMain()
        Dim dir = f.sDir1
        Run(Sub()
                f.iMargin = 12
                f.iSegX = 7
                f.iSegY = -7
                f.printDlg.Checked = True
                f.noaltkey.Checked = True
                f.saveData()
            End Sub)
        Assert.Equal({"12", "0", "1", "7", "-7", "1"}, IO.File.ReadAllLines(IO.Path.Combine(dir, "option.dat")))
        Assert.Equal(6, IO.File.ReadAllLines(IO.Path.Combine(dir, "license.dat")).Length)
        f = StartMain(dir:=dir)
        Run(Sub()
                Assert.True(f.margin12.Checked)
                Assert.True(f.posSelectXp7.Checked)
                Assert.True(f.posSelectYm7.Checked)
                Assert.True(f.printDlg.Checked)
                Assert.True(f.noaltkey.Checked)
            End Sub)
    End Sub
End Class
