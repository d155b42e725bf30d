Imports System.Drawing.Drawing2D
Imports System.Drawing.Bitmap
Imports System.Security.Cryptography
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Text
Module modOutputImage
    Public Preview_Mode_Flg As Byte = 0

    ''' <summary>
    ''' Cleared at the start of each run and then rebuilt after every drawn thumbnail as "label:
    ''' done/total", for example "…: 14/40".
    ''' </summary>
    Public Output_State_Str As String = ""        '全体の処理状況用
    ''' <summary>
    ''' Set True only after every early exit and the confirmation dialog, and set back to False in
    ''' the common cleanup after the main Try. Paths that leave before it is set never touch it.
    ''' </summary>
    Public Output_Image_Making_Flg As Boolean = False        '全体の処理中フラグ
    ''' <summary>
    ''' Cleared when a run starts and again when it ends. Output_Overwrite_Check raises it when the
    ''' user picks Cancel, and the page loop stops at the next check.
    ''' </summary>
    Public Output_Image_Make_Cancel_Flg As Boolean = False        '全体の処理中キャンセルフラグ
    ''' <summary>
    ''' Copied from Output_Overwrite_Save_Flg at the start of each run. After the first prompt,
    ''' Output_Overwrite_Check turns 0 into 1 or 2, so later pages in the same run are not asked
    ''' again.
    ''' </summary>
    Public Output_Overwrite_Flg As Byte = 0        '全体の上書きフラグ（0:保留,1:常に上書き,2:常に別名で保存）

    ''' <summary>
    ''' Folder for the intermediate JPEGs of PDF output. ImageFile_Output writes there instead of
    ''' the output directory when the format is 4.
    ''' </summary>
    Public ReadOnly Temp_Folder_Path As String = System.IO.Path.GetTempPath()

    ''' <summary>
    ''' Sentinel entry used to pad the last row of a film-strip page. The page loop compares entries
    ''' against it so that padding slots are drawn but not counted as processed images.
    ''' </summary>
    Public Const Span_nullImage_Str As String = "Span_nullImage_Str"

    ''' <summary>
    ''' Carriage return plus line feed built from character codes 13 and 10, used to break lines in
    ''' the message texts.
    ''' </summary>
    Public ReadOnly vbCrLf_str As String = System.Convert.ToChar(13) &
            System.Convert.ToChar(10)


    ''' <summary>
    ''' Demo_Mode_Flg 0 does a real run with the progress form and saved files. Modes 1 and 2 render
    ''' only the first page into frmWizard, and mode 3 into frmPreview. Modes 2 and 3 use a built-in
    ''' sample image for every slot instead of the files. When zip_file_flg is set, All_FileName is
    ''' not read and entries are index strings into copy_fileObject. frm owns the final dialogs.
    ''' </summary>
    Public Sub Output_Image_Making(All_FileName() As String, Demo_Mode_Flg As Byte,
                                   frm As Form)
        Try

            ' Ignores the call while a run is in progress, for example a second click handled
            ' during one of the DoEvents calls below.
            If Output_Image_Making_Flg Then Exit Sub

            Dim Output_File_Path As String
            Dim thumbnail_Count As Integer
            Dim Output_image_load As System.Drawing.Image
            Dim Output_image As Bitmap
            Dim Graphics_Work As Graphics
            Dim Title_Height As Integer
            Dim i_thumbnail As Integer
            Dim thumbnail_Base_Width As Integer
            Dim thumbnail_Info_Space As Integer
            Dim i_Hebi As Integer
            Dim thumbnail_Base_Height As Integer
            Dim thumbnail_Total_Width As Integer
            Dim thumbnail_Total_Height As Integer
            Dim thumbnail_max_v As Integer
            Dim thumbnail_max_h As Integer
            Dim thumbnail_Total As Integer
            Dim Page_Count As Integer
            Dim html_Count As Integer
            Dim Page_Total As Integer
            Dim DoPage_StartDate As Date
            Dim Output_Directory_Info As String
            Dim Total_time As String

            Output_State_Str = ""

            'ファイルの処理にExcelを使用している途中だったら、停止
            Excel_Flg_Doing = False

            ' Format 5 is handled entirely by Output_ExcelFile_Making. Exit Try skips the grid
            ' code but still reaches the cleanup after the Try, so the flags are reset and the
            ' forms restored.
            If Output_Image_Format = 5 AndAlso Demo_Mode_Flg = 0 Then
                'ExcelFile出力
                Call Output_ExcelFile_Making(All_FileName, frm)
                Erase All_FileName
                Exit Try
            End If

            Dim All_FileName_Count As Integer = 0

            ' For zip sources the count comes from copy_fileObject, and each slot later gets its
            ' index as a string rather than a path.
            If Not zip_file_flg Then
                All_FileName_Count = All_FileName.Length
            Else
                All_FileName_Count = copy_fileObject.Count
            End If

            '上部タイトル高さ
            Title_Height = 0
            ' The title band height is measured once, against a throwaway Graphics on the resource
            ' base image. The placeholder "タイトル" is used when the text is empty, so the band has
            ' the font's line height and every page reserves the same space.
            If Title_Draw_Flg = 1 Then
                Using bmp = My.Resources.下地データ, bmp_g = Graphics.FromImage(bmp)
                    Dim String_Size = bmp_g.MeasureString(If(Title_Draw_Text = "", "タイトル", Title_Draw_Text), Title_Draw_Font)
                    Title_Height = CInt(String_Size.Height)
                End Using
            End If

            ' Running count of real thumbnails over all pages. It feeds thumbnail_Info_str_Get,
            ' the progress text and the final report.
            thumbnail_Count = 0
            'サムネ間隔
            i_thumbnail = If(waku_info_str_Flg = 3, 0, thumbnail_Blank_Space)
            'サムネ基礎幅
            thumbnail_Base_Width = thumbnail_width + i_thumbnail
            ' The memo column widens every cell, so it also lowers the number of columns that fit.
            If BikouRan_Flg <> 0 Then
                '備考欄有り
                thumbnail_Base_Width += BikouRan_width
            End If

            'サムネ情報基礎幅
            thumbnail_Info_Space = 0
            ' Running row label for the numbering margin, carried across pages so each page
            ' continues from the previous page's last row.
            i_Hebi = 0
            'サムネ基礎高さ
            thumbnail_Base_Height = thumbnail_height + i_thumbnail

            thumbnail_Total_Width = 0
            thumbnail_Total_Height = 0

            ' Adding one gap before dividing lets the last column go without a trailing gap.
            ' Example: width 1000, margins 20+20, thumbnail 150, gap 10 gives cell 160 and
            ' (1000+10-40)\160 = 6 columns, which use 6*160-10 = 950 of the 960 pixels.
            thumbnail_max_v = (Output_width + i_thumbnail - Blank_SpaceL - Blank_SpaceR - thumbnail_Info_Space) \ thumbnail_Base_Width
            ' Rows are worked out the same way, after the title band is taken off the height.
            thumbnail_max_h = (Output_height - Title_Height + i_thumbnail - Blank_SpaceT - Blank_SpaceB - thumbnail_Info_Space) \ thumbnail_Base_Height

            ' The capacity comes from the unswapped grid, so swapping for vertical writing below
            ' does not change how many thumbnails a page holds.
            thumbnail_Total = (thumbnail_max_v * thumbnail_max_h)

            ' In vertical writing the page is composed lying on its side and rotated at the end,
            ' so the column and row counts and the cell width and height trade places.
            If Tategaki_Rotate_Flg = 1 Then
                Dim i = thumbnail_max_v
                thumbnail_max_v = thumbnail_max_h
                thumbnail_max_h = i
                i = thumbnail_Base_Width
                thumbnail_Base_Width = thumbnail_Base_Height
                thumbnail_Base_Height = i
            End If

            ' A capacity of zero or less means one cell does not fit on the page. The run stops
            ' here, before any flag or form is changed.
            If thumbnail_Total <= 0 Then
                MessageBox.Show(If(Not English_lang_Flg,
                                "サムネ画像の設定サイズが、" & vbCrLf_str &
                                "出力画像の設定サイズを上回っている可能性があります。" & vbCrLf_str &
                                vbCrLf_str &
                                "出力設定を、もう一度確認してください。",
                               Message_English_Change(136)), "設定エラーです。", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            html_Count = 0
            Page_Count = 0
            ' Ceiling division. For example, 25 files at 12 per page gives 24\12+1 = 3 pages.
            ' Because \ truncates toward zero, zero files still gives 1.
            Page_Total = (All_FileName_Count - 1) \ thumbnail_Total + 1
            Output_File_Path = ""

            ' The confirmation shows the counts computed above, and only for real runs. Answering
            ' No leaves before any state changes.
            If Msgbox_Show_Flg = 1 AndAlso Demo_Mode_Flg = 0 Then
                If Not English_lang_Flg Then
                    If MessageBox.Show("画像一覧を作成する処理を、開始しますか？" & vbCrLf_str &
                                       vbCrLf_str &
                                       "■処理画像数：" & All_FileName_Count.ToString & vbCrLf_str &
                                       "■サムネイル1つに要するサイズ：(横)" & thumbnail_Base_Width.ToString & "pxｘ (縦)" & thumbnail_Base_Height.ToString & "px" & vbCrLf_str &
                                       "      (余白分を含む)" & vbCrLf_str &
                                       "■サムネイルの並び：(横)" & thumbnail_max_v.ToString & "個ｘ (縦)" & thumbnail_max_h.ToString & "個" & vbCrLf_str &
                                       "■作成予定のページ数：" & Page_Total.ToString & vbCrLf_str &
                                       "■接頭語：" & SaveFileC_TrueName & vbCrLf_str &
                                       "■並びの方向：" & If(Tategaki_Rotate_Flg = 0, "横書き(→)", "縦書き(↓)"), "開始の確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly) = vbNo Then Exit Sub
                Else
                    If MessageBox.Show(Message_English_Change(138) & vbCrLf_str &
                                       vbCrLf_str &
                                       Message_English_Change(139) & " : " & All_FileName_Count.ToString & vbCrLf_str &
                                       Message_English_Change(37) & " : " & thumbnail_max_v.ToString & " x " & thumbnail_max_h.ToString & vbCrLf_str &
                                       Message_English_Change(140) & " : " & Page_Total.ToString & vbCrLf_str &
                                       Message_English_Change(103) & " : " & SaveFileC_TrueName & vbCrLf_str &
                                       Message_English_Change(91) & " : " & If(Tategaki_Rotate_Flg = 0, Message_English_Change(89), Message_English_Change(90)), Message_English_Change(141), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly) = vbNo Then Exit Sub
                End If
            End If

            '処理中の時刻保存
            DoPage_StartDate = DateTime.Now

            ' Both flags are set only now, so every exit above leaves them untouched.
            Output_Image_Make_Cancel_Flg = False
            Output_Image_Making_Flg = True

            Output_Overwrite_Flg = Output_Overwrite_Save_Flg

            ' The progress bar counts pages, not thumbnails, so its maximum is Page_Total.
            If Demo_Mode_Flg = 0 Then
                Form1.Visible = False
                frmProgress.Show()
                'ProgressBarの設定
                With frmProgress.ProgressBar1
                    .Minimum = 0
                    .Maximum = Page_Total
                    .Value = 0
                    frmProgress.Label1.Text = If(Not English_lang_Flg, "処理ページ数", Message_English_Change(180)) & "：" & .Value.ToString & "/" & .Maximum.ToString
                End With

                ' For PDF the target file is checked first. The check returns True only when the
                ' user picks Cancel, which also raises the cancel flag, so the jump lands on
                ' PDF_Output and takes the clean-up branch there. The check can also change the
                ' path passed in.
                If Output_Image_Format = 4 Then        ' pdf指定
                    Output_pdf_Path = System.IO.Path.Combine(Output_Path, SaveFileC_TrueName & ".pdf")
                    If Output_Overwrite_Check(Output_pdf_Path, False) Then
                        GoTo PDF_Output
                    End If
                End If
            Else
                ' The wizard is disabled while the preview renders. DoEvents lets that change
                ' paint before the heavy drawing starts.
                If Demo_Mode_Flg = 1 OrElse Demo_Mode_Flg = 2 Then
                    frmWizard.Enabled = False
                End If
                Application.DoEvents()
            End If

            ' Only real runs ask for an output directory. Demo runs save nothing, so the variable
            ' stays empty.
            Output_Directory_Info = ""
            If Demo_Mode_Flg = 0 Then
                Output_Directory_Info = Get_Output_Directory(SaveFileC_TrueName)
            End If

            ' px is the index of the first file on each page. The bound is inclusive, so when the
            ' count is an exact multiple an extra pass finds nothing left. Example: 24 files at 12
            ' per page gives px = 0, 12, 24, and at 24 the remaining count is 0 and the loop ends.
            For px = 0 To All_FileName_Count Step thumbnail_Total
                Dim Start_Page_Count = All_FileName_Count - px
                If Start_Page_Count <= 0 Then
                    Exit For
                End If

                ' Every page is full except possibly the last, which takes the remainder.
                Dim thumbnail_file_Max As Integer = 0
                If Start_Page_Count <= thumbnail_Total Then
                    thumbnail_file_Max = Start_Page_Count
                Else
                    thumbnail_file_Max = thumbnail_Total
                End If
                ' One_Page_File holds this page's entries. For zip sources these are the global
                ' indexes as text, for example "12" to "23" on the second page.
                Dim One_Page_File(thumbnail_file_Max - 1) As String
                If Not zip_file_flg Then
                    System.Array.Copy(All_FileName, px, One_Page_File, 0, thumbnail_file_Max)
                Else
                    For i = px To px + (thumbnail_file_Max - 1)
                        One_Page_File(i - px) = i.ToString
                    Next
                End If
                ' A single partial row with no title is cut to exactly its thumbnails. Otherwise
                ' the width covers whole columns, taken from the height in vertical writing
                ' because the composed image is sideways.
                If thumbnail_file_Max <= thumbnail_max_v AndAlso Title_Draw_Flg <> 1 Then
                    thumbnail_Total_Width = thumbnail_file_Max * thumbnail_Base_Width
                ElseIf Tategaki_Rotate_Flg = 1 Then
                    thumbnail_Total_Width = ((Output_height + i_thumbnail - Title_Height - Blank_SpaceT - Blank_SpaceB) \ thumbnail_Base_Width) * thumbnail_Base_Width
                Else
                    thumbnail_Total_Width = ((Output_width + i_thumbnail - Blank_SpaceL - Blank_SpaceR) \ thumbnail_Base_Width) * thumbnail_Base_Width
                    ' Film-strip layout pads the last row with sentinels so that the strip and its
                    ' frame run the full width. Example: 7 files and 3 columns gives
                    ' Position_max_count 3 (3*3 = 9 ≥ 7), and slots 7 and 8 are padded.
                    If waku_info_str_Flg = 3 Then
                        Dim Position_max_count As Integer = 0
                        Do
                            Position_max_count += 1
                        Loop Until Position_max_count * thumbnail_max_v >= thumbnail_file_Max
                        For Copy_point As Integer = thumbnail_file_Max To Position_max_count * thumbnail_max_v - 1
                            ReDim Preserve One_Page_File(Copy_point)
                            One_Page_File(Copy_point) = Span_nullImage_Str
                        Next
                    End If
                End If
                ' The height is the number of rows needed times the cell height. In vertical
                ' writing with a title the full page capacity is used, so the rotated title is
                ' centred on a full-size page even when the last page is short.
                If (Tategaki_Rotate_Flg = 1) AndAlso (Title_Draw_Flg = 1) Then
                    thumbnail_Total_Height = ((thumbnail_Total - 1) \ thumbnail_max_v + 1) * thumbnail_Base_Height
                Else
                    thumbnail_Total_Height = ((thumbnail_file_Max - 1) \ thumbnail_max_v + 1) * thumbnail_Base_Height
                End If
                ' Title and margins go on the axis that ends up vertical. For vertical writing
                ' that is the width now, because the final 90° clockwise turn brings the left edge
                ' to the top.
                If (Tategaki_Rotate_Flg = 1) Then
                    thumbnail_Total_Width += Title_Height
                    thumbnail_Total_Width += (Blank_SpaceT + Blank_SpaceB)
                    thumbnail_Total_Height += (Blank_SpaceL + Blank_SpaceR)
                Else
                    thumbnail_Total_Height += Title_Height
                    thumbnail_Total_Height += (Blank_SpaceT + Blank_SpaceB)
                    thumbnail_Total_Width += (Blank_SpaceL + Blank_SpaceR)
                End If


                ' The numbering margin takes one band on each axis.
                thumbnail_Total_Height += thumbnail_Info_Space
                thumbnail_Total_Width += thumbnail_Info_Space

                ' The gap was counted once per cell. Removing one leaves no gap after the last
                ' column or row.
                If i_thumbnail > 0 Then
                    thumbnail_Total_Width -= i_thumbnail
                    thumbnail_Total_Height -= i_thumbnail
                End If
                '-------------　出力ビットマップの空データ取得　------------------------
                Output_image_load = Nothing
                Try
                    ' The transparent base resource is used only when transparency is requested
                    ' for PNG (3) or WebP (6), the formats written here that keep alpha.
                    If thumbnail_toka_Flg = 1 AndAlso (Output_Image_Format = 3 Or Output_Image_Format = 6) Then
                        Output_image_load = My.Resources.下地データ_透過_
                    Else
                        Output_image_load = My.Resources.下地データ
                    End If
                Catch ex As Exception
                    Try
                        ' If the resource cannot be loaded, a white 126x132 bitmap is used
                        ' instead, and if that fails too, a blank one. Either is stretched to page
                        ' size next.
                        Using Temp_Bmp = New Bitmap(126, 132)
                            Using Temp_Bmp_g = Graphics.FromImage(Temp_Bmp)
                                Temp_Bmp_g.FillRectangle(Brushes.White, 0, 0, 126, 132)
                                Temp_Bmp_g.Dispose()
                                Output_image_load = Temp_Bmp.Clone
                            End Using
                            Temp_Bmp.Dispose()
                        End Using
                    Catch ex2 As Exception
                        Output_image_load = New Bitmap(126, 132)
                    End Try
                End Try
                '-------------------------------------------------------------------
                Output_image = New Bitmap(Output_image_load, thumbnail_Total_Width, thumbnail_Total_Height)
                ' The resized page is an independent copy, so the source image can be disposed at
                ' once.
                Output_image_load.Dispose()
                Graphics_Work = Nothing
                Graphics_Work = Graphics.FromImage(Output_image)
                ' The background is filled only inside the margins. It is skipped for film-strip
                ' pages and for transparent output. When rotated, Blank_SpaceT is the left offset
                ' and Blank_SpaceR the top offset, because those edges become top and right after
                ' the final turn.
                If waku_info_str_Flg <> 3 Then
                    If Not (thumbnail_toka_Flg = 1 AndAlso (Output_Image_Format = 3 Or Output_Image_Format = 6)) Then
                        If Tategaki_Rotate_Flg = 1 Then
                            Using brush As New SolidBrush(System.Drawing.Color.FromArgb(255, Output_Background_Color))
                                Graphics_Work.FillRectangle(brush, Blank_SpaceT, Blank_SpaceR, Output_image.Width - Blank_SpaceT - Blank_SpaceB, Output_image.Height - Blank_SpaceL - Blank_SpaceR)
                            End Using
                        Else
                            Using brush As New SolidBrush(System.Drawing.Color.FromArgb(255, Output_Background_Color))
                                Graphics_Work.FillRectangle(brush, Blank_SpaceL, Blank_SpaceT, Output_image.Width - Blank_SpaceL - Blank_SpaceR, Output_image.Height - Blank_SpaceT - Blank_SpaceB)
                            End Using
                        End If
                    End If
                End If

                SmoothingMode_Set(Graphics_Work)
                If Title_Draw_Flg = 1 Then
                    Dim Draw_Title_Text As String = If(Title_Draw_Text = "", "タイトル", Title_Draw_Text)
                    ' Page_Count counts saved pages, so the title shows the number of the page
                    ' being built. Example: third page of five with mode 2 reads "Title 3/5". In
                    ' demo runs it always shows 1.
                    If Title_Draw_Page = 1 Then
                        Draw_Title_Text &= " " & (Page_Count + 1).ToString
                    ElseIf Title_Draw_Page = 2 Then
                        Draw_Title_Text &= " " & (Page_Count + 1).ToString & "/" & Page_Total.ToString
                    End If
                    ' The measured width is used to centre the title.
                    Dim String_Size = Graphics_Work.MeasureString(Draw_Title_Text, Title_Draw_Font)
                    Dim String_width = CInt(String_Size.Width)

                    'サムネイル並び画像合成
                    '------------------------------------------------------------------------
                    If Tategaki_Rotate_Flg = 1 Then
                        '空白欄に描写
                        Using bmp_a = New Bitmap(String_width, Title_Height)

                            ' In vertical writing the title is drawn on its own strip, so it can
                            ' be turned independently of the thumbnails.
                            Using bmp_g2 = Graphics.FromImage(bmp_a)
                                bmp_FillRectangle(bmp_g2, thumbnail_Total_Width, thumbnail_Total_Height)
                                Using title_brush As New SolidBrush(System.Drawing.Color.FromArgb(255, Title_Draw_Color))
                                    bmp_g2.DrawString(Draw_Title_Text, Title_Draw_Font, title_brush, 0, 0)
                                End Using
                                bmp_g2.Dispose()
                            End Using
                            ' The strip is turned 270° and placed at the left edge, centred on the
                            ' height. The final 90° clockwise turn of the page brings it back
                            ' upright and centred at the top.
                            bmp_a.RotateFlip(RotateFlipType.Rotate270FlipNone)
                            Graphics_Work.DrawImage(bmp_a, Blank_SpaceT, (Output_image.Height - bmp_a.Height) \ 2)
                            bmp_a.Dispose()
                        End Using
                    Else
                        '空白欄に描写
                        Using title_brush As New SolidBrush(System.Drawing.Color.FromArgb(255, Title_Draw_Color))
                            ' Centred horizontally on the top margin, just above the grid, which
                            ' starts Title_Height lower.
                            Graphics_Work.DrawString(Draw_Title_Text, Title_Draw_Font, title_brush, (Output_image.Width - String_width) \ 2, Blank_SpaceT)
                        End Using
                    End If
                End If
                '番号
                If thumbnail_Info_Space > 0 Then
                    ' The label overlay is drawn on a transparent page-sized bitmap, then laid
                    ' over the page. Row labels continue i_Hebi from earlier pages. Column labels
                    ' restart at 1 on every page and are converted by Excel_Number_to_ColString.
                    Using bmp_thum_wk = New System.Drawing.Bitmap(My.Resources.下地データ_透過_, Output_width, Output_height)
                        Using bmp_g2 = Graphics.FromImage(bmp_thum_wk)
                            Using brush = New SolidBrush(Color.Cyan)
                                Dim tx_Start_Y As Integer = Output_height - thumbnail_Info_Space
                                bmp_g2.FillRectangle(brush, 0, thumbnail_Info_Space - 1, thumbnail_Info_Space - Blank_SpaceL, thumbnail_Total_Height)
                                Dim String_Size_H = bmp_g2.MeasureString("0", Title_Draw_Font)
                                ' Starts the first label half a cell down, offset by the margin
                                ' and half the glyph height, so each number sits roughly in the
                                ' middle of its row.
                                Dim Title_Height_2 = thumbnail_Base_Height \ 2 + (thumbnail_Info_Space - 1) - CLng(String_Size_H.Height) \ 2
                                For row = Title_Height_2 To Output_height Step thumbnail_Base_Height
                                    i_Hebi += 1
                                    bmp_g2.DrawString(i_Hebi.ToString, Title_Draw_Font, New SolidBrush(Color.Black), New PointF(0, row))
                                Next row

                                Dim tx_Start_X As Integer = Output_width - thumbnail_Info_Space
                                Dim i_Tate As Integer = 0
                                Dim txt_Start_Y As Integer = 0
                                If Title_Draw_Flg = 1 Then
                                    txt_Start_Y += Title_Height
                                End If
                                bmp_g2.FillRectangle(brush, thumbnail_Info_Space - 1, txt_Start_Y, thumbnail_Total_Width, thumbnail_Info_Space - Blank_SpaceT)
                                ' The same centring applies to the column labels along the top,
                                ' below any title.
                                Dim Title_width2 = thumbnail_Base_Width \ 2 + (thumbnail_Info_Space - 1) - CLng(String_Size_H.Width) \ 2
                                '上
                                For col = Title_width2 To Output_width Step thumbnail_Base_Width
                                    i_Tate += 1
                                    bmp_g2.DrawString(Excel_Number_to_ColString(i_Tate), Title_Draw_Font, New SolidBrush(Color.Black), New PointF(col, txt_Start_Y))
                                Next col

                            End Using
                        End Using
                        Graphics_Work.DrawImage(bmp_thum_wk, 0, 0)
                    End Using
                End If

                ' Despite its name, this is the slot index on the page. Its value Mod the column
                ' count gives the column, and its value \ the column count gives the row.
                Dim Output_Page_Width As Integer = 0        'Output_image_loadにサムネイルを、縦列に揃えるにあたって、ページ「作図」上のサムネイルの横座標
                ' Counts thumbnails for which bf_thumbnail_image_Get left its flag False. The page
                ' is saved or shown only when this is above zero.
                Dim next_page_flg As Integer = 0        '次ページ作成フラグ（次ページ作成=1）

                ' In film-strip layout this loop also visits the padding sentinels.
                For Each file_Info In One_Page_File
                    ' The caption uses the running count, so it numbers images across all pages.
                    Dim thumbnail_Info_str = thumbnail_Info_str_Get(thumbnail_Count, file_Info)
                    Try
                        Dim thumbnail_image As System.Drawing.Bitmap = Nothing
                        Dim thumbnail_image_Flg As Boolean = False
                        ' Demo modes 2 and 3 put the same sample resource in every slot. The other
                        ' modes load the real thumbnail and the flag through ByRef arguments.
                        If Demo_Mode_Flg = 2 OrElse Demo_Mode_Flg = 3 Then
                            thumbnail_image = thumbnail_Image_Get(My.Resources._2012_08_24_tsu_12, thumbnail_Info_str)
                        Else
                            Call bf_thumbnail_image_Get(thumbnail_image, thumbnail_image_Flg, file_Info, thumbnail_Info_str)
                        End If

                        ' A missing thumbnail takes no slot, so the next image moves into its
                        ' place and no gap is left.
                        If Not thumbnail_image Is Nothing Then
                            '---------    備考欄削除　　----------
                            If BikouRan_Flg = 1 Then
                                BikouRan_Set(thumbnail_image)
                            End If
                            ' Example: 6 columns, cell 160x170, slot 8 gives column 2 and row 1,
                            ' so X = 320 and Y = 170, before the title and margin offsets.
                            Dim Draw_X = (Output_Page_Width Mod thumbnail_max_v) * thumbnail_Base_Width
                            Dim Draw_Y = (Output_Page_Width \ thumbnail_max_v) * thumbnail_Base_Height
                            ' Each thumbnail is turned 270° so that the page's final 90° turn
                            ' shows it upright. The title band is then on the X axis.
                            If Tategaki_Rotate_Flg = 1 Then
                                thumbnail_image.RotateFlip(RotateFlipType.Rotate270FlipNone)
                                Draw_X += Title_Height
                                Draw_X += Blank_SpaceT
                                Draw_Y += Blank_SpaceR
                            Else
                                Draw_Y += Title_Height
                                Draw_Y += Blank_SpaceT
                                Draw_X += Blank_SpaceL
                            End If
                            Draw_Y += thumbnail_Info_Space
                            Draw_X += thumbnail_Info_Space
                            Graphics_Work.DrawImage(thumbnail_image, Draw_X, Draw_Y)

                            '次のサムネイル準備
                            If file_Info <> Span_nullImage_Str Then thumbnail_Count += 1

                            ' Sentinel slots are drawn but are not counted in thumbnail_Count.
                            Output_State_Str = If(Not English_lang_Flg, "処理済画像", Message_English_Change(179)) &
                                               ": " & thumbnail_Count.ToString & "/" & All_FileName_Count.ToString
                            Output_Page_Width += 1
                            ' Only thumbnails whose flag stayed False make the page worth output.
                            If thumbnail_image_Flg = False Then
                                next_page_flg += 1
                            End If

                        End If

                        ' A failure on one file is swallowed, so the rest of the page is still
                        ' drawn.
                        If Not thumbnail_image Is Nothing Then thumbnail_image.Dispose()
                        thumbnail_image = Nothing
                    Catch ex As Exception
                    End Try

                    ' Cancellation is checked after every thumbnail. The DoEvents that follows
                    ' lets the progress form's controls run during long pages.
                    If Output_Image_Make_Cancel_Flg Then Exit For
                    'あまりにも時間がかかりすぎる場合、途中でキャンセルも想定する
                    Application.DoEvents()
                Next

                'サムネイル並び画像合成
                '------------------------------------------------------------------------
                If Tategaki_Rotate_Flg = 1 Then
                    ' Turns the sideways composition upright for vertical writing.
                    Output_image.RotateFlip(RotateFlipType.Rotate90FlipNone)
                End If

                ' A page where nothing counted is neither saved nor previewed, and Page_Count is
                ' not advanced.
                If next_page_flg > 0 Then
                    '------　フィルムの枠描写　-------
                    If waku_info_str_Flg = 3 AndAlso posFilm_HeightSize > 0 Then
                        ' Film frames go on one strip row at a time, stepping by thumbnail_height
                        ' from just below the title and top margin and stopping at the bottom
                        ' margin. posFilm_Image_Set returns the image that replaces the page.
                        For i = 0 To thumbnail_Total_Height - Blank_SpaceT - Blank_SpaceB Step thumbnail_height
                            Dim hyouji_y = i + Title_Height + Blank_SpaceT
                            If hyouji_y >= thumbnail_Total_Height - Blank_SpaceB Then Exit For
                            Output_image = posFilm_Image_Set(Output_image, hyouji_y)
                        Next
                    End If

                    ' Optional extra 270° turn of the finished page, applied after the film frame.
                    If Output_Image_90Rotate_Flg = 1 Then
                        Output_image.RotateFlip(RotateFlipType.Rotate270FlipNone)
                    End If
                    ' Previews are shown at half size. The old PictureBox image is disposed first,
                    ' and a clone is stored because the Using block disposes the thumbnail.
                    If Demo_Mode_Flg = 1 OrElse Demo_Mode_Flg = 2 OrElse Demo_Mode_Flg = 3 Then

                        Try
                            If Demo_Mode_Flg = 1 OrElse Demo_Mode_Flg = 2 Then
                                If Not frmWizard.PictureBox1.Image Is Nothing Then
                                    frmWizard.PictureBox1.Image.Dispose()
                                    frmWizard.PictureBox1.Image = Nothing
                                End If
                                Using bmp_thum = Output_image.GetThumbnailImage(CInt(Output_image.Width * 0.5), CInt(Output_image.Height * 0.5), New System.Drawing.Image.GetThumbnailImageAbort(AddressOf thm_dummy), System.IntPtr.Zero)
                                    frmWizard.PictureBox1.Image = bmp_thum.Clone
                                End Using
                            Else
                                If Not frmPreview.PictureBox1.Image Is Nothing Then
                                    frmPreview.PictureBox1.Image.Dispose()
                                    frmPreview.PictureBox1.Image = Nothing
                                End If
                                Using bmp_thum = Output_image.GetThumbnailImage(CInt(Output_image.Width * 0.5), CInt(Output_image.Height * 0.5), New System.Drawing.Image.GetThumbnailImageAbort(AddressOf thm_dummy), System.IntPtr.Zero)
                                    frmPreview.PictureBox1.Image = bmp_thum.Clone
                                End Using
                            End If
                        Catch ex As Exception
                        End Try
                    Else
                        '--------------------------------------------------
                        '画像保存処理
                        '--------------------------------------------------
                        Output_File_Path = ImageFile_Output(Output_image, SaveFileC_TrueName & "[" & Page_Count.ToString("000") & "]", False, Output_Directory_Info)
                        ' Counts every page handed to ImageFile_Output, even one that returned an
                        ' empty path.
                        Page_Count += 1
                    End If
                End If

                '------------- 画像出力処理終了 -------------

                Graphics_Work.Dispose()
                ' Each page's Graphics and bitmap are released before the next page, so memory
                ' stays at about one page.
                Output_image.Dispose()
                ' Demo runs render only the first page. Exit Try goes straight to the cleanup.
                If Demo_Mode_Flg = 1 OrElse Demo_Mode_Flg = 2 OrElse Demo_Mode_Flg = 3 Then
                    Exit Try
                End If
                '-----------　プログレスバーの表示　------------
                html_Count += 1
                ' html_Count counts loop passes, including pages with nothing to save, so the bar
                ' still reaches the end. UI errors are ignored.
                Try
                    With frmProgress.ProgressBar1
                        .Value = html_Count
                        frmProgress.Label1.Text = If(Not English_lang_Flg, "処理ページ数", Message_English_Change(180)) & "：" & .Value.ToString & "/" & .Maximum.ToString
                    End With
                Catch ex As Exception
                End Try
                '-----------　処理中断　-------------

                If Output_Image_Make_Cancel_Flg Then Exit For
                ' Lets the progress form repaint and handle its cancel control between pages.
                Application.DoEvents()
            Next

' Reached after the loop, or directly from the PDF overwrite check when the user cancels.
PDF_Output:
            'pdfファイル出力
            If Output_Image_Format = 4 Then
                ' With a cancel or no collected JPEGs, the run counts as cancelled and the
                ' temporary images are deleted. Otherwise Output_File_Path is pointed at the PDF,
                ' so the existence check below tests the PDF, not the last JPEG.
                If Output_Image_Make_Cancel_Flg = True Or Convert_Image_FilePath_List.Count <= 0 Then
                    Output_Image_Make_Cancel_Flg = True
                    Temp_Image_Delete_For_PDF()
                Else
                    Output_File_Path = Output_pdf_Path
                    frmPDFConvert.ShowDialog()
                End If
            End If

            ' Fills the bar before the report, even when the run was cancelled early.
            frmProgress.ProgressBar1.Value = frmProgress.ProgressBar1.Maximum
            ' Elapsed time from just after the confirmation, so time spent in that dialog is not
            ' counted.
            Total_time = FormatHHMMSS(DateTime.Now - DoPage_StartDate)
            ' Dialogs are shown only when Msgbox_Show_Flg is 1. Otherwise a system sound reports
            ' the result.
            If Msgbox_Show_Flg = 1 Then
                If Output_Image_Make_Cancel_Flg Then
                    If Output_Image_Format = 4 Then
                        MessageBox.Show(If(Not English_lang_Flg,
                                       "処理が中断されたか、対象の画像が取得できませんでした。",
                                        Message_English_Change(181)), "処理中断", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Else
                        ' Briefly making frm topmost and calling SetForegroundWindow brings it to
                        ' the front, so its dialog is not hidden behind other windows while Form1
                        ' is invisible.
                        frm.Activate()
                        frm.TopMost = True
                        Call SetForegroundWindow(frm.Handle)
                        frm.TopMost = False
                        If MessageBox.Show(frm, If(Not English_lang_Flg,
                                           "処理が中断されました。対象の画像が取得できませんでした。" & Environment.NewLine &
                                           "処理数：", Message_English_Change(181) & vbCrLf_str) & thumbnail_Count.ToString & "　ページ数：" & Page_Count.ToString & vbCrLf_str &
                                           "出力先フォルダを開きますか？", "処理中断", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = vbYes Then
                            ' The folder is opened through the shell. A missing or unopenable
                            ' folder gets the same not-found message.
                            If Not Output_Directory_Info Is Nothing Then
                                If System.IO.Directory.Exists(Output_Directory_Info) Then
                                    'ファイルが存在する場合
                                    Try
                                        Process.Start(New ProcessStartInfo(Output_Directory_Info) With {
                            .UseShellExecute = True})
                                    Catch ex As Exception
                                        MessageBox.Show(If(Not English_lang_Flg,
                                                           "開くフォルダが見つかりませんでした。",
                                                           Message_English_Change(185)) & vbCrLf_str & Output_Path, "ファイル不明", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                    End Try
                                Else
                                    MessageBox.Show(If(Not English_lang_Flg,
                                                   "開くフォルダが見つかりませんでした。",
                                                   Message_English_Change(185)) & vbCrLf_str & Output_Path, "ファイル不明", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                End If
                            End If
                        End If
                    End If
                Else
                    ' Success is judged by the saved page count and by whether the last returned
                    ' path exists. ImageFile_Output returns an empty path on failure, so that case
                    ' fails the File.Exists test too.
                    If Page_Count = 0 OrElse Not System.IO.File.Exists(Output_File_Path) Then
                        MessageBox.Show(If(Not English_lang_Flg,
                                           "残念ながら、" & vbCrLf_str &
                                           "今回、処理したファイルが、全て、壊れていたり、" & vbCrLf_str &
                                           "パスワードが付いていたり。などの理由により" & vbCrLf_str &
                                           "今回の処理＆出力されたファイルは、ありません。",
                                           Message_English_Change(182)), "ゼロカウント結果", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Else
                        ' A single page or a PDF offers to open the file itself. Several images
                        ' offer the folder instead.
                        If (Page_Count = 1 OrElse Output_Image_Format = 4) AndAlso System.IO.File.Exists(Output_File_Path) Then
                            frm.Activate()
                            frm.TopMost = True
                            Call SetForegroundWindow(frm.Handle)
                            frm.TopMost = False
                            '　出力先のフォルダと出力したファイルを開く
                            If MessageBox.Show(frm, If(Not English_lang_Flg,
                                           "処理が終了しました。" & vbCrLf_str &
                                           "処理数：" & thumbnail_Count.ToString & "　ページ数：" & Page_Count.ToString & "　処理時間：" & Total_time & vbCrLf_str &
                                           "出力ファイルを開きますか？",
                                           Message_English_Change(183) & vbCrLf_str &
                                           Message_English_Change(140) & " : " & Page_Count.ToString & vbCrLf_str &
                                           Total_time), "処理終了", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = vbYes Then
                                If System.IO.File.Exists(Output_File_Path) Then
                                    'ファイルが存在する場合
                                    Try
                                        Process.Start(New ProcessStartInfo(Output_File_Path) With {
                                    .UseShellExecute = True})
                                    Catch ex As Exception
                                        MessageBox.Show(If(Not English_lang_Flg,
                                                       "開くファイルが見つかりませんでした。",
                                                       Message_English_Change(1)) & vbCrLf_str & Output_File_Path, "ファイル不明", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                    End Try
                                Else
                                    MessageBox.Show(If(Not English_lang_Flg,
                                                "開くファイルが見つかりませんでした。",
                                                Message_English_Change(1)) & vbCrLf_str & Output_File_Path, "ファイル不明", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                End If
                            End If
                        Else
                            ' Same foreground handling as above, this time before offering to open
                            ' the output folder.
                            frm.Activate()
                            frm.TopMost = True
                            Call SetForegroundWindow(frm.Handle)
                            frm.TopMost = False
                            '　出力先のフォルダと出力したファイルを開く
                            If MessageBox.Show(frm, If(Not English_lang_Flg,
                                           "処理が終了しました。" & vbCrLf_str &
                                           "処理数：" & thumbnail_Count.ToString & "　ページ数：" & Page_Count.ToString & "　処理時間：" & Total_time & vbCrLf_str &
                                           "出力先フォルダを開きますか？",
                                           Message_English_Change(184) & vbCrLf_str &
                                           Message_English_Change(140) & " : " & Page_Count.ToString & vbCrLf_str &
                                           Total_time), "処理終了", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = vbYes Then
                                If System.IO.Directory.Exists(Output_Directory_Info) Then
                                    'ファイルが存在する場合
                                    Try
                                        Process.Start(New ProcessStartInfo(Output_Directory_Info) With {
                            .UseShellExecute = True})
                                    Catch ex As Exception
                                        MessageBox.Show(If(Not English_lang_Flg,
                                                       "開くフォルダが見つかりませんでした。",
                                                       Message_English_Change(185)) & vbCrLf_str & Output_Path, "ファイル不明", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                    End Try
                                Else
                                    MessageBox.Show(If(Not English_lang_Flg,
                                               "開くフォルダが見つかりませんでした。",
                                               Message_English_Change(185)) & vbCrLf_str & Output_Path, "ファイル不明", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                End If
                            End If
                        End If
                    End If
                End If
            Else
                ' Silent mode: an exclamation sound for a cancelled or empty result, a beep
                ' otherwise.
                If Output_Image_Make_Cancel_Flg OrElse Page_Count = 0 OrElse Not System.IO.File.Exists(Output_File_Path) Then
                    My.Computer.Audio.PlaySystemSound(
                         System.Media.SystemSounds.Exclamation)
                Else
                    My.Computer.Audio.PlaySystemSound(
                         System.Media.SystemSounds.Beep)
                End If
                Application.DoEvents()
            End If

        Catch ex As Exception
            ' Any unexpected error is reported with its message, and the cleanup below still runs.
            MessageBox.Show(If(Not English_lang_Flg,
                                "サムネイルまとめ画像作成・処理エラーです。",
                                Message_English_Change(142)) & vbCrLf_str & ex.Message, "画像作成・処理エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' Runs after a normal end, an Exit Try or a caught exception, but not after the early Exit
        ' Sub paths, which return before the flags are set or Form1 is hidden.
        Output_Image_Making_Flg = False
        Output_Image_Make_Cancel_Flg = False
        If Demo_Mode_Flg = 0 Then
            Form1.Visible = True
            frmProgress.Close()
        ElseIf Demo_Mode_Flg = 1 OrElse Demo_Mode_Flg = 2 Then
            frmWizard.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Returns the full path with extension of the file written. It returns an empty string when
    ''' Output_Overwrite_Check cancels, since the check clears the ByRef return value, or when
    ''' saving throws. The extension is chosen by Output_Image_Format.
    ''' </summary>
    Public Function ImageFile_Output(OutPut_Image As System.Drawing.Image, Output_FileName As String,
                                     No_PDF_Flg As Boolean, Output_Directory As String) As String
        ImageFile_Output = System.IO.Path.Combine(Output_Directory, Output_FileName)

        Try

            ' For PDF (format 4) a page goes to the temp folder unless No_PDF_Flg is set, and is
            ' always encoded as JPEG.
            If Output_Image_Format = 4 Then
                'PDF出力時
                If No_PDF_Flg Then       '外部参照時
                Else
                    ImageFile_Output = System.IO.Path.Combine(Temp_Folder_Path, Output_FileName)
                End If
            End If

            Select Case Output_Image_Format
                Case 1, 4
                    '---------------------------------
                    ' jpg 出力
                    '---------------------------------
                    ' 一時退避
                    ImageFile_Output &= ".jpg"
                    ' Passing True for PDF skips the overwrite prompt, so an existing temp file is
                    ' simply replaced by a numbered free name.
                    If Output_Overwrite_Check(ImageFile_Output, (Output_Image_Format = 4)) Then Exit Function

                    ' A quality outside 1 to 100 is replaced by 85, and the setting itself is
                    ' updated.
                    If Jpg_Quality_Flg <= 0 OrElse Jpg_Quality_Flg > 100 Then Jpg_Quality_Flg = 85

                    Dim ep As New System.Drawing.Imaging.EncoderParameters(1)
                    Dim Encode_Param As New System.Drawing.Imaging.EncoderParameter(System.Drawing.Imaging.Encoder.Quality, CLng(Jpg_Quality_Flg))
                    ep.Param(0) = Encode_Param

                    ' With no JPEG encoder found, the file is saved through ImageFormat.Jpeg
                    ' without the quality parameter.
                    Dim Save_ImageCodec = Get_Jpg_EncoderInfo()
                    If Not Save_ImageCodec Is Nothing Then
                        OutPut_Image.Save(ImageFile_Output, Save_ImageCodec, ep)
                    Else                    'ImageCodec不明なら、
                        OutPut_Image.Save(ImageFile_Output, System.Drawing.Imaging.ImageFormat.Jpeg)
                    End If
                    ' Only temp-folder JPEGs are recorded for the PDF build. Outside callers that
                    ' pass No_PDF_Flg are not recorded.
                    If Output_Image_Format = 4 AndAlso Not No_PDF_Flg Then
                        'PDF出力
                        Convert_Image_FilePath_List.Add(ImageFile_Output)
                    End If

                Case 2
                    '---------------------------------
                    ' gif 出力
                    '---------------------------------
                    ' 一時退避
                    ImageFile_Output &= ".gif"
                    If Output_Overwrite_Check(ImageFile_Output, False) Then Exit Function
                    OutPut_Image.Save(ImageFile_Output, Imaging.ImageFormat.Gif)

                Case 3
                    '---------------------------------
                    ' png 出力
                    '---------------------------------
                    ' 一時退避
                    ImageFile_Output &= ".png"
                    If Output_Overwrite_Check(ImageFile_Output, False) Then Exit Function

                    OutPut_Image.Save(ImageFile_Output, Imaging.ImageFormat.Png)

                Case 6
                    '---------------------------------
                    ' WebP 出力
                    '---------------------------------
                    ' 一時退避
                    ImageFile_Output &= ".webp"
                    If Output_Overwrite_Check(ImageFile_Output, False) Then Exit Function

                    ' The WebP file is written only when Webp_dll_x64_flg is set. The cast needs a
                    ' Bitmap, which the page loop always passes.
                    If Webp_dll_x64_flg Then
                        Dim OutPut_Bmp = CType(OutPut_Image, Bitmap)
                        Call Webp_Convert_Encode(OutPut_Bmp, ImageFile_Output)
                    End If

                Case Else
                    '---------------------------------
                    ' bmp 出力
                    '---------------------------------
                    ' 一時退避
                    ImageFile_Output &= ".bmp"
                    If Output_Overwrite_Check(ImageFile_Output, False) Then Exit Function

                    ' Under Mono, or when Direct_bmp_output is 1, the BMP goes through
                    ' Direct_Bitmap_File_Create.
                    If Mono_Runtime_Flg OrElse Direct_bmp_output = 1 Then
                        ' Direct_Bitmap_File_Create gets its own Bitmap copy, which is disposed
                        ' once the file is written.
                        Using tmp_OutPut_Bmp = New Bitmap(OutPut_Image)
                            Direct_Bitmap_File_Create(tmp_OutPut_Bmp, ImageFile_Output)
                        End Using
                    Else
                        OutPut_Image.Save(ImageFile_Output, Imaging.ImageFormat.Bmp)
                    End If
            End Select
        Catch ex As Exception
            ' Any encode or I/O failure becomes an empty path, which callers treat as no file
            ' written.
            ImageFile_Output = ""
        End Try
    End Function
    ''' <summary>
    ''' Returns True only when the user chooses Cancel. In that case FileName is cleared and the
    ''' cancel flag is raised. Otherwise it returns False and FileName is either unchanged or
    ''' replaced by a free numbered name. Else_Name_Flg True skips the prompt and always takes a
    ''' free name.
    ''' </summary>
    Public Function Output_Overwrite_Check(ByRef FileName As String, Else_Name_Flg As Boolean) As Boolean
        ' Flag 0 asks only if the file exists. Yes stores 1 and keeps the name, No stores 2 and
        ' falls through to renaming, and Cancel aborts. Flag 1 keeps the name without asking, and
        ' flag 2 goes straight to renaming.
        If Not Else_Name_Flg Then
            '上書きの判断
            If Output_Overwrite_Flg = 0 Then
                If System.IO.File.Exists(FileName) Then
                    Dim Message_Result_Flg As DialogResult = 0
                    If Not English_lang_Flg Then
                        Message_Result_Flg = MessageBox.Show("出力先フォルダに、" & vbCrLf_str &
                                                             "すでに、" & System.IO.Path.GetFileName(FileName) & "というファイルが存在します。" & vbCrLf_str &
                                                             "上書きしますか？" & vbCrLf_str &
                                                             vbCrLf_str &
                                                             "□「いいえ」だと、別名で保存します。" & vbCrLf_str &
                                                             "□「キャンセル」だと、処理を中止します。", "上書きの確認",
                                                             MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
                    Else
                        Message_Result_Flg = MessageBox.Show(System.IO.Path.GetFileName(FileName) & vbCrLf_str &
                                                             Message_English_Change(143) & vbCrLf_str &
                                                             vbCrLf_str &
                                                             Message_English_Change(144) & vbCrLf_str &
                                                             Message_English_Change(145), Message_English_Change(146),
                                                             MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
                    End If
                    If Message_Result_Flg = Windows.Forms.DialogResult.Yes Then
                        Output_Overwrite_Flg = 1        '常に上書き
                        Exit Function
                    ElseIf Message_Result_Flg = Windows.Forms.DialogResult.No Then
                        Output_Overwrite_Flg = 2        '常に別名で保存
                    Else
                        FileName = ""        'ファイル名消去
                        Output_Image_Make_Cancel_Flg = True
                        Return True
                    End If
                Else
                    ' With no existing file, the name is used as it is and the stored answer stays
                    ' 0, so a later clash still prompts.
                    Return False    'ファイルが無ければ、そのまま上書く。
                End If
            ElseIf Output_Overwrite_Flg = 1 Then
                '常に上書き
                Exit Function
            End If
        End If

        ' The free name is built from the prefix, not from the clashing file's own name, and keeps
        ' its directory and extension.
        If System.IO.File.Exists(FileName) Then        '既にファイルが存在するかを調べる
            Dim Yobidashi_number As Integer = 0
            Dim Yobidashi_path = System.IO.Path.Combine(System.IO.Path.GetDirectoryName(FileName),
                                                        SaveFileC_TrueName & "[")
            Dim chk_str = ""        '存在チェック
            Try
                Do
                    ' Tries [000], [001] and so on until a name does not exist. Example: with
                    ' list_img[000].png and list_img[001].png present, the result is
                    ' list_img[002].png.
                    chk_str = Yobidashi_path & Yobidashi_number.ToString("000") & "]" & System.IO.Path.GetExtension(FileName)
                    Yobidashi_number += 1
                Loop While (System.IO.File.Exists(chk_str))
            Catch ex As Exception
            End Try

            FileName = chk_str
        End If

        Return False
    End Function

    ''' <summary>
    ''' Asks for a new file-name prefix and checks its length and characters. Only a valid prefix
    ''' replaces SaveFileCName and the text box contents.
    ''' </summary>
    Public Sub SaveFileCName_Change(ByRef txtbox As TextBox)
        Try
            ' The forbidden characters are written as one string with the letter a as separator,
            ' and Split turns them into single-character tokens. Characters that are awkward to
            ' write literally, such as the quote, pipe, apostrophe, CR and LF, come from character
            ' codes.
            Dim hurih_moji = "\a/a,a;a:a*a?a" & System.Convert.ToChar(34) & "a<a>a" & System.Convert.ToChar(124) & "a%a#a!a&a" & System.Convert.ToChar(39) & "a@a" & System.Convert.ToChar(13) & "a" & System.Convert.ToChar(10) & "a：a" & System.Convert.ToChar(255) & "a~a" & System.Convert.ToChar(254) & "a'a" & System.Convert.ToChar(63)
            Dim New_SaveFileName = InputBox_Show(If(Not English_lang_Flg,
                       "画像ファイルの、接頭語となる文字を、指定してください。",
                                                     Message_English_Change(196)),
                                                 If(Not English_lang_Flg,
                       "接頭語・変更",
                                                     Message_English_Change(103)), SaveFileCName)
            ' NUL characters are removed before any check, so they neither count toward the length
            ' nor trigger the forbidden-character message.
            New_SaveFileName = New_SaveFileName.Replace(System.Convert.ToChar(0), "")     'NUL消去
            Dim Hurih_moji2 = hurih_moji.Split("a"c)
            ' An empty answer leaves the current prefix unchanged and shows no message.
            If New_SaveFileName = "" Then
                Exit Sub
            ElseIf New_SaveFileName.Length > 30 Then
                MessageBox.Show(New_SaveFileName & vbCrLf_str & If(Not English_lang_Flg,
                                "は、長すぎます。" & vbCrLf_str &
                                "30文字以内で、お願いします。",
                                Message_English_Change(147)),
                "文字超過", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                ' Stops at the first forbidden character found, names it in the message and leaves
                ' the prefix unchanged.
                For Each To_Moji In Hurih_moji2
                    If New_SaveFileName.IndexOf(To_Moji) < 0 Then
                    Else
                        MessageBox.Show(New_SaveFileName & vbCrLf_str & If(Not English_lang_Flg,
                                "に、不正な文字『" & To_Moji & "』がありました。この文字は、接頭語に使用できません。",
                                Message_English_Change(148)),
                "不正文字", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                Next
                SaveFileCName = New_SaveFileName
                txtbox.Text = SaveFileCName
            End If
        Catch ex As Exception
            MessageBox.Show(If(Not English_lang_Flg,
                                "接頭文字の変更に失敗しました",
                                Message_English_Change(186)), "変更失敗", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' After an unexpected error the prefix falls back to list_img, and the box is updated
            ' to match.
            SaveFileCName = "list_img"
            txtbox.Text = SaveFileCName
        End Try
    End Sub

    ''' <summary>
    ''' Formats a duration as H:MM:SS. Hours have no upper limit, and CInt rounds the total seconds
    ''' first. Example: 3725.6 s becomes 3726, which gives 1:02:06.
    ''' </summary>
    Private Function FormatHHMMSS(ByVal ts As TimeSpan) As String
        Dim hours, minutes As Integer
        Dim seconds As Integer = CInt(ts.TotalSeconds) Mod 60
        minutes = CInt(ts.TotalSeconds) \ 60 Mod 60
        hours = CInt(ts.TotalSeconds) \ 3600
        Dim ResultStr = hours & ":" & minutes.ToString("00") & ":" & seconds.ToString("00")
        ts = Nothing
        Return ResultStr
    End Function

    ''' <summary>
    ''' Maps an orientation code to the RotateFlipType that undoes it. 3 gives 180°, 6 gives 90°
    ''' clockwise, 8 and 9 give 270°, and 2, 4, 5 and 7 combine a turn with a horizontal flip. Any
    ''' other code, including 1 and 0, leaves the image as it is.
    ''' </summary>
    Public Function Get_Rotate_Info(rotate_flg As Integer) As RotateFlipType
        Select Case rotate_flg
            Case 3
                Return RotateFlipType.Rotate180FlipNone
            Case 6
                Return RotateFlipType.Rotate90FlipNone
            Case 8, 9
                Return RotateFlipType.Rotate270FlipNone
            Case 2
                Return RotateFlipType.RotateNoneFlipX
            Case 4
                Return RotateFlipType.Rotate180FlipX
            Case 5
                Return RotateFlipType.Rotate90FlipX
            Case 7
                Return RotateFlipType.Rotate270FlipX
            Case Else
                Return RotateFlipType.RotateNoneFlipNone
        End Select
    End Function

End Module
