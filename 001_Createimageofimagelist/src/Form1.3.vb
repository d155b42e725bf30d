Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'D&Dの際に使用

    Private Sub Form1_DragDrop(sender As Object, e As DragEventArgs) Handles Me.DragDrop
        Try
            If File_Folder_Files_Ary IsNot Nothing Then File_Folder_Files_Ary.Clear()
            File_Folder_Files_Ary = Nothing
            File_Folder_Files_Ary = New List(Of String)

            D_D_GetString = Nothing

            ' Clear the stop flag so an earlier cancel does not end this scan at once.
            Folder_search_Stop_Flg = False

            'ファイルまたはフォルダのドロップ
            'ファイル配列作成
            D_D_GetString = e.Data.GetData(DataFormats.FileDrop)
            ' With no file drop, only text that passes web_image_check is accepted. Anything else
            ' returns here before the timer starts.
            If D_D_GetString Is Nothing Then
                Dim wk_string As String = e.Data.GetData(DataFormats.StringFormat)

                'Webページのドロップチェック
                If web_image_check(wk_string) Then
                    ' A dropped URL is wrapped in a one-element array so the tick handler treats
                    ' it like a file drop.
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
            ' The scan runs on a later UI timer tick, so this drop handler returns before any
            ' folder is searched.
            AddHandler D_D_Timer.Tick, AddressOf Do_D_D_Timer_Tick_Sub
            D_D_Timer.Interval = 10
            D_D_Timer.Enabled = True
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Do_D_D_Timer_Tick_Sub(sender As Object, e As EventArgs)
        Try
            ' The timer is stopped and disposed first so this work runs once per drop; each drop
            ' creates a new timer.
            D_D_Timer.Enabled = False
            D_D_Timer.Dispose()
            D_D_Timer = Nothing

            web_url_add_list_no = 0
            'ドロップしたコンテナにフォルダや画像が含まれている場合には取得

            For Each wk_Str In D_D_GetString
                If web_image_check(wk_Str) Then
                    ' The suffix match is case-sensitive, so a URL ending in ".JPG" goes to the
                    ' other branch. ".webp" counts only when Webp_dll_x64_flg is set.
                    If wk_Str.EndsWith(".jpg") OrElse wk_Str.EndsWith(".jpeg") OrElse wk_Str.EndsWith(".gif") OrElse wk_Str.EndsWith(".tif") OrElse wk_Str.EndsWith(".png") OrElse (Webp_dll_x64_flg AndAlso wk_Str.EndsWith(".webp")) Then
                        File_Folder_Files_Ary.Add(wk_Str)
                    Else
                        web_image_Check_Sub2(wk_Str, Label13)
                    End If
                ElseIf Path.GetExtension(wk_Str).ToLower = ".url" OrElse Path.GetExtension(wk_Str).ToLower = ".website" Then
                    Get_InternetShortcut_URL(wk_Str, Label13)
                ElseIf Not (File.Exists(wk_Str)) AndAlso Directory.Exists(wk_Str) Then
                    Folder_Files_Check(wk_Str, Label13)
                Else
                    'エラーにするファイル以外をリストに登録
                    File_Folder_Files_Ary.Add(wk_Str)
                End If

                '探索途中終了チェック
                If Folder_search_Stop_Flg Then Exit For
            Next

            D_D_GetString = Nothing
            ' A stopped search discards everything collected so far, and nothing is passed on.
            If File_Folder_Files_Ary.Count > 0 AndAlso Not (Folder_search_Stop_Flg) Then
                D_D_GetString = File_Folder_Files_Ary.ToArray
            ElseIf Folder_search_Stop_Flg Then
                MessageBox.Show(If(English_lang_Flg = False, "検索が中止されました。", Message_English_Change(7)), "検索中止", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            'ListBoxに読み込んだファイルまたは抽出したファイルをリスト
            If File_Folder_Files_Ary IsNot Nothing Then File_Folder_Files_Ary.Clear()
            File_Folder_Files_Ary = Nothing

            'ファイルリストのフォルダ、フォルダ追加のコントロール制御解除
            Folder_Files_Check_control(False)

            'ListBoxにドロップされたアイテムがある場合の処理
            If D_D_GetString IsNot Nothing AndAlso D_D_GetString.Length > 0 Then File_List_Check_and_Start(D_D_GetString, False, False, Me)

            D_D_GetString = Nothing
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Form1_DragEnter(sender As Object, e As DragEventArgs) Handles Me.DragEnter
        Try
            '無効時はドラッグドロップを受け入れない。
            If Me.Enabled Then
                ' File drops are accepted without looking at their content. Text is accepted only
                ' as a web image link, and only while the form is enabled.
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
            e.Effect = DragDropEffects.None
        End Try
    End Sub

    Private Sub Form1_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
        Me.DestroyHandle()
    End Sub

    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Moving focus off the inputs commits a value still being typed before the settings are
        ' saved.
        Button1.Select()

        'サムネ等の設定をINIに保存
        INI_Save_Load(True)

        MenuStrip1.Dispose()

        If ToolTip1 IsNot Nothing Then
            ToolTip1.Dispose()
        End If

        If wc_WebClient IsNot Nothing Then wc_WebClient.Dispose()

        If copy_fileObject IsNot Nothing Then
            If copy_fileObject.Count >= 1 Then
                For i = 0 To copy_fileObject.Count - 1
                    copy_fileObject(i) = Nothing
                Next
            End If
            copy_fileObject.Clear()
        End If
        copy_fileObject = Nothing

        If Button9.Image IsNot Nothing Then
            Button9.Image.Dispose()
            Button9.Image = Nothing
        End If

        If Convert_Image_FilePath_List IsNot Nothing Then Convert_Image_FilePath_List.Clear()
        Convert_Image_FilePath_List = Nothing


        If thumbnail_Info_font IsNot Nothing Then
            thumbnail_Info_font.Dispose()
            thumbnail_Info_font = Nothing
        End If
        ' File.Exists returns False for Nothing, so this does not throw when no temp file was
        ' made.
        If System.IO.File.Exists(bfWizard_tempFileName) Then System.IO.File.Delete(bfWizard_tempFileName)
        Application.DoEvents()

    End Sub


    Private Sub Pircture1_Preview()

        ' Dispose the previous preview before replacing it so each refresh does not hold another
        ' bitmap.
        If PictureBox1.Image IsNot Nothing Then PictureBox1.Image.Dispose()
        PictureBox1.Image = Nothing

        Dim File_name As String = ""
        ' Values other than 0 to 3 leave the name empty, the same as 0.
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

        ' The preview is drawn from a bundled sample picture, not from the user's files.
        Dim ImageBit As Bitmap = thumbnail_Image_Get(My.Resources._2012_08_24_tsu_12, File_name)
        'フィルムサイズ追加
        If posFilm_HeightSize > 0 Then ImageBit = posFilm_Image_Set(ImageBit, 0)

        '画像を90度回転
        If Output_Image_90Rotate_Flg = 1 Then ImageBit.RotateFlip(RotateFlipType.Rotate90FlipNone)

        ' The clone keeps the displayed image valid after ImageBit is disposed below.
        PictureBox1.Image = ImageBit.Clone
        ImageBit.Dispose()
        ImageBit = Nothing

        PictureBox1.SizeMode = PictureBoxSizeMode.Zoom
    End Sub

End Class
