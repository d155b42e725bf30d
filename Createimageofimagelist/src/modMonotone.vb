''' <summary>
''' Returns a grey copy of a bitmap by drawing it through a colour matrix into a new bitmap of the
''' same size, then disposes the source bitmap, so the caller must not use it afterwards.
''' </summary>
Module modMonotone

    Function Monotone_Image(ByVal SourceImage As Bitmap) As Bitmap
        Dim b As New Bitmap(SourceImage.Width, SourceImage.Height)

        Using g As Graphics = Graphics.FromImage(b)
            Dim Attr As Imaging.ImageAttributes = Nothing

            Call SmoothingMode_Set(g)

            ' Attr is passed by reference so the sub can create it and set its matrix; Attr stays
            ' Nothing if the constructor throws.
            bf_Monotone_Image(Attr)
            g.DrawImage(Image:=SourceImage,
                        destRect:=New Rectangle(New Point(0, 0), SourceImage.Size),
                        srcX:=0,
                        srcY:=0,
                        srcWidth:=SourceImage.Width,
                        srcHeight:=SourceImage.Height,
                        srcUnit:=GraphicsUnit.Pixel,
                        imageAttr:=Attr)
            ' This function creates Attr, so it disposes it here once drawing is done.
            If Attr IsNot Nothing Then Attr.Dispose()
        End Using

        SourceImage.Dispose()
        SourceImage = Nothing

        Monotone_Image = b

    End Function

    Sub bf_Monotone_Image(ByRef Attr As Imaging.ImageAttributes)

        ' Any error is swallowed, so Attr may be left without a colour matrix.
        Try
            Attr = New Imaging.ImageAttributes()
            Dim colormatrix As Imaging.ColorMatrix = New Imaging.ColorMatrix()
            ' Each output channel becomes 0.333 times (R+G+B), so pure red 255 gives about 85 in
            ' all three channels; Matrix33 keeps alpha unchanged.
            colormatrix.Matrix00 = 0.333
            colormatrix.Matrix01 = 0.333
            colormatrix.Matrix02 = 0.333
            colormatrix.Matrix10 = 0.333
            colormatrix.Matrix11 = 0.333
            colormatrix.Matrix12 = 0.333
            colormatrix.Matrix20 = 0.333
            colormatrix.Matrix21 = 0.333
            colormatrix.Matrix22 = 0.333
            colormatrix.Matrix33 = 1.0
            colormatrix.Matrix44 = 1.0
            Attr.SetColorMatrix(colormatrix)
        Catch ex As Exception
        End Try

    End Sub

End Module
