' Builds an ordered list of image file paths and web image URLs in ListBox1, previews the selected
' local file in PictureBox1, and saves the list to txt_FileName2 while copying it into
' conver_List_Items. Load reads the same file back, keeping only entries that still exist as files
' or pass web_image_check. Items come from a file dialog, a folder dialog or drag and drop. A drop
' only stores the dropped data and starts a 10 ms timer, and the timer's tick does the scanning.
' The tick loop checks Folder_search_Stop_Flg, which the stop button sets, after each dropped item
' and after each list addition.
Imports System.IO

Public Class frmListUpDlg
    ''' <summary>
    ''' Dropped paths, or a single accepted URL string, held from DragDrop until the timer tick
    ''' reads them; the tick sets it back to Nothing.
    ''' </summary>
    Private D_D_GetString() As String
    ''' <summary>
    ''' Created anew for each drop and used once: the tick handler disposes it, and so does
    ''' FormClosing if the tick has not run yet.
    ''' </summary>
    Private D_D_Timer As Timer
    ''' <summary>
    ''' True only while Button6_Click removes items, so SelectedIndexChanged returns at once instead
    ''' of loading a preview each time the selection shifts.
    ''' </summary>
    Private ListBox1_SuspendLayout_Flg As Boolean = False
    Private Sub Form1_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

        Me.DestroyHandle()
        Dispose()

    End Sub

    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Stops a pending drop scan so its tick cannot run against controls disposed below.
        If D_D_Timer IsNot Nothing Then
            D_D_Timer.Enabled = False
            D_D_Timer.Dispose()
            D_D_Timer = Nothing
        End If

        ' Disposing the image before the control releases it, and for images from Image.FromFile
        ' this also releases the lock on the file.
        If PictureBox1.Image IsNot Nothing Then
            PictureBox1.Image.Dispose()
            PictureBox1.Image = Nothing
        End If
        If PictureBox1 IsNot Nothing Then
            PictureBox1.Dispose()
            PictureBox1 = Nothing
        End If

        If ToolTip1 IsNot Nothing Then
            ToolTip1.Dispose()
        End If
        ToolTip1 = Nothing

        ListBox1.Dispose()
        ListBox1 = Nothing
        Button1.Dispose()

        Button1 = Nothing

    End Sub

    Private Sub Form1_DragDrop(sender As Object, e As DragEventArgs) Handles Me.DragDrop

        Try

            ' Each drop starts with a fresh shared list, so results from an earlier drop are never
            ' committed twice.
            If Not File_Folder_Files_Ary Is Nothing Then
                File_Folder_Files_Ary.Clear()
            End If
            File_Folder_Files_Ary = Nothing
            File_Folder_Files_Ary = New List(Of String)

            D_D_GetString = Nothing
            ' Clears any stop request left over from a previous scan, which would otherwise end
            ' this one at once.
            Folder_search_Stop_Flg = False

            ' A file list is preferred; plain text is accepted only when web_image_check approves
            ' it, as a one-element array, and anything else returns before the UI is locked.
            D_D_GetString = CType(e.Data.GetData(DataFormats.FileDrop), String())
            If D_D_GetString Is Nothing Then
                Dim s As String = e.Data.GetData(DataFormats.StringFormat)
                If web_image_check(s) Then
                    ReDim D_D_GetString(0)
                    D_D_GetString(0) = s
                Else
                    Return
                End If

            End If

            ' Locks the list and menu and shows the stop button; the tick handler undoes all of
            ' this, including the matching EndUpdate.
            Panel1.Visible = False
            ListBox1.Enabled = False
            MenuStrip1.Enabled = False
            btnFolder_search_Stop_Flg.Visible = True
            ListBox1.BeginUpdate()

            ' The scan is deferred to a timer tick so the DragDrop event finishes before any
            ' folder or URL work begins.
            D_D_Timer = New Timer
            AddHandler D_D_Timer.Tick, New EventHandler(AddressOf Do_D_D_Timer_Tick_Sub)
            D_D_Timer.Interval = 10
            D_D_Timer.Enabled = True

        Catch ex As Exception

        End Try

    End Sub

    Private Sub Do_D_D_Timer_Tick_Sub(sender As Object, e As EventArgs)
        Try
            ' Disabled and released first so the tick runs only once per drop.
            D_D_Timer.Enabled = False
            D_D_Timer.Dispose()
            D_D_Timer = Nothing

            If D_D_GetString.Length > 0 Then
                ' Reset to 1 at the start of every dropped batch.
                web_url_add_list_no = 1

                For Each s As String In D_D_GetString

                    ' Order of checks: accepted URLs first, then internet shortcut files, then
                    ' folders, then local files by extension. The URL extension test is
                    ' case-sensitive, so "x.jpg" is added directly but "x.JPG" goes to
                    ' web_image_Check_Sub2, and .bmp is not in this list.
                    If web_image_check(s) Then

                        If s.EndsWith(".jpg") OrElse s.EndsWith(".jpeg") OrElse
                            s.EndsWith(".gif") OrElse
                            s.EndsWith(".tif") OrElse
                            s.EndsWith(".png") OrElse
                            (Webp_dll_x64_flg AndAlso s.EndsWith(".webp")) Then
                            File_Folder_Files_Ary.Add(s)
                        Else
                            web_image_Check_Sub2(s, Label5)
                        End If

                    ElseIf Path.GetExtension(s).ToLower = ".url" OrElse Path.GetExtension(s).ToLower = ".website" Then  'インターネットショートカットファイル

                        Get_InternetShortcut_URL(s, Label5)

                    ElseIf Not File.Exists(s) AndAlso Directory.Exists(s) Then
                        Folder_Files_Check(s, Label5)
                    Else

                        ' Lower-casing lets "A.PNG" match; .webp counts only when Webp_dll_x64_flg
                        ' is set, and other extensions are skipped silently.
                        Select Case Path.GetExtension(s).ToLower

                            Case ".jpg", ".jpeg", ".bmp", ".gif", ".png", ".tif"
                                File_Folder_Files_Ary.Add(s)
                            Case ".webp"
                                If Webp_dll_x64_flg Then
                                    File_Folder_Files_Ary.Add(s)
                                End If

                        End Select

                    End If

                    If Folder_search_Stop_Flg Then

                        Exit For

                    End If

                Next

                ' Nothing is committed if a stop was requested during collection. IndexOf skips
                ' paths already in the list, including repeats within this batch, so a file
                ' dropped twice is listed once.
                If File_Folder_Files_Ary.Count > 0 AndAlso Not Folder_search_Stop_Flg Then

                    For Each f In File_Folder_Files_Ary

                        If ListBox1.Items.IndexOf(f) < 0 Then
                            ListBox1.Items.Add(f)
                        End If
                        If Folder_search_Stop_Flg Then
                            Exit For
                        End If
                    Next

                End If

                ' A stop during the adding loop keeps the items added before it; the message is
                ' shown in either case.
                If Folder_search_Stop_Flg Then
                    MessageBox.Show("検索が中止されました。", "検索中止", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

                ' The shared list is discarded here; the next drop recreates it.
                If File_Folder_Files_Ary IsNot Nothing Then File_Folder_Files_Ary.Clear()
                File_Folder_Files_Ary = Nothing
            End If


            D_D_GetString = Nothing

            List_Label(True)

        Catch ex As Exception

        End Try

        ' Runs after the Try so the UI is restored even when an exception was swallowed;
        ' re-enabling the stop button readies it for the next scan.
        ListBox1.EndUpdate()
        Panel1.Visible = True
        ListBox1.Enabled = True
        MenuStrip1.Enabled = True
        Label5.Text = "※画像ファイル・フォルダ・URLを、この画面にＤ＆Ｄしても、処理開始できます。"
        btnFolder_search_Stop_Flg.Visible = False
        btnFolder_search_Stop_Flg.Enabled = True

    End Sub

    Private Sub Form1_DragEnter(sender As Object, e As DragEventArgs) Handles Me.DragEnter
        On Error GoTo L1
        ' File drops are refused while the form is disabled, as during a preview load or a save;
        ' text is accepted only if web_image_check approves it, and any error falls through to L1
        ' and refuses.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            If Not Me.Enabled Then
                GoTo L1
            End If
            e.Effect = DragDropEffects.Copy
            Exit Sub
        ElseIf e.Data.GetDataPresent(DataFormats.StringFormat) Then
            If web_image_check(e.Data.GetData(DataFormats.StringFormat)) Then
                e.Effect = DragDropEffects.Copy
                Exit Sub
            End If
        End If
L1:
        e.Effect = DragDropEffects.None

    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles Me.Load

        Try

            Me.Text = Application.ProductName & " リストアップ画面"
            Me.Icon = My.Resources._2012_08_24_tsu_122

        Catch ex As Exception

        End Try

        Font_Change_Sub(Me, Mono_Runtime_FontName)

        Label1.Text = "まとめ一覧対象リスト"
        Label4.Text = "●ここでのリストの並びは、本体の「出力画像ファイルの並べ替え」設定が、「なし」の場合のみ、引き継がれます"
        Label5.Text = "※画像ファイル・フォルダ・URLを、この画面にＤ＆Ｄしても、処理開始できます。"
        Label6.Text = ""

        ListBox1.Items.Clear()

        ' Entries are separated by item_stop_str, which is turned into "*" before splitting; for
        ' example "a.jpg" & item_stop_str & "b.png" & item_stop_str yields a.jpg, b.png and a
        ' final empty element.
        If File.Exists(txt_FileName2) Then
            Using FS As StreamReader = New StreamReader(txt_FileName2, System.Text.Encoding.UTF8)
                Dim data As String = FS.ReadToEnd()

                Dim sAry As String() = data.Replace(item_stop_str, "*").Split("*"c)

                For Each s As String In sAry
                    If File.Exists(s) OrElse web_image_check(s) Then
                        ListBox1.Items.Add(s)
                    End If
                Next
                FS.Close()
            End Using
        End If

        List_Label(True)

        Button2.BackColor = Color.Linen

        Dim iExStyle As Integer

        ' ORs two extended styles into the current ones so existing styles are kept; WS_EX_RIGHT
        ' right-aligns item text, keeping the ends of long paths in view.
        iExStyle = GetWindowLong(ListBox1.Handle, GWL_EXSTYLE)
        iExStyle = iExStyle Or WS_EX_RTLREADING Or WS_EX_RIGHT 'ここでスタイルを定義
        SetWindowLong(ListBox1.Handle, GWL_EXSTYLE, CType(iExStyle, IntPtr)) 'ここで指定

    End Sub

    ''' <summary>
    ''' Fisher–Yates shuffle: cnt walks down from the last index and each slot swaps with a random
    ''' index from 0 to cnt inclusive. For three items, slot 2 swaps with 0 to 2, then slot 1 with 0
    ''' to 1. Lists of zero or one item are left unchanged.
    ''' </summary>
    Public Sub RandomOrder(ByRef arrList As List(Of String))
        Dim cnt As Integer = arrList.Count
        Dim rnd As Random = New Random()

        While cnt > 1
            cnt -= 1
            Dim idx As Integer = rnd.Next(cnt + 1)
            Dim t As String = arrList(idx)
            arrList(idx) = arrList(cnt)
            arrList(cnt) = t
        End While
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        If ListBox1_SuspendLayout_Flg Then Return

        Try
            ' One-based position, so no selection (-1) shows 0.
            Label3.Text = (ListBox1.SelectedIndex + 1).ToString

            ' Only existing local files are previewed; a URL entry updates the counter and leaves
            ' the previous preview in place.
            If ListBox1.SelectedIndex >= 0 AndAlso
                File.Exists(ListBox1.SelectedItem.ToString) Then

                Label6.Text = ListBox1.SelectedItem.ToString
                ' While disabled, the form also refuses file drops in DragEnter; DoEvents lets the
                ' disabled state take effect before the possibly slow decode.
                Me.Enabled = False
                Application.DoEvents()

                Try

                    ' Disposes the old preview before loading the next so its file is not kept
                    ' open.
                    If PictureBox1.Image IsNot Nothing Then
                        PictureBox1.Image.Dispose()
                        PictureBox1.Image = Nothing
                    End If
                    If ListBox1.SelectedItem.ToString.ToLower.EndsWith(".webp") Then
                        PictureBox1.Image = Webp_Convert_Decode(ListBox1.SelectedItem.ToString, Nothing)
                    Else
                        PictureBox1.Image = System.Drawing.Image.FromFile(ListBox1.SelectedItem.ToString)
                    End If

                Catch ex As Exception
                    ' Any decode or load failure shows the bundled placeholder image instead.
                    PictureBox1.Image = My.Resources.読み込めなかったファイル標識
                End Try
                Me.Enabled = True
                Application.DoEvents()

            End If
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Adds every chosen file as is, with no duplicate check; .webp appears in the filter only when
    ''' Webp_dll_x64_flg is set.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Using f As New OpenFileDialog

            With f
                .Filter = "画像ファイル|*.jpg;*.jpeg;*.bmp;*.gif;*.png;*.tif" & If(Webp_dll_x64_flg, ";*.webp", "")
                .Multiselect = True
                If .ShowDialog() = DialogResult.OK Then
                    Try
                        ListBox1.Items.AddRange(.FileNames)

                    Catch ex As Exception

                    End Try
                End If

            End With
        End Using
        List_Label(True)

    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click

        If MessageBox.Show("現在のリストをクリアしますか？", "消去確認",
         MessageBoxButtons.YesNo, MessageBoxIcon.Question,
         MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly) = DialogResult.Yes Then
            ListBox1.Items.Clear()
            List_Label(True)
        End If
    End Sub

    ''' <summary>
    ''' Label2 shows the total and Label3 the one-based selection. With pic_Flg True the preview is
    ''' disposed and its path label cleared; moving an item passes False because the same item stays
    ''' selected.
    ''' </summary>
    Private Sub List_Label(pic_Flg As Boolean)

        Try

            Label2.Text = "/ " & ListBox1.Items.Count
            If ListBox1.SelectedIndex < 0 Then
                Label3.Text = "0"
            Else
                Label3.Text = (ListBox1.SelectedIndex + 1).ToString
            End If
            If pic_Flg Then
                If PictureBox1.Image IsNot Nothing Then
                    PictureBox1.Image.Dispose()
                    PictureBox1.Image = Nothing
                    Label6.Text = ""
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Cancel leaves conver_List_Items as Nothing, while the OK path leaves it filled with the
    ''' list.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click, キャンセルToolStripMenuItem.Click
        If conver_List_Items IsNot Nothing Then
            conver_List_Items.Clear()
        End If
        conver_List_Items = Nothing
        Me.Close()
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click, ListBox1.DoubleClick
        If MessageBox.Show("選択項目を削除しますか？", "消去確認",
         MessageBoxButtons.YesNo, MessageBoxIcon.Question,
         MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly) = DialogResult.Yes Then
            ' The selection is copied first because removing items changes SelectedItems. Remove
            ' works by value and takes the first matching entry.
            Dim list_Str As New List(Of String)
            list_Str.AddRange(ListBox1.SelectedItems.OfType(Of String).ToArray)

            If list_Str.Count > 0 Then
                ListBox1.SuspendLayout()
                ListBox1_SuspendLayout_Flg = True
                ' Flag and layout suspension bracket the removals so no preview is loaded for each
                ' intermediate selection.
                For i As Integer = list_Str.Count - 1 To 0 Step -1
                    ListBox1.Items.Remove(list_Str(i))
                Next

                ListBox1.ResumeLayout()
                ListBox1_SuspendLayout_Flg = False

                List_Label(True)
            End If
        End If
    End Sub

    Private Sub Button2_Click_1(sender As Object, e As EventArgs) Handles Button2.Click
        Using f As New FolderBrowserDialog

            With f
                .Description = "画像一覧を作成するフォルダを指定してください。"

                ' The dialog opens at Last_Input_Path only if it still exists; it is updated even
                ' when reading the folder fails.
                If Directory.Exists(Last_Input_Path) = True Then
                    .SelectedPath = Last_Input_Path
                End If

                .ShowNewFolderButton = False

                If .ShowDialog(Me) = DialogResult.OK Then 'Owner:=とすると、親フォームの中央に表示される
                    Dim path_str As String = .SelectedPath

                    Try

                        ' Only files directly in the folder are read, not subfolders, and they are
                        ' added without a duplicate check.
                        For Each s As String In IO.Directory.GetFiles(path_str)
                            Select Case Path.GetExtension(s).ToLower
                                Case ".jpg", ".jpeg", ".bmp", ".gif", ".png", ".tif"
                                    ListBox1.Items.Add(s)
                                Case ".webp"
                                    If Webp_dll_x64_flg Then
                                        ListBox1.Items.Add(s)

                                    End If

                            End Select

                        Next
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "フォルダ読み込みエラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End Try
                    Last_Input_Path = path_str
                End If

            End With
        End Using
        List_Label(True)

    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click, Button7.Click
        ' Button8 moves the selected item up and Button7 moves it down, by removing and
        ' reinserting it and then reselecting it. For example, up from index 3 gives index 2. The
        ' first item cannot move up and the last cannot move down.
        Dim kC As Integer = ListBox1.SelectedIndex

        If kC >= 0 Then

            If sender.Equals(Button8) Then
                If kC = 0 Then Return
                Dim s As String = ListBox1.SelectedItem.ToString
                ListBox1.Items.RemoveAt(kC)
                ListBox1.Items.Insert(kC - 1, s)
                ListBox1.SelectedIndex = kC - 1
            ElseIf sender.Equals(Button7) Then
                If kC = ListBox1.Items.Count - 1 Then Return
                Dim s As String = ListBox1.SelectedItem.ToString
                ListBox1.Items.RemoveAt(kC)
                ListBox1.Items.Insert(kC + 1, s)
                ListBox1.SelectedIndex = kC + 1
            End If

            List_Label(False)
        End If
    End Sub

    ''' <summary>
    ''' Three senders: Button3 asks before closing with an empty list, the OK menu item skips that
    ''' question, and Button9 (also used by the save menu) saves and keeps the form open.
    ''' </summary>
    Private Sub Button3_Click_1(sender As Object, e As EventArgs) Handles Button3.Click, ＯＫToolStripMenuItem.Click, Button9.Click

        If sender.Equals(Button3) AndAlso ListBox1.Items.Count <= 0 Then
            If MessageBox.Show("リストが空で、処理するファイルがありません。" & Environment.NewLine & "このままリストアップ画面を閉じますか？", "リスト確認",
                      MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                      MessageBoxDefaultButton.Button2, MessageBoxOptions.DefaultDesktopOnly) = DialogResult.No Then
                Return
            End If
        End If

        ' A snapshot of the list is taken before saving, so conver_List_Items is filled even if
        ' the save fails.
        If conver_List_Items IsNot Nothing Then
            conver_List_Items.Clear()
        End If
        conver_List_Items = Nothing
        conver_List_Items = New List(Of String)
        conver_List_Items.AddRange(ListBox1.Items.OfType(Of String).ToArray)

        Me.Enabled = False
        Me.Text = "リスト保存中..."

        Dim old_label_Text As String = Label1.Text
        Dim save_failed As Boolean = False
        Label1.Text = "■■■リスト出力中...■■■"

        Try

            ' Any old file is deleted first; with an empty list nothing is written, so the next
            ' Load starts empty. Delete errors are ignored because the writer overwrites anyway.
            If File.Exists(txt_FileName2) Then
                Try
                    File.Delete(txt_FileName2)
                Catch ex As Exception

                End Try
            End If

            If ListBox1.Items.Count > 0 Then

                Using sw2 As StreamWriter = New StreamWriter(txt_FileName2, False, System.Text.Encoding.UTF8)
                    ' 書き込む
                    For aa As Integer = 0 To ListBox1.Items.Count - 1
                        ' Each entry is followed by item_stop_str, the separator that Load splits
                        ' on.
                        sw2.Write(ListBox1.Items.Item(aa).ToString & item_stop_str)
                        sw2.Flush()
                    Next
                    ' 閉じる
                    sw2.Close()
                End Using
            End If
        Catch ex As Exception
            save_failed = True
            MessageBox.Show(ex.Message, "保存エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' Only the save-only path restores the title and label, since the other paths close the
        ' form.
        If sender.Equals(Button9) Then
            Me.Enabled = True
            Me.Text = Application.ProductName & " リストアップ画面"
            Label1.Text = old_label_Text

            If Not save_failed Then
                MessageBox.Show("リストの内容を保存しました。", "保存終了",
                           MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Else

            ' A nonzero Output_Sort_Flg means the main form's sort applies. Its caption is found
            ' by control name, so a value of 2 looks for optOutput_Sort_Flg2 in Form1.GroupBox3.
            If Output_Sort_Flg <> 0 AndAlso ListBox1.Items.Count > 0 Then
                Dim toolStripMenuItem3 As String = ""

                Try

                    For Each c As Control In Form1.GroupBox3.Controls

                        If c.Name = "optOutput_Sort_Flg" & Output_Sort_Flg.ToString Then
                            toolStripMenuItem3 = c.Text
                            Exit For
                        End If

                    Next
                Catch ex As Exception

                End Try

                If MessageBox.Show("◎並び替え機能に関しての、選択を願います。" & Environment.NewLine &
                                   If(toolStripMenuItem3 <> "", "現在は、メイン側の「" & toolStripMenuItem3 & "」設定が優先される設定です。", "現在は、メイン側の設定が優先さる設定です。") &
                                Environment.NewLine & Environment.NewLine &
                           "■「はい」にすると、メイン側の並び替え設定を「なし」に変更して、" & Environment.NewLine &
                           "　ここでのリストの並び順での、出力となります。" &
                           Environment.NewLine & Environment.NewLine &
                           "■「いいえ」にすると、" & Environment.NewLine &
                           "　メインの設定に従った並び順での出力となります。",
                           "設定の確認",
                            MessageBoxButtons.YesNo,
                            MessageBoxIcon.Question) = DialogResult.Yes Then

                    ' Yes switches the main form to no sorting, so output follows this list's
                    ' order; No leaves the setting as it is.
                    Output_Sort_Flg = 0

                    Form1.optOutput_Sort_Flg0.Checked = True

                End If

            End If

            Me.Enabled = True
            Me.Close()

        End If

    End Sub

    ''' <summary>
    ''' One handler serves three menu items. The prompt uses the sender's Name with
    ''' "ToolStripMenuItem" removed, and lists of fewer than two items are left unchanged.
    ''' </summary>
    Private Sub 昇順ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 昇順ToolStripMenuItem.Click, 降順ToolStripMenuItem.Click, 乱順ToolStripMenuItem.Click
        If ListBox1.Items.Count >= 2 Then

            If MessageBox.Show(CType(sender, ToolStripMenuItem).Name.Replace("ToolStripMenuItem", "") & Environment.NewLine & "に、並べ替えますか？", "並べ替え",
                      MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

                ListBox1.BeginUpdate()
                Me.Enabled = False

                Dim list_Str As New List(Of String)
                list_Str.AddRange(ListBox1.Items.OfType(Of String).ToArray)
                ListBox1.Items.Clear()

                Select Case True
                    Case sender.Equals(昇順ToolStripMenuItem), sender.Equals(降順ToolStripMenuItem)
                        ' Descending is the default string sort reversed, so both use the same
                        ' comparison.
                        list_Str.Sort()
                        If sender.Equals(降順ToolStripMenuItem) Then list_Str.Reverse()
                    Case sender.Equals(乱順ToolStripMenuItem)
                        RandomOrder(list_Str)
                End Select

                ListBox1.Items.AddRange(list_Str.ToArray)

                list_Str.Clear()
                list_Str = Nothing

                List_Label(True)
                ListBox1.EndUpdate()
                Me.Enabled = True
            End If
        End If
    End Sub

    Private Sub btnFolder_search_Stop_Flg_Click(sender As Object, e As EventArgs) Handles btnFolder_search_Stop_Flg.Click
        If MessageBox.Show("ファイルの検索を中止しますか？", "検索中止の確認",
          MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then
            Exit Sub
        End If

        ' The button is disabled so the request is made only once; the tick handler re-enables it
        ' when the scan ends.
        btnFolder_search_Stop_Flg.Enabled = False
        Folder_search_Stop_Flg = True

    End Sub

    Private Sub リスト内容の変更を保存ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles リスト内容の変更を保存ToolStripMenuItem.Click
        ' Passing Button9 as sender takes the save-only path without closing; e is not used there.
        Button3_Click_1(Button9, Nothing)
    End Sub

End Class
