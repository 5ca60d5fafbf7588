''' <summary>
''' Drives imageViewer through its toolbar buttons on the three-page document from OpenViewer, and
''' checks paging, zoom, rotation, deskew, saving and printing by what ends up in the
''' ImageCollection, in files or in pixels. Pixel checks use IsDark on pages rendered by Drawn or on
''' the control's own drawing. Save and print go through real dialogs, so AnswerDialog is armed
''' before each click. Printing waits for a PDF to appear in the home PDF folder, then splits it
''' into PNGs with pdftoppm.
''' </summary>
Public Class ViewerTests

    <Fact>
    Public Sub PagingStopsAtBothEnds()
        Using viewer = OpenViewer()
            ' Going back from the first page must stay on 1. The label is 1-based while
            ' CurrentImageIndex is 0-based, so page 3 is index 2.
            viewer.ToolStripButton6.PerformClick()
            Assert.Equal("1", viewer.currentImageIndex.Text)
            ' Three forward presses from page 1 overshoot by one, so the last page must hold.
            For i = 1 To 3
                viewer.ToolStripButton5.PerformClick()
            Next
            Assert.Equal("3", viewer.currentImageIndex.Text)
            Assert.Equal(2, viewer.Viewer1.Images.CurrentImageIndex)
            viewer.ToolStripButton6.PerformClick()
            Assert.Equal("2", viewer.currentImageIndex.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ZoomDrawsThePageLargerThenSmaller()
        Using viewer = OpenViewer()
            Dim darkPixels = Function()
                                 Using shown = New Bitmap(viewer.Viewer1.Width, viewer.Viewer1.Height)
                                     viewer.Viewer1.DrawToBitmap(shown, New Rectangle(Point.Empty, shown.Size))
                                     Return Enumerable.Range(0, shown.Width * shown.Height).Count(Function(i) IsDark(shown.GetPixel(i Mod shown.Width, i \ shown.Width)))
                                 End Using
                             End Function
            Dim atFit = darkPixels()
            viewer.zoomInButton.PerformClick()
            ' One zoom-in adds 30 to the fitted 100. One zoom-out then gives 91, so zooming out
            ' scales by 0.7 rather than subtracting 30: 130 × 0.7 = 91.
            Assert.Equal(130, viewer.Viewer1.ZoomLevel, 6)
            Dim zoomedIn = darkPixels()
            viewer.zoomOutButton.PerformClick()
            Assert.Equal(91, viewer.Viewer1.ZoomLevel, 6)
            ' Dark area grows with the square of the zoom: 1.3² = 1.69 and 0.91² ≈ 0.83, hence
            ' these ranges.
            Assert.InRange(zoomedIn / atFit, 1.6, 1.8)
            Assert.InRange(darkPixels() / atFit, 0.75, 0.9)
        End Using
    End Sub

    <Fact>
    Public Sub RotateTurnsOnlyTheCurrentPageEachWay()
        Using viewer = OpenViewer()
            Dim images = viewer.Viewer1.Images
            viewer.ToolStripButton1.PerformClick()
            ' ToolStripButton1 turns anti-clockwise, so the 200 × 300 first page becomes 300 ×
            ' 200.
            Assert.Equal(New Size(300, 200), New Size(images(0).Width, images(0).Height))
            ' Anti-clockwise, the top left corner goes to the bottom left.
            Assert.True(IsDark(Drawn(images(0)).GetPixel(20, 180)))
            ' The second page is already 300 × 200; turning it too would have made it 200 × 300.
            Assert.Equal(New Size(300, 200), New Size(images(1).Width, images(1).Height))
            viewer.ToolStripButton2.PerformClick()
            ' ToolStripButton2 turns the other way, bringing the square back to the top left and
            ' the width back to 200.
            Assert.True(IsDark(Drawn(images(0)).GetPixel(20, 20)))
            Assert.Equal(200, images(0).Width)
        End Using
    End Sub

    <Fact>
    Public Sub DeskewStraightensTheLinesOnWhite()
        Using viewer = New imageViewer
            viewer.LoadImage(Png(New Size(300, 300), Sub(g)
                                                         ' The bars are 200 long and drawn 4 degrees off
                                                         ' level. Once straightened, a single pixel row
                                                         ' should cross about the whole bar, 190 to 210 dark
                                                         ' pixels.
                                                         g.RotateTransform(4)
                                                         For y = 80 To 200 Step 60
                                                             g.FillRectangle(Brushes.Black, 50, y, 200, 4)
                                                         Next
                                                     End Sub))
            viewer.ToolStripButton3.PerformClick()
            Dim page = Drawn(viewer.Viewer1.Images.CurrentImage)
            Dim longestRow = Enumerable.Range(0, 300).Max(Function(y) Enumerable.Range(0, 300).Count(Function(x) IsDark(page.GetPixel(x, y))))
            Assert.InRange(longestRow, 190, 210)
            ' The corner that turning uncovers must come out pure white.
            Assert.Equal(Color.White.ToArgb(), page.GetPixel(0, 0).ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub SaveWritesEveryPageAddingTifOnlyWhenMissing()
        Using viewer = OpenViewer()
            Dim name = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
            ' The typed name has no extension, so saving must add .tif. The second save types
            ' .TIF, which must be kept as it is and not get another .tif.
            AnswerDialog(name)
            viewer.ToolStripButton4.PerformClick()
            Using saved = Image.FromFile(name & ".tif")
                Assert.Equal(3, saved.GetFrameCount(FrameDimension.Page))
                saved.SelectActiveFrame(FrameDimension.Page, 1)
                Assert.Equal(New Size(300, 200), saved.Size)
            End Using
            AnswerDialog(name & ".TIF")
            viewer.ToolStripButton4.PerformClick()
            Assert.True(File.Exists(name & ".TIF"))
            Assert.False(File.Exists(name & ".TIF.tif"))
        End Using
    End Sub

    ''' <summary>
    ''' Prints a new viewer's document to the PDF printer, through the dialog with pages from and
    ''' to chosen, if given, and returns the printed pages as PNG files, in order.
    ''' </summary>
    Private Function Print(Optional ByVal pages() As Integer = Nothing) As String()
        Dim pdfs = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        Directory.CreateDirectory(pdfs)
        ' Files already in the folder are listed first, so the new file found later is the printed
        ' PDF.
        Dim before = Directory.GetFiles(pdfs)
        Using viewer = OpenViewer()
            AnswerDialog(pages:=pages)
            viewer.ToolStripButton7.PerformClick()
        End Using
        Dim pdf As String = Nothing
        ' Polls once a second for up to 60 seconds, then waits 2 more seconds so the file can
        ' finish being written.
        For wait = 1 To 60
            Threading.Thread.Sleep(1000)
            pdf = Directory.GetFiles(pdfs).Except(before).FirstOrDefault()
            If pdf IsNot Nothing Then Exit For
        Next
        Threading.Thread.Sleep(2000)
        Dim printed = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
        ' At 100 dpi, each page becomes its own PNG named from printed, and sorting by name keeps
        ' these few pages in order.
        Process.Start("pdftoppm", "-r 100 -png """ & pdf & """ " & printed).WaitForExit()
        Return Directory.GetFiles(Path.GetTempPath(), Path.GetFileName(printed) & "*.png").OrderBy(Function(f) f).ToArray()
    End Function

    <Fact>
    Public Sub PrintSendsTheChosenPagesScaledToThePaper()
        Dim printed = Print()
        Assert.Equal(3, printed.Length)
        ' The 40 x 40 square of a 200 x 300 page, scaled to A4, is over 150 wide and high.
        Using first = New Bitmap(printed(0))
            Assert.True(IsDark(first.GetPixel(150, 150)))
        End Using
        ' Choosing pages 2 to 3 prints only the last two pages, so the first printed page is the
        ' 300 × 200 one.
        printed = Print({2, 3})
        Assert.Equal(2, printed.Length)
        ' The square of the 300 x 200 page, scaled to A4, is under 150 wide.
        Using first = New Bitmap(printed(0))
            Assert.False(IsDark(first.GetPixel(150, 150)))
        End Using
    End Sub

End Class
