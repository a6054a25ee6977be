Imports System.Drawing.Printing

''' <summary>Jobs 5, 6, 7, 8 and 17: what a capture becomes once taken.</summary>
<Collection("Desktop")>
Public Class PrintTests
    ''' <summary>Prints onto a bitmap of the page, 1/100 inch a pixel, instead of the printer.</summary>
    Private Class PagePrinter
        Inherits PrintController
        ''' <summary>
        ''' Page stays Nothing until the first page starts, so Nothing proves no page was printed;
        ''' each new page replaces it.
        ''' </summary>
        Public Page As Bitmap

        Public Overrides Function OnStartPage(document As PrintDocument, e As PrintPageEventArgs) As Graphics
            ' PageBounds is in hundredths of an inch, so the bitmap has one pixel per hundredth;
            ' A4 portrait gives 827 by 1169.
            Page = New Bitmap(e.PageBounds.Width, e.PageBounds.Height)
            Return Graphics.FromImage(Page)
        End Function
    End Class

    ''' <summary>
    ''' Prints a red image of the given size and returns the smallest rectangle holding every page
    ''' pixel with alpha above 127. The new page bitmap starts transparent, so only what the print
    ''' draws is found.
    ''' </summary>
    Private Shared Function DrawnRectangle(f As ImagePrint.frmMain, capture As Size) As Rectangle
        Return Run(Function()
                       Dim printer As New PagePrinter()
                       f.picMain.Image = New Bitmap(capture.Width, capture.Height)
                       Graphics.FromImage(f.picMain.Image).Clear(Color.Red)
                       f.prtMain.PrintController = printer
                       f.prtMain.Print()
                       Dim found = Rectangle.Empty
                       For y = 0 To printer.Page.Height - 1
                           For x = 0 To printer.Page.Width - 1
                               If printer.Page.GetPixel(x, y).A > 127 Then
                                   found = If(found.IsEmpty, New Rectangle(x, y, 1, 1), Rectangle.Union(found, New Rectangle(x, y, 1, 1)))
                               End If
                           Next
                       Next
                       Return found
                   End Function)
    End Function

    ''' <summary>
    ''' A4 portrait is 827 x 1169; 7 mm margins leave 771 x 1113 and the -3 mm offsets move the image
    ''' 12 left and 12 up. A tall capture fills the height and is centred across; a wide one fills
    ''' the width and is centred down the page.
    ''' </summary>
    <Fact>
    Public Sub PrintPage_ScalesInsideMarginsCentresAndOffsets()
        Dim f = StartMain()
        ' Tall 100 x 300: a height of 1113 scales it 3.71 times, giving a width of 371. The margin
        ' is (827 - 771) / 2 = 28, so X = 28 + (771 - 371) / 2 - 12 = 216 and Y = 28 - 12 = 16.
        Dim tall = DrawnRectangle(f, New Size(100, 300))
        Assert.InRange(tall.X, 215, 217)
        Assert.InRange(tall.Y, 15, 17)
        Assert.InRange(tall.Width, 370, 372)
        Assert.InRange(tall.Height, 1112, 1114)
        ' Wide 200 x 100: a width of 771 gives a height of 385.5, so X = 28 - 12 = 16 and Y = 28 +
        ' (1113 - 385.5) / 2 - 12, about 380.
        Dim wide = DrawnRectangle(f, New Size(200, 100))
        Assert.InRange(wide.X, 15, 17)
        Assert.InRange(wide.Y, 379, 381)
        Assert.InRange(wide.Width, 770, 772)
        Assert.InRange(wide.Height, 385, 387)
    End Sub

    <Fact>
    Public Sub SaveInsteadOfPrinting_WritesDesktopPngAndCountsIt()
        Dim f = StartCapturing()
        Keys("ctrl+Print")
        Assert.True(WaitFor(Function() SavedCount(f) = 1))
        Dim png = IO.Directory.GetFiles(f.sDir3)(0)
        ' The file name is three digit groups of eight, six and three, joined by hyphens.
        Assert.Matches("^\d{8}-\d{6}-\d{3}\.png$", IO.Path.GetFileName(png))
        Using saved = Image.FromFile(png)
            Assert.Equal(SystemInformation.VirtualScreen.Size, saved.Size)
        End Using
        ' The last line of license.dat holds the use count, which is 1 after one saved capture.
        Assert.True(WaitFor(Function() IO.File.ReadAllLines(IO.Path.Combine(f.sDir1, "license.dat")).Last() = "1"))
    End Sub

    <Fact>
    Public Sub BlankCapture_IsNeitherSavedNorCounted()
        Dim f = StartCapturing()
        Dim w = ActiveWindow(Color.Black)
        Keys("ctrl+alt+Print")
        Assert.True(WaitFor(Function() f.picMain.Image IsNot Nothing))
        ' Absence can't be waited for, so a fixed pause gives a save or count time to happen
        ' before asserting that none did.
        Threading.Thread.Sleep(1000)
        Assert.Equal(0, SavedCount(f))
        Assert.Equal(0, Run(Function() ImagePrint.My.MyProject.Forms.frmSwReg.iExecCount))
        Run(AddressOf w.Dispose)
    End Sub

    <Fact>
    Public Sub UseCount_StopsAt30000()
        Dim f = StartCapturing()
        Run(Sub() ImagePrint.My.MyProject.Forms.frmSwReg.iExecCount = 29999)
        Keys("ctrl+Print")
        Assert.True(WaitFor(Function() SavedCount(f) = 1))
        Keys("ctrl+Print")
        Assert.True(WaitFor(Function() SavedCount(f) = 2))
        ' Both captures are saved, but the count starts at 29999 and stops at 30000 rather than
        ' reaching 30001.
        Assert.Equal(30000, Run(Function() ImagePrint.My.MyProject.Forms.frmSwReg.iExecCount))
        Assert.Equal("30000", IO.File.ReadAllLines(IO.Path.Combine(f.sDir1, "license.dat")).Last())
    End Sub

    <Fact>
    Public Sub PrinterDialog_CancelPrintsNothingOkPrints()
        Dim f = StartMain()
        Dim printer As New PagePrinter()
        Run(Sub()
                f.printDlg.PerformClick()
                f.prtMain.PrintController = printer
            End Sub)
        ' The printer dialog is detected as one more open form.
        Dim forms = Run(Function() Application.OpenForms.Count)
        Keys("ctrl+Print")
        Assert.True(WaitFor(Function() Application.OpenForms.Count > forms))
        Keys("Escape")
        Assert.True(WaitFor(Function() Application.OpenForms.Count = forms))
        ' A pause lets any late print land before checking that Escape printed nothing.
        Threading.Thread.Sleep(500)
        Assert.Null(printer.Page)
        Keys("ctrl+Print")
        Assert.True(WaitFor(Function() Application.OpenForms.Count > forms))
        Keys("Return")
        Assert.True(WaitFor(Function() printer.Page IsNot Nothing))
        ' Only the accepted print counts a use.
        Assert.True(WaitFor(Function() ImagePrint.My.MyProject.Forms.frmSwReg.iExecCount = 1))
    End Sub
End Class
