' Lists the image entries in a zip archive and reads them back one at a time. ExtractZip_Image
' collects entries with image extensions into the shared copy_fileObject list, optionally reorders
' them according to Output_Sort_Flg, and sets zip_file_flg. Now_Temp_Image_Get reopens the archive
' at zip_file_FillPath and finds the wanted entry by matching FullName against the stored list
' position, so that path must name the same archive. Get_Output_Directory picks where output goes,
' creating a fresh numbered subfolder when Create_subdir_and_save_flg is 1.
Imports System.IO.Compression

Module modZipping
    Public zip_file_FillPath As String
    Public zip_file_flg As Boolean = False
    ''' <summary>
    ''' Entries are kept after their archive is closed, and only their names and timestamps are used
    ''' later.
    ''' </summary>
    Public copy_fileObject As New List(Of ZipArchiveEntry)

    ''' <summary>
    ''' Returns a copy of the image at that list position, or Nothing when the position is out of
    ''' range, no entry matches or reading fails.
    ''' </summary>
    Public Function Now_Temp_Image_Get(ByVal temp_imgfile_Page_No As Integer) As System.Drawing.Bitmap
        Try
            Using fileStream = System.IO.File.OpenRead(zip_file_FillPath)
                Using zipArchive = New System.IO.Compression.ZipArchive(fileStream, System.IO.Compression.ZipArchiveMode.Read)
                    For Each entry_file In zipArchive.Entries
                        Try
                            ' An out-of-range position throws here for every entry; the inner
                            ' Catch swallows each throw, so the loop ends with Nothing.
                            If entry_file.FullName = copy_fileObject(temp_imgfile_Page_No).FullName Then
                                Using entry_file_stream = entry_file.Open
                                    ' The test has no dot, so any name ending in "webp" takes the
                                    ' WebP path.
                                    If entry_file.FullName.ToLower.EndsWith("webp") Then
                                        Return modWebP.Webp_Convert_Decode(Nothing, entry_file_stream)
                                    End If

                                    ' The bitmap is copied because one built from a stream needs
                                    ' that stream open; the copy outlives the entry and the
                                    ' archive.
                                    Using stream_bitmap As New Bitmap(entry_file_stream)
                                        Return New Bitmap(stream_bitmap)
                                    End Using
                                End Using
                            End If
                        Catch ex As Exception
                        End Try
                    Next
                End Using
            End Using
        Catch ex As Exception
        End Try

        Return Nothing
    End Function

    Public Function ExtractZip_Image(ByVal ZipFile As String) As Boolean
        Try
            ' Cleared first so a failed load leaves an empty list.
            copy_fileObject.Clear()
            Using fileStream = System.IO.File.OpenRead(ZipFile)
                Using zipArchive = New System.IO.Compression.ZipArchive(fileStream, System.IO.Compression.ZipArchiveMode.Read)
                    For Each entry_file In zipArchive.Entries
                        ' Extensions match case-insensitively; ".tiff" is not included.
                        Select Case System.IO.Path.GetExtension(entry_file.FullName.ToString).ToLower
                            Case ".jpg", ".jpeg", ".bmp", ".gif", ".png", ".tif"
                                copy_fileObject.Add(entry_file)
                            Case ".webp"
                                ' WebP entries are listed only when the decoder is enabled.
                                If Webp_dll_x64_flg Then
                                    copy_fileObject.Add(entry_file)
                                End If
                        End Select
                    Next
                    ' An archive without images returns False and leaves zip_file_flg unchanged.
                    If copy_fileObject.Count <= 0 Then Return False
                    If Output_Sort_Flg Then
                        copy_fileObject_Sort_Sub()
                    End If
                End Using
            End Using
            zip_file_flg = True
            Return True
        Catch ex As Exception
            ' On any error the message is shown and False is returned, without changing
            ' zip_file_flg.
            MessageBox.Show("Zipエラー" & vbCrLf_str & ex.Message, "Zipエラー", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
        End Try
        Return False
    End Function
    ''' <summary>
    ''' Reorders copy_fileObject by building a permutation of indices. Modes 4, 5 and 6 sort by
    ''' timestamp, oldest first. Mode 3 sorts by name length, then by name. Mode 2 sorts by name,
    ''' descending. Any other mode sorts by name, ascending. The list must not be empty.
    ''' </summary>
    Public Sub copy_fileObject_Sort_Sub()
        ' インデックスと名前とビット深さを含む配列を作成する
        Dim keys(copy_fileObject.Count - 1) As Integer
        Dim values(copy_fileObject.Count - 1) As String
        Dim bitdepths(copy_fileObject.Count - 1) As Integer
        Dim timestamps(copy_fileObject.Count - 1) As DateTime
        For index = 0 To bitdepths.Length - 1
            keys(index) = index
            With copy_fileObject(index)
                values(index) = .FullName
                ' This array holds the length of each FullName.
                bitdepths(index) = values(index).Length
                timestamps(index) = .LastWriteTime.DateTime
            End With
        Next
        ' 配列をソートする
        Select Case Output_Sort_Flg
            Case 4, 5, 6
                ' Sorting the timestamps carries keys along in step; the sort is not stable, so
                ' equal times come out in an unspecified order.
                Array.Sort(timestamps, keys)
            Case 3
                Array.Sort(bitdepths, keys)
                Dim temparray As New List(Of String)
                Dim temp_index As New List(Of Integer)
                Dim temp_index2 As New List(Of Integer)
                ' Names are grouped by length and each group is sorted by name. For example,
                ' "2.png", "10.png" and "1.png" come out as 1.png, 2.png, 10.png.
                Dim now_bit_depth As Integer = bitdepths(0)
                For j As Integer = 0 To keys.Length - 1
                    If bitdepths(j) <> now_bit_depth Then
                        ' When the length changes, the finished group is sorted and its indices
                        ' are appended.
                        temp_index2.AddRange(Sorted_String_Array_Make(temparray, temp_index))
                        temp_index.Clear()
                        temparray.Clear()
                        now_bit_depth = bitdepths(j)
                    End If
                    temp_index.Add(keys(j))
                    temparray.Add(values(keys(j)))

                Next
                ' The last group has no following boundary, so it is flushed here.
                temp_index2.AddRange(Sorted_String_Array_Make(temparray, temp_index))
                keys = temp_index2.ToArray()
                temp_index.Clear()
                temparray.Clear()
                temp_index2.Clear()
                temp_index = Nothing
                temparray = Nothing
                temp_index2 = Nothing
            Case Else
                ' Uses the default culture-sensitive string comparison.
                Array.Sort(values, keys)
                If Output_Sort_Flg = 2 Then
                    ' Reversing the ascending keys gives descending name order.
                    Array.Reverse(keys)
                End If
        End Select

        ' A separate list is filled first because copy_fileObject is still the source that the
        ' keys index into.
        Dim copy_fileObject2 As New List(Of ZipArchiveEntry)
        For index = 0 To keys.Length - 1
            copy_fileObject2.Add(copy_fileObject(keys(index)))
        Next
        copy_fileObject.Clear()

        For Each b2 In copy_fileObject2
            copy_fileObject.Add(b2)
        Next

        copy_fileObject2.Clear()
        copy_fileObject2 = Nothing
    End Sub

    ''' <summary>
    ''' Sorts the names and carries each paired index along. For example, names {"b","a"} with
    ''' indices {7,3} return {3,7}.
    ''' </summary>
    Public Function Sorted_String_Array_Make(ary_filename As Generic.List(Of String), ary_index As List(Of Integer)) As Integer()
        Dim values As String() = ary_filename.ToArray
        Dim keys As Integer() = ary_index.ToArray
        ' 配列をソートする
        Array.Sort(values, keys)
        Return keys
    End Function

    ''' <summary>
    ''' Returns Output_Path, or, in subfolder mode, a new folder named after the output file's base
    ''' name. If "pic" already exists, the names tried next are "pic[0]", "pic[1]" and so on.
    ''' </summary>
    Public Function Get_Output_Directory(ByVal Output_FileName As String) As String
        Dim Output_Path_str As String
        If Create_subdir_and_save_flg = 1 Then
            Dim dirname As String = System.IO.Path.GetFileNameWithoutExtension(Output_FileName)
            Dim index_num As Integer = 0
            Dim temp_path_name As String = IO.Path.Combine(Output_Path, dirname)
            Do While System.IO.Directory.Exists(temp_path_name)
                temp_path_name = IO.Path.Combine(Output_Path, dirname & "[" & index_num.ToString & "]")
                index_num += 1
            Loop
            Try
                System.IO.Directory.CreateDirectory(temp_path_name)
                Output_Path_str = temp_path_name
            Catch ex As Exception
                ' If creating the folder fails, the jump falls back to Output_Path.
                GoTo Skip_Ditectory_Make
            End Try
        Else
Skip_Ditectory_Make:
            Output_Path_str = Output_Path
        End If
        Return Output_Path_str
    End Function
End Module
