''' <summary>
''' Builds fixed-size thumbnail bitmaps from source images and, for a film-strip style, later stamps
''' perforation tiles onto a sheet. thumbnail_Image_Get first undoes the EXIF orientation when
''' enabled. It then either hands off to posFilm_thumbnail_Image_Get (mode 3) or draws a background,
''' an optional caption, the aspect-fitted image and a border itself. The film builder records its
''' band height and offset in posFilm_HeightSize and posFilm_TopPos, and posFilm_Image_Set reads
''' them to place tiles, so it has to run after a film thumbnail was built. The standard path resets
''' posFilm_HeightSize to -1, so a later posFilm_Image_Set returns the sheet untouched.
''' </summary>
Module modサムネイル画像作成

    ''' <summary>
    ''' Height in pixels of each perforation band, written by the film builder; any value of zero or
    ''' less makes posFilm_Image_Set leave the sheet unchanged.
    ''' </summary>
    Public posFilm_HeightSize As Integer = -1
    ''' <summary>
    ''' Distance from a thumbnail's top to its upper perforation band, which is the black edge plus
    ''' the caption strip height.
    ''' </summary>
    Public posFilm_TopPos As Integer = -1

    ''' <summary>
    ''' Returns Nothing for a null source or when any layout step throws; otherwise the caller
    ''' receives a new bitmap of thumbnail_width by thumbnail_height. When an orientation correction
    ''' is applied, the caller's image is disposed and a rotated copy is used from then on.
    ''' </summary>
    Public Function thumbnail_Image_Get(ByVal orig As Image, ByVal Info_Str As String) As Bitmap

        If orig Is Nothing Then
            Return Nothing
        End If

        ' Any error while reading or applying orientation is ignored and the image is used as it
        ' stands.
        Try
            '画像の向きが入っていたら回転などを元に戻す
            If ExifOrientation_Flg = 1 Then
                Dim pitem As System.Drawing.Imaging.PropertyItem
                For Each pitem In orig.PropertyItems
                    ' 274 is the standard EXIF Orientation tag.
                    If pitem.Id = 274 Then
                        Dim flip As RotateFlipType = RotateFlipType.RotateNoneFlipNone

                        ' Codes 2 to 8 map to the flips and rotations that bring the pixels
                        ' upright; code 1 or an unknown code leaves flip at none, and the loop
                        ' exits without changing the image.
                        Select Case pitem.Value(0)
                            Case 2
                                flip = RotateFlipType.RotateNoneFlipX
                            Case 3
                                flip = RotateFlipType.Rotate180FlipNone
                            Case 4
                                flip = RotateFlipType.Rotate180FlipX
                            Case 5
                                flip = RotateFlipType.Rotate270FlipX
                            Case 6
                                flip = RotateFlipType.Rotate90FlipNone
                            Case 7
                                flip = RotateFlipType.Rotate90FlipX
                            Case 8
                                flip = RotateFlipType.Rotate270FlipNone
                        End Select

                        If flip = RotateFlipType.RotateNoneFlipNone Then
                            Exit For
                        End If
                        ' The rotation is done on a clone, then cloned again, because temp_rot is
                        ' disposed when the Using block ends and orig must outlive it.
                        Using temp_rot As Bitmap = DirectCast(orig.Clone, Bitmap)
                            'また回転を戻す
                            temp_rot.RotateFlip(flip)
                            orig.Dispose()
                            orig = Nothing
                            'イメージを差し替える
                            orig = DirectCast(temp_rot.Clone, Image)
                            temp_rot.Dispose()
                        End Using
                        ' Only the first Orientation tag is used.
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception
        End Try

        'posFilmやrollS風センター用を作成
        If waku_info_str_Flg = 3 Then
            ' Film mode takes over the whole layout and sets the posFilm fields there.
            Return posFilm_thumbnail_Image_Get(orig, Info_Str)
        End If

        ' Reset so that posFilm_Image_Set skips perforations for thumbnails built by this standard
        ' path.
        posFilm_HeightSize = -1

        Try

            Dim border As Integer = thumbnail_border
            Dim imageW As Integer = thumbnail_width
            Dim imageH As Integer = thumbnail_height


            '下地画像を取得する
            Dim Shitaji_Image As Image = Nothing

            Try
                ' The transparent base is chosen only when transparency is on and the output
                ' format is 3; the same pair of conditions later skips the background fill.
                If thumbnail_toka_Flg = 1 AndAlso Output_Image_Format = 3 Then
                    Shitaji_Image = My.Resources.下地データ_透過_
                Else
                    Shitaji_Image = My.Resources.下地データ
                End If

            Catch ex As Exception
                ' Fallback when the resource cannot be loaded: a plain white 126x132 bitmap,
                ' stretched to size below. If this fails too, Shitaji_Image stays Nothing, the
                ' bitmap constructor throws, and the function returns Nothing.
                Try
                    Using _bitmap As Bitmap = New Bitmap(126, 132)
                        Using g As Graphics = Graphics.FromImage(_bitmap)
                            g.FillRectangle(Brushes.White, 0, 0, 126, 132)
                            g.Dispose()
                            Shitaji_Image = DirectCast(_bitmap.Clone, Image)
                        End Using
                        _bitmap.Dispose()
                    End Using
                Catch exp As Exception

                End Try
            End Try


            'まず真っ白の背景を作り
            Dim ret_bitmap As Bitmap = New Bitmap(Shitaji_Image, imageW, imageH)
            ' Not in a Using block; it is disposed explicitly just before the successful return.
            Dim graph As Graphics = Graphics.FromImage(ret_bitmap)

            '背景色で塗りつぶす
            '透過指定もある
            If waku_info_str_Flg <> 3 Then
                ' In transparent output nothing is painted, so the transparent base shows through.
                If thumbnail_toka_Flg = 1 AndAlso Output_Image_Format = 3 Then
                Else
                    Using _br As SolidBrush = New SolidBrush(Color.FromArgb(255, Output_Background_Color))
                        ' The rectangle starts at -50 and is 50 wider and taller than the image,
                        ' so it reaches exactly the right and bottom edges and covers the whole
                        ' canvas.
                        graph.FillRectangle(_br, -50, -50, imageW + 50, imageH + 50) '"白枠"色で四角を描く
                        _br.Dispose()
                    End Using
                End If
            End If

            Try
                ' 1 chooses quality with bicubic scaling, 2 chooses speed; any other value keeps
                ' the Graphics defaults.
                If SmoothingMode_Flg = 1 Then
                    graph.SmoothingMode = Drawing2D.SmoothingMode.Default '速度優先か品質優先か
                    graph.PixelOffsetMode = Drawing2D.PixelOffsetMode.Default
                    graph.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                ElseIf SmoothingMode_Flg = 2 Then
                    graph.SmoothingMode = Drawing2D.SmoothingMode.HighSpeed
                    graph.PixelOffsetMode = Drawing2D.PixelOffsetMode.HighSpeed
                    graph.InterpolationMode = Drawing2D.InterpolationMode.Low
                End If
            Catch ex As Exception
            End Try


            Dim nW As Integer '描画するサムネイルの幅と高さ
            Dim nH As Integer
            ' Area inside the border on both sides, e.g. 160x120 with border 4 gives 152x112.
            Dim drawedWidth As Integer = imageW - (border * 2) '描画できる部分の幅と高さ
            Dim drawedHeight As Integer = imageH - (border * 2)

            Dim Info_drawedHeight As Integer = 0
            ' A caption band is reserved only in mode 1 (strip at the top) and mode 2 (strip at
            ' the bottom); mode 0 overlays text later.
            If Info_Str <> "" Then
                If waku_info_str_Flg = 1 OrElse waku_info_str_Flg = 2 Then
                    Dim obj_sizeX As SizeF
                    obj_sizeX = graph.MeasureString(Info_Str, thumbnail_Info_font)
                    ' Band height is capped at Font_Height_Max_Rate percent of the image height,
                    ' e.g. 120 px at 20 gives 24, so a 30 px caption gets a 24 px band and is
                    ' clipped.
                    If obj_sizeX.Height <= imageH * Font_Height_Max_Rate \ 100 Then
                        Info_drawedHeight = CInt(obj_sizeX.Height)
                    Else
                        Info_drawedHeight = imageH * Font_Height_Max_Rate \ 100
                    End If
                    ' The image area shrinks by the band so picture and caption never overlap.
                    drawedHeight = drawedHeight - Info_drawedHeight

                    Dim Info_Tategaki_X As Integer = 0
                    '文字列の幅が画像より少なかったら中央へ
                    If obj_sizeX.Width <= drawedWidth Then
                        ' Centers the caption inside the drawable width, e.g. width 152 and text
                        ' 52 gives (152-52)\2+4 = 54; wider text starts at the border.
                        Info_Tategaki_X = CInt((drawedWidth - obj_sizeX.Width) \ 2 + border)
                    Else
                        Info_Tategaki_X = border
                    End If

                    '右下へ文字表示
                    If waku_info_str_Flg = 1 Then
                        ' Mode 1 draws the caption into a strip bitmap placed at (border, border),
                        ' so the text X is shifted back by border and anything wider than the
                        ' strip is clipped.
                        Using thumb_wk_Bmp As Bitmap = New Bitmap(imageW - (border * 2), Info_drawedHeight)
                            Dim thumb_wk_Graph As Graphics = Graphics.FromImage(thumb_wk_Bmp)
                            Using _br As SolidBrush = New SolidBrush(Color.FromArgb(255, thumbnail_border_color))
                                thumb_wk_Graph.FillRectangle(_br, New Rectangle(0, 0, imageW - (border * 2), Info_drawedHeight)) '背景色で四角を描く
                            End Using
                            Using _br As SolidBrush = New SolidBrush(Color.FromArgb(255, thumbnail_Info_color))
                                thumb_wk_Graph.DrawString(Info_Str, thumbnail_Info_font, _br, Info_Tategaki_X - border, 0)
                            End Using
                            graph.DrawImage(thumb_wk_Bmp, border, border)
                            thumb_wk_Graph.Dispose()
                            thumb_wk_Bmp.Dispose()
                        End Using

                        '右下へ文字表示 追加
                    Else
                        ' Mode 2 paints the band and text directly on the canvas, just below the
                        ' shrunken image area.
                        Using _br As SolidBrush = New SolidBrush(Color.FromArgb(255, thumbnail_border_color))
                            graph.FillRectangle(_br, New Rectangle(border, drawedHeight + border, imageW - (border * 2), Info_drawedHeight)) '背景色で四角を描く
                        End Using
                        Using _br As SolidBrush = New SolidBrush(Color.FromArgb(255, thumbnail_Info_color))
                            graph.DrawString(Info_Str, thumbnail_Info_font, _br, Info_Tategaki_X, drawedHeight + border + 1)
                        End Using
                    End If

                End If
            End If

            ' Landscape and square images are never rotated; portrait ones are turned 90 degrees
            ' in place before fitting, so the fit uses the new proportions.
            If orig.Width >= orig.Height Then
            Else
                '縦長の写真は生成前に回転してんか？
                If Output_Tatenaga_Rotate_Flg = 1 Then
                    orig.RotateFlip(RotateFlipType.Rotate90FlipNone)
                End If

            End If

            '横に収まる大きさ(drawedWidth x 適正な高さ)を求める
            nW = drawedWidth
            ' Fits the image inside the area, keeping its aspect. E.g. area 152x112 and source
            ' 4000x3000: nH = 152*3000\4000 = 114 exceeds 112, so nH = 112, then nW =
            ' 112*4000\3000 = 149 fits and the loop ends at 149x112.
            Do
                nH = nW * orig.Height \ orig.Width

                If nH > drawedHeight Then
                    nH = drawedHeight
                Else
                    Exit Do
                End If

                nW = nH * orig.Width \ orig.Height

                If nW > drawedWidth Then
                    nW = drawedWidth
                Else
                    Exit Do
                End If
            Loop

            ' Centers the fitted image; with the example above, left = (152-149)\2+4 = 5 and top =
            ' 4.
            Dim left As Integer = (drawedWidth - nW) \ 2 + border
            Dim top As Integer = (drawedHeight - nH) \ 2 + border
            '文字をいれれ。
            If waku_info_str_Flg = 1 Then
                ' Mode 1 pushes the image below the top caption band.
                top = top + Info_drawedHeight
            End If

            '画像をセンタリングして描＿画する (第五引数) GetThumbnailImageAbortは必要があるな
            If SmoothingMode_Flg = 2 Then
                ' In speed mode GetThumbnailImage does the scaling; thm_dummy fills its required
                ' abort callback.
                Using thumb_img As Image = orig.GetThumbnailImage(nW, nH, AddressOf thm_dummy, IntPtr.Zero)
                    graph.DrawImage(thumb_img, left, top)
                End Using
            Else
                graph.DrawImage(orig, left, top, nW, nH)
            End If

            '文字情報
            If Info_Str <> "" Then
                ' Mode 0 overlays the caption on the picture at the corner or edge chosen by
                ' str_Inner_Position, kept 1 px off the border; unknown values use the top left. A
                ' failure here drops only the text, and the thumbnail is still returned.
                If waku_info_str_Flg = 0 Then
                    Try
                        '線の幅を見ながら文字を書く
                        Using _br As SolidBrush = New SolidBrush(Color.FromArgb(255, thumbnail_Info_color))
                            Dim obj As SizeF = graph.MeasureString(Info_Str, thumbnail_Info_font)
                            Select Case str_Inner_Position
                                Case 1 '左下
                                    graph.DrawString(Info_Str, thumbnail_Info_font, _br, border + 1, imageH - border - obj.Height - 1)
                                Case 2 '右上
                                    graph.DrawString(Info_Str, thumbnail_Info_font, _br, imageW - border - obj.Width - 1, border + 1)
                                Case 3 '右下
                                    graph.DrawString(Info_Str, thumbnail_Info_font, _br, imageW - border - obj.Width - 1, imageH - border - obj.Height - 1)
                                Case 4 '中央上
                                    graph.DrawString(Info_Str, thumbnail_Info_font, _br, (imageW - border - obj.Width) \ 2 - 1, border + 1)
                                Case 5 '中央　左
                                    graph.DrawString(Info_Str, thumbnail_Info_font, _br, border + 1, (imageH - border - obj.Height) \ 2 - 1)
                                Case 6 '中央　右
                                    graph.DrawString(Info_Str, thumbnail_Info_font, _br, imageW - border - obj.Width - 1, (imageH - border - obj.Height) \ 2 - 1)
                                Case 7 '中央　下
                                    graph.DrawString(Info_Str, thumbnail_Info_font, _br, (imageW - border - obj.Width) \ 2 - 1, imageH - border - obj.Height - 1)
                                Case 8 '中央
                                    graph.DrawString(Info_Str, thumbnail_Info_font, _br, (imageW - border - obj.Width) \ 2 - 1, (imageH - border - obj.Height) \ 2 - 1)
                                Case Else
                                    graph.DrawString(Info_Str, thumbnail_Info_font, _br, border + 1, border + 1)
                            End Select
                        End Using
                    Catch ex As Exception
                    End Try
                End If
            End If

            '枠の描画 ダークモードで描画がおかしいといわれたから。
            If border > 0 Then
                ' Under Mono the frame is drawn as four filled bars. Otherwise a pen as wide as
                ' border strokes a rectangle inset by border\2, so with border 4 the stroke
                ' centered on x = 2 covers pixels 0 to 3.
                If Mono_Runtime_Flg Then
                    Using bsh As SolidBrush = New SolidBrush(Color.FromArgb(255, thumbnail_border_color))
                        graph.FillRectangle(bsh, New Rectangle(0, 0, imageW, border))
                        graph.FillRectangle(bsh, New Rectangle(0, 0, border, imageH))
                        graph.FillRectangle(bsh, New Rectangle(0, imageH - border, imageW, border))
                        graph.FillRectangle(bsh, New Rectangle(imageW - border, 0, border, imageH))
                    End Using
                Else
                    Using _tempPen As Pen = New Pen(thumbnail_border_color, border)
                        graph.DrawRectangle(_tempPen, New Rectangle((border \ 2), (border \ 2), imageW - border, imageH - border))
                    End Using
                End If

            End If

            ' Only the graphics and the base image are released; ret_bitmap goes to the caller.
            graph.Dispose()
            Shitaji_Image.Dispose()

            Return ret_bitmap

        Catch ex As Exception

        End Try

        ' Reached only when a step inside the Try throws.
        Return Nothing

    End Function

    ''' <summary>
    ''' Abort callback for GetThumbnailImage; returning False means scaling is never cancelled.
    ''' </summary>
    Public Function thm_dummy() As Boolean
        Return False
    End Function
    ''' <summary>
    ''' Scans the installed GDI+ encoders for the one whose format GUID is JPEG; returns Nothing if
    ''' none is found.
    ''' </summary>
    Public Function Get_Jpg_EncoderInfo() As System.Drawing.Imaging.ImageCodecInfo
        Dim enclist() As System.Drawing.Imaging.ImageCodecInfo

        enclist = System.Drawing.Imaging.ImageCodecInfo.GetImageEncoders()
        For Each encs As System.Drawing.Imaging.ImageCodecInfo In enclist
            If encs.FormatID = System.Drawing.Imaging.ImageFormat.Jpeg.Guid Then
                Return encs
            End If
        Next
        Return Nothing

    End Function

    ''' <summary>
    ''' Film-style layout from top to bottom: black edge, caption strip, perforation band, picture
    ''' area with side bars, perforation band, caption strip, black edge. The bands are left empty
    ''' here, for posFilm_Image_Set to fill.
    ''' </summary>
    Public Function posFilm_thumbnail_Image_Get(ByVal orig As Image, ByVal Info_Str As String) As Bitmap

        If orig Is Nothing Then
            Return Nothing
        End If

        Try

            '上下が黒い
            Dim RollS_Font As Integer = CInt(thumbnail_Info_font.Size * 0.7)
            If RollS_Font Mod 2 <> 0 Then
                RollS_Font = RollS_Font + 1
            End If
            If RollS_Font <= 0 Then
                RollS_Font = 1
            End If

            ' Side border is width\80, rounded up to even and at least 1, e.g. 160 gives 2 and 240
            ' gives 3, rounded up to 4.
            Dim border As Integer = thumbnail_width \ 80
            If border Mod 2 <> 0 Then
                border = border + 1
            End If
            If border <= 0 Then
                border = 1
            End If

            Dim RollS_BlackBorder As Integer = border
            If RollS_BlackBorder <= 0 Then
                RollS_BlackBorder = 1
            End If

            Dim imageW As Integer = thumbnail_width
            Dim imageH As Integer = thumbnail_height


            '下地画像を取得する
            Dim Shitaji_Image As Image = Nothing

            Try
                If thumbnail_toka_Flg = 1 AndAlso Output_Image_Format = 3 Then
                    Shitaji_Image = My.Resources.下地データ_透過_
                Else
                    Shitaji_Image = My.Resources.下地データ
                End If

            Catch ex As Exception
                Try
                    Using _bitmap As Bitmap = New Bitmap(126, 132)
                        Using g As Graphics = Graphics.FromImage(_bitmap)
                            '下地は黒
                            '背景色で塗りつぶす
                            g.FillRectangle(Brushes.Black, -50, -50, 126 + 50, 132 + 50) '"白枠"色で四角を描く
                            g.Dispose()
                            Shitaji_Image = DirectCast(_bitmap.Clone, Image)
                        End Using
                        _bitmap.Dispose()
                    End Using
                Catch exp As Exception

                End Try
            End Try


            'まず真っ白の背景を作り
            Dim ret_bitmap As Bitmap = New Bitmap(Shitaji_Image, imageW, imageH)
            Dim graph As Graphics = Graphics.FromImage(ret_bitmap)

            Try
                If SmoothingMode_Flg = 1 Then
                    graph.SmoothingMode = Drawing2D.SmoothingMode.Default '速度優先か品質優先か
                    graph.PixelOffsetMode = Drawing2D.PixelOffsetMode.Default
                    graph.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                ElseIf SmoothingMode_Flg = 2 Then
                    graph.SmoothingMode = Drawing2D.SmoothingMode.HighSpeed
                    graph.PixelOffsetMode = Drawing2D.PixelOffsetMode.HighSpeed
                    graph.InterpolationMode = Drawing2D.InterpolationMode.Low
                End If
            Catch ex As Exception
            End Try


            Dim nW As Integer '描画するサムネイルの幅と高さ
            Dim nH As Integer
            Dim drawedWidth As Integer = imageW - (border * 2) '描画できる部分の幅と高さ
            ' The picture area first loses both caption strips, then both black edges.
            Dim drawedHeight As Integer = imageH - (RollS_Font * 2)

            drawedHeight = drawedHeight - (RollS_BlackBorder * 2)

            ' Each band is half of Font_Height_Max_Rate percent of the height, halved first by
            ' integer division, e.g. 120 px at 20 gives 120*10\100 = 12.
            Dim Temp_posFilm_HeightSize As Integer = CInt(imageH * (Font_Height_Max_Rate \ 2) \ 100)

            Using _br As SolidBrush = New SolidBrush(Color.FromArgb(255, Output_Background_Color))
                ' Paints the middle region between the bands with the background color. With
                ' height 120, strip 8, edge 2 and band 12 it starts at y = 22 and is 120-44 = 76
                ' tall; everything outside it keeps the base image.
                graph.FillRectangle(_br, 0, RollS_BlackBorder + Temp_posFilm_HeightSize + RollS_Font, imageW, imageH - ((RollS_BlackBorder * 2) + (Temp_posFilm_HeightSize * 2) + (RollS_Font * 2))) '"白枠"色で四角を描く
                _br.Dispose()
            End Using
            ' After this step the picture height matches the painted middle, 76 in the example.
            drawedHeight = drawedHeight - Temp_posFilm_HeightSize * 2

            ' The caption uses 40% of the configured font size and is measured with that smaller
            ' font.
            Dim rollS_Info As Font = New Font(thumbnail_Info_font.Name, CSng(thumbnail_Info_font.Size * 0.4), thumbnail_Info_font.Style)
            Dim obj_sizeX As SizeF
            obj_sizeX = graph.MeasureString(Info_Str, rollS_Info)

            Dim Info_Tategaki_X As Integer = 0
            '文字列の幅が画像より少なかったら中央へ
            If obj_sizeX.Width <= drawedWidth Then
                Info_Tategaki_X = CInt((drawedWidth - obj_sizeX.Width) \ 2 + border)
            Else
                Info_Tategaki_X = border
            End If

            '透過はそのまま透過になるはず

            Using thumb_wk_Bmp As Bitmap = New Bitmap(imageW, RollS_Font)

                Dim thumb_wk_Graph As Graphics = Graphics.FromImage(thumb_wk_Bmp)

                Using _br As SolidBrush = New SolidBrush(Color.FromArgb(255, thumbnail_border_color))
                    thumb_wk_Graph.FillRectangle(_br, New Rectangle(0, 0, thumb_wk_Bmp.Width, thumb_wk_Bmp.Height)) '"白枠"色で四角を描く
                End Using

                Using _br As SolidBrush = New SolidBrush(Color.FromArgb(255, thumbnail_Info_color))
                    thumb_wk_Graph.DrawString(Info_Str, rollS_Info, _br, Info_Tategaki_X - border, 1)
                End Using

                graph.DrawImage(thumb_wk_Bmp, 0, RollS_BlackBorder)
                graph.DrawImage(thumb_wk_Bmp, 0, imageH - RollS_Font - RollS_BlackBorder - 1)

                rollS_Info.Dispose()
                thumb_wk_Graph.Dispose()

                thumb_wk_Bmp.Dispose()

            End Using

            If orig.Width >= orig.Height Then
            Else
                '縦長の写真は生成前に回転してんか？
                If Output_Tatenaga_Rotate_Flg = 1 Then
                    orig.RotateFlip(RotateFlipType.Rotate90FlipNone)
                End If

            End If

            '横に収まる大きさ(drawedWidth x 適正な高さ)を求める
            nW = drawedWidth
            ' Same aspect fit as in thumbnail_Image_Get, bounded by the reduced film area.
            Do
                nH = nW * orig.Height \ orig.Width

                If nH > drawedHeight Then
                    nH = drawedHeight
                Else
                    Exit Do
                End If

                nW = nH * orig.Width \ orig.Height

                If nW > drawedWidth Then
                    nW = drawedWidth
                Else
                    Exit Do
                End If
            Loop

            Dim left As Integer = (drawedWidth - nW) \ 2 + border
            ' The picture is centered vertically inside the middle region, offset by edge, strip
            ' and band, e.g. 22 in the example.
            Dim top As Integer = (drawedHeight - nH) \ 2 + RollS_Font + RollS_BlackBorder
            top = top + Temp_posFilm_HeightSize

            '画像をセンタリングして描＿画する (第五引数) GetThumbnailImageAbortは必要があるな
            If SmoothingMode_Flg = 2 Then
                Using thumb_img As Image = orig.GetThumbnailImage(nW, nH, AddressOf thm_dummy, IntPtr.Zero)
                    graph.DrawImage(thumb_img, left, top)
                End Using
            Else
                graph.DrawImage(orig, left, top, nW, nH)
            End If

            '枠の描画 余白は黒
            Using _br As SolidBrush = New SolidBrush(Color.FromArgb(255, thumbnail_border_color))
                graph.FillRectangle(_br, New Rectangle(0, RollS_BlackBorder + Temp_posFilm_HeightSize + RollS_Font, border, imageH - ((RollS_BlackBorder * 2) + (Temp_posFilm_HeightSize * 2) + (RollS_Font * 2)))) '"白枠"色で四角を描く
                graph.FillRectangle(_br, New Rectangle(imageW - border, RollS_BlackBorder + Temp_posFilm_HeightSize + RollS_Font, border, imageH - ((RollS_BlackBorder * 2) + (Temp_posFilm_HeightSize * 2) + (RollS_Font * 2)))) '"白枠"色で四角を描く
            End Using

            ' The band geometry is stored only once the thumbnail is fully built; in the example
            ' TopPos = 2 + 8 = 10.
            posFilm_HeightSize = Temp_posFilm_HeightSize
            posFilm_TopPos = RollS_BlackBorder + RollS_Font

            graph.Dispose()
            Shitaji_Image.Dispose()

            Return ret_bitmap

        Catch ex As Exception
        End Try

        Return Nothing

    End Function

    ''' <summary>
    ''' Draws the recolored perforation tile into both bands of one thumbnail row whose top is at
    ''' Row_Top in the sheet. The lower band is placed at the upper offset measured from the
    ''' thumbnail's bottom. The sheet is changed in place and returned, also when a step fails.
    ''' </summary>
    Public Function posFilm_Image_Set(ByVal orig As Bitmap, ByVal Row_Top As Integer) As Bitmap

        Try

            ' Skips unless a film thumbnail recorded a positive band height and offset.
            If posFilm_HeightSize <= 0 OrElse posFilm_TopPos <= 0 Then
                Return orig
            End If

            Using graph As Graphics = Graphics.FromImage(orig)

                ' Exact color (255,4,6,5) in the tile is remapped to thumbnail_border_color;
                ' drawing the tile onto itself with these attributes bakes the recolor into
                ' pos_img.
                Dim ia As New System.Drawing.Imaging.ImageAttributes()
                Dim cm(0) As System.Drawing.Imaging.ColorMap

                cm(0) = New System.Drawing.Imaging.ColorMap()
                cm(0).OldColor = Color.FromArgb(255, 4, 6, 5)
                cm(0).NewColor = thumbnail_border_color
                ia.SetRemapTable(cm)

                Dim pos_img As Image = Nothing

                If thumbnail_toka_Flg = 1 AndAlso Output_Image_Format = 3 Then
                    pos_img = My.Resources.pos_border_trans
                Else
                    pos_img = My.Resources.pos_border
                End If

                Using graph_pos As Graphics = Graphics.FromImage(pos_img)
                    graph_pos.DrawImage(pos_img, New Rectangle(New Point(), pos_img.Size), 0, 0, pos_img.Width, pos_img.Height, GraphicsUnit.Pixel, ia)
                End Using

                '各値もとめて
                Dim heightSize As Integer = posFilm_HeightSize
                Dim widthSize As Integer
                ' Tile width is scaled from the non-transparent tile's aspect to the band height,
                ' e.g. band 12 and a 20x30 tile give 8.
                Using pos_size_img As Image = My.Resources.pos_border
                    widthSize = (heightSize * pos_size_img.Width) \ pos_size_img.Height
                End Using
                ' Tiles run from x = 0 up to and including orig.Width, so the last one may hang
                ' past the right edge and is cut off there.
                For x As Integer = 0 To orig.Width Step widthSize
                    graph.DrawImage(pos_img, x, Row_Top + posFilm_TopPos, widthSize, heightSize)
                    graph.DrawImage(pos_img, x, Row_Top + (thumbnail_height - heightSize - posFilm_TopPos), widthSize, heightSize)
                Next

                ' The recolored tile is released once both bands of this row are drawn.
                pos_img.Dispose()
                pos_img = Nothing
            End Using
            Return orig
        Catch ex As Exception
        End Try

        Return orig
    End Function


End Module
