' Stand-in for the DTI.ImageMan imaging library (see ImageMan.vbproj): one page of a document,
' held as a System.Drawing bitmap.
Namespace DTI.ImageMan

    Public Class ImImage

        Friend ReadOnly Bitmap As Bitmap

        Friend Sub New(ByVal bitmap As Bitmap)
            Me.Bitmap = bitmap
        End Sub

        Public ReadOnly Property Width() As Integer
            Get
                Return Bitmap.Width
            End Get
        End Property

        Public ReadOnly Property Height() As Integer
            Get
                Return Bitmap.Height
            End Get
        End Property

        ''' <summary>
        ''' Draws the page into rect, scaled to fill it.
        ''' </summary>
        Public Sub Print(ByVal g As Graphics, ByVal rect As Rectangle)
            g.DrawImage(Bitmap, rect)
        End Sub

        Public Sub Dispose()
            Bitmap.Dispose()
        End Sub

    End Class

End Namespace
