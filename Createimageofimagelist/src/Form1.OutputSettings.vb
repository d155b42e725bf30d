' Lets the user adjust the settings for a grid of thumbnails on an output image, using the main
' form's controls for thumbnail size, output size and format, caption placement, sorting,
' overwriting, fonts and colours. Each handler copies its control's value into a form-level field.
' Handlers whose setting changes the layout then call OutputImage_Count, which works out how many
' thumbnails fit on one output image, updates the labels and status bar, enables or disables the
' start buttons and menu items, and redraws the preview. Most handlers do nothing while
' form_Open_Flg is true or before the window handle exists, so filling the controls
' programmatically does not trigger recalculation.
Imports System.IO
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.ComponentModel
Imports System.IO.Compression
Imports System.Linq
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Computes the number of columns and rows from the current fields, then uses the result to
    ''' decide whether the buttons and menu items that start a job are enabled. An early Return
    ''' leaves every label and button exactly as it was, because the enabling lines after End Try
    ''' are skipped too.
    ''' </summary>
    Private Sub OutputImage_Count()
        Try
            If Not IsHandleCreated Then Return


            ' A zero or negative thumbnail size gives no meaningful grid, so the method stops
            ' without touching the display.
            If thumbnail_width <= 0 OrElse thumbnail_height <= 0 Then
                Return

            End If

            Dim Title_Height As Integer = 0
            If Title_Draw_Flg = 1 Then
                ' The title band height is taken as the measured height of the title text in its
                ' font, using a Graphics object from a resource bitmap only as a measuring
                ' surface.
                Using bmp = My.Resources.下地データ, g1 = Graphics.FromImage(bmp)
                    Title_Height = CInt(g1.MeasureString(Title_Draw_Text, Title_Draw_Font).Height)
                    g1.Dispose()
                End Using
                ' The group caption shows the measured height so the user can see how much
                ' vertical space the title takes.
                If English_lang_Flg Then
                    grpTitle_Draw_Flg.Text = Message_English_Change(175) & " { Title Height = " & Title_Height.ToString & "px }"
                Else
                    grpTitle_Draw_Flg.Text = "◇タイトル設定 { タイトルの高さ = " & Title_Height.ToString & "ピクセル }"
                End If
            Else
                grpTitle_Draw_Flg.Text = If(English_lang_Flg, Message_English_Change(175), "◇タイトル設定")
            End If

            '【waku_info_str_Flg】　0=サムネイル外1行目,1=サムネイル内上,2=サムネイル内下,3=サムネイルの枠をなくす
            Dim thumbnail_Blank_Space_check As Integer
            If waku_info_str_Flg = 3 Then 'サムネイルの枠をなくすは、枠線も横間隔も無効にする
                thumbnail_Blank_Space_check = 0
            Else
                thumbnail_Blank_Space_check = thumbnail_Blank_Space
            End If

            ' Each column needs room for the remarks area next to its thumbnail, so that width
            ' joins the per-column divisor only when remarks are on.
            Dim BikouRan_width_check As Integer = If(BikouRan_Flg <> 0, BikouRan_width, 0)


            ' One gap is added to the numerator because n thumbnails need only n-1 gaps. For
            ' example, width 1000, gap 10, margins 20+20, thumbnail 100 and no remarks give
            ' (1000+10-40)\110 = 8, and 8*100+7*10 = 870 fits in 960.
            Dim OutputImage_Count_width As Integer = (Output_width + thumbnail_Blank_Space_check - Blank_SpaceL - Blank_SpaceR) \ (thumbnail_width + thumbnail_Blank_Space_check + BikouRan_width_check)

            ' Uses the same gap rule for rows. The title height is subtracted except for format 5.
            ' Integer division truncates, so margins larger than the page give 0 or a negative
            ' count.
            Dim OutputImage_Count_height As Integer = (Output_height - If(Output_Image_Format = 5, 0, Title_Height) + thumbnail_Blank_Space_check - Blank_SpaceT - Blank_SpaceB) \ (thumbnail_height + thumbnail_Blank_Space_check)

            ' Thumbnails per output image; the label shows columns, rows and this total.
            Dim OutputImage_CountAll As Integer = OutputImage_Count_width * OutputImage_Count_height

            If English_lang_Flg Then
                lblOutputImage_Count.Text = "(H)" & Zenkaku_Convert(OutputImage_Count_width.ToString) & " * " &
                                            "(V)" & Zenkaku_Convert(OutputImage_Count_height.ToString) & " = " &
                                            Zenkaku_Convert(OutputImage_CountAll.ToString)
            Else
                lblOutputImage_Count.Text = "(横)" & Zenkaku_Convert(OutputImage_Count_width.ToString) & "個 Ｘ " &
                                            "(縦)" & Zenkaku_Convert(OutputImage_Count_height.ToString) & "個 = " &
                                            Zenkaku_Convert(OutputImage_CountAll.ToString) & "個"
            End If

            ' A count of zero or less in either direction means nothing fits, which is flagged in
            ' red.
            If OutputImage_Count_height <= 0 Or OutputImage_Count_width <= 0 Then
                lblOutputImage_Count.ForeColor = Color.Red
            Else
                lblOutputImage_Count.ForeColor = SystemColors.ControlText
            End If
            ' Both start buttons require at least one column and one row.
            Button4.Enabled = OutputImage_Count_height > 0 And OutputImage_Count_width > 0
            Button1.Enabled = OutputImage_Count_height > 0 And OutputImage_Count_width > 0

            '下のステータスバー
            ToolStripStatusLabel1.Text = "thCount : " & OutputImage_Count_width.ToString & "x" & OutputImage_Count_height.ToString
            ' The status bar count turns red together with the main label.
            ToolStripStatusLabel1.ForeColor = lblOutputImage_Count.ForeColor

            ' Finds the radio button by a name built from the format index, so the buttons must
            ' stay named optOutput_Image_Format0 to 6. If none is found, indexing (0) throws and
            ' the Catch below runs.
            Dim Rdo As RadioButton = DirectCast(Me.Controls.Find("optOutput_Image_Format" & Output_Image_Format.ToString, True)(0), RadioButton)
            ToolStripStatusLabel2.Text = "Ext : " & Rdo.Text
            Rdo = Nothing

            ToolStripStatusLabel4.Text = "OutSize : " & Output_width.ToString & "x" & Output_height.ToString

            ' Shows "Title", "Remarks" or "Title/Remarks"; the label is hidden when neither is on.
            ToolStripStatusLabel5.Visible = (Title_Draw_Flg = 1) Or (BikouRan_Flg = 1)
            ToolStripStatusLabel5.Text = If(Title_Draw_Flg = 1, "Title", "")
            ToolStripStatusLabel5.Text &= If(BikouRan_Flg = 1, If(ToolStripStatusLabel5.Text = "", "", "/") & "Remarks", "")

            ' Every successful recount also redraws the preview.
            Pircture1_Preview()     'Preview

        Catch ex As Exception
            ' Any failure while computing or updating the display replaces the count with an error
            ' text and disables both start buttons.
            lblOutputImage_Count.Text = If(English_lang_Flg, Message_English_Change(188), "算出エラー")
            Button4.Enabled = False
            Button1.Enabled = False
        End Try
        ' After success or the Catch path, the other start controls and menu items follow
        ' Button1's state.
        Button8.Enabled = Button1.Enabled
        Button9.Enabled = Button1.Enabled
        btnPreview2.Enabled = Button1.Enabled

        SelectFilesToolStripMenuItem.Enabled = Button1.Enabled
        SelectFolderToolStripMenuItem.Enabled = Button1.Enabled
        UseListStripMenuItem.Enabled = Button1.Enabled
        UseWizardToolStripMenuItem.Enabled = Button1.Enabled

    End Sub

    ''' <summary>
    ''' A thumbnail width or height change stores the new value and recounts the grid.
    ''' </summary>
    Private Sub numWidth_ValueChanged(sender As Object, e As EventArgs) Handles numWidth.ValueChanged
        If form_Open_Flg Then Exit Sub
        If Not IsHandleCreated Then Exit Sub

        thumbnail_width = Convert.ToInt32(numWidth.Value)
        OutputImage_Count()
    End Sub

    Private Sub numHeight_ValueChanged(sender As Object, e As EventArgs) Handles numHeight.ValueChanged
        If form_Open_Flg Then Exit Sub
        If Not IsHandleCreated Then Exit Sub

        thumbnail_height = Convert.ToInt32(numHeight.Value)
        OutputImage_Count()
    End Sub

    ''' <summary>
    ''' The border width is only stored; it does not enter the grid count, and no preview redraw
    ''' happens here.
    ''' </summary>
    Private Sub numBorder_ValueChanged(sender As Object, e As EventArgs) Handles numBorder.ValueChanged
        If form_Open_Flg Then Exit Sub
        If Not IsHandleCreated Then Exit Sub
        thumbnail_border = Convert.ToInt32(numBorder.Value)
    End Sub

    Private Sub chkShitaziToka_CheckedChanged(sender As Object, e As EventArgs) Handles chkShitaziToka.CheckedChanged
        If form_Open_Flg Then Exit Sub
        If Not IsHandleCreated Then Exit Sub
        thumbnail_toka_Flg = CByte(If(chkShitaziToka.Checked, 1, 0))

        ' The background colour is disabled only when transparency is on, placement mode is not 3,
        ' and the format is 3 or 6. The same rule appears in the format and placement handlers and
        ' must be kept identical there.
        btnOutput_Background_Color.Enabled = Not (thumbnail_toka_Flg = 1 And
                                                  Not (waku_info_str_Flg = 3) And
                                                  (Output_Image_Format = 3 Or Output_Image_Format = 6))
        Label26.Enabled = btnOutput_Background_Color.Enabled
        Pircture1_Preview()
    End Sub

    ''' <summary>
    ''' CheckedChanged fires for the button being unchecked as well as the one being checked, so
    ''' only the checked one is handled, to avoid doing the work twice.
    ''' </summary>
    Private Sub optthumbnail_Info_Flg0_CheckedChanged(sender As Object, e As EventArgs) Handles optthumbnail_Info_Flg2.CheckedChanged, optthumbnail_Info_Flg1.CheckedChanged, optthumbnail_Info_Flg0.CheckedChanged, optthumbnail_Info_Flg3.CheckedChanged
        If form_Open_Flg Then Exit Sub
        If Not IsHandleCreated Then Exit Sub

        Dim Rdo As RadioButton = DirectCast(sender, RadioButton)
        If Not Rdo.Checked Then Exit Sub

        Select Case True
            Case optthumbnail_Info_Flg0.Checked : thumbnail_Info_Flg = 0
            Case optthumbnail_Info_Flg1.Checked : thumbnail_Info_Flg = 1
            Case optthumbnail_Info_Flg2.Checked : thumbnail_Info_Flg = 2
            Case optthumbnail_Info_Flg3.Checked : thumbnail_Info_Flg = 3
        End Select

        ' GroupBox7 applies to placement mode 0 and GroupBox9 to modes 1 to 3. Both are hidden
        ' when thumbnail_Info_Flg is 0.
        GroupBox7.Visible = (waku_info_str_Flg = 0 And thumbnail_Info_Flg <> 0)
        GroupBox9.Visible = ((waku_info_str_Flg = 1 Or waku_info_str_Flg = 2 Or waku_info_str_Flg = 3) And thumbnail_Info_Flg <> 0)

        Pircture1_Preview()
    End Sub

    ''' <summary>
    ''' Besides storing the chosen format, this handler sets which format-specific controls are
    ''' enabled and may ask the user to resolve a conflict with caption placement.
    ''' </summary>
    Private Sub optOutput_Image_Format1_CheckedChanged(sender As Object, e As EventArgs) Handles optOutput_Image_Format2.CheckedChanged, optOutput_Image_Format1.CheckedChanged, optOutput_Image_Format0.CheckedChanged, optOutput_Image_Format3.CheckedChanged, optOutput_Image_Format4.CheckedChanged, optOutput_Image_Format5.CheckedChanged, optOutput_Image_Format6.CheckedChanged
        If form_Open_Flg Then Exit Sub
        If Not IsHandleCreated Then Exit Sub
        Dim Rdo As RadioButton = DirectCast(sender, RadioButton)
        ' The button being unchecked is remembered in bf_sender so that the previous format can be
        ' restored if the user rejects the change below.
        If Not Rdo.Checked Then
            bf_sender = Rdo
            Exit Sub
        End If

        Select Case True
            Case optOutput_Image_Format0.Checked : Output_Image_Format = 0
            Case optOutput_Image_Format1.Checked : Output_Image_Format = 1
            Case optOutput_Image_Format2.Checked : Output_Image_Format = 2
            Case optOutput_Image_Format3.Checked : Output_Image_Format = 3
            Case optOutput_Image_Format4.Checked : Output_Image_Format = 4
            Case optOutput_Image_Format5.Checked : Output_Image_Format = 5
            Case optOutput_Image_Format6.Checked : Output_Image_Format = 6
        End Select


        ' The transparency option is offered only for formats 3 and 6.
        chkShitaziToka.Enabled = (Output_Image_Format = 3 Or Output_Image_Format = 6)

        chkDirect_bmp_output.Enabled = Output_Image_Format = 0
        ' Leaving format 0 also clears the direct-bitmap option, so a hidden setting cannot stay
        ' on.
        If Output_Image_Format <> 0 Then
            chkDirect_bmp_output.Checked = False
            Direct_bmp_output = 0
        End If


        ' The quality slider and its label apply to formats 1, 4 and 5.
        trkJpg_Quality_Flg.Enabled = Output_Image_Format = 1 Or Output_Image_Format = 4 Or Output_Image_Format = 5
        Label11.Enabled = Output_Image_Format = 1 Or Output_Image_Format = 4 Or Output_Image_Format = 5

        NumPDF_Output_Version_Flg.Enabled = Output_Image_Format = 4
        Label17.Enabled = Output_Image_Format = 4

        btnOutput_Background_Color.Enabled = Not (thumbnail_toka_Flg = 1 And
                                                  Not (waku_info_str_Flg = 3) And
                                                  (Output_Image_Format = 3 Or Output_Image_Format = 6))
        Label26.Enabled = btnOutput_Background_Color.Enabled

        'waku_info_str_Flg = 直接書き込み位置設定「スライド調」クリックの場合
        rdowaku_info_str_Flg3.Enabled = Not (Output_Image_Format = 5 Or Tategaki_Rotate_Flg = 1)
        ' Placement mode 3 cannot be combined with format 5 or with Tategaki_Rotate_Flg = 1. The
        ' user either moves placement to mode 0 or goes back to the previous format.
        If waku_info_str_Flg = 3 AndAlso (Output_Image_Format = 5 Or Tategaki_Rotate_Flg = 1) Then
            '①フォーマットをExcelにした場合
            '　　→サムネイル文字の位置設定「ポジフィルム調」不可
            '②直接書き込み位置設定「スライド調」状態かつ、フォーマットをExcelにした場合
            '　　→「ポジフィルム調」からの変更
            If MessageBox.Show(If(English_lang_Flg = False, "xlsx(Excel)形式出力の設定では、" & Environment.NewLine &
                                                            "サムネイル文字の位置設定「ポジフィルム調」を使用することができません。" & Environment.NewLine &
                                                            "サムネイル文字の位置設定を「枠内」に変更しますか？", Message_English_Change(3)),
                               "設定変更しますか？", MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                               MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly) = DialogResult.Yes Then
                ' Checking this button synchronously runs the placement handler, which updates
                ' waku_info_str_Flg and the related controls before the recount below.
                rdowaku_info_str_Flg0.Checked = True
                TabControl1.SelectedTab = TabPage1
            Else
                If bf_sender IsNot Nothing Then
                    ' Re-checking the earlier button runs this handler again with that format.
                    ' When no earlier button was recorded, format 1 is used.
                    bf_sender.Checked = True
                Else
                    optOutput_Image_Format1.Checked = True
                End If
            End If
        End If

        OutputImage_Count()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Using ofd As New OpenFileDialog
            With ofd
                ' The .webp pattern is added only when Webp_dll_x64_flg is true. The second filter
                ' entry accepts zip files.
                .Filter = If(English_lang_Flg = False, "画像ファイル|*.jpg;*.jpeg;*.bmp;*.gif;*.png;*.tif" & If(Webp_dll_x64_flg, ";*.webp", "") & "|画像入zip(１つだけ認識可)|*.zip",
                                                       "Image|*.jpg;*.jpeg;*.bmp;*.gif;*.png;*.tif" & If(Webp_dll_x64_flg, ";*.webp", "") & "|zip(Only one And including image)|*.zip")
                .Multiselect = True
                If .ShowDialog() = DialogResult.OK Then
                    ' The selected files are passed to File_List_Check_and_Start; a False result
                    ' shows the reading error message.
                    If Not File_List_Check_and_Start(.FileNames, False, False, Me) Then
                        File_Reading_Err_Msg()
                    End If

                End If
            End With
        End Using
    End Sub

    Private Sub numOutput_width_ValueChanged(sender As Object, e As EventArgs) Handles numOutput_width.ValueChanged
        If form_Open_Flg Then Exit Sub
        If Not IsHandleCreated Then Exit Sub
        Output_width = Convert.ToInt32(numOutput_width.Value)
        OutputImage_Count()
    End Sub

    Private Sub numOutput_height_ValueChanged(sender As Object, e As EventArgs) Handles numOutput_height.ValueChanged
        If form_Open_Flg Then Exit Sub
        If Not IsHandleCreated Then Exit Sub
        Output_height = Convert.ToInt32(numOutput_height.Value)
        OutputImage_Count()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Using fbd As New FolderBrowserDialog
            With fbd
                .Description = If(English_lang_Flg = False, "出力先フォルダを指定してください。", Message_English_Change(197))
                ' The dialog opens at the current output folder only if that folder still exists.
                If Directory.Exists(Output_Path) Then
                    .SelectedPath = Output_Path
                End If
                If .ShowDialog(Me) = DialogResult.OK Then
                    txtOutput_Path.Text = .SelectedPath
                    Output_Path = txtOutput_Path.Text
                    ' A rooted path is shown in full; otherwise only its last segment is shown.
                    ToolStripStatusLabel3.Text = "OutDir : " & If(Path.IsPathRooted(Output_Path), Output_Path, Path.GetFileName(Output_Path))

                End If
            End With
        End Using
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        SaveFileCName_Change(txtSaveFileCName)
    End Sub

    ''' <summary>
    ''' Builds the image list from a folder. Directory.GetFiles without a search option reads only
    ''' the top level of the folder, not its subfolders.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click

        Using fbd As New FolderBrowserDialog
            With fbd
                .Description = If(English_lang_Flg = False, "画像一覧を作成するフォルダを指定してください。", Message_English_Change(127))

                If Directory.Exists(Last_Input_Path) Then
                    .SelectedPath = Last_Input_Path
                End If
                .ShowNewFolderButton = False

                If .ShowDialog(Me) = DialogResult.OK Then
                    Dim FileWriteing_Path = .SelectedPath
                    ' Unlike Button1, this passes True as the second argument to
                    ' File_List_Check_and_Start.
                    If Not File_List_Check_and_Start(Directory.GetFiles(FileWriteing_Path), True, False, Me) Then
                        MessageBox.Show(
                        Path.GetFileName(FileWriteing_Path) & vbCrLf_str &
                        If(English_lang_Flg = False, "このフォルダには、画像ファイルが含まれません。", Message_English_Change(4)),
                        "画像がなかった",
                        MessageBoxButtons.OK,
                        MessageBoxIcon.Warning)
                        Exit Sub
                    Else
                        ' The remembered input folder changes only when the folder was accepted,
                        ' so a folder without images does not become the next starting point.
                        Last_Input_Path = FileWriteing_Path
                    End If

                End If
            End With
        End Using

    End Sub

    ''' <summary>
    ''' Label15 is both a colour swatch and a second click target for the same colour dialog.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Label15.Click, Button5.Click
        Dim NewColor As Color
        If Color_Select_Dialog(thumbnail_border_color, NewColor) = True Then
            thumbnail_border_color = NewColor
            Label15.BackColor = thumbnail_border_color

        End If
    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        Try
            Using fd As New FontDialog
                With fd
                    .Font = thumbnail_Info_font
                    ' Font sizes are limited to 6 to 250 points in the dialog.
                    .MaxSize = 250
                    .MinSize = 6
                    .FontMustExist = True
                    .AllowVerticalFonts = False
                    .ShowColor = False
                    .ShowEffects = True
                    .FixedPitchOnly = False
                    .AllowVectorFonts = True
                    If .ShowDialog = DialogResult.Cancel Then
                        'キャンセル
                    Else
                        thumbnail_Info_font = .Font
                        Label19.Font = thumbnail_Info_font

                        ' The sample label is capped at 26 points so a large font still fits,
                        ' while thumbnail_Info_font keeps the chosen size.
                        If thumbnail_Info_font.Size > 26 Then
                            Label19.Font = New Font(thumbnail_Info_font.Name, 26, thumbnail_Info_font.Style)
                        End If
                    End If
                End With
            End Using
        Catch ex As Exception
            MessageBox.Show(If(English_lang_Flg = False, "フォントの指定時に、エラーが発生しました。" & vbCrLf_str & "このソフトで、使用できないフォントを指定した可能性がございます。",
                                                                       Message_English_Change(5)),
                            "フォントエラー",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Warning)
        End Try
        ' The preview is redrawn even after a cancel or a font error.
        Pircture1_Preview()
    End Sub

    Private Sub 終了ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click, Button10.Click
        Close()
    End Sub

    ''' <summary>
    ''' The sort choice is only stored; it does not change the grid count.
    ''' </summary>
    Private Sub optOutput_Sort_Flg1_CheckedChanged(sender As Object, e As EventArgs) Handles optOutput_Sort_Flg3.CheckedChanged, optOutput_Sort_Flg2.CheckedChanged, optOutput_Sort_Flg1.CheckedChanged, optOutput_Sort_Flg0.CheckedChanged, optOutput_Sort_Flg4.CheckedChanged, optOutput_Sort_Flg5.CheckedChanged, optOutput_Sort_Flg6.CheckedChanged
        If form_Open_Flg Then Exit Sub
        If Not IsHandleCreated Then Exit Sub
        Dim Rdo As RadioButton = DirectCast(sender, RadioButton)
        If Not Rdo.Checked Then Exit Sub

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

    ''' <summary>
    ''' The main form is disabled and hidden while the preview dialog is open. DoEvents lets the
    ''' hide take effect before the modal dialog starts.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click, btnPreview2.Click
        Enabled = False
        Me.Visible = False
        Application.DoEvents()
        Excel_Flg_Doing = False
        ' Preview_Mode_Flg is 0 when the dialog is opened from Button6 and 1 when opened from
        ' btnPreview2.
        Preview_Mode_Flg = CByte(If(sender.Equals(Button6), 0, 1))
        My.Forms.frmPreview.ShowDialog()
        Enabled = True
        Me.Visible = True
    End Sub

    Private Sub ReadmeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReadmeToolStripMenuItem.Click, InstructionsToolStripMenuItem.Click
        ' Each help menu item opens its own text file.
        If sender.Equals(ReadmeToolStripMenuItem) Then
            Help_File_txt_Open("readme.txt")
        Else
            Help_File_txt_Open("Instruction_manual.txt")
        End If
    End Sub

    Private Sub optOutput_Overwrite_Save_Flg0_CheckedChanged(sender As Object, e As EventArgs) Handles optOutput_Overwrite_Save_Flg2.CheckedChanged, optOutput_Overwrite_Save_Flg1.CheckedChanged, optOutput_Overwrite_Save_Flg0.CheckedChanged
        If form_Open_Flg Then Exit Sub
        If Not IsHandleCreated Then Exit Sub
        Dim Rdo As RadioButton = DirectCast(sender, RadioButton)
        If Not Rdo.Checked Then Exit Sub

        Select Case True
            Case optOutput_Overwrite_Save_Flg0.Checked : Output_Overwrite_Save_Flg = 0
            Case optOutput_Overwrite_Save_Flg1.Checked : Output_Overwrite_Save_Flg = 1
            Case optOutput_Overwrite_Save_Flg2.Checked : Output_Overwrite_Save_Flg = 2
        End Select
    End Sub

    Private Sub chkMsgbox_Show_Flg_CheckedChanged(sender As Object, e As EventArgs) Handles chkMsgbox_Show_Flg.CheckedChanged
        If form_Open_Flg Then Exit Sub
        If Not IsHandleCreated Then Exit Sub
        Msgbox_Show_Flg = CByte(If(chkMsgbox_Show_Flg.Checked, 1, 0))
    End Sub
    Private Sub chkBlankImage_Flg_CheckedChanged(sender As Object, e As EventArgs) Handles chkBlankImage_Flg.CheckedChanged
        If form_Open_Flg Then Exit Sub
        If Not IsHandleCreated Then Exit Sub
        BlankImage_Flg = CByte(If(chkBlankImage_Flg.Checked, 1, 0))
    End Sub

    Private Sub trkJpg_Quality_Flg_ValueChanged(sender As Object, e As EventArgs) Handles trkJpg_Quality_Flg.ValueChanged
        If form_Open_Flg Then Exit Sub
        If Not IsHandleCreated Then Exit Sub
        Jpg_Quality_Flg = Convert.ToInt32(trkJpg_Quality_Flg.Value)
    End Sub

    ''' <summary>
    ''' Converts the control value to a byte code. For example, 1.5 gives (0.5*10)-3 = 2 and 1.7
    ''' gives 4. A value such as 1.2 gives -1, CByte overflows, and the Catch stores 2.
    ''' </summary>
    Private Sub NumPDF_Output_Version_Flg_ValueChanged(sender As Object, e As EventArgs) Handles NumPDF_Output_Version_Flg.ValueChanged
        If form_Open_Flg Then Exit Sub
        If Not IsHandleCreated Then Exit Sub
        Try
            PDF_Output_Version_Flg = CByte((NumPDF_Output_Version_Flg.Value - 1) * 10 - 3)
        Catch ex As Exception
            PDF_Output_Version_Flg = 2
        End Try
    End Sub

    Private Sub 画像を指定してPDFに変換するToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ToPDFToolStripMenuItem.Click
        ' PDF_Input_Flg is 0 for choosing individual images and 1 for a whole folder; it is set
        ' before the shared conversion dialog opens.
        PDF_Input_Flg = 0
        My.Forms.frmPDFConvert.ShowDialog()
    End Sub

    Private Sub フォルダにある画像をそのままPDFに変換するToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FolderToPDFToolStripMenuItem.Click
        PDF_Input_Flg = 1
        My.Forms.frmPDFConvert.ShowDialog()
    End Sub

    Private Sub btnsnap_Date_Caption_Color_Click(sender As Object, e As EventArgs) Handles btnsnap_Date_Caption_Color.Click
        Using cd As New ColorDialog()
            cd.Color = thumbnail_Info_color
            cd.AllowFullOpen = True
            cd.SolidColorOnly = False
            If cd.ShowDialog() = DialogResult.OK Then
                '選択された色の取得
                thumbnail_Info_color = cd.Color
                ' The new caption colour is shown on the sample label and on the button itself
                ' before the preview is redrawn.
                Label19.ForeColor = thumbnail_Info_color
                btnsnap_Date_Caption_Color.BackColor = thumbnail_Info_color
                Pircture1_Preview()     'Preview
            Else
                'Cancel

            End If
        End Using

    End Sub

    Private Sub フォルダ内の画像を選択ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SelectFilesToolStripMenuItem.Click, SelectFolderToolStripMenuItem.Click
        ' The menu items reuse the button handlers, passing Nothing for sender and e because
        ' neither handler reads them.
        If sender.Equals(SelectFilesToolStripMenuItem) Then
            Button1_Click(Nothing, Nothing)
        Else
            Button4_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub rdowaku_info_str_Flg0_CheckedChanged(sender As Object, e As EventArgs) Handles rdowaku_info_str_Flg2.CheckedChanged, rdowaku_info_str_Flg1.CheckedChanged, rdowaku_info_str_Flg0.CheckedChanged, rdowaku_info_str_Flg3.CheckedChanged
        If form_Open_Flg Then Exit Sub
        If Not IsHandleCreated Then Exit Sub
        Dim Rdo As RadioButton = DirectCast(sender, RadioButton)
        If Not Rdo.Checked Then Exit Sub

        Select Case True
            Case rdowaku_info_str_Flg0.Checked : waku_info_str_Flg = 0
            Case rdowaku_info_str_Flg1.Checked : waku_info_str_Flg = 1
            Case rdowaku_info_str_Flg2.Checked : waku_info_str_Flg = 2
            Case rdowaku_info_str_Flg3.Checked : waku_info_str_Flg = 3
        End Select

        GroupBox7.Visible = (waku_info_str_Flg = 0 And thumbnail_Info_Flg <> 0)
        GroupBox9.Visible = ((waku_info_str_Flg = 1 Or waku_info_str_Flg = 2 Or waku_info_str_Flg = 3) And thumbnail_Info_Flg <> 0)

        btnOutput_Background_Color.Enabled = Not (thumbnail_toka_Flg = 1 And
                                                  Not (waku_info_str_Flg = 3) And
                                                  (Output_Image_Format = 3 Or Output_Image_Format = 6))
        Label26.Enabled = btnOutput_Background_Color.Enabled

        ' Mode 3 has no frame, so the border and gap controls are disabled, matching how the grid
        ' count drops the gap in that mode.
        numBorder.Enabled = waku_info_str_Flg <> 3
        numthumbnail_Blank_Space.Enabled = waku_info_str_Flg <> 3

        Pircture1_Preview()
    End Sub


End Class
