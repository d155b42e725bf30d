' Builds contact-sheet style output images from a list of image files, or, in zip mode, from
' entries addressed by index in copy_fileObject. Output_Image_Making splits the files into pages,
' draws each page as a grid of thumbnails with an optional title, saves it through
' ImageFile_Output, and reports the result. ImageFile_Output calls Output_Overwrite_Check whenever
' a target already exists. The module-level flags are shared across these routines: the cancel
' flag can be set by the overwrite dialog or while the loop yields with Application.DoEvents, and
' the first overwrite answer is kept for the rest of the run. In PDF mode the pages are written as
' temporary JPEG files and their paths collected for a conversion form shown at the end, while
' SaveFileCName_Change sets the prefix used for page names and renamed duplicates.
Imports System.Drawing.Imaging
Imports System.IO

Module mod出力画像作成

    ''' <summary>
    ''' Checked after each thumbnail and each page, so a run stops at the next item; it is set to
    ''' False when a run starts and again at Exit_Make_End.
    ''' </summary>
    Public Output_Image_Make_Cancel_Flg As Boolean = False '全画像作成中の処理を中止するためのフラグ
    ''' <summary>
    ''' Set True only after the setup checks and the start confirmation pass, so the early exits
    ''' before that have nothing to clear; Exit_Make_End clears it.
    ''' </summary>
    Public Output_Image_Making_Flg As Boolean = False '全画像作成中の二重処理防止フラグ
    ''' <summary>
    ''' Copied from Output_Overwrite_Save_Flg at the start of each run; a Yes or No answer in
    ''' Output_Overwrite_Check changes it to 1 or 2, so later conflicts in the same run are handled
    ''' without asking again.
    ''' </summary>
    Public Output_Overwrite_Flg As Byte = 0 '画像出力時、既に同じファイルが存在した場合の動作指定フラグ。０=処理において未指定 １＝上書き ２＝末尾に番号を付与
    ''' <summary>
    ''' Line break used when composing the message box texts.
    ''' </summary>
    Public ReadOnly vbCrLf_str As String = _
        Convert.ToChar(&HD) & Convert.ToChar(&HA)

    '全画像を作成する処理
    Public Sub Output_Image_Making(ByVal All_FileName() As String)

        Try

            '画像処理中なら、処理しない
            If Output_Image_Making_Flg = True Then Exit Sub

            'まずは、ファイルの数を調べる
            Dim All_FileCount As Integer = 0
            ' In zip mode the name array is not used for counting; entries are addressed by index
            ' in copy_fileObject instead.
            If zip_file_flg = False Then
                All_FileCount = All_FileName.Length
            Else
                All_FileCount = copy_fileObject.Count
            End If

            '必要オブジェクトの用意
            Dim target_FileName() As String
            Dim tmpBit As Bitmap = Nothing
            Dim G As Graphics = Nothing
            Dim Cnt_j As Integer = 0 '全体のファイルカウント用
            Dim Page_ki As Integer = 0 '現在のページ番号
            Dim Can_Cnt As Integer '中断処理した場合の、処理件数
            Dim Can_PageCnt As Integer '中断処理した場合の、ページ件数
            Dim Can_i As Integer
            Dim tmp_x As Integer

            Dim Title_Draw_Height As Integer = 0 'タイトルバーの描写サイズ
            '事前にタイトル部分のサイズを調べておく
            If Title_Draw_Flg = 1 Then
                ' The title height is measured before layout so that the thumbnail rows can be
                ' fitted below it on every page; the background resource only supplies a Graphics
                ' to measure with.
                Using tmp_G As Graphics = Graphics.FromImage(My.Resources.下地データ)
                    Dim tmp_T_Text As String = Title_Draw_Text
                    If tmp_T_Text = "" Then tmp_T_Text = "タイトル"
                    Dim tmp_T_Draw As SizeF = tmp_G.MeasureString(tmp_T_Text, Title_Draw_Font)
                    Title_Draw_Height = tmp_T_Draw.Height
                    tmp_G.Dispose()
                End Using
            End If

            '描写系変数の準備
            Dim paint_x_i As Integer = 0 'サムネイル書き込み時のｘカウンター
            Dim paint_Y As Integer = 0 '実際に書き込むサムネイル位置のＹ指定
            ' Both counts use integer division, so partial thumbnails never fit. Example: output
            ' 1000x800, thumbnail 130x150 and title height 20 give 1000\130 = 7 columns, 780\150 =
            ' 5 rows, and 35 per page.
            Dim paint_x_Max As Integer = (Output_width \ thumbnail_width)  '一行にサムネイルを何枚並ぶか
            Dim paint_y_Max As Integer = (Output_height - Title_Draw_Height) \ thumbnail_height '列方向に、何枚並ぶか
            Dim File_1Page_Max As Integer = paint_x_Max * paint_y_Max   '1ページに、何枚の画像を書き込めるか？
            ' A zero in either direction means no thumbnail fits at all, so the run stops here,
            ' before any flag or window state has changed.
            If File_1Page_Max <= 0 Then
                'サムネイル画像のサイズが、出力画像設定のサイズを超えて、少なくとも一枚も出力画像に描写されない際の処理
                MessageBox.Show("サムネ画像の設定サイズが、" & vbCrLf_str & _
                                "出力画像の設定サイズを上回っている可能性があります。" & vbCrLf_str & vbCrLf_str & _
                                "出力設定を、もう一度確認してください。", _
                    "設定エラーです。", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            Dim Couting As Integer = 0

            ' Ceiling division of the file count by the page size. Example: 100 files at 35 per
            ' page give 99\35 + 1 = 3 pages. With no files, VB's truncating division gives 1, but
            ' the page loop exits at once.
            Dim All_Page As Integer = ((All_FileCount - 1) \ File_1Page_Max) + 1

            '開始確認
            Dim Output_FileName As String = ""
            ' Answering No returns before any state is touched, so nothing needs undoing.
            If Msgbox_Show_Flg = 1 Then
                If MessageBox.Show("画像一覧を作成する処理を、開始しますか？" & vbCrLf_str & vbCrLf_str & _
                    "■処理画像数：" & All_FileCount.ToString & vbCrLf_str & _
                    "■サムネイルの並び：(横)" & paint_x_Max.ToString & "個ｘ (縦)" & paint_y_Max.ToString & "個" & vbCrLf_str & _
                    "■作成予定のページ数：" & All_Page.ToString, "開始の確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                    MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly) = System.Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            End If

            '実処理開始
            Output_Image_Make_Cancel_Flg = False
            Output_Image_Making_Flg = True
            ' Restores the configured behaviour, so an answer given during a previous run does not
            ' carry over.
            Output_Overwrite_Flg = Output_Overwrite_Save_Flg 'フラグ科必要に応じてリセット
            ' The main form is hidden while the progress form is shown; both are reversed at
            ' Exit_Make_End.
            Form1.Visible = False
            frm処理進行表示.Show()
            With frm処理進行表示.ProgressBar1
                .Minimum = 0
                ' The bar counts pages and advances once per processed page, including pages that
                ' end up not saved.
                .Maximum = All_Page
                .Value = 0
                frm処理進行表示.Label1.Text = "処理ページ数：" & .Value.ToString & "／" & .Maximum.ToString
            End With

            'ＰＤＦの場合は、事前に出力先のパスを準備しておく。
            If Output_Image_Format = 4 Then
                ' The PDF name is checked before any page is drawn. A Cancel in the overwrite
                ' dialog sets the cancel flag, which the code after Exit_Make_Cancel uses to
                ' delete temporary files instead of converting. If numbering is chosen,
                ' Output_pdf_Path is replaced ByRef with the numbered name.
                Output_pdf_Path = Path.Combine(Output_Path, SaveFileCName & ".pdf")

                '存在チェックの実施
                If (Output_Overwrite_Check(Output_pdf_Path, False) = True) Then
                    'PDFがすでに存在していて、上書きキャンセルの場合、やめる
                    GoTo Exit_Make_Cancel
                End If
            End If

            'まずは、File_1Page_Max（1ページの数）ごとの画像を処理していく
            For Can_i = 0 To All_FileCount Step File_1Page_Max
                ' Can_i is the index of the first file on this page. Example: 100 files at 35 per
                ' page give Can_i 0, 35 and 70, holding 35, 35 and 30 files. Because the upper
                ' bound is inclusive, an exact multiple such as 70 files reaches Can_i = 70 with
                ' nothing left, and the check below ends the loop.
                Can_Cnt = All_FileCount - Can_i
                If Can_Cnt <= 0 Then
                    Exit For
                Else
                    If Can_Cnt <= File_1Page_Max Then
                        Can_PageCnt = Can_Cnt
                    Else
                        Can_PageCnt = File_1Page_Max
                    End If

                    'ファイル名を一時的に保存しておく
                    ReDim target_FileName(Can_PageCnt - 1)
                    ' In zip mode each slot holds the entry index as text, which is turned back
                    ' into an index with CInt when the label or image is fetched.
                    If zip_file_flg = False Then
                        Array.Copy(All_FileName, Can_i, target_FileName, 0, Can_PageCnt)
                    Else
                        For tmp_x = Can_i To Can_i + (Can_PageCnt - 1)
                            target_FileName(tmp_x - Can_i) = tmp_x.ToString
                        Next
                    End If

                    '１行分の横幅をセット
                    If Can_PageCnt <= paint_x_Max AndAlso Title_Draw_Flg <> 1 Then
                        ' A page that fits in one row and has no title is made only as wide as its
                        ' thumbnails. Otherwise the width is the column count times the thumbnail
                        ' width, which drops the leftover margin of the output width.
                        paint_x_i = Can_PageCnt * thumbnail_width
                    Else
                        paint_x_i = (Output_width \ thumbnail_width) * thumbnail_width
                        '領域を超える部分が、必要なのか？の最終確認。周りは、透明にしている場合は、やる意味なし
                        If waku_info_str_Flg = 3 Then
                            '１行綺麗に表示したい
                            Dim tmp_y_j As Integer = 0
                            ' Counts the rows needed, then pads the list with placeholder names up
                            ' to a full last row so that row is drawn completely. Example: 30
                            ' files at 7 per row need 5 rows, so slots 30 to 34 get placeholders.
                            Do
                                tmp_y_j += 1
                            Loop Until (tmp_y_j * paint_x_Max) >= Can_PageCnt
                            For tmp_x = Can_PageCnt To (tmp_y_j * paint_x_Max) - 1
                                ReDim Preserve target_FileName(tmp_x)
                                target_FileName(tmp_x) = "Span_nullImage_Str"
                            Next
                        End If
                    End If
                    'ファイルの長さ分だけの高さを取得する
                    paint_Y = (((Can_PageCnt - 1) \ paint_x_Max) + 1) * thumbnail_height
                    ' Page height is the number of rows used times the thumbnail height, plus the
                    ' title band. Example: 30 files at 7 per row give 29\7 + 1 = 5 rows; the
                    ' padding above does not change this count.
                    paint_Y += Title_Draw_Height

                    '実画像書き込み用の、基本となるページ用画像オブジェクトの準備
                    Dim ImageBase As Image = Nothing
                    Try
                        ' The transparent base is used only for PNG output with transparency
                        ' enabled, which is also the only case that skips the background fill
                        ' below.
                        If thumbnail_toka_Flg = 1 AndAlso Output_Image_Format = 3 Then
                            ImageBase = My.Resources.下地データ_透過_
                        Else
                            ImageBase = My.Resources.下地データ
                        End If
                    Catch ex As Exception
                        '何らかのエラーが発生した際の代替処理
                        Try
                            ' If the resources cannot be loaded, a white 126x132 bitmap serves as
                            ' the base, or failing that an empty one. The base is stretched to the
                            ' page size anyway, so its own size does not matter.
                            Using tmp_BB As New Bitmap(126, 132)
                                Using tmp_GB As Graphics = Graphics.FromImage(tmp_BB)
                                    tmp_GB.FillRectangle(Brushes.White, 0, 0, 126, 132)
                                    tmp_GB.Dispose()
                                    ' The clone is taken before the Using blocks dispose tmp_BB,
                                    ' so ImageBase outlives them.
                                    ImageBase = tmp_BB.Clone
                                End Using
                                tmp_BB.Dispose()
                            End Using
                        Catch ex1 As Exception
                            '応急処置
                            ImageBase = New Bitmap(126, 132)
                        End Try
                    End Try

                    '描画用データの準備
                    tmpBit = New Bitmap(ImageBase, paint_x_i, paint_Y)
                    ' The Bitmap constructor has already drawn the base scaled to the page size,
                    ' so the base can be released.
                    ImageBase.Dispose()
                    G = Nothing
                    G = Graphics.FromImage(tmpBit)
                    If waku_info_str_Flg <> 3 Then

                        'サムネイルの空いている部分の背景色設定部分
                        If thumbnail_toka_Flg <> 1 OrElse Output_Image_Format <> 3 Then
                            ' Fills the whole page with the opaque background colour, with a
                            ' margin past the top-left corner. This is skipped for border setting
                            ' 3 and for transparent PNG output, which leaves the base image
                            ' showing.
                            Using B As New SolidBrush(Color.FromArgb(255, Output_Background_Color))
                                With G
                                    .FillRectangle(B, -50, -50, paint_x_i + 50, paint_Y + 50)
                                End With
                                B.Dispose()
                            End Using
                        End If
                    End If

                    '次に、サムネの取得 ＆　書き込み
                    Dim paint_x_counting As Integer = 0
                    '必要なら、全体のタイトルを書き込む
                    If Title_Draw_Flg = 1 Then
                        Dim tmp_Title_Text As String
                        If Title_Draw_Text = "" Then
                            tmp_Title_Text = "タイトル"
                        Else
                            tmp_Title_Text = Title_Draw_Text
                        End If
                        ' Title_Draw_Page 1 shows only the one-based page number; any other value
                        ' adds the total, as in "タイトル 2/3". Page_ki counts saved pages, so skipped
                        ' pages do not use up a number.
                        If Title_Draw_Page = 1 Then
                            tmp_Title_Text &= " " & (Page_ki + 1).ToString
                        Else
                            tmp_Title_Text &= " " & (Page_ki + 1).ToString & "/" & All_Page.ToString
                        End If
                        Dim Draw_Title_Size As SizeF = G.MeasureString(tmp_Title_Text, Title_Draw_Font)
                        Dim pos_x_Midle As Integer = Draw_Title_Size.Width '中央ポジション指定
                        Using Title_B As New SolidBrush(Color.FromArgb(255, Title_Draw_Color))
                            ' Centres the measured text at (page width - text width) \ 2, drawn at
                            ' the top inside the band measured earlier.
                            G.DrawString(tmp_Title_Text, Title_Draw_Font, Title_B, (tmpBit.Width - pos_x_Midle) \ 2, 0)
                        End Using
                    End If
                    ' Counts thumbnails loaded without error; a page on which this stays 0 is not
                    ' saved.
                    Dim Ok_Count As Integer = 0 '表示された件数カウント     
                    For Each ThumFIleName As String In target_FileName
                        Dim NamePreString As String = ""
                        ' Setting 1 labels thumbnails with Cnt_j + 1, which runs across all pages,
                        ' so page two continues where page one ended. Under settings 2 and 3,
                        ' placeholders get no label.
                        If thumbnail_Info_Flg = 1 Then
                            '数字のみのタイトル表示
                            NamePreString = (Cnt_j + 1).ToString
                        ElseIf thumbnail_Info_Flg = 2 Then
                            'ファイル名のみ
                            If zip_file_flg = False Then
                                NamePreString = Path.GetFileName(ThumFIleName)
                            ElseIf ThumFIleName <> "Span_nullImage_Str" Then
                                NamePreString = copy_fileObject.Item(CInt(ThumFIleName)).Name
                            End If
                        ElseIf thumbnail_Info_Flg = 3 Then
                            '拡張子を除いたファイル名
                            If zip_file_flg = False Then
                                NamePreString = Path.GetFileNameWithoutExtension(ThumFIleName)
                            ElseIf ThumFIleName <> "Span_nullImage_Str" Then
                                'Zipの場合は一時フォルダからの切り出しのため
                                NamePreString = copy_fileObject.Item(CInt(ThumFIleName)).Name
                                ' Only the file-name part survives GetFileNameWithoutExtension, so
                                ' the folder combined here never appears in the label.
                                NamePreString = Path.Combine(desktop_path, NamePreString)
                                NamePreString = Path.GetFileNameWithoutExtension(NamePreString)
                            End If
                        End If

                        Try
                            Dim SmallImage As Bitmap = Nothing
                            Dim File_Error_Flg As Boolean = False
                            ' A placeholder is drawn from the transparent base resource with an
                            ' empty label, so it fills its slot without showing a file.
                            Try

                                '「継承タグ」を設定した場合は、他の要因を無視して、現在の表示ファイルを継続して用いる。
                                If ThumFIleName = "Span_nullImage_Str" Then
                                    '絶対に読み込めない画像を、サイズを無視して、読み込んで無理やりすり抜ける
                                    SmallImage = thumbnail_Image_Get(My.Resources.下地データ_透過_, "")
                                Else
                                    '普通に取得
                                    If SmoothingMode_Flg = 2 AndAlso zip_file_flg = False Then
                                        'ＭＳのバグ（仕様？）
                                        'こんな状態では、１行目の１枚目にしか、具体的にはメモリーストリームの内容が反映されない・・・
                                        Using TmpFileStream As FileStream = File.OpenRead(ThumFIleName)
                                            ' With smoothing setting 2 and plain files, the image
                                            ' is read through a FileStream with data validation
                                            ' turned off. The stream stays open until
                                            ' thumbnail_Image_Get has returned.
                                            SmallImage = thumbnail_Image_Get(Image.FromStream(TmpFileStream, False, False), NamePreString)
                                            TmpFileStream.Dispose()
                                        End Using
                                    Else
                                        '上記の事情により。スムージング処理時のファイルのみ、個別対応（スムージング品質より画面が優先）
                                        If zip_file_flg = False Then
                                            SmallImage = thumbnail_Image_Get(Image.FromFile(ThumFIleName), NamePreString)
                                        Else
                                            ' In zip mode the image comes from Now_Temp_Image_Get
                                            ' by entry index; Now_Temp_Image_Delete runs after
                                            ' every item, failed ones included.
                                            SmallImage = thumbnail_Image_Get(Now_Temp_Image_Get(CInt(ThumFIleName)), NamePreString)
                                        End If
                                    End If
                                End If

                            Catch ex As Exception
                                '画像が読み込めなかったとき、黒塗り表示に切り替えたものを、作る。

                                File_Error_Flg = True

                                ' With BlankImage_Flg = 1, no substitute is made and SmallImage
                                ' stays Nothing. The slot counter then does not advance, so the
                                ' next file takes this position and no gap is left.
                                If BlankImage_Flg <> 1 Then
                                    '真っ黒画像表示を選択している場合
                                    Try
                                        ' Otherwise a marker resource stands in. If that also
                                        ' fails, a 261x202 white bitmap with a red box, a diagonal
                                        ' line and a caption is drawn, and as a last resort an
                                        ' empty bitmap of that size is used.
                                        SmallImage = thumbnail_Image_Get(My.Resources.読み込めなかったファイル標識, NamePreString)

                                    Catch ex1 As Exception
                                        Try
                                            Using tmp_BB As New Bitmap(261, 202)
                                                Using tmp_GB As Graphics = Graphics.FromImage(tmp_BB)
                                                    tmp_GB.FillRectangle(Brushes.White, 0, 0, 261, 202)
                                                    tmp_GB.DrawRectangle(Pens.Red, 50, 20, 150, 150)
                                                    tmp_GB.DrawLine(Pens.Red, 50, 20, 200, 170)
                                                    tmp_GB.DrawString("読込失敗", New Font(frmPDFConvert一覧.Font.Name, 15S, FontStyle.Bold), Brushes.Black, 85S, 180S)
                                                    tmp_GB.Dispose()
                                                    ' Cloned before the Using blocks dispose the drawing
                                                    ' bitmap.
                                                    SmallImage = tmp_BB.Clone
                                                End Using
                                                tmp_BB.Dispose()
                                            End Using
                                        Catch ex2 As Exception
                                            SmallImage = New Bitmap(261, 202)
                                        End Try
                                    End Try
                                End If
                            End Try

                            '描写サイズの計算と、描写
                            If SmallImage IsNot Nothing Then

                                '描写サイズを、整理する、今回描写する、場所の種類がわかる、カウントを作る

                                tmp_x = (paint_x_counting Mod paint_x_Max) * thumbnail_width
                                ' The slot position comes from the running slot count. Example
                                ' with 7 columns: slot 9 is in column 9 Mod 7 = 2 and row 9 \ 7 =
                                ' 1, so it is drawn at x = 2 × thumbnail width and y = thumbnail
                                ' height + title height.
                                Dim Draw_Pos_Y As Integer = (paint_x_counting \ paint_x_Max) * thumbnail_height
                                Draw_Pos_Y += Title_Draw_Height

                                '描写
                                G.DrawImage(SmallImage, tmp_x, Draw_Pos_Y)

                                '各変数の更新
                                If ThumFIleName <> "Span_nullImage_Str" Then Cnt_j += 1
                                ' Cnt_j counts real files, including those shown as the error
                                ' marker, but not placeholders. The slot counter advances for
                                ' every drawn image, and Ok_Count only for successful loads.
                                paint_x_counting += 1
                                If File_Error_Flg = False Then
                                    Ok_Count += 1
                                End If

                                '描写の終了
                                SmallImage.Dispose()
                            End If
                            '念のため解放
                            SmallImage = Nothing

                            '現在ファイルメモリーストリームが残っている場合は、その台を解放する。
                            If zip_file_flg = True Then
                                Now_Temp_Image_Delete()
                            End If
                            'メモリストリームの清算処理はここまで
                        Catch ex As Exception
                        End Try
                        ' Checked per thumbnail, so a cancel leaves the page partly drawn; that
                        ' page is still saved below if anything loaded, and then the page loop
                        ' stops. DoEvents lets pending window messages run, which is how the flag
                        ' can change mid-loop.
                        If Output_Image_Make_Cancel_Flg = True Then Exit For
                        Application.DoEvents()
                    Next

                    ' A page on which nothing loaded is skipped entirely and Page_ki does not
                    ' advance, so saved file numbers stay consecutive.
                    If Ok_Count > 0 Then
                        If posFilm_HeightSize > 0 Then
                            ' posFilm_Image_Set is applied at each row boundary, offset by the
                            ' title band, and returns the bitmap used from then on. The inclusive
                            ' bound also reaches the bottom edge: 5 rows of 150 with a 20 title
                            ' give paint_Y 770 and calls at 0, 150, ..., 750.
                            For Draw_y As Integer = 0 To paint_Y Step thumbnail_height
                                tmpBit = posFilm_Image_Set(tmpBit, Draw_y + Title_Draw_Height)
                            Next
                        End If

                        '必要なら、画像を９０度回転する
                        If Output_Image_90Rotate_Flg = 1 Then
                            ' Rotate270FlipNone turns the page a quarter turn counterclockwise.
                            tmpBit.RotateFlip(RotateFlipType.Rotate270FlipNone)
                        End If

                        'データ出力
                        Output_FileName = ImageFile_Output(tmpBit, SaveFileCName & "[" & Page_ki.ToString("000") & "]")
                        ' Pages are named prefix[000], prefix[001] and so on from Page_ki.
                        ' ImageFile_Output returns the saved path, or "" on failure or Cancel, and
                        ' the last value is what the final dialogs check.
                        Page_ki += 1
                    End If

                    '続いて、次のページへ
                    G.Dispose()
                    tmpBit.Dispose()
                    ' Couting counts processed pages, whether saved or not, and drives the
                    ' progress bar.
                    Couting += 1

                    ' A failure while updating the progress form is ignored and does not stop the
                    ' run.
                    Try
                        With frm処理進行表示.ProgressBar1
                            .Value = Couting
                            frm処理進行表示.Label1.Text = "処理ページ数：" & .Value.ToString & "／" & .Maximum.ToString
                        End With
                    Catch ex As Exception
                        '念のため
                    End Try
                    If Output_Image_Make_Cancel_Flg = True Then Exit For
                    Application.DoEvents()
                End If
            Next

' Reached normally or from the PDF pre-check. In PDF mode a cancel deletes the temporary JPEGs;
' otherwise the conversion form is shown modally, so the reports below wait until it closes.
Exit_Make_Cancel:

            '必要なら、ＰＤＦとして出力する。
            If Output_Image_Format = 4 Then
                If Output_Image_Make_Cancel_Flg Then
                    Temp_Image_Delete_For_PDF()
                Else
                    Output_FileName = Output_pdf_Path
                    frmPDFConvert一覧.ShowDialog()
                End If
            End If


            ' Fills the bar even when the run ended early.
            frm処理進行表示.ProgressBar1.Value = frm処理進行表示.ProgressBar1.Maximum

            If Msgbox_Show_Flg = 1 Then
                ' After a cancel in PDF mode only a notice is shown; in the other modes the user
                ' may open the output folder to see the pages already saved.
                If Output_Image_Make_Cancel_Flg = True Then
                    If Output_Image_Format = 4 Then
                        MessageBox.Show("処理が中断されました。", "処理中断", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        GoTo Exit_Make_End
                    Else
                        If MessageBox.Show("処理が中断されました。処理数：" & Cnt_j.ToString & "　ページ数：" & Page_ki.ToString & vbCrLf_str & _
                           "出力先フォルダを開きますか？", "処理中断", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = System.Windows.Forms.DialogResult.Yes Then
                            If Directory.Exists(Output_Path) Then
                                Try
                                    System.Diagnostics.Process.Start(Output_Path)
                                    GoTo Exit_Make_End
                                Catch ex As Exception
                                End Try
                            End If
                            MessageBox.Show("開くフォルダが見つかりませんでした。", "ファイル不明", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        End If
                    End If
                Else
                    ' No saved page, or a last saved path that does not exist (an empty path
                    ' included), is reported as no output.
                    If Page_ki = 0 OrElse File.Exists(Output_FileName) = False Then
                        MessageBox.Show("残念ながら、" & vbCrLf_str & _
                            "今回、処理したファイルが、全て、壊れていたり、" & vbCrLf_str & _
                            "パスワードが付いていたり。などの理由により" & vbCrLf_str & _
                            "今回の処理＆出力されたファイルは、ありません。", "ゼロカウント結果", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Else
                        ' With a single page or a PDF the file itself is offered; with several
                        ' image pages the folder is offered instead.
                        If Page_ki = 1 OrElse Output_Image_Format = 4 Then
                            If File.Exists(Output_FileName) Then
                                If MessageBox.Show("処理が終了しました。処理数：" & Cnt_j.ToString & "　ページ数：" & Page_ki.ToString & vbCrLf_str & _
                                "出力ファイルを開きますか？", "処理終了", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = System.Windows.Forms.DialogResult.Yes Then
                                    If File.Exists(Output_FileName) = True Then
                                        Try
                                            System.Diagnostics.Process.Start(Output_FileName)
                                            GoTo Exit_Make_End
                                        Catch ex As Exception
                                        End Try
                                    End If
                                    MessageBox.Show("開くファイルが見つかりませんでした。", "ファイル不明", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                End If
                                ' After the file prompt, whatever the answer, the folder prompt
                                ' below is skipped.
                                GoTo Exit_Make_End
                            End If
                        End If
                        If MessageBox.Show("処理が終了しました。処理数：" & Cnt_j.ToString & "　ページ数：" & Page_ki.ToString & vbCrLf_str & _
                            "出力先フォルダを開きますか？", "処理終了", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = System.Windows.Forms.DialogResult.Yes Then
                            If Directory.Exists(Output_Path) Then
                                Try
                                    System.Diagnostics.Process.Start(Output_Path)
                                    GoTo Exit_Make_End
                                Catch ex As Exception
                                End Try
                            End If
                            MessageBox.Show("開くフォルダが見つかりませんでした。", "ファイル不明", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        End If
                    End If
                End If
            Else
                ' Without message boxes the outcome is signalled only by sound: exclamation for a
                ' cancel or no output, a beep otherwise.
                If Output_Image_Make_Cancel_Flg OrElse Page_ki = 0 OrElse File.Exists(Output_FileName) = False Then
                    My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Exclamation)
                Else
                    My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Beep)
                End If
                Application.DoEvents()
            End If

        Catch ex As Exception
            ' After the message, execution continues at Exit_Make_End, so the flags and windows
            ' are still restored.
            MessageBox.Show("サムネイルまとめ画像作成・処理エラーです。" & vbCrLf_str & _
                            ex.Message, "画像作成・処理エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

' Reached from every path except the early Exit Sub statements, which leave before any state has
' changed.
Exit_Make_End:
        Output_Image_Making_Flg = False
        Output_Image_Make_Cancel_Flg = False

        Form1.Visible = True
        frm処理進行表示.Close()

    End Sub

    'Bitmapデータを処理する関数。ファイル名と、保存に成功した場合の名前を返す。
    Public Function ImageFile_Output(ByVal OutPut_Image As Image, ByVal Output_FileName As String, Optional ByVal No_PDF_Flg As Boolean = False) As String
        ' Returns the full path actually written, extension included. The target starts in
        ' Output_Path, but for PDF output pages go to Temp_Folder_Path as JPEG unless No_PDF_Flg
        ' asks for a direct save. If the overwrite check cancels, it has cleared this value ByRef,
        ' so "" is returned; an exception also yields "".
        ImageFile_Output = System.IO.Path.Combine(Output_Path, Output_FileName)

        Try
            'PDFの場合は、処理をjpgに関連させる
            If Output_Image_Format = 4 AndAlso No_PDF_Flg = False Then
                ImageFile_Output = System.IO.Path.Combine(Temp_Folder_Path, Output_FileName)
            End If

            ' Format 1 and 4 are saved as JPEG, 2 as GIF, 3 as PNG, and any other value as BMP.
            Select Case Output_Image_Format
                Case 1, 4 '４はここ。１は下のに回す
                    GoTo Defalt_Jpg_Save
                Case 2 'GIF
                    ImageFile_Output &= ".gif"
                    If Output_Overwrite_Check(ImageFile_Output) = True Then Exit Function
                    OutPut_Image.Save(ImageFile_Output, Imaging.ImageFormat.Gif)

                Case 3 'PNG
                    ImageFile_Output &= ".png"
                    If Output_Overwrite_Check(ImageFile_Output) = True Then Exit Function
                    OutPut_Image.Save(ImageFile_Output, Imaging.ImageFormat.Png)

                Case Else 'それいがい
                    GoTo Defalt_Bmp_Save
            End Select
            Exit Function

Defalt_Jpg_Save:
            ImageFile_Output &= ".jpg"
            ' For PDF pages the check runs with Else_Name_Flg set, so an existing temporary file
            ' gets a numbered name without asking.
            If Output_Overwrite_Check(ImageFile_Output, (Output_Image_Format = 4)) = True Then Exit Function

            '画質設定が有効かどうか
            If Jpg_Quality_Flg <= 0 OrElse Jpg_Quality_Flg > 100 Then
                ' An out-of-range quality is replaced with 85 and stored back into the shared
                ' setting.
                Jpg_Quality_Flg = 85
            End If
            'EncoderParameterオブジェクトを作成
            '２番目の引数は、Int32型です。Int64型を指定してください。
            Dim enc As Imaging.EncoderParameters
            enc = New Imaging.EncoderParameters(1)
            Dim param As Imaging.EncoderParameter
            param = New Imaging.EncoderParameter( _
                Imaging.Encoder.Quality, CType(Jpg_Quality_Flg, Long))
            '作成したEncoderParameterオブジェクトを配列に入れる
            enc.Param(0) = param
            Dim Jpegg_Set As ImageCodecInfo = Get_Jpg_EncoderInfo()
            ' If Get_Jpg_EncoderInfo returns Nothing, the default JPEG save is used and the
            ' quality setting is ignored.
            If Jpegg_Set Is Nothing Then
                OutPut_Image.Save(ImageFile_Output, Imaging.ImageFormat.Jpeg)
            Else
                OutPut_Image.Save(ImageFile_Output, Jpegg_Set, enc)
            End If

            'PDF化の為のファイル名を記録する
            If Output_Image_Format = 4 AndAlso No_PDF_Flg = False Then
                ' Temporary JPEG paths are recorded in page order for the later PDF conversion.
                Convert_Image_FilePath_List.Add(ImageFile_Output)
            End If
            Exit Function

Defalt_Bmp_Save:
            'BMP保存
            ImageFile_Output &= ".bmp"
            If Output_Overwrite_Check(ImageFile_Output) = True Then Exit Function

            ' On Mono, the BMP is written through Direct_Bitmap_File_Create from a Bitmap copy of
            ' the image.
            If Mono_Runtime_Flg = True Then
                'BMp保存に時間がかかるため、超高速のBimap作成プログラムを用いてみる
                Direct_Bitmap_File_Create(New Bitmap(OutPut_Image), ImageFile_Output)
            Else
                OutPut_Image.Save(ImageFile_Output, Imaging.ImageFormat.Bmp)
            End If

        Catch ex As Exception
            ImageFile_Output = ""
        End Try
    End Function

    '出力ファイルが存在する場合の処理関数。Trueで、もう上書きせず終了すべきと返す。
    'ByRef で、新しいファイル名を返すフラグも用意している
    Public Function Output_Overwrite_Check(ByRef FileName As String, Optional ByVal Else_Name_Flg As Boolean = False) As Boolean

        '保存時、存在しなかったときの、新ファイル名修正のフラグもあり

        If Else_Name_Flg = True Then
        ElseIf Output_Overwrite_Flg = 0 Then
            '上書きを保留にしてから、作ったファイルの判定
            If IO.File.Exists(FileName) = True Then
                'ファイル存在していた場合
                Dim R As DialogResult = MessageBox.Show("出力先フォルダに、" & vbCrLf_str & _
                    "すでに、" & System.IO.Path.GetFileName(FileName) & "というファイルが存在します。" & _
                    vbCrLf_str & "上書きしますか？" & vbCrLf_str & vbCrLf_str & _
                    "□「いいえ」だと、別名で保存します。" & vbCrLf_str & _
                    "□「キャンセル」だと、処理を中止します。", "上書きの確認", _
                    MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, _
                    MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)

                ' Yes switches the rest of the run to overwriting and allows this save. No
                ' switches to numbering and falls through to the renaming code. Cancel clears
                ' FileName and sets the cancel flag, so the caller stops.
                If R = System.Windows.Forms.DialogResult.Yes Then
                    '選択した設定で、保存する
                    Output_Overwrite_Flg = 1
                    Return False
                ElseIf R = System.Windows.Forms.DialogResult.No Then
                    '最後に、番号を付与したファイル名で、保存する
                    Output_Overwrite_Flg = 2
                Else
                    'キャンセル
                    FileName = ""
                    Output_Image_Make_Cancel_Flg = True
                    Return True
                End If
            Else
                ' No existing file means no conflict, so the setting stays 0 and later files are
                ' still checked one by one.
                Return False
            End If
        ElseIf Output_Overwrite_Flg = 1 Then
            '常に上書き保存を有効にしている場合は、このまま処理
            Return False
        End If

        '末尾に番号を付与する際の処理
        If IO.File.Exists(FileName) = True Then
            ' Reached when Else_Name_Flg is set, when the setting is any value other than 0 and 1,
            ' or after a No. The function then returns the default False, after possibly renaming.
            ' The new name is prefix[NNN] with the original extension in the same folder, using
            ' the first free number from 000; with list_img[000].jpg and list_img[001].jpg
            ' present, list_img[002].jpg is chosen.
            Dim tmp_i As Integer = 0
            ' The base is SaveFileCName rather than the conflicting file's own name, so a renamed
            ' PDF also becomes prefix[NNN].pdf.
            Dim tmp_Str As String = IO.Path.Combine(IO.Path.GetDirectoryName(FileName), SaveFileCName & "[")
            Dim tmp_windows_name As String = ""
            Try
                Do
                    tmp_windows_name = tmp_Str & tmp_i.ToString("000") & "]" & IO.Path.GetExtension(FileName)
                    tmp_i += 1
                Loop While IO.File.Exists(tmp_windows_name)
            Catch ex As Exception
                '何もしない
            End Try
            ' If an exception stops the search, the last candidate built is used, or "" if none
            ' was built.
            FileName = tmp_windows_name
        End If

    End Function

    'Saveファイル名の変更を行う
    Public Sub SaveFileCName_Change()
        ' Asks for a new prefix and rejects empty input, more than 10 characters, or any character
        ' from the deny list. It then stores the prefix and mirrors it into Form1's text box; on
        ' an exception the prefix falls back to "list_img".
        Dim tmp_title As String
        Try
            ' The deny list is one string with "a" between the characters and is split on "a"
            ' below. No two separators are adjacent, so no empty entry arises; this matters
            ' because IndexOf with an empty string returns 0 and would reject every input. The
            ' letter "a" itself cannot be listed this way.
            Dim Deny_Str As String = _
               "\" & "a" & "/" & "a" & "," & "a" & ";" & "a" & ":" & "a" & "*" & "a" & "?" & "a" & Convert.ToChar(&H22) & _
               "a" & "<" & "a" & ">" & "a" & Convert.ToChar(&H7C) & "a" & "$" & "a" & "%" & "a" & "#" & "a" & "!" & "a" & _
               "&" & "a" & Convert.ToChar(&H27) & "a" & "@" & "a" & Convert.ToChar(&HD) & "a" & _
               Convert.ToChar(&HA) & "a" & Convert.ToChar(&H0) & "a" & "：" & "a" & Convert.ToChar(&HFF) & _
               "a" & "~" & "a" & Convert.ToChar(&HFE) & "a" & "'" & "a" & Convert.ToChar(&H3F)
            Dim Input_Title As String = InputBox_Show("画像ファイルの、接頭語となる文字を、指定してください。", "接頭語・変更", SaveFileCName)
            Dim Deny_Array_Str() As String = Deny_Str.Split(CChar("a"))
            ' An empty result leaves the current prefix unchanged.
            If Input_Title = "" Then Exit Sub
            If Input_Title.Length > 10 Then
                MessageBox.Show(Input_Title & vbCrLf_str & "は、長すぎます。" & vbCrLf_str & "10文字以内で、お願いします。", "文字超過", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            For Each tmp_title In Deny_Array_Str
                ' Ordinal comparison matches each listed character exactly, without culture rules.
                If Input_Title.IndexOf(tmp_title, StringComparison.Ordinal) >= 0 Then
                    MessageBox.Show(Input_Title & vbCrLf_str & "に、不正な文字『" & tmp_title & "』がありました。この文字は、接頭語に使用できません。", "不正文字", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
            Next
            SaveFileCName = Input_Title
            Form1.txtSaveFileCName.Text = SaveFileCName
        Catch ex As Exception
            MessageBox.Show("接頭文字の変更に失敗しました", "変更失敗", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            SaveFileCName = "list_img"
            Form1.txtSaveFileCName.Text = SaveFileCName
        End Try

    End Sub

End Module
