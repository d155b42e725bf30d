' Maintains a list of image file paths that is loaded from and saved to the "List_Item" section of
' ini_FileName, with a preview of the selected picture. Entries arrive by file dialog, folder
' dialog or drag-and-drop. A drop is only recorded by its handler; a short one-shot timer then
' scans the paths, so the drop handler returns before the slow work starts. While the scan runs,
' Folder_search_Stop_Flg, set by the stop button, is checked between entries. OK copies the list
' into modINI関係.conver_List_Items and writes it back, while Cancel sets that shared list to
' Nothing.
Imports System.IO

Public Class frmListUpDlg
#Region "リストのソートに関する部分"

    ''' <summary>
    ''' The two user32 imports let Form1_Load OR extra extended-style bits into the list box's
    ''' existing window style instead of replacing it.
    ''' </summary>
    Private Declare Function GetWindowLong Lib "user32.dll" _
        Alias "GetWindowLongA" (ByVal hwnd As IntPtr, ByVal nIndex As Int32) As Int32

    Private Declare Function SetWindowLong Lib "user32.dll" _
        Alias "SetWindowLongA" (ByVal hwnd As IntPtr, ByVal nIndex As Int32, ByVal dwNewLong As Int32) As Int32


    ' 定数
    Const GWL_EXSTYLE As Integer = -20

    '右寄せボックスの定数定義
    Const WS_EX_RIGHT As Integer = &H1000
    Const WS_EX_RTLREADING As Integer = &H2000

#End Region

    ''' <summary>
    ''' Sentinel string with two jobs: it is the default GetIni falls back to when a key is missing,
    ''' and it is written after the last saved entry so the load loop knows where to stop.
    ''' </summary>
    Private Const item_stop_str As String = "***"
    ''' <summary>
    ''' Paths taken from the drop, held only until the timer tick consumes them and then reset to
    ''' Nothing.
    ''' </summary>
    Private D_D_GetString() As String
    ''' <summary>
    ''' Created anew on each drop and disposed on its first tick, so it fires once per drop.
    ''' </summary>
    Private D_D_Timer As Timer
    Private Sub Form1_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.DestroyHandle()
        Me.Dispose()
    End Sub
    Private Sub Form1_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The timer is stopped here so a tick pending from a drop cannot run against the controls
        ' disposed below.
        If D_D_Timer IsNot Nothing Then
            D_D_Timer.Enabled = False
            D_D_Timer.Dispose()
            D_D_Timer = Nothing
        End If
        If Me.PictureBox1.Image IsNot Nothing Then
            Me.PictureBox1.Image.Dispose()
            Me.PictureBox1.Image = Nothing
        End If
        If Me.PictureBox1 IsNot Nothing Then
            Me.PictureBox1.Dispose()
            Me.PictureBox1 = Nothing
        End If
        Me.ListBox1.Dispose()
        Me.ListBox1 = Nothing
        Me.Button1.Dispose()
        Me.Button1 = Nothing
    End Sub

    ''' <summary>
    ''' Runs inside the drag-drop callback, so it only resets the work list and stop flag, locks the
    ''' UI, shows the stop button and arms the timer. A 10 ms interval makes the scan start right
    ''' after this handler returns.
    ''' </summary>
    Private Sub Form1_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop
        Try
            If File_Folder_Files_Ary IsNot Nothing Then
                File_Folder_Files_Ary.Clear()
            End If
            File_Folder_Files_Ary = Nothing

            File_Folder_Files_Ary = New ArrayList
            Me.D_D_GetString = Nothing
            Folder_search_Stop_Flg = False
            Me.D_D_GetString = DirectCast(e.Data.GetData(DataFormats.FileDrop), String())

            Me.Panel1.Visible = False
            Me.ListBox1.Enabled = False
            Me.MenuStrip1.Enabled = False
            Me.btnFolder_search_Stop_Flg.Visible = True

            ' BeginUpdate is paired with the EndUpdate at the end of Do_D_D_Timer_Tick_Sub, which
            ' runs whatever happens in the scan.
            Me.ListBox1.BeginUpdate()
            D_D_Timer = New Timer()
            AddHandler D_D_Timer.Tick, New EventHandler(AddressOf Do_D_D_Timer_Tick_Sub)
            D_D_Timer.Interval = 10
            D_D_Timer.Enabled = True
        Catch ex As Exception

        End Try
    End Sub
    Private Sub Do_D_D_Timer_Tick_Sub()

        Try
            ' Disabling and disposing before any work means the tick body runs only once, even if
            ' the scan outlasts the interval.
            D_D_Timer.Enabled = False
            D_D_Timer.Dispose()
            D_D_Timer = Nothing

            ' If D_D_GetString is Nothing, this throws, and the catch below skips to the UI
            ' restore.
            If Me.D_D_GetString.Length > 0 Then
                Dim strF As String
                For Each strF In D_D_GetString
                    ' A path that is not a file but is a directory goes to Folder_Files_Check with
                    ' Label5 and skips the extension test. Any other path is tested by extension,
                    ' so one that is neither file nor directory can still be collected.
                    If File.Exists(strF) = False Then
                        If System.IO.Directory.Exists(strF) Then
                            Folder_Files_Check(strF, Me.Label5)
                            GoTo SKIP_STR_F
                        End If
                    End If
                    ' The extension is lower-cased, so "A.JPG" and "a.jpg" both match.
                    Select Case System.IO.Path.GetExtension(strF).ToLower
                        Case ".jpg", ".jpeg", ".bmp", ".gif", ".png"
                            File_Folder_Files_Ary.Add(strF)
                    End Select
SKIP_STR_F:
                    ' The stop flag is read after every dropped entry, so a stop takes effect
                    ' between entries, not inside one.
                    If Folder_search_Stop_Flg = True Then
                        Exit For
                    End If
                Next

                ' Collected paths are added only when the scan was not stopped. IndexOf skips
                ' paths already in the list, so dropping the same file twice adds it once.
                If (File_Folder_Files_Ary.Count > 0) AndAlso (Folder_search_Stop_Flg = False) Then
                    Dim strF2 As String
                    For Each strF2 In File_Folder_Files_Ary
                        If Me.ListBox1.Items.IndexOf(strF2) < 0 Then
                            Me.ListBox1.Items.Add(strF2)
                        End If
                        If Folder_search_Stop_Flg = True Then
                            MessageBox.Show("検索が中止されました。", "検索中止", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Exit For
                        End If
                    Next
                ElseIf Folder_search_Stop_Flg = True Then
                    MessageBox.Show("検索が中止されました。", "検索中止", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

                ' The shared work list is emptied and dropped so the next drop starts from a fresh
                ' ArrayList.
                If File_Folder_Files_Ary IsNot Nothing Then
                    File_Folder_Files_Ary.Clear()
                End If
                File_Folder_Files_Ary = Nothing
            End If

            Me.D_D_GetString = Nothing
            List_Label()
        Catch ex As Exception

        End Try

        ' These restore steps sit outside the Try, so the list, menu and panel are re-enabled even
        ' if the scan threw. The stop button is re-enabled for the next drop.
        Me.ListBox1.EndUpdate()

        Me.Panel1.Visible = True
        Me.ListBox1.Enabled = True
        Me.MenuStrip1.Enabled = True
        Me.Label5.Text = "■この窓へ、ファイル・フォルダの、D＆Dも、可能です"
        Me.btnFolder_search_Stop_Flg.Visible = False
        Me.btnFolder_search_Stop_Flg.Enabled = True
    End Sub
    Private Sub Form1_DragEnter(ByVal sender As Object, ByVal e As DragEventArgs) Handles Me.DragEnter
        ' Any error jumps to L1, so the drop is refused instead of raising.
        On Error GoTo L1

        'マウスドラッグでファイルが戻れたかをチェックする
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            ' While the form is disabled (preview loading, sorting or saving), the handler leaves
            ' without setting the effect.
            If Me.Enabled = False Then Exit Sub
            'OKならば、ドラッグされているデータをコピーとして扱う
            e.Effect = DragDropEffects.Copy
        Else
            'ファイル以外ならば、受け付けない
L1:
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' Loads the list keys "0", "1", "2" and so on until a key returns the sentinel or is empty.
    ''' Missing files are skipped, but the counter still advances. With 0=a, 1=(deleted file), 2=b,
    ''' 3=*** the list becomes a, b.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim intCount As Integer
        Dim LstStyle As Integer

        Try
            Me.Text = Application.ProductName & " リストアップ画面"
            Me.Icon = My.Resources._2012_08_24_津_12
        Catch ex As Exception

        End Try

        Me.Label1.Text = "まとめ一覧対象リスト"
        Me.Label4.Text = "●ここでのリストの並びは、本体の「出力画像ファイルの並べ替え」設定が、「なし」の場合のみ、引き継がれます"
        Me.Label6.Text = ""
        ListBox1.Items.Clear()
        Dim lstStr As String
        intCount = 0
        Do
            lstStr = GetIni("List_Item", intCount.ToString, item_stop_str, ini_FileName)
            If lstStr = item_stop_str Then
                Exit Do
            End If
            If lstStr = "" Then
                Exit Do
            End If
            If File.Exists(lstStr) Then
                Me.ListBox1.Items.Add(lstStr)
            End If
            intCount += 1
        Loop
        List_Label()

        Me.Button2.BackColor = Color.Linen

        ' The right-alignment and right-to-left reading bits are ORed into the current extended
        ' style, so the list box's other style bits are kept.
        LstStyle = GetWindowLong(Me.ListBox1.Handle, GWL_EXSTYLE)
        LstStyle = LstStyle Or WS_EX_RTLREADING Or WS_EX_RIGHT
        SetWindowLong(Me.ListBox1.Handle, GWL_EXSTYLE, LstStyle)
    End Sub

    ''' <summary>
    ''' Fisher–Yates shuffle done in place through late binding, so any object with Count and a
    ''' default indexer works. With 3 items: cnt becomes 2 and slot 2 swaps with a random slot 0–2;
    ''' then cnt becomes 1 and slot 1 swaps with slot 0 or 1; the loop ends at cnt 1.
    ''' </summary>
    Public Sub RandomOrder(ByRef arrList As Object)
        'コレクションの個数を取得
        Dim cnt As Integer = arrList.Count
        'Random関数を使って、並び替えを行う
        Dim rnd As New Random
        While cnt > 1
            cnt -= 1
            Dim rndIndex As Integer = rnd.Next(cnt + 1)
            Dim tmp As Object = arrList(rndIndex)
            arrList(rndIndex) = arrList(cnt)
            arrList(cnt) = tmp
        End While
    End Sub

    ''' <summary>
    ''' Set during bulk removal so that each removal does not trigger an image load in the handler
    ''' below.
    ''' </summary>
    Private ListBox1_SuspendLayout_Flg As Boolean = False
    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        If ListBox1_SuspendLayout_Flg = True Then Exit Sub
        Try
            ' Label3 shows a 1-based position, and 0 when nothing is selected (-1 + 1).
            Me.Label3.Text = CStr(ListBox1.SelectedIndex + 1)
            If ListBox1.SelectedIndex >= 0 Then
                If File.Exists(ListBox1.SelectedItem) Then
                    Me.Label6.Text = ListBox1.SelectedItem
                    ' The form is disabled while loading, so clicks and drops are ignored.
                    ' DoEvents lets that state repaint before the load.
                    Me.Enabled = False
                    Application.DoEvents()
                    ' The old image is detached before it is disposed, so the PictureBox never
                    ' holds a disposed image. Disposing also releases the file that Image.FromFile
                    ' keeps open.
                    Dim oldImg As Image = PictureBox1.Image
                    PictureBox1.Image = Nothing
                    If oldImg IsNot Nothing Then oldImg.Dispose()
                    Try
                        PictureBox1.Image = Image.FromFile(ListBox1.SelectedItem)
                    Catch ex As Exception
                        ' If the file cannot be decoded, a placeholder resource is shown instead
                        ' of leaving the box empty.
                        PictureBox1.Image = My.Resources.読み込めなかったファイル標識
                    End Try
                    Me.Enabled = True
                    Application.DoEvents()
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Handles Button1. Chosen files are appended without a duplicate check, unlike drag-and-drop.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Using ofd As New OpenFileDialog()
            'Filterプロパティに最初に表示される種類を先頭にして
            'ファイルの種類を「|」で区切って指定
            With ofd
                .Filter = "画像ファイル|*.jpg;*.jpeg;*.bmp;*.gif;*.png"
                .Multiselect = True
                If .ShowDialog() = DialogResult.OK Then
                    'OKボタンがクリックされたとき選択されているファイル名を取得
                    Try
                        Me.ListBox1.Items.AddRange(.FileNames)
                    Catch ex As Exception

                    End Try
                End If
            End With
        End Using
        List_Label()
    End Sub
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If MessageBox.Show("ダウンロード・リストをクリアしますか？", _
                           "消去確認", _
                           MessageBoxButtons.YesNo, _
                           MessageBoxIcon.Question, _
                           MessageBoxDefaultButton.Button1, _
                           MessageBoxOptions.DefaultDesktopOnly) = Windows.Forms.DialogResult.Yes Then
            Me.ListBox1.Items.Clear()
            List_Label()
        End If
    End Sub
    ''' <summary>
    ''' Refreshes the "/ total" and position labels. With pic_Flg left True it also discards the
    ''' preview image and its path, since the selection may no longer match it.
    ''' </summary>
    Private Sub List_Label(Optional ByVal pic_Flg As Boolean = True)
        Try
            Me.Label2.Text = "/ " & CStr(Me.ListBox1.Items.Count)
            If Me.ListBox1.SelectedIndex < 0 Then
                Me.Label3.Text = CStr(0)
            Else
                Me.Label3.Text = CStr(Me.ListBox1.SelectedIndex + 1)
            End If
            If pic_Flg Then
                If Me.PictureBox1.Image IsNot Nothing Then
                    Me.PictureBox1.Image.Dispose()
                    Me.PictureBox1.Image = Nothing
                    Me.Label6.Text = ""
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Cancel saves nothing and sets the shared conver_List_Items to Nothing.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click, キャンセルToolStripMenuItem.Click
        If conver_List_Items IsNot Nothing Then
            modINI関係.conver_List_Items.Clear()
        End If
        modINI関係.conver_List_Items = Nothing
        Me.Close()
    End Sub

    ''' <summary>
    ''' Also runs on double-click. SelectedItems is copied first, because removing items changes
    ''' that live collection while it is being walked.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click, ListBox1.DoubleClick
        If MessageBox.Show("選択項目を削除しますか？", _
                           "消去確認", _
                           MessageBoxButtons.YesNo, _
                           MessageBoxIcon.Question, _
                           MessageBoxDefaultButton.Button1, _
                           MessageBoxOptions.DefaultDesktopOnly) = Windows.Forms.DialogResult.Yes Then
            Dim aryS As New ArrayList
            Dim intCount As Integer
            aryS.AddRange(Me.ListBox1.SelectedItems)
            If aryS.Count <= 0 Then Exit Sub
            Me.ListBox1.SuspendLayout()
            ' The flag makes SelectedIndexChanged return at once while items are removed.
            ' List_Label then clears the preview.
            ListBox1_SuspendLayout_Flg = True
            For intCount = aryS.Count - 1 To 0 Step -1
                Me.ListBox1.Items.Remove(aryS(intCount))
            Next
            Me.ListBox1.ResumeLayout()
            ListBox1_SuspendLayout_Flg = False
            List_Label()
        End If
    End Sub
    ''' <summary>
    ''' Only the top level of the chosen folder is scanned, and files are added without a duplicate
    ''' check. If enumeration throws, the files added so far are kept. The chosen folder becomes
    ''' Last_Input_Path, which seeds the next dialog when it still exists.
    ''' </summary>
    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Using fbd As New FolderBrowserDialog
            fbd.Description = "画像一覧を作成するフォルダを指定してください。"
            If System.IO.Directory.Exists(Last_Input_Path) Then
                fbd.SelectedPath = Last_Input_Path
            End If
            fbd.ShowNewFolderButton = False

            If fbd.ShowDialog(Me) = DialogResult.OK Then
                Dim slctP As String = fbd.SelectedPath
                Dim strF As String
                Try
                    For Each strF In System.IO.Directory.GetFiles(slctP)
                        Select Case System.IO.Path.GetExtension(strF).ToLower
                            Case ".jpg", ".jpeg", ".bmp", ".gif", ".png"
                                Me.ListBox1.Items.Add(strF)
                        End Select
                    Next

                Catch ex As Exception

                End Try
                Last_Input_Path = slctP
            End If
        End Using
        List_Label()
    End Sub

    ''' <summary>
    ''' Button8 moves the selected item up and Button7 moves it down, stopping at either end. For
    ''' example, index 2 with Button8 is removed, inserted at 1 and reselected at 1.
    ''' List_Label(False) keeps the preview loaded by that reselection.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click, Button7.Click
        Dim intX As Integer
        Dim intY As Integer
        intX = ListBox1.SelectedIndex
        If intX < 0 Then Exit Sub
        If sender.Equals(Button8) Then
            If intX = 0 Then Exit Sub
            intY = intX
            With Me.ListBox1
                Dim StrF As String = .SelectedItem
                .Items.RemoveAt(intY)
                .Items.Insert(intY - 1, StrF)
                .SelectedIndex = intY - 1
            End With
        ElseIf sender.Equals(Button7) Then
            If intX = Me.ListBox1.Items.Count - 1 Then Exit Sub
            intY = intX
            With Me.ListBox1
                Dim StrF As String = .SelectedItem
                .Items.RemoveAt(intY)
                .Items.Insert(intY + 1, StrF)
                .SelectedIndex = intY + 1
            End With
        End If
        List_Label(False)
    End Sub

    ''' <summary>
    ''' The shared conver_List_Items is rebuilt from the current list before anything is written, so
    ''' it reflects the list even if the ini writes fail.
    ''' </summary>
    Private Sub Button3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click, ＯＫToolStripMenuItem.Click
        If conver_List_Items IsNot Nothing Then
            modINI関係.conver_List_Items.Clear()
        End If
        modINI関係.conver_List_Items = Nothing
        modINI関係.conver_List_Items = New ArrayList
        modINI関係.conver_List_Items.AddRange(Me.ListBox1.Items)

        Me.Enabled = False
        Me.Text = "リスト保存中..."
        Me.Label1.Text = "■■■リスト出力中...■■■"
        Dim y As Integer
        Try
            ' The section is cleared first. Entries then go to keys 0..Count-1, with the sentinel
            ' at key Count: 3 items give keys 0–2 as paths and 3 as "***", and an empty list gives
            ' 0 as "***". The load loop therefore stops there even if higher keys remain.
            WritePrivateProfileString("List_Item", Nothing, Nothing, ini_FileName)
            If Me.ListBox1.Items.Count > 0 Then
                For y = 0 To Me.ListBox1.Items.Count - 1 Step 1
                    PutIni("List_Item", y.ToString, Me.ListBox1.Items.Item(y).ToString, ini_FileName)
                    Application.DoEvents()
                Next
                PutIni("List_Item", CStr(Me.ListBox1.Items.Count), item_stop_str, ini_FileName)
            Else
                PutIni("List_Item", "0", item_stop_str, ini_FileName)
            End If
        Catch ex As Exception

        End Try
        ' When the main sort setting is not 0, the caption of the matching optOutput_Sort_Flg
        ' radio button in Form1.GroupBox3 is looked up for the prompt. Answering Yes sets the flag
        ' to 0 and checks optOutput_Sort_Flg0, so the list order is used as is.
        If Output_Sort_Flg <> 0 Then
            If Me.ListBox1.Items.Count > 0 Then
                Dim strSetBack As String = ""
                Try
                    Dim GroupBoxC As Control = Nothing
                    Dim CC As Control
                    For Each CC In Form1.GroupBox3.Controls
                        If CC.Name = "optOutput_Sort_Flg" & Output_Sort_Flg.ToString Then
                            strSetBack = CC.Text
                            Exit For
                        End If
                    Next
                Catch ex As Exception

                End Try
                If MessageBox.Show("◎並び替え機能に関しての、選択を願います。" & Environment.NewLine & _
                                   If(strSetBack <> "", "現在は、メイン側の「" & strSetBack & "」設定が優先される設定です。", "現在は、メイン側の設定が優先さる設定です。") & Environment.NewLine & _
                                   Environment.NewLine & _
                                   "■「はい」にすると、メイン側の並び替え設定を「なし」に変更して、" & Environment.NewLine & _
                                   "　ここでのリストの並び順での、出力となります。" & Environment.NewLine & _
                                   Environment.NewLine & _
                                   "■「いいえ」にすると、" & Environment.NewLine & _
                                   "　メインの設定に従った並び順での出力となります。", _
                                   "設定の確認", _
                                   MessageBoxButtons.YesNo, _
                                   MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    Output_Sort_Flg = 0
                    Form1.optOutput_Sort_Flg0.Checked = True
                End If
            End If
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' The prompt text is the clicked item's Name with "ToolStripMenuItem" removed. Descending
    ''' sorts ascending and then reverses. With fewer than 2 items there is nothing to reorder.
    ''' </summary>
    Private Sub 昇順ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 昇順ToolStripMenuItem.Click, 降順ToolStripMenuItem.Click, 乱順ToolStripMenuItem.Click
        If Me.ListBox1.Items.Count < 2 Then Exit Sub
        If MessageBox.Show(sender.name.replace("ToolStripMenuItem", "") & Environment.NewLine & "に、並べ替えますか？", _
                           "並べ替え", _
                           MessageBoxButtons.YesNo, _
                           MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        Me.ListBox1.BeginUpdate()
        Me.Enabled = False
        Dim sdList As New ArrayList
        sdList.AddRange(Me.ListBox1.Items)
        ' The items are copied out and the list cleared before reordering, then added back in one
        ' AddRange inside BeginUpdate/EndUpdate.
        Me.ListBox1.Items.Clear()
        Select Case True
            Case sender.Equals(昇順ToolStripMenuItem), _
                 sender.Equals(降順ToolStripMenuItem)
                sdList.Sort()
                If sender.Equals(降順ToolStripMenuItem) Then
                    sdList.Reverse()
                End If
            Case sender.Equals(乱順ToolStripMenuItem)
                RandomOrder(sdList)
        End Select
        Me.ListBox1.Items.AddRange(sdList.ToArray)
        sdList.Clear()
        sdList = Nothing
        List_Label()
        Me.ListBox1.EndUpdate()
        Me.Enabled = True
    End Sub
    ''' <summary>
    ''' The button disables itself once confirmed, so the stop is asked only once per scan.
    ''' Do_D_D_Timer_Tick_Sub re-enables it when the scan finishes.
    ''' </summary>
    Private Sub btnFolder_search_Stop_Flg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFolder_search_Stop_Flg.Click
        If MessageBox.Show("ファイルの検索を中止しますか？", "検索中止の確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            btnFolder_search_Stop_Flg.Enabled = False
            Folder_search_Stop_Flg = True
        End If
    End Sub
End Class
