' Collects image paths into ListBox1 on the first page of a tabbed wizard, lets the user step
' through five tabs, and recomputes the output image size from the thumbnail settings. Paths
' arrive from a multi-select file dialog, from a folder dialog, from drag and drop, and from a
' saved list file read on Load. Most of these paths end in List_Label, which enables Next and tab
' 2 only while the list has entries. A drop only stores its strings in shared fields and starts a
' one-shot Timer, and the scan then runs in the tick handler, which polls Folder_search_Stop_Flg
' so the stop button can end it. form_Open_Flg stays True during Load so the ValueChanged handlers
' do not write settings while controls are being set up.
Imports System.ComponentModel
Imports System.IO
Imports System.Text
Imports Microsoft.VisualBasic.ApplicationServices
Partial Public Class frmWizard
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Previews the selected entry only while page 1 is showing. ListBox1_SuspendLayout_Flg is set
    ''' by the bulk delete, so each removal there does not load an image.
    ''' </summary>
    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        If ListBox1_SuspendLayout_Flg Then Exit Sub

        If Me.TabControl1.SelectedTab IsNot Me.tabNo1 Then Exit Sub
        Try

            ' The label shows a 1-based position, so with no selection SelectedIndex is -1 and it
            ' shows "0" before the handler exits.
            Me.Label3.Text = (Me.ListBox1.SelectedIndex + 1).ToString
            If Me.ListBox1.SelectedIndex < 0 Then Exit Sub

            ' Entries that are not existing files, such as URLs accepted by web_image_check, get
            ' no preview: the old image is released and the path label is emptied.
            If File.Exists(Me.ListBox1.SelectedItem.ToString) = False Then
                If Me.PictureBox1.Image IsNot Nothing Then Me.PictureBox1.Image.Dispose()
                Me.PictureBox1.Image = Nothing
                Me.Label6.Text = ""
                Exit Sub
            End If

            Me.Label6.Text = Me.ListBox1.SelectedItem.ToString
            ' The form is disabled while the image loads, and DoEvents lets that state paint
            ' before the blocking decode starts.
            Me.Enabled = False
            Application.DoEvents()

            Try
                ' The previous image is disposed before it is replaced, so its GDI resources and
                ' any file lock from Image.FromFile are released.
                If Me.PictureBox1.Image IsNot Nothing Then
                    Me.PictureBox1.Image.Dispose()
                    Me.PictureBox1.Image = Nothing
                End If

                ' The extension test is lowercased first, so ".WEBP" also goes to the modWebP
                ' decoder and every other extension goes to Image.FromFile.
                If Me.ListBox1.SelectedItem.ToString.ToLower.EndsWith(".webp") Then
                    Me.PictureBox1.Image = modWebP.Webp_Convert_Decode(Me.ListBox1.SelectedItem.ToString, Nothing)
                Else
                    Me.PictureBox1.Image = Image.FromFile(Me.ListBox1.SelectedItem.ToString)
                End If
            Catch ex As Exception
                ' Any decode failure shows this resource image, so the box is never left blank for
                ' a file that exists.
                Me.PictureBox1.Image = My.Resources.読み込めなかったファイル標識
            End Try

            Me.Enabled = True
            Application.DoEvents()

        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Wired to Button1 despite its name. It appends every file picked in the multi-select dialog,
    ''' with no check for duplicates.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Using d As New OpenFileDialog

            With d
                If English_lang_Flg Then
                    .Filter = "Image|*.jpg;*.jpeg;*.bmp;*.gif;*.png;*.webp"
                Else
                    .Filter = "画像ファイル|*.jpg;*.jpeg;*.bmp;*.gif;*.png;*.webp"
                End If
                .Multiselect = True

                If .ShowDialog = Windows.Forms.DialogResult.OK Then

                    Try
                        Me.ListBox1.Items.AddRange(.FileNames)
                    Catch ex As Exception
                    End Try
                End If
            End With
        End Using
        ' Runs even when the dialog is cancelled, so the count labels and the Next state are
        ' refreshed either way.
        Call List_Label(True)
    End Sub


    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim msg As String

        If English_lang_Flg = False Then
            msg = "現在のリストをクリアしますか？"
        Else
            msg = Message_English_Change(162)
        End If

        ' The list is cleared only on Yes. DefaultDesktopOnly shows the box on the default
        ' desktop.
        If MessageBox.Show(msg, "消去確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly) = DialogResult.Yes Then
            Me.ListBox1.Items.Clear()
            Call List_Label(True)
        End If
    End Sub
    ''' <summary>
    ''' Refreshes the "/ count" and position labels. pic_Flg True also drops the preview, for calls
    ''' after the list content changed, while False keeps it, for a reorder. Next and tab 2 are
    ''' enabled exactly when the list holds at least one entry.
    ''' </summary>
    Private Sub List_Label(pic_Flg As Boolean)

        Try
            Me.Label2.Text = "/ " & Me.ListBox1.Items.Count

            If Me.ListBox1.SelectedIndex < 0 Then
                Me.Label3.Text = "0"
            Else
                Me.Label3.Text = (Me.ListBox1.SelectedIndex + 1).ToString
            End If

            If pic_Flg Then
                ' Label6 is cleared only when a preview image was actually showing.
                If Me.PictureBox1.Image IsNot Nothing Then
                    Me.PictureBox1.Image.Dispose()
                    Me.PictureBox1.Image = Nothing

                    Me.Label6.Text = ""
                End If
            End If

            Me.btnNext.Enabled = (Me.ListBox1.Items.Count > 0)
            Me.tabNo2.Enabled = Me.btnNext.Enabled
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Adds every file directly inside the chosen folder whose lowercased extension is one of the
    ''' six accepted ones. Directory.GetFiles(path) with no pattern does not descend into
    ''' subfolders.
    ''' </summary>
    Private Sub Button2_Click_1(sender As Object, e As EventArgs) Handles Button2.Click
        Dim e2T As String, e2 As String

        Using d As New FolderBrowserDialog
            With d
                If English_lang_Flg = False Then
                    .Description = "画像一覧を作成するフォルダを指定してください。"
                Else
                    .Description = Message_English_Change(127)
                End If

                ' The dialog starts at Last_Input_Path only if that folder still exists, and a
                ' successful pick stores the new folder back.
                If Directory.Exists(Last_Input_Path) Then .SelectedPath = Last_Input_Path
                .ShowNewFolderButton = False

                If .ShowDialog(Me) = DialogResult.OK Then
                    e2 = .SelectedPath

                    ' If enumeration throws part way, the files added so far stay in the list and
                    ' Last_Input_Path is still updated.
                    Try
                        For Each e2T In Directory.GetFiles(e2)
                            Select Case IO.Path.GetExtension(e2T).ToLower
                                Case ".jpg", ".jpeg", ".bmp", ".gif", ".png", ".webp"
                                    Me.ListBox1.Items.Add(e2T)
                            End Select
                        Next
                    Catch ex As Exception
                    End Try
                    Last_Input_Path = e2
                End If
            End With
        End Using
        Call List_Label(True)
    End Sub

    ''' <summary>
    ''' A double-click on the list also triggers this deletion, after the same Yes/No confirmation.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click, ListBox1.DoubleClick
        Dim list1 As List(Of String), i As Integer, msg As String

        If English_lang_Flg = False Then
            msg = "選択項目を削除しますか？"
        Else
            msg = Message_English_Change(163)
        End If

        If MessageBox.Show(msg, "消去確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly) <> DialogResult.Yes Then Exit Sub


        list1 = New List(Of String)
        ' The selection is copied first because every removal from Items changes SelectedItems.
        list1.AddRange(Me.ListBox1.SelectedItems.OfType(Of String).ToArray)

        If list1.Count > 0 Then
            Me.ListBox1.SuspendLayout()
            ' The flag makes SelectedIndexChanged, which each removal can raise, return at once
            ' until all removals are done.
            Me.ListBox1_SuspendLayout_Flg = True

            For i = list1.Count - 1 To 0 Step -1
                ' Items.Remove matches by value, so when the same path appears twice, the first
                ' equal entry is the one removed.
                Me.ListBox1.Items.Remove(list1(i))
            Next
            Me.ListBox1.ResumeLayout()
            Me.ListBox1_SuspendLayout_Flg = False
            Call List_Label(True)
        End If
    End Sub

    ''' <summary>
    ''' Button8 moves the selected entry up and Button7 moves it down, by removing it and
    ''' reinserting it one slot away. Example: index 3 with Button8 gives RemoveAt(3), Insert(2),
    ''' and the selection at 2, so repeated clicks keep moving the same entry.
    ''' </summary>
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click, Button7.Click
        Dim i As Integer, buff As String

        i = Me.ListBox1.SelectedIndex
        If i < 0 Then Exit Sub

        If sender.Equals(Me.Button8) Then
            ' The top entry cannot move up, and the bottom one cannot move down.
            If i = 0 Then Exit Sub

            buff = Me.ListBox1.SelectedItem.ToString

            Me.ListBox1.Items.RemoveAt(i)
            Me.ListBox1.Items.Insert(i - 1, buff)
            Me.ListBox1.SelectedIndex = i - 1
        ElseIf sender.Equals(Me.Button7) Then
            If i = Me.ListBox1.Items.Count - 1 Then Exit Sub

            buff = Me.ListBox1.SelectedItem.ToString

            Me.ListBox1.Items.RemoveAt(i)
            Me.ListBox1.Items.Insert(i + 1, buff)
            Me.ListBox1.SelectedIndex = i + 1
        End If
        ' False keeps the preview because the list content did not change.
        Call List_Label(False)
    End Sub


    ''' <summary>
    ''' Accepts a file drop only while the form is enabled, or a text drop that web_image_check
    ''' accepts. Any other data, or any error, ends with DragDropEffects.None.
    ''' </summary>
    Private Sub TabPage3_DragEnter(sender As Object, e As DragEventArgs) Handles tabNo1.DragEnter, ListBox1.DragEnter
        On Error GoTo Jump4
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            If Me.Enabled = False Then GoTo Jump4
            e.Effect = DragDropEffects.Copy
        ElseIf e.Data.GetDataPresent(DataFormats.StringFormat) AndAlso web_image_check(CStr(e.Data.GetData(DataFormats.StringFormat))) Then
            e.Effect = DragDropEffects.Copy
        Else
Jump4:
            e.Effect = DragDropEffects.None
        End If
    End Sub


    ''' <summary>
    ''' Only captures the dropped strings, resets the shared collection and the stop flag, and locks
    ''' the list. The scan itself runs on a 10 ms Timer tick after the drop event has returned.
    ''' </summary>
    Private Sub TabPage3_DragDrop(sender As Object, e As DragEventArgs) Handles tabNo1.DragDrop, ListBox1.DragDrop
        Dim ws As String

        Try
            If File_Folder_Files_Ary IsNot Nothing Then File_Folder_Files_Ary.Clear()
            File_Folder_Files_Ary = Nothing
            File_Folder_Files_Ary = New List(Of String)
            D_D_GetString = Nothing
            Folder_search_Stop_Flg = False

            ' With no FileDrop data, accepted text becomes a one-element array, so the tick
            ' handler treats URLs and paths the same way.
            D_D_GetString = CType(e.Data.GetData(DataFormats.FileDrop), String())

            If D_D_GetString Is Nothing Then
                ws = CStr(e.Data.GetData(DataFormats.StringFormat))

                If web_image_check(ws) Then
                    ReDim D_D_GetString(0)
                    D_D_GetString(0) = ws
                Else
                    Exit Sub
                End If
            End If

            Me.Panel1.Visible = False
            Me.ListBox1.Enabled = False
            Me.btnFolder_search_Stop_Flg.Visible = True

            ' Paired with the EndUpdate at the end of Do_D_D_Timer_Tick_Sub.
            Me.ListBox1.BeginUpdate()

            D_D_Timer = New Timer
            AddHandler D_D_Timer.Tick, AddressOf Do_D_D_Timer_Tick_Sub
            D_D_Timer.Interval = 10
            D_D_Timer.Enabled = True
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Runs once: the timer is stopped and disposed first, so it cannot fire again. Each dropped
    ''' string is sent to one of four places: the collection, web_image_Check_Sub2,
    ''' Get_InternetShortcut_URL for .url or .website files, or Folder_Files_Check for folders.
    ''' </summary>
    Private Sub Do_D_D_Timer_Tick_Sub(data As Object, data2 As Object)
        Try
            D_D_Timer.Enabled = False
            D_D_Timer.Dispose()
            D_D_Timer = Nothing

            If D_D_GetString.Length > 0 Then
                ' Reset to 1 at the start of every drop batch.
                web_url_add_list_no = 1

                For Each s0 In D_D_GetString

                    If web_image_check(s0) Then
                        ' This URL extension test is case-sensitive and leaves out .bmp, unlike
                        ' the lowercased file test further down.
                        If s0.EndsWith(".jpg") OrElse s0.EndsWith(".jpeg") OrElse s0.EndsWith(".gif") OrElse s0.EndsWith(".png") OrElse s0.EndsWith(".webp") Then
                            File_Folder_Files_Ary.Add(s0)
                        Else
                            Call web_image_Check_Sub2(s0, Me.Label5)
                        End If
                    Else

                        If IO.Path.GetExtension(s0).ToLower = ".url" OrElse IO.Path.GetExtension(s0).ToLower = ".website" Then
                            Call Get_InternetShortcut_URL(s0, Me.Label5)
                        Else
                            ' A string counts as a folder only when it is not a file and a
                            ' directory of that name exists.
                            If File.Exists(s0) = False AndAlso Directory.Exists(s0) Then
                                Call Folder_Files_Check(s0, Me.Label5)
                            Else
                                Select Case IO.Path.GetExtension(s0).ToLower
                                    Case ".jpg", ".jpeg", ".bmp", ".gif", ".png", ".webp"
                                        File_Folder_Files_Ary.Add(s0)
                                End Select
                            End If
                        End If
                    End If

                    If Folder_search_Stop_Flg Then Exit For
                Next

                ' Nothing is added if the scan was stopped. IndexOf skips paths already in the
                ' list, so dropping the same file twice adds it once.
                If File_Folder_Files_Ary.Count > 0 AndAlso Folder_search_Stop_Flg = False Then

                    For Each s In File_Folder_Files_Ary
                        If Me.ListBox1.Items.IndexOf(s) < 0 Then Me.ListBox1.Items.Add(s)

                        If Folder_search_Stop_Flg Then Exit For
                    Next

                End If

                If Folder_search_Stop_Flg Then
                    MessageBox.Show(If(English_lang_Flg = False, "検索が中止されました。", Message_English_Change(7)), "検索中止", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

                ' The collection is emptied and released after each drop, and the next DragDrop
                ' builds a fresh one.
                If File_Folder_Files_Ary IsNot Nothing Then File_Folder_Files_Ary.Clear()
                File_Folder_Files_Ary = Nothing
            End If


            D_D_GetString = Nothing
            Call List_Label(True)

        Catch ex As Exception
        End Try

        ' These UI restores sit outside the Try, so the list and panel come back even if the scan
        ' threw.
        Me.ListBox1.EndUpdate()

        Me.Panel1.Visible = True
        Me.ListBox1.Enabled = True

        Me.Label5.Text = If(English_lang_Flg = False, "※画像ファイル・フォルダ・URLを、この画面にＤ＆Ｄしても、処理開始できます。", Message_English_Change(118))

        Me.btnFolder_search_Stop_Flg.Visible = False
        ' Re-enables the stop button, which its click handler disables after a confirmed stop.
        Me.btnFolder_search_Stop_Flg.Enabled = True
    End Sub

    ''' <summary>
    ''' On Yes, the button is disabled and the flag is set. The drop scan loops check that flag
    ''' after each entry.
    ''' </summary>
    Private Sub btnFolder_search_Stop_Flg_Click(sender As Object, e As EventArgs) Handles btnFolder_search_Stop_Flg.Click

        If MessageBox.Show(If(English_lang_Flg = False, "ファイルの検索を中止しますか？", Message_English_Change(164)), "検索中止の確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            Me.btnFolder_search_Stop_Flg.Enabled = False
            Folder_search_Stop_Flg = True
        End If
    End Sub


    ''' <summary>
    ''' The guard keeps Load's control setup from overwriting thumbnail_width.
    ''' </summary>
    Private Sub numWidth_ValueChanged(sender As Object, e As EventArgs) Handles numWidth.ValueChanged
        If form_Open_Flg OrElse Me.IsHandleCreated = False Then Exit Sub

        thumbnail_width = CInt(Me.numWidth.Value)

        Call Label21_Text_Set()
    End Sub

    ''' <summary>
    ''' Column width is thumbnail_width + thumbnail_Blank_Space, plus BikouRan_width when
    ''' BikouRan_Flg is nonzero. Example: image_max_size 10000, margins 10+10 and tiles 200+10 give
    ''' a maximum of 9980 \ 210 = 47 columns, and 5 columns give Output_width = 5*210+20 = 1070.
    ''' </summary>
    Private Sub Label21_Text_Set()
        Dim tw_height As Integer

        Try
            tw_height = 0
            ' The title text height is measured only when Title_Draw_Flg = 1, and that height is
            ' taken out of the vertical budget.
            If Title_Draw_Flg = 1 Then
                Using bmp As Image = My.Resources.下地データ, gra As Graphics = Graphics.FromImage(bmp)
                    tw_height = CInt(gra.MeasureString(Title_Draw_Text, Title_Draw_Font).Height)
                    gra.Dispose()
                End Using
            End If

            ' If the new Maximum is below the current Value, NumericUpDown lowers Value to
            ' Maximum, so Output_width uses the clamped count. A zero divisor throws into the
            ' Catch, which leaves the previous output size.
            Me.numOutput_yoko.Maximum = CDec((image_max_size - Blank_SpaceL - Blank_SpaceR) \ (thumbnail_width + thumbnail_Blank_Space + If(BikouRan_Flg = 0, 0, BikouRan_width)))
            Output_width = CInt(Me.numOutput_yoko.Value * (thumbnail_width + thumbnail_Blank_Space + If(BikouRan_Flg = 0, 0, BikouRan_width)) + Blank_SpaceL + Blank_SpaceR)

            Me.numOutput_tate.Maximum = CDec((image_max_size - tw_height - Blank_SpaceT - Blank_SpaceB) \ (thumbnail_height + thumbnail_Blank_Space))
            Output_height = CInt(Me.numOutput_tate.Value * (thumbnail_height + thumbnail_Blank_Space) + tw_height + Blank_SpaceT + Blank_SpaceB)
        Catch ex As Exception
        End Try

        Me.Label21.Text = If(English_lang_Flg = False, "◇出力画像サイズ　　", Message_English_Change(36) & "  ") & Output_width.ToString & "px  X " & Output_height & "px"

        ' The preview is dropped because the layout it showed no longer matches the settings.
        If Me.PictureBox1.Image IsNot Nothing Then Me.PictureBox1.Image.Dispose()
        Me.PictureBox1.Image = Nothing

        Me.numOutput_yoko.Refresh()
        Me.numOutput_tate.Refresh()
    End Sub

    Private Sub numHeight_ValueChanged(sender As Object, e As EventArgs) Handles numHeight.ValueChanged
        If form_Open_Flg OrElse Me.IsHandleCreated = False Then Exit Sub

        thumbnail_height = CInt(Me.numHeight.Value)

        Call Label21_Text_Set()
    End Sub

    ''' <summary>
    ''' A border change only stores the value and clears the preview; it does not change the output
    ''' size.
    ''' </summary>
    Private Sub numBorder_ValueChanged(sender As Object, e As EventArgs) Handles numBorder.ValueChanged

        If form_Open_Flg OrElse Me.IsHandleCreated = False Then Exit Sub

        thumbnail_border = CInt(Me.numBorder.Value)

        If Me.PictureBox1.Image IsNot Nothing Then Me.PictureBox1.Image.Dispose()
        Me.PictureBox1.Image = Nothing
    End Sub
    Private Sub frmWizard_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Buff As Integer
        form_Open_Flg = True 'フォームオープン中

        Try
            Me.Text = Application.ProductName & " " & My.Application.Info.Version.ToString & " / 画像一覧の画像の簡易作成ウィザード"

            Me.Icon = My.Resources._2012_08_24_tsu_122
        Catch ex As Exception
            Me.Text = "画像一覧の画像を作成するソフト"
        End Try

        ' The form is disabled with layout suspended while fonts, language, ranges and the saved
        ' list are applied.
        Me.Enabled = False
        Me.SuspendLayout()

        Call Font_Change_Sub(Me, Mono_Runtime_FontName)  'フォント変更
        Call modWebP.ResizeForm(Me)

        ' Under Mono, tooltips are removed and drag and drop on page 1 is turned off later in
        ' Load.
        If Mono_Runtime_Flg Then
            If Me.ToolTip1 IsNot Nothing Then ToolTip1.Dispose()
            Me.ToolTip1 = Nothing
            Me.btnPreview3.Text = "簡易プレビュー"
            Me.btnPreview2.Text = "簡易プレビュー"
        End If

        If English_lang_Flg Then Call Text_English_Change(Me)  '一覧の英語化

        Me.GroupBox9.Left = Me.GroupBox7.Left + 10
        Me.GroupBox9.Top = Me.GroupBox7.Top + 10

        Me.Label2.Text = ""
        Me.Label3.Text = ""
        Me.Label6.Text = ""

        Me.TabControl1.SelectedTab = Me.tabNo1 '最初は1ページから

        Me.btnPreview.Enabled = False
        Me.btnPreview.BackColor = Color.DarkGray
        Me.RadioButton8.Checked = True  '3ページでプレビュー表示状態にする

        Me.ListBox1.DrawMode = DrawMode.Normal
        ' Only tab 1 is usable at first, and List_Label enables tab 2 once the list has entries.
        Me.tabNo2.Enabled = False
        Me.tabNo3.Enabled = False
        Me.tabNo4.Enabled = False
        Me.tabNo5.Enabled = False

        ' The ranges mirror Form1's controls, so the wizard cannot pick values outside what the
        ' main form allows.
        Me.numWidth.Maximum = Form1.numWidth.Maximum
        Me.numWidth.Minimum = Form1.numWidth.Minimum
        Me.numHeight.Maximum = Form1.numHeight.Maximum
        Me.numHeight.Minimum = Form1.numHeight.Minimum
        Me.numBorder.Maximum = Form1.numBorder.Maximum
        Me.numBorder.Minimum = Form1.numBorder.Minimum
        Me.numthumbnail_Blank_Space.Maximum = Form1.numthumbnail_Blank_Space.Maximum
        Me.numthumbnail_Blank_Space.Minimum = Form1.numthumbnail_Blank_Space.Minimum

        If Mono_Runtime_Flg Then
            Me.tabNo1.AllowDrop = False
            Me.Label5.Text = If(English_lang_Flg, Message_English_Change(169), "一覧にしたい画像をボタンをクリックして選択してください。")
        End If


        Me.ListBox1.Items.Clear()
        If File.Exists(txt_FileName1) Then
            Using sr As New StreamReader(txt_FileName1, Encoding.UTF8)
                Dim str() As String

                ' The saved entries are separated by item_stop_str, which becomes "*" before the
                ' split. Only existing files or strings that web_image_check accepts are kept, so
                ' deleted files and empty pieces drop out.
                str = sr.ReadToEnd.Replace(item_stop_str, "*").Split("*"c)

                For Each s1 In str

                    If File.Exists(s1) OrElse web_image_check(s1) Then
                        Me.ListBox1.Items.Add(s1)
                    End If
                Next
                sr.Close()
            End Using
        End If

        Call List_Label(True)

        Me.Button2.BackColor = Color.Linen
        If Mono_Runtime_Flg = False Then Me.Label5.Text = If(English_lang_Flg = False, "※画像ファイル・フォルダ・URLを、この画面にＤ＆Ｄしても、処理開始できます。", Message_English_Change(118))
        ' Adds the RTL-reading and right-aligned extended styles to the list box window through
        ' the Win32 window long.
        Buff = GetWindowLong(Me.ListBox1.Handle, GWL_EXSTYLE)
        Buff = Buff Or WS_EX_RTLREADING Or WS_EX_RIGHT
        SetWindowLong(Me.ListBox1.Handle, GWL_EXSTYLE, CType(Buff, IntPtr))

        ' The background is a form-sized copy of one resource, with another drawn stretched over
        ' the whole area.
        Me.BackgroundImage = New Bitmap(My.Resources.下地データ, Me.Width, Me.Height)

        Using g = Graphics.FromImage(Me.BackgroundImage)
            g.DrawImage(My.Resources._02, 0, 0, Me.Width, Me.Height)
        End Using

        Me.Enabled = True
        Me.ResumeLayout()

        ' Repeats List_Label's gate after ResumeLayout, before form_Open_Flg releases the
        ' ValueChanged handlers.
        Me.btnNext.Enabled = (Me.ListBox1.Items.Count > 0)
        Me.tabNo2.Enabled = Me.btnNext.Enabled
        form_Open_Flg = False
    End Sub


    Private Sub btnNext_Click(sender As Object, e As EventArgs) Handles btnNext.Click, btnBack.Click, btnCancel.Click
        Dim msg As String
        ' Cancel takes the path of Back on page 1 from any page.
        If Me.TabControl1.SelectedTab.Equals(Me.tabNo1) OrElse sender.Equals(Me.btnCancel) Then

            If sender.Equals(Me.btnNext) Then
                Me.TabControl1.SelectedTab = Me.tabNo2
            Else
                ' When Msgbox_Show_Flg is 0, the wizard closes without asking.
                If Msgbox_Show_Flg = 0 Then
                    GoTo OK_msg
                End If

                If English_lang_Flg = False Then
                    msg = "画像一覧の画像の簡易作成ウィザードを終了します。" & Environment.NewLine & "よろしいですか？"
                Else
                    msg = modEnglish.Message_English_Change(165)
                End If

                If MessageBox.Show(msg, "ウィザード終了", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2, MessageBoxOptions.DefaultDesktopOnly) = Windows.Forms.DialogResult.Yes Then
OK_msg:
                    ' Leaving without finishing empties and releases conver_List_Items, so no list
                    ' is handed on.
                    If conver_List_Items IsNot Nothing Then conver_List_Items.Clear()
                    conver_List_Items = Nothing

                    Me.Close()
                End If
            End If

        ElseIf Me.TabControl1.SelectedTab.Equals(Me.tabNo2) Then
            ' On pages 2 to 4, Next and Back each move exactly one tab forward or back.
            If sender.Equals(Me.btnNext) Then
                Me.TabControl1.SelectedTab = Me.tabNo3
            Else
                Me.TabControl1.SelectedTab = Me.tabNo1
            End If

        ElseIf Me.TabControl1.SelectedTab.Equals(Me.tabNo3) Then
            If sender.Equals(Me.btnNext) Then
                Me.TabControl1.SelectedTab = Me.tabNo4
            Else
                Me.TabControl1.SelectedTab = Me.tabNo2
            End If

        ElseIf Me.TabControl1.SelectedTab.Equals(Me.tabNo4) Then
            If sender.Equals(Me.btnNext) Then
                Me.TabControl1.SelectedTab = Me.tabNo5
            Else
                Me.TabControl1.SelectedTab = Me.tabNo3
            End If

        ElseIf Me.TabControl1.SelectedTab.Equals(Me.tabNo5) Then

            ' Finishing copies every list entry, in display order, into a fresh conver_List_Items,
            ' saves it with Wizard_List_Save, and closes the form.
            If sender.Equals(Me.btnNext) Then
                If conver_List_Items IsNot Nothing Then conver_List_Items.Clear()
                conver_List_Items = Nothing
                conver_List_Items = New List(Of String)

                conver_List_Items.AddRange(Me.ListBox1.Items.OfType(Of String).ToArray)
                Call Wizard_List_Save()

                Me.Close()
            Else
                Me.TabControl1.SelectedTab = Me.tabNo4
            End If
        End If
    End Sub
End Class
