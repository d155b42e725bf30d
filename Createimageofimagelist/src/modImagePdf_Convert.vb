' Builds a PDF from a list of image files, with one page per image. Convert_Image_to_PDF runs as
' the thread entry: it filters Convert_Image_FilePath_List by extension into Convert_Image_List,
' then hands off to Create_PDF_File_Sub. That routine fills the ary_pdf_file byte buffer from the
' ASCII templates below, writes the buffer to the shared FileStream fs, and clears it again. Each
' object's byte offset goes into ary_pdf_byte_head, and these offsets become the cross-reference
' table at the end. Every exit path passes through PDF_Files_Dispose_Sub, which closes fs, drops
' both lists and, when Single_Move_Flg is False, deletes the input files.
Imports System.IO
Imports System.Text

Module modImagePdf_Convert

#Region "PDF作成関連"

    ''' <summary>
    ''' Holds only bytes not yet written to fs; it is cleared after each write, so fs.Length plus
    ''' its Count gives the current absolute offset.
    ''' </summary>
    Public ary_pdf_file As New List(Of Byte)           'PDFのByte配列
    ''' <summary>
    ''' Offsets in object-number order: index 0 is object 1, index 1 is object 2, then three entries
    ''' per image.
    ''' </summary>
    Public ary_pdf_byte_head As New List(Of Long)      '各オブジェクトのヘッダのByte位置
    ''' <summary>
    ''' Runs Convert_Image_to_PDF on a separate thread; results come back through
    ''' Convert_Image_to_PDF_ret and Convert_Image_to_PDF_State_str.
    ''' </summary>
    Public t_Convert_Image_to_PDF As New Threading.Thread(AddressOf Convert_Image_to_PDF)
    Public fs As FileStream = Nothing

    Public Output_pdf_Path As String

    ''' <summary>
    ''' NO is replaced by an object number; the trailing space separates entries in the Kids array.
    ''' </summary>
    Private ReadOnly pdf_indicate_obj As String = "NO 0 R "         '参照を記載をする場合
    ''' <summary>
    ''' CC is replaced by the object number before the page, image or content bytes are appended.
    ''' </summary>
    Private ReadOnly pdf_obj_Name As String = "CC 0 obj"           '「endobj」と対の一行目分

    ''' <summary>
    ''' VER is replaced by PDF_Output_Version_Flg + 3, so the default of 2 gives 1.5.
    ''' </summary>
    Private ReadOnly pdf_header_start As String =
        "%PDF-1.VER" & vbCrLf_str &
        "%TageSP" & vbCrLf_str

    Private ReadOnly pdf_1st_obj As Byte() = Encoding.ASCII.GetBytes(
        "1 0 obj" & vbCrLf_str &
        "<<" & vbCrLf_str &
        "/Type /Catalog" & vbCrLf_str &
        "/Pages 2 0 R" & vbCrLf_str &
        ">>" & vbCrLf_str &
        "endobj" & vbCrLf_str
        )

    Private ReadOnly pdf_2nd_obj_Kids As Byte() = Encoding.ASCII.GetBytes(
        "2 0 obj" & vbCrLf_str &
        "<</Type /Pages" & vbCrLf_str &
        "/Kids [ "
        )

    Private ReadOnly pdf_2nd_obj_Count As Byte() = Encoding.ASCII.GetBytes(
        "]" & vbCrLf_str &
        "/Count "
        )

    Private ReadOnly pdf_2nd_obj_End As Byte() = Encoding.ASCII.GetBytes(
        vbCrLf_str &
        ">>" & vbCrLf_str &
        "endobj" & vbCrLf_str
        )

    Private ReadOnly pdf_3rd_obj_Start As Byte() = Encoding.ASCII.GetBytes(
        vbCrLf_str &
        "<<" & vbCrLf_str &
        "/Type /Page" & vbCrLf_str &
        "/Parent 2 0 R" & vbCrLf_str &
        "/MediaBox  [ 0 0 "
        )

    ''' <summary>
    ''' WW and HH are the pixel width and height multiplied by 0.75, formatted with the invariant
    ''' culture.
    ''' </summary>
    Private ReadOnly pdf_3rd_obj_MediaBoxSize As String = "WW HH ]"

    Private ReadOnly pdf_3rd_obj_Resources As Byte() = Encoding.ASCII.GetBytes(
        vbCrLf_str &
        "/Resources << /ProcSet [ /PDF /ImageB ]" & vbCrLf_str
        )

    ''' <summary>
    ''' XX is the page's object number + 1, the image object that /Im0 names.
    ''' </summary>
    Private ReadOnly pdf_3rd_obj_XObject As String =
        "/XObject << /Im0 XX 0 R >>" & vbCrLf_str &
        ">>"

    Private ReadOnly pdf_3rd_obj_Contents As Byte() = Encoding.ASCII.GetBytes(
        vbCrLf_str &
        "/Contents "
        )

    Private ReadOnly pdf_3rd_obj_End As Byte() = Encoding.ASCII.GetBytes(
        vbCrLf_str &
        ">>" & vbCrLf_str &
        "endobj" & vbCrLf_str
        )

    Private ReadOnly pdf_4th_obj_Start As Byte() = Encoding.ASCII.GetBytes(
        vbCrLf_str &
        "<<" & vbCrLf_str &
        "/Type /XObject" & vbCrLf_str &
        "/Subtype /Image" & vbCrLf_str &
        "/"
        )

    ''' <summary>
    ''' AA and BB take the unscaled pixel dimensions of the image.
    ''' </summary>
    Private ReadOnly pdf_4th_obj_ImageSize As String = "Width AA /Height BB"

    Private ReadOnly pdf_4th_obj_Filter As Byte() = Encoding.ASCII.GetBytes(
        vbCrLf_str &
        "/BitsPerComponent 8" & vbCrLf_str &
        "/ColorSpace /DeviceRGB" & vbCrLf_str &
        "/Filter /DCTDecode" & vbCrLf_str
        )

    ''' <summary>
    ''' LLLLL becomes the byte count of the JPEG data that follows "stream".
    ''' </summary>
    Private ReadOnly pdf_4th_obj_Length As String =
        "/Length LLLLL" & vbCrLf_str &
        ">>" & vbCrLf_str &
        "stream" & vbCrLf_str

    Private ReadOnly pdf_4th_obj_End As Byte() = Encoding.ASCII.GetBytes(
        vbCrLf_str &
        "endstream" & vbCrLf_str &
        "endobj" & vbCrLf_str
        )

    Private ReadOnly pdf_5th_obj_Length As String =
        vbCrLf_str &
        "<< /Length LLLLL >>" & vbCrLf_str &
        "stream" & vbCrLf_str

    ''' <summary>
    ''' The cm matrix scales the unit image square to the MediaBox size, so the image fills the
    ''' page.
    ''' </summary>
    Private ReadOnly pdf_5th_obj_ShowSize As String = "q WW 0 0 HH 0 0 cm /Im0 Do Q"

    Private ReadOnly pdf_5th_obj_End As Byte() = Encoding.ASCII.GetBytes(
        vbCrLf_str &
        "endstream" & vbCrLf_str &
        "endobj" & vbCrLf_str
        )

    Private ReadOnly pdf_xref_Start As Byte() = Encoding.ASCII.GetBytes(
        "xref" & vbCrLf_str
        )

    ''' <summary>
    ''' MM is the number of recorded offsets + 1, to count the free entry for object 0.
    ''' </summary>
    Private ReadOnly pdf_xref_objCount As String =
        "0 MM" & vbCrLf_str

    Private ReadOnly pdf_xref_ZERO As Byte() = Encoding.ASCII.GetBytes(
        "0000000000 65535 f" & vbCrLf_str
        )

    ''' <summary>
    ''' QQQQQQQQQQ is filled with a zero-padded ten-digit byte offset.
    ''' </summary>
    Private ReadOnly pdf_xref_objStartPos As String =
        "QQQQQQQQQQ 00000 n" & vbCrLf_str

    Private ReadOnly pdf_trailer As String =
        "trailer" & vbCrLf_str &
        "<<" & vbCrLf_str &
        "/Size MM" & vbCrLf_str &
        "/Root 1 0 R" & vbCrLf_str &
        ">>" & vbCrLf_str

    ''' <summary>
    ''' TTT is the file length measured just before "xref" is written, so it points at the table.
    ''' </summary>
    Private ReadOnly pdf_startxref_EOF As String =
        "startxref" & vbCrLf_str &
        "TTT" & vbCrLf_str &
        "%%EOF" & vbCrLf_str

#End Region

    ''' <summary>
    ''' Candidate paths as supplied; Convert_Image_List receives only those that exist and have a
    ''' supported extension.
    ''' </summary>
    Public Convert_Image_FilePath_List As New List(Of String)
    Public Convert_Image_List As New List(Of String)

    ''' <summary>
    ''' -99 means nothing to do or cancelled, -1 means failure or the form was closed, and a
    ''' positive value is the number of images written.
    ''' </summary>
    Public Convert_Image_to_PDF_ret As Integer = 0      'PDF作成結果
    Public Convert_Image_to_PDF_State_str As String = "Now Loading..."

    ''' <summary>
    ''' Values 0 to 4 map to versions 1.3 to 1.7; anything above 4 is reset to 2.
    ''' </summary>
    Public PDF_Output_Version_Flg As Byte = 2
    Public PDF_Input_Flg As Byte = 0
    ''' <summary>
    ''' When True, the overwrite check runs before writing and the input files are not deleted
    ''' afterwards.
    ''' </summary>
    Public Single_Move_Flg As Boolean = False

#Region "PDF作成処理"

    Public Sub Convert_Image_to_PDF()

        If (Convert_Image_FilePath_List.Count <= 0) Then                       '終了
            Convert_Image_to_PDF_ret = -99
            Return
        End If

        If (Output_Image_Make_Cancel_Flg = True) Then
            Convert_Image_to_PDF_ret = -99
            Return
        End If

        ' Iterates over a copy, so PDF_Files_Dispose_Sub replacing the list during an abort cannot
        ' break the enumeration.
        For Each img_path_str As String In Convert_Image_FilePath_List.ToArray

            Try
                ' A missing file, or an exception while checking one, skips that path silently.
                If (IO.File.Exists(img_path_str) = True) Then

                    Select Case System.IO.Path.GetExtension(img_path_str).ToLower()
                        Case ".jpg", ".jpeg", ".png", ".gif", ".bmp", ".tif"
                            Convert_Image_List.Add(img_path_str)

                        Case ".webp"
                            ' WebP files are accepted only when Webp_dll_x64_flg is set; otherwise
                            ' they are skipped like unknown extensions.
                            If (Webp_dll_x64_flg = True) Then
                                Convert_Image_List.Add(img_path_str)
                            End If

                        Case Else
                            '何もしない

                    End Select
                End If

            Catch ex As Exception

            End Try

            Convert_Image_to_PDF_State_str = "Loading Image..." & vbCrLf_str &
                        System.IO.Path.GetFileName(img_path_str)

            ' Closing the progress form aborts the run, and cleanup happens before returning.
            If (frmPDFConvert.IsDisposed = True) Then
                Convert_Image_to_PDF_ret = -1
                PDF_Files_Dispose_Sub()

                Return
            End If

            Application.DoEvents()

        Next

        Create_PDF_File_Sub()

    End Sub

    Public Sub Create_PDF_File_Sub()

        Try
            ' A cancel request, or no usable image after filtering, ends with -99; the dispose
            ' path still runs.
            If (Convert_Image_List.Count <= 0) Then                       '終了
                Convert_Image_to_PDF_ret = -99
                GoTo PDF_Dispose_Point
            ElseIf (Output_Image_Make_Cancel_Flg = True) Then
                Convert_Image_to_PDF_ret = -99
                GoTo PDF_Dispose_Point
            End If
        Catch ex As Exception
            Convert_Image_to_PDF_ret = -99      '処理中断（元の画像は 未処理）
            GoTo PDF_Dispose_Point
        End Try

        ' Both lists are recreated because PDF_Files_Dispose_Sub sets them to Nothing at the end
        ' of every run.
        ary_pdf_file = New List(Of Byte)                     'ArrayListの初期化 リセット
        ary_pdf_byte_head = New List(Of Long)
        fs = Nothing

        Application.DoEvents()

        Try
            If (Single_Move_Flg = True) Then                'PDF保存パスを作る処理へと変更する
                ' A True result ends the run without writing anything and leaves
                ' Convert_Image_to_PDF_ret unchanged.
                If (Output_Overwrite_Check(Output_pdf_Path, True) = True) Then

                    GoTo PDF_Dispose_Point
                End If
            End If

            ' FileMode.Create truncates an existing file, so every offset counts from zero.
            fs = New FileStream(Output_pdf_Path, FileMode.Create, FileAccess.Write)
        Catch ex As Exception
            MessageBox.Show((If(English_lang_Flg = False,
                "ファイルの作成に失敗しました。" & vbCrLf_str &
                "上書きできないファイルか、" & vbCrLf_str &
                "書き込みできない場所への、" & vbCrLf_str &
                "出力指定である可能性が考えられます。",
                Message_English_Change(2)
                )),
                "ファイル作成エラー",
                MessageBoxButtons.OK,
                MessageBoxIcon.Exclamation
                )

            Convert_Image_to_PDF_ret = -1
            GoTo PDF_Dispose_Point                                   'ファイルを開けない
        End Try

        Dim Buffer_ary As Byte() = Nothing                  '書き込み用データ
        Dim Buffer_str As String

        If (PDF_Output_Version_Flg < 0 Or PDF_Output_Version_Flg > 4) Then
            PDF_Output_Version_Flg = 2
        End If

        ary_pdf_file.AddRange(Encoding.ASCII.GetBytes(
                pdf_header_start.Replace("VER", (PDF_Output_Version_Flg + 3).ToString)))                    'Header作成
        ' The list holds everything from the start of the file, so its Count here is the offset of
        ' object 1.
        ary_pdf_byte_head.Add(ary_pdf_file.Count)


        ary_pdf_file.AddRange(pdf_1st_obj)                               '1st Obj 追加
        ary_pdf_byte_head.Add(ary_pdf_file.Count)      '2nd オブジェクトの開始位置

        ary_pdf_file.AddRange(pdf_2nd_obj_Kids)

        ' For 3 images this writes "3 0 R 6 0 R 9 0 R ", the first object of each page triple.
        For i As Integer = 3 To Convert_Image_List.Count * 3 Step 3 '参照を記載
            Buffer_str = pdf_indicate_obj.Replace("NO", i.ToString)
            Buffer_ary = Encoding.ASCII.GetBytes(Buffer_str)
            ary_pdf_file.AddRange(Buffer_ary)
            Buffer_ary = Nothing

            If (frmPDFConvert.IsDisposed = True) Then
                Convert_Image_to_PDF_ret = -1
                GoTo PDF_Dispose_Point
            End If
        Next
        ary_pdf_file.AddRange(pdf_2nd_obj_Count)            '2nd obj Count 前 追加
        Buffer_ary = Encoding.ASCII.GetBytes(Convert_Image_List.Count.ToString)
        ary_pdf_file.AddRange(Buffer_ary)                                '画像データ数を入れる

        ary_pdf_file.AddRange(pdf_2nd_obj_End)            '2nd_obj_endまで追加
        Buffer_ary = Nothing

        ' Header, catalog and page tree are written together; after this, fs.Length is the true
        ' offset for later objects.
        Try                                                         'まとめて一回Fileに書き出し
            fs.Write(ary_pdf_file.ToArray, 0, ary_pdf_file.Count)
            fs.Flush()
        Catch ex As Exception
            MessageBox.Show(ex.Message,
                                "上書きError",
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Error
                                )
            Convert_Image_to_PDF_ret = -1
            GoTo PDF_Dispose_Point
        End Try

        ' Must stay: later offsets add fs.Length to the buffer Count, so leftover bytes would be
        ' counted twice.
        ary_pdf_file.Clear()            '書き込みデータをクリア

        For i As Integer = 0 To Convert_Image_List.Count - 1

            Dim photo_img As Image = Nothing

            Try
                ' WebP is decoded through Webp_Convert_Decode; all other formats load with
                ' Image.FromFile.
                If (Convert_Image_List(i).ToString.ToLower.EndsWith(".webp") = True) Then
                    photo_img = Webp_Convert_Decode(Convert_Image_List(i).ToString, Nothing)
                Else
                    photo_img = Image.FromFile(Convert_Image_List(i).ToString)
                End If
            Catch ex_load As Exception
                ' An unreadable picture leaves photo_img empty, so the loop below uses the placeholder.
                photo_img = Nothing
            End Try

            ' For the second of five images this reads "2 / 5".
            Convert_Image_to_PDF_State_str = "Converting Image to PDF..." & vbCrLf_str &
                        (i + 1).ToString & " / " & Convert_Image_List.Count.ToString

            ' 0 means no retry yet, 1 means the image was copied into a Bitmap, and 2 means the
            ' placeholder is in use; a failure at 2 skips the image.
            Dim Jpeg_Convert_Flg As Byte = 0

            ' Repeats the encoding step until Buffer_ary holds JPEG bytes, swapping photo_img for
            ' a safer image after each failure.
            Do
                Buffer_ary = Nothing

                Try
                    ' RGB JPEG input keeps its original bytes, so the quality setting only applies
                    ' to pictures that are re-encoded. Grey and CMYK JPEGs are re-encoded to RGB,
                    ' as the image object declares DeviceRGB.
                    If (photo_img.RawFormat.Equals(Imaging.ImageFormat.Jpeg)) AndAlso photo_img.PixelFormat = Imaging.PixelFormat.Format24bppRgb AndAlso
                       (photo_img.Flags And (Imaging.ImageFlags.ColorSpaceGray Or Imaging.ImageFlags.ColorSpaceCmyk Or Imaging.ImageFlags.ColorSpaceYcck)) = 0 Then      'JPEG画像の場合
                        Dim image_converter As New ImageConverter
                        Buffer_ary = image_converter.ConvertTo(photo_img, GetType(Byte()))
                    Else                                'JPEG以外の場合、エンコード変換
                        Using ms As New MemoryStream()

                            Dim encParam As New Imaging.EncoderParameters(1)              'エンコードした時に保存対象になるパラメータをセット 
                            ' An out-of-range quality is stored back as 85 in the shared setting,
                            ' so later images also use it.
                            If (Jpg_Quality_Flg <= 0 Or Jpg_Quality_Flg > 100) Then Jpg_Quality_Flg = 85
                            Dim encParam1 As New Imaging.EncoderParameter(Drawing.Imaging.Encoder.Quality, CLng(Jpg_Quality_Flg))
                            '品質をセット

                            encParam.Param(0) = encParam1
                            '品質をコーデックに設定 

                            Dim ImageInfo As Imaging.ImageCodecInfo = Get_Jpg_EncoderInfo()
                            ' Without a JPEG codec entry, the picture is saved with the default
                            ' JPEG settings and the quality parameter is not used.
                            If (ImageInfo IsNot Nothing) Then
                                photo_img.Save(ms, ImageInfo, encParam)
                            Else
                                photo_img.Save(ms, Imaging.ImageFormat.Jpeg)
                            End If
                            Buffer_ary = ms.GetBuffer
                            ms.Close()

                            If (encParam IsNot Nothing) Then encParam.Dispose()

                        End Using
                    End If

                Catch ex As Exception

                    ' When photo_img is Nothing, the format check above throws, New Bitmap fails,
                    ' and control jumps straight to the placeholder.
                    If (Jpeg_Convert_Flg = 0) Then                                'bmp原因の場合は、bmp化する
                        Jpeg_Convert_Flg = 1

                        Try
                            ' The copy keeps its own pixel data, so the source image can be
                            ' disposed before encoding is retried.
                            Dim src_img As Image = photo_img
                            photo_img = New Bitmap(src_img)           'ビットマップデータで保持
                            src_img.Dispose()
                        Catch ex_bmp As Exception
                            GoTo Png_Convert_Point
                        End Try

                        Application.DoEvents()
                        Continue Do

                    ElseIf (Jpeg_Convert_Flg = 1) Then              'png化する
Png_Convert_Point:
                        If (photo_img IsNot Nothing) Then photo_img.Dispose()
                        photo_img = Nothing
                        Try
                            ' The embedded resource image replaces the picture that could not be
                            ' encoded.
                            photo_img = My.Resources.読み込めなかったファイル標識
                        Catch ex_png As Exception

                            Try
                                ' Drawn only if the resource itself cannot be loaded: a white
                                ' 261×202 bitmap with a red box, a diagonal line and a label.
                                Using bmp As New Bitmap(261, 202)
                                    Using g As Graphics = Graphics.FromImage(bmp)
                                        g.FillRectangle(Brushes.White, 0, 0, 261, 202)

                                        ' 赤い単一線の長方形を描く
                                        g.DrawRectangle(Pens.Red, 50, 20, 150, 150)

                                        ' 赤線 100%
                                        g.DrawLine(Pens.Red, 50, 20, 200, 170)

                                        g.DrawString(If(English_lang_Flg = False, "読込失敗", Message_English_Change(194)), New Font(frmPDFConvert.Font.Name, 15, FontStyle.Bold), Brushes.Black, 85, 180)
                                        g.Dispose()
                                        ' A clone is taken because bmp is disposed when its Using
                                        ' block ends.
                                        photo_img = CType(bmp.Clone, Image)
                                    End Using
                                    bmp.Dispose()
                                End Using
                            Catch ex_draw As Exception
                                ' When even the drawn placeholder fails, no objects are written
                                ' for this image.
                                GoTo Next_Image_Point
                            End Try

                        End Try

                    Else
                        GoTo Next_Image_Point
                    End If

                    ' The retry after the placeholder is the last one; one more failure reaches
                    ' the skip branch.
                    Jpeg_Convert_Flg = 2

                    Application.DoEvents()
                    Continue Do
                End Try

                ' Reached only when encoding did not throw, so Buffer_ary is set.
                Exit Do

            Loop

            ' Image i owns objects 3(i+1) to 3(i+1)+2; for i = 0 these are 3, 4 and 5 (page,
            ' image, content), matching the Kids list.
            Dim val As Integer = (i + 1) * 3

            Dim str As String

            str = pdf_obj_Name.Replace("CC", val.ToString)
            ' The buffer is empty here, so the page object starts at the current file length.
            ary_pdf_byte_head.Add(fs.Length)

            ary_pdf_file.AddRange(Encoding.ASCII.GetBytes(str))

            ary_pdf_file.AddRange(pdf_3rd_obj_Start)

            str = pdf_3rd_obj_MediaBoxSize
            ' For an 800×600 image, WW becomes "600" and HH becomes "450"; a width of 801 gives
            ' "600.75".
            str = str.Replace("WW", CType(photo_img.Width * 0.75, Single).ToString(System.Globalization.CultureInfo.InvariantCulture))
            str = str.Replace("HH", CType(photo_img.Height * 0.75, Single).ToString(System.Globalization.CultureInfo.InvariantCulture))

            ary_pdf_file.AddRange(Encoding.ASCII.GetBytes(str))

            ary_pdf_file.AddRange(pdf_3rd_obj_Resources)

            str = pdf_3rd_obj_XObject
            str = str.Replace("XX", (val + 1).ToString)

            ary_pdf_file.AddRange(Encoding.ASCII.GetBytes(str))

            ary_pdf_file.AddRange(pdf_3rd_obj_Contents)

            ' TrimEnd removes the separator space that the Kids list needed, leaving "5 0 R" for
            ' the first image.
            str = pdf_indicate_obj.TrimEnd
            str = str.Replace("NO", (val + 2).ToString)

            ary_pdf_file.AddRange(Encoding.ASCII.GetBytes(str))

            ary_pdf_file.AddRange(pdf_3rd_obj_End)

            ' The image object starts after the page bytes that are still held in the buffer.
            ary_pdf_byte_head.Add(fs.Length + ary_pdf_file.Count)

            str = pdf_obj_Name.Replace("CC", (val + 1).ToString
                                       )
            ary_pdf_file.AddRange(Encoding.ASCII.GetBytes(str))

            ary_pdf_file.AddRange(pdf_4th_obj_Start)

            str = pdf_4th_obj_ImageSize
            str = str.Replace("AA", photo_img.Width.ToString)
            str = str.Replace("BB", photo_img.Height.ToString)

            ary_pdf_file.AddRange(Encoding.ASCII.GetBytes(str))

            ary_pdf_file.AddRange(pdf_4th_obj_Filter)

            str = pdf_4th_obj_Length
            ' /Length must equal the exact number of bytes added on the next line.
            str = str.Replace("LLLLL", Buffer_ary.Length.ToString)

            ary_pdf_file.AddRange(Encoding.ASCII.GetBytes(str))

            ary_pdf_file.AddRange(Buffer_ary)

            Buffer_ary = Nothing

            ary_pdf_file.AddRange(pdf_4th_obj_End)

            ' Records the content-stream offset before its "obj" line is appended.
            ary_pdf_byte_head.Add(fs.Length + ary_pdf_file.Count)

            str = pdf_obj_Name.Replace("CC", (val + 2).ToString)
            ary_pdf_file.AddRange(Encoding.ASCII.GetBytes(str))

            str = pdf_5th_obj_ShowSize
            str = str.Replace("WW", CType(photo_img.Width * 0.75, Single).ToString(System.Globalization.CultureInfo.InvariantCulture))
            str = str.Replace("HH", CType(photo_img.Height * 0.75, Single).ToString(System.Globalization.CultureInfo.InvariantCulture))

            Buffer_ary = Encoding.ASCII.GetBytes(str)

            ' For the 800×600 example, the drawing string "q 600 0 0 450 0 0 cm /Im0 Do Q" is 30
            ' bytes, so /Length is 30.
            ary_pdf_file.AddRange(Encoding.ASCII.GetBytes(pdf_5th_obj_Length.Replace("LLLLL", Buffer_ary.Length.ToString)))

            ary_pdf_file.AddRange(Buffer_ary)
            Buffer_ary = Nothing

            ary_pdf_file.AddRange(pdf_5th_obj_End)

            ' Writing after each image keeps only one image's bytes in memory.
            Try
                fs.Write(ary_pdf_file.ToArray, 0, ary_pdf_file.Count)
                fs.Flush()
            Catch ex As Exception
                MessageBox.Show(ex.Message,
                                    "上書きError",
                                    MessageBoxButtons.OK,
                                    MessageBoxIcon.Error
                                    )
                Convert_Image_to_PDF_ret = -1
                GoTo PDF_Dispose_Point
            End Try

' Skipped images land here, so the buffer is cleared and the image disposed on every path.
Next_Image_Point:
            ary_pdf_file.Clear()            '書き込みデータをクリア
            If (photo_img IsNot Nothing) Then photo_img.Dispose()

            If (frmPDFConvert.IsDisposed = True) Then
                Convert_Image_to_PDF_ret = -1
                GoTo PDF_Dispose_Point
            End If

            Application.DoEvents()
        Next

        ' Everything written so far comes before the xref table; this length becomes the startxref
        ' value.
        Dim Pdf_File_Length As Long = fs.Length

        ary_pdf_file.AddRange(pdf_xref_Start)

        ' With two images, ary_pdf_byte_head holds 2 + 6 = 8 offsets, so this writes "0 9" and the
        ' trailer /Size is 9.
        ary_pdf_file.AddRange(Encoding.ASCII.GetBytes(pdf_xref_objCount.Replace("MM", (ary_pdf_byte_head.Count + 1).ToString)))
        ary_pdf_file.AddRange(pdf_xref_ZERO)

        For i As Integer = 0 To ary_pdf_byte_head.Count - 1

            Dim str As String = pdf_xref_objStartPos
            ' An offset of 15 becomes "0000000015", which keeps every xref entry the same width.
            str = str.Replace("QQQQQQQQQQ", (ary_pdf_byte_head(i).ToString("0000000000")))

            ary_pdf_file.AddRange(Encoding.ASCII.GetBytes(str))
        Next

        ary_pdf_file.AddRange(Encoding.ASCII.GetBytes(
            pdf_trailer.Replace("MM", (ary_pdf_byte_head.Count + 1).ToString)))

        ary_pdf_file.AddRange(Encoding.ASCII.GetBytes(
            pdf_startxref_EOF.Replace("TTT", Pdf_File_Length.ToString)))

        Try
            fs.Write(ary_pdf_file.ToArray, 0, ary_pdf_file.Count)
            fs.Flush()

            ' Success returns the number of filtered images.
            Convert_Image_to_PDF_ret = Convert_Image_List.Count
        Catch ex As Exception
            MessageBox.Show(ex.Message,
                                "上書きError",
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Error
                                )
            Convert_Image_to_PDF_ret = -1
            ' Leaves the Try block so the stream is still closed at PDF_Dispose_Point.
            Exit Try
        End Try

PDF_Dispose_Point:
        PDF_Files_Dispose_Sub()

    End Sub

    ''' <summary>
    ''' Shared cleanup for success, failure and abort; it must run before the output file can be
    ''' deleted.
    ''' </summary>
    Public Sub PDF_Files_Dispose_Sub()

        If (fs IsNot Nothing) Then

            ' Closing fs flushes the file and releases it.
            fs.Close()
        End If
        fs = Nothing

        If (ary_pdf_file IsNot Nothing) Then ary_pdf_file.Clear()
        ary_pdf_file = Nothing

        If (ary_pdf_byte_head IsNot Nothing) Then ary_pdf_byte_head.Clear()
        ary_pdf_byte_head = Nothing

        ' With Single_Move_Flg False, the input paths are treated as temporary copies and deleted.
        If (Single_Move_Flg = False) Then

            Temp_Image_Delete_For_PDF()
        End If

        ' Runs after Temp_Image_Delete_For_PDF because that routine reads
        ' Convert_Image_FilePath_List; clearing first would delete nothing.
        Convert_Image_List.Clear()
        Convert_Image_List = New List(Of String)

        Convert_Image_FilePath_List.Clear()
        Convert_Image_FilePath_List = New List(Of String)
    End Sub

    ''' <summary>
    ''' Closes the stream first, so the partial file is no longer held open when the user is asked
    ''' whether to delete it.
    ''' </summary>
    Public Sub PDF_File_Making_Abort_Sub()

        PDF_Files_Dispose_Sub()

        Application.DoEvents()
        If (IO.File.Exists(Output_pdf_Path) = True) Then
            If (MessageBox.Show(If(English_lang_Flg = False, "処理が中止されました。" & vbCrLf_str &
                                                    "処理が中止されたファイル" & vbCrLf_str & Output_pdf_Path & "を、削除しますか？", Message_English_Change(181) & vbCrLf_str &
                                                    Message_English_Change(195) + vbCrLf_str & Output_pdf_Path),
                "処理中止",
                MessageBoxButtons.YesNo,
                MessageBoxIcon.Exclamation
                ) = vbYes) Then

                Try
                    ' A failed delete only shows a message; the abort still completes.
                    IO.File.Delete(Output_pdf_Path)
                Catch ex As Exception
                    MessageBox.Show(Output_pdf_Path & "は、削除できませんでした。",
                                            "削除に失敗",
                                            MessageBoxButtons.OK,
                                            MessageBoxIcon.Error
                            )
                End Try

            End If
        End If

    End Sub

    ''' <summary>
    ''' Deletes every listed input file that exists; empty entries are skipped and any delete error
    ''' is ignored.
    ''' </summary>
    Public Sub Temp_Image_Delete_For_PDF()

        If (Convert_Image_FilePath_List IsNot Nothing AndAlso Convert_Image_FilePath_List.Count > 0) Then
            For Each delete_Image As String In Convert_Image_FilePath_List.ToArray
                Try
                    If (delete_Image <> "" AndAlso IO.File.Exists(delete_Image)) Then
                        IO.File.Delete(delete_Image)
                    End If
                Catch ex As Exception
                End Try
            Next
        End If
    End Sub

#End Region

    ''' <summary>
    ''' If Output_Path no longer exists, it is replaced by desktop_path, and this change stays in
    ''' effect for later calls.
    ''' </summary>
    Public Function FilePath_Combine(ByVal FileName As String) As String        'フォルダへのパスをファイル名とあわせる

        If (IO.Directory.Exists(Output_Path) = False) Then
            Output_Path = desktop_path
        End If

        Return IO.Path.Combine(Output_Path, FileName)

    End Function

End Module
