' Pages that the tests draw, and a hand for the program's dialogs. Tests run one at a time, since
' they share the display and Sage.ini.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module Pages

    ''' <summary>
    ''' A white page of that size with what draw puts on it, as a PNG.
    ''' </summary>
    Function Png(ByVal size As Size, ByVal draw As Action(Of Graphics)) As MemoryStream
        Using page = New Bitmap(size.Width, size.Height)
            Using g = Graphics.FromImage(page)
                g.Clear(Color.White)
                draw(g)
            End Using
            Dim stream = New MemoryStream
            page.Save(stream, ImageFormat.Png)
            stream.Position = 0
            Return stream
        End Using
    End Function

    ''' <summary>
    ''' A new TIF of three pages, 200 x 300, 300 x 200 and 250 x 250, each with a black 40 x 40
    ''' square at its top left.
    ''' </summary>
    Function TifFile() As String
        Dim pages = New DTI.ImageMan.ImageCollection
        For Each size In {New Size(200, 300), New Size(300, 200), New Size(250, 250)}
            pages.Load(Png(size, Sub(g) g.FillRectangle(Brushes.Black, 0, 0, 40, 40)))
        Next
        Dim file = Path.GetTempFileName()
        pages.Save(file)
        Return file
    End Function

    Function OpenViewer() As imageViewer
        Dim viewer = New imageViewer
        viewer.LoadImage(New MemoryStream(File.ReadAllBytes(TifFile())))
        viewer.Show()
        Return viewer
    End Function

    Function Drawn(ByVal page As DTI.ImageMan.ImImage) As Bitmap
        Dim picture = New Bitmap(page.Width, page.Height)
        Using g = Graphics.FromImage(picture)
            page.Print(g, New Rectangle(0, 0, page.Width, page.Height))
        End Using
        Return picture
    End Function

    Function IsDark(ByVal c As Color) As Boolean
        Return c.GetBrightness() < 0.5
    End Function

    ''' <summary>
    ''' Answers the next dialog as a user would: types text into its focused box, if given, chooses
    ''' pages from and to in a print dialog, if given, and presses its default button.
    ''' </summary>
    Sub AnswerDialog(Optional ByVal text As String = Nothing, Optional ByVal pages() As Integer = Nothing)
        Dim timer = New Timer With {.Interval = 300}
        AddHandler timer.Tick, Sub()
                                   Dim dialog = Application.OpenForms(Application.OpenForms.Count - 1)
                                   If dialog.AcceptButton Is Nothing Then Return
                                   timer.Stop()
                                   If text IsNot Nothing Then dialog.ActiveControl.Text = text
                                   If pages IsNot Nothing Then
                                       Dim range = dialog.Controls.OfType(Of GroupBox)().Single(Function(g) g.Text = "Print range")
                                       range.Controls.OfType(Of RadioButton)().Single(Function(r) r.Text = "Pa&ges").Checked = True
                                       Dim fromTo = range.Controls.OfType(Of TextBox)().ToArray()
                                       fromTo(0).Text = pages(0)
                                       fromTo(1).Text = pages(1)
                                   End If
                                   dialog.AcceptButton.PerformClick()
                               End Sub
        timer.Start()
    End Sub

End Module
