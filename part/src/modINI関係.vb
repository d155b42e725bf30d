' Keeps the application's settings as module-wide fields and stores them in an INI file through
' the Win32 profile-string functions. INI_Save_Load is the single entry point. With True it writes
' every field through PutIni; with False it reads each one back through GetIni and converts the
' text to numbers, colors and fonts. When the file is missing, or any conversion fails, it
' restores built-in defaults and writes them out. Other code reads and changes these fields
' directly, so whatever they hold when a save is called is what reaches the file. Small helpers
' clamp a value to a control's range, turn digits full-width, and show a modal input form through
' shared fields.
Option Explicit On

Module modINI関係
    ''' <summary>
    ''' Writes one key under one section and returns False on failure. PutIni turns that failure
    ''' into a message box instead of an exception.
    ''' </summary>
    Public Declare Auto Function WritePrivateProfileString Lib "kernel32.dll" (ByVal lpAppName As String, ByVal _
              lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Boolean

    ''' <summary>
    ''' lpReturnedString is filled in place, because a ByVal String in a VB Declare is marshaled as
    ''' a writable buffer. That is why GetIni pre-sizes it and searches for the terminating NUL.
    ''' </summary>
    Declare Auto Function GetPrivateProfileString Lib "kernel32.dll" (ByVal lpAppName As String, ByVal _
              lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal _
              nSize As Integer, ByVal lpFileName As String) As Integer

    ''' <summary>
    ''' Serves as the fallback for Output_Path and Last_Input_Path when nothing else is stored.
    ''' </summary>
    Public ReadOnly desktop_path As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.DesktopDirectory)
    ''' <summary>
    ''' The settings file sits in the folder of the running assembly, not on the desktop, so each
    ''' copy of the executable has its own settings.
    ''' </summary>
    Public ReadOnly ini_FileName As String = IO.Path.Combine(System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location), "画像一覧の画像を作成するソフト.ini")
    '出力ソフト名
    Public Const ini_FileName2 As String = "画像一覧の画像を作成するソフト.ini"

    '出力サムネイル幅
    Public thumbnail_width As Integer = 240
    '出力サムネイル高さ
    Public thumbnail_height As Integer = 180
    '出力サムネイル枠太さ
    Public thumbnail_border As Integer = 3
    '出力サムネイル枠透過するか
    Public thumbnail_toka_Flg As Byte = 0
    '出力サムネイル情報表示するか
    Public thumbnail_Info_Flg As Byte = 1
    '出力サムネイル枠色
    Public thumbnail_border_color As System.Drawing.Color = Color.Black
    '出力サムネイル情報色
    Public thumbnail_Info_color As System.Drawing.Color = Color.DarkSlateGray
    '出力サムネイル情報フォント
    Public thumbnail_Info_font As New System.Drawing.Font("ＭＳ ゴシック", 12)
    '一覧枠の内側に情報表示するか
    Public waku_info_str_Flg As Byte = 0
    '文字列の内側描画位置
    Public str_Inner_Position As Byte = 0
    '保存出力フォルダ
    Public Output_Path As String = desktop_path
    '保存出力形式
    Public Output_Image_Format As Byte = 1
    '出力形式のデフォルト幅
    Public Output_width As Integer = 1200
    '出力形式のデフォルト高さ
    Public Output_height As Integer = 1800
    'JPGで保存する場合の品質値
    Public Jpg_Quality_Flg As Integer = 75
    '保存ファイル先頭名デフォルト
    Public SaveFileCName As String = "list_img"
    'ファイル画像のソート方法
    Public Output_Sort_Flg As Byte = 0
    '上書き保存するかどうか
    Public Output_Overwrite_Save_Flg As Byte = 0
    '出力する背景色
    Public Output_Background_Color As System.Drawing.Color = Color.White
    '縦長画像を90度回転するか
    Public Output_Tatenaga_Rotate_Flg As Byte = 0
    '画像選択時に90度回転するか
    Public Output_Image_90Rotate_Flg As Byte = 0
    'Exif情報を参照するか
    Public ExifOrientation_Flg As Byte = 1
    'メッセージボックス表示するか
    Public Msgbox_Show_Flg As Byte = 1
    '最後まで入力がない場合に白紙画像を表示するか
    Public BlankImage_Flg As Byte = 1
    '補間するか
    Public SmoothingMode_Flg As Byte = 0
    '最後に入力した画像のパス
    Public Last_Input_Path As String = desktop_path
    '文字フォントサイズの最大率
    Public Font_Height_Max_Rate As Byte = 10
    '連番画像一覧
    Public conver_List_Items As ArrayList = Nothing

    Public Title_Draw_Flg As Byte = 0
    Public Title_Draw_Text As String = "タイトル"
    Public Title_Draw_Page As Byte = 1
    Public Title_Draw_Font As New System.Drawing.Font("ＭＳ ゴシック", 12)
    Public Title_Draw_Color As System.Drawing.Color = Color.DarkSlateGray

    '--------------------------------- コラージュ用定数
    'コラージュ処理実行時の生成する画像サイズ
    Public collage_Moto_bmp_Size As Integer = 128
    'コラージュ処理実行時の１個のサイズ
    '画像１個をさらに縮小率を複数指定した場合でも自動的に個数を増加してくれます
    Public collage_Convert_Image_Size As Integer = 32
    'コラージュフォルダ処理の種類
    Public collage_Syori_Type1_Flg As Boolean = True

    '   入力ボックス表示関係（ファイルコピー　ダイアログ用）
    Public InputBox_Str As String = ""
    Public InputBox_text As String = ""
    Public InputBox_title As String = ""
    Public InputBox_default_str As String = ""

    'INI書込
    Public Sub PutIni(ByVal ApName As String, ByVal KeyName As String, ByVal Param As String, ByVal Filename As String)
        ' A failed write only shows the Win32 error text with the file path. Nothing is thrown, so
        ' INI_Save_Load goes on to the next key.
        If Not WritePrivateProfileString(ApName, KeyName, Param, Filename) Then
            MsgBox(Filename & vbCrLf & New System.ComponentModel.Win32Exception(System.Runtime.InteropServices.Marshal.GetLastWin32Error()).Message, MsgBoxStyle.Exclamation)
        End If
    End Sub

    'INI読込
    Public Function GetIni(ByVal ApName As String, ByVal KeyName As String, ByVal Defaults As String, ByVal Filename As String) As String
        Dim Result As String
        Try
            ' A 5120-character buffer of spaces receives the value. Longer stored values come back
            ' cut to fit the buffer.
            Result = "".PadRight(5120)
            ' The API's return count is ignored; the end of the value is found by its NUL
            ' terminator instead.
            GetPrivateProfileString(ApName, KeyName, Defaults, Result, Result.Length, Filename)
            ' The check is greater than zero, not zero or more. An empty stored value puts the NUL
            ' at index 0 and falls through to Defaults, and so does a buffer with no NUL at all.
            If Result.IndexOf(System.Convert.ToChar(0)) > 0 Then
                Return Result.Substring(0, Result.IndexOf(System.Convert.ToChar(0)))
            End If
        Catch ex As Exception

        End Try
        ' Any exception also ends here, so callers always get Defaults rather than an error.
        ' Callers pass numbers or Booleans as Defaults and they arrive as text, for example 240
        ' becomes "240".
        Return Defaults

    End Function

    ''' <summary>
    ''' Save_Flg True writes all settings; False loads them. The load defaults differ from some
    ''' field initializers: Font_Height_Max_Rate is 20 instead of 10, thumbnail_Info_color is
    ''' Orange, and Title_Draw_Font is size 24. After a load those values replace the initial ones.
    ''' </summary>
    Public Sub INI_Save_Load(ByVal Save_Flg As Boolean)
        ' Set for both branches, so a runtime error while saving also jumps to the defaults block.
        On Error GoTo Load_Error
        If Save_Flg = True Then
' Target of the GoTo at the end of the defaults block, which sends freshly reset values through
' the whole write sequence.
Save_Error:
            PutIni("ID", "Soft_Name", ini_FileName2, ini_FileName)
            PutIni("Data", "thumbnail_width", thumbnail_width.ToString, ini_FileName)
            PutIni("Data", "thumbnail_height", thumbnail_height.ToString, ini_FileName)
            PutIni("Data", "thumbnail_border", thumbnail_border.ToString, ini_FileName)
            PutIni("Data", "thumbnail_toka_Flg", thumbnail_toka_Flg.ToString, ini_FileName)
            PutIni("Data", "thumbnail_Info_Flg", thumbnail_Info_Flg.ToString, ini_FileName)
            ' Colors are stored as signed ARGB integers; opaque black is written as -16777216.
            PutIni("Data", "thumbnail_border_color", thumbnail_border_color.ToArgb.ToString, ini_FileName)
            PutIni("Data", "thumbnail_Info_color", thumbnail_Info_color.ToArgb.ToString, ini_FileName)
            PutIni("Data", "waku_info_str_Flg", waku_info_str_Flg.ToString, ini_FileName)
            PutIni("Data", "str_Inner_Position", str_Inner_Position.ToString, ini_FileName)
            PutIni("Data", "Output_Path", Output_Path, ini_FileName)
            PutIni("Data", "Output_Image_Format", Output_Image_Format.ToString, ini_FileName)
            PutIni("Data", "Output_width", Output_width.ToString, ini_FileName)
            PutIni("Data", "Output_height", Output_height.ToString, ini_FileName)
            PutIni("Data", "Jpg_Quality_Flg", Jpg_Quality_Flg.ToString, ini_FileName)
            PutIni("Data", "SaveFileCName", SaveFileCName, ini_FileName)
            PutIni("Data", "Output_Sort_Flg", Output_Sort_Flg.ToString, ini_FileName)
            PutIni("Data", "Output_Overwrite_Save_Flg", Output_Overwrite_Save_Flg.ToString, ini_FileName)
            PutIni("Data", "Output_Background_Color", Output_Background_Color.ToArgb.ToString, ini_FileName)
            PutIni("Data", "Output_Tatenaga_Rotate_Flg", Output_Tatenaga_Rotate_Flg.ToString, ini_FileName)
            PutIni("Data", "Output_Image_90Rotate_Flg", Output_Image_90Rotate_Flg.ToString, ini_FileName)
            PutIni("Data", "ExifOrientation_Flg", ExifOrientation_Flg.ToString, ini_FileName)
            PutIni("Data", "Msgbox_Show_Flg", Msgbox_Show_Flg.ToString, ini_FileName)
            PutIni("Data", "BlankImage_Flg", BlankImage_Flg.ToString, ini_FileName)
            PutIni("Data", "SmoothingMode_Flg", SmoothingMode_Flg.ToString, ini_FileName)
            PutIni("Data", "Last_Input_Path", Last_Input_Path, ini_FileName)
            PutIni("Data", "Font_Height_Max_Rate", Font_Height_Max_Rate.ToString, ini_FileName)
            ' This setting belongs to another module but is stored in the same Data section.
            PutIni("Data", "PDF_Output_Version_Flg", modImagePdf_Convert一覧.PDF_Output_Version_Flg.ToString, ini_FileName)

            PutIni("Data", "Title_Draw_Flg", Title_Draw_Flg.ToString, ini_FileName)
            PutIni("Data", "Title_Draw_Text", Title_Draw_Text, ini_FileName)
            PutIni("Data", "Title_Draw_Page", Title_Draw_Page.ToString, ini_FileName)
            Dim converter1 As New FontConverter()
            ' The title font is stored as one FontConverter string and parsed back with the same
            ' converter. The thumbnail font below is instead split into separate keys in its own
            ' section.
            PutIni("Data", "Title_Draw_Font", converter1.ConvertToString(Title_Draw_Font), ini_FileName)
            PutIni("Data", "Title_Draw_Color", Title_Draw_Color.ToArgb.ToString, ini_FileName)

            PutIni("thumbnail_Info_font", "Name", thumbnail_Info_font.Name, ini_FileName)
            PutIni("thumbnail_Info_font", "Size", thumbnail_Info_font.Size.ToString, ini_FileName)
            PutIni("thumbnail_Info_font", "Bold", thumbnail_Info_font.Bold.ToString, ini_FileName)
            PutIni("thumbnail_Info_font", "Italic", thumbnail_Info_font.Italic.ToString, ini_FileName)
            PutIni("thumbnail_Info_font", "Strikeout", thumbnail_Info_font.Strikeout.ToString, ini_FileName)
            PutIni("thumbnail_Info_font", "Underline", thumbnail_Info_font.Underline.ToString, ini_FileName)

            PutIni("collage_Data", "collage_Moto_bmp_Size", collage_Moto_bmp_Size.ToString, ini_FileName)
            PutIni("collage_Data", "collage_Convert_Image_Size", collage_Convert_Image_Size.ToString, ini_FileName)
            PutIni("collage_Data", "collage_Syori_Type1_Flg", collage_Syori_Type1_Flg.ToString, ini_FileName)

        Else
            ' A missing file skips straight into the Else branch, which holds the Load_Error
            ' defaults.
            If IO.File.Exists(ini_FileName) = True Then

                ' CInt or CByte raises an error on text that is not a number, and on numbers
                ' outside the byte range for CByte fields. Either jumps to Load_Error, which
                ' discards every value already read and resets all of them.
                thumbnail_width = CInt(GetIni("Data", "thumbnail_width", 240, ini_FileName))
                thumbnail_height = CInt(GetIni("Data", "thumbnail_height", 180, ini_FileName))
                thumbnail_border = CInt(GetIni("Data", "thumbnail_border", 3, ini_FileName))
                thumbnail_toka_Flg = CByte(GetIni("Data", "thumbnail_toka_Flg", 0, ini_FileName))
                thumbnail_Info_Flg = CByte(GetIni("Data", "thumbnail_Info_Flg", 1, ini_FileName))
                thumbnail_border_color = System.Drawing.Color.FromArgb(CInt(GetIni("Data", "thumbnail_border_color", Color.Black.ToArgb.ToString, ini_FileName)))
                ' A non-negative ARGB means the alpha's top bit is clear, that is alpha below 128.
                ' For example, a stored 0 (fully transparent black) gives 0 and is replaced by
                ' Black, while -16777216 is kept.
                If thumbnail_border_color.ToArgb >= 0 Then thumbnail_border_color = Color.Black
                thumbnail_Info_color = System.Drawing.Color.FromArgb(CInt(GetIni("Data", "thumbnail_Info_color", Color.Orange.ToArgb.ToString, ini_FileName)))
                If thumbnail_Info_color.ToArgb >= 0 Then thumbnail_Info_color = Color.Orange
                waku_info_str_Flg = CByte(GetIni("Data", "waku_info_str_Flg", 0, ini_FileName))
                str_Inner_Position = CByte(GetIni("Data", "str_Inner_Position", 0, ini_FileName))

                Output_Path = GetIni("Data", "Output_Path", desktop_path, ini_FileName)
                Output_Image_Format = CByte(GetIni("Data", "Output_Image_Format", 1, ini_FileName))
                Output_width = CInt(GetIni("Data", "Output_width", 1200, ini_FileName))
                Output_height = CInt(GetIni("Data", "Output_height", 1800, ini_FileName))
                Jpg_Quality_Flg = CInt(GetIni("Data", "Jpg_Quality_Flg", 75, ini_FileName))
                SaveFileCName = GetIni("Data", "SaveFileCName", "list_img", ini_FileName)
                Output_Sort_Flg = CByte(GetIni("Data", "Output_Sort_Flg", 0, ini_FileName))
                Output_Overwrite_Save_Flg = CByte(GetIni("Data", "Output_Overwrite_Save_Flg", 0, ini_FileName))
                Output_Background_Color = System.Drawing.Color.FromArgb(CInt(GetIni("Data", "Output_Background_Color", Color.White.ToArgb.ToString, ini_FileName)))
                If Output_Background_Color.ToArgb >= 0 Then Output_Background_Color = Color.White
                Output_Tatenaga_Rotate_Flg = CByte(GetIni("Data", "Output_Tatenaga_Rotate_Flg", 0, ini_FileName))
                Output_Image_90Rotate_Flg = CByte(GetIni("Data", "Output_Image_90Rotate_Flg", 0, ini_FileName))
                ExifOrientation_Flg = CByte(GetIni("Data", "ExifOrientation_Flg", 1, ini_FileName))
                Msgbox_Show_Flg = CByte(GetIni("Data", "Msgbox_Show_Flg", 1, ini_FileName))
                BlankImage_Flg = CByte(GetIni("Data", "BlankImage_Flg", 1, ini_FileName))
                SmoothingMode_Flg = CByte(GetIni("Data", "SmoothingMode_Flg", 0, ini_FileName))
                Last_Input_Path = GetIni("Data", "Last_Input_Path", desktop_path, ini_FileName)
                ' Unlike the field initializer of 10, the default used when this key is absent is
                ' 20.
                Font_Height_Max_Rate = CByte(GetIni("Data", "Font_Height_Max_Rate", 20, ini_FileName))
                modImagePdf_Convert一覧.PDF_Output_Version_Flg = CByte(GetIni("Data", "PDF_Output_Version_Flg", 2, ini_FileName))

                Title_Draw_Flg = CByte(GetIni("Data", "Title_Draw_Flg", 0, ini_FileName))
                Title_Draw_Text = GetIni("Data", "Title_Draw_Text", "タイトル", ini_FileName)
                Title_Draw_Page = CByte(GetIni("Data", "Title_Draw_Page", 1, ini_FileName))
                Dim converter1 As New FontConverter()
                ' When the key is absent, the fallback string is made by converting a size-24
                ' font, so the result equals that font.
                Title_Draw_Font = CType(converter1.ConvertFromString(GetIni("Data", "Title_Draw_Font", converter1.ConvertToString(New System.Drawing.Font("ＭＳ ゴシック", 24)), ini_FileName)), Font)
                Title_Draw_Color = System.Drawing.Color.FromArgb(CInt(GetIni("Data", "Title_Draw_Color", Color.DarkSlateGray.ToArgb.ToString, ini_FileName)))
                If Title_Draw_Color.ToArgb >= 0 Then Title_Draw_Color = Color.DarkSlateGray

                Dim str_1 As String = GetIni("thumbnail_Info_font", "Name", "ＭＳ ゴシック", ini_FileName)
                ' The size is kept as text here and converted with CSng when the font is built.
                Dim str_2 As String = GetIni("thumbnail_Info_font", "Size", 12, ini_FileName)
                Dim fst As FontStyle = FontStyle.Regular
                ' Booleans were saved as "True" or "False" by ToString, which CBool reads back.
                ' The styles are combined bit by bit starting from Regular.
                If CBool(GetIni("thumbnail_Info_font", "Bold", False, ini_FileName)) = True Then fst = fst Or FontStyle.Bold
                If CBool(GetIni("thumbnail_Info_font", "Italic", False, ini_FileName)) = True Then fst = fst Or FontStyle.Italic
                If CBool(GetIni("thumbnail_Info_font", "Strikeout", False, ini_FileName)) = True Then fst = fst Or FontStyle.Strikeout
                If CBool(GetIni("thumbnail_Info_font", "Underline", False, ini_FileName)) = True Then fst = fst Or FontStyle.Underline
                ' A font name that is not installed does not stop this line. Only an unparsable
                ' size or style raises the error that leads to Load_Error.
                thumbnail_Info_font = New System.Drawing.Font(str_1, CSng(str_2), fst)

                collage_Moto_bmp_Size = CInt(GetIni("collage_Data", "collage_Moto_bmp_Size", 128, ini_FileName))
                collage_Convert_Image_Size = CInt(GetIni("collage_Data", "collage_Convert_Image_Size", 32, ini_FileName))
                collage_Syori_Type1_Flg = CBool(GetIni("collage_Data", "collage_Syori_Type1_Flg", True, ini_FileName))

            Else
' Reached in three ways: falling in when the file is missing, after a load conversion error, or
' after an error during a save. Every setting is reset before the jump back to the save code.
Load_Error:
                thumbnail_width = 240
                thumbnail_height = 180
                thumbnail_border = 3
                thumbnail_toka_Flg = 0
                thumbnail_Info_Flg = 1
                thumbnail_border_color = Color.Black
                thumbnail_Info_color = Color.Orange
                waku_info_str_Flg = 0
                str_Inner_Position = 0
                Output_Path = desktop_path
                Output_Image_Format = 1
                Output_width = 1200
                Output_height = 1800
                Jpg_Quality_Flg = 75
                SaveFileCName = "list_img"
                Output_Sort_Flg = 0
                Output_Overwrite_Save_Flg = 0
                Output_Background_Color = Color.White
                Output_Tatenaga_Rotate_Flg = 0
                Output_Image_90Rotate_Flg = 0
                ExifOrientation_Flg = 1
                Msgbox_Show_Flg = 1
                BlankImage_Flg = 1
                SmoothingMode_Flg = 0
                Last_Input_Path = desktop_path
                Font_Height_Max_Rate = 20
                thumbnail_Info_font = New System.Drawing.Font("ＭＳ ゴシック", 12)
                modImagePdf_Convert一覧.PDF_Output_Version_Flg = 2

                Title_Draw_Flg = 0
                Title_Draw_Text = "タイトル"
                Title_Draw_Page = 1
                Title_Draw_Font = New System.Drawing.Font("ＭＳ ゴシック", 24)
                Title_Draw_Color = Color.DarkSlateGray

                collage_Moto_bmp_Size = 128
                collage_Convert_Image_Size = 32
                collage_Syori_Type1_Flg = True
                ' Writes the defaults just set, so after a missing or unreadable file the next
                ' start finds a complete file.
                GoTo Save_Error
            End If
        End If
    End Sub

    ''' <summary>
    ''' The range object is late-bound and must expose Minimum, Maximum and Value. Both arguments
    ''' are ByRef, so the caller's variable is corrected in place. Example: CheckValue 500 with
    ''' Minimum 1, Maximum 100 and default 10 becomes 10, and the object's Value is set to 10.
    ''' </summary>
    Public Sub Value_Overflow_Range_Check_Set(ByRef CheckValue As Decimal, ByRef Renge_Object As Object, ByVal Defalt_Value As Decimal)
        Try
            ' With no object, CheckValue is left unchanged.
            If Renge_Object IsNot Nothing Then
                If CheckValue < Renge_Object.Minimum OrElse CheckValue > Renge_Object.Maximum Then CheckValue = Defalt_Value
                Renge_Object.Value = CheckValue
            End If
        Catch ex As Exception
            ' Any failure, such as a missing member or Value rejecting the number, resets
            ' CheckValue to the default even if it was in range. The object itself is left as it
            ' was.
            CheckValue = Defalt_Value
        End Try
    End Sub

    ''' <summary>
    ''' Swaps each ASCII digit for its full-width form, so "p12" becomes "p１２", and leaves other
    ''' characters alone. If fff is Nothing, the exception is swallowed and Nothing is returned.
    ''' </summary>
    Public Function Zenkaku_Convert(ByVal fff As String) As String
        Try
            fff = fff.Replace("0", "０")
            fff = fff.Replace("1", "１")
            fff = fff.Replace("2", "２")
            fff = fff.Replace("3", "３")
            fff = fff.Replace("4", "４")
            fff = fff.Replace("5", "５")
            fff = fff.Replace("6", "６")
            fff = fff.Replace("7", "７")
            fff = fff.Replace("8", "８")
            fff = fff.Replace("9", "９")
        Catch ex As Exception

        End Try
        Return fff
    End Function

    '入力ボックススタート
    Public Function InputBox_Show(ByVal text As String, ByVal title As String, ByVal default_str As String) As String
        ' The result field is cleared first, so an empty string comes back unless something sets
        ' InputBox_Str while the dialog is open.
        InputBox_Str = ""
        InputBox_text = text
        InputBox_title = title
        InputBox_default_str = default_str
        ' Uses the form's default instance and blocks until it closes. The prompt, title and
        ' default text reach the form only through the shared fields set above.
        My.Forms.frmInputBox.ShowDialog()
        Return InputBox_Str
    End Function


End Module
