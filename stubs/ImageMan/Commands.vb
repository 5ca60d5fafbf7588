' Stand-in for the DTI.ImageMan imaging library (see ImageMan.vbproj): commands that each return a
' new page and leave their input as it was.
Namespace DTI.ImageMan.Commands

    Public Class RotateCommand

        ''' <summary>
        ''' Degrees anti-clockwise: 90 or 270.
        ''' </summary>
        Public Property Angle As Integer

        Public Function Process(ByVal image As ImImage) As ImImage
            Dim page = New Bitmap(image.Bitmap)
            ' RotateFlip turns clockwise.
            Select Case Angle
                Case 90 : page.RotateFlip(RotateFlipType.Rotate270FlipNone)
                Case 270 : page.RotateFlip(RotateFlipType.Rotate90FlipNone)
            End Select
            Return New ImImage(page)
        End Function

    End Class

    Public Class DeskewCommand

        ''' <summary>
        ''' Fills the corners that turning the page uncovers.
        ''' </summary>
        Public Property BackgroundColor As Color

        ''' <summary>
        ''' Finds the skew of the page's lines of text, up to 15 degrees either way, and returns the
        ''' page turned straight about its centre, at its own size.
        ''' </summary>
        Public Function Process(ByVal image As ImImage) As ImImage
            Dim source = image.Bitmap
            Dim w = source.Width, h = source.Height
            Dim pixels(w * h - 1) As Integer
            Dim data = source.LockBits(New Rectangle(0, 0, w, h), ImageLockMode.ReadOnly, PixelFormat.Format32bppArgb)
            Marshal.Copy(data.Scan0, pixels, 0, pixels.Length)
            source.UnlockBits(data)
            Dim dark As New List(Of Point)
            For i = 0 To pixels.Length - 1
                Dim p = pixels(i)
                If (p And &HFF) + ((p >> 8) And &HFF) + ((p >> 16) And &HFF) < 384 Then dark.Add(New Point(i Mod w, i \ w))
            Next
            ' Lines of text skewed by the right angle put the dark pixels into the fewest, fullest
            ' rows, which gives the largest sum of squared row counts.
            Dim skew = 0.0, bestScore = 0.0
            Dim rows(h + 2 * w) As Integer
            For tenths = -150 To 150
                Dim angle = tenths * Math.PI / 1800
                Dim sin = Math.Sin(angle), cos = Math.Cos(angle)
                Array.Clear(rows, 0, rows.Length)
                For Each d In dark
                    rows(CInt(d.Y * cos - d.X * sin) + w) += 1
                Next
                Dim score = 0.0
                For Each count In rows
                    score += CDbl(count) * count
                Next
                If score > bestScore Then
                    bestScore = score
                    skew = tenths / 10
                End If
            Next
            Dim page = New Bitmap(w, h)
            Using g = Graphics.FromImage(page)
                g.Clear(BackgroundColor)
                g.TranslateTransform(w / 2, h / 2)
                g.RotateTransform(-skew)
                g.TranslateTransform(-w / 2, -h / 2)
                g.DrawImage(source, 0, 0, w, h)
            End Using
            Return New ImImage(page)
        End Function

    End Class

    Public Class ScaleCommand

        Private ReadOnly newWidth, newHeight As Integer

        Public Sub New(ByVal width As Integer, ByVal height As Integer)
            newWidth = width
            newHeight = height
        End Sub

        ''' <summary>
        ''' A copy of the page at exactly the size given.
        ''' </summary>
        Public Function Process(ByVal image As ImImage) As ImImage
            Return New ImImage(New Bitmap(image.Bitmap, newWidth, newHeight))
        End Function

    End Class

End Namespace
