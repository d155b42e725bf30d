Imports System.IO
Imports System.Text

''' <summary>
''' Pages 2 to 5 of the wizard: each control writes modINI's setting directly, then calls
''' Label21_Text_Set where the output size depends on the value, or clears the preview.
''' </summary>
Partial Public Class frmWizard
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Disposing before dropping the reference releases the bitmap at once. For an image from
    ''' Image.FromFile, this also releases the file it keeps open.
    ''' </summary>
    Private Sub Preview_Clear()
        If Me.PictureBox1.Image IsNot Nothing Then Me.PictureBox1.Image.Dispose()
        Me.PictureBox1.Image = Nothing
    End Sub

    ''' <summary>
    ''' Fills the controls of pages 2 to 5 from the settings each time one of them is entered.
    ''' </summary>
    Private Sub tabNo2_Enter(sender As Object, e As EventArgs) Handles tabNo2.Enter, tabNo3.Enter, tabNo4.Enter, tabNo5.Enter
        ' While this flag is set, every value and check handler of the wizard exits at once.
        ' Filling the controls below therefore does not write them back into the shared settings.
        ' The flag is cleared at the end, after Label21_Text_Set.
        form_Open_Flg = True

        Value_Overflow_Range_Check_Set(thumbnail_width, Me.numWidth, 240)
        Value_Overflow_Range_Check_Set(thumbnail_height, Me.numHeight, 180)
        Value_Overflow_Range_Check_Set(thumbnail_border, Me.numBorder, 3)
        Value_Overflow_Range_Check_Set(thumbnail_Blank_Space, Me.numthumbnail_Blank_Space, 0)
        Value_Overflow_Range_Check_Set(Blank_SpaceT, Me.numBlank_SpaceT, 0)
        Value_Overflow_Range_Check_Set(Blank_SpaceB, Me.numBlank_SpaceB, 0)
        Value_Overflow_Range_Check_Set(Blank_SpaceL, Me.numBlank_SpaceL, 0)
        Value_Overflow_Range_Check_Set(Blank_SpaceR, Me.numBlank_SpaceR, 0)
        Me.chkthumbnail_Grayscale.Checked = (thumbnail_Grayscale = 1)

        ' The counts across and down are taken from the output size, then Label21_Text_Set makes
        ' the output size a whole number of cells again.
        Try
            ' This is the same cell size as in Label21_Text_Set. With Output_width 1090, margins
            ' 20 + 20 and a 210 px cell, (1090 - 40) \ 210 gives 5 columns. That count is then
            ' clamped between the control's Minimum and the Maximum set by the last
            ' Label21_Text_Set. A zero cell size throws here, and both counts keep their current
            ' values.
            Dim cell_w As Integer = thumbnail_width + thumbnail_Blank_Space + If(BikouRan_Flg = 0, 0, BikouRan_width)
            Dim cell_h As Integer = thumbnail_height + thumbnail_Blank_Space
            Me.numOutput_yoko.Value = Math.Min(Me.numOutput_yoko.Maximum, Math.Max(Me.numOutput_yoko.Minimum, (Output_width - Blank_SpaceL - Blank_SpaceR) \ cell_w))
            Me.numOutput_tate.Value = Math.Min(Me.numOutput_tate.Maximum, Math.Max(Me.numOutput_tate.Minimum, (Output_height - Blank_SpaceT - Blank_SpaceB) \ cell_h))
        Catch ex As Exception
        End Try

        Me.Label15.BackColor = thumbnail_border_color
        Me.Label23.BackColor = Output_Background_Color
        Me.btnOutput_Background_Color.BackColor = Output_Background_Color
        Me.chkShitaziToka.Checked = (thumbnail_toka_Flg = 1)

        Me.chkBikouRan_Flg.Checked = (BikouRan_Flg = 1)
        Value_Overflow_Range_Check_Set(BikouRan_width, Me.numBikouRan_width, 150)
        Value_Overflow_Range_Check_Set(BikouRan_Rows, Me.numBikouRan_Rows, 5)
        Value_Overflow_Range_Check_Set(BikouRan_Bold, Me.numBikouRan_Bold, 1)

        Me.optthumbnail_Info_Flg0.Checked = (thumbnail_Info_Flg = 0)
        Me.optthumbnail_Info_Flg1.Checked = (thumbnail_Info_Flg = 1)
        Me.optthumbnail_Info_Flg2.Checked = (thumbnail_Info_Flg = 2)
        Me.optthumbnail_Info_Flg3.Checked = (thumbnail_Info_Flg = 3)
        Me.rdowaku_info_str_Flg0.Checked = (waku_info_str_Flg = 0)
        Me.rdowaku_info_str_Flg1.Checked = (waku_info_str_Flg = 1)
        Me.rdowaku_info_str_Flg2.Checked = (waku_info_str_Flg = 2)
        Me.rdowaku_info_str_Flg3.Checked = (waku_info_str_Flg = 3)
        ' Controls.Find searches the whole control tree by name, and (0) takes the first match.
        ' Each button is compared with its own digit, so at most one of optstr_Inner_Position0 to
        ' 8 ends up checked. The same holds for the sort, title page and format loops below.
        For ii As Byte = 0 To 8
            DirectCast(Me.Controls.Find("optstr_Inner_Position" & ii.ToString(), True)(0), RadioButton).Checked = (str_Inner_Position = ii)
        Next
        Me.optstr_Waku_Position0.Checked = (str_Waku_Position = 0)
        Me.optstr_Waku_Position1.Checked = (str_Waku_Position = 1)
        Me.optstr_Waku_Position2.Checked = (str_Waku_Position = 2)
        Me.Label24.ForeColor = thumbnail_Info_color
        Me.Label24.Font = thumbnail_Info_font
        ' Only the sample label is capped at 26 points so the text still fits. thumbnail_Info_font
        ' itself keeps its full size.
        If thumbnail_Info_font.Size > 26 Then Me.Label24.Font = New Font(thumbnail_Info_font.Name, 26, thumbnail_Info_font.Style)
        Value_Overflow_Range_Check_Set(thumbnail_Rinkaku_color_width, Me.numthumbnail_Rinkaku_color_width, 0)

        Me.rdothumbnail_Zomm_Flg0.Checked = (thumbnail_Zomm_Flg = 0)
        Me.rdothumbnail_Zomm_Flg1.Checked = (thumbnail_Zomm_Flg = 1)
        Me.rdothumbnail_Zomm_Flg2.Checked = (thumbnail_Zomm_Flg = 2)
        For ii As Byte = 0 To 6
            DirectCast(Me.Controls.Find("optOutput_Sort_Flg" & ii.ToString(), True)(0), RadioButton).Checked = (Output_Sort_Flg = ii)
        Next
        Me.optTategaki_Rotate_Flg0.Checked = (Tategaki_Rotate_Flg = 0)
        Me.optTategaki_Rotate_Flg1.Checked = (Tategaki_Rotate_Flg = 1)

        Me.chkTitle_Draw_Flg.Checked = (Title_Draw_Flg = 1)
        Me.txtTitle_Draw_Text.Text = Title_Draw_Text
        For jj As Byte = 0 To 2
            DirectCast(Me.Controls.Find("optTitle_Draw_Page" & jj.ToString(), True)(0), RadioButton).Checked = (Title_Draw_Page = jj)
        Next
        Me.btnTitle_Draw_Color.BackColor = Title_Draw_Color

        Me.txtOutput_Path.Text = Output_Path
        Me.txtSaveFileCName.Text = SaveFileCName
        Me.optOutput_Overwrite_Save_Flg0.Checked = (Output_Overwrite_Save_Flg = 0)
        Me.optOutput_Overwrite_Save_Flg1.Checked = (Output_Overwrite_Save_Flg = 1)
        Me.optOutput_Overwrite_Save_Flg2.Checked = (Output_Overwrite_Save_Flg = 2)
        Me.chkCreate_subdir_and_save_flg.Checked = (Create_subdir_and_save_flg = 1)
        For ii As Byte = 0 To 6
            DirectCast(Me.Controls.Find("optOutput_Image_Format" & ii.ToString(), True)(0), RadioButton).Checked = (Output_Image_Format = ii)
        Next
        Me.optOutput_Image_Format6.Enabled = Webp_dll_x64_flg
        Me.optExcel_Shape_Waku_Flg0.Checked = (Excel_Shape_Waku_Flg = 0)
        Me.optExcel_Shape_Waku_Flg1.Checked = (Excel_Shape_Waku_Flg = 1)
        Value_Overflow_Range_Check_Set(Jpg_Quality_Flg, Me.trkJpg_Quality_Flg, 75)
        Try
            ' Stored 0 to 4 map to 1.3 to 1.7, for example 2 gives 1 + 5 * 0.1 = 1.5. A stored
            ' value outside the control's range makes setting Value throw, and the setting falls
            ' back to 2, shown as 1.5. Wizard_Num_ValueChanged applies the inverse mapping.
            Me.NumPDF_Output_Version_Flg.Value = 1 + ((PDF_Output_Version_Flg + 3) * 0.1D)
        Catch ex As Exception
            PDF_Output_Version_Flg = 2
            Me.NumPDF_Output_Version_Flg.Value = 1.5D
        End Try
        Me.chkOutput_Image_90Rotate_Flg.Checked = (Output_Image_90Rotate_Flg = 1)
        Me.chkExifOrientation_Flg.Checked = (ExifOrientation_Flg = 1)
        Me.chkOutput_Tatenaga_Rotate_Flg.Checked = (Output_Tatenaga_Rotate_Flg = 1)

        ' Enabled states are set first, then Label21_Text_Set recomputes the grid limits and
        ' output size from the values just loaded and clears the preview.
        Call Wizard_Controls_Enabled()
        Call Label21_Text_Set()
        form_Open_Flg = False
    End Sub

    ''' <summary>
    ''' The same enabled states as Form1's, on the wizard's own controls.
    ''' </summary>
    Private Sub Wizard_Controls_Enabled()
        ' Transparency is offered only for formats 3 and 6. The background colour is locked only
        ' when transparency is on, the style is not 3, and the format is one of those two.
        Me.chkShitaziToka.Enabled = (Output_Image_Format = 3 Or Output_Image_Format = 6)
        Me.btnOutput_Background_Color.Enabled = Not (thumbnail_toka_Flg = 1 And Not (waku_info_str_Flg = 3) And (Output_Image_Format = 3 Or Output_Image_Format = 6))
        Me.Label22.Enabled = Me.btnOutput_Background_Color.Enabled
        Me.Label23.Enabled = Me.btnOutput_Background_Color.Enabled
        ' The quality slider serves formats 1, 4 and 5. The PDF version control serves format 4
        ' only.
        Me.trkJpg_Quality_Flg.Enabled = Output_Image_Format = 1 Or Output_Image_Format = 4 Or Output_Image_Format = 5
        Me.Label39.Enabled = Me.trkJpg_Quality_Flg.Enabled
        Me.NumPDF_Output_Version_Flg.Enabled = Output_Image_Format = 4
        Me.Label38.Enabled = Me.NumPDF_Output_Version_Flg.Enabled
        ' Style 3 is refused for format 5 or for Tategaki_Rotate_Flg 1. This is the same condition
        ' that optOutput_Image_Format0_CheckedChanged checks after a format change.
        Me.rdowaku_info_str_Flg3.Enabled = Not (Output_Image_Format = 5 Or Tategaki_Rotate_Flg = 1)
        ' Load places GroupBox9 over GroupBox7. Style 0 shows one box and styles 1 to 3 show the
        ' other, so at most one is visible. Both are hidden while thumbnail_Info_Flg is 0.
        Me.GroupBox7.Visible = (waku_info_str_Flg = 0 And thumbnail_Info_Flg <> 0)
        Me.GroupBox9.Visible = ((waku_info_str_Flg = 1 Or waku_info_str_Flg = 2 Or waku_info_str_Flg = 3) And thumbnail_Info_Flg <> 0)
        ' Style 3 disables the border and spacing inputs. Their settings keep their values.
        Me.numBorder.Enabled = waku_info_str_Flg <> 3
        Me.numthumbnail_Blank_Space.Enabled = waku_info_str_Flg <> 3
        Me.numBikouRan_width.Enabled = (BikouRan_Flg = 1)
        Me.numBikouRan_Rows.Enabled = (BikouRan_Flg = 1)
        Me.numBikouRan_Bold.Enabled = (BikouRan_Flg = 1)
        Me.panelTitle_Draw_Flg.Enabled = (Title_Draw_Flg = 1)
    End Sub

    ''' <summary>
    ''' A page can be reached only from the page before it (Next), or when it was reached before.
    ''' </summary>
    Private Sub TabControl1_Selected(sender As Object, e As TabControlEventArgs) Handles TabControl1.Selected
        If e.TabPage Is Nothing Then Exit Sub
        ' bf_SelectedTabName holds the last accepted page. IndexOfKey gives -1 when no page has
        ' been accepted yet, and then the checks below let the selection through.
        Dim bf_Index As Integer = Me.TabControl1.TabPages.IndexOfKey(bf_SelectedTabName)
        If Not e.TabPage.Enabled Then
            ' Pages 2 to 5 start disabled, and List_Label turns page 2 on for a non-empty list. A
            ' disabled page is unlocked only when it directly follows the last page. For example,
            ' from page 2 (index 1), page 3 (index 2) unlocks. Clicking page 4 (index 3) selects
            ' index 1 again, and that raises this event for page 2, which passes because it is
            ' enabled.
            If e.TabPageIndex = bf_Index + 1 AndAlso bf_Index >= 0 Then
                e.TabPage.Enabled = True
            ElseIf bf_Index >= 0 Then
                Me.TabControl1.SelectedIndex = bf_Index
                Exit Sub
            End If
        End If
        bf_SelectedTabName = e.TabPage.Name
        ' Enter comes only when the focus moves into the page, which Next and Back do not do.
        If e.TabPageIndex > 0 Then Call tabNo2_Enter(e.TabPage, EventArgs.Empty)

        ' Page 1 has no layout settings, so the preview is offered only from page 2 on.
        Me.btnPreview.Enabled = e.TabPageIndex > 0
        Me.btnPreview.BackColor = If(Me.btnPreview.Enabled, Color.Salmon, Color.DarkGray)
        If English_lang_Flg Then
            Me.btnBack.Text = If(e.TabPage Is Me.tabNo1, "Close", "< Back")
            Me.btnNext.Text = If(e.TabPage Is Me.tabNo5, "Create", "Next >")
        Else
            Me.btnBack.Text = If(e.TabPage Is Me.tabNo1, "閉じる", "< 戻る")
            Me.btnNext.Text = If(e.TabPage Is Me.tabNo5, "作成開始", "次へ >")
        End If
    End Sub

    ''' <summary>
    ''' Presets 1 to 7 are Form1's presets of the same texts; 8 brings back the settings from
    ''' before the wizard, which are still those in the INI file.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged, RadioButton2.CheckedChanged, RadioButton3.CheckedChanged, RadioButton4.CheckedChanged, RadioButton5.CheckedChanged, RadioButton6.CheckedChanged, RadioButton7.CheckedChanged, RadioButton8.CheckedChanged
        ' Both the button losing its check and the one gaining it raise this event, and only the
        ' checked one acts. Load checks RadioButton8 while form_Open_Flg is set, so showing the
        ' wizard does not reload the INI settings.
        If form_Open_Flg OrElse Me.IsHandleCreated = False OrElse Not CType(sender, RadioButton).Checked Then Exit Sub
        With Form1
            Select Case True
                ' Every preset goes through Form1's one menu handler, and the menu item passed as
                ' sender chooses which preset is applied.
                Case sender Is Me.RadioButton1 : .A4ToolStripMenuItem_Click(.A4ToolStripMenuItem, Nothing)
                Case sender Is Me.RadioButton2 : .A4ToolStripMenuItem_Click(.B5ToolStripMenuItem, Nothing)
                Case sender Is Me.RadioButton3 : .A4ToolStripMenuItem_Click(.InitialSettingToolStripMenuItem, Nothing)
                Case sender Is Me.RadioButton4 : .A4ToolStripMenuItem_Click(.ContactSheetToolStripMenuItem, Nothing)
                Case sender Is Me.RadioButton5 : .A4ToolStripMenuItem_Click(.PhotoReportFormToolStripMenuItem, Nothing)
                Case sender Is Me.RadioButton6 : .A4ToolStripMenuItem_Click(.Column1ToolStripMenuItem, Nothing)
                Case sender Is Me.RadioButton7 : .A4ToolStripMenuItem_Click(.Column2ToolStripMenuItem, Nothing)
                Case sender Is Me.RadioButton8 : INI_Save_Load(False)
            End Select
        End With
        ' The presets change the shared settings but not these controls. Pages 2 to 5 show the new
        ' values when the next Selected calls tabNo2_Enter.
        Call Preview_Clear()
    End Sub

    Private Sub btnPreview_Click(sender As Object, e As EventArgs) Handles btnPreview.Click, btnPreview2.Click, btnPreview3.Click
        ' btnPreview lays out the chosen images; the other two a page of the sample image.
        If sender Is Me.btnPreview Then
            Output_Image_Making(Me.ListBox1.Items.OfType(Of String).ToArray, 1, Me)
        Else
            ' The array holds one empty entry per cell. With 5 columns and 3 rows, New String(14)
            ' {} has 15 elements, because a VB bound is the last index.
            Output_Image_Making(New String(CInt(Me.numOutput_yoko.Value * Me.numOutput_tate.Value) - 1) {}, 2, Me)
        End If
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click, btnOutput_Background_Color.Click, Button10.Click, Button3.Click, btnTitle_Draw_Color.Click
        Dim NewColor As Color
        Dim Current As Color
        ' Select Case True runs the first case whose test is True. Case Else therefore stands for
        ' btnTitle_Draw_Color, the only other sender.
        Select Case True
            Case sender Is Me.Button5 : Current = thumbnail_border_color
            Case sender Is Me.btnOutput_Background_Color : Current = Output_Background_Color
            Case sender Is Me.Button10 : Current = thumbnail_Info_color
            Case sender Is Me.Button3 : Current = thumbnail_Rinkaku_color
            Case Else : Current = Title_Draw_Color
        End Select
        ' When Color_Select_Dialog returns False, the handler leaves before any setting or swatch
        ' changes.
        If Not Color_Select_Dialog(Current, NewColor) Then Exit Sub
        Select Case True
            Case sender Is Me.Button5
                thumbnail_border_color = NewColor
                Me.Label15.BackColor = NewColor
            Case sender Is Me.btnOutput_Background_Color
                Output_Background_Color = NewColor
                Me.btnOutput_Background_Color.BackColor = NewColor
                Me.Label23.BackColor = NewColor
            Case sender Is Me.Button10
                thumbnail_Info_color = NewColor
                Me.Label24.ForeColor = NewColor
            Case sender Is Me.Button3
                ' The outline colour has no swatch on these pages, so only the setting is stored.
                thumbnail_Rinkaku_color = NewColor
            Case Else
                Title_Draw_Color = NewColor
                Me.btnTitle_Draw_Color.BackColor = NewColor
        End Select
        Call Preview_Clear()
    End Sub

    ''' <summary>
    ''' Button9 sets the caption font and btnTitle_Draw_Font the title font, as in Form1.
    ''' </summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click, btnTitle_Draw_Font.Click
        Try
            Using fd As New FontDialog
                ' The dialog opens on the font being edited, limited to sizes from 6 to 250.
                fd.Font = If(sender Is Me.Button9, thumbnail_Info_font, Title_Draw_Font)
                fd.MaxSize = 250
                fd.MinSize = 6
                fd.FontMustExist = True
                fd.AllowVerticalFonts = False
                fd.ShowColor = False
                fd.ShowEffects = True
                fd.AllowVectorFonts = True
                ' After Cancel, nothing is written.
                If fd.ShowDialog = DialogResult.Cancel Then Exit Sub
                If sender Is Me.Button9 Then
                    thumbnail_Info_font = fd.Font
                    Me.Label24.Font = thumbnail_Info_font
                    If thumbnail_Info_font.Size > 26 Then Me.Label24.Font = New Font(thumbnail_Info_font.Name, 26, thumbnail_Info_font.Style)
                    Call Preview_Clear()
                Else
                    ' The title font changes the measured title height that Label21_Text_Set
                    ' reserves for rows. The caption font above only needs the preview cleared.
                    Title_Draw_Font = fd.Font
                    Call Label21_Text_Set()
                End If
            End Using
        Catch ex As Exception
            MessageBox.Show(If(English_lang_Flg = False, "フォントの指定時に、エラーが発生しました。" & vbCrLf_str & "このソフトで、使用できないフォントを指定した可能性がございます。",
                                                         Message_English_Change(5)), "フォントエラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click, txtOutput_Path.DoubleClick
        Using fbd As New FolderBrowserDialog
            fbd.Description = If(English_lang_Flg = False, "出力先フォルダを指定してください。", Message_English_Change(197))
            ' The browser starts in the current output folder only when that folder still exists.
            ' After Cancel, Output_Path is left as it was.
            If Directory.Exists(Output_Path) Then fbd.SelectedPath = Output_Path
            If fbd.ShowDialog(Me) = DialogResult.OK Then
                Output_Path = fbd.SelectedPath
                Me.txtOutput_Path.Text = Output_Path
            End If
        End Using
    End Sub

    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Button13.Click, txtSaveFileCName.DoubleClick
        SaveFileCName_Change(Me.txtSaveFileCName)
    End Sub

    Private Sub Wizard_Check_CheckedChanged(sender As Object, e As EventArgs) Handles chkBikouRan_Flg.CheckedChanged, chkCreate_subdir_and_save_flg.CheckedChanged, chkExifOrientation_Flg.CheckedChanged, chkOutput_Image_90Rotate_Flg.CheckedChanged, chkOutput_Tatenaga_Rotate_Flg.CheckedChanged, chkShitaziToka.CheckedChanged, chkTitle_Draw_Flg.CheckedChanged, chkthumbnail_Grayscale.CheckedChanged
        If form_Open_Flg OrElse Me.IsHandleCreated = False Then Exit Sub
        ' 1 and 0 are the values tabNo2_Enter compares against, so a flag written here reads back
        ' as the same check state.
        Dim v As Byte = If(CType(sender, CheckBox).Checked, 1, 0)
        Select Case True
            Case sender Is Me.chkBikouRan_Flg : BikouRan_Flg = v
            Case sender Is Me.chkCreate_subdir_and_save_flg : Create_subdir_and_save_flg = v
            Case sender Is Me.chkExifOrientation_Flg : ExifOrientation_Flg = v
            Case sender Is Me.chkOutput_Image_90Rotate_Flg : Output_Image_90Rotate_Flg = v
            Case sender Is Me.chkOutput_Tatenaga_Rotate_Flg : Output_Tatenaga_Rotate_Flg = v
            Case sender Is Me.chkShitaziToka : thumbnail_toka_Flg = v
            Case sender Is Me.chkTitle_Draw_Flg : Title_Draw_Flg = v
            Case sender Is Me.chkthumbnail_Grayscale : thumbnail_Grayscale = v
        End Select
        ' Dependent controls are enabled or disabled first, so they match the flag just stored.
        Call Wizard_Controls_Enabled()
        ' The remarks column and the title change the output size.
        If sender Is Me.chkBikouRan_Flg OrElse sender Is Me.chkTitle_Draw_Flg Then
            Call Label21_Text_Set()
        Else
            Call Preview_Clear()
        End If
    End Sub

    Private Sub Wizard_Num_ValueChanged(sender As Object, e As EventArgs) Handles numBikouRan_Bold.ValueChanged, numBikouRan_Rows.ValueChanged, numBikouRan_width.ValueChanged, numBlank_SpaceB.ValueChanged, numBlank_SpaceL.ValueChanged, numBlank_SpaceR.ValueChanged, numBlank_SpaceT.ValueChanged, numOutput_tate.ValueChanged, numOutput_yoko.ValueChanged, numthumbnail_Blank_Space.ValueChanged, numthumbnail_Rinkaku_color_width.ValueChanged, trkJpg_Quality_Flg.ValueChanged, NumPDF_Output_Version_Flg.ValueChanged
        ' numOutput_yoko and numOutput_tate have no case here. Label21_Text_Set reads their Value
        ' directly when it computes Output_width and Output_height.
        If form_Open_Flg OrElse Me.IsHandleCreated = False Then Exit Sub
        Select Case True
            Case sender Is Me.numBikouRan_Bold : BikouRan_Bold = CShort(Me.numBikouRan_Bold.Value)
            Case sender Is Me.numBikouRan_Rows : BikouRan_Rows = CShort(Me.numBikouRan_Rows.Value)
            Case sender Is Me.numBikouRan_width : BikouRan_width = CShort(Me.numBikouRan_width.Value)
            Case sender Is Me.numBlank_SpaceB : Blank_SpaceB = CInt(Me.numBlank_SpaceB.Value)
            Case sender Is Me.numBlank_SpaceL : Blank_SpaceL = CInt(Me.numBlank_SpaceL.Value)
            Case sender Is Me.numBlank_SpaceR : Blank_SpaceR = CInt(Me.numBlank_SpaceR.Value)
            Case sender Is Me.numBlank_SpaceT : Blank_SpaceT = CInt(Me.numBlank_SpaceT.Value)
            Case sender Is Me.numthumbnail_Blank_Space : thumbnail_Blank_Space = CInt(Me.numthumbnail_Blank_Space.Value)
            Case sender Is Me.numthumbnail_Rinkaku_color_width : thumbnail_Rinkaku_color_width = CSng(Me.numthumbnail_Rinkaku_color_width.Value)
            Case sender Is Me.trkJpg_Quality_Flg : Jpg_Quality_Flg = CInt(Me.trkJpg_Quality_Flg.Value)
            Case sender Is Me.NumPDF_Output_Version_Flg
                Try
                    ' This is the inverse of the mapping in tabNo2_Enter: 1.7 gives 0.7 * 10 - 3 =
                    ' 4. A result below 0, for example -1 from 1.2, makes CByte throw, and the
                    ' setting falls back to 2.
                    PDF_Output_Version_Flg = CByte((Me.NumPDF_Output_Version_Flg.Value - 1) * 10 - 3)
                Catch ex As Exception
                    PDF_Output_Version_Flg = 2
                End Try
        End Select
        ' The counts, spacing, margins and remarks width set the output size.
        If sender Is Me.numBikouRan_Bold OrElse sender Is Me.numBikouRan_Rows OrElse sender Is Me.numthumbnail_Rinkaku_color_width OrElse
           sender Is Me.trkJpg_Quality_Flg OrElse sender Is Me.NumPDF_Output_Version_Flg Then
            Call Preview_Clear()
        Else
            Call Label21_Text_Set()
        End If
    End Sub

    ''' <summary>
    ''' Every radio group of pages 3 to 5: the group's number is the last digit of the checked
    ''' button's name, as Form1's caption position and title page handlers read it.
    ''' </summary>
    Private Sub Wizard_Radio_CheckedChanged(sender As Object, e As EventArgs) Handles optExcel_Shape_Waku_Flg0.CheckedChanged, optExcel_Shape_Waku_Flg1.CheckedChanged,
        optOutput_Overwrite_Save_Flg0.CheckedChanged, optOutput_Overwrite_Save_Flg1.CheckedChanged, optOutput_Overwrite_Save_Flg2.CheckedChanged,
        optOutput_Sort_Flg0.CheckedChanged, optOutput_Sort_Flg1.CheckedChanged, optOutput_Sort_Flg2.CheckedChanged, optOutput_Sort_Flg3.CheckedChanged, optOutput_Sort_Flg4.CheckedChanged, optOutput_Sort_Flg5.CheckedChanged, optOutput_Sort_Flg6.CheckedChanged,
        optTategaki_Rotate_Flg0.CheckedChanged, optTategaki_Rotate_Flg1.CheckedChanged,
        optTitle_Draw_Page0.CheckedChanged, optTitle_Draw_Page1.CheckedChanged, optTitle_Draw_Page2.CheckedChanged,
        optstr_Inner_Position0.CheckedChanged, optstr_Inner_Position1.CheckedChanged, optstr_Inner_Position2.CheckedChanged, optstr_Inner_Position3.CheckedChanged, optstr_Inner_Position4.CheckedChanged, optstr_Inner_Position5.CheckedChanged, optstr_Inner_Position6.CheckedChanged, optstr_Inner_Position7.CheckedChanged, optstr_Inner_Position8.CheckedChanged,
        optstr_Waku_Position0.CheckedChanged, optstr_Waku_Position1.CheckedChanged, optstr_Waku_Position2.CheckedChanged,
        optthumbnail_Info_Flg0.CheckedChanged, optthumbnail_Info_Flg1.CheckedChanged, optthumbnail_Info_Flg2.CheckedChanged, optthumbnail_Info_Flg3.CheckedChanged,
        rdothumbnail_Zomm_Flg0.CheckedChanged, rdothumbnail_Zomm_Flg1.CheckedChanged, rdothumbnail_Zomm_Flg2.CheckedChanged,
        rdowaku_info_str_Flg0.CheckedChanged, rdowaku_info_str_Flg1.CheckedChanged, rdowaku_info_str_Flg2.CheckedChanged, rdowaku_info_str_Flg3.CheckedChanged
        If form_Open_Flg OrElse Me.IsHandleCreated = False Then Exit Sub
        Dim Rdo As RadioButton = CType(sender, RadioButton)
        ' Unchecking the previous button of the group raises this event too. Skipping it handles
        ' each change once, for the button now checked.
        If Not Rdo.Checked Then Exit Sub
        ' The number is the final character of the name. For example, optstr_Inner_Position8 gives
        ' 8, with the group optstr_Inner_Position. This works because each group has at most nine
        ' buttons, numbered 0 to 8.
        Dim No As Byte = CByte(Val(Rdo.Name.Substring(Rdo.Name.Length - 1)))
        Dim Group As String = Rdo.Name.Substring(0, Rdo.Name.Length - 1)
        Select Case Group
            Case "optExcel_Shape_Waku_Flg" : Excel_Shape_Waku_Flg = No
            Case "optOutput_Overwrite_Save_Flg" : Output_Overwrite_Save_Flg = No
            Case "optOutput_Sort_Flg" : Output_Sort_Flg = No
            Case "optTategaki_Rotate_Flg" : Tategaki_Rotate_Flg = No
            Case "optTitle_Draw_Page" : Title_Draw_Page = No
            Case "optstr_Inner_Position" : str_Inner_Position = No
            Case "optstr_Waku_Position" : str_Waku_Position = No
            Case "optthumbnail_Info_Flg" : thumbnail_Info_Flg = No
            Case "rdothumbnail_Zomm_Flg" : thumbnail_Zomm_Flg = No
            Case "rdowaku_info_str_Flg" : waku_info_str_Flg = No
        End Select
        Call Wizard_Controls_Enabled()
        ' Style 3 has no gap between thumbnails, which changes the output size.
        If Group = "rdowaku_info_str_Flg" Then
            Call Label21_Text_Set()
        Else
            Call Preview_Clear()
        End If
    End Sub

    Private Sub optOutput_Image_Format0_CheckedChanged(sender As Object, e As EventArgs) Handles optOutput_Image_Format0.CheckedChanged, optOutput_Image_Format1.CheckedChanged, optOutput_Image_Format2.CheckedChanged, optOutput_Image_Format3.CheckedChanged, optOutput_Image_Format4.CheckedChanged, optOutput_Image_Format5.CheckedChanged, optOutput_Image_Format6.CheckedChanged
        If form_Open_Flg OrElse Me.IsHandleCreated = False Then Exit Sub
        Dim Rdo As RadioButton = DirectCast(sender, RadioButton)
        ' The format button losing its check is remembered before returning. bf_sender is
        ' therefore the last format button seen being unchecked.
        If Not Rdo.Checked Then
            ' Kept so that a refused change can go back to it.
            bf_sender = Rdo
            Exit Sub
        End If
        ' The format number is read from the final digit of the button name, the same way
        ' Wizard_Radio_CheckedChanged reads it. For example, optOutput_Image_Format5 gives 5.
        Output_Image_Format = CByte(Val(Rdo.Name.Substring(Rdo.Name.Length - 1)))
        ' The direct bmp option applies only to format 0.
        If Output_Image_Format <> 0 Then Direct_bmp_output = 0
        Call Wizard_Controls_Enabled()

        ' As in Form1: the film style can't be used for xlsx or the vertical direction.
        If waku_info_str_Flg = 3 AndAlso (Output_Image_Format = 5 Or Tategaki_Rotate_Flg = 1) Then
            ' Yes checks style 0, which runs Wizard_Radio_CheckedChanged and stores
            ' waku_info_str_Flg as 0. No checks the remembered button, or format 1 when none is
            ' remembered. That re-enters this handler and stores that format again.
            If MessageBox.Show(If(English_lang_Flg = False, "xlsx(Excel)形式出力の設定では、" & Environment.NewLine &
                                                            "サムネイル文字の位置設定「ポジフィルム調」を使用することができません。" & Environment.NewLine &
                                                            "サムネイル文字の位置設定を「枠内」に変更しますか？", Message_English_Change(3)),
                               "設定変更しますか？", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                Me.rdowaku_info_str_Flg0.Checked = True
            ElseIf bf_sender IsNot Nothing Then
                bf_sender.Checked = True
            Else
                Me.optOutput_Image_Format1.Checked = True
            End If
        End If
        Call Label21_Text_Set()
    End Sub

    Private Sub txtTitle_Draw_Text_TextChanged(sender As Object, e As EventArgs) Handles txtTitle_Draw_Text.TextChanged
        If form_Open_Flg OrElse Me.IsHandleCreated = False Then Exit Sub
        ' Only the first 255 characters are stored, as in Form1.
        Title_Draw_Text = If(Me.txtTitle_Draw_Text.Text.Length <= 255, Me.txtTitle_Draw_Text.Text, Me.txtTitle_Draw_Text.Text.Substring(0, 255))
        Call Label21_Text_Set()
    End Sub

    ''' <summary>
    ''' The list is kept in Wizard1.txt the way frmListUpDlg keeps Listup1.txt, for the next Load.
    ''' </summary>
    Private Sub Wizard_List_Save()
        Try
            ' The old file is deleted first, so an empty list leaves no file, and the next Load
            ' starts with an empty list.
            If File.Exists(txt_FileName1) Then File.Delete(txt_FileName1)
            If Me.ListBox1.Items.Count > 0 Then
                Using sw As New StreamWriter(txt_FileName1, False, Encoding.UTF8)
                    For Each s As String In Me.ListBox1.Items
                        ' Every entry, the last one included, is followed by item_stop_str, the
                        ' separator that Load replaces and splits on. Any write error is
                        ' swallowed, and conver_List_Items has already been filled by then.
                        sw.Write(s & item_stop_str)
                    Next
                End Using
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Disposing here means the form is not reused, so every opening of the wizard builds its
    ''' controls and runs Load again.
    ''' </summary>
    Private Sub frmWizard_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' As the other dialogs do: the next ShowDialog makes a new wizard, whose Load starts again
        ' from page 1 with the saved list.
        Me.Dispose()
    End Sub
End Class
