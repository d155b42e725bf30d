' Event handlers on the main form that copy user choices from menus, radio buttons, check boxes,
' numeric boxes and common dialogs into form-level settings fields, and save or load those
' settings as an ini file. Most handlers start with the same guard: they return while
' form_Open_Flg is True or before the window handle exists, so value changes made by code in those
' states are not written back. Each radio-button group has one shared handler that ignores the
' button being cleared and maps the checked button to a number. Loading settings copies the chosen
' file over ini_FileName and reruns Form1_Load with ReLoad_Flg set. Saving calls
' INI_Save_Load(True) first and then copies ini_FileName to the chosen place.
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "フォームの読込み中を示すフラグ"

#End Region
#Region "設定の再読み込みを行うフラグ"
#End Region

#Region "「作成する画像のサイズを指定するグループフレーム内」作成画像の大きさ・枠の大きさ"

    '出力するタイルの大きさ指定を行う
    Private Sub A4ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles A4サイズToolStripMenuItem.Click, B5サイズToolStripMenuItem.Click, 初期設定サイズToolStripMenuItem.Click
        ' A click that arrives while form_Open_Flg is already True is dropped. Setting it True
        ' here makes the guarded handlers return while the numeric boxes below are assigned by
        ' code; it is cleared again just before OutputImage_Count.
        If form_Open_Flg = True Then Exit Sub
        form_Open_Flg = True

        'クリックしたものの判定
        'ToolStripMenuItemを取り除く。
        Dim Toolstr As String = sender.Name
        ' The menu name minus its suffix is used only in the closing message, e.g.
        ' "A4サイズToolStripMenuItem" becomes "A4サイズ".
        Toolstr = Toolstr.Replace("ToolStripMenuItem", "")

        ' The clicked item is found by reference. Each branch writes the same number to a field
        ' and to its numeric box so the two agree, e.g. A4 gives tile 420x297, output 2100x2970
        ' and an info font of 25 points.
        Select Case True
            Case sender.Equals(A4サイズToolStripMenuItem)
                '"thumbnail_width"に、横幅を格納
                thumbnail_width = 420
                numWidth.Value = 420
                '"thumbnail_height"に、縦幅を格納
                thumbnail_height = 297
                numHeight.Value = 297
                '"Output_width"に、横幅を格納
                Output_width = 2100
                numOutput_width.Value = 2100
                '"Output_height"に、縦幅を格納
                Output_height = 2970
                numOutput_height.Value = 2970

                ' Only the size changes; the family and style of the current info font are kept.
                thumbnail_Info_font = New Font(thumbnail_Info_font.FontFamily, 25, thumbnail_Info_font.Style)

            Case sender.Equals(B5サイズToolStripMenuItem)
                '"thumbnail_width"に、横幅を格納
                thumbnail_width = 364
                numWidth.Value = 364
                '"thumbnail_height"に、縦幅を格納
                thumbnail_height = 257
                numHeight.Value = 257
                '"Output_width"に、横幅を格納
                Output_width = 1820
                numOutput_width.Value = 1820
                '"Output_height"に、縦幅を格納
                Output_height = 2570
                numOutput_height.Value = 2570

                thumbnail_Info_font = New Font(thumbnail_Info_font.FontFamily, 23, thumbnail_Info_font.Style)

            Case sender.Equals(初期設定サイズToolStripMenuItem)
                '"thumbnail_width"に、横幅を格納
                thumbnail_width = 240
                numWidth.Value = 240
                '"thumbnail_height"に、縦幅を格納
                thumbnail_height = 180
                numHeight.Value = 180
                '"Output_width"に、横幅を格納
                Output_width = 1200
                numOutput_width.Value = 1200
                '"Output_height"に、縦幅を格納
                Output_height = 1800
                numOutput_height.Value = 1800

                thumbnail_Info_font = New Font(thumbnail_Info_font.FontFamily, 12, thumbnail_Info_font.Style)
        End Select


        form_Open_Flg = False
        ' Runs once, after all four sizes and the new font are in place and the flag is cleared.
        Call OutputImage_Count()
        ' Label19 previews the info font, capped at 26 points. The presets set 25, 23 or 12, so
        ' the cap does not apply here, and thumbnail_Info_font itself is never capped.
        Label19.Font = thumbnail_Info_font
        If thumbnail_Info_font.Size > 26 Then
            Label19.Font = New Font(thumbnail_Info_font.Name, 26, thumbnail_Info_font.Style)
        End If
        MessageBox.Show(Toolstr & vbCrLf_str & "に、設定を変更しました。", "設定変更完了", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' One handler for all three smoothing buttons.
    ''' </summary>
    Private Sub optSmoothingMode_Flg2_CheckedChanged(sender As Object, e As EventArgs) Handles optSmoothingMode_Flg2.CheckedChanged, optSmoothingMode_Flg0.CheckedChanged, optSmoothingMode_Flg1.CheckedChanged
        If form_Open_Flg = True Then Exit Sub
        ' Skips events raised while the controls are still being built, before the form has a
        ' window handle.
        If Me.IsHandleCreated = False Then Exit Sub
        ' CheckedChanged fires for both the button being cleared and the one being set. Returning
        ' on the cleared one means the group is handled once per change.
        Dim numindex_flg As RadioButton = sender
        If numindex_flg.Checked = False Then Exit Sub

        ' The first checked button wins and is mapped to 0, 1 or 2.
        Select Case True
            Case optSmoothingMode_Flg0.Checked
                SmoothingMode_Flg = 0
            Case optSmoothingMode_Flg1.Checked
                SmoothingMode_Flg = 1
            Case optSmoothingMode_Flg2.Checked
                SmoothingMode_Flg = 2
        End Select
        '+++++++++++++++++++++++++++++++++++++++++++++
    End Sub
#End Region

#Region "スレッド数を設定する"

#End Region

#Region "枠の外側に、撮影日等を書き込む"

#End Region

#Region "枠の外側に、書き込む文字を描写する位置を設定する"

#End Region

#Region "再計算しながら文字を描写する"

#End Region

#Region "枠の外側の、撮影日等を書き込む時の色を選択する"

    ''' <summary>
    ''' Cancel leaves the colour unchanged. On OK the new colour is copied to the info field, the
    ''' Label19 preview text and the button face.
    ''' </summary>
    Private Sub btnsnap_Date_Caption_Color_Click(sender As Object, e As EventArgs) Handles btnsnap_Date_Caption_Color.Click
        '+++++++++++++++++++++++++++++++++++++++++++++
        Using cdlg As New ColorDialog
            '最初に選択されている色
            cdlg.Color = thumbnail_Info_color
            'ユーザー設定色の作成ボタンを使用可能にする
            cdlg.AllowFullOpen = True
            '単色のみ使用できるようにする
            cdlg.SolidColorOnly = False
            'ダイアログボックスを表示する
            If cdlg.ShowDialog() = DialogResult.OK Then
                'オブジェクトの色を、選択した色に変更する
                thumbnail_Info_color = cdlg.Color
                Label19.ForeColor = thumbnail_Info_color
                btnsnap_Date_Caption_Color.BackColor = thumbnail_Info_color
            End If
        End Using
        '+++++++++++++++++++++++++++++++++++++++++++++
    End Sub
#End Region

#Region "エクスプローラーを開き、複数の接尾子で指定された複数の画像・動画・テキストファイルを読み込む。"

#End Region

#Region "フォルダー内の上記種別のファイルを選択する。"

    ''' <summary>
    ''' Both menu items reuse button click handlers with Nothing for sender and e, so those handlers
    ''' must not read either argument.
    ''' </summary>
    Private Sub フォルダ内の画像を選択ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles _
        ファイル選択ToolStripMenuItem.Click, フォルダ内の画像を選択ToolStripMenuItem.Click

        If sender.Equals(ファイル選択ToolStripMenuItem) Then
            Button1_Click(Nothing, Nothing)
        Else
            Button4_Click(Nothing, Nothing)
        End If

    End Sub
#End Region

#Region "テキストファイルのファイル日付を読み込んで、日付を出力"

#End Region

    ''' <summary>
    ''' Maps the four frame-text buttons to waku_info_str_Flg 0 to 3, then updates which controls
    ''' are enabled.
    ''' </summary>
    Private Sub rdowaku_info_str_Flg0_CheckedChanged(sender As Object, e As EventArgs) Handles rdowaku_info_str_Flg2.CheckedChanged, rdowaku_info_str_Flg1.CheckedChanged, rdowaku_info_str_Flg0.CheckedChanged, rdowaku_info_str_Flg3.CheckedChanged
        If form_Open_Flg = True Then Exit Sub
        If Me.IsHandleCreated = False Then Exit Sub

        Dim numindex_flg As RadioButton = sender
        If numindex_flg.Checked = False Then Exit Sub

        Select Case True
            Case rdowaku_info_str_Flg0.Checked
                waku_info_str_Flg = 0
            Case rdowaku_info_str_Flg1.Checked
                waku_info_str_Flg = 1
            Case rdowaku_info_str_Flg2.Checked
                waku_info_str_Flg = 2
            Case rdowaku_info_str_Flg3.Checked
                waku_info_str_Flg = 3
        End Select

        ' GroupBox7 is usable only when the mode is 0 and thumbnail_Info_Flg is nonzero.
        GroupBox7.Enabled = (waku_info_str_Flg = 0) And thumbnail_Info_Flg <> 0
        ' The background colour button is disabled exactly when thumbnail_toka_Flg is 1, the mode
        ' is not 3, and Output_Image_Format is 3. For example, toka 1, mode 0 and format 3
        ' disables it, while mode 3 with the same other values enables it.
        btnOutput_Background_Color.Enabled = Not (thumbnail_toka_Flg = 1 And Not waku_info_str_Flg = 3 And Output_Image_Format = 3)
        Label26.Enabled = btnOutput_Background_Color.Enabled
        ' The border size cannot be edited in mode 3.
        numBorder.Enabled = Not waku_info_str_Flg = 3
    End Sub

#Region "枠外に、写真の情報を描写"

#End Region

#Region "描写する文字の位置の、指定・取り込み"

    Private Sub optstr_Inner_Position2_CheckedChanged(sender As Object, e As EventArgs) Handles _
        optstr_Inner_Position1.CheckedChanged _
        , optstr_Inner_Position0.CheckedChanged _
        , optstr_Inner_Position2.CheckedChanged _
        , optstr_Inner_Position3.CheckedChanged _
        , optstr_Inner_Position4.CheckedChanged _
        , optstr_Inner_Position5.CheckedChanged _
        , optstr_Inner_Position6.CheckedChanged _
        , optstr_Inner_Position7.CheckedChanged _
        , optstr_Inner_Position8.CheckedChanged

        If form_Open_Flg = True Then Exit Sub
        If Me.IsHandleCreated = False Then Exit Sub

        Dim str_tmp As String
        Dim numindex_flg As RadioButton
        numindex_flg = sender
        If numindex_flg.Checked = False Then Exit Sub

        ' The position number is the trailing digit of the button name, e.g.
        ' "optstr_Inner_Position5" gives 5, so the nine buttons give 0 to 8. A button renamed
        ' without a numeric suffix falls back to 0.
        str_tmp = sender.Name
        str_tmp = str_tmp.Replace("optstr_Inner_Position", "")
        If Byte.TryParse(str_tmp, str_Inner_Position) = False Then
            str_Inner_Position = 0
        End If
    End Sub
#End Region

#Region "外枠への、描画する文字の重ね書き具合の調節"

#End Region

#Region "予め選択された画像で、画像コントロール内の区分数分、出力サンプルを作成して、それをコントロールに書き込む"

#End Region

#Region "サンプルによる「選択した画像を、設定を行って作成し、その画像を表示するコントロール」"

#End Region

#Region "ファイル検索の中止"

    ''' <summary>
    ''' Only sets Folder_search_Stop_Flg and disables the button so it cannot be asked for twice;
    ''' the search itself must read the flag to stop.
    ''' </summary>
    Private Sub btnFolder_search_Stop_Flg_Click(sender As Object, e As EventArgs) Handles btnFolder_search_Stop_Flg.Click
        If MessageBox.Show("ファイルの検索を中止しますか？", "検索中止の確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            btnFolder_search_Stop_Flg.Enabled = False
            Folder_search_Stop_Flg = True
        End If
    End Sub
#End Region

#Region "設定の保存・読み込み"

    Private Sub 現在の設定を保存するToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 現在の設定を保存するToolStripMenuItem.Click, _
                                                                                                    保存した設定を読み込むToolStripMenuItem.Click
        ' One handler serves both menu items; sender decides between saving and loading.
        If sender.Equals(現在の設定を保存するToolStripMenuItem) = True Then
            'iniファイル出力
            Using sfd As New SaveFileDialog
                sfd.Title = "現在の設定を保存する先を、選択してください。"
                '[ファイルの種類]に表示されるフィルタ
                sfd.Filter = _
                    "iniァイル|*.ini"
                '最初に表示されるフォルダを指定する
                sfd.InitialDirectory = desktop_path
                '前回閉じたときのディレクトリを復元する
                sfd.RestoreDirectory = True

                If sfd.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ' Exporting onto ini_FileName itself is refused, because the delete-then-copy
                    ' below would remove the source before copying it.
                    If ini_FileName = sfd.FileName Then
                        MessageBox.Show(sfd.FileName & Environment.NewLine + "には、出力できません。", "出力失敗", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If

                    ' Called with True before the copy, so the exported file is ini_FileName as it
                    ' stands after this call.
                    Call INI_Save_Load(True)
                    Try
                        ' An existing target is deleted first because File.Copy without the
                        ' overwrite flag throws when the target exists. Any failure in delete or
                        ' copy only shows the error message.
                        If File.Exists(sfd.FileName) Then
                            File.Delete(sfd.FileName)
                        End If
                        File.Copy(ini_FileName, sfd.FileName)
                        MessageBox.Show(sfd.FileName & Environment.NewLine + "へ、出力しました", "出力完了", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Catch ex As Exception
                        MessageBox.Show("ファイルの出力に、失敗しました", "出力失敗", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End If
            End Using

        ElseIf sender.Equals(保存した設定を読み込むToolStripMenuItem) = True Then
            'iniファイルの読み込み
            Using ofd As New OpenFileDialog
                'ダイアログボックスのタイトルバーに表示する文字列を指定する
                ofd.Title = "設定を読み込む先を、選択してください。"

                '[ファイルの種類]に表示されるフィルタを指定する
                ofd.Filter = _
                    "iniァイル|*.ini"

                If ofd.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    '読込みを行う
                    If "画像一覧の画像を作成するソフト.ini" = GetIni("ID", "Soft_Name", "", ofd.FileName) Then
                        Try
                            ' When the chosen file already is ini_FileName there is nothing to
                            ' copy; otherwise it is copied over ini_FileName with overwrite.
                            If ini_FileName <> ofd.FileName Then
                                'ofd.FileName を、iniファイルとして上書きコピーする。
                                File.Copy(ofd.FileName, ini_FileName, True)
                            End If
                            ' Form1_Load is rerun with ReLoad_Flg True so it can tell a reload
                            ' from the first start; the flag is cleared after it returns normally.
                            ReLoad_Flg = True
                            Call Form1_Load(Nothing, Nothing)
                            ReLoad_Flg = False
                            MessageBox.Show(ofd.FileName & Environment.NewLine + "を、読み込みました。", "呼込み完了", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Catch ex As Exception
                            MessageBox.Show(Path.GetFileName(ofd.FileName) & Environment.NewLine + "の、読み込みに失敗しました。", "読み込み失敗", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        End Try
                    Else
                        MessageBox.Show(Path.GetFileName(ofd.FileName) & Environment.NewLine + "は、このソフトの対応ファイルではありません。", "読み込み失敗", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                End If
            End Using
        End If
    End Sub
#End Region

#Region "設定の初期化"

#End Region

#Region "プレビューリストの作成"

#End Region

#Region "特定のファイル・フォルダ内にあるファイル一覧を読み込む。"

    ''' <summary>
    ''' The modal list dialog is expected to leave its file list in conver_List_Items; Nothing means
    ''' there is nothing to do.
    ''' </summary>
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click, 詳細リストから作成ToolStripMenuItem.Click
        frmListUpDlg.ShowDialog()
        If conver_List_Items Is Nothing Then
            Exit Sub
        End If
        Try
            ' An empty list skips processing. ToArray(GetType(String)) needs every item in the
            ' list to be a String.
            If 1 <= conver_List_Items.Count Then
                If File_List_Check_and_Start(conver_List_Items.ToArray(GetType(String)), False, False) = False Then
                    MessageBox.Show("ファイルの読み取りに失敗しました。", "ファイル読み取り失敗", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            End If
            ' The list is cleared and released after use so the next run starts empty. Exceptions
            ' in this block are swallowed without a message.
            If Not conver_List_Items Is Nothing Then
                conver_List_Items.Clear()
            End If
            conver_List_Items = Nothing
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "レイアウトの大きさ"

#End Region

#Region "作成する識別子の枚数の計算・書込み"

#End Region

#Region "画像の格子状の分割数を設定"

#End Region

#Region "生成する画像の余白の大きさの設定"

#End Region

#Region "ファイル日付表示行の、フォント画像に対する高さの割合"

    Private Sub numFont_Height_Max_Rate_ValueChanged(sender As Object, e As EventArgs) Handles numFont_Height_Max_Rate.ValueChanged
        If form_Open_Flg = True Then Exit Sub
        If Me.IsHandleCreated = False Then Exit Sub
        ' Takes the numeric box value directly, with no further range check.
        Font_Height_Max_Rate = numFont_Height_Max_Rate.Value
    End Sub
#End Region

#Region "基になった画像のままにするか、画面に合わせて縮小するか"

#End Region

#Region "タイトル描画"

#Region "タイトル描画するか否かのフラグ"
    Private Sub chkTitle_Draw_Flg_CheckedChanged(sender As Object, e As EventArgs) Handles chkTitle_Draw_Flg.CheckedChanged
        If form_Open_Flg = True Then Exit Sub
        If Me.IsHandleCreated = False Then Exit Sub
        ' The flag is stored as 1 or 0. The title options group follows the check box, and the
        ' count is recalculated because the title setting changes.
        Title_Draw_Flg = If(chkTitle_Draw_Flg.Checked, 1, 0)
        grpTitle_Draw_Flg.Enabled = chkTitle_Draw_Flg.Checked
        OutputImage_Count()
    End Sub
#End Region

#Region "txtTitle_Draw_Text_TextChanged"
    Private Sub txtTitle_Draw_Text_TextChanged(sender As Object, e As EventArgs) Handles txtTitle_Draw_Text.TextChanged
        If form_Open_Flg = True Then Exit Sub
        If Me.IsHandleCreated = False Then Exit Sub
        ' Titles are kept to 255 characters. A 300-character entry stores its first 255, while the
        ' text box still shows all 300.
        If txtTitle_Draw_Text.Text.Length <= 255 Then
            Title_Draw_Text = txtTitle_Draw_Text.Text
        Else
            Title_Draw_Text = txtTitle_Draw_Text.Text.Substring(0, 255)
        End If
    End Sub
#End Region

#Region "タイトル描画ページ"
    Private Sub RadioButton3_CheckedChanged(sender As Object, e As EventArgs) Handles optTitle_Draw_Page0.CheckedChanged, optTitle_Draw_Page1.CheckedChanged, optTitle_Draw_Page2.CheckedChanged
        If form_Open_Flg = True Then Exit Sub
        If Me.IsHandleCreated = False Then Exit Sub

        Dim str_tmp As String
        Dim numindex_flg As RadioButton = sender
        If numindex_flg.Checked = False Then Exit Sub

        ' The page number is the name suffix, 0 to 2. Unlike the inner-position handler, a failed
        ' parse falls back to 1, not 0.
        str_tmp = sender.Name
        str_tmp = str_tmp.Replace("optTitle_Draw_Page", "")
        If Byte.TryParse(str_tmp, Title_Draw_Page) = False Then
            Title_Draw_Page = 1
        End If
    End Sub
#End Region

#End Region

#Region "アルファ"

#End Region

#Region "タイトルを描写するフォントの指定"

    ''' <summary>
    ''' The dialog limits sizes to 6 to 250 points and hides the colour choice, since the title
    ''' colour has its own button.
    ''' </summary>
    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles btnTitle_Draw_Font.Click
        Try
            Using fntDialog As New FontDialog
                With fntDialog
                    '最初に選択されるフォントを設定する
                    .Font = Title_Draw_Font
                    '選択できるフォントの最大の大きさ
                    .MaxSize = 250
                    '選択できるフォントの最小の大きさ
                    .MinSize = 6
                    '存在しないフォントやスタイルが指定されたときエラーメッセージを表示する
                    .FontMustExist = True
                    '縦書きのフォントを表示しない
                    .AllowVerticalFonts = False
                    '色は選択できないようにする
                    .ShowColor = False
                    '取り消し線などの効果を指定できるようにする
                    .ShowEffects = True
                    '固定ピッチフォント以外も表示する
                    .FixedPitchOnly = False
                    '「ベクトルフォントの選択を許可する」
                    .AllowVectorFonts = True

                    'ダイアログを表示する
                    If .ShowDialog() <> DialogResult.Cancel Then
                        '選択されたフォントを格納する
                        Title_Draw_Font = .Font
                        ' Any result other than Cancel is taken. The count is recalculated because
                        ' the title font can change the layout.
                        OutputImage_Count()
                    End If
                End With
            End Using
        Catch ex As Exception
            ' Errors raised while setting up or showing the dialog, or storing the font, end here
            ' and leave the earlier Title_Draw_Font in place.
            MessageBox.Show("フォントの指定時に、エラーが発生しました。" & vbCrLf_str & "このソフトで、使用できないフォントを指定した可能性がございます。", "フォントエラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

#End Region

#Region "描写する文字色を選択"

    Private Sub btnTitle_Draw_Color_Click(sender As Object, e As EventArgs) Handles btnTitle_Draw_Color.Click
        '+++++++++++++++++++++++++++++++++++++++++++++
        Using cdlg As New ColorDialog
            '最初に選択されている色
            cdlg.Color = Title_Draw_Color
            'ユーザー設定色の作成ボタンを使用可能にする
            cdlg.AllowFullOpen = True
            '単色のみ使用できるようにする
            cdlg.SolidColorOnly = False
            'ダイアログボックスを表示する
            If cdlg.ShowDialog() = DialogResult.OK Then
                'オブジェクトの色を、選択した色に変更する
                Title_Draw_Color = cdlg.Color
                ' The button face shows the chosen title colour.
                btnTitle_Draw_Color.BackColor = Title_Draw_Color
            End If
        End Using
        '+++++++++++++++++++++++++++++++++++++++++++++
    End Sub
#End Region

#Region "出力画像の背景色を選択する"
    Private Sub btnOutput_Background_Color_Click(sender As Object, e As EventArgs) Handles btnOutput_Background_Color.Click
        '+++++++++++++++++++++++++++++++++++++++++++++
        Using cdlg As New ColorDialog
            '最初に選択されている色
            cdlg.Color = Output_Background_Color
            'ユーザー設定色の作成ボタンを使用可能にする
            cdlg.AllowFullOpen = True
            '単色のみ使用できるようにする
            cdlg.SolidColorOnly = False
            'ダイアログボックスを表示する
            If cdlg.ShowDialog() = DialogResult.OK Then
                'オブジェクトの色を、選択した色に変更する
                Output_Background_Color = cdlg.Color
                ' The button face shows the chosen background colour. The button is sometimes
                ' disabled by the frame-text handler above.
                btnOutput_Background_Color.BackColor = Output_Background_Color
            End If
        End Using
        '+++++++++++++++++++++++++++++++++++++++++++++

    End Sub
#End Region

#Region "指定されたフォルダから、大量に画像を各フォルダで選択して出力する/画像を選択して、フォルダごとに一枚の画像にする"

    Private Sub コラージュ画像作成機能ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles コラージュ画像作成機能ToolStripMenuItem.Click
        ' The main form stays hidden while the modal collage window is open; ShowDialog blocks, so
        ' Visible = True runs only after that window closes.
        Visible = False
        frmImg_collage.ShowDialog()
        Visible = True
    End Sub
#End Region

#Region "縦長を縦に対応させて写真を貼る"
    Private Sub chkOutput_Tatenaga_Rotate_Flg_CheckedChanged(sender As Object, e As EventArgs) Handles chkOutput_Tatenaga_Rotate_Flg.CheckedChanged
        If form_Open_Flg = True Then Exit Sub
        If Me.IsHandleCreated = False Then Exit Sub
        ' Stored as 1 or 0, like the other check-box flags.
        Output_Tatenaga_Rotate_Flg = If(chkOutput_Tatenaga_Rotate_Flg.Checked, 1, 0)
    End Sub
#End Region

#Region "出力画像を90度回転させる"
    Private Sub chkOutput_Image_90Rotate_Flg_CheckedChanged(sender As Object, e As EventArgs) Handles chkOutput_Image_90Rotate_Flg.CheckedChanged
        If form_Open_Flg = True Then Exit Sub
        If Me.IsHandleCreated = False Then Exit Sub
        ' Stored as 1 or 0; the handler itself does no rotation.
        Output_Image_90Rotate_Flg = If(chkOutput_Image_90Rotate_Flg.Checked, 1, 0)
    End Sub
#End Region

#Region "規定通りに各サムネイルを回転させて表示/表示しない"
    Private Sub chkExifOrientation_Flg_CheckedChanged(sender As Object, e As EventArgs) Handles chkExifOrientation_Flg.CheckedChanged
        If form_Open_Flg = True Then Exit Sub
        If Me.IsHandleCreated = False Then Exit Sub
        ' Stored as 1 or 0, following the check box.
        ExifOrientation_Flg = If(chkExifOrientation_Flg.Checked, 1, 0)
    End Sub
#End Region

End Class
