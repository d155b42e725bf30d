' Starts an image-list job and holds the state it shares with the rest of the program.
' File_List_Check_and_Start checks the output settings, turns the input (a zip, a single folder,
' URLs or files) into a filtered, sorted list of image paths, and then passes that list either to
' Output_Image_Making or to Convert_Image_FilePath_List. Before it resolves the input, it calls
' SaveFileC_TrueName_Set. That method expands the $ placeholders of the output name, using FileAry
' (filled by the recursive FileAry_Set) and the common folder found by BaseDirName_Get.
' Folder_Files_Check recursively collects image files into File_Folder_Files_Ary, polling
' Folder_search_Stop_Flg and pumping messages so the stop button can end it, while
' Folder_Files_Check_control switches the form's controls before and after such a search.
Imports System.IO
Imports System.Text
Imports Create_image_of_image_list.modINI
Imports System.Runtime.InteropServices.RuntimeEnvironment

Module modMovement
    Public Const item_stop_str As String = "***"
    ''' <summary>
    ''' True when the lower-cased runtime directory contains \mono\ after its first character; it is
    ''' computed once, when the module is first used.
    ''' </summary>
    Public Mono_Runtime_Flg As Boolean = GetRuntimeDirectory().ToLower().IndexOf("\mono\") > 0
    Public Mono_Runtime_FontName As String = "" 'Mac ご使用の際は、"Osaka－等幅"  

    ''' <summary>
    ''' Index and flag values for the user32 GetWindowLong/SetWindowLong declarations below, which
    ''' read and write a window's extended style.
    ''' </summary>
    Public Const GWL_EXSTYLE = (-20)  'From user32.dll
    Public Const WS_EX_RIGHT = &H1000  'Windows XP + Visual Basic 2005 Form

    Declare Function SetWindowLong Lib "user32.dll" Alias "SetWindowLong" (ByVal hWnd As System.IntPtr, ByVal nIndex As Integer, ByVal dwNewLong As System.IntPtr) As Integer
    Declare Function GetWindowLong Lib "user32.dll" Alias "GetWindowLong" (ByVal hWnd As System.IntPtr, ByVal nIndex As Integer) As Integer
    Public Const WS_EX_RTLREADING = &H2000

    ' The path is marshalled in only: VB's copy back of a Declare's String is cut short by Mono
    ' for a path that is not ASCII.
    Public Declare Auto Function GetShortPathName Lib "kernel32.dll" (<System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPTStr)> ByVal lpszLongPath As String, ByVal lpszShortPath As System.Text.StringBuilder, ByVal cchBuffer As Integer) As Integer

    ''' <summary>
    ''' Restored to Label13 by Folder_Files_Check_control(False) when a folder search ends.
    ''' </summary>
    Public Const Label13_default_text As String = "※画像ファイル・フォルダ・URLを、この画面にＤ＆Ｄしても、処理開始できます。"

    ''' <summary>
    ''' When False, the messages below are built in Japanese; otherwise their text comes from
    ''' Message_English_Change with a message number.
    ''' </summary>
    Public English_lang_Flg As Boolean = True

    ''' <summary>
    ''' Target list of Folder_Files_Check and web_image_Check_Sub2; it must be created before either
    ''' is called, since both only add to it.
    ''' </summary>
    Public File_Folder_Files_Ary As List(Of String)
    Public Folder_search_Stop_Flg As Boolean
    ''' <summary>
    ''' Output name after placeholder expansion. It is also used to skip files that look like
    ''' earlier output, and it falls back to "list_img" when expansion leaves nothing.
    ''' </summary>
    Public SaveFileC_TrueName As String = "list_img"
    Public frmWizard1_Changed_Flg As Boolean = False

    ''' <summary>
    ''' Scratch list rebuilt for each $f expansion and read by BaseDirName_Get to find the inputs'
    ''' common folder.
    ''' </summary>
    Private FileAry As List(Of String) = Nothing

    ''' <summary>
    ''' Returns True once a job has been started or the PDF path list has been filled, and False on
    ''' an empty input, a failed check, no usable images or any exception. Form1 is disabled during
    ''' the run and re-enabled at both exit labels.
    ''' </summary>
    Public Function File_List_Check_and_Start(AddFileName As String(), Foler_Select_Flg As Boolean, bf_PDF_Direct_Convert_Flg As Boolean, frm As Form) As Boolean
        Try
            ' An empty array goes straight to the error label and returns False with no message.
            If AddFileName.Length > 0 Then

                ' A missing output folder is either reset to the desktop or, if the user declines,
                ' ends the call.
                If Directory.Exists(Output_Path) = False Then
                    If MessageBox.Show(If(English_lang_Flg = False, "出力先に指定されているフォルダ" & vbCrLf_str & Output_Path & vbCrLf_str & "が、存在しません。" & vbCrLf_str &
                                "出力先を、デスクトップに、初期化しますか？", Output_Path & vbCrLf_str & Message_English_Change(135)), "出力フォルダ設定エラー", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.Yes Then
                        Output_Path = desktop_path
                    Else
                        GoTo File_List_Check_and_Start_err
                    End If
                End If

                ' The thumbnail must fit inside the output image in both dimensions; equal sizes
                ' pass.
                If thumbnail_width > Output_width OrElse thumbnail_height > Output_height Then
                    MessageBox.Show(If(English_lang_Flg = False, "サムネ画像の設定サイズが、" & vbCrLf_str &
                                    "出力画像の設定サイズを上回っている可能性があります。" & vbCrLf_str & vbCrLf_str &
                                    "出力設定を、もう一度確認してください。", Message_English_Change(136)), "設定エラーです。", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    GoTo File_List_Check_and_Start_err
                End If

                ' The border is drawn on both sides, so twice its width must stay below the
                ' thumbnail. A border of 50 on a 100x120 thumbnail fails, because 100 >= 100,
                ' while 49 passes.
                If thumbnail_border * 2 >= thumbnail_width OrElse thumbnail_border * 2 >= thumbnail_height Then
                    MessageBox.Show(If(English_lang_Flg = False, "枠線の設定サイズが、" & vbCrLf_str &
                                    "サムネ画像の設定サイズを上回っている可能性があります。" & vbCrLf_str & vbCrLf_str &
                                    "サムネイル設定を、もう一度確認してください。", Message_English_Change(137)), "設定エラーです。", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    GoTo File_List_Check_and_Start_err
                End If


                ' Blocks further input while the list is built and output runs; every path below
                ' reaches a label that turns it back on.
                Form1.Enabled = False

                SaveFileC_TrueName_Set(AddFileName)

                ' The zip and single-folder shortcuts apply only outside PDF conversion, and only
                ' to a single item or to input that did not come from folder selection; just the
                ' first element is inspected.
                If bf_PDF_Direct_Convert_Flg = False AndAlso (Foler_Select_Flg = False OrElse AddFileName.Length = 1) Then
                    Dim Path_orijinal As String = AddFileName(0)

                    If Path.GetExtension(Path_orijinal).ToLower = ".zip" Then
                        ' On the zip route, Output_Image_Making gets the marker "zipfile" instead
                        ' of paths. Afterwards copy_fileObject is emptied and replaced with a new
                        ' empty list, so the next zip starts clean.
                        If ExtractZip_Image(Path_orijinal) Then
                            zip_file_FillPath = Path_orijinal
                            Output_Image_Making(New String() {"zipfile"}, 0, frm)
                            If copy_fileObject IsNot Nothing Then
                                If copy_fileObject.Count >= 1 Then
                                    For i = 0 To copy_fileObject.Count - 1
                                        copy_fileObject(i) = Nothing
                                    Next
                                End If
                                copy_fileObject.Clear()
                            End If
                            copy_fileObject = New List(Of System.IO.Compression.ZipArchiveEntry)

                            GoTo File_List_Check_and_Start_OK
                        Else
                            GoTo File_List_Check_and_Start_err
                        End If
                    ElseIf Directory.Exists(Path_orijinal) AndAlso AddFileName.Length = 1 Then 'フォルダ判定
                        ' A folder expands only to its top-level files, with no recursion. An
                        ' empty folder returns False.
                        AddFileName = Directory.GetFiles(Path_orijinal)
                        If AddFileName.Length <= 0 Then
                            GoTo File_List_Check_and_Start_err
                        End If
                    End If
                End If
                Dim Return_Str As String() = Nothing

                ' A throwaway ListBox serves as the container for filtering and sorting, and the
                ' Using disposes it.
                Using ListBox1 As New ListBox
                    ListBox1.Items.Clear()

                    For Each Fname As String In AddFileName
                        Dim Ex_File As String = ""

                        ' A URL ending in a listed image extension (matched case-sensitively,
                        ' without .bmp) is kept as it is. Any other URL is searched by
                        ' web_image_Check_Sub2, whose results are read back from a freshly created
                        ' File_Folder_Files_Ary.
                        If web_image_check(Fname) Then
                            If Fname.EndsWith(".jpg") OrElse Fname.EndsWith(".jpeg") OrElse Fname.EndsWith(".gif") OrElse
                            Fname.EndsWith(".tif") OrElse Fname.EndsWith(".png") OrElse Fname.EndsWith(".webp") Then
                                ListBox1.Items.Add(Fname)
                            Else
                                If File_Folder_Files_Ary IsNot Nothing Then
                                    File_Folder_Files_Ary.Clear()
                                End If
                                File_Folder_Files_Ary = Nothing
                                File_Folder_Files_Ary = New List(Of String)
                                web_image_Check_Sub2(Fname, Form1.Label13)
                                ListBox1.Items.AddRange(File_Folder_Files_Ary.ToArray)
                            End If
                        Else
                            If File.Exists(Fname) Then
                                ' Skips earlier output, matched case-insensitively. With
                                ' Output_Path C:\out and the name list_img,
                                ' C:\out\list_img_001.png contains C:\out\list_img and its file
                                ' name contains list_img, so it is dropped.
                                If Fname.ToLower.IndexOf(Path.Combine(Output_Path, SaveFileC_TrueName).ToLower) >= 0 AndAlso Path.GetFileName(Fname).ToLower.IndexOf(SaveFileC_TrueName.ToLower) >= 0 Then
                                    Continue For
                                End If

                                Ex_File = Path.GetExtension(Fname).ToLower
                                ' Local files are matched on their lower-cased extension; other
                                ' files are dropped silently.
                                Select Case Ex_File
                                    Case ".jpg", ".bmp", ".gif", ".jpeg", ".tif", ".png", ".webp"
                                        ListBox1.Items.Add(Fname)
                                End Select

                            End If
                        End If
                    Next

                    If ListBox1.Items.Count > 0 Then
                        ' Sort modes are 1 ascending by path, 2 descending, 3 by path length and
                        ' then alphabetically, and 4/5/6 by creation, write or access time. Any
                        ' other value keeps the collected order. ArrayList.Adapter sorts the
                        ' ListBox items in place.
                        Select Case Output_Sort_Flg
                            Case 1, 2
                                ArrayList.Adapter(ListBox1.Items).Sort()
                                If Output_Sort_Flg = 2 Then
                                    ArrayList.Adapter(ListBox1.Items).Reverse()
                                End If
                            Case 3
                                ' Path lengths act as sort keys, and Array.Sort reorders sortStr
                                ' to match them.
                                Dim sortByte(ListBox1.Items.Count - 1) As Integer
                                Dim sortStr(ListBox1.Items.Count - 1) As String

                                For I As Integer = 0 To sortByte.Length - 1
                                    sortByte(I) = CStr(ListBox1.Items(I)).Length
                                    sortStr(I) = ListBox1.Items(I).ToString
                                Next

                                Array.Sort(sortByte, sortStr)

                                ListBox1.Items.Clear()
                                ListBox1.BeginUpdate()

                                ' Sorting by length leaves names of equal length in no fixed
                                ' order, so each run of equal lengths is gathered in ListBox2 and
                                ' sorted on its own. For b.png, aa.png and a.png the lengths 5,6,5
                                ' sort to 5,5,6, giving a.png, b.png, aa.png.
                                Dim stack_Num As Integer = sortStr(0).Length
                                Dim ListBox2 As New ListBox

                                For Each Sel_Str As String In sortStr
                                    ' A change of length flushes the sorted previous group into
                                    ' ListBox1 and starts a new group.
                                    If Sel_Str.Length <> stack_Num Then
                                        ArrayList.Adapter(ListBox2.Items).Sort()
                                        ListBox1.Items.AddRange(ListBox2.Items)
                                        ListBox2.Items.Clear()
                                        stack_Num = Sel_Str.Length
                                    End If
                                    ListBox2.Items.Add(Sel_Str)
                                Next
                                ' The last group never meets a length change, so it is flushed
                                ' here.
                                ArrayList.Adapter(ListBox2.Items).Sort()
                                ListBox1.Items.AddRange(ListBox2.Items)
                                ListBox2.Dispose()

                                ListBox1.EndUpdate()
                            Case 4, 5, 6
                                Dim sortByte(ListBox1.Items.Count - 1) As Date
                                Dim sortStr(ListBox1.Items.Count - 1) As String

                                For I As Integer = 0 To sortByte.Length - 1
                                    ' URLs have no file dates, so one URL anywhere aborts the date
                                    ' sort and keeps the collected order.
                                    If web_image_check(ListBox1.Items(I).ToString) Then
                                        GoTo Check_end
                                    End If

                                    If Output_Sort_Flg = 4 Then
                                        sortByte(I) = File.GetCreationTime(ListBox1.Items(I).ToString)
                                    ElseIf Output_Sort_Flg = 5 Then
                                        sortByte(I) = File.GetLastWriteTime(ListBox1.Items(I).ToString)
                                    Else
                                        sortByte(I) = File.GetLastAccessTime(ListBox1.Items(I).ToString)
                                    End If

                                    sortStr(I) = ListBox1.Items(I).ToString
                                Next

                                ' Oldest first; paths with equal dates may come in any order.
                                Array.Sort(sortByte, sortStr)

                                ListBox1.Items.Clear()
                                ListBox1.Items.AddRange(sortStr)
                        End Select
Check_end:
                        Return_Str = ListBox1.Items.OfType(Of String).ToArray
                    Else
                        GoTo File_List_Check_and_Start_err
                    End If
                End Using

                ' For direct PDF conversion the list replaces Convert_Image_FilePath_List and no
                ' output image is made.
                If bf_PDF_Direct_Convert_Flg Then
                    Convert_Image_FilePath_List.Clear()
                    Convert_Image_FilePath_List = New List(Of String)
                    Convert_Image_FilePath_List.AddRange(Return_Str)
                    If Convert_Image_FilePath_List.Count > 0 Then
                        GoTo File_List_Check_and_Start_OK
                    End If
                    GoTo File_List_Check_and_Start_err
                End If

                ' Cleared so that Output_Image_Making treats Return_Str as plain paths rather than
                ' zip entries.
                zip_file_flg = False
                Output_Image_Making(Return_Str, 0, frm)

File_List_Check_and_Start_OK:
                Form1.Enabled = True
                Return True
            End If
        Catch ex As Exception

        End Try
' Reached by failed checks, an empty result and any exception swallowed above.
File_List_Check_and_Start_err:
        Form1.Enabled = True
        Return False
    End Function

    ''' <summary>
    ''' Sets new_Color and returns True only when the dialog closes with OK; otherwise new_Color is
    ''' left unchanged and the result is False.
    ''' </summary>
    Public Function Color_Select_Dialog(Selected_Color As Color, ByRef new_Color As Color) As Boolean
        Try
            Using Color1 As New ColorDialog
                Color1.Color = Selected_Color
                Color1.FullOpen = True
                Color1.AnyColor = True
                If Color1.ShowDialog = Windows.Forms.DialogResult.OK Then
                    new_Color = Color1.Color
                    Return True
                End If
            End Using
        Catch ex As Exception

        End Try
        Return False
    End Function

    Public Sub Help_File_txt_Open(Help_FilePath As String)
        ' The help file is looked up next to the executing assembly, joined with a backslash.
        Dim fName As String = Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location()) & "\" & Help_FilePath

        If File.Exists(fName) Then

            Try
                ' UseShellExecute opens the file with its associated program; launch errors are
                ' ignored.
                Dim psi As New System.Diagnostics.ProcessStartInfo(fName)
                psi.UseShellExecute = True
                Dim p As Process = System.Diagnostics.Process.Start(psi)
            Catch ex As Exception

            End Try
        Else
            MessageBox.Show(If(English_lang_Flg = False, "残念ながら、" & Help_FilePath & "ファイルが、見つかりません。", Help_FilePath & Environment.NewLine & Message_English_Change(1)) _
                            , Help_FilePath & "の喪失", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If


    End Sub

    ''' <summary>
    ''' Depth-first search that adds image files to File_Folder_Files_Ary and shows progress in lbl.
    ''' It returns early when the stop flag is set, for the excluded system locations, and for
    ''' hidden or system folders, which skips everything below them.
    ''' </summary>
    Public Sub Folder_Files_Check(FolderName As String, ByRef lbl As Label)
        If FolderName <> "" AndAlso Directory.Exists(FolderName) = True Then
            If Folder_search_Stop_Flg Then
                Exit Sub
            End If

            ' Skips anything under the parent of the system folder (where there is one) or the
            ' application data folder (AppData on Windows, ~/.local here). The match is a
            ' case-sensitive substring test.
            If System.Environment.GetFolderPath(Environment.SpecialFolder.System) <> "" AndAlso FolderName.IndexOf(Directory.GetParent(System.Environment.GetFolderPath(Environment.SpecialFolder.System)).ToString) >= 0 Then Exit Sub
            If FolderName.IndexOf(Directory.GetParent(System.Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)).ToString) >= 0 Then Exit Sub

            ' A case-sensitive substring test, so any path containing these names is skipped.
            If FolderName.IndexOf("System Volume Information") >= 0 Then Exit Sub
            If FolderName.IndexOf("$RECYCLE.BIN") >= 0 Then Exit Sub


            Dim Dir_Di As New DirectoryInfo(FolderName)
            ' A folder carrying either the System or the Hidden attribute is skipped together with
            ' its whole subtree.
            If (Dir_Di.Attributes And FileAttributes.System) = FileAttributes.System OrElse (Dir_Di.Attributes And FileAttributes.Hidden) = FileAttributes.Hidden Then
                Dir_Di = Nothing
                Exit Sub
            End If
            Dir_Di = Nothing

            Dim result As Integer
            Dim sb As New StringBuilder(1023)
            ' The label shows the short form of the path, read into a buffer of 1023 characters;
            ' when the call returns 0 the label is left as it is.
            result = GetShortPathName(FolderName, sb, sb.Capacity)
            If result <> 0 Then
                Try
                    lbl.Text = sb.ToString & " を検索中 ..."
                Catch ex As Exception
                End Try
            End If
            ' Lets the stop button's click run during the search, so Folder_search_Stop_Flg can be
            ' set between folders.
            System.Windows.Forms.Application.DoEvents()
            ' A folder that may not be listed is skipped, and the search goes on.
            Try
                ' The files of this folder are added before its subfolders are visited, with the
                ' extension compared in lower case.
                For Each fName As String In Directory.GetFiles(FolderName)
                    Select Case Path.GetExtension(fName).ToLower
                        Case ".jpg", ".png", ".gif", ".bmp", ".jpeg", ".webp", ".tif"
                            File_Folder_Files_Ary.Add(fName)
                    End Select
                    If Folder_search_Stop_Flg Then
                        Exit For
                    End If
                Next

                ' Each subfolder is searched recursively, and the stop flag is checked again after
                ' each one returns.
                For Each fName As String In Directory.GetDirectories(FolderName)
                    Folder_Files_Check(fName, lbl)
                    If Folder_search_Stop_Flg Then
                        Exit For
                    End If
                Next
            Catch ex As UnauthorizedAccessException
            End Try
        End If
    End Sub

    ''' <summary>
    ''' True at the start of a search shows the stop button and disables the tabs, the menu and four
    ''' buttons. False restores them, resets Label13 and re-enables the stop button, so calls come
    ''' in pairs.
    ''' </summary>
    Public Sub Folder_Files_Check_control(Start_Enabled As Boolean)
        With Form1
            .btnFolder_search_Stop_Flg.Visible = Start_Enabled

            If Start_Enabled = False Then
                .Label13.Text = Label13_default_text
                .btnFolder_search_Stop_Flg.Enabled = True
            End If
            .TabControl1.Enabled = Not Start_Enabled
            .MenuStrip1.Enabled = Not Start_Enabled

            .Button1.Enabled = Not Start_Enabled
            .Button4.Enabled = Not Start_Enabled
            .Button8.Enabled = Not Start_Enabled
            .Button6.Enabled = Not Start_Enabled
        End With
    End Sub

    ''' <summary>
    ''' Expands the SaveFileCName template. $f is the inputs' common folder or the zip name, $F the
    ''' last folder of Output_Path, and $g the first input's name with some characters stripped.
    ''' $d/$D give the long or short date, $t/$T the time, and $r a random stem. The result is cut
    ''' to 130 characters, leftover $ are removed, and an empty name becomes list_img.
    ''' </summary>
    Public Sub SaveFileC_TrueName_Set(Yoyaku_Dir_FilePath_List() As String)
        SaveFileC_TrueName = SaveFileCName

        Try
            If SaveFileC_TrueName.IndexOf("$f") >= 0 Then
                Dim new_str As String
                Try
                    ' Every input is gathered recursively into FileAry. If this throws, the method
                    ' exits at once, so SaveFileC_TrueName keeps the template unexpanded, $
                    ' markers included.
                    If FileAry IsNot Nothing Then
                        FileAry.Clear()
                    End If
                    FileAry = Nothing

                    FileAry = New List(Of String)

                    For Each Yoyaku_Dir_FilePath As String In Yoyaku_Dir_FilePath_List
                        FileAry_Set(Yoyaku_Dir_FilePath)
                    Next
                Catch ex As Exception
                    Exit Sub
                End Try

                ' Starts from the first input's parent folder, which BaseDirName_Get then moves up
                ' to a folder shared by all gathered paths.
                new_str = BaseDirName_Get(Path.GetDirectoryName(Yoyaku_Dir_FilePath_List(0)))


                ' A lone zip names the result after itself, so C:\a\b.zip gives b. A drive root
                ' C:\ gives C, and C:\photos\trip gives trip.
                If FileAry.Count = 1 AndAlso Path.GetExtension(FileAry.Item(0)).ToLower = ".zip" Then
                    new_str = Path.GetFileNameWithoutExtension(FileAry.Item(0))
                ElseIf new_str.EndsWith(":\") Then
                    new_str = new_str.Substring(0, 1)
                ElseIf new_str.LastIndexOf(Path.DirectorySeparatorChar) >= 0 Then
                    new_str = new_str.Substring(new_str.LastIndexOf(Path.DirectorySeparatorChar) + 1)
                End If

                If new_str.IndexOf("\") >= 0 Then
                    new_str = new_str.Replace("\", "")
                End If

                If new_str.IndexOf(":") >= 0 Then
                    new_str = new_str.Replace(":", "")
                End If

                ' The folder part is capped at 100 characters; an empty value becomes a full-width
                ' Ｃ.
                If new_str.Length > 100 Then
                    new_str = new_str.Substring(0, 100)
                End If

                If new_str = "" Then
                    new_str = "Ｃ"
                End If

                SaveFileC_TrueName = SaveFileC_TrueName.Replace("$f", new_str)
            End If

            If SaveFileC_TrueName.IndexOf("$F") >= 0 Then
                Dim new_str As String

                ' $F applies the same trimming to the last segment of Output_Path, so C:\out\lists
                ' gives lists.
                new_str = Output_Path

                If new_str.EndsWith(":\") Then
                    new_str = new_str.Substring(0, 1)
                ElseIf new_str.LastIndexOf(Path.DirectorySeparatorChar) >= 0 Then
                    new_str = new_str.Substring(new_str.LastIndexOf(Path.DirectorySeparatorChar) + 1)
                End If

                If new_str.IndexOf("\") >= 0 Then
                    new_str = new_str.Replace("\", "")
                End If

                If new_str.IndexOf(":") >= 0 Then
                    new_str = new_str.Replace(":", "")
                End If

                If new_str.Length > 100 Then
                    new_str = new_str.Substring(0, 100)
                End If

                If new_str = "" Then
                    new_str = "Ｃ"
                End If

                SaveFileC_TrueName = SaveFileC_TrueName.Replace("$F", new_str)
            End If

            If SaveFileC_TrueName.IndexOf("$g") >= 0 Then
                Dim new_str As String
                new_str = Path.GetFileNameWithoutExtension(Yoyaku_Dir_FilePath_List(0))

                ' The characters are joined by the letter a and split on it, giving one entry per
                ' character, and each entry is removed from the name; the letter a itself is never
                ' removed.
                For Each fc As String In ("\a/a,a;a:a*a?a" & Convert.ToChar(34) & "a<a>a" & Convert.ToChar(124) & "a%a#a!a&a" & Convert.ToChar(39) & "a@a" & Convert.ToChar(13) & "a" & Convert.ToChar(10) & "a" & Convert.ToChar(0) & "a：a" & Convert.ToChar(255) & "a~a" & Convert.ToChar(254) & "a'a" & Convert.ToChar(63)).Split({CChar("a")}, StringSplitOptions.None)
                    If new_str.IndexOf(fc) >= 0 Then
                        new_str = new_str.Replace(fc, "")
                    End If
                Next

                If new_str.Length > 100 Then
                    new_str = new_str.Substring(0, 100)
                End If

                SaveFileC_TrueName = SaveFileC_TrueName.Replace("$g", new_str)

            End If

            If SaveFileC_TrueName.IndexOf("$d") >= 0 Then
                ' The long date follows the current culture, and / and : become _ so that the
                ' result can be used in a file name.
                Dim new_str As String = DateTime.Now.ToLongDateString
                If new_str.IndexOf("/") >= 0 Then
                    new_str = new_str.Replace("/", "_")
                End If

                If new_str.IndexOf(":") >= 0 Then
                    new_str = new_str.Replace(":", "_")
                End If

                SaveFileC_TrueName = SaveFileC_TrueName.Replace("$d", new_str)
            End If

            If SaveFileC_TrueName.IndexOf("$D") >= 0 Then
                ' The short date also follows the current culture, with / and : replaced by -.
                Dim new_str As String = DateTime.Now.ToShortDateString
                If new_str.IndexOf("/") >= 0 Then
                    new_str = new_str.Replace("/", "-")
                End If

                If new_str.IndexOf(":") >= 0 Then
                    new_str = new_str.Replace(":", "-")
                End If

                SaveFileC_TrueName = SaveFileC_TrueName.Replace("$D", new_str)
            End If

            If SaveFileC_TrueName.IndexOf("$t") >= 0 Then
                ' HH is the 24-hour clock, so 09:05:03 gives 09時05分09秒 with the seconds filled in
                ' the same way, here 09時05分03秒.
                Dim new_str As String = DateTime.Now.ToString("HH時mm分ss秒")
                If new_str.IndexOf("/") >= 0 Then
                    new_str = new_str.Replace("/", "_")
                End If

                If new_str.IndexOf(":") >= 0 Then
                    new_str = new_str.Replace(":", "_")
                End If

                SaveFileC_TrueName = SaveFileC_TrueName.Replace("$t", new_str)
            End If

            If SaveFileC_TrueName.IndexOf("$T") >= 0 Then
                ' 09:05:03 gives 09-05-03; the format has no / or :, so the replacements below
                ' find nothing.
                Dim new_str As String = DateTime.Now.ToString("HH-mm-ss")
                If new_str.IndexOf("/") >= 0 Then
                    new_str = new_str.Replace("/", "-")
                End If

                If new_str.IndexOf(":") >= 0 Then
                    new_str = new_str.Replace(":", "-")
                End If

                SaveFileC_TrueName = SaveFileC_TrueName.Replace("$T", new_str)
            End If

            If SaveFileC_TrueName.IndexOf("$r") >= 0 Then
                ' GetTempFileName creates an empty file with a unique name. Its stem is reused,
                ' with tmp becoming list, and the file is then deleted.
                Dim tempFileName As String = System.IO.Path.GetTempFileName
                Dim new_str As String = System.IO.Path.GetFileNameWithoutExtension(tempFileName)
                new_str = new_str.Replace("tmp", "list")
                Try
                    If File.Exists(tempFileName) Then File.Delete(tempFileName)
                Catch ex As Exception

                End Try

                SaveFileC_TrueName = SaveFileC_TrueName.Replace("$r", new_str)
            End If

            ' The expanded name is capped at 130 characters.
            If SaveFileC_TrueName.Length > 130 Then
                SaveFileC_TrueName = SaveFileC_TrueName.Substring(0, 130)
            End If
        Catch ex As Exception

        End Try

        Yoyaku_Dir_FilePath_List = Nothing

        ' Any placeholder not handled above loses only its $ sign, so $x becomes x.
        If SaveFileC_TrueName.IndexOf("$") >= 0 Then
            SaveFileC_TrueName = SaveFileC_TrueName.Replace("$", "")
        End If

        If SaveFileC_TrueName = "" Then
            SaveFileC_TrueName = "list_img"
        End If

    End Sub

    ''' <summary>
    ''' Recursively adds to FileAry every file under a path, skipping the same locations as
    ''' Folder_Files_Check. A folder with no files and no subfolders is added with a trailing
    ''' backslash so it still counts as an input. Paths that do not exist are ignored.
    ''' </summary>
    Private Sub FileAry_Set(File_DirName As String)
        If (System.Environment.GetFolderPath(Environment.SpecialFolder.System) = "" OrElse File_DirName.IndexOf(Directory.GetParent(System.Environment.GetFolderPath(Environment.SpecialFolder.System)).ToString) < 0) _
AndAlso File_DirName.IndexOf(Directory.GetParent(System.Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)).ToString) < 0 _
AndAlso File_DirName.IndexOf("System Volume Information") < 0 _
AndAlso File_DirName.IndexOf("$RECYCLE.BIN") < 0 Then

            If Directory.Exists(File_DirName) Then

                If Directory.GetDirectories(File_DirName).Count = 0 AndAlso Directory.GetFiles(File_DirName).Count = 0 Then
                    FileAry.Add(File_DirName & "\")
                Else
                    FileAry.AddRange(Directory.GetFiles(File_DirName))

                    For Each Dir_Name As String In Directory.GetDirectories(File_DirName)
                        FileAry_Set(Dir_Name)
                    Next
                End If

            ElseIf File.Exists(File_DirName) Then
                FileAry.Add(File_DirName)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Finds a folder that every path in FileAry starts with, by moving DirName up until the
    ''' leading characters match. It returns a full-width Ｃ for an empty start or when no common
    ''' folder remains.
    ''' </summary>
    Private Function BaseDirName_Get(DirName As String) As String
        Dim new_dir As String = DirName

        If DirName = "" Then
            Return "Ｃ"
        End If

        ' For each gathered path whose leading characters differ from new_dir, new_dir moves up
        ' parent levels until they match.
        For Each Path_Name As String In FileAry
            Dim N As Integer = 1
            ' Only the first Length-1 characters of new_dir are compared. Starting from C:\a\b
            ' with the path C:\a\c\x.png, the strings differ at N=6, so new_dir becomes C:\a and
            ' the check of its first three characters passes.
            Do While new_dir IsNot Nothing AndAlso N <= new_dir.Length - 1
                If Path_Name.Substring(0, N) <> new_dir.Substring(0, N) Then
                    new_dir = Path.GetDirectoryName(new_dir)
                    ' Reset to 0 so that the increment below restarts the comparison at one
                    ' character on the shorter parent.
                    N = 0
                End If
                N += 1
            Loop
        Next

        ' GetDirectoryName returns Nothing beyond the root, and VB treats Nothing as equal to "",
        ' so that case also yields Ｃ.
        If new_dir = "" Then
            Return "Ｃ"
        End If

        Return new_dir
    End Function

End Module
