''' <summary>
''' Keeps the application's settings in module-level fields and stores them in an INI file under the
''' user's application-data folder, using the Windows profile-string API. PutIni and GetIni wrap the
''' write and read calls. Both create the settings folder first and skip the call when an argument
''' is too long. INI_Save_Load drives them: on save it writes the settings, and on load it reads
''' each one back with a fallback value. A missing file, or any error during load or save, sends
''' control to iniData_Syokika, which restores the defaults, and then the whole set is written
''' again. Small helpers clamp a value against a control-like object, turn digits full-width, and
''' pass prompt text to and from an input dialog through shared fields.
''' </summary>
Module modINI
    '最前面に持ってくる
    Declare Function SetForegroundWindow Lib "user32.dll" (ByVal hWnd As IntPtr) As Boolean
    ''iniファイルを書き込み用
    Public Declare Auto Function WritePrivateProfileString Lib "kernel32.dll" (lpAppName As String, lpKeyName As String, lpString As String, lpFileName As String) As Boolean
    ''iniファイルを読み込み用
    Public Declare Auto Function GetPrivateProfileString Lib "kernel32.dll" (lpAppName As String, lpKeyName As String, lpDefault As String, lpReturnedString As String, nSize As Integer, lpFileName As String) As Integer
    ''' <summary>
    ''' File name of the INI. It is also written as the Soft_Name value in the ID section, so the
    ''' file records its own name.
    ''' </summary>
    Public ini_FileName2 As String = "画像一覧の画像を作成するソフト.ini"
    ''' <summary>
    ''' Settings folder: the roaming ApplicationData folder, then the company name, then the product
    ''' name. Module fields are initialised in declaration order, so this must stay above
    ''' ini_FileName and the txt paths, which are built from it.
    ''' </summary>
    Public App_Path As String = IO.Path.Combine(System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), IO.Path.Combine(Application.CompanyName, Application.ProductName))

    'デスクトップディレクトリのPATHを求める
    Public ReadOnly desktop_path As String = System.Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
    ''' <summary>
    ''' Full path of the settings file. PutIni and GetIni check that its folder exists before
    ''' touching it.
    ''' </summary>
    Public ini_FileName As String = IO.Path.Combine(App_Path, ini_FileName2)
    ''' <summary>
    ''' Text file path kept in the same settings folder as the INI.
    ''' </summary>
    Public ReadOnly txt_FileName1 As String = IO.Path.Combine(App_Path, "Wizard1.txt")
    Public ReadOnly txt_FileName2 As String = IO.Path.Combine(App_Path, "Listup1.txt")
    Public ReadOnly txt_FileName3 As String = IO.Path.Combine(App_Path, "Img_collage1.txt")

    '変換画像の最大サイズ
    Public image_max_size As Integer = 9000
    '変換サムネイル最大サイズ
    Public thumbnail_max_size As Integer = CInt(image_max_size / 3)
    '変換サムネイル枠幅
    Public thumbnail_width As Integer = 240
    '変換サムネイル枠高さ
    Public thumbnail_height As Integer = 180
    '変換サムネイル枠境界線
    Public thumbnail_border As Integer = 3
    '変換サムネイル枠透過 0=透過なし 1=透過あり
    Public thumbnail_toka_Flg As Byte = False
    '変換サムネイル下部に情報枠を付ける 0=付けない 1=付ける
    Public thumbnail_Info_Flg As Byte = 1
    '変換サムネイル枠境界線の色
    Public thumbnail_border_color As System.Drawing.Color = Color.Black
    '変換サムネイル枠内の色と情報枠の色
    Public thumbnail_Info_color As System.Drawing.Color = Color.DarkSlateGray
    '変換サムネイル枠内の色と情報枠のフォント
    Public thumbnail_Info_font As New Font("ＭＳ ゴシック", 12)
    '変換サムネイル枠内の色と情報枠に情報枠内/情報枠の外を囲う False=外 True=内
    Public waku_info_str_Flg As Byte = False
    '変換サムネイル枠内の色と情報枠に情報の位置 False=左上 True=下部中央
    Public str_Inner_Position As Byte = False
    '変換サムネイル枠内の色と情報枠に情報枠位置情報 False=情報枠の外 True=情報枠の中
    Public str_Waku_Position As Byte = False
    '変換サムネイル縮小させる
    Public thumbnail_Zomm_Flg As Byte = False
    '変換サムネイル回りの白色
    Public thumbnail_Blank_Space As Integer = 0
    'True グレースケール
    Public thumbnail_Grayscale As Byte = False
    'サムネイル輪郭色
    Public thumbnail_Rinkaku_color As Color = Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(47, Byte), Integer), CType(CType(63, Byte), Integer))
    'サムネイル輪郭太さ
    Public thumbnail_Rinkaku_color_width As Single = 0.0

    '出力フォルダー名
    Public Output_Path As String = desktop_path
    '出力形式
    Public Output_Image_Format As Byte = 1
    ''画像一覧画像横
    Public Output_width As Integer = 1200
    ''画像一覧画像縦 PDF作成用
    Public Output_height As Integer = 1800
    ' Jpg画像品質 0=圧縮使用
    Public Jpg_Quality_Flg As Integer = 75
    ''Excel出力時のファイル名
    Public SaveFileCName As String = "list_img"

    '変換保存ソート True＝ファイル名ソート False=ソートなし
    Public Output_Sort_Flg As Byte = False
    '上書き保存 True＝上書き保存する False=上書き保存なし
    Public Output_Overwrite_Save_Flg As Byte = False
    '出力画像の背景色
    Public Output_Background_Color As System.Drawing.Color = Color.White
    '出力画像 縦長画像の場合は時計回りで回転
    Public Output_Tatenaga_Rotate_Flg As Byte = False
    '出力画像 常に時計回りで回転
    Public Output_Image_90Rotate_Flg As Byte = False
    'EXIF情報に回転情報がある場合は同じ方向に回転
    Public ExifOrientation_Flg As Byte = 1
    'Bmp画像を出力させる
    Public Direct_bmp_output As Byte = False
    '下にサブフォルターを作成し保存する
    Public Create_subdir_and_save_flg As Byte = False

    'メッセージボックスは表示する
    Public Msgbox_Show_Flg As Byte = 1
    'ブランク画像
    Public BlankImage_Flg As Byte = 1
    'サムネイル画像の高速化を行うフラグ
    Public SmoothingMode_Flg As Byte = 0

    '最後に参照した入力フォルダーの位置
    Public Last_Input_Path As String = desktop_path
    '画像の最大行高さの割合
    Public Font_Height_Max_Rate As Byte = 10
    '画像の解像度変換用の情報
    Public conver_List_Items As List(Of String) = Nothing

    'タイトル描画しない=0 描画する =1 
    Public Title_Draw_Flg As Byte = False
    'タイトルテキスト
    Public Title_Draw_Text As String = "タイトル"
    'タイトル描画しない=0 1ページのみ描画する =1 1ページ目のみのタイトル
    Public Title_Draw_Page As Byte = 1
    'タイトルフォント
    Public Title_Draw_Font As New Font("ＭＳ ゴシック", 12)
    'タイトル描画色
    Public Title_Draw_Color As Color = Color.DarkSlateGray
    '0=備考欄を非表示　１＝備考欄を表示する
    Public BikouRan_Flg As Byte = False
    '備考欄の幅
    Public BikouRan_width As Short = 228
    '備考欄の縦行数
    Public BikouRan_Rows As Short = 11
    '備考欄の太さ
    Public BikouRan_Bold As Short = 3
    '縦書き時にページを回転させる 0=元のまま　１＝時計回りに回転
    Public Tategaki_Rotate_Flg As Byte = False
    ''' <summary>
    ''' The three collage settings are saved and loaded under their own collage_Data section, not
    ''' the Data section.
    ''' </summary>
    Public collage_Moto_bmp_Size As Integer = 128
    Public collage_Convert_Image_Size As Integer = 32
    ''' <summary>
    ''' A real Boolean, so it is stored as "True" or "False", unlike the Byte flags above, which are
    ''' stored as "0" or "1".
    ''' </summary>
    Public collage_Syori_Type1_Flg As Boolean = True

    ''' <summary>
    ''' Top, bottom, left and right margins. They are saved in the Data section and loaded back with
    ''' a fallback of 0.
    ''' </summary>
    Public Blank_SpaceT As Integer = 0
    Public Blank_SpaceB As Integer = 0
    Public Blank_SpaceL As Integer = 0
    Public Blank_SpaceR As Integer = 0

    ''' <summary>
    ''' Serves two purposes: it is the length limit for section, key, default and path arguments,
    ''' and it is the base size of the read buffer in GetIni.
    ''' </summary>
    Private max_ini_length As Integer = 5120
    '入力ボックスに入力された値
    Public InputBox_Str As String = ""
    '入力ボックスのテキスト
    Public InputBox_text As String = ""
    '入力ボックスのタイトル
    Public InputBox_title As String = ""
    'デフォルト値
    Public InputBox_default_str As String = ""
    '   - - 関数 - - - - - - - - - - - - - - - - - - - - - - - -
    '   PutIni - - - - - - - - - - - - - - - - - - - - - - - - -
    '   機能：様々な型のデータをiniファイルに書き込む
    '   引数：ApName    セクション名
    '       KeyName    キー名
    '       Param      データ
    '       Filename   iniファイルフルパス
    '   戻値：なし
    '   備考：無ければ自動作成。上書き。
    '   - - - - - - - - - - - - - - - - - - - - - - - - - - - -
    Public Sub PutIni(ApName As String, KeyName As String, Param As String,
                       Filename As String)

        ' The settings folder is created even when Filename points somewhere else, so that the
        ' usual target folder exists before the check below.
        If System.IO.Directory.Exists(App_Path) = False Then
            '存在しない場合は、フォルダを作成する
            System.IO.Directory.CreateDirectory(App_Path)
        End If
        ' The call is skipped without any signal when the target folder is missing or when the
        ' section, key or path is longer than 5120 characters. Param's length is not checked here.
        If System.IO.Directory.Exists(System.IO.Path.GetDirectoryName(Filename)) = False OrElse ApName.Length > max_ini_length OrElse KeyName.Length > max_ini_length OrElse Filename.Length > max_ini_length Then
            Exit Sub
        End If
        ' Creates the file, section or key if needed and replaces an existing value. The Boolean
        ' result is not inspected.
        WritePrivateProfileString(ApName, KeyName, Param, Filename)

    End Sub

    '   - - 関数 - - - - - - - - - - - - - - - - - - - - - - - - -
    '   GetIni - - - - - - - - - - - - - - - - - - - - - - - - - -
    '   機能：iniファイルから指定した値を取得する
    '   引数：ApName    セクション名
    '       KeyName    キー名
    '       Defaults   等しいキーが見つからない場合に返す値
    '       Filename   iniファイルフルパス
    '   戻値：キーに対応する文字列（数値もここ）
    '   - - - - - - - - - - - - - - - - - - - - - - - - - - - -
    Public Function GetIni(ApName As String, KeyName As String, Defaults As String,
                            Filename As String) As String

        ' Any exception here (for example, a Nothing argument whose Length is read) is swallowed,
        ' and Defaults is returned at the end.
        Try 'エラーを捕まえたい場合
            If System.IO.Directory.Exists(App_Path) = False Then
                '存在しない場合は、フォルダを作成する
                System.IO.Directory.CreateDirectory(App_Path)
            End If
            ' For a missing folder or an over-long argument, nothing is read and the caller's
            ' default comes straight back.
            If System.IO.Directory.Exists(System.IO.Path.GetDirectoryName(Filename)) = False OrElse ApName.Length > max_ini_length OrElse KeyName.Length > max_ini_length OrElse Defaults.Length > max_ini_length OrElse Filename.Length > max_ini_length Then
                Return Defaults
            End If
            Dim rnd As New Random
            ' The buffer is filled with spaces and is between 5120 and 5169 characters long. Its
            ' length is passed as nSize, so the API never writes past it.
            Dim tmp As String = "".PadRight(max_ini_length + rnd.Next(50))
            rnd = Nothing
            GetPrivateProfileString(ApName, KeyName, Defaults, tmp, tmp.Length, Filename)
            ' The value ends at the first null character. A null at index 0 (an empty value) fails
            ' the > 0 test and falls through to Defaults. For example, a stored "240" gives a null
            ' at index 3, so "240" is returned.
            If tmp.IndexOf(Convert.ToChar(0)) > 0 Then
                Return tmp.Substring(0, tmp.IndexOf(Convert.ToChar(0)))
            End If
        Catch ex As Exception
        End Try

        ' Reached when the value is empty, when the buffer holds no null character, when the read
        ' was skipped, or after a caught exception.
        Return Defaults 'キーに対するバリューがなかった場合、defaultsを返す。

    End Function

    ''' <summary>
    ''' Save_Flg True writes all persisted settings; False loads them. Both paths share one error
    ''' route that resets to defaults and then saves.
    ''' </summary>
    Public Sub INI_Save_Load(Save_Flg As Boolean)
        ' Any runtime error during load or save jumps to Syokika_Save. One bad value, such as a
        ' non-numeric width, therefore resets every setting and rewrites the file.
        On Error GoTo Syokika_Save
        If Save_Flg = False Then GoTo Load_Ini
Save_Ini:
        ' The loop body always runs exactly once. Exit Do ends it after the last write.
        Do 'INIファイル作成Do Loop
            PutIni("ID", "Soft_Name", ini_FileName2, ini_FileName) '
            PutIni("Data", "thumbnail_width", thumbnail_width.ToString, ini_FileName) '変換サムネイル枠幅
            PutIni("Data", "thumbnail_height", thumbnail_height.ToString, ini_FileName) '変換サムネイル枠高さ
            PutIni("Data", "thumbnail_border", thumbnail_border.ToString, ini_FileName) '変換サムネイル枠境界線
            PutIni("Data", "thumbnail_toka_Flg", thumbnail_toka_Flg.ToString, ini_FileName) '変換サムネイル枠透過
            PutIni("Data", "thumbnail_Info_Flg", thumbnail_Info_Flg.ToString, ini_FileName) '変換サムネイル下部に情報枠を付ける
            ' Colours are stored as signed ARGB integers. Opaque colours have alpha 255 in the top
            ' byte, so they come out negative; for example, Color.Black is -16777216.
            PutIni("Data", "thumbnail_border_color", thumbnail_border_color.ToArgb.ToString, ini_FileName) '変換サムネイル枠境界線の色
            PutIni("Data", "thumbnail_Info_color", thumbnail_Info_color.ToArgb.ToString, ini_FileName) '変換サムネイル枠内の色と情報枠の色
            PutIni("Data", "waku_info_str_Flg", waku_info_str_Flg.ToString, ini_FileName) '変換サムネイル枠内の色と情報枠のフォント
            PutIni("Data", "str_Inner_Position", str_Inner_Position.ToString, ini_FileName) '変換サムネイル枠内の色と情報枠に情報枠内/情報枠の外を囲う False=外 True=内
            PutIni("Data", "str_Waku_Position", str_Waku_Position.ToString, ini_FileName) '変換サムネイル枠内の色と情報枠に情報の位置 False=左上 True=下部中央
            PutIni("Data", "thumbnail_Zomm_Flg", thumbnail_Zomm_Flg.ToString, ini_FileName) '変換サムネイル縮小させる
            PutIni("Data", "thumbnail_Blank_Space", thumbnail_Blank_Space.ToString, ini_FileName) '変換サムネイル回りの白色
            PutIni("Data", "thumbnail_Grayscale", thumbnail_Grayscale.ToString, ini_FileName) 'True グレースケール
            PutIni("Data", "thumbnail_Rinkaku_color", thumbnail_Rinkaku_color.ToArgb.ToString, ini_FileName) '変換サムネイル輪郭線の色
            PutIni("Data", "thumbnail_Rinkaku_color_width", thumbnail_Rinkaku_color_width.ToString, ini_FileName) 'サムネイル輪郭太さ

            PutIni("Data", "Output_Path", Output_Path, ini_FileName) '出力フォルダー名
            PutIni("Data", "Output_Image_Format", Output_Image_Format.ToString, ini_FileName) '出力形式
            PutIni("Data", "Output_width", Output_width.ToString, ini_FileName) ''画像一覧画像横
            PutIni("Data", "Output_height", Output_height.ToString, ini_FileName) ''画像一覧画像縦
            PutIni("Data", "Jpg_Quality_Flg", Jpg_Quality_Flg.ToString, ini_FileName) ' Jpg画像品質 0=圧縮使用
            PutIni("Data", "SaveFileCName", SaveFileCName, ini_FileName)
            PutIni("Data", "Output_Sort_Flg", Output_Sort_Flg.ToString, ini_FileName) '変換保存ソート True＝ファイル名ソート False=ソートなし
            PutIni("Data", "Output_Overwrite_Save_Flg", Output_Overwrite_Save_Flg.ToString, ini_FileName) '上書き保存 True＝上書き保存する False=上書き保存なし
            PutIni("Data", "Output_Background_Color", Output_Background_Color.ToArgb.ToString, ini_FileName) '出力画像の背景色
            PutIni("Data", "Output_Tatenaga_Rotate_Flg", Output_Tatenaga_Rotate_Flg.ToString, ini_FileName) '出力画像 縦長画像の場合は時計回りで回転
            PutIni("Data", "Output_Image_90Rotate_Flg", Output_Image_90Rotate_Flg.ToString, ini_FileName) '出力画像 常に時計回りで回転
            PutIni("Data", "ExifOrientation_Flg", ExifOrientation_Flg.ToString, ini_FileName) 'EXIF情報に回転情報がある場合は同じ方向に回転
            PutIni("Data", "Direct_bmp_output", Direct_bmp_output.ToString, ini_FileName) 'Bmp画像を出力させる
            PutIni("Data", "Create_subdir_and_save_flg", Create_subdir_and_save_flg.ToString, ini_FileName) 'サブフォルターを作成し保存する
            PutIni("Data", "Msgbox_Show_Flg", Msgbox_Show_Flg.ToString, ini_FileName) 'メッセージボックスは表示する
            PutIni("Data", "BlankImage_Flg", BlankImage_Flg.ToString, ini_FileName) 'ブランク画像
            PutIni("Data", "SmoothingMode_Flg", SmoothingMode_Flg.ToString, ini_FileName) 'サムネイル画像の高速化を行うフラグ 
            PutIni("Data", "Last_Input_Path", Last_Input_Path, ini_FileName) '最後に参照した入力フォルダーの位置 
            PutIni("Data", "Font_Height_Max_Rate", Font_Height_Max_Rate.ToString, ini_FileName) '追加する行の最大高さの割合
            ' Flags owned by other modules are kept in the same Data section. They are read back
            ' near the end of the load path and reset in iniData_Syokika.
            PutIni("Data", "PDF_Output_Version_Flg", modImagePdf_Convert.PDF_Output_Version_Flg.ToString, ini_FileName) 'PDF出力時のバージョン 
            PutIni("Data", "Excel_Shape_Waku_Flg", modExcel.Excel_Shape_Waku_Flg.ToString, ini_FileName) 'Excel出力時に枠を付ける 
            PutIni("Data", "Blank_SpaceT", Blank_SpaceT.ToString, ini_FileName)
            PutIni("Data", "Blank_SpaceB", Blank_SpaceB.ToString, ini_FileName)
            PutIni("Data", "Blank_SpaceL", Blank_SpaceL.ToString, ini_FileName)
            PutIni("Data", "Blank_SpaceR", Blank_SpaceR.ToString, ini_FileName)

            PutIni("Data", "Title_Draw_Flg", Title_Draw_Flg.ToString, ini_FileName) 'タイトル描画しない=0 描画する =1
            PutIni("Data", "Title_Draw_Text", Title_Draw_Text, ini_FileName) 'タイトルテキスト
            PutIni("Data", "Title_Draw_Page", Title_Draw_Page.ToString, ini_FileName) 'タイトル描画しない=0 1ページのみ描画する =1 1ページ目のみのタイトル
            Dim fnCverPDF As New System.Drawing.FontConverter '-- 宣言
            ' FontConverter turns the whole font (name, size, style) into a single string, which
            ' ConvertFromString parses on load.
            PutIni("Data", "Title_Draw_Font", fnCverPDF.ConvertToString(Title_Draw_Font), ini_FileName) 'タイトルフォント
            PutIni("Data", "Title_Draw_Color", Title_Draw_Color.ToArgb.ToString, ini_FileName) 'タイトル描画色
            PutIni("Data", "BikouRan_Flg", BikouRan_Flg.ToString, ini_FileName)
            PutIni("Data", "BikouRan_width", BikouRan_width.ToString, ini_FileName)
            PutIni("Data", "BikouRan_Rows", BikouRan_Rows.ToString, ini_FileName)
            PutIni("Data", "BikouRan_Bold", BikouRan_Bold.ToString, ini_FileName)
            PutIni("Data", "Tategaki_Rotate_Flg", Tategaki_Rotate_Flg.ToString, ini_FileName)

            ' The info font is stored as separate keys. The load path rebuilds it key by key
            ' instead of using FontConverter.
            If thumbnail_Info_font IsNot Nothing Then
                PutIni("thumbnail_Info_font", "Name", thumbnail_Info_font.Name, ini_FileName)
                PutIni("thumbnail_Info_font", "Size", thumbnail_Info_font.Size.ToString, ini_FileName)
                PutIni("thumbnail_Info_font", "Bold", thumbnail_Info_font.Bold.ToString, ini_FileName)
                PutIni("thumbnail_Info_font", "Italic", thumbnail_Info_font.Italic.ToString, ini_FileName)
                PutIni("thumbnail_Info_font", "Strikeout", thumbnail_Info_font.Strikeout.ToString, ini_FileName)
                PutIni("thumbnail_Info_font", "Underline", thumbnail_Info_font.Underline.ToString, ini_FileName)

            End If
            PutIni("collage_Data", "collage_Moto_bmp_Size", collage_Moto_bmp_Size.ToString, ini_FileName)
            PutIni("collage_Data", "collage_Convert_Image_Size", collage_Convert_Image_Size.ToString, ini_FileName)
            PutIni("collage_Data", "collage_Syori_Type1_Flg", collage_Syori_Type1_Flg.ToString, ini_FileName)

            Exit Do
        Loop
        ' Leaves before the Load_Ini label so that a save does not fall through into a load.
        Exit Sub

Load_Ini:
        ' When the file does not exist, the If block is skipped and execution falls into
        ' Syokika_Save. The first run therefore writes a fresh file of defaults.
        If System.IO.File.Exists(ini_FileName) = True Then
            ' GetIni takes and returns strings. The Integer default and the Integer target rely on
            ' implicit conversion, so text that is not a number raises an error and triggers the
            ' reset path.
            thumbnail_width = GetIni("Data", "thumbnail_width", 240, ini_FileName) '変換サムネイル枠幅
            thumbnail_height = GetIni("Data", "thumbnail_height", 180, ini_FileName) '変換サムネイル枠高さ
            thumbnail_border = GetIni("Data", "thumbnail_border", 3, ini_FileName) '変換サムネイル枠境界線
            thumbnail_toka_Flg = GetIni("Data", "thumbnail_toka_Flg", 0, ini_FileName) '変換サムネイル枠透過
            thumbnail_Info_Flg = GetIni("Data", "thumbnail_Info_Flg", 1, ini_FileName) '変換サムネイル下部に情報枠を付ける
            thumbnail_border_color = Color.FromArgb(CType(CType(GetIni("Data", "thumbnail_border_color", CType(Color.Black.ToArgb, String), ini_FileName), Integer), Integer)) '変換サムネイル枠境界線の色
            ' A colour whose ARGB value is 0 or more has alpha below 128, which includes a stored
            ' "0" (transparent black). Such a colour is replaced by the fallback. Opaque values,
            ' which are always negative, are kept.
            If thumbnail_border_color.ToArgb >= 0 Then thumbnail_border_color = Color.Black
            ' On load the fallback here is Orange, the same as the reset routine uses, while the
            ' field itself starts as DarkSlateGray.
            thumbnail_Info_color = Color.FromArgb(CType(CType(GetIni("Data", "thumbnail_Info_color", CType(Color.Orange.ToArgb, String), ini_FileName), Integer), Integer)) '変換サムネイル枠内の色と情報枠の色
            If thumbnail_Info_color.ToArgb >= 0 Then thumbnail_Info_color = Color.Orange
            waku_info_str_Flg = GetIni("Data", "waku_info_str_Flg", 0, ini_FileName) '変換サムネイル枠内の色と情報枠のフォント
            str_Inner_Position = GetIni("Data", "str_Inner_Position", 0, ini_FileName) '変換サムネイル枠内の色と情報枠に情報枠内/情報枠の外を囲う False=外 True=内
            str_Waku_Position = GetIni("Data", "str_Waku_Position", 0, ini_FileName) '変換サムネイル枠内の色と情報枠に情報の位置 False=左上 True=下部中央
            thumbnail_Zomm_Flg = GetIni("Data", "thumbnail_Zomm_Flg", 0, ini_FileName) '変換サムネイル縮小させる
            thumbnail_Blank_Space = GetIni("Data", "thumbnail_Blank_Space", 0, ini_FileName) '変換サムネイル回りの白色
            thumbnail_Grayscale = GetIni("Data", "thumbnail_Grayscale", 0, ini_FileName) 'True グレースケール
            '           変換サムネイル輪郭線の色
            thumbnail_Rinkaku_color = Color.FromArgb(CType(CType(GetIni("Data", "thumbnail_Rinkaku_color", CType(Color.Black.ToArgb, String), ini_FileName), Integer), Integer))
            If thumbnail_Rinkaku_color.ToArgb >= 0 Then thumbnail_Rinkaku_color = Color.Black
            'サムネイル輪郭太さ
            thumbnail_Rinkaku_color_width = CType(GetIni("Data", "thumbnail_Rinkaku_color_width", CType(0, String), ini_FileName), Single)

            Output_Path = GetIni("Data", "Output_Path", desktop_path, ini_FileName) '出力フォルダー名
            Output_Image_Format = GetIni("Data", "Output_Image_Format", 1, ini_FileName) '出力形式
            Output_width = GetIni("Data", "Output_width", 1200, ini_FileName) '画像一覧画像横
            Output_height = GetIni("Data", "Output_height", 1800, ini_FileName) '画像一覧画像縦 PDF作成用
            Jpg_Quality_Flg = GetIni("Data", "Jpg_Quality_Flg", CType(75, String), ini_FileName) ' Jpg画像品質 0=圧縮使用
            SaveFileCName = GetIni("Data", "SaveFileCName", "list_img", ini_FileName)
            Output_Sort_Flg = GetIni("Data", "Output_Sort_Flg", 0, ini_FileName) '変換保存ソート True＝ファイル名ソート False=ソートなし
            Output_Overwrite_Save_Flg = GetIni("Data", "Output_Overwrite_Save_Flg", 0, ini_FileName) '上書き保存 True＝上書き保存する False=上書き保存なし
            ' Color.White is ARGB -1, which is negative and so passes the check below unchanged.
            Output_Background_Color = Color.FromArgb(CType(CType(GetIni("Data", "Output_Background_Color", CType(Color.White.ToArgb, String), ini_FileName), Integer), Integer)) '出力画像の背景色

            If Output_Background_Color.ToArgb >= 0 Then Output_Background_Color = Color.White
            Output_Tatenaga_Rotate_Flg = GetIni("Data", "Output_Tatenaga_Rotate_Flg", 0, ini_FileName) '出力画像 縦長画像の場合は時計回りで回転
            Output_Image_90Rotate_Flg = GetIni("Data", "Output_Image_90Rotate_Flg", 0, ini_FileName) '出力画像 常に時計回りで回転
            ExifOrientation_Flg = GetIni("Data", "ExifOrientation_Flg", 1, ini_FileName) 'EXIF情報に回転情報がある場合は同じ方向に回転
            Direct_bmp_output = GetIni("Data", "Direct_bmp_output", 0, ini_FileName) 'Bmp画像を出力させる
            Create_subdir_and_save_flg = GetIni("Data", "Create_subdir_and_save_flg", CType(0, String), ini_FileName) 'サブフォルターを作成し保存する
            Msgbox_Show_Flg = GetIni("Data", "Msgbox_Show_Flg", CType(1, String), ini_FileName) 'メッセージボックスは表示する
            BlankImage_Flg = GetIni("Data", "BlankImage_Flg", CType(1, String), ini_FileName) 'ブランク画像
            SmoothingMode_Flg = GetIni("Data", "SmoothingMode_Flg", CType(0, String), ini_FileName) 'サムネイル画像の高速化を行うフラグ
            Last_Input_Path = GetIni("Data", "Last_Input_Path", desktop_path, ini_FileName) '最後に参照した入力フォルダーの位置
            ' The load fallback is 20, matching the reset routine, while the field initialiser is
            ' 10.
            Font_Height_Max_Rate = GetIni("Data", "Font_Height_Max_Rate", 20, ini_FileName) '追加する行の最大高さの割合
            modImagePdf_Convert.PDF_Output_Version_Flg = GetIni("Data", "PDF_Output_Version_Flg", CType(2, String), ini_FileName) 'PDF出力時のバージョン
            modExcel.Excel_Shape_Waku_Flg = GetIni("Data", "Excel_Shape_Waku_Flg", CType(0, String), ini_FileName) 'Excel出力時に枠を付ける

            Title_Draw_Flg = GetIni("Data", "Title_Draw_Flg", 0, ini_FileName) 'タイトル描画しない=0 描画する =1
            ' The load fallback is "Title". The reset routine instead picks English or Japanese
            ' text depending on English_lang_Flg.
            Title_Draw_Text = GetIni("Data", "Title_Draw_Text", "Title", ini_FileName) 'タイトルテキスト
            Title_Draw_Page = GetIni("Data", "Title_Draw_Page", CType(1, String), ini_FileName) 'タイトル描画しない=0 1ページのみ描画する =1 1ページ目のみのタイトル
            Dim fnCverPDF As New System.Drawing.FontConverter '-- 宣言
            ' The fallback string is built from a 24-point font, so a missing key still parses
            ' into a valid Font.
            Title_Draw_Font = CType(fnCverPDF.ConvertFromString(GetIni("Data", "Title_Draw_Font", fnCverPDF.ConvertToString(New Font("ＭＳ ゴシック", 24)), ini_FileName)), Font) 'タイトルフォント
            Title_Draw_Color = Color.FromArgb(CType(CType(GetIni("Data", "Title_Draw_Color", CType(Color.DarkSlateGray.ToArgb, String), ini_FileName), Integer), Integer)) 'タイトル描画色
            If Title_Draw_Color.ToArgb >= 0 Then Title_Draw_Color = Color.DarkSlateGray
            BikouRan_Flg = GetIni("Data", "BikouRan_Flg", CType(0, String), ini_FileName)
            ' The fallbacks for the note-column settings (200, 10, 3) differ from the reset values
            ' (150, 5, 1) and from the field initialisers (228, 11, 3). Which one applies depends
            ' on whether the load path or the reset path ran.
            BikouRan_width = GetIni("Data", "BikouRan_width", CType(200, String), ini_FileName)
            BikouRan_Rows = GetIni("Data", "BikouRan_Rows", CType(10, String), ini_FileName)
            BikouRan_Bold = GetIni("Data", "BikouRan_Bold", CType(3, String), ini_FileName)
            Tategaki_Rotate_Flg = GetIni("Data", "Tategaki_Rotate_Flg", CType(0, String), ini_FileName)

            ' The font name falls back to Form1's font name, the same name the reset routine uses.
            Dim rengaya_font As String = GetIni("thumbnail_Info_font", "Name", Form1.Font.Name, ini_FileName)
            Dim rengaya_size As String = GetIni("thumbnail_Info_font", "Size", 12, ini_FileName)
            ' Style starts as 0 (Regular), and each key that reads True ORs in one bit. For
            ' example, Bold=True and Underline=True give Bold Or Underline.
            Dim rengaya_Style As FontStyle = 0
            ' スタイルはビット列としてiniに保存されます。
            If CType(GetIni("thumbnail_Info_font", "Bold", False, ini_FileName), Boolean) = True Then
                rengaya_Style = rengaya_Style Or FontStyle.Bold
            End If
            If CType(GetIni("thumbnail_Info_font", "Italic", False, ini_FileName), Boolean) = True Then
                rengaya_Style = rengaya_Style Or FontStyle.Italic
            End If
            If CType(GetIni("thumbnail_Info_font", "Strikeout", False, ini_FileName), Boolean) = True Then
                rengaya_Style = rengaya_Style Or FontStyle.Strikeout
            End If
            If CType(GetIni("thumbnail_Info_font", "Underline", False, ini_FileName), Boolean) = True Then
                rengaya_Style = rengaya_Style Or FontStyle.Underline
            End If
            ' The size string is converted to Single. If it cannot be parsed, the error sends
            ' control to the reset path.
            thumbnail_Info_font = New Font(rengaya_font, CType(rengaya_size, Single), rengaya_Style)

            collage_Moto_bmp_Size = CType(GetIni("collage_Data", "collage_Moto_bmp_Size", CType(128, String), ini_FileName), Integer)
            collage_Convert_Image_Size = CType(GetIni("collage_Data", "collage_Convert_Image_Size", CType(32, String), ini_FileName), Integer)
            ' Parses the "True" or "False" text written by the save path.
            collage_Syori_Type1_Flg = CType(GetIni("collage_Data", "collage_Syori_Type1_Flg", CType(True, String), ini_FileName), Boolean)

            Blank_SpaceT = CType(GetIni("Data", "Blank_SpaceT", CType(0, String), ini_FileName), Integer)
            Blank_SpaceB = CType(GetIni("Data", "Blank_SpaceB", CType(0, String), ini_FileName), Integer)
            Blank_SpaceL = CType(GetIni("Data", "Blank_SpaceL", CType(0, String), ini_FileName), Integer)
            Blank_SpaceR = CType(GetIni("Data", "Blank_SpaceR", CType(0, String), ini_FileName), Integer)
            ' Returns before Syokika_Save so that a successful load does not reset and overwrite
            ' the file.
            Exit Sub
        End If

Syokika_Save:
        ' Resets all persisted fields to defaults, then jumps back to Save_Ini so the file on disk
        ' matches memory.
        iniData_Syokika()
        GoTo Save_Ini
    End Sub

    ''' <summary>
    ''' Assigns the default to each value INI_Save_Load persists, including the flags in
    ''' modImagePdf_Convert and modExcel. Fonts are created from Form1's current font name, so Form1
    ''' must already exist when this runs.
    ''' </summary>
    Public Sub iniData_Syokika()
        thumbnail_width = 240 'サムネイルの幅
        thumbnail_height = 180 'サムネイルの高さ
        thumbnail_border = 3 'サムネイルの枠幅
        thumbnail_toka_Flg = 0 'サムネイルの枠透過
        thumbnail_Info_Flg = 1 'サムネイルの枠付きPDFを作成する
        thumbnail_border_color = Color.Black 'サムネイル枠の色
        thumbnail_Info_color = Color.Orange 'サムネイルの枠内の背景色と情報枠の色
        waku_info_str_Flg = 0 '変換サムネイル枠内の色と情報枠のフォント
        str_Inner_Position = 0 '変換サムネイル枠内の色と情報枠に情報枠内/情報枠の外を囲う False=外 True=内
        str_Waku_Position = 0 '変換サムネイル枠内の色と情報枠に情報の位置 False=左上 True=下部中央
        thumbnail_Zomm_Flg = 0 '変換サムネイル縮小させる
        thumbnail_Blank_Space = 0 '変換サムネイル回りの白色
        thumbnail_Grayscale = 0 '変換サムネイルのグレースケール
        thumbnail_Rinkaku_color = Color.Black 'サムネイル輪郭色
        thumbnail_Rinkaku_color_width = 0 'サムネイル輪郭太さ
        Output_Path = desktop_path '出力フォルダー名  
        Output_Image_Format = 1 '出力形式
        Output_width = 1200 ''画像一覧画像横
        Output_height = 1800 ''画像一覧画像縦
        Jpg_Quality_Flg = 75
        SaveFileCName = "list_img"
        Output_Sort_Flg = 0 '変換保存ソート True＝ファイル名ソート False=ソートなし
        Output_Overwrite_Save_Flg = 0 '上書き保存 True＝上書き保存する False=上書き保存なし
        Output_Background_Color = Color.White '出力画像の背景色
        Output_Tatenaga_Rotate_Flg = 0 '出力画像 縦長画像の場合は時計回りで回転
        Output_Image_90Rotate_Flg = 0 '出力画像 常に時計回りで回転
        ExifOrientation_Flg = 1 'EXIF情報に回転情報がある場合は同じ方向に回転
        Direct_bmp_output = 0 'Bmp画像を出力させる
        Create_subdir_and_save_flg = 0 'サブフォルターを作成し保存する
        Msgbox_Show_Flg = 1 'メッセージボックスは表示する
        BlankImage_Flg = 1 'ブランク画像
        SmoothingMode_Flg = 0 'サムネイル画像の高速作成
        Last_Input_Path = desktop_path '最後に参照した入力フォルダーの位置
        Font_Height_Max_Rate = 20 '追加する行の最大高さの割合
        thumbnail_Info_font = New Font(Form1.Font.Name, 12)
        modImagePdf_Convert.PDF_Output_Version_Flg = 2 'PDF出力時のバージョン
        modExcel.Excel_Shape_Waku_Flg = 0 'Excel出力時に枠を付ける
        Title_Draw_Flg = 0 'タイトル描画しない=0 描画する =1
        ' The default title text depends on English_lang_Flg at the moment of the reset.
        Title_Draw_Text = If(English_lang_Flg, "Title", "タイトル") 'タイトルテキスト
        Title_Draw_Page = 1 'タイトル描画しない=0 1ページのみ描画する =1 1ページ目のみのタイトル
        Title_Draw_Font = New Font(Form1.Font.Name, 24) 'タイトルフォント
        Title_Draw_Color = Color.DarkSlateGray 'タイトル描画色
        BikouRan_Flg = 0
        BikouRan_width = 150
        BikouRan_Rows = 5
        BikouRan_Bold = 1
        Tategaki_Rotate_Flg = 0
        collage_Moto_bmp_Size = 128
        collage_Convert_Image_Size = 32
        collage_Syori_Type1_Flg = True

        Blank_SpaceT = 0
        Blank_SpaceB = 0
        Blank_SpaceL = 0
        Blank_SpaceR = 0
    End Sub


    'オーバーフロー等の偶発的なエラーを回避するために
    '変数に入れている値を範囲チェックして
    'エラーだった時は既定の値を引く。
    Public Sub Value_Overflow_Range_Check_Set(ByRef CheckValue As Decimal, ByRef Renge_Object As Object, Defalt_Value As Decimal)
        ' The range object is late-bound and must expose Minimum, Maximum and Value. For example,
        ' with CheckValue 150, range 0 to 100 and default 10, CheckValue becomes 10 and Value is
        ' set to 10. If Renge_Object is Nothing, CheckValue is left as it is.
        Try
            If Renge_Object IsNot Nothing Then
                If CheckValue < Renge_Object.Minimum OrElse CheckValue > Renge_Object.Maximum Then
                    CheckValue = Defalt_Value
                End If
                Renge_Object.Value = CheckValue
            End If
        Catch ex As Exception
            ' Any failure, such as a missing member or a Value the object rejects, leaves
            ' CheckValue at the default.
            CheckValue = Defalt_Value
        End Try
    End Sub

    '数字を全て全角に変換する
    '引数:　変換したいString
    '戻り値: 変換後のString
    Public Function Zenkaku_Convert(fff As String) As String
        ' Only the ASCII digits 0 to 9 are mapped to full-width forms; for example, "A12" becomes
        ' "A１２". A Nothing argument throws, the exception is caught, and Nothing is returned
        ' unchanged.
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

    ''' <summary>
    ''' Prompt, title and default are passed to frmInputBox through module fields set before
    ''' ShowDialog. The result is read back from InputBox_Str after the dialog closes.
    ''' </summary>
    Public Function InputBox_Show(text As String, title As String, default_str As String) As String

        ' Cleared first, so the function returns "" unless something stores a value in
        ' InputBox_Str while the dialog is open.
        InputBox_Str = ""
        InputBox_text = text
        InputBox_title = title
        InputBox_default_str = default_str
        frmInputBox.ShowDialog()

        Return InputBox_Str

    End Function


End Module
