Imports System.Runtime.InteropServices
Imports System.Drawing.Imaging
Imports System.IO

Module modBitmap直接作成

    ' Bitmap ファイルを直接作成する
    ' 処理は、mod出力画像作成.vb を参照
    ' 【参照】　Iconを作成する処理は、◇フォルダ内からファイル名を取得するソフトフォルダ内の_01_12.vb を参照

    ' Bitmap Header は、
    ' 42 4D ( 2byte) , Bitmapファイルのバイト数 ( 4byte ),  0 0 0 0  (4byte ) , 0 0 0 0 ( 4byte) ,, 
    '　36 00 00 00　( 4byte )                  -- 固定 
    '　28 00 00 00　( 4byte )                  -- 固定 

    Private ReadOnly bmp_header_start() As Byte = _
        {Convert.ToByte("42", 16), Convert.ToByte("4D", 16)}
    Private ReadOnly bmp_1st_obj() As Byte = _
        {&H0, &H0, &H0, &H0}
    Private ReadOnly bmp_2nd_obj() As Byte = _
        {Convert.ToByte("36", 16), &H0, &H0, &H0}
    Private ReadOnly bmp_3rd_obj() As Byte = _
        {Convert.ToByte("28", 16), &H0, &H0, &H0}
    Private ReadOnly bmp_4th_obj() As Byte = _
        {&H1, &H0, Convert.ToByte("18", 16), &H0}


    '  Bitmap ファイルを直接作成する =====================================================================================
    '      引数
    '       　in  bm          ...   元画像
    ' 　    　　in  Output_bmp_Path     ...   出力する Bitmap 画像ファイル名 ( フルパス )
    Public Function Direct_Bitmap_File_Create(ByRef bm As Bitmap, ByVal Output_bmp_Path As String) As Integer
        ' 戻り値 [ 1 = 正常終了 , -1 , -99 = 異常終了 ]

        Dim Rtn_Code As Integer = 0

        ' Returns 1 on success, -1 when the file cannot be opened or written, and -99 on any other
        ' exception. bm is always disposed and the caller's variable set to Nothing, even on
        ' failure.
        Try
            ' -----------------------------------------------------------------------------------------------------------------
            ' [ Bitmap ファイルを作成する ]

            ' 処理の方法は、Bitmap -> Byte に変換しやすいフォーマットにして、処理をする
            ' 該当のフォーマットは、24 または 32 だと思います

            ' 変換するための入れ物を作成する
            Dim img_stride As Integer = 3

            ' 変換対象の Bitmap のピクセルフォーマットを取得して、変換する Format を設定する。
            If bm.PixelFormat.Equals(Imaging.PixelFormat.Format24bppRgb) Then
                ' 何もしない
                img_stride = 3
            ElseIf bm.PixelFormat.Equals(Imaging.PixelFormat.Format32bppArgb) OrElse bm.PixelFormat.Equals(Imaging.PixelFormat.Format32bppRgb) Then
                ' GDI+ keeps pixels as B, G, R (and A) in memory, the order BMP stores them, so
                ' bytes are copied without reordering.
                img_stride = 4
            Else
                ' 関係ない Format だった場合は、一度 24bits の Bitmap に変換する。

                Using bm2 As New Bitmap(bm)

                    If bm IsNot Nothing Then bm.Dispose() : bm = Nothing

                    bm = bm2.Clone(New Rectangle(0, 0, bm2.Width, bm2.Height), Imaging.PixelFormat.Format24bppRgb)

                    bm2.Dispose()
                End Using


            End If

            Dim bmpDst As BitmapData = _
            bm.LockBits(New Rectangle(0, 0, bm.Width, bm.Height), _
                        Imaging.ImageLockMode.ReadWrite, _
                        bm.PixelFormat)
            ' アドレスを取得する
            Dim ptr As IntPtr = bmpDst.Scan0


            ' Bitmap の イメージを格納する
            Dim image_bytes(bmpDst.Stride * bm.Height - 1) As Byte

            ' Bitmap のデータを配列に変換する
            Marshal.Copy(ptr, image_bytes, 0, image_bytes.Length)
            bm.UnlockBits(bmpDst)

            ' Each output row is padded to a multiple of 4 bytes. Example: width 5 gives 15 bytes,
            ' padded to 16; height 10 gives 160 pixel bytes and a 214-byte file.
            Dim rgb_sz As Integer = bm.Width * 3
            ' バイトごとに境界がある為 
            Dim pis_sz As Integer = (rgb_sz + ((4 - (rgb_sz Mod 4)) Mod 4)) * bm.Height
            ' バイナリデータのサイズ
            Dim bin_sz As Integer = pis_sz + 54

            Dim mem As ArrayList = New ArrayList()
            Dim tmp As ArrayList = New ArrayList()

            ' バイナリ書き込み, バイナリファイルの作成
            Dim bstr As FileStream = Nothing

            Try
                '出力ファイル名を指定する
                bstr = New FileStream(Output_bmp_Path, FileMode.Create, FileAccess.Write)
            Catch ex As Exception
                ' エラーのときは、異常終了する
                Rtn_Code = -1
                GoTo Bitmap_File_Create_END
            End Try


            ' 書き込み開始
            '   ヘッダ（ファイルの識別と大きさとか）
            mem.AddRange(bmp_header_start)
            ' On Windows these are 4 little-endian bytes, the order the BMP header uses.
            tmp.AddRange(BitConverter.GetBytes(bin_sz))

            If tmp.Count < 4 Then
                For wc As Integer = tmp.Count + 1 To 4
                    tmp.Add(CType(0, Byte))
                Next
            End If

            mem.AddRange(tmp)

            tmp.Clear()
            '   Future additions. can leave blank. 
            '   BMP Header   24bit version 
            mem.AddRange(bmp_1st_obj)

            ' 54 is where the pixel data starts: the 14-byte file header plus the 40-byte (0x28)
            ' info header.
            mem.AddRange(bmp_2nd_obj)

            '   Next part of the header, describes the pixels within the data 
            mem.AddRange(bmp_3rd_obj)

            ' data is always 24 bit true color 
            '   xsize  get the image X size
            tmp.AddRange(BitConverter.GetBytes(bm.Width))

            If tmp.Count < 4 Then
                For wc As Integer = tmp.Count + 1 To 4
                    tmp.Add(CType(0, Byte))
                Next
            End If

            mem.AddRange(tmp)
            tmp.Clear()

            '   ysize  get the image Y size
            tmp.AddRange(BitConverter.GetBytes(bm.Height))
            If tmp.Count < 4 Then
                For wc As Integer = tmp.Count + 1 To 4
                    tmp.Add(CType(0, Byte))
                Next
            End If


            mem.AddRange(tmp)
            tmp.Clear()

            ' One plane and 24 bits per pixel; the output is always 24-bit, whatever the source
            ' format.
            mem.AddRange(bmp_4th_obj)

            ' Compression 0 means the pixel data is stored uncompressed.
            mem.AddRange(bmp_1st_obj)

            '   Next part of the header, describes the used areas 
            '   int (4byte) are converted to a byte array, Add the data size 
            tmp.AddRange(BitConverter.GetBytes(pis_sz))
            If tmp.Count < 4 Then
                For wc As Integer = tmp.Count + 1 To 4
                    tmp.Add(CType(0, Byte))
                Next
            End If

            mem.AddRange(tmp)
            tmp.Clear()

            '   Future additions. can leave blank. 
            '   BMP Header extra bits, 4 empty 4 bytes 
            For wc As Integer = 1 To 4
                ' Resolution and palette fields stay zero, completing the 54-byte header.
                mem.AddRange(bmp_1st_obj)
            Next

            ' ヘッダーの書き込み

            Try
                bstr.Write(mem.ToArray(GetType(Byte)), 0, mem.Count)
            Catch ex As Exception
                ' エラーのときは、異常終了する
                Rtn_Code = -1
                GoTo Bitmap_File_Create_END
            End Try

            ' データはY軸逆向き
            ' pixel -> byte[] -> ms

            mem.Clear()

            ' With a positive height the first stored row is the bottom one, so rows are written
            ' from last to first.
            For y As Integer = bmpDst.Height - 1 To 0 Step -1

                For x As Integer = 0 To bmpDst.Width - 1
                    ' Rows are addressed by the locked stride, so any padding in the source rows
                    ' is skipped.
                    Dim ifx As Long = CType(y * bmpDst.Stride + x * img_stride, Long)

                    ' Only three bytes are taken; for 32-bit sources the fourth (alpha) byte is
                    ' dropped.
                    mem.Add(image_bytes(ifx))
                    mem.Add(image_bytes(ifx + 1))
                    mem.Add(image_bytes(ifx + 2))
                Next

                ' 1行を 4byte 境界にそろえる
                If (mem.Count Mod 4) <> 0 Then
                    ' mem holds only the current row, so this pads the row to the next multiple of
                    ' 4, matching pis_sz.
                    For wc As Integer = mem.Count To (((mem.Count \ 4) + 1) * 4) - 1
                        mem.Add(CType(0, Byte))
                    Next
                End If

                ' 1行分のデータを書き込む

                Try
                    bstr.Write(mem.ToArray(GetType(Byte)), 0, mem.Count)
                Catch ex As Exception
                    ' エラーのときは、異常終了する
                    Rtn_Code = -1
                    GoTo Bitmap_File_Create_END
                End Try

                '  書き込んだら、クリアする。
                mem.Clear()
            Next

            Rtn_Code = 1

Bitmap_File_Create_END:
            If bstr IsNot Nothing Then bstr.Close()
            bstr = Nothing

            'いちおう解放
            mem.Clear()
            mem = Nothing
            tmp.Clear()
            tmp = Nothing

            bmpDst = Nothing
            image_bytes = Nothing
            ptr = IntPtr.Zero

        Catch ex As Exception
            Rtn_Code = -99
        End Try

        ' Bitmap をいったん解放する
        If bm IsNot Nothing Then bm.Dispose() : bm = Nothing

        ' Lets pending window messages, such as a click on the cancel button, be handled.
        System.Windows.Forms.Application.DoEvents()

        Return Rtn_Code
    End Function
End Module
