' Loads the saved output settings into the controls on the form, and keeps those settings in step
' as the user edits them. On load, each settings field is checked against its allowed range, reset
' to a default if it is out of range, and shown in its control; the controls that depend on it are
' then enabled or disabled. Each change handler writes one control back to its shared field and
' refreshes the controls that depend on it. While form_Open_Flg is True, every handler exits at
' once, so the values set during load are not written back. OutputImage_Count works out how many
' thumbnails fit on one output page and enables the file and folder input buttons only when that
' count is positive; both buttons, and command-line arguments, hand their files to
' File_List_Check_and_Start.
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Setting controls below fires their ValueChanged and CheckedChanged handlers; this flag
        ' makes each of them exit at once, so they neither write back nor recompute during load;
        ' it is cleared near the end of the method.
        form_Open_Flg = True

        Try
            ' If the version string or the icon resource throws, the catch sets a fixed title
            ' instead; the icon is then left as it was.
            Me.Text = Application.ProductName & " " & My.Application.Info.Version.ToString()
            Me.Icon = My.Resources._2012_08_24_津_12
        Catch ex As Exception
            Me.Text = "画像一覧の画像を作成するソフト"
        End Try

        ' Runs before any settings field is copied into a control, so the controls show whatever
        ' values this call leaves in those fields.
        INI_Save_Load(False)

        Value_Overflow_Range_Check_Set(thumbnail_width, numWidth, 240)
        Value_Overflow_Range_Check_Set(thumbnail_height, numHeight, 180)
        Value_Overflow_Range_Check_Set(thumbnail_border, numBorder, 3)
        chkShitaziToka.Checked = (thumbnail_toka_Flg = 1)

        btnOutput_Background_Color.BackColor = Output_Background_Color
        ' The background colour button is disabled only when all three hold: transparency is on,
        ' waku_info_str_Flg is not 3, and the format is 3. For example, toka=1, waku=0, format=3
        ' disables it; changing the format to 1 enables it. The same expression is repeated in the
        ' transparency and format handlers, so all three must change together.
        btnOutput_Background_Color.Enabled = Not (thumbnail_toka_Flg = 1 And Not (waku_info_str_Flg = 3) And Output_Image_Format = 3)
        Label26.Enabled = btnOutput_Background_Color.Enabled

        chkOutput_Tatenaga_Rotate_Flg.Checked = (Output_Tatenaga_Rotate_Flg = 1)
        chkOutput_Image_90Rotate_Flg.Checked = (Output_Image_90Rotate_Flg = 1)
        chkExifOrientation_Flg.Checked = (ExifOrientation_Flg = 1)

        ' Values outside 0–3 fall back to 1 before the matching radio button is checked.
        If thumbnail_Info_Flg < 0 OrElse thumbnail_Info_Flg > 3 Then thumbnail_Info_Flg = 1
        optthumbnail_Info_Flg0.Checked = (thumbnail_Info_Flg = 0)
        optthumbnail_Info_Flg1.Checked = (thumbnail_Info_Flg = 1)
        optthumbnail_Info_Flg2.Checked = (thumbnail_Info_Flg = 2)
        optthumbnail_Info_Flg3.Checked = (thumbnail_Info_Flg = 3)

        ' Values outside 0–3 fall back to 0 here, unlike the info flag above, which falls back to
        ' 1.
        If waku_info_str_Flg < 0 OrElse waku_info_str_Flg > 3 Then waku_info_str_Flg = 0
        rdowaku_info_str_Flg0.Checked = (waku_info_str_Flg = 0)
        rdowaku_info_str_Flg1.Checked = (waku_info_str_Flg = 1)
        rdowaku_info_str_Flg2.Checked = (waku_info_str_Flg = 2)
        rdowaku_info_str_Flg3.Checked = (waku_info_str_Flg = 3)
        ' GroupBox7 is usable only when waku_info_str_Flg is 0 and info display is not off; the
        ' info-flag handler recomputes this.
        GroupBox7.Enabled = (waku_info_str_Flg = 0) And Not (thumbnail_Info_Flg = 0)
        numBorder.Enabled = Not (waku_info_str_Flg = 3)

        If str_Inner_Position < 0 OrElse str_Inner_Position > 8 Then str_Inner_Position = 0
        Dim ii As Byte
        For ii = 0 To 8
            ' Controls.Find searches nested containers as well; each name optstr_Inner_Position0
            ' to optstr_Inner_Position8 must exist, or indexing the empty result with (0) throws.
            Dim oShintai As Control = Me.Controls.Find("optstr_Inner_Position" & ii.ToString(), True)(0)
            Dim oRdo As RadioButton = oShintai
            oRdo.Checked = (str_Inner_Position = ii)
        Next

        Label15.BackColor = thumbnail_border_color

        Label19.ForeColor = thumbnail_Info_color
        btnsnap_Date_Caption_Color.BackColor = thumbnail_Info_color
        Label19.Font = thumbnail_Info_font
        ' Only the preview label is capped at 26pt, so it stays readable; the stored font keeps
        ' its real size for output.
        If thumbnail_Info_font.Size > 26 Then Label19.Font = New Font(thumbnail_Info_font.Name, 26, thumbnail_Info_font.Style)
        ' With info display off (0), the font button, the colour button, their labels and
        ' GroupBox5 are all disabled.
        Button7.Enabled = (thumbnail_Info_Flg <> 0)
        btnsnap_Date_Caption_Color.Enabled = (thumbnail_Info_Flg <> 0)
        Label19.Enabled = Button7.Enabled
        Label18.Enabled = Button7.Enabled
        GroupBox5.Enabled = Button7.Enabled

        ' Under Mono, only formats 0 and 3 can be chosen. A stored 1, 2 or 4 becomes 3, and those
        ' three radio buttons are unchecked and disabled. This branch does not clamp other values,
        ' so a stored 7 would leave no radio button checked.
        If Mono_Runtime_Flg Then
            Select Case Output_Image_Format
                Case 1, 2, 4
                    Output_Image_Format = 3
            End Select
            For ii = 0 To 4
                Dim oShintai As Control = Me.Controls.Find("optOutput_Image_Format" & ii.ToString(), True)(0)
                Dim oRdo As RadioButton = oShintai
                Select Case ii
                    Case 1, 2, 4
                        oRdo.Checked = False
                        oRdo.Enabled = False
                    Case 0, 3
                        oRdo.Checked = (Output_Image_Format = ii)
                End Select
            Next
        Else
            ' On the normal runtime, values outside 0–4 fall back to 1.
            If Output_Image_Format < 0 OrElse Output_Image_Format > 4 Then Output_Image_Format = 1
            optOutput_Image_Format0.Checked = (Output_Image_Format = 0)
            optOutput_Image_Format1.Checked = (Output_Image_Format = 1)
            optOutput_Image_Format2.Checked = (Output_Image_Format = 2)
            optOutput_Image_Format3.Checked = (Output_Image_Format = 3)
            optOutput_Image_Format4.Checked = (Output_Image_Format = 4)
        End If
        ' The transparency checkbox is only meaningful for format 3, so it is enabled only then.
        chkShitaziToka.Enabled = (Output_Image_Format = 3)

        Value_Overflow_Range_Check_Set(Output_width, numOutput_width, 1200)
        Value_Overflow_Range_Check_Set(Output_height, numOutput_height, 1800)

        ' If the saved output folder no longer exists, the desktop path is used, and the text box
        ' then shows that path.
        If Directory.Exists(Output_Path) = False Then
            Output_Path = desktop_path
        End If
        txtOutput_Path.Text = Output_Path

        Value_Overflow_Range_Check_Set(Jpg_Quality_Flg, trkJpg_Quality_Flg, 75)

        ' The JPEG quality slider and its label apply to formats 1 and 4 only; the format handler
        ' repeats this rule.
        trkJpg_Quality_Flg.Enabled = (Output_Image_Format = 1 Or Output_Image_Format = 4)
        Label11.Enabled = (Output_Image_Format = 1 Or Output_Image_Format = 4)

        txtSaveFileCName.Text = SaveFileCName

        ' Values outside 0–6 fall back to 0; the overwrite flag (0–2) and the smoothing flag (0–2)
        ' below follow the same pattern.
        If Output_Sort_Flg < 0 OrElse Output_Sort_Flg > 6 Then Output_Sort_Flg = 0
        optOutput_Sort_Flg0.Checked = (Output_Sort_Flg = 0)
        optOutput_Sort_Flg1.Checked = (Output_Sort_Flg = 1)
        optOutput_Sort_Flg2.Checked = (Output_Sort_Flg = 2)
        optOutput_Sort_Flg3.Checked = (Output_Sort_Flg = 3)
        optOutput_Sort_Flg4.Checked = (Output_Sort_Flg = 4)
        optOutput_Sort_Flg5.Checked = (Output_Sort_Flg = 5)
        optOutput_Sort_Flg6.Checked = (Output_Sort_Flg = 6)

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

        ' The stored flag maps to a version number as 1 + (flag + 3) × 0.1: flag 0 gives 1.3, flag
        ' 2 gives 1.5 and flag 4 gives 1.7. If the result is outside the control's Minimum and
        ' Maximum, setting Value throws, and the catch falls back to flag 2 and 1.5.
        If PDF_Output_Version_Flg < 0 OrElse PDF_Output_Version_Flg > 4 Then PDF_Output_Version_Flg = 2
        Try
            NumPDF_Output_Version_Flg.Value = 1 + ((PDF_Output_Version_Flg + 3) * 0.1)
        Catch ex As Exception
            PDF_Output_Version_Flg = 2
            NumPDF_Output_Version_Flg.Value = 1.5
        End Try
        ' The PDF version control and its label apply only to format 4.
        NumPDF_Output_Version_Flg.Enabled = (Output_Image_Format = 4)
        Label17.Enabled = (Output_Image_Format = 4)

        chkTitle_Draw_Flg.Checked = (Title_Draw_Flg = 1)
        grpTitle_Draw_Flg.Enabled = chkTitle_Draw_Flg.Checked
        txtTitle_Draw_Text.Text = Title_Draw_Text
        ' Out-of-range values fall back to 1; the loop then finds optTitle_Draw_Page0 to
        ' optTitle_Draw_Page2 by name, and each of them must exist.
        If Title_Draw_Page < 0 OrElse Title_Draw_Page > 2 Then Title_Draw_Page = 1
        Dim jj As Byte
        For jj = 0 To 2
            Dim oShintai As Control = Me.Controls.Find("optTitle_Draw_Page" & jj.ToString(), True)(0)
            Dim oRdo As RadioButton = oShintai
            oRdo.Checked = (Title_Draw_Page = jj)
        Next
        btnTitle_Draw_Color.BackColor = Title_Draw_Color

        ' Both input buttons are switched on here, and the call to OutputImage_Count below may
        ' switch them off again if no thumbnail fits.
        Button1.Enabled = True
        Button4.Enabled = True

        ' Under Mono, drag and drop, the detail-list menu and the auxiliary menu are turned off or
        ' hidden, and Button8 is disabled; the label and button texts are changed to match
        ' selection by button.
        If Mono_Runtime_Flg Then

            Me.AllowDrop = False
            Label13.Text = "一覧にしたい画像を画面下に配置したボタンをクリックして選択してください。"
            Button8.Text = "リストアップ"
            Button8.Enabled = False
            詳細リストから作成ToolStripMenuItem.Visible = False

            Button4.Text = "フォルダから選択"
            Button1.Text = "ファイルから選択"

            chkBlankImage_Flg.Text = "失敗時は空白を挿入"
            付属機能ToolStripMenuItem.Visible = False

        End If


        ' Runs after every size and title field has been set, so the count reflects the settings
        ' just loaded.
        OutputImage_Count()

        If ReLoad_Flg = False Then
            'ドラッグアンドドロップされたファイル一覧の取得
            Dim args As String() = My.Application.CommandLineArgs.ToArray()
            If args.Length > 0 Then
                ' When the argument files are accepted (True), the form closes without being
                ' shown. Exit Sub then skips clearing form_Open_Flg, which is harmless because the
                ' form is closing.
                If File_List_Check_and_Start(args, False, False) Then
                    Me.Close()
                    Exit Sub
                End If
            End If
        End If

        form_Open_Flg = False

    End Sub

    ''' <summary>
    ''' Computes how many thumbnails fit per page, shows the count, and colours it red when the
    ''' count is zero. It also enables Button1 and Button4 only when at least one thumbnail fits in
    ''' each direction.
    ''' </summary>
    Private Sub OutputImage_Count()
        Try
            If Me.IsHandleCreated = False Then Exit Sub
            ' Guards against division by zero; on this early exit, the label and buttons keep
            ' their previous state.
            If thumbnail_width <= 0 OrElse thumbnail_height <= 0 Then Exit Sub
            Dim Output_TitleBar_Height As Integer = 0
            If Title_Draw_Flg = 1 Then
                ' The title height is measured with a Graphics object created from a bundled
                ' image, so that the measurement uses the title font and text.
                Using oBaseImage As Image = My.Resources.下地データ, oGraphics As Graphics = Graphics.FromImage(oBaseImage)
                    Dim move_sizef As SizeF = oGraphics.MeasureString(Title_Draw_Text, Title_Draw_Font)
                    Output_TitleBar_Height = CInt(move_sizef.Height)
                    oGraphics.Dispose()
                End Using
                grpTitle_Draw_Flg.Text = "タイトル設定 { タイトルの高さ = " & Output_TitleBar_Height.ToString() & "ピクセル }"
            Else
                grpTitle_Draw_Flg.Text = "タイトル設定"
            End If

            Dim output_width_num As Integer = CInt(Output_width \ CInt(thumbnail_width))
            ' Integer division drops any partial cells. For example, 1200×1800 with 240×180
            ' thumbnails and no title gives 5 × 10 = 50; with a 30px title, (1800−30)\180 = 9
            ' rows, giving 45.
            Dim output_height_num As Integer = CInt((Output_height - Output_TitleBar_Height) \ CInt(thumbnail_height))
            Dim output_num As Integer = output_width_num * output_height_num
            lblOutputImage_Count.Text = "(横)" & Zenkaku_Convert(output_width_num.ToString) & "個 Ｘ (縦)" & Zenkaku_Convert(output_height_num.ToString) & "個 = " & Zenkaku_Convert(output_num.ToString) & "個"
            If output_height_num <= 0 Or output_width_num <= 0 Then
                lblOutputImage_Count.ForeColor = Color.Red
            Else
                lblOutputImage_Count.ForeColor = System.Drawing.SystemColors.ControlText
            End If
            Button4.Enabled = (output_height_num > 0) And (output_width_num > 0)
            Button1.Enabled = (output_height_num > 0) And (output_width_num > 0)
        Catch ex As Exception
            lblOutputImage_Count.Text = "算出エラー"
            Button4.Enabled = False
            Button1.Enabled = False
        End Try
    End Sub

    Private Sub numWidth_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numWidth.ValueChanged
        If form_Open_Flg Then Exit Sub
        If Me.IsHandleCreated = False Then Exit Sub
        ' Width and height both change the per-page count, so both handlers recompute it; the
        ' border handler below does not.
        thumbnail_width = CInt(numWidth.Value)
        OutputImage_Count()

    End Sub

    Private Sub numHeight_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numHeight.ValueChanged
        If form_Open_Flg Then Exit Sub
        If Me.IsHandleCreated = False Then Exit Sub
        thumbnail_height = CInt(numHeight.Value)
        OutputImage_Count()

    End Sub

    Private Sub numBorder_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numBorder.ValueChanged
        If form_Open_Flg Then Exit Sub
        If Me.IsHandleCreated = False Then Exit Sub
        thumbnail_border = CInt(numBorder.Value)

    End Sub

    Private Sub chkShitaziToka_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShitaziToka.CheckedChanged
        If form_Open_Flg Then Exit Sub
        If Me.IsHandleCreated = False Then Exit Sub
        thumbnail_toka_Flg = CByte(If(chkShitaziToka.Checked, 1, 0))
        btnOutput_Background_Color.Enabled = Not (thumbnail_toka_Flg = 1 And Not (waku_info_str_Flg = 3) And Output_Image_Format = 3)
        Label26.Enabled = btnOutput_Background_Color.Enabled

    End Sub

    ''' <summary>
    ''' One handler serves all four radio buttons. CheckedChanged fires on the button being
    ''' unchecked as well as the one being checked, so the rdo.Checked guard lets only the newly
    ''' checked button do the work. Select Case True then takes the first button that is checked.
    ''' </summary>
    Private Sub optthumbnail_Info_Flg0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optthumbnail_Info_Flg3.CheckedChanged, optthumbnail_Info_Flg2.CheckedChanged,
        optthumbnail_Info_Flg0.CheckedChanged, optthumbnail_Info_Flg1.CheckedChanged
        If form_Open_Flg Then Exit Sub
        If Me.IsHandleCreated = False Then Exit Sub
        Dim rdo As RadioButton = CType(sender, RadioButton)
        If rdo.Checked = False Then Exit Sub
        Select Case True
            Case optthumbnail_Info_Flg0.Checked : thumbnail_Info_Flg = 0
            Case optthumbnail_Info_Flg1.Checked : thumbnail_Info_Flg = 1
            Case optthumbnail_Info_Flg2.Checked : thumbnail_Info_Flg = 2
            Case optthumbnail_Info_Flg3.Checked : thumbnail_Info_Flg = 3
        End Select
        Button7.Enabled = (thumbnail_Info_Flg <> 0)
        btnsnap_Date_Caption_Color.Enabled = (thumbnail_Info_Flg <> 0)
        Label19.Enabled = Button7.Enabled
        Label18.Enabled = Button7.Enabled
        GroupBox5.Enabled = Button7.Enabled
        ' Repeats the GroupBox7 rule from load so that it follows the new info flag.
        GroupBox7.Enabled = (waku_info_str_Flg = 0) And Not (thumbnail_Info_Flg = 0)

    End Sub

    ''' <summary>
    ''' Shares the unchecked-sender guard with the other radio handlers, then reapplies every
    ''' format-dependent enable rule from load. A new format-dependent control must be added both
    ''' here and in Form1_Load.
    ''' </summary>
    Private Sub optOutput_Image_Format1_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optOutput_Image_Format2.CheckedChanged, optOutput_Image_Format0.CheckedChanged, optOutput_Image_Format1.CheckedChanged, optOutput_Image_Format4.CheckedChanged, optOutput_Image_Format3.CheckedChanged
        If form_Open_Flg Then Exit Sub
        If Me.IsHandleCreated = False Then Exit Sub
        Dim rdo As RadioButton = CType(sender, RadioButton)
        If rdo.Checked = False Then Exit Sub
        Select Case True
            Case optOutput_Image_Format0.Checked : Output_Image_Format = 0
            Case optOutput_Image_Format1.Checked : Output_Image_Format = 1
            Case optOutput_Image_Format2.Checked : Output_Image_Format = 2
            Case optOutput_Image_Format3.Checked : Output_Image_Format = 3
            Case optOutput_Image_Format4.Checked : Output_Image_Format = 4
        End Select
        chkShitaziToka.Enabled = (Output_Image_Format = 3)
        trkJpg_Quality_Flg.Enabled = (Output_Image_Format = 1 Or Output_Image_Format = 4)
        Label11.Enabled = (Output_Image_Format = 1 Or Output_Image_Format = 4)
        NumPDF_Output_Version_Flg.Enabled = (Output_Image_Format = 4)
        Label17.Enabled = (Output_Image_Format = 4)
        btnOutput_Background_Color.Enabled = Not (thumbnail_toka_Flg = 1 And Not (waku_info_str_Flg = 3) And Output_Image_Format = 3)
        Label26.Enabled = btnOutput_Background_Color.Enabled

    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click


        Using frmF_Read As New OpenFileDialog
            With frmF_Read
                .Filter = "画像ファイル|*.jpg;*.bmp;*.gif;*.png|画像入zip(１つだけ認識可)|*.zip"
                .Multiselect = True


                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' The third argument is False here, whereas the folder button passes True as
                    ' the second argument; a False result means the chosen files were not
                    ' accepted.
                    If File_List_Check_and_Start(.FileNames, False, False) = False Then
                        MessageBox.Show("ファイルの読み取りに失敗しました。", "ファイル読み取り失敗", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                End If
            End With
        End Using
    End Sub

    Private Sub numOutput_width_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numOutput_width.ValueChanged
        If form_Open_Flg Then Exit Sub
        If Me.IsHandleCreated = False Then Exit Sub
        Output_width = CInt(numOutput_width.Value)
        OutputImage_Count()

    End Sub

    Private Sub numOutput_height_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numOutput_height.ValueChanged
        If form_Open_Flg Then Exit Sub
        If Me.IsHandleCreated = False Then Exit Sub
        Output_height = CInt(numOutput_height.Value)
        OutputImage_Count()

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Using oFolderBrowserDialog1 As New FolderBrowserDialog
            With oFolderBrowserDialog1
                .Description = "出力先フォルダを指定してください。"

                ' The dialog starts from the current output folder only if that folder still
                ' exists.
                If Directory.Exists(Output_Path) Then .SelectedPath = Output_Path

                If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    txtOutput_Path.Text = .SelectedPath
                    ' The field is copied from the text box, so the text box and Output_Path
                    ' always change together.
                    Output_Path = txtOutput_Path.Text
                End If
            End With
        End Using
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        SaveFileCName_Change()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        Using oFolderBrowserDialog1 As New FolderBrowserDialog
            With oFolderBrowserDialog1
                .Description = "画像一覧を作成するフォルダを指定してください。"

                If Directory.Exists(Last_Input_Path) Then .SelectedPath = Last_Input_Path

                .ShowNewFolderButton = False

                If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    Dim sFile As String = .SelectedPath

                    ' Directory.GetFiles without a pattern returns only the files directly in the
                    ' folder, not those in subfolders.
                    If File_List_Check_and_Start(Directory.GetFiles(sFile), True, False) = False Then
                        MessageBox.Show(System.IO.Path.GetFileName(sFile) & vbCrLf_str & "このフォルダには、画像ファイルが含まれません。", "画像がなかった", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Else
                        ' The folder is remembered only when it was accepted, so the next dialog
                        ' opens there.
                        Last_Input_Path = sFile
                    End If
                End If
            End With
        End Using
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim bbbColor As Color
        ' The border colour is stored and shown only when Color_Select_Dialog returns True.
        If Color_Select_Dialog(thumbnail_border_color, bbbColor) Then
            thumbnail_border_color = bbbColor
            Label15.BackColor = bbbColor
        End If
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Try
            Using FontDialog1 As New FontDialog
                With FontDialog1
                    .Font = thumbnail_Info_font
                    .MaxSize = 250
                    .MinSize = 6
                    .FontMustExist = True          '存在しないフォントを選択すると警告
                    .AllowVerticalFonts = False    '@付きフォントを出さない
                    .ShowColor = False             ' フォント色を選択するコントロールを表示しない
                    .ShowEffects = True            'フォント効果を選択するコントロールを表示するらしい？
                    .FixedPitchOnly = False        '固定ピッチのフォントのみを選択
                    .AllowVectorFonts = True       'ベクタフォントの選択を許可

                    'フォント指定ダイアログを表示する
                    If .ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
                        thumbnail_Info_font = .Font

                        '文字サイズが大きすぎると読めないのでそれを防ぐネ。
                        Label19.Font = thumbnail_Info_font
                        If thumbnail_Info_font.Size > 26 Then Label19.Font = New Font(thumbnail_Info_font.Name, 26, thumbnail_Info_font.Style)

                    End If
                End With
            End Using
        Catch ex As Exception
            MessageBox.Show("フォントの指定時に、エラーが発生しました。" & vbCrLf_str & "このソフトで、使用できないフォントを指定した可能性がございます。", "フォントエラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub 終了ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 終了ToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub optOutput_Sort_Flg1_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optOutput_Sort_Flg6.CheckedChanged, optOutput_Sort_Flg5.CheckedChanged, optOutput_Sort_Flg4.CheckedChanged, optOutput_Sort_Flg3.CheckedChanged, optOutput_Sort_Flg2.CheckedChanged, optOutput_Sort_Flg1.CheckedChanged, optOutput_Sort_Flg0.CheckedChanged
        If form_Open_Flg Then Exit Sub
        If Me.IsHandleCreated = False Then Exit Sub
        Dim rdo As RadioButton = CType(sender, RadioButton)
        If rdo.Checked = False Then Exit Sub
        Select Case True
            Case optOutput_Sort_Flg0.Checked : Output_Sort_Flg = 0
            Case optOutput_Sort_Flg1.Checked : Output_Sort_Flg = 1
            Case optOutput_Sort_Flg2.Checked : Output_Sort_Flg = 2
            Case optOutput_Sort_Flg3.Checked : Output_Sort_Flg = 3
            Case optOutput_Sort_Flg4.Checked : Output_Sort_Flg = 4
            Case optOutput_Sort_Flg5.Checked : Output_Sort_Flg = 5
            Case optOutput_Sort_Flg6.Checked : Output_Sort_Flg = 6
        End Select
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' The main form is disabled and hidden while the preview runs. DoEvents lets the hide be
        ' processed before ShowDialog blocks, and the form is restored once the preview closes.
        Me.Enabled = False
        Me.Visible = False
        Application.DoEvents()
        frmプレビュー用.ShowDialog()
        Me.Enabled = True
        Me.Visible = True
    End Sub

    Private Sub ReadmeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReadmeToolStripMenuItem.Click, ご利用者様向けの説明書ToolStripMenuItem.Click

        ' One handler serves both menu items; the sender decides which text file is opened.
        If sender.Equals(ReadmeToolStripMenuItem) Then
            Help_File_txt_Open("readme.txt")
        Else
            Help_File_txt_Open("ご利用者様向けの説明書.txt")
        End If
    End Sub

    Private Sub optOutput_Overwrite_Save_Flg0_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optOutput_Overwrite_Save_Flg0.CheckedChanged, optOutput_Overwrite_Save_Flg2.CheckedChanged, optOutput_Overwrite_Save_Flg1.CheckedChanged
        If form_Open_Flg Then Exit Sub
        If Me.IsHandleCreated = False Then Exit Sub
        Dim rdo As RadioButton = CType(sender, RadioButton)
        If rdo.Checked = False Then Exit Sub
        Select Case True
            Case optOutput_Overwrite_Save_Flg0.Checked : Output_Overwrite_Save_Flg = 0
            Case optOutput_Overwrite_Save_Flg1.Checked : Output_Overwrite_Save_Flg = 1
            Case optOutput_Overwrite_Save_Flg2.Checked : Output_Overwrite_Save_Flg = 2
        End Select
    End Sub

    Private Sub chkMsgbox_Show_Flg_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMsgbox_Show_Flg.CheckedChanged
        If form_Open_Flg Then Exit Sub
        If Me.IsHandleCreated = False Then Exit Sub
        Msgbox_Show_Flg = CByte(If(chkMsgbox_Show_Flg.Checked, 1, 0))
    End Sub

    Private Sub chkBlankImage_Flg_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBlankImage_Flg.CheckedChanged
        If form_Open_Flg Then Exit Sub
        If Me.IsHandleCreated = False Then Exit Sub
        BlankImage_Flg = CByte(If(chkBlankImage_Flg.Checked, 1, 0))
    End Sub

    Private Sub trkJpg_Quality_Flg_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trkJpg_Quality_Flg.ValueChanged
        If form_Open_Flg Then Exit Sub
        If Me.IsHandleCreated = False Then Exit Sub
        Jpg_Quality_Flg = CInt(trkJpg_Quality_Flg.Value)
    End Sub

    Private Sub NumPDF_Output_Version_Flg_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumPDF_Output_Version_Flg.ValueChanged
        If form_Open_Flg Then Exit Sub
        If Me.IsHandleCreated = False Then Exit Sub
        Try
            ' Reverses the load mapping: (version − 1) × 10 − 3, so 1.5 gives 2. A version below
            ' 1.3, such as 1.2, gives −1; CByte then throws, and the catch sets 2.
            Dim iii As Decimal = NumPDF_Output_Version_Flg.Value
            iii -= 1
            iii *= 10
            iii -= 3
            PDF_Output_Version_Flg = CByte(iii)
        Catch ex As Exception
            PDF_Output_Version_Flg = 2
        End Try

    End Sub

    Private Sub 画像を指定してPDFに変換するToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 画像を指定してPDFに変換するToolStripMenuItem.Click
        ' Both menu items open the same modal form and differ only in this flag, which must be set
        ' before ShowDialog; 0 is used here and 1 in the next handler.
        PDF_Input_Flg = 0
        frmPDFConvert一覧.ShowDialog()
    End Sub

    Private Sub フォルダにある画像をそのままPDFに変換するToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles フォルダにある画像をそのままPDFに変換するToolStripMenuItem.Click
        PDF_Input_Flg = 1
        frmPDFConvert一覧.ShowDialog()
    End Sub

End Class
