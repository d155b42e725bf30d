' Lists the image files inside a ZIP archive through the late-bound Windows Shell object
' Shell.Application. It then copies them one at a time to the user's temporary folder and loads
' each as a bitmap. ExtractZip_Image must run first: it fills copy_fileObject with Shell items,
' sets objOutput to the temp folder and, depending on Output_Sort_Flg, reorders the list through
' copy_fileObject_Sort_Sub. Now_Temp_Image_Get copies out the item at a 0-based index and records
' its path in temp_imgfile_path, which Now_Temp_Image_Delete later removes. Option Strict Off is
' what lets COM members such as NameSpace, Items and CopyHere be called on Object.
Option Strict Off
Option Explicit On

Module modZip扱い周り
    ''' <summary>
    ''' Set to True only after ExtractZip_Image finds at least one image; nothing in this module
    ''' sets it back to False.
    ''' </summary>
    Public zip_file_flg As Boolean = False

    ''' <summary>
    ''' Shell copy flags, combined in Now_Temp_Image_Get, that turn off the progress UI, answer yes
    ''' to any prompt and suppress error dialogs, so a copy never waits on a window.
    ''' </summary>
    Private Const FOF_SILENT = &H4
    Private Const FOF_RENAMEONCOLLISION = &H8
    Private Const FOF_NOCONFIRMATION = &H10
    Private Const FOF_NOERRDIALOG = &H400
    '---------------------------------------------------------------------------------------------------------------------------------
    'ZIP扱い
    'フォルダ一覧を全部配列にする
    Public copy_fileObject As New ArrayList
    '---------------------------------------------------------------------------------------------------------------------------------
    'テンポラリーファイル画像をイメージで返す
    Public temp_imgfile_path As String = ""
    ''' <summary>
    ''' Shell folder object for the temp folder, assigned by ExtractZip_Image; until then it is
    ''' Nothing, and Now_Temp_Image_Get fails inside its Try and returns Nothing.
    ''' </summary>
    Public objOutput As Object = Nothing
    Public ReadOnly Temp_Folder_Path As String = System.IO.Path.GetTempPath()
    Public Function Now_Temp_Image_Get(ByVal temp_imgfile_Page_No As Integer) As Image
        Dim Temp_Item As Object = Nothing
        Try
            ' An index outside 0 to Count-1 throws here and lands in the Catch, which clears
            ' temp_imgfile_path.
            Temp_Item = copy_fileObject.Item(temp_imgfile_Page_No)
            objOutput.CopyHere(Temp_Item, FOF_SILENT Or FOF_NOCONFIRMATION Or FOF_NOERRDIALOG)
            ' The copy keeps the entry's file name, so the expected temp path is rebuilt from the
            ' item's Path; entries with the same name from different archive folders map to the
            ' same temp file.
            temp_imgfile_path = System.IO.Path.Combine(Temp_Folder_Path, System.IO.Path.GetFileName(Temp_Item.Path.ToString))
        Catch ex As Exception
            temp_imgfile_path = ""
            Return Nothing
        End Try

        Temp_Item = Nothing

        ' If the copy left no file, Nothing is returned but temp_imgfile_path still holds the
        ' expected path.
        If System.IO.File.Exists(temp_imgfile_path) Then
            Try
                Dim imgBmp As Bitmap = Nothing
                Using StreamObj As New System.IO.FileStream(temp_imgfile_path, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read)
                    Using StreamBmp As New System.Drawing.Bitmap(StreamObj)
                        ' A Bitmap built from a stream needs that stream for its whole lifetime,
                        ' so the pixels are copied into a second Bitmap; the returned image stays
                        ' valid after both Using blocks close the file, and the file can then be
                        ' deleted.
                        imgBmp = New System.Drawing.Bitmap(StreamBmp)
                    End Using
                    StreamObj.Close()
                End Using
                Return imgBmp
            Catch ex As Exception

            End Try

        End If

        Return Nothing

    End Function
    '---------------------------------------------------------------------------------------------------------------------------------
    'テンポラリーファイルを削除する
    Public Function Now_Temp_Image_Delete() As Boolean
        Try
            ' Returns True when there is nothing to delete as well; the path is cleared only after
            ' a successful delete, and a failed delete returns False with the path kept.
            If (temp_imgfile_path <> "") AndAlso (System.IO.File.Exists(temp_imgfile_path)) Then
                System.IO.File.Delete(temp_imgfile_path)
                temp_imgfile_path = ""
            End If

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    '---------------------------------------------------------------------------------------------------------------------------------
    'Zipに入っているイメージファイルを抽出する
    Public Function ExtractZip_Image(ByVal ZipFile As String) As Boolean
        ' The list is cleared first, so each call replaces the previous archive's items instead of
        ' appending to them.
        Try
            '一覧をクリアー一度
            copy_fileObject.Clear()

            'アプリケーション作成
            Dim shellApp As Type = Type.GetTypeFromProgID("Shell.Application")
            ' NameSpace on a .zip path returns it as a Shell folder whose Items are the archive's
            ' entries.
            Dim objShell As Object = Activator.CreateInstance(shellApp)
            'Zipオブジェクト取得
            Dim zipFolder As Object = objShell.NameSpace(ZipFile.ToString())
            '抽出先オブジェクト取得(抽出先はテンポラリーフォルダ)
            objOutput = objShell.NameSpace(Temp_Folder_Path.ToString())

            For Each objItem As Object In zipFolder.Items
                Dim current As String = objItem.Path

                ' Only one level of subfolders is searched: images in the archive root or directly
                ' inside a top-level folder are listed, deeper ones are not.
                If objItem.IsFolder Then
                    '-　もしフォルダであるならば、フォルダ内のデータがあらたにないか調べる
                    Dim objGetFolder As Object
                    Dim objFolderItem As Object = Nothing

                    objGetFolder = objShell.NameSpace(current.ToString())
                    For Each objFolderItem In objGetFolder.Items
                        ' The extension is lowercased, so .JPG or .Png also match.
                        Select Case System.IO.Path.GetExtension(objFolderItem.Path.ToString).ToLower
                            Case ".jpg", ".jpeg", ".bmp", ".gif", ".png"
                                copy_fileObject.Add(objFolderItem)
                            Case Else
                                '何もしない
                        End Select
                    Next

                    objGetFolder = Nothing

                Else
                    '-　フォルダで無ければ
                    Select Case System.IO.Path.GetExtension(objItem.Path.ToString).ToLower
                        Case ".jpg", ".jpeg", ".bmp", ".gif", ".png"
                            copy_fileObject.Add(objItem)
                        Case Else
                            '何もしない
                    End Select
                End If
            Next

            '型オブジェクトを削除する
            shellApp = Nothing
            objShell = Nothing
            zipFolder = Nothing

            ' An archive with no matching images returns False without a message and leaves
            ' zip_file_flg unchanged.
            If copy_fileObject.Count <= 0 Then Return False

            ' Sorting runs only here, after the list is known to be non-empty; a value of 0 keeps
            ' the Shell's enumeration order.
            If Output_Sort_Flg <> 0 Then
                copy_fileObject_Sort_Sub()
            End If

            zip_file_flg = True

            Return True
        Catch ex As Exception
            ' Any Shell or COM failure is shown in a message box and returns False;
            ' copy_fileObject may then hold the items gathered before the failure.
            MessageBox.Show("Zipエラー" & vbCrLf_str & ex.Message, "Zipエラー", _
                                                                           MessageBoxButtons.OK, _
                                                                           MessageBoxIcon.Error, _
                                                                           MessageBoxDefaultButton.Button1, _
                                                                           MessageBoxOptions.DefaultDesktopOnly)
            Return False
        End Try
    End Function
    '---------------------------------------------------------------------------------------------------------------------------------
    Public Sub copy_fileObject_Sort_Sub()
        ' Builds parallel arrays keyed by original position, sorts one key array together with the
        ' index array, then rebuilds copy_fileObject in the resulting index order.
        Dim copy_fileObject_Index_Array(copy_fileObject.Count - 1) As Integer
        Dim filename(copy_fileObject.Count - 1) As String
        Dim stringlengh(copy_fileObject.Count - 1) As Integer
        Dim datetime_array(copy_fileObject.Count - 1) As Date

        'ソートする
        For mcnt As Integer = 0 To stringlengh.Length - 1
            copy_fileObject_Index_Array(mcnt) = mcnt

            ' Full Shell paths are the keys, so length and name order include the folder part, not
            ' just the file name.
            filename(mcnt) = copy_fileObject.Item(mcnt).Path.ToString
            stringlengh(mcnt) = filename(mcnt).Length
            datetime_array(mcnt) = CDate(copy_fileObject.Item(mcnt).ModifyDate)
        Next
        Select Case Output_Sort_Flg
            Case 3  '長い順
                ' Sorts by path length, shortest first, then orders each run of equal length by
                ' name. Example: dd.png, b.jpg, a.jpg at indexes 0, 1, 2 have lengths 6, 5, 5; the
                ' run of length 5 sorts to a(2), b(1), giving [2,1,0].
                Array.Sort(Of Integer, Integer)(stringlengh, copy_fileObject_Index_Array)

                Dim tmpAry_filename As ArrayList = New ArrayList
                Dim tmpAry_Index As ArrayList = New ArrayList
                Dim tmpAry_return As ArrayList = New ArrayList
                Dim lengh As Integer = stringlengh(0)
                For mcnt As Integer = 0 To copy_fileObject_Index_Array.Length - 1
                    ' A change in length closes the current run; the last run is added after the
                    ' loop ends.
                    If stringlengh(mcnt) <> lengh Then
                        tmpAry_return.AddRange(Sorted_String_Array_Make(tmpAry_filename, tmpAry_Index))
                        tmpAry_Index.Clear()
                        tmpAry_filename.Clear()
                        lengh = stringlengh(mcnt)
                    End If

                    tmpAry_Index.Add(copy_fileObject_Index_Array(mcnt))
                    tmpAry_filename.Add(filename(copy_fileObject_Index_Array(mcnt)))
                Next
                tmpAry_return.AddRange(Sorted_String_Array_Make(tmpAry_filename, tmpAry_Index))
                copy_fileObject_Index_Array = DirectCast(ArrayList.Adapter(tmpAry_return).ToArray(GetType(Integer)), Integer())

                tmpAry_Index.Clear()
                tmpAry_filename.Clear()
                tmpAry_return.Clear()
                tmpAry_Index = Nothing
                tmpAry_filename = Nothing
                tmpAry_return = Nothing
            Case 4, 5, 6    '日付 古い-新しい 新しい-古い
                ' Values 4, 5 and 6 all sort by ModifyDate, earliest first.
                Array.Sort(Of Date, Integer)(datetime_array, copy_fileObject_Index_Array)
            Case Else '普通 正順-逆順
                ' Other values sort by path with the default string comparer, and 2 then reverses
                ' that order.
                Array.Sort(Of String, Integer)(filename, copy_fileObject_Index_Array)
                If Output_Sort_Flg = 2 Then Array.Reverse(copy_fileObject_Index_Array)
        End Select
        '実行

        Dim Sortary As ArrayList = New ArrayList
        For mcnt As Integer = 0 To copy_fileObject_Index_Array.Length - 1
            Sortary.Add(copy_fileObject.Item(copy_fileObject_Index_Array(mcnt)))
        Next
        ' Items are first collected in the new order and only then copied back, because
        ' copy_fileObject is read by index while that order is built.
        copy_fileObject.Clear()
        For Each temp_obj As Object In Sortary
            copy_fileObject.Add(temp_obj)
        Next
        '終了処理
        Sortary.Clear()
        Sortary = Nothing
    End Sub
    '---------------------------------------------------------------------------------------------------------------------------------
    Public Function Sorted_String_Array_Make(ByVal ary_filename As ArrayList, ByVal ary_index As ArrayList) As Integer()
        ' Sorts the indexes by their matching file names and returns them; both lists must have
        ' the same length and order.
        Dim filename() As String = DirectCast(ArrayList.Adapter(ary_filename).ToArray(GetType(String)), String())
        Dim index() As Integer = DirectCast(ArrayList.Adapter(ary_index).ToArray(GetType(Integer)), Integer())
        Array.Sort(Of String, Integer)(filename, index)
        Return index
    End Function
End Module
