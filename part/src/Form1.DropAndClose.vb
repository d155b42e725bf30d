' Handles files dropped on the form and the cleanup when it closes. A drop resets the shared path
' list and stop flag, keeps the dropped paths, calls Folder_Files_Check_control(True), and starts
' a 10 ms timer so the folder walk runs after the drop event returns. The timer's tick work
' expands folders through Folder_Files_Check, collects other paths, and passes the result to
' File_List_Check_and_Start unless the search was stopped. Closing saves settings, releases shared
' objects and deletes temporary images.
Option Explicit On
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Partial Public Class Form1

    Inherits System.Windows.Forms.Form

    Private Sub Form1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop
        Try
            ' The list is cleared and replaced so that paths from an earlier drop are not carried
            ' into this one.
            If Not File_Folder_Files_Ary Is Nothing Then File_Folder_Files_Ary.Clear()
            File_Folder_Files_Ary = Nothing
            File_Folder_Files_Ary = New System.Collections.ArrayList
            D_D_GetString = Nothing
            Folder_search_Stop_Flg = False
            ' FileDrop data is an array of path strings, kept in a field because the timer tick
            ' reads it after this handler has returned.
            D_D_GetString = e.Data.GetData(System.Windows.Forms.DataFormats.FileDrop)
            Folder_Files_Check_control(True)
            D_D_Timer = New Timer
            AddHandler D_D_Timer.Tick, New System.EventHandler(AddressOf Do_D_D_Timer_Tick)
            D_D_Timer.Interval = 10
            D_D_Timer.Enabled = True
        Catch ex As Exception

        End Try

    End Sub
    Private Sub Do_D_D_Timer_Tick_Sub()
        Dim File_Name_Path As String

        Try

            ' The timer is stopped and disposed first, so this runs once per drop.
            D_D_Timer.Enabled = False

            D_D_Timer.Dispose()
            D_D_Timer = Nothing
            For Each File_Name_Path In D_D_GetString
                ' Only existing directories are expanded. Anything else, including a path that no
                ' longer exists, is added unchanged.
                If System.IO.File.Exists(File_Name_Path) = False AndAlso System.IO.Directory.Exists(File_Name_Path) = True Then
                    Folder_Files_Check(File_Name_Path, Label13)
                Else
                    File_Folder_Files_Ary.Add(File_Name_Path)
                End If
                If Folder_search_Stop_Flg = True Then Exit For
            Next
            D_D_GetString = Nothing
            ' After a stop, D_D_GetString stays Nothing, so the start call below is skipped and
            ' only a cancellation notice is shown.
            If File_Folder_Files_Ary.Count > 0 AndAlso Folder_search_Stop_Flg = False Then
                D_D_GetString = File_Folder_Files_Ary.ToArray(GetType(String))
            ElseIf Folder_search_Stop_Flg = True Then
                MessageBox.Show("検索が中止されました。", "検索中止", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            If Not File_Folder_Files_Ary Is Nothing Then File_Folder_Files_Ary.Clear()
            File_Folder_Files_Ary = Nothing
            ' This matches the True call made on drop, and it runs before processing starts.
            Folder_Files_Check_control(False)
            If Not D_D_GetString Is Nothing Then
                If D_D_GetString.Length > 0 Then
                    File_List_Check_and_Start(D_D_GetString, False, False)
                End If
            End If
            D_D_GetString = Nothing

        Catch ex As Exception

        End Try

    End Sub
    Private Sub Form1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragEnter
        On Error GoTo ExitSub
        If e.Data.GetDataPresent(DataFormats.FileDrop) = True Then
            ' A disabled form returns here without setting Copy.
            If Me.Enabled = False Then Exit Sub
            e.Effect = DragDropEffects.Copy
        Else
' Any error in the checks above jumps here through On Error, so a failure also refuses the drop.
ExitSub:
            e.Effect = DragDropEffects.None
        End If
    End Sub
    Private Sub Form1_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
        Me.DestroyHandle()
    End Sub
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Me.Button1.Select()
        INI_Save_Load(True)

        MenuStrip1.Dispose()
        ToolTip1.Dispose()

        copy_fileObject.Clear()
        copy_fileObject = Nothing

        objOutput = Nothing

        If Convert_Image_FilePath_List Is Nothing = False Then
            Convert_Image_FilePath_List.Clear()

        End If
        Convert_Image_FilePath_List = Nothing

        If thumbnail_Info_font Is Nothing = False Then

            thumbnail_Info_font.Dispose()
            thumbnail_Info_font = Nothing
        End If
        ' Pending window messages are processed before the temporary images are deleted.
        Application.DoEvents()

        Call Now_Temp_Image_Delete()

    End Sub

End Class
