' Shrinks a bitmap to fit within a maximum width and height, keeping its aspect ratio and drawing
' it with high-quality bilinear interpolation.
Option Compare Text


Public Class Imageing


    Public Shared Function HighQualityResizer(myPicture As Bitmap, MaxX As Long, MaxY As Long) As Bitmap

        If myPicture Is Nothing Then Return Nothing

        Dim myGraphic As Graphics
        Dim newY As Integer
        Dim dblFactor As Double = 1

        ' A picture that already fits is returned as the same instance, not as a copy.
        If myPicture.Width <= MaxX And myPicture.Height <= MaxY Then Return myPicture

        ' The width limit is applied first, and the height is then checked at that scale. Example:
        ' 800x600 into 400x400 gives a factor of 0.5, then 400x300.
        If myPicture.Width > MaxX Then
            dblFactor = MaxX / myPicture.Width
        End If
        If myPicture.Height * dblFactor > MaxY Then
            dblFactor = MaxY / myPicture.Height
        End If

        ' Bitmap mit neuer Größe erzeugen und Grafikkontext
        ' vorbereiten
        Dim newX As Integer = CInt(myPicture.Width * dblFactor)
        newY = CInt(myPicture.Height * dblFactor)
        Dim bmpResized As New Bitmap(newX, newY)
        myGraphic = Graphics.FromImage(bmpResized)
        With myGraphic

            ' verbesserte Qualität: bilineare Interpolation
            .InterpolationMode =
            System.Drawing.Drawing2D.InterpolationMode.HighQualityBilinear

            ' Bild aufs Ziel zeichnen
            .DrawImage(myPicture, 0, 0, newX,
                       newY)
            .Save()

        End With
        myGraphic.Dispose()

        Return bmpResized

    End Function
End Class
