' Stand-in for the DTI.ImageMan imaging library (see ImageMan.vbproj): the pages of a document
' and the one that is shown.
Namespace DTI.ImageMan

    Public Class ImageCollection

        Private ReadOnly pages As New List(Of ImImage)
        Private index As Integer

        ''' <summary>
        ''' Raised when the current page or its index changes.
        ''' </summary>
        Friend Event CurrentChanged As EventHandler

        Public ReadOnly Property Count() As Integer
            Get
                Return pages.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal i As Integer) As ImImage
            Get
                Return pages(i)
            End Get
        End Property

        ''' <summary>
        ''' 0-based.
        ''' </summary>
        Public Property CurrentImageIndex() As Integer
            Get
                Return index
            End Get
            Set(ByVal value As Integer)
                index = value
                RaiseEvent CurrentChanged(Me, EventArgs.Empty)
            End Set
        End Property

        ''' <summary>
        ''' Setting it replaces the current page.
        ''' </summary>
        Public Property CurrentImage() As ImImage
            Get
                Return pages(index)
            End Get
            Set(ByVal value As ImImage)
                pages(index) = value
                RaiseEvent CurrentChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Sub Clear()
            pages.Clear()
            CurrentImageIndex = 0
        End Sub

        ''' <summary>
        ''' Adds every page of a TIF, or the one page of another picture.
        ''' </summary>
        Public Sub Load(ByVal stream As Stream)
            Using picture = Image.FromStream(stream)
                Dim frames = 1
                If Array.IndexOf(picture.FrameDimensionsList, FrameDimension.Page.Guid) >= 0 Then frames = picture.GetFrameCount(FrameDimension.Page)
                For frame = 0 To frames - 1
                    If frames > 1 Then picture.SelectActiveFrame(FrameDimension.Page, frame)
                    pages.Add(New ImImage(New Bitmap(picture)))
                Next
            End Using
            RaiseEvent CurrentChanged(Me, EventArgs.Empty)
        End Sub

        ''' <summary>
        ''' Writes every page, in order, as one multi-page RGB TIF. LibTiff.Net writes it, since
        ''' GDI+ on Mono cannot add a second page.
        ''' </summary>
        Public Sub Save(ByVal fileName As String)
            Using tif = Tiff.Open(fileName, "w")
                For p = 0 To pages.Count - 1
                    Dim page = pages(p).Bitmap
                    tif.SetField(TiffTag.IMAGEWIDTH, page.Width)
                    tif.SetField(TiffTag.IMAGELENGTH, page.Height)
                    tif.SetField(TiffTag.SAMPLESPERPIXEL, 3)
                    tif.SetField(TiffTag.BITSPERSAMPLE, 8)
                    tif.SetField(TiffTag.PHOTOMETRIC, Photometric.RGB)
                    tif.SetField(TiffTag.PLANARCONFIG, PlanarConfig.CONTIG)
                    tif.SetField(TiffTag.COMPRESSION, Compression.LZW)
                    tif.SetField(TiffTag.ROWSPERSTRIP, page.Height)
                    tif.SetField(TiffTag.SUBFILETYPE, FileType.PAGE)
                    tif.SetField(TiffTag.PAGENUMBER, p, pages.Count)
                    Dim data = page.LockBits(New Rectangle(0, 0, page.Width, page.Height), ImageLockMode.ReadOnly, PixelFormat.Format24bppRgb)
                    Dim row(data.Stride - 1) As Byte
                    For y = 0 To page.Height - 1
                        Marshal.Copy(data.Scan0 + y * data.Stride, row, 0, data.Stride)
                        ' GDI+ holds each pixel blue first, a TIF red first.
                        For x = 0 To page.Width - 1
                            Dim blue = row(x * 3)
                            row(x * 3) = row(x * 3 + 2)
                            row(x * 3 + 2) = blue
                        Next
                        tif.WriteScanline(row, y)
                    Next
                    page.UnlockBits(data)
                    tif.WriteDirectory()
                Next
            End Using
        End Sub

    End Class

End Namespace
