' Builds the form's input path and its lifecycle around shared form-level state. A drop is read in
' the drag events, then processed on a one-shot timer tick, which turns files, folders, web image
' URLs and internet shortcuts into one path array and hands it to File_List_Check_and_Start.
' Loading reads the INI settings, forces out-of-range flags back to defaults, and mirrors them
' into the controls while form_Open_Flg is set. Closing saves the settings and releases fonts,
' images, the web client and a temporary file. A preview routine renders a sample thumbnail with
' the current caption, film and rotation settings.
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'D&Dの際に使用

    Private Sub Form1_DragDrop(sender As Object, e As DragEventArgs) Handles Me.DragDrop
        ' Each drop starts from an empty File_Folder_Files_Ary and a cleared stop flag, so nothing
        ' from an earlier scan or cancel carries over.
        Try
            If File_Folder_Files_Ary IsNot Nothing Then File_Folder_Files_Ary.Clear()
            File_Folder_Files_Ary = Nothing
            File_Folder_Files_Ary = New List(Of String)

            D_D_GetString = Nothing

            Folder_search_Stop_Flg = False

            'ファイルまたはフォルダのドロップ
            'ファイル配列作成
            D_D_GetString = e.Data.GetData(DataFormats.FileDrop)
            ' When no file list is offered, the text is accepted only if web_image_check passes,
            ' and it is wrapped as a one-element array so the tick handler treats it like any
            ' dropped path.
            If D_D_GetString Is Nothing Then
                Dim wk_string As String = e.Data.GetData(DataFormats.StringFormat)

                'Webページのドロップチェック
                If web_image_check(wk_string) Then
                    ReDim D_D_GetString(0)
                    D_D_GetString(0) = wk_string
                Else
                    Exit Sub
                End If
            End If

            'ファイルリストのフォルダ、フォルダ追加のコントロール制御
            Folder_Files_Check_control(True)

            '完了待ちタイマーリセット
            D_D_Timer = New Timer
            ' A fresh timer and handler are made per drop, and the tick disposes the timer, so
            ' only one tick runs per drop.
            AddHandler D_D_Timer.Tick, AddressOf Do_D_D_Timer_Tick_Sub
            ' The scan waits 10 ms on the UI thread, so this drop event returns before any folder
            ' or web work begins.
            D_D_Timer.Interval = 10
            D_D_Timer.Enabled = True
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Do_D_D_Timer_Tick_Sub(sender As Object, e As EventArgs)
        Try
            ' The timer is disabled and disposed first, which makes this handler one-shot even if
            ' the scan below runs long.
            D_D_Timer.Enabled = False
            D_D_Timer.Dispose()
            D_D_Timer = Nothing

            ' Resets the shared counter before any web entries in this drop are handled.
            web_url_add_list_no = 0
            'ドロップしたコンテナにフォルダや画像が含まれている場合には取得

            For Each wk_Str In D_D_GetString
                ' A web image URL with a known extension is listed as is, and any other web URL
                ' goes to web_image_Check_Sub2. EndsWith is case-sensitive here, so ".JPG" takes
                ' the second path, and ".webp" counts only when the WebP flag is set.
                If web_image_check(wk_Str) Then
                    If wk_Str.EndsWith(".jpg") OrElse wk_Str.EndsWith(".jpeg") OrElse wk_Str.EndsWith(".gif") OrElse wk_Str.EndsWith(".tif") OrElse wk_Str.EndsWith(".png") OrElse (Webp_dll_x64_flg AndAlso wk_Str.EndsWith(".webp")) Then
                        File_Folder_Files_Ary.Add(wk_Str)
                    Else
                        web_image_Check_Sub2(wk_Str, Label13)
                    End If
                ElseIf Path.GetExtension(wk_Str).ToLower = ".url" OrElse Path.GetExtension(wk_Str).ToLower = ".website" Then
                    ' Shortcut files are matched case-insensitively through ToLower and resolved
                    ' by Get_InternetShortcut_URL rather than listed.
                    Get_InternetShortcut_URL(wk_Str, Label13)
                ElseIf Not (File.Exists(wk_Str)) AndAlso Directory.Exists(wk_Str) Then
                    ' Only a path that is a directory and not a file is scanned; everything else,
                    ' including paths that no longer exist, is listed for later checking.
                    Folder_Files_Check(wk_Str, Label13)
                Else
                    'エラーにするファイル以外をリストに登録
                    File_Folder_Files_Ary.Add(wk_Str)
                End If

                '探索途中終了チェック
                If Folder_search_Stop_Flg Then Exit For
            Next

            ' D_D_GetString is reused to hold the result: it stays Nothing when the search was
            ' stopped or found nothing.
            D_D_GetString = Nothing
            ' A stopped search shows the cancel message and hands on nothing, even if some paths
            ' were already collected; an empty result without a stop passes silently.
            If File_Folder_Files_Ary.Count > 0 AndAlso Not (Folder_search_Stop_Flg) Then
                D_D_GetString = File_Folder_Files_Ary.ToArray
            ElseIf Folder_search_Stop_Flg Then
                MessageBox.Show(If(English_lang_Flg = False, "検索が中止されました。", Message_English_Change(7)), "検索中止", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            'ListBoxに読み込んだファイルまたは抽出したファイルをリスト
            If File_Folder_Files_Ary IsNot Nothing Then File_Folder_Files_Ary.Clear()
            ' The collected list is released here because its contents were already copied into
            ' the array above.
            File_Folder_Files_Ary = Nothing

            'ファイルリストのフォルダ、フォルダ追加のコントロール制御解除
            Folder_Files_Check_control(False)

            'ListBoxにドロップされたアイテムがある場合の処理
            If D_D_GetString IsNot Nothing AndAlso D_D_GetString.Length > 0 Then File_List_Check_and_Start(D_D_GetString, False, False, Me)

            ' Cleared after the hand-off so the next drop begins from Nothing.
            D_D_GetString = Nothing
        Catch ex As Exception
            ' On any failure the controls locked at drop time are unlocked again before the error
            ' is shown.
            Folder_Files_Check_control(False)
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub Form1_DragEnter(sender As Object, e As DragEventArgs) Handles Me.DragEnter
        Try
            '無効時はドラッグドロップを受け入れない。
            If Me.Enabled Then
                ' While the form is enabled, any file drop is accepted. Plain text is accepted
                ' only when it passes the same web image check the drop handler uses.
                If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                    e.Effect = DragDropEffects.Copy
                ElseIf e.Data.GetDataPresent(DataFormats.StringFormat) AndAlso web_image_check(e.Data.GetData(DataFormats.StringFormat)) Then
                    e.Effect = DragDropEffects.Copy
                Else
                    e.Effect = DragDropEffects.None
                End If
            Else
                e.Effect = DragDropEffects.None
            End If
        Catch ex As Exception
            ' A failure while inspecting the data refuses the drop instead of raising an error.
            e.Effect = DragDropEffects.None
        End Try
    End Sub

    Private Sub Form1_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' The form disposes itself and its handle once closing has finished.
        Me.Dispose()
        Me.DestroyHandle()
    End Sub

    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Moving focus to Button1 lets the control that had focus finish its leave and validation
        ' handling before the settings are written.
        Button1.Select()

        'サムネ等の設定をINIに保存
        INI_Save_Load(True)

        ' The menu and tooltip are released only after the settings save above, which may still
        ' read control state.
        MenuStrip1.Dispose()

        If ToolTip1 IsNot Nothing Then
            ToolTip1.Dispose()
        End If

        ' The web client is disposed only if one was created.
        If wc_WebClient IsNot Nothing Then wc_WebClient.Dispose()

        ' Each slot is set to Nothing before the list is cleared and dropped.
        If copy_fileObject IsNot Nothing Then
            If copy_fileObject.Count >= 1 Then
                For i = 0 To copy_fileObject.Count - 1
                    copy_fileObject(i) = Nothing
                Next
            End If
            copy_fileObject.Clear()
        End If
        copy_fileObject = Nothing

        ' The button image is disposed and detached so the button no longer points at a released
        ' bitmap.
        If Button9.Image IsNot Nothing Then
            Button9.Image.Dispose()
            Button9.Image = Nothing
        End If

        If Convert_Image_FilePath_List IsNot Nothing Then Convert_Image_FilePath_List.Clear()
        Convert_Image_FilePath_List = Nothing


        ' The caption font is disposed after saving, so INI_Save_Load can still read it.
        If thumbnail_Info_font IsNot Nothing Then
            thumbnail_Info_font.Dispose()
            thumbnail_Info_font = Nothing
        End If
        ' The temporary file is removed only if it exists, which keeps Delete from being called on
        ' a missing path.
        If System.IO.File.Exists(bfWizard_tempFileName) Then System.IO.File.Delete(bfWizard_tempFileName)
        ' Lets queued window messages run before closing continues.
        Application.DoEvents()

    End Sub


    ''' <summary>
    ''' Draws a preview thumbnail from the bundled sample image into PictureBox1, applying the
    ''' caption mode, film height and 90-degree rotation settings in that order.
    ''' </summary>
    Private Sub Pircture1_Preview()

        ' The old preview bitmap is disposed before it is replaced.
        If PictureBox1.Image IsNot Nothing Then PictureBox1.Image.Dispose()
        PictureBox1.Image = Nothing

        Dim File_name As String = ""
        ' Picks the sample caption text for each caption mode: 0 gives an empty name, 1 gives "0",
        ' 2 gives the localized "preview" word plus ".jpg", and 3 gives that word alone. Other
        ' values leave the name empty.
        Select Case thumbnail_Info_Flg
            Case = 0 '[ファイル名] が無し
                File_name = ""
            Case = 1 'サムネタイトルで[ファイル名]
                File_name = "0"
            Case = 2 'プレビュー[ファイル名].jpg
                File_name = If(English_lang_Flg = False, "プレビュー", Message_English_Change(173)) & ".jpg"
            Case = 3 'プレビュー[ファイル名]
                File_name = If(English_lang_Flg = False, "プレビュー", Message_English_Change(173))
        End Select

        ' The film strip is added only when its height is above zero, and rotation happens after
        ' it, so the strip turns along with the image.
        Dim ImageBit As Bitmap = thumbnail_Image_Get(My.Resources._2012_08_24_tsu_12, File_name)
        'フィルムサイズ追加
        If posFilm_HeightSize > 0 Then ImageBit = posFilm_Image_Set(ImageBit, 0)

        '画像を90度回転
        If Output_Image_90Rotate_Flg = 1 Then ImageBit.RotateFlip(RotateFlipType.Rotate90FlipNone)

        ' The PictureBox gets its own clone, so the working bitmap can be disposed at once without
        ' breaking the display.
        PictureBox1.Image = ImageBit.Clone
        ImageBit.Dispose()
        ImageBit = Nothing

        PictureBox1.SizeMode = PictureBoxSizeMode.Zoom
    End Sub

    ''' <summary>
    ''' Fills every control from the saved settings. Each stored flag is clamped to its valid range
    ''' first, so exactly one radio button in each group ends up checked.
    ''' </summary>
    Private Sub Main_Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' While this is True the value and check handlers return at once, so filling the
        ' controls from the saved settings neither writes them back nor recounts.
        form_Open_Flg = True

        Try
            ' If the version or icon lookup fails, the title falls back to a fixed Japanese name.
            Me.Text = Application.ProductName & " " & My.Application.Info.Version.ToString()
            Me.Icon = My.Resources._2012_08_24_tsu_122
        Catch ex As Exception
            Me.Text = "画像一覧の画像を作成するソフト"
        End Try

        'WebP は 64bit で libwebp が呼び出せる時のみ
        Webp_dll_x64_flg = Environment.Is64BitProcess AndAlso Webp_dll_Check()

        ' The settings must be loaded before any of the control assignments below, which all read
        ' them.
        INI_Save_Load(False)

        Font_Change_Sub(Me, Mono_Runtime_FontName)
        If English_lang_Flg = True Then Text_English_Change(Me)

        Value_Overflow_Range_Check_Set(thumbnail_width, numWidth, 240)
        Value_Overflow_Range_Check_Set(thumbnail_height, numHeight, 180)
        Value_Overflow_Range_Check_Set(thumbnail_border, numBorder, 3)
        Value_Overflow_Range_Check_Set(thumbnail_Blank_Space, numthumbnail_Blank_Space, 0)
        Value_Overflow_Range_Check_Set(Blank_SpaceT, numBlank_SpaceT, 0)
        Value_Overflow_Range_Check_Set(Blank_SpaceB, numBlank_SpaceB, 0)
        Value_Overflow_Range_Check_Set(Blank_SpaceL, numBlank_SpaceL, 0)
        Value_Overflow_Range_Check_Set(Blank_SpaceR, numBlank_SpaceR, 0)
        chkShitaziToka.Checked = (thumbnail_toka_Flg = 1)
        chkthumbnail_Grayscale.Checked = (thumbnail_Grayscale = 1)

        btnOutput_Background_Color.BackColor = Output_Background_Color

        chkOutput_Tatenaga_Rotate_Flg.Checked = (Output_Tatenaga_Rotate_Flg = 1)
        chkOutput_Image_90Rotate_Flg.Checked = (Output_Image_90Rotate_Flg = 1)
        chkExifOrientation_Flg.Checked = (ExifOrientation_Flg = 1)

        ' Out-of-range values go back to a default: caption mode 1 here, and frame mode 0 further
        ' down.
        If thumbnail_Info_Flg < 0 OrElse thumbnail_Info_Flg > 3 Then thumbnail_Info_Flg = 1
        optthumbnail_Info_Flg0.Checked = (thumbnail_Info_Flg = 0)
        optthumbnail_Info_Flg1.Checked = (thumbnail_Info_Flg = 1)
        optthumbnail_Info_Flg2.Checked = (thumbnail_Info_Flg = 2)
        optthumbnail_Info_Flg3.Checked = (thumbnail_Info_Flg = 3)

        If Tategaki_Rotate_Flg <> 1 Then Tategaki_Rotate_Flg = 0
        optTategaki_Rotate_Flg0.Checked = (Tategaki_Rotate_Flg = 0)
        optTategaki_Rotate_Flg1.Checked = (Tategaki_Rotate_Flg = 1)

        If waku_info_str_Flg < 0 OrElse waku_info_str_Flg > 3 Then waku_info_str_Flg = 0
        rdowaku_info_str_Flg0.Checked = (waku_info_str_Flg = 0)
        rdowaku_info_str_Flg1.Checked = (waku_info_str_Flg = 1)
        rdowaku_info_str_Flg2.Checked = (waku_info_str_Flg = 2)
        rdowaku_info_str_Flg3.Checked = (waku_info_str_Flg = 3)
        ' Caption settings appear only when captions are on: GroupBox7 for frame mode 0, and
        ' GroupBox9 for modes 1 to 3.
        GroupBox7.Visible = (waku_info_str_Flg = 0 And thumbnail_Info_Flg <> 0)
        GroupBox9.Visible = ((waku_info_str_Flg = 1 Or waku_info_str_Flg = 2 Or waku_info_str_Flg = 3) And thumbnail_Info_Flg <> 0)
        ' Frame mode 3 disables the border and spacing inputs.
        numBorder.Enabled = waku_info_str_Flg <> 3
        numthumbnail_Blank_Space.Enabled = waku_info_str_Flg <> 3

        If str_Inner_Position < 0 OrElse str_Inner_Position > 8 Then str_Inner_Position = 0
        ' Radio buttons are found by name plus index. If any name from 0 to 8 is missing, Find
        ' returns an empty array and the (0) index throws.
        For ii As Byte = 0 To 8
            DirectCast(Me.Controls.Find("optstr_Inner_Position" & ii.ToString(), True)(0), RadioButton).Checked = (str_Inner_Position = ii)
        Next

        If str_Waku_Position < 0 OrElse str_Waku_Position > 2 Then str_Waku_Position = 0
        optstr_Waku_Position0.Checked = (str_Waku_Position = 0)
        optstr_Waku_Position1.Checked = (str_Waku_Position = 1)
        optstr_Waku_Position2.Checked = (str_Waku_Position = 2)

        If thumbnail_Zomm_Flg < 0 OrElse thumbnail_Zomm_Flg > 2 Then thumbnail_Zomm_Flg = 0
        rdothumbnail_Zomm_Flg0.Checked = (thumbnail_Zomm_Flg = 0)
        rdothumbnail_Zomm_Flg1.Checked = (thumbnail_Zomm_Flg = 1)
        rdothumbnail_Zomm_Flg2.Checked = (thumbnail_Zomm_Flg = 2)

        Label15.BackColor = thumbnail_border_color

        Label19.ForeColor = thumbnail_Info_color
        btnsnap_Date_Caption_Color.BackColor = thumbnail_Info_color
        btnthumbnail_Rinkaku_color.BackColor = thumbnail_Rinkaku_color
        Value_Overflow_Range_Check_Set(thumbnail_Rinkaku_color_width, numthumbnail_Rinkaku_color_width, 0)
        Label19.Font = thumbnail_Info_font
        If thumbnail_Info_font.Size > 26 Then Label19.Font = New Font(thumbnail_Info_font.Name, 26, thumbnail_Info_font.Style)

        ' On Mono, formats 1, 2 and 4 fall back to 3 and their buttons are disabled, so only 0, 3,
        ' 5 and 6 stay selectable.
        If Mono_Runtime_Flg Then
            Select Case Output_Image_Format
                Case 1, 2, 4
                    Output_Image_Format = 3
            End Select
            For ii As Byte = 1 To 4
                If ii = 3 Then Continue For
                DirectCast(Me.Controls.Find("optOutput_Image_Format" & ii.ToString(), True)(0), RadioButton).Enabled = False
            Next
        End If
        ' Anything outside 0 to 6 becomes format 1, and format 6 also becomes 1 when WebP cannot
        ' be used.
        If Output_Image_Format < 0 OrElse Output_Image_Format > 6 Then Output_Image_Format = 1
        ' WebP needs libwebp.
        If Output_Image_Format = 6 AndAlso Not Webp_dll_x64_flg Then Output_Image_Format = 1
        optOutput_Image_Format6.Enabled = Webp_dll_x64_flg
        For ii As Byte = 0 To 6
            DirectCast(Me.Controls.Find("optOutput_Image_Format" & ii.ToString(), True)(0), RadioButton).Checked = (Output_Image_Format = ii)
        Next
        ' Transparency is offered only for formats 3 and 6, and direct BMP output only for format
        ' 0. Any other format also forces the direct BMP flag off.
        chkShitaziToka.Enabled = (Output_Image_Format = 3 Or Output_Image_Format = 6)
        chkDirect_bmp_output.Enabled = Output_Image_Format = 0
        If Output_Image_Format <> 0 Then Direct_bmp_output = 0
        chkDirect_bmp_output.Checked = (Direct_bmp_output = 1)
        ' The background colour is locked only when all three hold: transparency is on, frame mode
        ' is not 3, and the format is 3 or 6. With transparency on, frame mode 1 and format 3, the
        ' button is disabled.
        btnOutput_Background_Color.Enabled = Not (thumbnail_toka_Flg = 1 And
                                                  Not (waku_info_str_Flg = 3) And
                                                  (Output_Image_Format = 3 Or Output_Image_Format = 6))
        Label26.Enabled = btnOutput_Background_Color.Enabled
        ' Frame mode 3 is blocked for format 5 and for vertical-text rotation.
        rdowaku_info_str_Flg3.Enabled = Not (Output_Image_Format = 5 Or Tategaki_Rotate_Flg = 1)

        If Excel_Shape_Waku_Flg <> 1 Then Excel_Shape_Waku_Flg = 0
        optExcel_Shape_Waku_Flg0.Checked = (Excel_Shape_Waku_Flg = 0)
        optExcel_Shape_Waku_Flg1.Checked = (Excel_Shape_Waku_Flg = 1)

        Value_Overflow_Range_Check_Set(Output_width, numOutput_width, 1200)
        Value_Overflow_Range_Check_Set(Output_height, numOutput_height, 1800)

        ' A missing output folder is replaced by the desktop path before it is shown.
        If IO.Directory.Exists(Output_Path) = False Then
            Output_Path = desktop_path
        End If
        txtOutput_Path.Text = Output_Path
        ' The status bar shows the full path when it is rooted, and only the last path segment
        ' otherwise.
        ToolStripStatusLabel3.Text = "OutDir : " & If(Path.IsPathRooted(Output_Path), Output_Path, Path.GetFileName(Output_Path))
        chkCreate_subdir_and_save_flg.Checked = (Create_subdir_and_save_flg = 1)

        Value_Overflow_Range_Check_Set(Jpg_Quality_Flg, trkJpg_Quality_Flg, 75)
        ' The quality slider is active only for formats 1, 4 and 5.
        trkJpg_Quality_Flg.Enabled = Output_Image_Format = 1 Or Output_Image_Format = 4 Or Output_Image_Format = 5
        Label11.Enabled = trkJpg_Quality_Flg.Enabled

        txtSaveFileCName.Text = SaveFileCName

        If Output_Sort_Flg < 0 OrElse Output_Sort_Flg > 6 Then Output_Sort_Flg = 0
        For ii As Byte = 0 To 6
            DirectCast(Me.Controls.Find("optOutput_Sort_Flg" & ii.ToString(), True)(0), RadioButton).Checked = (Output_Sort_Flg = ii)
        Next

        If Output_Overwrite_Save_Flg < 0 OrElse Output_Overwrite_Save_Flg > 2 Then Output_Overwrite_Save_Flg = 0
        optOutput_Overwrite_Save_Flg0.Checked = (Output_Overwrite_Save_Flg = 0)
        optOutput_Overwrite_Save_Flg1.Checked = (Output_Overwrite_Save_Flg = 1)
        optOutput_Overwrite_Save_Flg2.Checked = (Output_Overwrite_Save_Flg = 2)

        '縮小処理モード
        If SmoothingMode_Flg < 0 OrElse SmoothingMode_Flg > 2 Then SmoothingMode_Flg = 0
        optSmoothingMode_Flg0.Checked = (SmoothingMode_Flg = 0)
        optSmoothingMode_Flg1.Checked = (SmoothingMode_Flg = 1)
        optSmoothingMode_Flg2.Checked = (SmoothingMode_Flg = 2)

        chkMsgbox_Show_Flg.Checked = (Msgbox_Show_Flg = 1)

        chkBlankImage_Flg.Checked = (BlankImage_Flg = 1)

        Value_Overflow_Range_Check_Set(Font_Height_Max_Rate, numFont_Height_Max_Rate, 20)

        If PDF_Output_Version_Flg < 0 OrElse PDF_Output_Version_Flg > 4 Then PDF_Output_Version_Flg = 2
        ' For example, a flag of 2 gives 1 + (2 + 3) × 0.1 = 1.5. If the control rejects the
        ' value, the catch falls back to flag 2 and 1.5.
        Try
            ' Maps the stored flag 0..4 to a version number 1.3..1.7.
            NumPDF_Output_Version_Flg.Value = 1 + ((PDF_Output_Version_Flg + 3) * 0.1D)
        Catch ex As Exception
            PDF_Output_Version_Flg = 2
            NumPDF_Output_Version_Flg.Value = 1.5D
        End Try
        ' The PDF version input is enabled only for format 4.
        NumPDF_Output_Version_Flg.Enabled = (Output_Image_Format = 4)
        Label17.Enabled = (Output_Image_Format = 4)

        chkTitle_Draw_Flg.Checked = (Title_Draw_Flg = 1)
        grpTitle_Draw_Flg.Enabled = chkTitle_Draw_Flg.Checked
        txtTitle_Draw_Text.Text = Title_Draw_Text
        ' Any out-of-range title page value becomes 1.
        If Title_Draw_Page < 0 OrElse Title_Draw_Page > 2 Then Title_Draw_Page = 1
        For jj As Byte = 0 To 2
            DirectCast(Me.Controls.Find("optTitle_Draw_Page" & jj.ToString(), True)(0), RadioButton).Checked = (Title_Draw_Page = jj)
        Next
        btnTitle_Draw_Color.BackColor = Title_Draw_Color

        chkBikouRan_Flg.Checked = (BikouRan_Flg = 1)
        Value_Overflow_Range_Check_Set(BikouRan_width, numBikouRan_width, 150)
        Value_Overflow_Range_Check_Set(BikouRan_Rows, numBikouRan_Rows, 5)
        Value_Overflow_Range_Check_Set(BikouRan_Bold, numBikouRan_Bold, 1)
        numBikouRan_width.Enabled = chkBikouRan_Flg.Checked
        numBikouRan_Rows.Enabled = chkBikouRan_Flg.Checked
        numBikouRan_Bold.Enabled = chkBikouRan_Flg.Checked

        Button1.Enabled = True
        Button4.Enabled = True

        ' On Mono, drag and drop and the list menu items are turned off, and files are chosen
        ' through the button instead.
        If Mono_Runtime_Flg Then
            Me.AllowDrop = False
            Label13.Text = "一覧にしたい画像を画面下に配置したボタンをクリックして選択してください。"
            Button8.Enabled = False
            UseListStripMenuItem.Visible = False
            ExtraToolStripMenuItem.Visible = False
        End If

        ' The output count is worked out only after every setting it might depend on has been
        ' placed in the controls.
        OutputImage_Count()

        ' Command-line paths are processed only on a first load. If File_List_Check_and_Start
        ' returns True, the form closes at once and form_Open_Flg is left set.
        If ReLoad_Flg = False Then
            'ドラッグアンドドロップされたファイル一覧の取得
            Dim args As String() = My.Application.CommandLineArgs.ToArray()
            If args.Length > 0 Then
                If File_List_Check_and_Start(args, False, False, Me) Then
                    Me.Close()
                    Exit Sub
                End If
            End If
        End If

        ' Clearing the flag last lets user edits from this point on write back to the settings.
        form_Open_Flg = False
    End Sub

    ''' <summary>
    ''' Shows the read-failure warning in English or Japanese, following English_lang_Flg.
    ''' </summary>
    Private Sub File_Reading_Err_Msg()
        MessageBox.Show(If(English_lang_Flg, "Failed to read the files.", "ファイルの読み取りに失敗しました。"),
                        If(English_lang_Flg, "Reading failed", "ファイル読み取り失敗"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub

End Class
