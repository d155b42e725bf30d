' Converts a set of images into one PDF on a worker thread while this form shows progress and then
' reports the result. On load, if Convert_Image_FilePath_List is empty, the user picks either a
' folder (PDF_Input_Flg = 1) or several image files. The choice goes to File_List_Check_and_Start,
' and Output_pdf_Path is built from the folder name or the first file name. If the list already
' holds entries, no dialog is shown and Single_Move_Flg is False. t_Convert_Image_to_PDF then runs
' Convert_Image_to_PDF while Timer1 copies Convert_Image_to_PDF_State_str into Label1, and once
' the thread ends Timer1 reports Convert_Image_to_PDF_ret and closes the form.
Imports System.IO
Public Class frmPDFConvert一覧

    Private Sub Form1_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Only a worker that is still alive is aborted here, as happens when the window or the
        ' cancel button closes the form mid-conversion; PDF_File_Making_Abort_Sub is then asked to
        ' handle the stop.
        If t_Convert_Image_to_PDF.IsAlive Then
            t_Convert_Image_to_PDF.Abort()
            PDF_File_Making_Abort_Sub()    '中止依頼
        End If
        Timer1.Dispose()
        Button1.Dispose()
        Dispose()
        Me.DestroyHandle()
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' If the title or icon cannot be set, the title falls back to text without the product
            ' name.
            Me.Text = Application.ProductName & " PDF変換中...."
            Me.Icon = Global.画像一覧の画像を作成するソフト.My.Resources.Resources._2012_08_24_津_12
        Catch ex As Exception
            Me.Text = " PDF変換中...."
        End Try


        Try
            ' An empty list means the form was opened for interactive use. A filled list means the
            ' caller prepared the files, so the dialogs are skipped and Single_Move_Flg stays
            ' False, which silences every completion message and sound in Timer1_Tick.
            If Convert_Image_FilePath_List.Count <= 0 Then
                If PDF_Input_Flg = 1 Then
                    'フォルダ指定
                    Using fbd As New FolderBrowserDialog

                        '上部に表示する説明テキストを指定する
                        fbd.Description = "内容の画像をPDFに変換するフォルダを指定して下さい"
                        'デフォルトのフォルダを指定する
                        If Directory.Exists(Last_Input_Path) Then
                            ' The dialog reopens at the last used folder, but only if that folder
                            ' still exists.
                            fbd.SelectedPath = Last_Input_Path
                        End If

                        'ユーザーが新しいフォルダを作成できるようにする
                        'デフォルトでTrue
                        fbd.ShowNewFolderButton = False
                        'ダイアログを表示する
                        If fbd.ShowDialog(Me) = DialogResult.OK Then
                            Dim Select_Folder_str As String
                            Select_Folder_str = fbd.SelectedPath
                            ' Directory.GetFiles returns only the files directly in the folder,
                            ' not subfolders. A False result means nothing could be processed, so
                            ' the form closes; the warning appears only when Msgbox_Show_Flg is 1.
                            If File_List_Check_and_Start(Directory.GetFiles(Select_Folder_str), False, True) = False Then
                                If Msgbox_Show_Flg = 1 Then
                                    System.Windows.Forms.MessageBox.Show("選択したパス" & vbCrLf_str & Select_Folder_str & vbCrLf_str & "には、処理が出来る画像ファイルが、ありませんでした。", _
                                                                         "処理可能ファイル=ZERO", _
                                                                         System.Windows.Forms.MessageBoxButtons.OK, _
                                                                         System.Windows.Forms.MessageBoxIcon.Exclamation)
                                End If
                                GoTo Err_Close
                            End If
                            ' The PDF takes the folder's name, e.g. a chosen folder "trip" gives
                            ' "trip.pdf" passed to FilePath_Combine. Last_Input_Path is updated
                            ' only after the check succeeded.
                            Output_pdf_Path = FilePath_Combine(System.IO.Path.GetFileName(Select_Folder_str) & ".pdf")
                            Last_Input_Path = Select_Folder_str
                        Else
                            GoTo Err_Close
                        End If
                    End Using
                Else
                    Using oFileDialog As New OpenFileDialog
                        'ダイアログボックスのタイトルを指定する
                        oFileDialog.Filter = "画像ファイル(*.jpg;*.png;*.gif;*.bmp)|*.jpg;*.jpeg;*.png;*.gif;*.bmp"
                        oFileDialog.FilterIndex = 1
                        oFileDialog.Title = "pdfに変換する複数の画像を選択してください"
                        oFileDialog.Multiselect = True
                        'ダイアログ ボックスを表示する
                        If oFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                            ' Here the name is taken before the check, from the first entry of
                            ' FileNames, e.g. "a.jpg" gives "a.pdf".
                            Output_pdf_Path = FilePath_Combine(System.IO.Path.GetFileNameWithoutExtension(oFileDialog.FileNames(0)) + ".pdf")
                            If File_List_Check_and_Start(oFileDialog.FileNames, False, True) = False Then
                                If Msgbox_Show_Flg = 1 Then
                                    System.Windows.Forms.MessageBox.Show("選択したパスには、処理が出来るファイルが、ありませんでした。", _
                                                                         "処理可能ファイル=0", _
                                                                         System.Windows.Forms.MessageBoxButtons.OK, _
                                                                         System.Windows.Forms.MessageBoxIcon.Exclamation)
                                End If
                                GoTo Err_Close
                            End If
                        Else
                            GoTo Err_Close
                        End If
                    End Using
                End If

                ' Clearing the flag keeps a cancel left from an earlier run from being read in
                ' Timer1_Tick as a cancel of this run.
                Output_Image_Make_Cancel_Flg = False
                Single_Move_Flg = True
            Else
                Single_Move_Flg = False
            End If
        Catch ex As Exception
            ' Any exception while choosing input is shown, and the form closes without starting
            ' the worker.
            System.Windows.Forms.MessageBox.Show("※予測していなかった大きなエラー：" & vbCrLf_str & ex.Message, _
                                                 "エラー", _
                                                 System.Windows.Forms.MessageBoxButtons.OK, _
                                                 System.Windows.Forms.MessageBoxIcon.Error)
            GoTo Err_Close
        End Try
        ' As a background thread, the worker does not keep the process running after the UI exits.
        t_Convert_Image_to_PDF = New System.Threading.Thread(AddressOf Convert_Image_to_PDF)
        t_Convert_Image_to_PDF.IsBackground = True
        t_Convert_Image_to_PDF.Start()
        Timer1.Enabled = True
        Exit Sub
        'エラー時の処理用
Err_Close:
        ' Every failed check, cancelled dialog or exception jumps here, so the form closes without
        ' a worker ever being started by this load.
        Me.Close()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If t_Convert_Image_to_PDF.IsAlive Then
            Label1.Text = Convert_Image_to_PDF_State_str
        Else
            ' The timer is stopped first because the modal message boxes below keep pumping
            ' messages, and further ticks would otherwise re-enter this branch.
            Timer1.Enabled = False
            If Single_Move_Flg = True Then
                If Msgbox_Show_Flg = 1 Then
                    '処理をする
                    If Convert_Image_to_PDF_ret > 0 Then
                        If MessageBox.Show(Convert_Image_to_PDF_ret.ToString & "個の画像を、変換しました。" & vbCrLf_str & _
                                           "出来たファイルを、開きますか？" & vbCrLf_str & Output_pdf_Path, _
                                           "処理完了", _
                                           MessageBoxButtons.YesNo, _
                                           MessageBoxIcon.Information) = System.Windows.Forms.DialogResult.Yes Then
                            ' On success the jump skips the not-found message. A missing file or
                            ' an exception from Process.Start both fall through to it.
                            If File.Exists(Output_pdf_Path) Then
                                Try
                                    Process.Start(Output_pdf_Path)
                                    GoTo Open_End
                                Catch ex As Exception

                                End Try
                            End If
                            MessageBox.Show("開くファイルが見つかりませんでした。", _
                                            "ファイル不明", _
                                            MessageBoxButtons.OK, _
                                            MessageBoxIcon.Exclamation)
Open_End:
                        End If
                    Else
                        ' For a result of zero or below, a user cancel shows nothing, -99 shows
                        ' the no-input message, and any other value is shown as an error number.
                        If Output_Image_Make_Cancel_Flg = True Then
                            'キャンセルボタンが、押されたとき

                        Else
                            If Convert_Image_to_PDF_ret = -99 Then
                                MessageBox.Show("処理できる画像ファイルの指定が、ありませんでした。" & vbCrLf_str & _
                                                "番号：" & Convert_Image_to_PDF_ret.ToString, _
                                                "画像ファイル指定がなし", _
                                                MessageBoxButtons.OK, _
                                                MessageBoxIcon.Exclamation)
                            Else
                                MessageBox.Show("処理に不具合があります。" & vbCrLf_str & _
                                                "番号：" & Convert_Image_to_PDF_ret.ToString, _
                                                "不具合があります", _
                                                MessageBoxButtons.OK, _
                                                MessageBoxIcon.Error)
                            End If

                        End If
                    End If
                Else
                    '音
                    If Convert_Image_to_PDF_ret > 0 Then
                        ' Without message boxes, the outcome is signalled only by sound: Beep for
                        ' success, Exclamation otherwise.
                        My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Beep)
                    Else
                        My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Exclamation)
                    End If
                End If
            End If
            t_Convert_Image_to_PDF.Abort()
            Me.Close()
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The flag is set before Close, whose FormClosed handler aborts a worker that is still
        ' running.
        Output_Image_Make_Cancel_Flg = True
        Me.Close()
    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub
End Class
