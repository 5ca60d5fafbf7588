' Shows a multi-page image from a memory stream in an ImageMan Viewer control and lets the user
' zoom, rotate, deskew, page through, save and print it. LoadImage fills Viewer1.Images and sets
' the page labels, which the two navigation handlers keep showing one-based page numbers. Printing
' runs in two steps: the print button's handler sets currentPrintingImage and lastPrintingImage,
' then the PrintDocument calls pd_PrintScaledPage once per page, which advances the first field
' until it passes the second. Assigned and Disable only change which toolbar buttons can be used
' or seen.
Imports DTI.ImageMan
Imports DTI.ImageMan.core
Imports DTI.ImageMan.io
Imports DTI.ImageMan.Commands
Imports System.Drawing.Printing
Public Class imageViewer

    Dim _id As String
    Public Property DatabaseID() As String
        Get
            Return _id
        End Get
        Set(ByVal value As String)
            _id = value
        End Set
    End Property

    Dim _assigned As Boolean
    ''' <summary>
    ''' Setting True disables historicalassigntoolbtn and setting False enables it again, so the
    ''' button always mirrors the last value set.
    ''' </summary>
    Public Property Assigned() As Boolean
        Get
            Return _assigned
        End Get
        Set(ByVal value As Boolean)
            _assigned = value
            If value = True Then
                historicalassigntoolbtn.Enabled = False
            Else
                historicalassigntoolbtn.Enabled = True
            End If
        End Set
    End Property

    Dim _idList As ArrayList
    Public Property IDList() As ArrayList
        Get
            Return _idList
        End Get
        Set(ByVal value As ArrayList)
            _idList = value
        End Set
    End Property

    Private Sub zoomInButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles zoomInButton.Click
        ' Each click multiplies the zoom by 1.3, so from 1.0 two clicks give 1.69.
        Viewer1.ZoomLevel = Viewer1.ZoomLevel * 1.3
    End Sub

    Private Sub zoomOutButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles zoomOutButton.Click
        ' Zooming in then out gives 1.3 x 0.7 = 0.91, not the starting level, because the factors
        ' are not reciprocals.
        Viewer1.ZoomLevel = Viewer1.ZoomLevel * 0.7
    End Sub

    Public currentImage As Integer
    Private Sub imageViewer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    ''' <summary>
    ''' A null stream returns before anything changes. Otherwise the old pages are cleared first, so
    ''' none remain after the load, and a three-page image starts with the labels "1" and "/ 3".
    ''' </summary>
    Public Sub LoadImage(ByVal ms As System.IO.MemoryStream)
        If ms Is Nothing Then
            Exit Sub
        End If
        Viewer1.Images.Clear()
        Viewer1.Images.Load(ms)
        totalImages.Text = "/ " & Viewer1.Images.Count
        currentImageIndex.Text = Viewer1.Images.CurrentImageIndex + 1
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click

        Dim RotateCommand As RotateCommand = New RotateCommand()

        ' Only the current page is replaced by the rotated result, and Refresh redraws it.
        RotateCommand.Angle = 90

        Viewer1.Images.CurrentImage = RotateCommand.Process(Viewer1.Images.CurrentImage)

        Viewer1.Refresh()

    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click

        Dim RotateCommand As RotateCommand = New RotateCommand()

        ' 270 degrees is three quarter turns, the same end position as a quarter turn opposite to
        ' the 90-degree button.
        RotateCommand.Angle = 270

        Viewer1.Images.CurrentImage = RotateCommand.Process(Viewer1.Images.CurrentImage)

        Viewer1.Refresh()

    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        ' As with rotation, only the current page is processed and replaced.
        Dim DeskewCommand As DeskewCommand = New DeskewCommand()

        DeskewCommand.BackgroundColor = Color.White

        Viewer1.Images.CurrentImage = DeskewCommand.Process(Viewer1.Images.CurrentImage)
    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        Dim sfd = New SaveFileDialog
        sfd.Filter = "TIF Image (*.tif) | *.tif"
        If sfd.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The check ignores case, so "scan.TIF" is kept while "scan" is saved as "scan.tif".
            ' Every page in Viewer1.Images goes to the one file.
            If sfd.FileName.EndsWith(".tif", StringComparison.OrdinalIgnoreCase) Then
                Viewer1.Images.Save(sfd.FileName)
            Else
                Viewer1.Images.Save(sfd.FileName & ".tif")
            End If
        End If
    End Sub

    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        ' The index stops at Count - 1: with three pages it stops at 2, the label shows "3", and
        ' further clicks do nothing.
        If Viewer1.Images.CurrentImageIndex < Viewer1.Images.Count - 1 Then
            Viewer1.Images.CurrentImageIndex += 1
            currentImageIndex.Text = Viewer1.Images.CurrentImageIndex + 1
        End If
    End Sub

    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click
        ' The index stops at 0, so the label never shows less than "1".
        If Viewer1.Images.CurrentImageIndex > 0 Then
            Viewer1.Images.CurrentImageIndex -= 1
            currentImageIndex.Text = Viewer1.Images.CurrentImageIndex + 1
        End If
    End Sub

    Private Sub ToolStripButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton7.Click
        Try
            Dim pd = New PrintDialog
            pd.AllowCurrentPage = True
            pd.AllowSomePages = True
            ' The dialog takes only page numbers that the document has.
            pd.PrinterSettings.MinimumPage = 1
            pd.PrinterSettings.MaximumPage = Viewer1.Images.Count
            pd.PrinterSettings.FromPage = 1
            pd.PrinterSettings.ToPage = Viewer1.Images.Count
            currentPrintingImage = 0

            If pd.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Only the pages that the user chose are printed: all, the current one or a range.
                lastPrintingImage = Viewer1.Images.Count - 1
                ' Without a current-page or some-pages choice, the range stays from 0 to Count -
                ' 1, so every page is printed.
                If pd.PrinterSettings.PrintRange = PrintRange.CurrentPage Then
                    currentPrintingImage = Viewer1.Images.CurrentImageIndex
                    lastPrintingImage = currentPrintingImage
                ElseIf pd.PrinterSettings.PrintRange = PrintRange.SomePages Then
                    ' The dialog numbers pages from one and the image list from zero, so pages 2
                    ' to 3 become indices 1 and 2.
                    currentPrintingImage = pd.PrinterSettings.FromPage - 1
                    lastPrintingImage = pd.PrinterSettings.ToPage - 1
                End If
                Dim myPrintDocument As PrintDocument = New PrintDocument

                ' The handler reads the two range fields set above, so they must be set before
                ' Print is called.
                AddHandler myPrintDocument.PrintPage, AddressOf pd_PrintScaledPage
                myPrintDocument.DocumentName = "Rallato UK - Scan, Link and Store"
                myPrintDocument.PrinterSettings = pd.PrinterSettings
                myPrintDocument.Print()
            End If
        Catch ex As Exception
            ' Any exception from the dialog or the printing shows only its message and is not
            ' rethrown.
            MessageBox.Show("Error while printing: " & vbCrLf & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Both fields are shared between the print button's handler and pd_PrintScaledPage.
    ''' </summary>
    Dim currentPrintingImage As Integer
    Dim lastPrintingImage As Integer
    ''' <summary>
    ''' Prints one page per call, starting at currentPrintingImage, and asks for more pages until
    ''' lastPrintingImage has been printed. PaperSize is in hundredths of an inch, the default unit
    ''' of a printer Graphics, so an A4 sheet (827 x 1169) gets the image scaled to 827 x 1169 and
    ''' drawn from the top-left corner.
    ''' </summary>
    Private Sub pd_PrintScaledPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)


        Dim currentImage As ImImage
        currentImage = Viewer1.Images(currentPrintingImage)
        Dim result As ImImage
        Dim scaleCmd As New ScaleCommand(e.PageSettings.PaperSize.Width, e.PageSettings.PaperSize.Height)
        result = scaleCmd.Process(currentImage)

        result.Print(e.Graphics, New Rectangle(0, 0, result.Width, result.Height))
        ' The scaled image is only needed for this page, so it is disposed right after drawing.
        result.Dispose()
        currentPrintingImage += 1
        ' Range 1 to 2: the first call prints index 1 and moves to 2, which is not past 2, so more
        ' pages follow. The next call prints 2 and moves to 3, which ends the job.
        If currentPrintingImage > lastPrintingImage Then
            e.HasMorePages = False
        Else
            e.HasMorePages = True
        End If
    End Sub

    Public Sub Disable()
        ' Only hides these four buttons. Nothing in this class shows them again.
        historicalassigntoolbtn.Visible = False
        ToolStripButton8.Visible = False
        ToolStripButton9.Visible = False
        ToolStripButton10.Visible = False
    End Sub
End Class
