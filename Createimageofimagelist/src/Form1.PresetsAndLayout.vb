' Handlers for menus, buttons and controls on the main form: they apply layout presets, copy
' control values into the shared settings fields, save and load the settings file, and start the
' list, wizard, URL and collage paths. Most handlers return at once while form_Open_Flg is set or
' before the window handle exists. Code that fills many controls at once therefore sets that flag
' first, so the handlers do not rewrite fields or redraw part way through. After a field changes,
' a handler calls OutputImage_Count or Pircture1_Preview so the count or preview keeps up.
' Settings are written through INI_Save_Load(True) into ini_FileName, and loading copies a chosen
' file over ini_FileName before Main_Form1_Load runs with ReLoad_Flg set.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.Text

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Applies a preset chosen by the menu item that raised the event: seven items share six cases,
    ''' since Column1 and Column2 share one. Each preset writes a field and then its control. Fields
    ''' a preset does not name keep their current values, so A4 and B5 change only the sizes and the
    ''' caption font size. When e is Nothing the preset is applied without the question and without
    ''' the closing message.
    ''' </summary>
    Public Sub A4ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles A4ToolStripMenuItem.Click, B5ToolStripMenuItem.Click, InitialSettingToolStripMenuItem.Click, ContactSheetToolStripMenuItem.Click, PhotoReportFormToolStripMenuItem.Click, Column1ToolStripMenuItem.Click, Column2ToolStripMenuItem.Click
        ' Re-entry guard: while a preset or reload is filling controls, a nested click does
        ' nothing.
        If form_Open_Flg Then Exit Sub
        Dim selectedText As String = CType(sender, ToolStripMenuItem).Text
        ' Any answer other than No goes ahead; the prompt uses the clicked item's text, so it
        ' names the preset as the menu shows it.
        If e Is Nothing OrElse MessageBox.Show(If(English_lang_Flg, "Do you want to set to " & selectedText & "?", selectedText & vbCrLf_str & "に、設定を変更しますか？"), If(English_lang_Flg, "Checking to Chang Settings", "設定変更の確認"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.No Then
            ' Set before any control changes, so the change handlers in this file return early and
            ' do not copy half-updated controls back into the fields set here.
            form_Open_Flg = True
            Select Case True
                Case sender Is A4ToolStripMenuItem
                    ' A4: 2100 is 5 × 420 and 2970 is 10 × 297, so the output is five thumbnail
                    ' widths across and ten thumbnail heights down; the caption font keeps its
                    ' family and style and only its size changes.
                    thumbnail_width = 420
                    numWidth.Value = thumbnail_width
                    thumbnail_height = 297
                    numHeight.Value = thumbnail_height
                    Output_width = 2100
                    numOutput_width.Value = Output_width
                    Output_height = 2970
                    numOutput_height.Value = Output_height
                    thumbnail_Info_font = New Font(thumbnail_Info_font.FontFamily, 30, thumbnail_Info_font.Style)
                Case sender Is B5ToolStripMenuItem
                    ' B5 keeps the same multiples as A4: 1820 = 5 × 364 and 2570 = 10 × 257.
                    thumbnail_width = 364
                    numWidth.Value = thumbnail_width
                    thumbnail_height = 257
                    numHeight.Value = thumbnail_height
                    Output_width = 1820
                    numOutput_width.Value = Output_width
                    Output_height = 2570
                    numOutput_height.Value = Output_height
                    thumbnail_Info_font = New Font(thumbnail_Info_font.FontFamily, 27, thumbnail_Info_font.Style)
                Case sender Is InitialSettingToolStripMenuItem
                    ' Besides the sizes (1200 = 5 × 240, 1800 = 10 × 180), the initial setting
                    ' also resets colors, border, spacing, text direction, BikouRan_Flg and
                    ' waku_info_str_Flg, which the other presets set only in part.
                    thumbnail_width = 240
                    numWidth.Value = thumbnail_width
                    thumbnail_height = 180
                    numHeight.Value = thumbnail_height
                    Output_width = 1200
                    numOutput_width.Value = Output_width
                    Output_height = 1800
                    numOutput_height.Value = Output_height
                    thumbnail_Info_font = New Font(thumbnail_Info_font.FontFamily, 12, thumbnail_Info_font.Style)
                    Output_Background_Color = Color.White
                    btnOutput_Background_Color.BackColor = Output_Background_Color
                    thumbnail_border_color = Color.Black
                    Label15.BackColor = thumbnail_border_color
                    thumbnail_Info_color = Color.Orange
                    Label19.ForeColor = thumbnail_Info_color
                    btnsnap_Date_Caption_Color.BackColor = thumbnail_Info_color
                    thumbnail_border = 3
                    numBorder.Value = thumbnail_border
                    thumbnail_Blank_Space = 0
                    numthumbnail_Blank_Space.Value = thumbnail_Blank_Space
                    Tategaki_Rotate_Flg = 0
                    optTategaki_Rotate_Flg0.Checked = True
                    BikouRan_Flg = 0
                    chkBikouRan_Flg.Checked = False

                    rdowaku_info_str_Flg0.Checked = True
                    ' waku_info_str_Flg 0 feeds the group visibility and the border and spacing
                    ' enables worked out after the Select.
                    waku_info_str_Flg = 0
                Case sender Is ContactSheetToolStripMenuItem
                    ' Contact sheet: 2430 = 5 × 486, but 3000 is not a whole multiple of 428 (7 ×
                    ' 428 = 2996).
                    thumbnail_width = 486
                    numWidth.Value = thumbnail_width
                    thumbnail_height = 428
                    numHeight.Value = thumbnail_height
                    Output_width = 2430
                    numOutput_width.Value = Output_width
                    Output_height = 3000
                    numOutput_height.Value = Output_height
                    thumbnail_Info_font = New Font(thumbnail_Info_font.FontFamily, 24, thumbnail_Info_font.Style)
                    Output_Background_Color = Color.White
                    btnOutput_Background_Color.BackColor = Output_Background_Color
                    thumbnail_border_color = Color.White
                    Label15.BackColor = thumbnail_border_color
                    thumbnail_Info_color = Color.Black
                    Label19.ForeColor = thumbnail_Info_color
                    btnsnap_Date_Caption_Color.BackColor = thumbnail_Info_color
                    thumbnail_border = 18
                    numBorder.Value = thumbnail_border
                    thumbnail_Blank_Space = 0
                    numthumbnail_Blank_Space.Value = thumbnail_Blank_Space

                    ' waku_info_str_Flg 2 lets GroupBox9 show below when thumbnail_Info_Flg is
                    ' nonzero, and keeps numBorder enabled.
                    waku_info_str_Flg = 2
                    rdowaku_info_str_Flg2.Checked = True

                    Tategaki_Rotate_Flg = 0
                    optTategaki_Rotate_Flg0.Checked = True
                Case sender Is PhotoReportFormToolStripMenuItem
                    ' Photo report: the caption font is not changed, and the output format
                    ' switches to 5 only when Excel_Installed_Check returns True; otherwise the
                    ' current format stays.
                    thumbnail_width = 532
                    numWidth.Value = thumbnail_width
                    thumbnail_height = 352
                    numHeight.Value = thumbnail_height
                    Output_width = 800
                    numOutput_width.Value = Output_width
                    Output_height = 1200
                    numOutput_height.Value = Output_height
                    Output_Background_Color = Color.White
                    btnOutput_Background_Color.BackColor = Output_Background_Color
                    thumbnail_border_color = Color.Black
                    Label15.BackColor = thumbnail_border_color
                    thumbnail_border = 3
                    numBorder.Value = thumbnail_border
                    thumbnail_Blank_Space = 0
                    numthumbnail_Blank_Space.Value = thumbnail_Blank_Space
                    If Excel_Installed_Check() Then
                        Output_Image_Format = 5
                        optOutput_Image_Format5.Checked = True
                    End If

                    ' thumbnail_Info_Flg 0 hides both GroupBox7 and GroupBox9 in the visibility
                    ' step after the Select.
                    thumbnail_Info_Flg = 0
                    optthumbnail_Info_Flg0.Checked = True

                    ' Cleared early so the next control changes run their handlers.
                    ' chkBikouRan_Flg sets BikouRan_Flg to 1 and enables the three BikouRan boxes,
                    ' the boxes copy 228, 10 and 2 into BikouRan_width, BikouRan_Rows and
                    ' BikouRan_Bold, and the radio button sets Tategaki_Rotate_Flg to 1. A control
                    ' that already holds its value raises no change event, so its field keeps what
                    ' it had.
                    form_Open_Flg = False
                    chkBikouRan_Flg.Checked = True
                    numBikouRan_width.Value = 228
                    numBikouRan_Rows.Value = 10
                    numBikouRan_Bold.Value = 2

                    ' Its handler also disables rdowaku_info_str_Flg3, since Tategaki_Rotate_Flg
                    ' becomes 1.
                    optTategaki_Rotate_Flg1.Checked = True
                ' The two column presets differ only in output width: Column2 gets 1000 and
                ' Column1 gets 800; the height 1485 is half of A4's 2970.
                Case sender Is Column2ToolStripMenuItem, sender Is Column1ToolStripMenuItem
                    thumbnail_width = 448
                    numWidth.Value = thumbnail_width
                    thumbnail_height = 336
                    numHeight.Value = thumbnail_height
                    If sender Is Column2ToolStripMenuItem Then
                        Output_width = 1000
                        numOutput_width.Value = Output_width
                    Else
                        Output_width = 800
                        numOutput_width.Value = Output_width
                    End If

                    Output_height = 1485
                    numOutput_height.Value = Output_height
                    Output_Background_Color = Color.White
                    btnOutput_Background_Color.BackColor = Output_Background_Color
                    thumbnail_border_color = Color.Black
                    Label15.BackColor = thumbnail_border_color
                    thumbnail_border = 2
                    numBorder.Value = thumbnail_border
                    thumbnail_Blank_Space = 15
                    numthumbnail_Blank_Space.Value = thumbnail_Blank_Space
                    thumbnail_Info_font = New Font(thumbnail_Info_font.FontFamily, 25, thumbnail_Info_font.Style)
                    thumbnail_Info_color = Color.Black
                    thumbnail_Info_Flg = 0
                    optthumbnail_Info_Flg0.Checked = True
                    BikouRan_Flg = 0
                    chkBikouRan_Flg.Checked = False

                    ' Cleared here, as in the photo report preset, so the radio button's handler
                    ' sets Tategaki_Rotate_Flg to 1 instead of leaving the field unchanged.
                    form_Open_Flg = False
                    optTategaki_Rotate_Flg1.Checked = True
            End Select
            ' Worked out for every preset from the final field values: GroupBox7 shows only for
            ' waku_info_str_Flg 0, GroupBox9 for 1, 2 or 3, and neither shows when
            ' thumbnail_Info_Flg is 0.
            GroupBox7.Visible = waku_info_str_Flg = 0 And thumbnail_Info_Flg <> 0
            GroupBox9.Visible = (waku_info_str_Flg = 1 Or waku_info_str_Flg = 2 Or waku_info_str_Flg = 3) And thumbnail_Info_Flg <> 0
            ' The background color button is disabled only when thumbnail_toka_Flg is 1,
            ' waku_info_str_Flg is not 3 and the output format is 3 or 6, and Label26 follows it.
            ' Example: toka 1, waku 2, format 6 disables it, while waku 3 with the same values
            ' leaves it enabled.
            btnOutput_Background_Color.Enabled = Not (thumbnail_toka_Flg = 1 And Not waku_info_str_Flg = 3 And (Output_Image_Format = 3 Or Output_Image_Format = 6))
            Label26.Enabled = btnOutput_Background_Color.Enabled

            ' With waku_info_str_Flg 3 both the border width box and the thumbnail spacing box are
            ' disabled.
            numBorder.Enabled = Not (waku_info_str_Flg = 3)
            numthumbnail_Blank_Space.Enabled = Not (waku_info_str_Flg = 3)

            ' Cleared on every path through a preset, including the two that cleared it earlier,
            ' so later control changes are handled normally again before the count runs.
            form_Open_Flg = False
            OutputImage_Count()
            Label19.Font = thumbnail_Info_font
            ' Only the preview label is capped. The A4 font of 30 shows at 26 in Label19, while
            ' thumbnail_Info_font stays 30; at 26 or less, the label uses the same Font object.
            If thumbnail_Info_font.Size > 26 Then
                Label19.Font = New Font(thumbnail_Info_font.Name, 26, thumbnail_Info_font.Style)
            End If
            ' The completion message appears only for calls made with event arguments, matching
            ' the question above.
            If e Is Nothing = False Then MessageBox.Show(If(English_lang_Flg, "It changed to " & selectedText & " Setting.", selectedText & vbCrLf_str & "に、設定を変更しました。"), If(English_lang_Flg, "Changed Setting.", "設定変更完了"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' CheckedChanged fires for the button being turned off as well as the one being turned on; the
    ''' sender check lets only the newly checked one set SmoothingMode_Flg.
    ''' </summary>
    Private Sub optSmoothingMode_Flg2_CheckedChanged(sender As Object, e As EventArgs) Handles optSmoothingMode_Flg0.CheckedChanged, optSmoothingMode_Flg1.CheckedChanged, optSmoothingMode_Flg2.CheckedChanged
        If form_Open_Flg OrElse Not Me.IsHandleCreated OrElse Not CType(sender, RadioButton).Checked Then Exit Sub

        Select Case True
            Case optSmoothingMode_Flg0.Checked
                SmoothingMode_Flg = 0
            Case optSmoothingMode_Flg1.Checked
                SmoothingMode_Flg = 1
            Case optSmoothingMode_Flg2.Checked
                SmoothingMode_Flg = 2
        End Select
    End Sub

    ''' <summary>
    ''' Opens the list dialog modally, then reads conver_List_Items. A list with at least one item
    ''' goes to File_List_Check_and_Start, and a False result shows the reading error message. The
    ''' list is then cleared and set to Nothing so a later list or wizard run does not pick it up
    ''' again; exceptions are swallowed.
    ''' </summary>
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click, UseListStripMenuItem.Click
        frmListUpDlg.ShowDialog()

        If conver_List_Items Is Nothing = False Then
            Try
                If conver_List_Items.Count >= 1 AndAlso Not File_List_Check_and_Start(conver_List_Items.ToArray, False, False, Me) Then Call File_Reading_Err_Msg()

                ' The second Nothing check keeps Clear from failing if the list was set to Nothing
                ' during processing.
                If conver_List_Items Is Nothing = False Then conver_List_Items.Clear()
                conver_List_Items = Nothing
            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub numFont_Height_Max_Rate_ValueChanged(sender As Object, e As EventArgs) Handles numFont_Height_Max_Rate.ValueChanged
        If form_Open_Flg OrElse Not Me.IsHandleCreated Then Exit Sub
        ' CByte rounds the box's decimal value to a whole byte.
        Font_Height_Max_Rate = CByte(numFont_Height_Max_Rate.Value)
    End Sub

    ''' <summary>
    ''' Nine radio buttons share this handler. The position is read from the end of the sender's
    ''' name, so "optstr_Inner_Position7" yields 7; a name with no number after the prefix falls
    ''' back to 0. The preview is then redrawn.
    ''' </summary>
    Private Sub optstr_Inner_Position2_CheckedChanged(sender As Object, e As EventArgs) Handles optstr_Inner_Position2.CheckedChanged, optstr_Inner_Position1.CheckedChanged, optstr_Inner_Position0.CheckedChanged, optstr_Inner_Position8.CheckedChanged, optstr_Inner_Position7.CheckedChanged, optstr_Inner_Position6.CheckedChanged, optstr_Inner_Position5.CheckedChanged, optstr_Inner_Position4.CheckedChanged, optstr_Inner_Position3.CheckedChanged
        If form_Open_Flg OrElse Not Me.IsHandleCreated Then Exit Sub
        Dim obj As RadioButton = CType(sender, Windows.Forms.RadioButton)
        If obj.Checked = False Then Exit Sub
        If Byte.TryParse(obj.Name.Replace("optstr_Inner_Position", ""), str_Inner_Position) = False Then str_Inner_Position = 0
        Call Pircture1_Preview()
    End Sub

    ''' <summary>
    ''' Serves three senders: Save and Load from the menu, and UseWizardToolStripMenuItem. The
    ''' wizard item reaches this method only through the direct call in Button9_Click, because it is
    ''' not in this Handles list. ini_FileName is the working copy that every branch saves from or
    ''' loads into.
    ''' </summary>
    Private Sub 現在の設定を保存するToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveSettingsToolStripMenuItem.Click, LoadSettingsToolStripMenuItem.Click
        If sender.Equals(UseWizardToolStripMenuItem) Then
            ' Writes the current settings to ini_FileName and copies the file to
            ' bfWizard_tempFileName, so Button9_Click can copy it back if the wizard is cancelled.
            ' The old copy is deleted first because File.Copy without overwrite throws when the
            ' target exists; failures are ignored, so a backup may be missing.
            INI_Save_Load(True)
            Try
                If System.IO.File.Exists(bfWizard_tempFileName) Then
                    System.IO.File.Delete(bfWizard_tempFileName)
                End If

                System.IO.File.Copy(ini_FileName, bfWizard_tempFileName)
            Catch

            End Try
        ElseIf sender.Equals(SaveSettingsToolStripMenuItem) Then
            Using sfnd = New SaveFileDialog()
                If English_lang_Flg Then
                    sfnd.Title = "Save Settings"
                    sfnd.Filter = "ini|*.ini"
                Else
                    sfnd.Title = "現在の設定を保存する先を、選択してください。"
                    sfnd.Filter = "iniファイル|*.ini"
                End If


                sfnd.InitialDirectory = desktop_path
                sfnd.RestoreDirectory = True
                If sfnd.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    ' Saving onto the working file itself is refused, because the delete-then-copy
                    ' below would remove the source before it could be copied.
                    If ini_FileName = sfnd.FileName Then
                        MessageBox.Show(sfnd.FileName & System.Environment.NewLine & If(Not English_lang_Flg, "には、出力できません。", Message_English_Change(2)), "出力失敗", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If
                    ' The settings fields are written to ini_FileName first, so the copied file
                    ' holds the values in effect now.
                    INI_Save_Load(True)
                    Try
                        If System.IO.File.Exists(sfnd.FileName) Then
                            System.IO.File.Delete(sfnd.FileName)
                        End If

                        System.IO.File.Copy(ini_FileName, sfnd.FileName)

                        If English_lang_Flg Then
                            MessageBox.Show(sfnd.FileName & System.Environment.NewLine & "Saved", "Saved", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Else
                            MessageBox.Show(sfnd.FileName & System.Environment.NewLine & "へ、出力しました", "出力完了", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                    Catch ex As Exception
                        If English_lang_Flg Then
                            MessageBox.Show(Message_English_Change(2), "Error: Not Saved", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Else
                            MessageBox.Show("ファイルの出力に、失敗しました", "出力失敗", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End If
                    End Try
                End If
            End Using

        ElseIf sender.Equals(LoadSettingsToolStripMenuItem) Then
            Using ofnd = New OpenFileDialog()
                If English_lang_Flg Then
                    ofnd.Title = "Load Settings"
                    ofnd.Filter = "ini|*.ini"
                Else
                    ofnd.Title = "設定を読み込む先を、選択してください。"
                    ofnd.Filter = "iniファイル|*.ini"
                End If
                If ofnd.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    ' A file is accepted only when the Soft_Name value in its ID section equals
                    ' ini_FileName2; any other ini file is rejected with a warning and nothing is
                    ' copied.
                    If ini_FileName2 = GetIni("ID", "Soft_Name", "", ofnd.FileName) Then
                        Try
                            ' The chosen file overwrites the working ini, and Main_Form1_Load
                            ' rereads it with ReLoad_Flg set only for that call.
                            System.IO.File.Copy(ofnd.FileName, ini_FileName, True)
                            ReLoad_Flg = True
                            Call Main_Form1_Load(Nothing, Nothing)
                            ReLoad_Flg = False

                            If English_lang_Flg Then
                                MessageBox.Show(ofnd.FileName & System.Environment.NewLine & "Loaded", "Loaded", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Else
                                MessageBox.Show(ofnd.FileName & System.Environment.NewLine & "を、読み込みました。", "読み込み完了", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If
                        Catch ex As Exception
                            If English_lang_Flg Then
                                MessageBox.Show("Error: Not Loaded", "Error: Not Loaded", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Else
                                MessageBox.Show(System.IO.Path.GetFileName(ofnd.FileName) & System.Environment.NewLine & "の、読み込みに失敗しました。", "読み込み失敗", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            End If
                        End Try

                    Else
                        If English_lang_Flg Then
                            MessageBox.Show(System.IO.Path.GetFileName(ofnd.FileName) & System.Environment.NewLine & "Not Loaded: Wrong ini File", "Not Loaded", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Else
                            MessageBox.Show(System.IO.Path.GetFileName(ofnd.FileName) & System.Environment.NewLine & "は、このソフトの対応ファイルではありません。", "読み込み失敗", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        End If
                    End If

                End If
            End Using
        End If
    End Sub

    Private Sub btnFolder_search_Stop_Flg_Click(sender As Object, e As EventArgs) Handles btnFolder_search_Stop_Flg.Click
        ' Only disables the button, so the request cannot be sent twice, and sets
        ' Folder_search_Stop_Flg; nothing here stops the search itself, and answering No changes
        ' neither.
        If MessageBox.Show(If(English_lang_Flg, "Do it cancel searching ?", "ファイルの検索を中止しますか？"), If(English_lang_Flg, "Cancel searching ?", "検索中止の確認"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            btnFolder_search_Stop_Flg.Enabled = False
            Folder_search_Stop_Flg = True
        End If
    End Sub

    Private Sub chkTitle_Draw_Flg_CheckedChanged(sender As Object, e As EventArgs) Handles chkTitle_Draw_Flg.CheckedChanged
        If form_Open_Flg OrElse Not Me.IsHandleCreated Then Exit Sub
        ' Stored as 1 or 0, and the title options group is enabled together with the box.
        Title_Draw_Flg = If(chkTitle_Draw_Flg.Checked, 1, 0)
        grpTitle_Draw_Flg.Enabled = chkTitle_Draw_Flg.Checked
        Call OutputImage_Count()
    End Sub

    Private Sub txtTitle_Draw_Text_TextChanged(sender As Object, e As EventArgs) Handles txtTitle_Draw_Text.TextChanged
        If form_Open_Flg OrElse Not Me.IsHandleCreated Then Exit Sub
        ' Title_Draw_Text keeps at most 255 characters: a 300-character entry stores the first
        ' 255, while the box still shows all 300.
        If txtTitle_Draw_Text.Text.Length <= 255 Then
            Title_Draw_Text = txtTitle_Draw_Text.Text
        Else
            Title_Draw_Text = txtTitle_Draw_Text.Text.Substring(0, 255)
        End If
    End Sub

    Private Sub RadioButton3_CheckedChanged(sender As Object, e As EventArgs) Handles optTitle_Draw_Page0.CheckedChanged, optTitle_Draw_Page1.CheckedChanged, optTitle_Draw_Page2.CheckedChanged
        If form_Open_Flg OrElse Not Me.IsHandleCreated Then Exit Sub
        Dim obj As RadioButton = CType(sender, Windows.Forms.RadioButton)
        If obj.Checked = False Then Exit Sub
        ' The page number is read from the end of the radio button's name, as in the inner
        ' position handler, but a failed parse falls back to 1.
        If Byte.TryParse(obj.Name.Replace("optTitle_Draw_Page", ""), Title_Draw_Page) = False Then Title_Draw_Page = 1
    End Sub

    ''' <summary>
    ''' The dialog starts from the current title font and allows sizes from 6 to 250. Cancel keeps
    ''' the old font, and any other result takes the new one and refreshes the count. An error
    ''' raised while choosing, such as an unusable font, is shown in a message instead of being
    ''' thrown.
    ''' </summary>
    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles btnTitle_Draw_Font.Click
        Try
            Using Ofnt As New FontDialog()
                With Ofnt
                    .Font = Title_Draw_Font
                    .MaxSize = 250
                    .MinSize = 6                   ' 許容するフォントサイズの最小値の設定
                    .FontMustExist = True          ' フォントが存在しない場合、警告メッセージを表示
                    .AllowVerticalFonts = False
                    .ShowColor = False
                    .ShowEffects = True            ' 取り消し線、下線、色などの効果を指定可能にする
                    .FixedPitchOnly = False
                    .AllowVectorFonts = True      ' ベクトルフォントを選択可能にする


                    If .ShowDialog() <> System.Windows.Forms.DialogResult.Cancel Then
                        Title_Draw_Font = .Font
                        Call OutputImage_Count()
                    End If
                End With
            End Using
        Catch ex As Exception
            If English_lang_Flg Then
                MessageBox.Show("Error: This font can't use.", "Font Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                MessageBox.Show("フォントの指定時に、エラーが発生しました。" & vbCrLf_str & "このソフトで、使用できないフォントを指定した可能性がございます。", "フォントエラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

        End Try
    End Sub

    ''' <summary>
    ''' Only an OK result changes the color, and the button's back color then shows it; unlike the
    ''' background color, no preview redraw follows.
    ''' </summary>
    Private Sub btnTitle_Draw_Color_Click(sender As Object, e As EventArgs) Handles btnTitle_Draw_Color.Click
        Using frmColor As New ColorDialog()
            frmColor.Color = Title_Draw_Color
            frmColor.AllowFullOpen = True
            frmColor.SolidColorOnly = False
            If frmColor.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Title_Draw_Color = frmColor.Color
                btnTitle_Draw_Color.BackColor = Title_Draw_Color
            End If

        End Using
    End Sub


    ''' <summary>
    ''' Same pattern as the title color, but the preview is redrawn after the change.
    ''' </summary>
    Private Sub btnOutput_Background_Color_Click(sender As Object, e As EventArgs) Handles btnOutput_Background_Color.Click

        Using frmColor As New ColorDialog()
            frmColor.Color = Output_Background_Color
            frmColor.AllowFullOpen = True
            frmColor.SolidColorOnly = False
            If frmColor.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Output_Background_Color = frmColor.Color
                btnOutput_Background_Color.BackColor = Output_Background_Color
                Call Pircture1_Preview()
            End If
        End Using
    End Sub

    Private Sub コラージュ画像作成機能ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CollageToolStripMenuItem.Click
        ' The main form is hidden while the collage dialog is open and shown again when the modal
        ' call returns.
        Me.Visible = False
        frmImg_collage.ShowDialog()
        Me.Visible = True
    End Sub

    Private Sub chkOutput_Tatenaga_Rotate_Flg_CheckedChanged(sender As Object, e As EventArgs) Handles chkOutput_Tatenaga_Rotate_Flg.CheckedChanged
        If form_Open_Flg OrElse Not Me.IsHandleCreated Then Exit Sub
        Output_Tatenaga_Rotate_Flg = If(chkOutput_Tatenaga_Rotate_Flg.Checked, 1, 0)
        Call Pircture1_Preview()
    End Sub

    Private Sub chkOutput_Image_90Rotate_Flg_CheckedChanged(sender As Object, e As EventArgs) Handles chkOutput_Image_90Rotate_Flg.CheckedChanged
        If form_Open_Flg OrElse Not Me.IsHandleCreated Then Exit Sub
        Output_Image_90Rotate_Flg = If(chkOutput_Image_90Rotate_Flg.Checked, 1, 0)
        Call Pircture1_Preview()
    End Sub

    ''' <summary>
    ''' Stored only; no preview redraw or count update follows.
    ''' </summary>
    Private Sub chkExifOrientation_Flg_CheckedChanged(sender As Object, e As EventArgs) Handles chkExifOrientation_Flg.CheckedChanged
        If form_Open_Flg OrElse Not Me.IsHandleCreated Then Exit Sub
        ExifOrientation_Flg = If(chkExifOrientation_Flg.Checked, 1, 0)
    End Sub

    ''' <summary>
    ''' Same sender check as the smoothing handler; the checked button sets thumbnail_Zomm_Flg to 0,
    ''' 1 or 2, and no redraw follows.
    ''' </summary>
    Private Sub rdothumbnail_Zomm_Flg0_CheckedChanged(sender As Object, e As EventArgs) Handles rdothumbnail_Zomm_Flg0.CheckedChanged, rdothumbnail_Zomm_Flg2.CheckedChanged, rdothumbnail_Zomm_Flg1.CheckedChanged
        If form_Open_Flg OrElse Not Me.IsHandleCreated OrElse Not CType(sender, RadioButton).Checked Then Exit Sub

        Select Case True
            Case rdothumbnail_Zomm_Flg0.Checked
                thumbnail_Zomm_Flg = 0
            Case rdothumbnail_Zomm_Flg1.Checked
                thumbnail_Zomm_Flg = 1
            Case rdothumbnail_Zomm_Flg2.Checked
                thumbnail_Zomm_Flg = 2
        End Select
    End Sub

    ''' <summary>
    ''' The checked frame position button sets str_Waku_Position to 0, 1 or 2, and then the preview
    ''' is redrawn.
    ''' </summary>
    Private Sub RadioButton9_CheckedChanged(sender As Object, e As EventArgs) Handles optstr_Waku_Position0.CheckedChanged, optstr_Waku_Position1.CheckedChanged, optstr_Waku_Position2.CheckedChanged
        If form_Open_Flg OrElse Not Me.IsHandleCreated OrElse Not CType(sender, RadioButton).Checked Then Exit Sub

        Select Case True
            Case optstr_Waku_Position0.Checked
                str_Waku_Position = 0
            Case optstr_Waku_Position1.Checked
                str_Waku_Position = 1
            Case optstr_Waku_Position2.Checked
                str_Waku_Position = 2
        End Select
        Call Pircture1_Preview()
    End Sub

    ''' <summary>
    ''' Sets Excel_Shape_Waku_Flg to 0 or 1 from the checked button; nothing is redrawn.
    ''' </summary>
    Private Sub Excel_Shape_Waku_Flg0_CheckedChanged(sender As Object, e As EventArgs) Handles optExcel_Shape_Waku_Flg0.CheckedChanged, optExcel_Shape_Waku_Flg1.CheckedChanged
        If form_Open_Flg OrElse Not Me.IsHandleCreated OrElse Not CType(sender, RadioButton).Checked Then Exit Sub

        Select Case True
            Case optExcel_Shape_Waku_Flg0.Checked
                Excel_Shape_Waku_Flg = 0
            Case optExcel_Shape_Waku_Flg1.Checked
                Excel_Shape_Waku_Flg = 1
        End Select
    End Sub

    Private Sub numthumbnail_Blank_Space_ValueChanged(sender As Object, e As EventArgs) Handles numthumbnail_Blank_Space.ValueChanged
        If form_Open_Flg OrElse Not Me.IsHandleCreated Then Exit Sub
        thumbnail_Blank_Space = CInt(numthumbnail_Blank_Space.Value)
        Call OutputImage_Count()
    End Sub


    ''' <summary>
    ''' The three BikouRan boxes are enabled only while the box is checked, and the count is
    ''' refreshed.
    ''' </summary>
    Private Sub chkBikouRan_Flg_CheckedChanged(sender As Object, e As EventArgs) Handles chkBikouRan_Flg.CheckedChanged
        If form_Open_Flg OrElse Not Me.IsHandleCreated Then Exit Sub
        BikouRan_Flg = If(chkBikouRan_Flg.Checked, 1, 0)
        numBikouRan_width.Enabled = chkBikouRan_Flg.Checked
        numBikouRan_Rows.Enabled = chkBikouRan_Flg.Checked
        numBikouRan_Bold.Enabled = chkBikouRan_Flg.Checked
        Call OutputImage_Count()
    End Sub

    Private Sub numBikouRan_width_ValueChanged(sender As Object, e As EventArgs) Handles numBikouRan_width.ValueChanged
        If form_Open_Flg OrElse Not Me.IsHandleCreated Then Exit Sub
        ' CShort rounds to a 16-bit whole number. Only the width refreshes the count; the Rows and
        ' Bold handlers below just store their values.
        BikouRan_width = CShort(numBikouRan_width.Value)
        Call OutputImage_Count()
    End Sub

    Private Sub numBikouRan_Rows_ValueChanged(sender As Object, e As EventArgs) Handles numBikouRan_Rows.ValueChanged
        If form_Open_Flg OrElse Not Me.IsHandleCreated Then Exit Sub
        BikouRan_Rows = CShort(numBikouRan_Rows.Value)
    End Sub

    Private Sub numBikouRan_Bold_ValueChanged(sender As Object, e As EventArgs) Handles numBikouRan_Bold.ValueChanged
        If form_Open_Flg OrElse Not Me.IsHandleCreated Then Exit Sub
        BikouRan_Bold = CShort(numBikouRan_Bold.Value)
    End Sub

    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click, UseWizardToolStripMenuItem.Click
        ' The settings before the wizard are kept in bfWizard_tempFileName, so a cancelled wizard
        ' leaves them as they were.
        現在の設定を保存するToolStripMenuItem_Click(UseWizardToolStripMenuItem, Nothing)

        ' Cleared before the wizard opens, so a list left from an earlier run is not taken as the
        ' wizard's result; after the dialog, Nothing means the wizard was not finished.
        If conver_List_Items IsNot Nothing Then conver_List_Items.Clear()
        conver_List_Items = Nothing

        Me.Visible = False
        frmWizard.ShowDialog()
        Me.Visible = True

        ' The wizard hands its list over only when it is finished on its last page.
        If conver_List_Items Is Nothing Then
            Try
                ' Cancelled wizard: the backup overwrites the working ini and undoes whatever the
                ' wizard saved there; copy failures are ignored.
                If System.IO.File.Exists(bfWizard_tempFileName) Then System.IO.File.Copy(bfWizard_tempFileName, ini_FileName, True)
            Catch ex As Exception
            End Try
        Else
            ' The wizard wrote its settings into the module values; they are saved so that the
            ' reload below shows them.
            INI_Save_Load(True)
        End If
        ' Both outcomes reload the form from ini_FileName, so the controls match the restored or
        ' newly saved settings.
        ReLoad_Flg = True
        Call Main_Form1_Load(Nothing, Nothing)
        ReLoad_Flg = False

        ' A finished wizard's list then follows the same path as in Button8_Click.
        If conver_List_Items IsNot Nothing Then
            Try
                If conver_List_Items.Count >= 1 AndAlso Not File_List_Check_and_Start(conver_List_Items.ToArray, False, False, Me) Then Call File_Reading_Err_Msg()

                If conver_List_Items IsNot Nothing Then conver_List_Items.Clear()
                conver_List_Items = Nothing
            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        Dim url As String = InputBox_Show(If(English_lang_Flg, "Enter the URL of a web page or an image.", "WebページまたはWeb画像のURLを入力してください。"),
                                          If(English_lang_Flg, "Create from a URL", "URLを指定して作成"), "https://")
        If Not web_image_check(url) Then Exit Sub
        ' The address goes down the same path as a dropped URL.
        Form1_DragDrop(Me, New DragEventArgs(New DataObject(DataFormats.StringFormat, url), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
    End Sub

    ''' <summary>
    ''' The preset buttons apply the preset of the menu item with the same text.
    ''' </summary>
    Private Sub btnA4_Click(sender As Object, e As EventArgs) Handles btnA4.Click, btnInitialSetting.Click, Button12.Click
        ' The button's own click arguments are passed on, so the question and the completion
        ' message still appear.
        Select Case True
            Case sender Is btnA4
                A4ToolStripMenuItem_Click(A4ToolStripMenuItem, e)
            Case sender Is btnInitialSetting
                A4ToolStripMenuItem_Click(InitialSettingToolStripMenuItem, e)
            Case sender Is Button12
                A4ToolStripMenuItem_Click(PhotoReportFormToolStripMenuItem, e)
        End Select
    End Sub

    Private Sub btnthumbnail_Rinkaku_color_Click(sender As Object, e As EventArgs) Handles btnthumbnail_Rinkaku_color.Click
        Dim NewColor As Color
        ' Color_Select_Dialog fills NewColor; only on a True result do the field, the button color
        ' and the preview change.
        If Color_Select_Dialog(thumbnail_Rinkaku_color, NewColor) = True Then
            thumbnail_Rinkaku_color = NewColor
            btnthumbnail_Rinkaku_color.BackColor = thumbnail_Rinkaku_color
            Call Pircture1_Preview()
        End If
    End Sub

    Private Sub numthumbnail_Rinkaku_color_width_ValueChanged(sender As Object, e As EventArgs) Handles numthumbnail_Rinkaku_color_width.ValueChanged
        If form_Open_Flg OrElse Not Me.IsHandleCreated Then Exit Sub
        ' CSng converts the box's decimal value for the outline width, and then the preview is
        ' redrawn.
        thumbnail_Rinkaku_color_width = CSng(numthumbnail_Rinkaku_color_width.Value)
        Call Pircture1_Preview()
    End Sub

    Private Sub chkthumbnail_Grayscale_CheckedChanged(sender As Object, e As EventArgs) Handles chkthumbnail_Grayscale.CheckedChanged
        If form_Open_Flg OrElse Not Me.IsHandleCreated Then Exit Sub
        thumbnail_Grayscale = If(chkthumbnail_Grayscale.Checked, 1, 0)
        Call Pircture1_Preview()
    End Sub

    Private Sub chkCreate_subdir_and_save_flg_CheckedChanged(sender As Object, e As EventArgs) Handles chkCreate_subdir_and_save_flg.CheckedChanged
        If form_Open_Flg OrElse Not Me.IsHandleCreated Then Exit Sub
        Create_subdir_and_save_flg = If(chkCreate_subdir_and_save_flg.Checked, 1, 0)
    End Sub

    Private Sub chkDirect_bmp_output_CheckedChanged(sender As Object, e As EventArgs) Handles chkDirect_bmp_output.CheckedChanged
        If form_Open_Flg OrElse Not Me.IsHandleCreated Then Exit Sub
        Direct_bmp_output = If(chkDirect_bmp_output.Checked, 1, 0)
    End Sub

    Private Sub numBlank_Space_ValueChanged(sender As Object, e As EventArgs) Handles numBlank_SpaceT.ValueChanged, numBlank_SpaceB.ValueChanged, numBlank_SpaceL.ValueChanged, numBlank_SpaceR.ValueChanged
        If form_Open_Flg OrElse Not Me.IsHandleCreated Then Exit Sub
        ' Any of the four boxes raises this handler, and all four margins are reread each time, so
        ' after each handled change the fields match the boxes.
        Blank_SpaceT = CInt(numBlank_SpaceT.Value)
        Blank_SpaceB = CInt(numBlank_SpaceB.Value)
        Blank_SpaceL = CInt(numBlank_SpaceL.Value)
        Blank_SpaceR = CInt(numBlank_SpaceR.Value)
        Call OutputImage_Count()
    End Sub

    Private Sub optTategaki_Rotate_Flg0_CheckedChanged(sender As Object, e As EventArgs) Handles optTategaki_Rotate_Flg0.CheckedChanged, optTategaki_Rotate_Flg1.CheckedChanged
        If form_Open_Flg OrElse Not Me.IsHandleCreated OrElse Not CType(sender, RadioButton).Checked Then Exit Sub
        ' Only the checked button acts, and Tategaki_Rotate_Flg is 1 exactly when
        ' optTategaki_Rotate_Flg1 is checked; output format 5 also disables the film style.
        Tategaki_Rotate_Flg = If(optTategaki_Rotate_Flg1.Checked, 1, 0)
        ' The film style can't be used for the vertical direction, as in the format handler.
        rdowaku_info_str_Flg3.Enabled = Not (Output_Image_Format = 5 Or Tategaki_Rotate_Flg = 1)
    End Sub

    ''' <summary>
    ''' Each part of the status bar opens the tab that holds its setting.
    ''' </summary>
    Private Sub ToolStripStatusLabel1_Click(sender As Object, e As EventArgs) Handles ToolStripStatusLabel1.Click, ToolStripStatusLabel2.Click, ToolStripStatusLabel3.Click, ToolStripStatusLabel4.Click, ToolStripStatusLabel5.Click
        ' ToolStripStatusLabel1 and ToolStripStatusLabel4 open the same pair of tabs, and
        ' ToolStripStatusLabel5 selects only TabPage4, leaving the inner tab controls as they
        ' were.
        Select Case True
            Case sender Is ToolStripStatusLabel1, sender Is ToolStripStatusLabel4
                TabControl1.SelectedTab = TabPage1
                TabControl2.SelectedTab = TabPage6
            Case sender Is ToolStripStatusLabel2
                TabControl1.SelectedTab = TabPage2
                TabControl3.SelectedTab = TabPage10
            Case sender Is ToolStripStatusLabel3
                TabControl1.SelectedTab = TabPage2
                TabControl3.SelectedTab = TabPage3
            Case sender Is ToolStripStatusLabel5
                TabControl1.SelectedTab = TabPage4
        End Select
    End Sub

    Private Sub Form1_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form; other keys are ignored here.
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
End Class
