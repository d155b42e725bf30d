''' <summary>
''' Lets the user pick images, either one folder or several files, unless a file list is already
''' queued, then converts them to a PDF on a background thread and reports how that went. Load fills
''' Output_pdf_Path and starts t_Convert_Image_to_PDF running Convert_Image_to_PDF, then enables
''' Timer1. Each Tick shows Convert_Image_to_PDF_State_str until the thread ends, then reads
''' Convert_Image_to_PDF_ret to decide what to tell the user. Single_Move_Flg records whether this
''' form chose the files itself, which is the only case where a result is reported. Closing the form
''' while the thread is alive aborts the conversion.
''' </summary>
Public Class frmPDFConvert

    Private Sub Form1_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

        ' Reached both from the cancel button and from a normal window close, so a conversion
        ' still running is stopped through PDF_File_Making_Abort_Sub before the timer and controls
        ' are disposed.
        If t_Convert_Image_to_PDF.IsAlive Then
            PDF_File_Making_Abort_Sub()
        End If

        Timer1.Dispose()
        Button1.Dispose()
        Me.Dispose()
        Me.DestroyHandle()
    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            ' If building the title or loading the icon throws, a plain title is used and loading
            ' goes on.
            Me.Text = If(English_lang_Flg = False, Application.ProductName() & " PDF変換中....", Message_English_Change(128))
            Me.Icon = My.Resources._2012_08_24_tsu_122

        Catch ex As Exception
            Me.Text = " PDF変換中...."

        End Try

        Call Font_Change_Sub(Me, Mono_Runtime_FontName)
        Try
            ' A non-empty Convert_Image_FilePath_List means the files were queued before this form
            ' opened, so no dialog is shown, Single_Move_Flg is False, and the form later closes
            ' without any message or sound.
            If Convert_Image_FilePath_List.Count <= 0 Then
                ' PDF_Input_Flg = 1 selects folder mode, and any other value uses the multi-select
                ' file dialog.
                If PDF_Input_Flg = 1 Then
                    Using folder As New FolderBrowserDialog
                        If English_lang_Flg = False Then
                            folder.Description = "内容の画像をPDFに変換するフォルダを指定して下さい"
                        Else
                            folder.Description = Message_English_Change(129)
                        End If

                        If IO.Directory.Exists(Last_Input_Path) Then
                            folder.SelectedPath = Last_Input_Path
                        End If
                        folder.ShowNewFolderButton = False
                        If folder.ShowDialog(Me) = vbOK Then
                            Dim StrPath2 As String = folder.SelectedPath

                            ' Only the files directly inside the chosen folder are passed, with no
                            ' subfolders. A False return means none of them could be processed,
                            ' and the form closes.
                            If File_List_Check_and_Start(IO.Directory.GetFiles(StrPath2), False, True, Me) = False Then
                                If Msgbox_Show_Flg = 1 Then
                                    MessageBox.Show(If(English_lang_Flg = False, "選択したパス" & vbCrLf_str & StrPath2 & vbCrLf_str & "には、処理が出来る画像ファイルが、ありませんでした。", StrPath2 & Environment.NewLine & Message_English_Change(131)), "処理可能ファイル=ZERO", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                End If
                                GoTo Close_Control_Exit
                            End If

                            ' The PDF is named after the folder, so a folder C:\scans\trip gives
                            ' "trip.pdf", which goes through FilePath_Combine.
                            Output_pdf_Path = FilePath_Combine(IO.Path.GetFileName(StrPath2) & ".pdf")
                            Last_Input_Path = StrPath2

                        Else
                            GoTo Close_Control_Exit
                        End If
                    End Using
                Else
                    Using openDlg = New OpenFileDialog
                        If English_lang_Flg = True Then
                            openDlg.Filter = "Image|*.jpg;*.jpeg;*.bmp;*.gif;*.png;*.webp;*.tif|zip(Only one and including image)|*.zip"
                            openDlg.Title = Message_English_Change(130)
                        Else
                            openDlg.Filter = "画像ファイル|*.jpg;*.jpeg;*.bmp;*.gif;*.png;*.webp;*.tif|画像入zip(１つだけ認識可)|*.zip"
                            openDlg.Title = "pdfに変換する複数の画像を選択してください"
                        End If
                        openDlg.FilterIndex = 1 ' User select Index
                        'ファイルは複数選択可能 
                        openDlg.Multiselect = True
                        If openDlg.ShowDialog() = vbOK Then
                            ' The name comes from the first selected file, before the list is
                            ' checked, so picking a.jpg and b.png gives "a.pdf".
                            Output_pdf_Path = FilePath_Combine(IO.Path.GetFileNameWithoutExtension(openDlg.FileNames(0)) & ".pdf")

                            If File_List_Check_and_Start(openDlg.FileNames, False, True, Me) = False Then
                                If Msgbox_Show_Flg = 1 Then
                                    MessageBox.Show(If(English_lang_Flg = False, "選択したパスには、処理が出来るファイルが、ありませんでした。", Message_English_Change(132)), "処理可能ファイル=0", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                End If
                                GoTo Close_Control_Exit
                            End If
                        Else
                            GoTo Close_Control_Exit
                        End If
                    End Using
                End If
                ' The cancel flag is cleared so that a cancel left over from an earlier run does
                ' not hide this run's error message.
                Output_Image_Make_Cancel_Flg = False
                Single_Move_Flg = True
            Else
                Single_Move_Flg = False
            End If

        Catch ex As Exception
            MessageBox.Show("※予測していなかった大きなエラー：" & vbCrLf_str & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            GoTo Close_Control_Exit
        End Try

        t_Convert_Image_to_PDF = New System.Threading.Thread(AddressOf Convert_Image_to_PDF)
        ' As a background thread, the worker cannot keep the process alive after the forms close.
        t_Convert_Image_to_PDF.IsBackground = True

        t_Convert_Image_to_PDF.Start()

        ' The timer starts only once the thread exists, because Tick reads
        ' t_Convert_Image_to_PDF.IsAlive.
        Timer1.Enabled = True
        Exit Sub

Close_Control_Exit:

        ' Closed from the message loop once the dialog runs: FormClosed disposes the form, and a
        ' form disposed inside its Load makes ShowDialog throw.
        Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick

        If t_Convert_Image_to_PDF.IsAlive Then
            Label1.Text = Convert_Image_to_PDF_State_str

        Else
            Timer1.Enabled = False

            If Single_Move_Flg = True Then
                If Msgbox_Show_Flg = 1 Then
                    ' A positive return is the number of images converted and is shown in the
                    ' prompt, for example "5" followed by the output path.
                    If Convert_Image_to_PDF_ret > 0 Then
                        ' Briefly making the form TopMost and calling SetForegroundWindow brings
                        ' it to the front so the completion prompt is not hidden behind other
                        ' windows.
                        Me.Activate()
                        Me.TopMost = True
                        SetForegroundWindow(Me.Handle)
                        Me.TopMost = False

                        If MessageBox.Show(Me, If(English_lang_Flg = False, Convert_Image_to_PDF_ret.ToString & "個の画像を、変換しました。" & vbCrLf_str & "出来たファイルを、開きますか？" & vbCrLf_str & Output_pdf_Path, Convert_Image_to_PDF_ret.ToString & vbCrLf_str & Message_English_Change(133) & Environment.NewLine & Output_pdf_Path), "処理完了", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = vbYes Then

                            If IO.File.Exists(Output_pdf_Path) Then
                                Try
                                    System.Diagnostics.Process.Start(New ProcessStartInfo(Output_pdf_Path) With {.UseShellExecute = True})
                                Catch ex As Exception
                                    MessageBox.Show(If(English_lang_Flg = False, "開くファイルが見つかりませんでした。", Message_English_Change(1)), "ファイル不明", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                End Try
                            Else
                                MessageBox.Show(If(English_lang_Flg = False, "開くファイルが見つかりませんでした。", Message_English_Change(1)), "ファイル不明", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            End If
                        End If
                    Else
                        ' After a user cancel, no failure message is shown. A return of -99 gets
                        ' the "no usable image" warning, and any other value of zero or below gets
                        ' the general error with its number.
                        If Output_Image_Make_Cancel_Flg = False Then
                            If Convert_Image_to_PDF_ret = -99 Then
                                MessageBox.Show((If(English_lang_Flg = False, "処理できる画像ファイルの指定が、ありませんでした。" & vbCrLf_str & "番号：", Message_English_Change(132) & vbCrLf_str)) & Convert_Image_to_PDF_ret.ToString, "画像ファイル指定がなし", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Else
                                MessageBox.Show((If(English_lang_Flg = False, "処理に不具合があります。" & vbCrLf_str & "番号：", Message_English_Change(134) & vbCrLf_str)) & Convert_Image_to_PDF_ret.ToString, "不具合があります", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End If
                        End If
                    End If
                Else
                    ' When message boxes are turned off, a beep signals success and an exclamation
                    ' sound signals anything else.
                    If Convert_Image_to_PDF_ret > 0 Then
                        My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Beep)
                    Else
                        My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Exclamation)
                    End If
                End If
            End If
            ' The thread has already finished here, so the IsAlive check in FormClosed does not
            ' abort anything.
            Me.Close()
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' The cancel flag is set before Close, so the abort in FormClosed counts as a cancel.
        Output_Image_Make_Cancel_Flg = True
        Me.Close()
    End Sub
End Class
