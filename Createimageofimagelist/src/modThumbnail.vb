' Builds fixed-size thumbnail bitmaps from source images and decorates them, with every choice
' steered by settings in modINI. bf_thumbnail_image_Get picks a loader for the source and passes
' the bitmap to thumbnail_Image_Get. That function applies EXIF orientation, then lays a border,
' an optional caption band and the scaled picture over a resized base bitmap; when
' waku_info_str_Flg is 3 it hands off to posFilm_thumbnail_Image_Get instead. The film variant
' records its band height and top offset in module fields, which posFilm_Image_Set and
' BikouRan_Set read later, so those two must run after the thumbnail they decorate has been built.
Option Explicit On
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Runtime.InteropServices

Module modThumbnail
    ''' <summary>
    ''' Height of the band above and below the picture in film mode. -1 (or any value &lt;= 0) makes
    ''' posFilm_Image_Set return its input untouched; thumbnail_Image_Get resets it to -1 for
    ''' non-film thumbnails.
    ''' </summary>
    Public posFilm_HeightSize As Integer = -1
    ''' <summary>
    ''' Offset from the thumbnail top to that band (white gap plus text strip). Set by
    ''' posFilm_thumbnail_Image_Get and also read by BikouRan_Set.
    ''' </summary>
    Public posFilm_TopPos As Integer = -1
    ''' <summary>
    ''' Thickness of the text strips at the top and bottom in film mode. posFilm_thumbnail_Image_Get
    ''' recalculates it on each call, and BikouRan_Set reuses the last value.
    ''' </summary>
    Dim Sen_sizeTB As Integer = 2
    ''' <summary>
    ''' Thickness of the left and right side strips in film mode. It is derived from thumbnail_width
    ''' on each film build.
    ''' </summary>
    Dim Sen_sizeLR As Integer = 2
    ''' <summary>
    ''' Gap left between the thumbnail edge and each text strip in film mode. It is always set equal
    ''' to Sen_sizeLR.
    ''' </summary>
    Dim White_Span_size As Integer = 1

    ''' <summary>
    '''サムネイル用画像を作成します。
    ''' </summary>
    Public Function thumbnail_Image_Get(ByVal orig As System.Drawing.Bitmap, ByVal Info_Str As String) As System.Drawing.Bitmap
        ' A Nothing source falls straight through to the final Return Nothing. Note that the
        ' passed bitmap is disposed by the end of a successful build, so the caller must not use
        ' it afterwards.
        If orig IsNot Nothing = True Then
            Try
                ' Property id 274 is the EXIF Orientation tag. Only its first value byte is passed
                ' to Get_Rotate_Info, and an orientation of "no rotation" ends the search without
                ' copying anything.
                If modINI.ExifOrientation_Flg = 1 Then
                    Dim propItems As System.Drawing.Imaging.PropertyItem()
                    propItems = orig.PropertyItems

                    Dim pi As System.Drawing.Imaging.PropertyItem
                    For Each pi In propItems
                        ' Any failure while reading properties or rotating (for example, an image
                        ' with no property items) is swallowed by the empty Catch, and the image
                        ' is used as it is.
                        If pi.Id = 274 Then
                            Dim rotation As System.Drawing.RotateFlipType
                            rotation = modOutputImage.Get_Rotate_Info(pi.Value(0))
                            If rotation = System.Drawing.RotateFlipType.RotateNoneFlipNone Then
                                Exit For
                            End If
                            ' The rotation is done on a clone; the caller's bitmap is disposed,
                            ' and the local orig then points at a fresh clone of the rotated
                            ' result. Because orig is passed ByVal, the caller's variable is not
                            ' redirected to the new bitmap.
                            Using RotateImage As System.Drawing.Bitmap = CType(orig.Clone, Bitmap)
                                RotateImage.RotateFlip(rotation)
                                orig.Dispose()
                                orig = Nothing
                                orig = CType(RotateImage.Clone, Bitmap)
                                RotateImage.Dispose()
                            End Using
                            Exit For
                        End If
                    Next
                End If
            Catch
            End Try


            ' Film-style thumbnails use an entirely separate layout, so none of the border or
            ' caption logic below applies to them.
            If modINI.waku_info_str_Flg = 3 Then
                Return posFilm_thumbnail_Image_Get(orig, Info_Str)
            End If
            ' Marks this thumbnail as non-film so that a later posFilm_Image_Set call leaves the
            ' row alone.
            posFilm_HeightSize = -1
            Try
                '出力サムネイル画像作成 
                Dim phw As Integer = modINI.thumbnail_border

                ' While modExcel.Excel_Flg_Doing is set the border width is forced to 0, so the
                ' picture area becomes the full thumbnail.
                If modExcel.Excel_Flg_Doing = True Then phw = 0
                Dim phw_width As Integer = modINI.thumbnail_width
                Dim phw_height As Integer = modINI.thumbnail_height
                Dim orig_Img2 As Image = Nothing
                Try
                    ' The transparent base resource is chosen only when the transparency flag is
                    ' on and the output format is 3 or 6. Every other combination uses the opaque
                    ' base.
                    If modINI.thumbnail_toka_Flg = 1 AndAlso (modINI.Output_Image_Format = 3 Or modINI.Output_Image_Format = 6) Then
                        orig_Img2 = My.Resources.下地データ_透過_
                    Else
                        orig_Img2 = My.Resources.下地データ
                    End If
                Catch ex As Exception
                    ' If the resource cannot be loaded, a plain white 126x132 base is drawn
                    ' instead. New Bitmap(orig_Img2, w, h) below stretches whichever base is used
                    ' to the configured thumbnail size.
                    Try
                        Using Bgimg As New Bitmap(126, 132) '幅、高さ
                            Using gg As Graphics = Graphics.FromImage(Bgimg)
                                gg.FillRectangle(Brushes.White, 0, 0, 126, 132)
                                gg.Dispose()
                                orig_Img2 = CType(Bgimg.Clone, Bitmap)
                            End Using
                            Bgimg.Dispose()
                        End Using
                    Catch
                    End Try
                End Try
                Dim thumbnailbase As New Bitmap(orig_Img2, phw_width, phw_height)
                Dim thumbnail As Graphics = Graphics.FromImage(thumbnailbase)
                If modINI.waku_info_str_Flg <> 3 Then
                    If modINI.thumbnail_toka_Flg <> 1 OrElse (modINI.Output_Image_Format <> 3 And modINI.Output_Image_Format <> 6) Then
                        ' This paints the output background over the base unless the thumbnail is
                        ' meant to stay transparent. The test repeats the condition inside
                        ' bmp_FillRectangle.
                        bmp_FillRectangle(thumbnail, phw_width, phw_height)
                    End If
                End If
                SmoothingMode_Set(thumbnail)
                '描画する領域
                Dim thumbnail_pz_width As Integer = phw_width - phw * 2
                ' The picture area is the thumbnail minus the border on both sides. For example,
                ' 200x220 with a border of 10 gives 180x200.
                Dim thumbnail_pz_height As Integer = phw_height - phw * 2
                Dim Str_Waku_Height As Integer = 0
                If Info_Str <> "" Then
                    If modINI.waku_info_str_Flg = 1 OrElse modINI.waku_info_str_Flg = 2 Then

                        ' The caption band height is the measured text height, capped at
                        ' Font_Height_Max_Rate percent of the thumbnail height. With a height of
                        ' 220 and a rate of 20 the cap is 44, so text measuring 18.4 high gives a
                        ' band of 18 (CInt rounds).
                        Dim StrSz As SizeF = thumbnail.MeasureString(Info_Str, modINI.thumbnail_Info_font)
                        If StrSz.Height <= ((phw_height * modINI.Font_Height_Max_Rate) \ 100) Then
                            Str_Waku_Height = CInt(StrSz.Height)
                        Else
                            Str_Waku_Height = (phw_height * modINI.Font_Height_Max_Rate) \ 100
                        End If

                        ' The band is taken out of the picture area, so the image below is fitted
                        ' into the remaining height.
                        thumbnail_pz_height = thumbnail_pz_height - Str_Waku_Height

                        ' str_Waku_Position 0 centres the text, 1 aligns it left, and any other
                        ' value aligns it right, always within the bordered area. For example, an
                        ' area 180 wide with text 60 wide and a border of 10 gives a centred left
                        ' of (180-60)\2+10 = 70.
                        Dim pos_left As Integer = 0
                        If modINI.str_Waku_Position = 0 Then
                            pos_left = (thumbnail_pz_width - CInt(StrSz.Width)) \ 2 + phw
                        ElseIf modINI.str_Waku_Position = 1 Then
                            pos_left = phw
                        Else
                            pos_left = thumbnail_pz_width - CInt(StrSz.Width) + phw
                        End If

                        ' Mode 1 puts the band at the top. It is drawn into its own bitmap and
                        ' blitted at (phw, phw), and the text offset subtracts phw so that it
                        ' lands at pos_left in thumbnail coordinates.
                        If modINI.waku_info_str_Flg = 1 Then

                            Using WakuImgFStr_Base As New Bitmap(phw_width - phw * 2, Str_Waku_Height) '幅、高さ
                                Dim wdthcover As Graphics = Graphics.FromImage(WakuImgFStr_Base)

                                Using br As New SolidBrush(Color.FromArgb(255, modINI.thumbnail_border_color))
                                    wdthcover.FillRectangle(br, New Rectangle(0, 0, phw_width - phw * 2, Str_Waku_Height))
                                End Using
                                Using br As New SolidBrush(Color.FromArgb(255, modINI.thumbnail_Info_color))
                                    Using p As New Drawing2D.GraphicsPath
                                        p.AddString(Info_Str, modINI.thumbnail_Info_font.FontFamily,
                                                    CType(modINI.thumbnail_Info_font.Style, Integer),
                                                    modINI.thumbnail_Info_font.Size, New Point(pos_left - phw, 0), StringFormat.GenericDefault)
                                        wdthcover.FillPath(br, p)
                                        ' An outline is stroked over the filled glyphs only when
                                        ' the outline width setting is positive.
                                        If modINI.thumbnail_Rinkaku_color_width > 0 Then
                                            Using pn As New Pen(modINI.thumbnail_Rinkaku_color, modINI.thumbnail_Rinkaku_color_width)
                                                wdthcover.DrawPath(pn, p)
                                            End Using
                                        End If
                                    End Using
                                End Using
                                thumbnail.DrawImage(WakuImgFStr_Base, CType(phw, Integer), CType(phw, Integer))
                                wdthcover.Dispose()
                                WakuImgFStr_Base.Dispose()
                            End Using
                        Else
                            ' Mode 2 puts the band at the bottom and draws it directly on the
                            ' thumbnail, just below the shrunken picture area. The text sits one
                            ' pixel down from the band's top.
                            Using br As New SolidBrush(Color.FromArgb(255, modINI.thumbnail_border_color))
                                thumbnail.FillRectangle(br,
                                                            New Rectangle(phw, thumbnail_pz_height + phw, phw_width - phw * 2, Str_Waku_Height))
                            End Using
                            Using br As New SolidBrush(Color.FromArgb(255, modINI.thumbnail_Info_color))
                                Using p As New Drawing2D.GraphicsPath
                                    p.AddString(Info_Str, modINI.thumbnail_Info_font.FontFamily, CType(modINI.thumbnail_Info_font.Style, Integer),
                                                modINI.thumbnail_Info_font.Size, New Point(pos_left, thumbnail_pz_height + phw + 1), StringFormat.GenericDefault)
                                    thumbnail.FillPath(br, p)
                                    If modINI.thumbnail_Rinkaku_color_width > 0 Then
                                        thumbnail.DrawPath(New Pen(modINI.thumbnail_Rinkaku_color, modINI.thumbnail_Rinkaku_color_width), p)
                                    End If
                                End Using
                            End Using
                        End If
                    End If
                End If
                ' When the rotate flag is on, portrait sources are turned 90 degrees so they fill
                ' the area as landscape images.
                If modINI.Output_Tatenaga_Rotate_Flg = 1 Then
                    If orig.Width < orig.Height Then
                        orig.RotateFlip(System.Drawing.RotateFlipType.Rotate90FlipNone)
                    End If
                End If
                Dim draw_width As Integer = thumbnail_pz_width
                Dim draw_height As Integer = thumbnail_pz_height
                ' Zoom modes 0 and 2 keep the aspect ratio. Any other mode leaves draw_width and
                ' draw_height at the full area, so the picture is stretched to fit.
                If (modINI.thumbnail_Zomm_Flg = 0) OrElse (modINI.thumbnail_Zomm_Flg = 2) Then
                    ' This crops only in mode 2; in mode 0 it returns at once. Cropping first
                    ' makes the fit below nearly fill the area. For example, a 400x300 source in a
                    ' 180x160 area is cropped to 338x300, then drawn at 180x159.
                    Center_srcRect_Image(orig, thumbnail_pz_width, thumbnail_pz_height)
                    ' The long side is fitted first, and the other side is recomputed if it still
                    ' overflows. For example, 600x200 in 180x160 gives 180x60, while 300x600 gives
                    ' 80x160. Integer division truncates, so the picture can be a pixel smaller
                    ' than exact.
                    If orig.Width >= orig.Height Then
                        draw_width = thumbnail_pz_width
                        draw_height = draw_width * orig.Height \ orig.Width
                        If draw_height > thumbnail_pz_height Then
                            draw_height = thumbnail_pz_height
                            draw_width = draw_height * orig.Width \ orig.Height
                        End If
                    Else
                        draw_height = thumbnail_pz_height
                        draw_width = draw_height * orig.Width \ orig.Height
                        If draw_width > thumbnail_pz_width Then
                            draw_width = thumbnail_pz_width
                            draw_height = draw_width * orig.Height \ orig.Width
                        End If
                    End If

                End If
                ' This centres the picture in the area and offsets it by the border. In mode 1 it
                ' is also pushed down by the caption band height, because that band occupies the
                ' top.
                Dim ImgPosition_X As Integer = (thumbnail_pz_width - draw_width) \ 2 + phw
                Dim ImgPosition_Y As Integer = (thumbnail_pz_height - draw_height) \ 2 + phw
                If modINI.waku_info_str_Flg = 1 Then
                    ImgPosition_Y = ImgPosition_Y + Str_Waku_Height
                End If

                ' SmoothingMode_Flg 2 is the fast path. GDI+ produces a scaled copy, which is
                ' drawn at its own size; grayscale is applied to that copy with Monotone_Image.
                If modINI.SmoothingMode_Flg = 2 Then

                    ' GetThumbnailImage requires an abort callback, and thm_dummy fills that
                    ' parameter.
                    Dim thumbnailimg As Image = orig.GetThumbnailImage(draw_width, draw_height, AddressOf thm_dummy, System.IntPtr.Zero)
                    If modINI.thumbnail_Grayscale = 1 Then
                        Dim srcimg As Image = thumbnailimg
                        thumbnailimg = Monotone_Image(New Bitmap(srcimg))
                        srcimg.Dispose()
                    End If
                    thumbnail.DrawImage(thumbnailimg, ImgPosition_X, ImgPosition_Y)
                    thumbnailimg.Dispose()
                    thumbnailimg = Nothing
                Else
                    If modINI.thumbnail_Grayscale = 1 Then
                        ' Otherwise, in grayscale mode the source is first scaled into a temporary
                        ' bitmap, and the ImageAttributes filled in by bf_Monotone_Image are then
                        ' applied while copying it onto the thumbnail.
                        Using BlackWhite As New Bitmap(draw_width, draw_height) '幅、高さ
                            Dim Get_ImgAtt2 As System.Drawing.Imaging.ImageAttributes = Nothing

                            Using gF As Graphics = Graphics.FromImage(BlackWhite)
                                Call bf_Monotone_Image(Get_ImgAtt2)
                                SmoothingMode_Set(gF)
                                gF.DrawImage(orig, 0, 0, draw_width, draw_height)
                            End Using
                            thumbnail.DrawImage(BlackWhite,
                                                New Rectangle(ImgPosition_X, ImgPosition_Y, draw_width, draw_height),
                                                    0, 0, BlackWhite.Width, BlackWhite.Height, GraphicsUnit.Pixel, Get_ImgAtt2) 'imgAtt
                        End Using
                    Else
                        thumbnail.DrawImage(orig, ImgPosition_X, ImgPosition_Y, draw_width, draw_height)
                    End If


                End If


                If Info_Str <> "" Then
                    ' Mode 0 has no band. The text is drawn over the finished picture, at a spot
                    ' chosen by str_Inner_Position and kept one pixel inside the border.
                    If modINI.waku_info_str_Flg = 0 Then
                        Try
                            '白い部分に文字
                            Using br As New SolidBrush(Color.FromArgb(255, modINI.thumbnail_Info_color))

                                Dim StrSize As SizeF = thumbnail.MeasureString(Info_Str, modINI.thumbnail_Info_font)
                                Dim stPos As New Point()
                                ' Case 1 is bottom-left, 2 top-right, 3 bottom-right, 4
                                ' top-centre, 5 middle-left, 6 middle-right, 7 bottom-centre, 8
                                ' the centre, and any other value top-left. For example, case 3
                                ' with a width of 200, a border of 10 and text 50 wide gives x =
                                ' 200-10-50-1 = 139.
                                Select Case modINI.str_Inner_Position
                                    Case 1
                                        stPos = New Point(phw + 1, CType((phw_height - phw - StrSize.Height - 1), Integer))
                                    Case 2
                                        stPos = New Point(CType((phw_width - phw - StrSize.Width - 1), Integer), phw + 1)
                                    Case 3
                                        stPos = New Point(CType((phw_width - phw - StrSize.Width - 1), Integer), CType((phw_height - phw - StrSize.Height - 1), Integer))
                                    Case 4
                                        stPos = New Point((phw_width - phw - CInt(StrSize.Width)) \ 2 - 1, phw + 1)
                                    Case 5
                                        stPos = New Point(phw + 1, (phw_height - phw - CInt(StrSize.Height)) \ 2 - 1)
                                    Case 6
                                        stPos = New Point(CType((phw_width - phw - StrSize.Width - 1), Integer), (phw_height - phw - CInt(StrSize.Height)) \ 2 - 1)
                                    Case 7
                                        stPos = New Point((phw_width - phw - CInt(StrSize.Width)) \ 2 - 1, CType((phw_height - phw - StrSize.Height - 1), Integer))
                                    Case 8
                                        stPos = New Point((phw_width - phw - CInt(StrSize.Width)) \ 2 - 1, (phw_height - phw - CInt(StrSize.Height)) \ 2 - 1)

                                    Case Else
                                        stPos = New Point(phw + 1, phw + 1)
                                End Select

                                Using p As New Drawing2D.GraphicsPath
                                    p.AddString(Info_Str, modINI.thumbnail_Info_font.FontFamily, CType(modINI.thumbnail_Info_font.Style, Integer),
                                                modINI.thumbnail_Info_font.Size, stPos, StringFormat.GenericDefault)
                                    thumbnail.FillPath(br, p)
                                    If modINI.thumbnail_Rinkaku_color_width > 0 Then
                                        thumbnail.DrawPath(New Pen(modINI.thumbnail_Rinkaku_color, modINI.thumbnail_Rinkaku_color_width), p)
                                    End If
                                End Using
                                ' Any failure while drawing overlay text is ignored, and the
                                ' thumbnail is still returned without it.
                                stPos = Nothing
                            End Using
                        Catch ex As Exception

                        End Try
                    End If
                End If


                ' The border is drawn last so that it covers any picture or text spilling into the
                ' edge.
                If phw > 0 Then
                    ' On Mono four filled strips are drawn. Elsewhere one pen stroke of width phw
                    ' is used, centred on a rectangle inset by phw\2. With phw = 4, the stroke on
                    ' the left edge covers x 0 to 4.
                    If modMovement.Mono_Runtime_Flg = True Then

                        Using br As New SolidBrush(Color.FromArgb(255, modINI.thumbnail_border_color))
                            thumbnail.FillRectangle(br, New Rectangle(0, 0, phw_width, phw))
                            thumbnail.FillRectangle(br, New Rectangle(0, 0, phw, phw_height))
                            thumbnail.FillRectangle(br, New Rectangle(0, phw_height - phw, phw_width, phw))
                            thumbnail.FillRectangle(br, New Rectangle(phw_width - phw, 0, phw, phw_height))
                        End Using
                    Else
                        Using pn As New Pen(modINI.thumbnail_border_color, phw)
                            thumbnail.DrawRectangle(pn, New Rectangle(phw \ 2, phw \ 2, phw_width - phw, phw_height - phw))
                        End Using
                    End If

                End If
                thumbnail.Dispose()
                If orig IsNot Nothing = True Then
                    ' The source bitmap is owned and disposed here, which includes the rotated
                    ' clone made above.
                    orig.Dispose()
                End If
                orig_Img2.Dispose()

                Return thumbnailbase
            Catch ex As Exception
                ' Any failure in building the thumbnail yields Nothing rather than an exception.
                ' The caller must handle a Nothing result.
                Return Nothing
            End Try
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Used only as the abort callback for GetThumbnailImage, and it always answers False.
    ''' </summary>
    Public Function thm_dummy() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Scans the installed GDI+ encoders for the one whose FormatID is JPEG. It returns Nothing if
    ''' none is registered.
    ''' </summary>
    Public Function Get_Jpg_EncoderInfo() As ImageCodecInfo
        Dim j As Integer
        Dim encoders As ImageCodecInfo()
        encoders = ImageCodecInfo.GetImageEncoders()

        For j = 0 To encoders.Length - 1
            If encoders(j).FormatID = ImageFormat.Jpeg.Guid Then
                Return encoders(j)
            End If
        Next j
        Return Nothing
    End Function

    ''' <summary>
    ''' Loads a source by name and stores the finished thumbnail in thumbnail_image. Loader failures
    ''' set Image_Load_Err_Flg and are replaced by a placeholder, unless BlankImage_Flg is 1, in
    ''' which case thumbnail_image is left unchanged.
    ''' </summary>
    Public Sub bf_thumbnail_image_Get(ByRef thumbnail_image As System.Drawing.Bitmap, ByRef Image_Load_Err_Flg As Boolean, ByVal ImageFileName As String, ByVal thumbnail_Info_str As String)
        Try
            ' A name equal to Span_nullImage_Str needs no file. It builds a thumbnail from the
            ' transparent base resource with no caption.
            If ImageFileName = Span_nullImage_Str Then
                thumbnail_image = modThumbnail.thumbnail_Image_Get(My.Resources.下地データ_透過_, "")
            ElseIf modWebImage.web_image_check(ImageFileName) = True Then
                thumbnail_image = thumbnail_Image_Get(modWebImage.NetImageGet_Sub(ImageFileName, Image_Load_Err_Flg), thumbnail_Info_str)
            ElseIf ImageFileName.ToLower.EndsWith(".webp") AndAlso modZipping.zip_file_flg = False Then
                thumbnail_image = thumbnail_Image_Get(modWebP.Webp_Convert_Decode(ImageFileName, Nothing), thumbnail_Info_str)
            Else
                ' On the fast path the bitmap is created from an open FileStream with useIcm
                ' False. The stream must stay open while the bitmap is used, which is why the
                ' Using blocks are nested around the build.
                If modINI.SmoothingMode_Flg = 2 AndAlso zip_file_flg = False Then
                    Using s As FileStream = File.OpenRead(ImageFileName)
                        Using orig As Bitmap = New Bitmap(s, False)
                            thumbnail_image = thumbnail_Image_Get(orig, thumbnail_Info_str)
                            orig.Dispose()
                        End Using
                        s.Dispose()
                    End Using
                Else
                    If zip_file_flg = False Then
                        ' The Bitmap(path) constructor holds the file until disposal. The Using
                        ' block releases it after the thumbnail is built, even though
                        ' thumbnail_Image_Get has already disposed it.
                        Using orig As New Bitmap(ImageFileName)
                            thumbnail_image = thumbnail_Image_Get(orig, thumbnail_Info_str)
                            orig.Dispose()
                        End Using
                    Else
                        ' An entry that cannot be read goes to the handler below, which sets the
                        ' error flag and gives the placeholder.
                        Dim zip_image As Bitmap = Now_Temp_Image_Get(ImageFileName)
                        If zip_image Is Nothing Then Throw New InvalidDataException(ImageFileName)
                        thumbnail_image = thumbnail_Image_Get(zip_image, thumbnail_Info_str)
                    End If
                End If
            End If
        Catch ex As Exception
            '読み込みエラーがあった時
            Image_Load_Err_Flg = True
            ' There are three fallbacks in turn: the "could not load" resource run through the
            ' normal builder, then a hand-drawn 261x202 white card with a red box, a diagonal line
            ' and text, then an empty 261x202 bitmap.
            If modINI.BlankImage_Flg <> 1 Then
                Try

                    thumbnail_image = thumbnail_Image_Get(My.Resources.読み込めなかったファイル標識, thumbnail_Info_str)
                Catch Exx As Exception
                    Try
                        Using Bgimg As New Bitmap(261, 202) '幅、高さ
                            Using gg As Graphics = Graphics.FromImage(Bgimg)
                                gg.FillRectangle(Brushes.White, 0, 0, 261, 202)
                                gg.DrawRectangle(Pens.Red, 50, 20, 150, 150)
                                gg.DrawLine(Pens.Red, 50, 20, 200, 170)
                                gg.DrawString("読込失敗", New Font(frmPDFConvert.Font.Name, 15, FontStyle.Bold), System.Drawing.Brushes.Black, 85, 180)
                                gg.Dispose()
                                thumbnail_image = CType(Bgimg.Clone, Bitmap)
                            End Using
                            Bgimg.Dispose()
                        End Using

                    Catch exxx As Exception
                        thumbnail_image = New Bitmap(261, 202) '幅、高さ

                    End Try
                End Try
            End If
        End Try
    End Sub


    ''' <summary>
    '''ポジフィルムサムネイル用画像を作成します。
    ''' </summary>
    Public Function posFilm_thumbnail_Image_Get(ByVal orig As System.Drawing.Bitmap, ByVal Info_Str As String) As System.Drawing.Bitmap
        If orig IsNot Nothing = True Then
            Try

                ' The text strip thickness is 70% of the caption font size, converted to an
                ' integer and then rounded up to even. For example, size 10 gives 7, which becomes
                ' 8. The minimum is 1.
                Sen_sizeTB = CType((modINI.thumbnail_Info_font.Size * 0.7), Integer)

                If Sen_sizeTB Mod 2 <> 0 Then
                    Sen_sizeTB = Sen_sizeTB + 1
                End If
                If Sen_sizeTB <= 0 Then Sen_sizeTB = 1
                ' The side strip thickness is thumbnail_width\80, also made even, with a minimum
                ' of 1. For example, a width of 240 gives 3, which becomes 4; a width of 60 gives
                ' 0, which becomes 1.
                Sen_sizeLR = modINI.thumbnail_width \ 80
                If Sen_sizeLR Mod 2 <> 0 Then
                    Sen_sizeLR = Sen_sizeLR + 1
                End If
                If Sen_sizeLR <= 0 Then Sen_sizeLR = 1
                White_Span_size = Sen_sizeLR
                If White_Span_size <= 0 Then White_Span_size = 1

                '出力サムネイル画像作成 
                Dim phw_width As Integer = modINI.thumbnail_width
                Dim phw_height As Integer = modINI.thumbnail_height
                Dim orig_Img2 As Image = Nothing
                Try
                    If modINI.thumbnail_toka_Flg = 1 AndAlso (modINI.Output_Image_Format = 3 Or modINI.Output_Image_Format = 6) Then
                        orig_Img2 = My.Resources.下地データ_透過_
                    Else
                        orig_Img2 = My.Resources.下地データ
                    End If
                Catch ex As Exception
                    ' The fallback base here is black, not white. The fill starts at -50 and is
                    ' 176x182, so it covers the whole 126x132 bitmap.
                    Try
                        Using Bgimg As New Bitmap(126, 132) '幅、高さ
                            Using gg As Graphics = Graphics.FromImage(Bgimg)
                                gg.FillRectangle(Brushes.Black, -50, -50, 176, 182)
                                gg.Dispose()
                                orig_Img2 = CType(Bgimg.Clone, Bitmap)
                            End Using
                            Bgimg.Dispose()
                        End Using
                    Catch
                    End Try

                End Try
                Dim thumbnailbase As New Bitmap(orig_Img2, phw_width, phw_height)
                Dim thumbnail As Graphics = Graphics.FromImage(thumbnailbase)

                SmoothingMode_Set(thumbnail)
                ' The picture area loses a side strip on each side, plus a text strip and a white
                ' gap at the top and at the bottom.
                Dim thumbnail_pz_width As Integer = phw_width - Sen_sizeLR * 2
                Dim thumbnail_pz_height As Integer = phw_height - Sen_sizeTB * 2

                thumbnail_pz_height = thumbnail_pz_height - White_Span_size * 2

                ' If the settings leave no room, the user is warned, Output_Image_Make_Cancel_Flg
                ' is raised, and Nothing is returned. This check runs before the sprocket bands
                ' are subtracted below.
                If thumbnail_pz_width <= 0 OrElse thumbnail_pz_height <= 0 Then
                    MessageBox.Show("サムネの設定サイズが、小さすぎます。" & Environment.NewLine &
                                    "ポジフィルム調にするには、設定サイズを増やしてください。" & Environment.NewLine &
                                    "処理を中止します。", "設定エラーです。",
                                    MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Output_Image_Make_Cancel_Flg = True
                    Return Nothing
                End If
                ' The sprocket band uses half of Font_Height_Max_Rate. With a height of 200 and a
                ' rate of 25 that is 200*12\100 = 24. The rate is halved with integer division
                ' first, so an odd rate loses its remainder.
                Dim Str_Waku_Height As Integer = (phw_height * (modINI.Font_Height_Max_Rate \ 2)) \ 100
                Using br As New SolidBrush(Color.FromArgb(255, modINI.Output_Background_Color))
                    ' Only the middle section, between the two sprocket bands, is painted with the
                    ' background colour. The bands keep the base bitmap, and posFilm_Image_Set
                    ' paints them later.
                    thumbnail.FillRectangle(br, 0, White_Span_size + Str_Waku_Height + Sen_sizeTB, phw_width, phw_height - (White_Span_size * 2 + Str_Waku_Height * 2 + Sen_sizeTB * 2))
                    br.Dispose()
                End Using

                thumbnail_pz_height = thumbnail_pz_height - Str_Waku_Height * 2

                ' Film captions use the configured font at 40% of its size, so they fit inside the
                ' thin text strips.
                Dim UseFont As New Font(modINI.thumbnail_Info_font.Name, CSng(modINI.thumbnail_Info_font.Size * 0.4), modINI.thumbnail_Info_font.Style)

                Dim StrSz As SizeF = thumbnail.MeasureString(Info_Str, UseFont)
                Dim pos_left As Integer = 0
                If modINI.str_Waku_Position = 0 Then
                    pos_left = (thumbnail_pz_width - CInt(StrSz.Width)) \ 2 + Sen_sizeLR
                ElseIf modINI.str_Waku_Position = 1 Then
                    pos_left = Sen_sizeLR
                Else
                    pos_left = thumbnail_pz_width - CInt(StrSz.Width) + Sen_sizeLR
                End If

                ' One strip bitmap holding the caption is drawn twice, once below the top gap and
                ' once above the bottom gap. The text x equals pos_left minus Sen_sizeLR, because
                ' the strip starts at x 0.
                Using WakuImgFStr_Base As New Bitmap(phw_width, Sen_sizeTB) '幅、高さ
                    Dim wdthcover As Graphics = Graphics.FromImage(WakuImgFStr_Base)
                    Using br As New SolidBrush(Color.FromArgb(255, modINI.thumbnail_border_color))
                        wdthcover.FillRectangle(br, New Rectangle(0, 0, WakuImgFStr_Base.Width, WakuImgFStr_Base.Height))
                    End Using
                    Using br As New SolidBrush(Color.FromArgb(255, modINI.thumbnail_Info_color))
                        Using p As New Drawing2D.GraphicsPath
                            p.AddString(Info_Str, UseFont.FontFamily, CType(UseFont.Style, Integer),
                                        UseFont.Size, New Point(pos_left - Sen_sizeLR, 1), StringFormat.GenericDefault)
                            wdthcover.FillPath(br, p)
                            If modINI.thumbnail_Rinkaku_color_width > 0 Then
                                wdthcover.DrawPath(New Pen(modINI.thumbnail_Rinkaku_color, modINI.thumbnail_Rinkaku_color_width), p)
                            End If
                        End Using
                    End Using
                    thumbnail.DrawImage(WakuImgFStr_Base, 0, CType(White_Span_size, Integer))
                    thumbnail.DrawImage(WakuImgFStr_Base, 0, CType(phw_height - Sen_sizeTB - White_Span_size, Integer))
                    UseFont.Dispose()
                    wdthcover.Dispose()
                    WakuImgFStr_Base.Dispose()
                End Using
                If modINI.Output_Tatenaga_Rotate_Flg = 1 Then
                    If orig.Width < orig.Height Then
                        orig.RotateFlip(System.Drawing.RotateFlipType.Rotate90FlipNone)
                    End If
                End If

                Dim draw_width As Integer = thumbnail_pz_width
                Dim draw_height As Integer = thumbnail_pz_height
                If modINI.thumbnail_Zomm_Flg = 0 OrElse modINI.thumbnail_Zomm_Flg = 2 Then
                    '常に枠に申す様に拡大率を適用する
                    Call Center_srcRect_Image(orig, thumbnail_pz_width, thumbnail_pz_height)

                    If orig.Width >= orig.Height Then
                        draw_width = thumbnail_pz_width
                        draw_height = draw_width * orig.Height \ orig.Width
                        If draw_height > thumbnail_pz_height Then
                            draw_height = thumbnail_pz_height
                            draw_width = draw_height * orig.Width \ orig.Height
                        End If
                    Else
                        draw_height = thumbnail_pz_height
                        draw_width = draw_height * orig.Width \ orig.Height
                        If draw_width > thumbnail_pz_width Then
                            draw_width = thumbnail_pz_width
                            draw_height = draw_width * orig.Height \ orig.Width
                        End If
                    End If
                End If
                Dim ImgPosition_X As Integer = (thumbnail_pz_width - draw_width) \ 2 + Sen_sizeLR
                ' The picture is centred in its area and then pushed below the white gap, the text
                ' strip and the sprocket band.
                Dim ImgPosition_Y As Integer = (thumbnail_pz_height - draw_height) \ 2 + Sen_sizeTB + White_Span_size
                ImgPosition_Y = ImgPosition_Y + Str_Waku_Height

                If modINI.SmoothingMode_Flg = 2 Then

                    Dim thumbnailimg As Image = orig.GetThumbnailImage(draw_width, draw_height, AddressOf thm_dummy, System.IntPtr.Zero)
                    If modINI.thumbnail_Grayscale = 1 Then
                        Dim srcimg As Image = thumbnailimg
                        thumbnailimg = Monotone_Image(New Bitmap(srcimg))
                        srcimg.Dispose()
                    End If
                    thumbnail.DrawImage(thumbnailimg, ImgPosition_X, ImgPosition_Y)
                    thumbnailimg.Dispose()
                    thumbnailimg = Nothing
                Else
                    If modINI.thumbnail_Grayscale = 1 Then
                        Using BlackWhite As New Bitmap(draw_width, draw_height) '幅、高さ
                            Dim Get_ImgAtt2 As System.Drawing.Imaging.ImageAttributes = Nothing

                            Using gF As Graphics = Graphics.FromImage(BlackWhite)
                                Call bf_Monotone_Image(Get_ImgAtt2)
                                SmoothingMode_Set(gF)
                                gF.DrawImage(orig, 0, 0, draw_width, draw_height)
                            End Using
                            thumbnail.DrawImage(BlackWhite,
                                                New Rectangle(ImgPosition_X, ImgPosition_Y, draw_width, draw_height),
                                                    0, 0, BlackWhite.Width, BlackWhite.Height, GraphicsUnit.Pixel, Get_ImgAtt2) 'imgAtt

                        End Using
                    Else
                        thumbnail.DrawImage(orig, ImgPosition_X, ImgPosition_Y, draw_width, draw_height)
                    End If

                End If

                ' The side strips are drawn after the picture, over the middle section only, so
                ' the picture never covers them.
                Using br As New SolidBrush(Color.FromArgb(255, modINI.thumbnail_border_color))
                    thumbnail.FillRectangle(br, New Rectangle(0, White_Span_size + Str_Waku_Height + Sen_sizeTB, Sen_sizeLR, phw_height - (White_Span_size * 2 + Str_Waku_Height * 2 + Sen_sizeTB * 2)))
                    thumbnail.FillRectangle(br, New Rectangle(phw_width - Sen_sizeLR, White_Span_size + Str_Waku_Height + Sen_sizeTB, Sen_sizeLR, phw_height - (White_Span_size * 2 + Str_Waku_Height * 2 + Sen_sizeTB * 2)))
                End Using
                ' These values let posFilm_Image_Set and BikouRan_Set line up with this layout.
                ' With the numbers above, the top offset is 4+8 = 12 and the band height is 24.
                posFilm_HeightSize = Str_Waku_Height
                posFilm_TopPos = White_Span_size + Sen_sizeTB
                thumbnail.Dispose()
                If orig IsNot Nothing = True Then
                    orig.Dispose()
                End If
                orig_Img2.Dispose()

                Return thumbnailbase
            Catch ex As Exception
                Return Nothing
            End Try
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Paints sprocket-band tiles across one row of a larger output image whose top is at Row_Top.
    ''' It returns the same bitmap, unchanged if no film layout was recorded or if anything fails.
    ''' </summary>
    Public Function posFilm_Image_Set(ByVal orig As Bitmap, ByVal Row_Top As Integer) As Bitmap
        Try
            If posFilm_HeightSize <= 0 OrElse posFilm_TopPos <= 0 Then Return orig
            Using g As Graphics = Graphics.FromImage(orig)
                Dim ImgAtt As System.Drawing.Imaging.ImageAttributes = New System.Drawing.Imaging.ImageAttributes

                ' One fixed colour in the band resource is remapped to the border colour. The
                ' resource is redrawn onto itself with these ImageAttributes, so the tiles match
                ' the configured frame colour.
                Dim cms(0) As ColorMap
                cms(0) = New ColorMap
                cms(0).OldColor = Color.FromArgb(255, 4, 6, 5)
                cms(0).NewColor = modINI.thumbnail_border_color
                ImgAtt.SetRemapTable(cms)
                Dim IMg As Bitmap = Nothing
                If modINI.thumbnail_toka_Flg = 1 AndAlso (modINI.Output_Image_Format = 3 Or modINI.Output_Image_Format = 6) Then
                    IMg = My.Resources.pos_border_trans
                Else
                    IMg = My.Resources.pos_border
                End If

                Using RmM As Graphics = Graphics.FromImage(IMg)
                    RmM.DrawImage(IMg, New Rectangle(New Point(), IMg.Size), 0, 0, IMg.Width, IMg.Height, GraphicsUnit.Pixel, ImgAtt)
                End Using
                Dim draw_width As Integer
                Dim draw_height As Integer = posFilm_HeightSize
                ' The tile width keeps the resource's aspect ratio at the band height. For
                ' example, a 40x20 resource at a height of 24 gives tiles 48 wide.
                Dim pic_width As Integer = draw_height * IMg.Width \ IMg.Height
                Dim change_image As Boolean = False
                ' Tiles are laid left to right across the width inside Blank_SpaceL and
                ' Blank_SpaceR. For example, a 1000-wide row with 20 blank on each side and
                ' 100-wide tiles places ten tiles, and the tenth is cut to 60.
                For set_width As Integer = 0 To (orig.Width - (modINI.Blank_SpaceL + modINI.Blank_SpaceR)) Step pic_width
                    draw_width = pic_width
                    ' The tile that would overrun is rendered into a narrower bitmap, which crops
                    ' it rather than squeezing it, and swapped in. change_image then ends the loop
                    ' after that tile is drawn.
                    If pic_width > orig.Width - set_width - (modINI.Blank_SpaceL + modINI.Blank_SpaceR) Then
                        draw_width = orig.Width - set_width - (modINI.Blank_SpaceL + modINI.Blank_SpaceR)
                        Using BlackWhite As New Bitmap(draw_width, draw_height) '幅、高さ
                            Using gF As Graphics = Graphics.FromImage(BlackWhite)
                                gF.DrawImage(IMg, 0, 0, pic_width, draw_height)
                            End Using

                            IMg.Dispose()
                            IMg = Nothing
                            IMg = CType(BlackWhite.Clone, Bitmap)
                            change_image = True
                        End Using
                    End If
                    ' The top band sits posFilm_TopPos below the row top. The bottom band mirrors
                    ' it, the same distance above the row's bottom edge at Row_Top plus
                    ' thumbnail_height.
                    g.DrawImage(IMg, set_width + modINI.Blank_SpaceL, Row_Top + posFilm_TopPos, draw_width, draw_height)
                    g.DrawImage(IMg, set_width + modINI.Blank_SpaceL, Row_Top + (modINI.thumbnail_height - draw_height - posFilm_TopPos), draw_width, draw_height)
                    If change_image = True Then Exit For
                Next
                ImgAtt.Dispose()
                IMg.Dispose()
                IMg = Nothing
            End Using

            Return orig
        Catch ex As Exception
            Return orig
        End Try
    End Function

    ''' <summary>
    ''' Crops bmpBase in place to the aspect ratio of Max_Width by Max_Height, keeping the centre.
    ''' It acts only in zoom mode 2. The crop width is computed, and cropping happens only when that
    ''' width is smaller than the image.
    ''' </summary>
    Public Sub Center_srcRect_Image(ByRef bmpBase As Bitmap, ByVal Max_Width As Integer, ByVal Max_Height As Integer)
        If modINI.thumbnail_Zomm_Flg <> 2 Then
            Exit Sub
        End If
        '画像の中央部切り抜き
        Dim Img_Width As Integer = bmpBase.Width
        Dim Img_Height As Integer = bmpBase.Height
        Dim crop_size As Integer = 0
        If Img_Width >= Img_Height Then
            ' This is the width that matches the target ratio at full height. For example, 400x300
            ' into 180x160 gives CInt(337.5) = 338, so 31 pixels are trimmed from each side.
            crop_size = CInt(Max_Width * Img_Height / Max_Height)


            If crop_size < Img_Width Then
                ' On Mono, BMP and GIF sources are first copied into a fresh bitmap before
                ' Clone(rect) is called.
                If Mono_Runtime_Flg = True Then
                    Call Image_bmp_To_NewBmp_Convert(bmpBase)
                End If
                crop_size = (Img_Width - crop_size) \ 2
                Dim rct As Rectangle = New Rectangle(crop_size, 0, Img_Width - crop_size * 2, Img_Height)

                Using BmpTmp As Bitmap = bmpBase.Clone(rct, bmpBase.PixelFormat)
                    ' The caller's bitmap is disposed and replaced through ByRef with an
                    ' independent copy of the cropped region.
                    bmpBase.Dispose()
                    bmpBase = Nothing
                    bmpBase = CType(BmpTmp.Clone, Bitmap)
                    BmpTmp.Dispose()

                End Using
            End If
        Else
            ' For portrait images the same calculation is done for height, trimming the top and
            ' bottom equally.
            crop_size = CInt(Max_Height * Img_Width / Max_Width)


            If crop_size < Img_Height Then
                If Mono_Runtime_Flg = True Then Call Image_bmp_To_NewBmp_Convert(bmpBase)

                crop_size = (Img_Height - crop_size) \ 2
                Dim rct As Rectangle = New Rectangle(0, crop_size, Img_Width, Img_Height - crop_size * 2)

                Using BmpTmp As Bitmap = bmpBase.Clone(rct, bmpBase.PixelFormat)
                    bmpBase.Dispose()
                    bmpBase = Nothing
                    bmpBase = CType(BmpTmp.Clone, Bitmap)
                    BmpTmp.Dispose()
                End Using
            End If
        End If
    End Sub

    ''' <summary>
    ''' For BMP or GIF raw formats only, this replaces the caller's bitmap (ByRef) with a new
    ''' in-memory copy and disposes the old one. Other formats are left untouched.
    ''' </summary>
    Public Sub Image_bmp_To_NewBmp_Convert(ByRef cnv_bmp As Bitmap)
        If cnv_bmp.RawFormat.Equals(ImageFormat.Bmp) OrElse cnv_bmp.RawFormat.Equals(ImageFormat.Gif) Then
            Using BmpTmp As New Bitmap(cnv_bmp)
                cnv_bmp.Dispose()
                cnv_bmp = Nothing
                cnv_bmp = CType(BmpTmp.Clone, Bitmap)
                BmpTmp.Dispose()
            End Using
        End If

    End Sub

    ''' <summary>
    ''' Adds a blank notes column of BikouRan_width to the right of a thumbnail, with horizontal
    ''' ruling lines. The caller's bitmap is replaced with the widened one; on any error it is left
    ''' as it was.
    ''' </summary>
    Public Sub BikouRan_Set(ByRef thum As System.Drawing.Bitmap)
        If modINI.BikouRan_Flg <> 0 AndAlso modINI.BikouRan_width > 0 Then
            Try
                Using newthum As New Bitmap(modINI.BikouRan_width + thum.Width, thum.Height)
                    Using g As Graphics = Graphics.FromImage(newthum)
                        ' For non-film thumbnails the column gets the plain background, and the
                        ' film offsets are zeroed so the ruling below spans the full height.
                        If modINI.waku_info_str_Flg <> 3 Then
                            Call bmp_FillRectangle(g, newthum.Width, newthum.Height)
                            posFilm_HeightSize = 0
                            posFilm_TopPos = 0
                        End If

                        Using brs As New SolidBrush(Color.FromArgb(255, modINI.thumbnail_border_color))
                            ' With a border, the frame is redrawn around the widened image as four
                            ' strips, so it encloses the new column too.
                            If (modINI.thumbnail_border > 0 AndAlso modINI.waku_info_str_Flg <> 3) Then


                                g.FillRectangle(brs, New Rectangle(0, 0, newthum.Width, modINI.thumbnail_border))
                                g.FillRectangle(brs, New Rectangle(0, 0, modINI.thumbnail_border, newthum.Height))
                                g.FillRectangle(brs, New Rectangle(0, newthum.Height - modINI.thumbnail_border, newthum.Width, modINI.thumbnail_border))
                                g.FillRectangle(brs, New Rectangle(newthum.Width - modINI.thumbnail_border, 0, modINI.thumbnail_border, newthum.Height))
                            ElseIf modINI.waku_info_str_Flg = 3 Then
                                Dim left As Integer = newthum.Width
                                Dim Height As Integer = newthum.Height - (posFilm_TopPos + posFilm_HeightSize) * 2

                                Using br As New SolidBrush(Color.FromArgb(255, modINI.Output_Background_Color))
                                    g.FillRectangle(br, thum.Width, posFilm_TopPos + posFilm_HeightSize, left, Height)
                                    br.Dispose()
                                End Using

                                g.FillRectangle(brs, New Rectangle(thum.Width, White_Span_size, left, Sen_sizeTB))
                                g.FillRectangle(brs, New Rectangle(thum.Width, newthum.Height - posFilm_TopPos, left, Sen_sizeTB))

                                g.FillRectangle(brs, New Rectangle(left - Sen_sizeLR, posFilm_TopPos + posFilm_HeightSize, Sen_sizeLR, Height))
                            End If
                            ' Row lines divide the usable height evenly into BikouRan_Rows, each
                            ' line centred on its y. For example, a height of 200 with an offset
                            ' of 12 and a band of 24 and 4 rows gives lines every 35 from 36 to
                            ' 176.
                            If modINI.BikouRan_Bold > 0 Then
                                Dim singei As Single = CSng((newthum.Height - ((posFilm_TopPos + posFilm_HeightSize) * 2))) / CSng(modINI.BikouRan_Rows)
                                For sen_toptop As Single = CSng(posFilm_TopPos + posFilm_HeightSize) To CSng(newthum.Height - ((posFilm_TopPos + posFilm_HeightSize))) Step singei
                                    g.FillRectangle(brs, New Rectangle(thum.Width, CInt(sen_toptop - (modINI.BikouRan_Bold \ 2)), newthum.Width, CInt(modINI.BikouRan_Bold)))
                                Next
                            End If
                        End Using
                        ' The original thumbnail is copied into the left part last, so the column
                        ' fill and the ruling lines never cover it.
                        g.DrawImage(thum, 0, 0, thum.Width, thum.Height)
                        thum.Dispose()
                        thum = Nothing
                        thum = CType(newthum.Clone, Bitmap)
                    End Using
                End Using
            Catch
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Paints the output background colour over the whole width by height area unless transparent
    ''' output is wanted. The rectangle starts at -50 and is 50 larger, so it ends exactly at the
    ''' right and bottom edges.
    ''' </summary>
    Public Sub bmp_FillRectangle(ByRef g As Graphics, ByVal width As Integer, ByVal height As Integer)
        If modINI.thumbnail_toka_Flg <> 1 OrElse (modINI.Output_Image_Format <> 3 And modINI.Output_Image_Format <> 6) Then
            Using br As New SolidBrush(Color.FromArgb(255, modINI.Output_Background_Color))
                g.FillRectangle(br, -50, -50, width + 50, height + 50)

            End Using
        End If
    End Sub

    ''' <summary>
    ''' Mode 1 gives high-quality bicubic interpolation, mode 2 gives the fastest settings with
    ''' nearest-neighbour scaling, and any other value only switches interpolation to
    ''' nearest-neighbour. Any error from setting these is ignored.
    ''' </summary>
    Public Sub SmoothingMode_Set(ByRef g As Graphics)
        Try
            If modINI.SmoothingMode_Flg = 1 Then
                g.SmoothingMode = Drawing2D.SmoothingMode.Default
                g.PixelOffsetMode = Drawing2D.PixelOffsetMode.Default
                g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
            ElseIf modINI.SmoothingMode_Flg = 2 Then
                g.SmoothingMode = Drawing2D.SmoothingMode.HighSpeed
                g.PixelOffsetMode = Drawing2D.PixelOffsetMode.HighSpeed
                g.InterpolationMode = Drawing2D.InterpolationMode.NearestNeighbor
            Else
                g.InterpolationMode = Drawing2D.InterpolationMode.NearestNeighbor
            End If
        Catch ex As Exception
        End Try
    End Sub

End Module
