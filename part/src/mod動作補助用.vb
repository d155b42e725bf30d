' Gathers image files from dropped or selected paths, filters and sorts them, and then either
' builds the output images or stores the list for PDF conversion. File_List_Check_and_Start checks
' the output folder and size settings, expands a single zip or folder, and keeps only image files
' that are not its own output. It orders them by Output_Sort_Flg and passes the array to
' Output_Image_Making or Convert_Image_FilePath_List. Folder_Files_Check walks a folder tree into
' File_Folder_Files_Ary and stops when Folder_search_Stop_Flg is set. Folder_Files_Check_control
' switches Form1 between its searching and idle states around that scan.
Imports System.IO
Imports System.Diagnostics
Module mod動作補助用
    'file/Foldrを、ドラック＆ドロップで一気に追加した時に発生する処理。
    'PDFにした場合、AddFileNameに複数のファイルが渡されてこない。
    Public File_Folder_Files_Ary As ArrayList
    ''' <summary>
    ''' Is checked on entry and after each file and subfolder, so setting it to True ends the whole
    ''' recursive scan quickly, and nothing in this module resets it.
    ''' </summary>
    Public Folder_search_Stop_Flg As Boolean
    ''' <summary>
    ''' Returns the length of the short path written into lpszShortPath, or 0 when the call fails.
    ''' </summary>
    Public Declare Auto Function GetShortPathName Lib "kernel32.dll" _
          (ByVal lpszLongPath As String, _
           ByVal lpszShortPath As System.Text.StringBuilder, _
           ByVal cchBuffer As Integer) As Integer
    ''' <summary>
    ''' Is computed once when the module loads, and it is True only when the runtime directory
    ''' contains "\mono\" after the first character.
    ''' </summary>
    Public Mono_Runtime_Flg As Boolean = _
        System.Runtime.InteropServices.RuntimeEnvironment.GetRuntimeDirectory().ToLower().IndexOf("\mono\") > 0

    ''' <summary>
    ''' Returns True when images were made or the PDF list was filled, and returns False on every
    ''' abort path. Form1 is disabled while the work runs and is re-enabled at both exits.
    ''' </summary>
    Public Function File_List_Check_and_Start( _
            ByVal AddFileName() As String, _
            ByVal Foler_Select_Flg As Boolean, _
            ByVal bf_PDF_Direct_Convert_Flg As Boolean _
            ) As Boolean

        ' Any runtime error, including a Nothing array at the Length check, jumps to the final
        ' label, which re-enables Form1 and returns False.
        On Error GoTo Err_File_List_Check_and_Start

        If AddFileName.Length <= 0 Then GoTo Err_File_List_Check_and_Start
        ' When the output folder is missing, the user may reset it to the desktop, and answering
        ' No aborts the run.
        If Directory.Exists(Output_Path) = False Then
            If System.Windows.Forms.MessageBox.Show( _
                                            "出力先に指定されているフォルダ" & vbCrLf_str _
                                            & Output_Path & vbCrLf_str _
                                            & "が、存在しません。" & vbCrLf_str _
                                            & "出力先を、デスクトップに、初期化しますか？", _
                                            "出力フォルダ設定エラー", _
                                            System.Windows.Forms.MessageBoxButtons.YesNo, _
                                            System.Windows.Forms.MessageBoxIcon.Warning _
                                            ) = System.Windows.Forms.DialogResult.Yes Then
                Output_Path = desktop_path
            Else
                GoTo Err_File_List_Check_and_Start
            End If
        End If
        ' A disabled Button1 is taken to mean that the size settings are inconsistent, so
        ' processing stops after the warning.
        If Form1.Button1.Enabled = False Then
            '出力サイズの指定が画面サイズより大きい場合用。
            System.Windows.Forms.MessageBox.Show( _
                                            "サムネ画像の設定サイズが、" & vbCrLf_str _
                                            & "出力画像の設定サイズを上回っている可能性があります。" _
                                            & vbCrLf_str & vbCrLf_str _
                                            & "出力設定を、もう一度確認してください。", _
                                            "設定エラーです。", _
                                            System.Windows.Forms.MessageBoxButtons.OK, _
                                            System.Windows.Forms.MessageBoxIcon.Warning _
                                            )
            GoTo Err_File_List_Check_and_Start
        End If

        Form1.Enabled = False

        ' In PDF mode, this block jumps straight to filtering, so zips and folders are never
        ' expanded there.
        If bf_PDF_Direct_Convert_Flg = True OrElse _
            Foler_Select_Flg = False OrElse AddFileName.Length = 1 Then
            If bf_PDF_Direct_Convert_Flg = True Then
                GoTo File_Folder_Check_Start
            End If
            Dim work_File As String = AddFileName(0)
            Dim work_File_Ary() As String
            ' Only the first path is examined here. For example, with Foler_Select_Flg False and
            ' the items {"a.zip","b.jpg"}, the zip is extracted and "b.jpg" is ignored.
            Select Case Path.GetExtension(work_File).ToLower
                Case ".zip"
                    If ExtractZip_Image(work_File) = False Then GoTo Err_File_List_Check_and_Start
                    ' The marker array {"zipfile"} replaces real paths, so Output_Image_Making
                    ' works from the extracted zip and no filtering or sorting is done.
                    work_File_Ary = New String() {"zipfile"}
                    Call Output_Image_Making(work_File_Ary)
                    GoTo Image_Making_End
                Case Else
                    ' A single folder is replaced by its top-level files only, without subfolders,
                    ' and an empty folder returns False.
                    If Directory.Exists(work_File) = True AndAlso AddFileName.Length = 1 Then
                        AddFileName = Directory.GetFiles(work_File)
                        If AddFileName.Length <= 0 Then GoTo Err_File_List_Check_and_Start
                    End If
            End Select
        End If

File_Folder_Check_Start:
        Dim add_File_Ary() As String = Nothing
        ' An invisible ListBox serves as the working list, and ArrayList.Adapter wraps its Items
        ' so that Sort, Reverse and ToArray can run on it.
        Using ListBox1 As New ListBox
            ListBox1.Items.Clear()

            For Each AddFileNameBase As String In AddFileName
                ' File.Exists is False for folders, so any folders still in the input are dropped
                ' here.
                If File.Exists(AddFileNameBase) = False Then Continue For
                ' Skips the program's own output, which is a path containing Output_Path joined
                ' with SaveFileCName whose file name also contains SaveFileCName, compared without
                ' regard to case.
                If AddFileNameBase.ToLower.IndexOf(Path.Combine(Output_Path, SaveFileCName).ToLower) >= 0 Then
                    If Path.GetFileName(AddFileNameBase).ToLower.IndexOf(SaveFileCName.ToLower) >= 0 Then Continue For
                End If

                Select Case Path.GetExtension(AddFileNameBase).ToLower
                    Case ".jpg", ".jpeg", ".bmp", ".gif", ".png"
                        ListBox1.Items.Add(AddFileNameBase)
                    Case Else
                End Select
            Next
            If ListBox1.Items.Count > 0 Then
                Select Case Output_Sort_Flg
                    Case 1, 2 'name、降rev順
                        ' Sorts with the default string comparer, ascending, and value 2 then
                        ' reverses the result into descending order. Any value not handled here
                        ' keeps the input order.
                        ArrayList.Adapter(CType(ListBox1.Items, System.Collections.IList)).Sort()
                        If Output_Sort_Flg = 2 Then
                            ArrayList.Adapter(CType(ListBox1.Items, System.Collections.IList)).Reverse()
                        End If
                    Case 3 'length順
                        'かなり面倒な処理だけれど。
                        '長さでソートして、同じ長さだったら、名前順にする。
                        Dim w_File_paths_len(ListBox1.Items.Count - 1) As Integer
                        Dim w_File_paths(ListBox1.Items.Count - 1) As String
                        Dim i_Cnt As Integer
                        For i_Cnt = 0 To w_File_paths_len.Length - 1
                            ' Items are Object, so this late-bound call resolves to String.Length
                            ' at run time.
                            w_File_paths_len(i_Cnt) = ListBox1.Items(i_Cnt).Length
                            w_File_paths(i_Cnt) = CType(ListBox1.Items(i_Cnt), String)
                        Next
                        Array.Sort(w_File_paths_len, w_File_paths)

                        ListBox1.Items.Clear()

                        ListBox1.BeginUpdate()

                        ' Starts from the shortest length, and each time the length changes the
                        ' buffered group in ListBox2 is sorted, appended and cleared.
                        Dim p_len As Integer = w_File_paths(0).Length
                        Dim ListBox2 As New ListBox
                        For Each w_File_path_len As String In w_File_paths
                            If w_File_path_len.Length <> p_len Then
                                ArrayList.Adapter(CType(ListBox2.Items, System.Collections.IList)).Sort()
                                ListBox1.Items.AddRange(ListBox2.Items)
                                ListBox2.Items.Clear()
                                p_len = w_File_path_len.Length
                            End If
                            ListBox2.Items.Add(w_File_path_len)
                        Next
                        '最終行があれば追加しておく。
                        ArrayList.Adapter(CType(ListBox2.Items, System.Collections.IList)).Sort()
                        ListBox1.Items.AddRange(ListBox2.Items)
                        ListBox2.Dispose()

                        ListBox1.EndUpdate()
                    ' Value 4 uses creation time, 5 uses last-write time and 6 uses last-access
                    ' time, all sorted oldest first, and files with equal times are not ordered by
                    ' name.
                    Case 4, 5, 6 '日時順
                        Dim w_File_paths_len(ListBox1.Items.Count - 1) As Date
                        Dim w_File_paths(ListBox1.Items.Count - 1) As String
                        Dim i_Cnt As Integer
                        For i_Cnt = 0 To w_File_paths_len.Length - 1
                            If Output_Sort_Flg = 4 Then 'Create_Time
                                w_File_paths_len(i_Cnt) = _
                                    File.GetCreationTime(ListBox1.Items(i_Cnt))
                            ElseIf Output_Sort_Flg = 5 Then 'LastWrite
                                w_File_paths_len(i_Cnt) = _
                                    File.GetLastWriteTime(ListBox1.Items(i_Cnt))
                            Else 'LastAccess
                                w_File_paths_len(i_Cnt) = _
                                    File.GetLastAccessTime(ListBox1.Items(i_Cnt))
                            End If

                            w_File_paths(i_Cnt) = ListBox1.Items(i_Cnt)
                        Next
                        Array.Sort(w_File_paths_len, w_File_paths)

                        ListBox1.Items.Clear()
                        ListBox1.Items.AddRange(w_File_paths)
                End Select
                ' Passing GetType(String) makes ToArray return a typed String array rather than an
                ' Object array.
                add_File_Ary = CType(ArrayList.Adapter(CType(ListBox1.Items, System.Collections.IList)).ToArray(GetType(String)), String())
                GoTo Image_Making_Section
            End If
        End Using
        ' Reached when no file passed the filter, so the result is False.
        GoTo Err_File_List_Check_and_Start

Image_Making_Section:
        ' In PDF mode, no images are made here, and the sorted list is only stored for the later
        ' conversion.
        If bf_PDF_Direct_Convert_Flg = True Then
            Convert_Image_FilePath_List.Clear()
            Convert_Image_FilePath_List = New ArrayList
            Convert_Image_FilePath_List.AddRange(add_File_Ary)
            If Convert_Image_FilePath_List.Count <= 0 Then
                GoTo Err_File_List_Check_and_Start
            End If
        Else
            ' Marks the input as plain files, unlike the zip path.
            zip_file_flg = False
            Call Output_Image_Making(add_File_Ary)
        End If
Image_Making_End:
        Form1.Enabled = True

        Return (True)
Err_File_List_Check_and_Start:
        Form1.Enabled = True

        Return (False)
    End Function

    ''' <summary>
    ''' Sets new_Color and returns True only when the dialog ends with OK. On cancel or an
    ''' exception, new_Color is left unchanged and False is returned.
    ''' </summary>
    Public Function Color_Select_Dialog( _
            ByVal Selected_Color As Color, _
        ByRef new_Color As Color) As Boolean
        Try
            Using ColorDialog1 As New ColorDialog
                'ColorDialog1の初期設定
                'はじめに選択されている色
                ColorDialog1.Color = Selected_Color
                'ユーザー定義の色を開いた状態にする
                ColorDialog1.FullOpen = True
                '許可する色を、すべてに設定
                ColorDialog1.AnyColor = True
                'ダイアログを表示する
                If ColorDialog1.ShowDialog() = DialogResult.OK Then
                    'OKがクリックされたとき、選択された色をnew_Colorに設定する
                    new_Color = ColorDialog1.Color
                    Return True
                End If
            End Using
        Catch ex As Exception
        End Try
        Return False
    End Function

    Public Sub Help_File_txt_Open(ByVal Help_FilePath As String)
        ' Resolves the help file relative to the executable's folder, and Process.Start then opens
        ' it with the shell's associated program.
        Dim Help_File_path As String = _
            Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location) & "\" & Help_FilePath
        If File.Exists(Help_File_path) = True Then
            Process.Start(Help_File_path)
        Else
            System.Windows.Forms.MessageBox.Show( _
                                        "残念ながら、" & Help_FilePath & "ファイルが、見つかりません。", _
                                        Help_FilePath & "の喪失", _
                                        System.Windows.Forms.MessageBoxButtons.OK, _
                                        System.Windows.Forms.MessageBoxIcon.Warning _
                                        )
        End If
    End Sub
    ''' <summary>
    ''' Scans depth-first, adding each folder's image files before it descends into its subfolders.
    ''' The parent folders of the system and application-data folders, System Volume Information,
    ''' $RECYCLE.BIN, and folders marked System or Hidden are skipped, and the name matches here are
    ''' case-sensitive.
    ''' </summary>
    Public Sub Folder_Files_Check(ByVal FolderName As String, _
                                ByRef lbl As Label)

        If FolderName = "" Then Exit Sub
        If Directory.Exists(FolderName) = False Then Exit Sub
        If Folder_search_Stop_Flg = True Then Exit Sub

        If FolderName.IndexOf(Directory.GetParent( _
                Environment.GetFolderPath(Environment.SpecialFolder.System)).ToString _
            ) >= 0 Then
            Exit Sub
        ElseIf FolderName.IndexOf(Directory.GetParent( _
                Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)).ToString _
            ) >= 0 Then
            Exit Sub
        ElseIf FolderName.IndexOf("System Volume Information") >= 0 Then
            Exit Sub
        ElseIf FolderName.IndexOf("$RECYCLE.BIN") >= 0 Then
            Exit Sub
        End If

        Dim flInfo As New System.IO.DirectoryInfo(FolderName)
        If (flInfo.Attributes And System.IO.FileAttributes.System) _
                = System.IO.FileAttributes.System Then
            flInfo = Nothing
            Exit Sub
        End If
        If (flInfo.Attributes And System.IO.FileAttributes.Hidden) _
                = System.IO.FileAttributes.Hidden Then
            flInfo = Nothing
            Exit Sub
        End If
        flInfo = Nothing

        ' The buffer capacity is passed as cchBuffer, and a result of 0 leaves the label
        ' unchanged. Errors while setting the label text are ignored.
        Dim buf As New System.Text.StringBuilder(1023)
        '短いファイル名に変換する
        Dim result As Integer = GetShortPathName(FolderName, buf, buf.Capacity)
        If result <> 0 Then
            '取得できたファイル名を表示する
            Try
                lbl.Text = buf.ToString & " を検索中 ..."
            Catch ex As Exception
            End Try
        End If
        ' Lets the label repaint and lets a click that sets Folder_search_Stop_Flg be handled
        ' during a long scan.
        System.Windows.Forms.Application.DoEvents()

        ' Catches only UnauthorizedAccessException. If GetFiles fails on this folder, its files
        ' and subfolders are skipped, and other exceptions reach the caller.
        Try
        For Each FileName As String In Directory.GetFiles(FolderName)

            Select Case Path.GetExtension(FileName).ToLower
                Case ".jpg", ".png", ".gif", ".bmp", ".jpeg"
                    File_Folder_Files_Ary.Add(FileName)
                Case Else
            End Select
            If Folder_search_Stop_Flg = True Then Exit For
        Next
        For Each strDirectory As String In Directory.GetDirectories(FolderName)
            '再帰的呼出
            Call Folder_Files_Check(strDirectory, lbl)
            If Folder_search_Stop_Flg = True Then Exit For
        Next
        Catch ex As UnauthorizedAccessException
        End Try
    End Sub
    ''' <summary>
    ''' True puts Form1 in the searching state, showing the stop button and disabling the tabs, menu
    ''' and buttons. False restores them, resets Label13's text and re-enables the stop button, so
    ''' the scan should be wrapped between a call with True and a call with False.
    ''' </summary>
    Public Sub Folder_Files_Check_control(ByVal Start_Enabled As Boolean)
        With Form1
            .btnFolder_search_Stop_Flg.Visible = Start_Enabled
            If Start_Enabled = False Then
                .Label13.Text = "※一覧にしたい画像ファイル・フォルダを、この画面にＤ＆Ｄしても、処理できます。"
                .btnFolder_search_Stop_Flg.Enabled = True
            End If
            .TabControl1.Enabled = Not Start_Enabled
            .MenuStrip1.Enabled = Not Start_Enabled
            .Button1.Enabled = Not Start_Enabled
            .Button4.Enabled = Not Start_Enabled
            .Button8.Enabled = Not Start_Enabled
        End With
    End Sub
End Module
