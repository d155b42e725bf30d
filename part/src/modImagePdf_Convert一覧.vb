' Builds a PDF file from a list of image files, with one page per image, writing the bytes
' straight to disk. Convert_Image_to_PDF loads each readable image into Convert_Image_List and
' then calls Create_PDF_File_Sub. That sub writes the header, catalog and page tree, then three
' objects per image (page, JPEG XObject and content stream), then the xref table and trailer. Byte
' offsets of each object are collected in ary_pdf_byte_head as the file grows.
' PDF_Files_Dispose_Sub is always run at the end to close the stream, dispose the images and reset
' the shared lists, and Convert_Image_to_PDF_ret reports the outcome.
Imports System.Drawing.Imaging

Module modImagePdf_Convert一覧

    ''' <summary>
    ''' The "NO" marker is replaced by an object number. The trailing space separates entries in the
    ''' /Kids array, and it is trimmed when the text is used for /Contents.
    ''' </summary>
    Private ReadOnly pdf_indicate_obj As String = "NO 0 R "
    Private ReadOnly pdf_obj_Name As String = "CC 0 obj"
    ''' <summary>
    ''' "VER" becomes the minor version digit computed from PDF_Output_Version_Flg. The second line
    ''' is a PDF comment line.
    ''' </summary>
    Private ReadOnly pdf_header_start As String = "%PDF-1.VER" & vbCrLf_str & "%TageSP" & vbCrLf_str

    Private ReadOnly pdf_1st_obj() As Byte = System.Text.Encoding.ASCII.GetBytes("1 0 obj" & vbCrLf_str & "<<" & vbCrLf_str & _
                                                                              "/Type /Catalog" & vbCrLf_str & _
                                                                                 "/Pages 2 0 R" & vbCrLf_str & _
                                                                              ">>" & vbCrLf_str & _
                                                                              "endobj" & vbCrLf_str)
    'Table 26 p82  root object のデータまでが、Try.Pdf


    Private ReadOnly pdf_2nd_obj_Kids() As Byte = System.Text.Encoding.ASCII.GetBytes("2 0 obj" & vbCrLf_str & "<</Type /Pages" & vbCrLf_str & "/Kids [ ")
    'KIDS以降は可変長(PAGEの数による。)

    Private ReadOnly pdf_2nd_obj_Count() As Byte = System.Text.Encoding.ASCII.GetBytes("]" & vbCrLf_str & "/Count ")

    ''' <summary>
    ''' The /Count value is written between pdf_2nd_obj_Count and this closing text, so the three
    ''' byte arrays must be added in that order.
    ''' </summary>
    Private ReadOnly pdf_2nd_obj_End() As Byte = System.Text.Encoding.ASCII.GetBytes(vbCrLf_str & ">>" & vbCrLf_str & "endobj" & vbCrLf_str)

    'このobjには固定長な部分がない(objの数によって、count以降は可変長となる。)

    Private ReadOnly pdf_3rd_obj_Start() As Byte = System.Text.Encoding.ASCII.GetBytes(vbCrLf_str & "<<" & vbCrLf_str & _
                                                                                    "/Type /Page" & vbCrLf_str & _
                                                                                    "/Parent 2 0 R" & vbCrLf_str & _
                                                                                    "/MediaBox  [ 0 0 ")
    ''' <summary>
    ''' WW and HH receive the page size in points, formatted with the invariant culture so that a
    ''' decimal point, never a comma, is written.
    ''' </summary>
    Private ReadOnly pdf_3rd_obj_MediaBoxSize As String = "WW HH ]" ' xxxx × yyyy　が可変 

    Private ReadOnly pdf_3rd_obj_Resources() As Byte = System.Text.Encoding.ASCII.GetBytes(vbCrLf_str & "/Resources << /ProcSet [ /PDF /ImageB ]" & vbCrLf_str)
    ''' <summary>
    ''' XX is replaced by the page's object number plus one, which is the image XObject written
    ''' right after the page.
    ''' </summary>
    Private ReadOnly pdf_3rd_obj_XObject As String = "/XObject << /Im0 XX 0 R >>" & vbCrLf_str & ">>"
    Private ReadOnly pdf_3rd_obj_Contents() As Byte = System.Text.Encoding.ASCII.GetBytes(vbCrLf_str & "/Contents ")
    Private ReadOnly pdf_3rd_obj_End() As Byte = System.Text.Encoding.ASCII.GetBytes(vbCrLf_str & ">>" & vbCrLf_str & "endobj" & vbCrLf_str)

    Private ReadOnly pdf_4th_obj_Start() As Byte = System.Text.Encoding.ASCII.GetBytes(vbCrLf_str & "<<" & vbCrLf_str & _
                                                                                       "/Type /XObject" & vbCrLf_str & _
                                                                                       "/Subtype /Image" & vbCrLf_str & _
                                                                                       "/")
    ''' <summary>
    ''' AA and BB are the image size in pixels, which is independent of the scaled MediaBox size.
    ''' </summary>
    Private ReadOnly pdf_4th_obj_ImageSize As String = "Width AA /Height BB"

    ''' <summary>
    ''' DCTDecode means the stream holds raw JPEG bytes, which is why every image is passed through
    ''' or re-encoded as JPEG before it is embedded.
    ''' </summary>
    Private ReadOnly pdf_4th_obj_Filter() As Byte = System.Text.Encoding.ASCII.GetBytes(vbCrLf_str & _
                                                                                    "/BitsPerComponent 8" & vbCrLf_str & _
                                                                                    "/ColorSpace /DeviceRGB" & vbCrLf_str & _
                                                                                    "/Filter /DCTDecode" & vbCrLf_str)
    ''' <summary>
    ''' LLLLL is the exact byte count of the embedded JPEG data.
    ''' </summary>
    Private ReadOnly pdf_4th_obj_Length As String = "/Length LLLLL" & vbCrLf_str & ">>" & vbCrLf_str & "stream" & vbCrLf_str

    Private ReadOnly pdf_4th_obj_End() As Byte = System.Text.Encoding.ASCII.GetBytes(vbCrLf_str & "endstream" & vbCrLf_str & _
                                                                                    "endobj" & vbCrLf_str)

    ''' <summary>
    ''' LLLLL here is the byte length of the drawing operators in pdf_5th_obj_ShowSize.
    ''' </summary>
    Private ReadOnly pdf_5th_obj_Length As String = vbCrLf_str & "<< /Length LLLLL >>" & vbCrLf_str & "stream" & vbCrLf_str
    ''' <summary>
    ''' The cm matrix scales the unit-square image to WW by HH, so the image fills the whole
    ''' MediaBox.
    ''' </summary>
    Private ReadOnly pdf_5th_obj_ShowSize As String = "q WW 0 0 HH 0 0 cm /Im0 Do Q"
    Private ReadOnly pdf_5th_obj_End() As Byte = System.Text.Encoding.ASCII.GetBytes(vbCrLf_str & "endstream" & vbCrLf_str & "endobj" & vbCrLf_str)

    Private ReadOnly pdf_xref_Start() As Byte = System.Text.Encoding.ASCII.GetBytes("xref" & vbCrLf_str)
    ''' <summary>
    ''' MM is the entry count, which is the number of recorded offsets plus one for the free entry
    ''' 0.
    ''' </summary>
    Private ReadOnly pdf_xref_objCount As String = "0 MM" & vbCrLf_str ' SubSectionごとに付与
    Private ReadOnly pdf_xref_ZERO() As Byte = System.Text.Encoding.ASCII.GetBytes("0000000000 65535 f" & vbCrLf_str)
    ''' <summary>
    ''' Each xref entry must be exactly 20 bytes, made of a 10-digit offset, a space, a 5-digit
    ''' generation, a space, "n" and CRLF.
    ''' </summary>
    Private ReadOnly pdf_xref_objStartPos As String = "QQQQQQQQQQ 00000 n" & vbCrLf_str
    Private ReadOnly pdf_trailer As String = "trailer" & vbCrLf_str & "<<" & vbCrLf_str & "/Size MM" & vbCrLf_str & "/Root 1 0 R" & vbCrLf_str & ">>" & vbCrLf_str
    ''' <summary>
    ''' TTT receives the byte offset at which the "xref" keyword starts.
    ''' </summary>
    Private ReadOnly pdf_startxref_EOF As String = "startxref" & vbCrLf_str & "TTT" & vbCrLf_str & "%%EOF" & vbCrLf_str

    ''' <summary>
    ''' Holds the pending output as boxed bytes. It is flushed to fs and cleared after the fixed
    ''' head, after each page, and at the end.
    ''' </summary>
    Public ary_pdf_file As New ArrayList
    ''' <summary>
    ''' Holds the file offset (Long) of each object in object-number order, so index 0 is object 1.
    ''' It is read only when the xref table is built.
    ''' </summary>
    Public ary_pdf_byte_head As New ArrayList

    ''' <summary>
    ''' A Thread instance can be started only once, so each new run needs a fresh instance assigned
    ''' to this field.
    ''' </summary>
    Public t_Convert_Image_to_PDF As New System.Threading.Thread(AddressOf Convert_Image_to_PDF)

    Public fs As System.IO.FileStream = Nothing

    Public Convert_Image_FilePath_List As New ArrayList
    Public Output_pdf_Path As String
    Public Convert_Image_List As New ArrayList
    ''' <summary>
    ''' Set to -99 when there is nothing to convert or the run was cancelled, to -1 on a write
    ''' failure or a closed form, and to the image count on success.
    ''' </summary>
    Public Convert_Image_to_PDF_ret As Integer = 0
    Public Convert_Image_to_PDF_State_str As String = "Now Loading..."

    Public PDF_Output_Version_Flg As Byte = 2 '1.5
    Public PDF_Input_Flg As Byte = 0

    Public Single_Move_Flg As Boolean = False

    ''' <summary>
    ''' Runs as the worker thread. It loads every existing file whose extension is jpg, jpeg, png,
    ''' gif or bmp, then hands the loaded images to Create_PDF_File_Sub.
    ''' </summary>
    Public Sub Convert_Image_to_PDF()

        If Convert_Image_FilePath_List.Count <= 0 Then
            Convert_Image_to_PDF_ret = -99
            Exit Sub
        End If

        If Output_Image_Make_Cancel_Flg = True Then
            Convert_Image_to_PDF_ret = -99
            Exit Sub
        End If


        For Each Org_file_path_str As String In Convert_Image_FilePath_List.ToArray

            'Imageクラスの読み込みが出来る拡張子

            Try

                If System.IO.File.Exists(Org_file_path_str) = True Then

                    ' The extension check is case-insensitive. Other extensions are skipped
                    ' silently, and so are files that Image.FromFile cannot read, because the
                    ' empty Catch swallows the error.
                    Select Case System.IO.Path.GetExtension(Org_file_path_str).ToLower
                        Case ".jpg", ".jpeg", ".png", ".gif", ".bmp"
                            Dim img As Image = Image.FromFile(Org_file_path_str)
                            Convert_Image_List.Add(img)
                    End Select

                End If

            Catch ex As Exception

            End Try

            Convert_Image_to_PDF_State_str = "Loading Image..." & vbCrLf_str & System.IO.Path.GetFileName(Org_file_path_str)

            ' When the form has been closed, the run is abandoned here and the lists are replaced
            ' with empty ones, so a later run starts from nothing.
            If frmPDFConvert一覧.IsDisposed = True Then
                Convert_Image_to_PDF_ret = -1
                Call PDF_Files_Dispose_Sub()
                Convert_Image_List.Clear()
                Convert_Image_List = New ArrayList
                Convert_Image_FilePath_List.Clear()
                Convert_Image_FilePath_List = New ArrayList

                Exit Sub
            End If

            Application.DoEvents()
        Next

        ' This call is reached even when no file could be loaded. In that case Create_PDF_File_Sub
        ' sets -99 and only cleans up.
        Call Create_PDF_File_Sub()

    End Sub

    ''' <summary>
    ''' Writes the PDF in three flushes: the head, one block per image, and the xref table with the
    ''' trailer. Every exit goes through ExitLabel, so cleanup always runs.
    ''' </summary>
    Public Sub Create_PDF_File_Sub()

        Try
            If Convert_Image_List.Count <= 0 Then
                Convert_Image_to_PDF_ret = -99
                GoTo ExitLabel
            End If

            If Output_Image_Make_Cancel_Flg = True Then
                Convert_Image_to_PDF_ret = -99
                GoTo ExitLabel
            End If
        Catch ex As Exception
            Convert_Image_to_PDF_ret = -99
            GoTo ExitLabel
        End Try

        ' These are recreated here because PDF_Files_Dispose_Sub sets both fields to Nothing at
        ' the end of each run.
        ary_pdf_file = New ArrayList
        ary_pdf_byte_head = New ArrayList

        fs = Nothing

        Application.DoEvents()

        Try

            ' When Output_Overwrite_Check returns True, the sub jumps to cleanup and no file is
            ' created.
            If Single_Move_Flg = True Then
                If Output_Overwrite_Check(Output_pdf_Path, True) = True Then '一旦、renew_flgをTrue

                    GoTo ExitLabel
                End If
            End If

            fs = New System.IO.FileStream(Output_pdf_Path, IO.FileMode.Create, IO.FileAccess.Write)

        Catch ex As Exception
            MessageBox.Show("ファイルの作成に失敗しました。" & vbCrLf_str & _
                            "上書きできないファイルか、" & vbCrLf_str & _
                            "書き込みできない場所への、" & vbCrLf_str & _
                            "出力指定である可能性が考えられます。", "ファイル作成エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Convert_Image_to_PDF_ret = -1
            GoTo ExitLabel

        End Try

        Dim Write_Bytes() As Byte = Nothing

        ' Out-of-range flags fall back to 2. The header digit is flag + 3, so flag 2 gives
        ' "%PDF-1.5" and flags 0 to 4 give 1.3 to 1.7.
        If PDF_Output_Version_Flg < 0 OrElse PDF_Output_Version_Flg > 4 Then
            PDF_Output_Version_Flg = 2
        End If
        'PDF_Output_Version_Flg
        ary_pdf_file.AddRange(System.Text.Encoding.ASCII.GetBytes(pdf_header_start.Replace("VER", (PDF_Output_Version_Flg + 3).ToString)))

        ' Nothing has been written to fs yet, so the buffer count after the header is object 1's
        ' absolute offset.
        ary_pdf_byte_head.Add(CLng(ary_pdf_file.Count))

        ary_pdf_file.AddRange(pdf_1st_obj)

        ary_pdf_byte_head.Add(CLng(ary_pdf_file.Count))

        ary_pdf_file.AddRange(pdf_2nd_obj_Kids)

        Dim tmp_str As String

        ' Page objects are numbered 3, 6, 9 and so on. With two images, /Kids is "[ 3 0 R 6 0 R ]"
        ' and /Count is 2.
        For i As Integer = 3 To Convert_Image_List.Count * 3 Step 3
            tmp_str = pdf_indicate_obj.Replace("NO", i.ToString)
            Write_Bytes = System.Text.Encoding.ASCII.GetBytes(tmp_str)
            ary_pdf_file.AddRange(Write_Bytes)
            Write_Bytes = Nothing

            If frmPDFConvert一覧.IsDisposed = True Then
                Convert_Image_to_PDF_ret = -1
                GoTo ExitLabel
            End If

        Next

        ary_pdf_file.AddRange(pdf_2nd_obj_Count)

        Write_Bytes = System.Text.Encoding.ASCII.GetBytes(Convert_Image_List.Count.ToString)
        ary_pdf_file.AddRange(Write_Bytes)

        ary_pdf_file.AddRange(pdf_2nd_obj_End)

        Write_Bytes = Nothing

        Try
            ' The first flush writes the header, the catalog and the page tree. After it,
            ' fs.Length is the base for every later offset.
            fs.Write(CType(ary_pdf_file.ToArray(GetType(Byte)), Byte()), 0, ary_pdf_file.Count)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "上書きError", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Convert_Image_to_PDF_ret = -1
            GoTo ExitLabel
        End Try

        ary_pdf_file.Clear()

        Dim Page_count As Integer

        Dim Image_byte() As Byte

        Dim img_this As Image

        Dim Convert_ver As Byte

        For i_index As Integer = 0 To Convert_Image_List.Count - 1

            img_this = DirectCast(Convert_Image_List(i_index), Image)

            Convert_Image_to_PDF_State_str = "Converting Image to PDF..." & vbCrLf_str & (i_index + 1).ToString & " / " & Convert_Image_List.Count.ToString

            ' Convert_ver counts retry stages: 0 is the first attempt, 1 is after a Bitmap copy,
            ' and 2 is after a placeholder image was substituted.
            Convert_ver = 0

            Do

                Image_byte = Nothing


                Try

                    ' An RGB JPEG source needs no re-encoding. ImageConverter returns its bytes without
                    ' applying Jpg_Quality_Flg.
                    If img_this.RawFormat.Equals(Imaging.ImageFormat.Jpeg) = True AndAlso _
                       img_this.PixelFormat = Imaging.PixelFormat.Format24bppRgb AndAlso _
                       (img_this.Flags And (CInt(ImageFlags.ColorSpaceGray) Or CInt(ImageFlags.ColorSpaceCmyk) Or CInt(ImageFlags.ColorSpaceYcck))) = 0 Then
                        ' Only a 24bpp RGB JPEG without gray, CMYK or YCCK flags is passed through
                        ' unchanged, so its bytes agree with the /ColorSpace /DeviceRGB declared
                        ' for the XObject.
                        Dim bc As ImageConverter = New ImageConverter()
                        Image_byte = CType(bc.ConvertTo(img_this, GetType(Byte())), Byte())
                        Exit Do

                    Else

                        ' Every other image is re-encoded to JPEG in memory, so that its bytes
                        ' match the DCTDecode filter.
                        Using str_tmp As New System.IO.MemoryStream

                            Dim ep As New EncoderParameters(1)
                            ' A quality outside 1 to 100 is reset to 85, and the shared value
                            ' keeps that setting for later images.
                            If Jpg_Quality_Flg <= 0 OrElse Jpg_Quality_Flg > 100 Then
                                Jpg_Quality_Flg = 85
                            End If

                            Dim eps As New EncoderParameter(System.Drawing.Imaging.Encoder.Quality, CType(Jpg_Quality_Flg, Long))

                            '①JPEGエンコード用オブジェクトを作成する
                            ep.Param(0) = eps
                            '④JPEGイメージ(jpegImage)を書き込む

                            Dim ci_one As System.Drawing.Imaging.ImageCodecInfo = Get_Jpg_EncoderInfo()

                            ' When no JPEG codec info is returned, the image is saved with the
                            ' default JPEG encoder settings and the quality parameter is not used.
                            If ci_one IsNot Nothing Then
                                img_this.Save(str_tmp, ci_one, ep)
                            Else
                                img_this.Save(str_tmp, Imaging.ImageFormat.Jpeg)
                            End If

                            Image_byte = str_tmp.ToArray
                            str_tmp.Close()

                            If ep IsNot Nothing Then
                                ep.Dispose()
                            End If

                        End Using

                        Exit Do

                    End If

                Catch ex As Exception

                    ' The first failure retries with a plain Bitmap copy of the image. If even the
                    ' copy fails, the code goes straight to the placeholder stage.
                    If Convert_ver = 0 Then
                        Convert_ver = 1
                        Try
                            img_this = New Bitmap(img_this) '通常のレンダリングする。
                        Catch ex3 As Exception
                            GoTo JumpLabel

                        End Try

                        Application.DoEvents()

                        'ダメだったのが解消するか？
                    ElseIf Convert_ver = 1 Then
' Second stage: the image is replaced by a resource image, or, if that fails, by a drawn 261×202
' placeholder. Then encoding is tried again.
JumpLabel:
                        Try
                            img_this = My.Resources.読み込めなかったファイル標識

                        Catch ex2 As Exception
                            Try
                                Using bm_one As New Bitmap(261, 202)
                                    Using gr_one As Graphics = System.Drawing.Graphics.FromImage(bm_one)
                                        gr_one.FillRectangle(Brushes.White, 0, 0, 261, 202)
                                        gr_one.DrawRectangle(Pens.Red, 50, 20, 150, 150)
                                        gr_one.DrawLine(Pens.Red, 50, 20, 200, 170)
                                        gr_one.DrawString("読込失敗", New Font(frmPDFConvert一覧.Font.Name, 15, FontStyle.Bold), Brushes.Black, 85, 180)
                                        gr_one.Dispose()

                                        ' A clone is taken because bm_one is disposed when its
                                        ' Using block ends.
                                        img_this = CType(bm_one.Clone, Image)
                                    End Using

                                    bm_one.Dispose()

                                End Using
                            Catch ex5 As Exception
                                GoTo ExitJumpLabel
                            End Try

                        End Try

                        ' If the placeholder also fails to encode, the Else branch below skips
                        ' this page by jumping to ExitJumpLabel.
                        Convert_ver = 2

                        Application.DoEvents()
                        'ダメだったのが解消するか？

                    Else
                        GoTo ExitJumpLabel

                    End If

                    ' This retries the encoding with the replaced img_this.
                    Continue Do


                End Try

                Exit Do

            Loop


            ' The objects for image i_index are numbered 3(i+1), 3(i+1)+1 and 3(i+1)+2. For the
            ' second image (i_index 1) they are 6, 7 and 8.
            Page_count = (i_index + 1) * 3


            ' The buffer was cleared after the last flush, so fs.Length alone is the page object's
            ' offset.
            ary_pdf_byte_head.Add(CLng(fs.Length))

            tmp_str = pdf_obj_Name.Replace("CC", Page_count.ToString)
            ary_pdf_file.AddRange(System.Text.Encoding.ASCII.GetBytes(tmp_str))

            ary_pdf_file.AddRange(pdf_3rd_obj_Start)
            tmp_str = pdf_3rd_obj_MediaBoxSize
            ' Pixels are scaled by 0.75. For example, an 800×600 image gives a MediaBox of "0 0
            ' 600 450".
            tmp_str = tmp_str.Replace("WW", CSng(img_this.Width * 0.75).ToString(System.Globalization.CultureInfo.InvariantCulture))
            tmp_str = tmp_str.Replace("HH", CSng(img_this.Height * 0.75).ToString(System.Globalization.CultureInfo.InvariantCulture))
            ary_pdf_file.AddRange(System.Text.Encoding.ASCII.GetBytes(tmp_str))

            ary_pdf_file.AddRange(pdf_3rd_obj_Resources)
            tmp_str = pdf_3rd_obj_XObject
            tmp_str = tmp_str.Replace("XX", (Page_count + 1).ToString)
            ary_pdf_file.AddRange(System.Text.Encoding.ASCII.GetBytes(tmp_str))
            ary_pdf_file.AddRange(pdf_3rd_obj_Contents)
            tmp_str = pdf_indicate_obj.TrimEnd
            tmp_str = tmp_str.Replace("NO", (Page_count + 2).ToString)
            ary_pdf_file.AddRange(System.Text.Encoding.ASCII.GetBytes(tmp_str))
            ary_pdf_file.AddRange(pdf_3rd_obj_End)

            ' Later objects in the same block sit at fs.Length plus the bytes already buffered
            ' ahead of them.
            ary_pdf_byte_head.Add(CLng(fs.Length + ary_pdf_file.Count))

            tmp_str = pdf_obj_Name.Replace("CC", (Page_count + 1).ToString)
            ary_pdf_file.AddRange(System.Text.Encoding.ASCII.GetBytes(tmp_str))

            ary_pdf_file.AddRange(pdf_4th_obj_Start)
            tmp_str = pdf_4th_obj_ImageSize
            tmp_str = tmp_str.Replace("AA", img_this.Width.ToString)
            tmp_str = tmp_str.Replace("BB", img_this.Height.ToString)
            ary_pdf_file.AddRange(System.Text.Encoding.ASCII.GetBytes(tmp_str))
            ary_pdf_file.AddRange(pdf_4th_obj_Filter)

            tmp_str = pdf_4th_obj_Length
            ' The length is taken before Image_byte is appended to the buffer and cleared.
            tmp_str = tmp_str.Replace("LLLLL", Image_byte.Length.ToString)
            ary_pdf_file.AddRange(System.Text.Encoding.ASCII.GetBytes(tmp_str))

            ary_pdf_file.AddRange(Image_byte)
            Image_byte = Nothing
            ary_pdf_file.AddRange(pdf_4th_obj_End)

            ary_pdf_byte_head.Add(CLng(fs.Length + ary_pdf_file.Count))

            tmp_str = pdf_obj_Name.Replace("CC", (Page_count + 2).ToString)
            ary_pdf_file.AddRange(System.Text.Encoding.ASCII.GetBytes(tmp_str))

            '<<長さ>>
            tmp_str = pdf_5th_obj_ShowSize
            tmp_str = tmp_str.Replace("WW", CSng(img_this.Width * 0.75).ToString(System.Globalization.CultureInfo.InvariantCulture))
            tmp_str = tmp_str.Replace("HH", CSng(img_this.Height * 0.75).ToString(System.Globalization.CultureInfo.InvariantCulture))

            Write_Bytes = System.Text.Encoding.ASCII.GetBytes(tmp_str)

            ' The length is the ASCII byte count of the operator string, which has one byte per
            ' character.
            ary_pdf_file.AddRange(System.Text.Encoding.ASCII.GetBytes(pdf_5th_obj_Length.Replace("LLLLL", CStr(Write_Bytes.Length))))

            ary_pdf_file.AddRange(Write_Bytes)

            Write_Bytes = Nothing

            ary_pdf_file.AddRange(pdf_5th_obj_End)

            Try
                ' Flushing per page keeps only one page's bytes in the buffer at any time.
                fs.Write(CType(ary_pdf_file.ToArray(GetType(Byte)), Byte()), 0, ary_pdf_file.Count)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "上書きError", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Convert_Image_to_PDF_ret = -1
                GoTo ExitLabel
            End Try

' This label is also reached when a page is skipped, so the buffer is cleared and the image is
' disposed in either case.
ExitJumpLabel:

            ary_pdf_file.Clear()

            'ImageもDispose
            img_this.Dispose()

            If frmPDFConvert一覧.IsDisposed = True Then
                Convert_Image_to_PDF_ret = -1
                GoTo ExitLabel
            End If

            Application.DoEvents()

        Next

        Dim xref_byte_shift As Long = 0

        ' Everything before the table has already been flushed, so the file length is the offset
        ' written after startxref.
        xref_byte_shift = fs.Length


        'xrefテーブル作成

        ary_pdf_file.AddRange(pdf_xref_Start)

        ' With two images there are 8 recorded offsets, so the subsection header is "0 9" and the
        ' trailer /Size is also 9.
        ary_pdf_file.AddRange(System.Text.Encoding.ASCII.GetBytes(pdf_xref_objCount.Replace("MM", (ary_pdf_byte_head.Count + 1).ToString)))

        ary_pdf_file.AddRange(pdf_xref_ZERO)

        ' Offsets are written in list order, which is also object-number order, so the entry on
        ' each xref line matches its object.
        For i As Integer = 0 To ary_pdf_byte_head.Count - 1

            tmp_str = pdf_xref_objStartPos
            tmp_str = tmp_str.Replace("QQQQQQQQQQ", CLng(ary_pdf_byte_head(i)).ToString("0000000000"))

            ary_pdf_file.AddRange(System.Text.Encoding.ASCII.GetBytes(tmp_str))

        Next

        ary_pdf_file.AddRange(System.Text.Encoding.ASCII.GetBytes(pdf_trailer.Replace("MM", (ary_pdf_byte_head.Count + 1).ToString)))

        ary_pdf_file.AddRange(System.Text.Encoding.ASCII.GetBytes(pdf_startxref_EOF.Replace("TTT", xref_byte_shift.ToString)))

        Try
            fs.Write(CType(ary_pdf_file.ToArray(GetType(Byte)), Byte()), 0, ary_pdf_file.Count)

            ' On success the result is the number of images, including any pages replaced by a
            ' placeholder.
            Convert_Image_to_PDF_ret = Convert_Image_List.Count

        Catch ex As Exception
            MessageBox.Show(ex.Message, "上書きError", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Convert_Image_to_PDF_ret = -1
            GoTo ExitLabel

        End Try

ExitLabel:

        '初めに作った、List()とCollection()をDisposeしておく

        PDF_Files_Dispose_Sub()

    End Sub

    ''' <summary>
    ''' Releases everything one run holds and resets the shared lists to new empty ArrayLists. Both
    ''' the normal path and the abort path call it.
    ''' </summary>
    Public Sub PDF_Files_Dispose_Sub()

        If fs IsNot Nothing Then
            fs.Close()
        End If
        fs = Nothing

        If ary_pdf_file IsNot Nothing Then
            ary_pdf_file.Clear()
        End If

        ' Leaving these fields as Nothing means Create_PDF_File_Sub must create them again before
        ' any use.
        ary_pdf_file = Nothing

        If ary_pdf_byte_head IsNot Nothing Then
            ary_pdf_byte_head.Clear()
        End If

        ary_pdf_byte_head = Nothing

        Dim dispose_obj As Object

        If Convert_Image_List IsNot Nothing Then
            For Each dispose_obj In Convert_Image_List
                If dispose_obj IsNot Nothing Then
                    ' Images loaded with Image.FromFile keep their files open until they are
                    ' disposed, so disposing them here lets the deletion below succeed.
                    dispose_obj.Dispose()
                End If
                dispose_obj = Nothing
            Next
        End If

        ' When Single_Move_Flg is False, the source image files are deleted after conversion.
        If Single_Move_Flg = False Then
            Call Temp_Image_Delete_For_PDF()
        End If

        Convert_Image_List.Clear()
        Convert_Image_List = New ArrayList

        Convert_Image_FilePath_List.Clear()
        Convert_Image_FilePath_List = New ArrayList

    End Sub


    ''' <summary>
    ''' Cleans up first so the output stream is closed, then offers to delete the partly written
    ''' PDF. A failed deletion is reported without stopping.
    ''' </summary>
    Public Sub PDF_File_Making_Abort_Sub()

        Call PDF_Files_Dispose_Sub()

        Application.DoEvents()

        If System.IO.File.Exists(Output_pdf_Path) = True Then
            If MessageBox.Show("処理が中止されました。" & vbCrLf_str & _
                               "処理が中止されたファイル" & vbCrLf_str & _
                               Output_pdf_Path & "を、削除しますか？", "処理中止", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = _
                               Windows.Forms.DialogResult.Yes Then
                Try
                    System.IO.File.Delete(Output_pdf_Path)

                Catch ex2 As Exception
                    MessageBox.Show(Output_pdf_Path & "は、削除できませんでした。", "削除に失敗", MessageBoxButtons.OK, MessageBoxIcon.Error)

                End Try
            End If

        End If

    End Sub


    Public Sub Temp_Image_Delete_For_PDF()

        If Convert_Image_FilePath_List Is Nothing Then
            Exit Sub
        End If
        If Convert_Image_FilePath_List.Count <= 0 Then
            Exit Sub
        End If

        Dim str_This As String

        ' The loop runs over an array copy, and each failing delete is ignored so the remaining
        ' files are still tried.
        For Each str_This In Convert_Image_FilePath_List.ToArray

            Try

                If str_This <> "" AndAlso System.IO.File.Exists(str_This) = True Then
                    System.IO.File.Delete(str_This)

                End If

            Catch ex As Exception

            End Try

        Next

    End Sub

    ''' <summary>
    ''' When Output_Path does not exist, it is replaced by desktop_path for this call and for later
    ''' ones. The file name is then joined to that folder.
    ''' </summary>
    Public Function FilePath_Combine(ByVal FileName As String) As String
        If System.IO.Directory.Exists(Output_Path) = False Then
            Output_Path = desktop_path
        End If
        Return System.IO.Path.Combine(Output_Path, FileName)

    End Function

End Module
