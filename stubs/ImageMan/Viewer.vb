' Stand-in for the DTI.ImageMan imaging library (see ImageMan.vbproj): a control that draws the
' current page of its Images.
Namespace DTI.ImageMan.Winforms

    Public Enum ScaleMode
        Fit
    End Enum

    Public Enum MouseFunctions
        None
        MouseZoomHand
    End Enum

    Public Enum MouseWheelBehaviors
        Zoom
    End Enum

    Public Enum Scrollbars
        Automatic
    End Enum

    Public Class Viewer
        Inherits ScrollableControl

        Private WithEvents _images As New ImageCollection
        Private _zoomLevel As Double = 100
        Private _scrollbars As Scrollbars

        Public Property AdjustVerticalResolution As Boolean
        Public Property AntialiasDisplay As Boolean
        Public Property AsyncLoad As Boolean
        Public Property AutoCenter As Boolean
        ''' <summary>
        ''' Repaint when the current page or its index changes.
        ''' </summary>
        Public Property AutoRefresh As Boolean
        Public Property AutoScaleMode As ScaleMode
        Public Property LeftButtonBehavior As MouseFunctions
        Public Property RightButtonBehavior As MouseFunctions
        Public Property MouseWheelBehavior As MouseWheelBehaviors
        Public Property MouseZoomPercentage As Integer
        Public Property ScaleMouseEventCoordinates As Boolean
        Public Property ScrollableOrigin As Point
        Public Property ScrollableRegion As Size
        Public Property ScrollOnMouseWheel As Boolean

        Public Sub New()
            DoubleBuffered = True
            ResizeRedraw = True
        End Sub

        Public ReadOnly Property Images() As ImageCollection
            Get
                Return _images
            End Get
        End Property

        ''' <summary>
        ''' Percent of the fitted size.
        ''' </summary>
        Public Property ZoomLevel() As Double
            Get
                Return _zoomLevel
            End Get
            Set(ByVal value As Double)
                _zoomLevel = value
                ShowPage()
            End Set
        End Property

        Public Property Scrollbars() As Scrollbars
            Get
                Return _scrollbars
            End Get
            Set(ByVal value As Scrollbars)
                _scrollbars = value
                AutoScroll = value = Scrollbars.Automatic
            End Set
        End Property

        ''' <summary>
        ''' The current page's size on the screen: with ScaleMode Fit, ZoomLevel 100 fits it to the
        ''' control.
        ''' </summary>
        Private Function PageSize() As Size
            If _images.Count = 0 Then Return Size.Empty
            Dim page = _images.CurrentImage
            Dim scale = ZoomLevel / 100
            If AutoScaleMode = ScaleMode.Fit Then scale *= Math.Min(Width / page.Width, Height / page.Height)
            Return New Size(CInt(page.Width * scale), CInt(page.Height * scale))
        End Function

        Private Sub ShowPage()
            AutoScrollMinSize = PageSize()
            Invalidate()
        End Sub

        Private Sub Images_CurrentChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _images.CurrentChanged
            If AutoRefresh Then ShowPage()
        End Sub

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            ShowPage()
        End Sub

        ''' <summary>
        ''' Each wheel step zooms by MouseZoomPercentage instead of scrolling.
        ''' </summary>
        Protected Overrides Sub OnMouseWheel(ByVal e As MouseEventArgs)
            If MouseWheelBehavior = MouseWheelBehaviors.Zoom Then ZoomLevel = Math.Max(MouseZoomPercentage, ZoomLevel + MouseZoomPercentage * e.Delta / 120)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If _images.Count = 0 Then Return
            Dim drawn = PageSize()
            Dim origin = AutoScrollPosition
            If AutoCenter Then origin += New Size(Math.Max(0, (ClientSize.Width - drawn.Width) \ 2), Math.Max(0, (ClientSize.Height - drawn.Height) \ 2))
            e.Graphics.InterpolationMode = If(AntialiasDisplay, InterpolationMode.HighQualityBicubic, InterpolationMode.NearestNeighbor)
            _images.CurrentImage.Print(e.Graphics, New Rectangle(origin, drawn))
        End Sub

    End Class

End Namespace
