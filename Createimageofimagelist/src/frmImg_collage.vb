Imports System.IO

''' <summary>
''' 簡易コラージュ画像作成機能
''' フォルダごとに画像を選び、フォルダごとに１枚 ( collage_Syori_Type1_Flg = False の時は全部で１枚 ) の
''' collage_Moto_bmp_Size 四方のコラージュ画像を、collage_Convert_Image_Size 四方に縮小した画像を
''' 敷き詰めて作成し、出力先フォルダ ( Output_Path ) にフォルダ名で保存する。リストは Img_collage1.txt に保存する。
''' </summary>
Public Class frmImg_collage

    ''' <summary>
    ''' True only while Load runs. The three change handlers exit early while it is set, so the
    ''' control values Load assigns are not written back into collage_Moto_bmp_Size,
    ''' collage_Convert_Image_Size or collage_Syori_Type1_Flg.
    ''' </summary>
    Private form_Open_Flg As Boolean = False

    Private Sub frmImg_collage_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        form_Open_Flg = True
        ' A failure setting the title or icon is ignored so the rest of Load still runs.
        Try
            Me.Text = Application.ProductName & " " & Me.Text
            Me.Icon = My.Resources._2012_08_24_tsu_122
        Catch ex As Exception
        End Try

        Font_Change_Sub(Me, Mono_Runtime_FontName)
        If English_lang_Flg = True Then Text_English_Change(Me)

        Value_Overflow_Range_Check_Set(collage_Moto_bmp_Size, numcollage_Moto_bmp_Size, 128)
        Value_Overflow_Range_Check_Set(collage_Convert_Image_Size, numcollage_Convert_Image_Size, 32)
        chkcollage_Syori_Type1_Flg.Checked = collage_Syori_Type1_Flg

        ListBox1.Items.Clear()
        If File.Exists(txt_FileName3) Then
            Using sr As New StreamReader(txt_FileName3, System.Text.Encoding.UTF8)
                ' Each saved entry ends with item_stop_str, so splitting leaves a trailing empty
                ' piece. Directory.Exists rejects that piece, and it also drops any folder that no
                ' longer exists.
                For Each s As String In sr.ReadToEnd.Replace(item_stop_str, "*").Split("*"c)
                    If Directory.Exists(s) Then ListBox1.Items.Add(s)
                Next
            End Using
        End If
        ' Cleared last, after every control has its value, so later user edits reach the settings.
        form_Open_Flg = False
    End Sub

    Private Sub frmImg_collage_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        'リストの保存 ( Listup1.txt と同じ形式 )
        Try
            ' Rewrites the whole file in the format Load reads. An empty list writes an empty
            ' file, and Load then shows nothing. Write errors are ignored so the form still
            ' closes.
            Using sw As New StreamWriter(txt_FileName3, False, System.Text.Encoding.UTF8)
                For Each s As String In ListBox1.Items
                    sw.Write(s & item_stop_str)
                Next
            End Using
        Catch ex As Exception
        End Try
    End Sub

    Private Sub numcollage_Moto_bmp_Size_ValueChanged(sender As Object, e As EventArgs) Handles numcollage_Moto_bmp_Size.ValueChanged
        If form_Open_Flg Then Exit Sub
        collage_Moto_bmp_Size = CInt(numcollage_Moto_bmp_Size.Value)
    End Sub

    Private Sub numcollage_Convert_Image_Size_ValueChanged(sender As Object, e As EventArgs) Handles numcollage_Convert_Image_Size.ValueChanged
        If form_Open_Flg Then Exit Sub
        collage_Convert_Image_Size = CInt(numcollage_Convert_Image_Size.Value)
    End Sub

    Private Sub chkcollage_Syori_Type1_Flg_CheckedChanged(sender As Object, e As EventArgs) Handles chkcollage_Syori_Type1_Flg.CheckedChanged
        If form_Open_Flg Then Exit Sub
        collage_Syori_Type1_Flg = chkcollage_Syori_Type1_Flg.Checked
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Using fbd As New FolderBrowserDialog
            fbd.Description = If(English_lang_Flg, "Select a folder holding images for the collage.", "コラージュ画像にする画像の入ったフォルダを指定してください。")
            If Directory.Exists(Last_Input_Path) Then fbd.SelectedPath = Last_Input_Path
            fbd.ShowNewFolderButton = False
            If fbd.ShowDialog(Me) = DialogResult.OK Then
                ' IndexOf is an exact string match, so a folder already listed is not added twice.
                ' Last_Input_Path is still updated in that case.
                If ListBox1.Items.IndexOf(fbd.SelectedPath) < 0 Then ListBox1.Items.Add(fbd.SelectedPath)
                Last_Input_Path = fbd.SelectedPath
            End If
        End Using
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Copied to an array first because each Remove changes SelectedItems.
        For Each s As String In ListBox1.SelectedItems.OfType(Of String).ToArray
            ListBox1.Items.Remove(s)
        Next
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        If ListBox1.Items.Count = 0 Then Exit Sub
        ' Collage_Image_Make calls Application.DoEvents, so disabling the form blocks further
        ' clicks while it runs.
        Me.Enabled = False
        Dim Made_Count As Integer = Collage_Image_Make(ListBox1.Items.OfType(Of String).ToArray)
        Me.Enabled = True
        MessageBox.Show(If(English_lang_Flg, Made_Count.ToString & " collage images were made in" & vbCrLf_str & Output_Path,
                           Made_Count.ToString & "枚のコラージュ画像を作成しました。" & vbCrLf_str & Output_Path),
                        If(English_lang_Flg, "Collage", "コラージュ画像作成"), MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Me.Close()
    End Sub

    'フォルダごと ( または全体で１枚 ) にコラージュ画像を作成し、作成した枚数を返す
    Public Function Collage_Image_Make(Folders As String()) As Integer
        Dim Made_Count As Integer = 0
        ' With the flag set, each folder is its own group and gives one image. Otherwise all
        ' folders form one group named after the first. An empty array gives no groups and a
        ' return of 0.
        Dim Groups As New List(Of String())
        If collage_Syori_Type1_Flg Then
            For Each s As String In Folders
                Groups.Add({s})
            Next
        ElseIf Folders.Length > 0 Then
            Groups.Add(Folders)
        End If

        For Each Group As String() In Groups
            Dim Files As New List(Of String)
            For Each Folder As String In Group
                ' Missing folders are skipped. Only the folder's top-level files are read, and
                ' extensions are compared in lower case.
                If Not Directory.Exists(Folder) Then Continue For
                For Each fName As String In Directory.GetFiles(Folder)
                    Select Case Path.GetExtension(fName).ToLower
                        Case ".jpg", ".jpeg", ".png", ".gif", ".bmp", ".tif"
                            Files.Add(fName)
                        Case ".webp"
                            If Webp_dll_x64_flg Then Files.Add(fName)
                    End Select
                Next
            Next
            ' A group with no usable images writes no file and is not counted.
            If Files.Count = 0 Then Continue For

            Dim Size As Integer = collage_Moto_bmp_Size
            ' Piece is capped at Size, so at least one tile fits. For example, Size 1000 and Piece
            ' 128 give Count 7, and 7 × 128 = 896 leaves a 104-pixel background strip on the right
            ' and bottom.
            Dim Piece As Integer = Math.Min(collage_Convert_Image_Size, Size)
            Dim Count As Integer = Size \ Piece
            Using bmp As New Bitmap(Size, Size)
                Using g As Graphics = Graphics.FromImage(bmp)
                    g.Clear(Output_Background_Color)
                    g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                    'フォルダの画像を、左上から順に繰り返し敷き詰める
                    For i As Integer = 0 To Count * Count - 1
                        Dim fName As String = Files(i Mod Files.Count)
                        ' An image that fails to load leaves its tile as background, and the loop
                        ' goes on.
                        Try
                            Using img As Image = If(Path.GetExtension(fName).ToLower = ".webp", Webp_Convert_Decode(fName, Nothing), Image.FromFile(fName))
                                g.DrawImage(img, (i Mod Count) * Piece, (i \ Count) * Piece, Piece, Piece)
                            End Using
                        Catch ex As Exception
                        End Try
                        Application.DoEvents()
                    Next
                End Using
                ' The trailing separator is trimmed so that "C:\pics\cats\" yields "cats". If no
                ' name remains, "collage" is used. Folders with the same last name save to the
                ' same file, and the later one replaces the earlier.
                Dim Out_Name As String = Path.GetFileName(Group(0).TrimEnd(Path.DirectorySeparatorChar))
                If Out_Name = "" Then Out_Name = "collage"
                Try
                    ' Made_Count rises only after a successful save. Save errors are ignored.
                    bmp.Save(Path.Combine(Output_Path, Out_Name & ".png"), Imaging.ImageFormat.Png)
                    Made_Count += 1
                Catch ex As Exception
                End Try
            End Using
        Next
        Return Made_Count
    End Function

    Private Sub frmImg_collage_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' Disposes the form on close, so a new instance is needed to show it again.
        Me.Dispose()
    End Sub
End Class
