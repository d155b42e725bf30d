' Wraps native libwebp calls to encode Bitmaps into WebP files and to decode WebP bytes into
' Bitmaps, and also holds a helper that shrinks a form to fit the screen. Both conversions do
' nothing unless Webp_dll_x64_flg is True, which this module never sets; Webp_dll_Check only
' reports whether a call into the library succeeds. Decoding pins the managed byte buffer, asks
' libwebp for the image size, decodes into unmanaged memory sized from the GDI+ stride and copies
' the result into a locked 24-bit bitmap. ResizeForm does not use the WebP code.
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

Module modWebP
    ''' <summary>
    ''' Returns the encoded byte count and sets output to a buffer allocated by libwebp, which must
    ''' be released with WebPFree.
    ''' </summary>
    <DllImport("libwebp.dll", EntryPoint:="WebPEncodeBGRA", CallingConvention:=CallingConvention.Cdecl)>
    Private Function WebPEncodeBGRA(ByVal rgba As IntPtr, ByVal width As Integer, ByVal height As Integer, ByVal stride As Integer, ByVal quality_factor As Single, <Out()> ByRef output As IntPtr) As Integer
    End Function

    <DllImport("libwebp.dll", EntryPoint:="WebPFree", CallingConvention:=CallingConvention.Cdecl)>
    Private Function WebPFree(ByVal p As IntPtr) As Integer
    End Function

    ''' <summary>
    ''' Writes three bytes per pixel in B, G, R order, which matches the memory layout of
    ''' Format24bppRgb. It returns a null pointer on failure.
    ''' </summary>
    <DllImport("libwebp.dll", EntryPoint:="WebPDecodeBGRInto", CallingConvention:=CallingConvention.Cdecl)>
    Private Function WebPDecodeBGRInto(ByVal rgba As IntPtr, ByVal dataSize As Integer, ByVal outputBuffer As IntPtr, ByVal outputBufferSize As Integer, ByVal Stride As Integer) As IntPtr
    End Function

    <DllImport("libwebp.dll", EntryPoint:="WebPGetInfo", CallingConvention:=CallingConvention.Cdecl)>
    Private Function WebPGetInfo(ByVal rgba As IntPtr, ByVal dataSize As Integer, ByRef width As Integer, ByRef height As Integer) As Integer
    End Function

    Public Webp_dll_x64_flg As Boolean = False

    ''' <summary>
    ''' True when libwebp can be called.
    ''' </summary>
    Public Function Webp_dll_Check() As Boolean
        Try
            Dim width As Integer, height As Integer
            ' The call passes a null pointer just to see if the DLL and entry point resolve; its
            ' result is ignored, and load errors land in the Catch.
            WebPGetInfo(IntPtr.Zero, 0, width, height)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Sub Webp_Convert_Encode(ByRef source As Bitmap, ByVal Output_FileName As String)
        If Webp_dll_x64_flg = False Then Exit Sub

        ' Format32bppArgb stores each pixel as B, G, R, A in memory, the order WebPEncodeBGRA
        ' reads, and the stride lets libwebp skip row padding.
        Dim bitmapData As System.Drawing.Imaging.BitmapData = source.LockBits(New Rectangle(0, 0, source.Width, source.Height), ImageLockMode.ReadOnly, PixelFormat.Format32bppArgb)

        Application.DoEvents()

        Dim output As IntPtr
        ' The quality factor is 80 on libwebp's 0 to 100 scale.
        Dim outputByteCount As Integer = WebPEncodeBGRA(bitmapData.Scan0, source.Width, source.Height, bitmapData.Stride, 80, output)
        ' Unlocked right away because the result lives in libwebp's own buffer, not in the bitmap.
        source.UnlockBits(bitmapData)
        Dim outputMemory(outputByteCount - 1) As Byte
        Marshal.Copy(output, outputMemory, 0, outputByteCount)
        System.IO.File.WriteAllBytes(Output_FileName, outputMemory)
        WebPFree(output)
    End Sub

    ''' <summary>
    ''' A file name takes precedence over the stream. Returns Nothing if the library is unavailable,
    ''' the file is missing, the header is rejected or decoding fails.
    ''' </summary>
    Public Function Webp_Convert_Decode(ByVal Input_FileName As String, ByVal st As System.IO.Stream) As Bitmap
        Dim buffer() As Byte = Nothing
        If Webp_dll_x64_flg = False Then Return Nothing
        ' A file name takes precedence; if that file is missing, the stream is ignored and Nothing
        ' is returned.
        If Input_FileName IsNot Nothing Then
            If System.IO.File.Exists(Input_FileName) Then
                buffer = IO.File.ReadAllBytes(Input_FileName)
            End If
        ElseIf st IsNot Nothing Then
            ' The whole stream is copied into memory because libwebp needs contiguous bytes; this
            ' also works for non-seekable zip or network streams.
            Using memory_stream = New IO.MemoryStream
                st.CopyTo(memory_stream)
                buffer = memory_stream.ToArray
            End Using
        End If

        If buffer IsNot Nothing Then
            ' Pinned so the garbage collector cannot move the array while native code reads
            ' through Ptr; every path below frees the handle.
            Dim GCH As GCHandle = GCHandle.Alloc(buffer, GCHandleType.Pinned)
            Dim Ptr As IntPtr = GCH.AddrOfPinnedObject
            Dim size As UInteger = buffer.Length
            Dim width As Integer
            Dim height As Integer
            Dim version = WebPGetInfo(Ptr, size, width, height)
            ' WebPGetInfo also fills width and height, which size the bitmap.
            If version = 1 Then
                Dim bmp_ret As System.Drawing.Bitmap
                bmp_ret = New System.Drawing.Bitmap(width, height, Imaging.PixelFormat.Format24bppRgb)
                Dim bitmapData As System.Drawing.Imaging.BitmapData = bmp_ret.LockBits(New Rectangle(0, 0, bmp_ret.Width, bmp_ret.Height), ImageLockMode.WriteOnly, bmp_ret.PixelFormat)
                ' Rows are padded to 4 bytes, so a width of 101 gives a stride of 304 rather than
                ' 303, and the buffer is that times height.
                Dim outputSize As Integer = bitmapData.Stride * height
                Dim imageRGBA As IntPtr = System.Runtime.InteropServices.Marshal.AllocHGlobal(outputSize)
                If WebPDecodeBGRInto(Ptr, size, imageRGBA, outputSize, bitmapData.Stride) = IntPtr.Zero Then
                    bmp_ret.UnlockBits(bitmapData)
                    bmp_ret.Dispose()
                    GCH.Free()
                    Marshal.FreeHGlobal(imageRGBA)
                    Return Nothing
                End If
                Dim bmpValue(outputSize - 1) As Byte
                Marshal.Copy(imageRGBA, bmpValue, 0, outputSize)
                ' Decoded pixels go from native memory to a managed array and then into the locked
                ' bitmap.
                Marshal.Copy(bmpValue, 0, bitmapData.Scan0, outputSize)
                bmp_ret.UnlockBits(bitmapData)
                GCH.Free()
                Marshal.FreeHGlobal(imageRGBA)
                Return bmp_ret
            Else
                GCH.Free()
            End If
        End If
        Return Nothing
    End Function


    ''' <summary>
    ''' Exists only during ResizeForm, which creates and discards it.
    ''' </summary>
    Private originalControls As Dictionary(Of Control, (Size As Size, Location As Point, FontSize As Single))

    ''' <summary>
    ''' Only ever shrinks, never enlarges, the form to fit the primary screen's working area; only
    ''' the form's direct child controls are scaled.
    ''' </summary>
    Public Sub ResizeForm(frm As Form)
        Dim originalWidth As Integer = frm.Width
        Dim originalHeight As Integer = frm.Height

        originalControls = New Dictionary(Of Control, (Size As Size, Location As Point, FontSize As Single))

        originalControls.Clear()
        For Each ctrl As Control In frm.Controls
            originalControls(ctrl) = (ctrl.Size, ctrl.Location, ctrl.Font.Size)
        Next

        Dim now_Width As Integer = Screen.PrimaryScreen.WorkingArea.Width
        Dim now_Height As Integer = Screen.PrimaryScreen.WorkingArea.Height

        Dim scaleX As Single = now_Width / originalWidth
        Dim scaleY As Single = now_Height / originalHeight
        ' For example, a 1600x1000 form on a 1280x1024 area gives 0.8 and 1.024, so the factor is
        ' 0.8 and the form becomes 1280x800. The 1.0 cap prevents enlargement.
        Dim scaleFactor As Single = Math.Min(Math.Min(scaleX, scaleY), 1.0)

        If scaleFactor < 1 Then

            frm.Width = originalWidth * scaleFactor
            frm.Height = originalHeight * scaleFactor

            For Each ctrl As Control In frm.Controls
                Dim original = originalControls(ctrl)

                ctrl.Width = original.Size.Width * scaleFactor
                ctrl.Height = original.Size.Height * scaleFactor
                ctrl.Left = original.Location.X * scaleFactor
                ctrl.Top = original.Location.Y * scaleFactor

                ' Each control gets a new font at its original size times the factor, keeping
                ' family and style.
                ctrl.Font = New Font(ctrl.Font.FontFamily, original.FontSize * scaleFactor, ctrl.Font.Style)
            Next
        End If

        originalControls.Clear()
        originalControls = Nothing
    End Sub

End Module
