''' <summary>
''' Shows a preview of the thumbnail image. The window is sized from thumbnail_width and
''' thumbnail_height, capped at three quarters of the primary screen's working area, and centred.
''' The image comes from thumbnail_Image_Get applied to a resource bitmap, with a suffix chosen by
''' thumbnail_Info_Flg, optionally passed through posFilm_Image_Set and turned 90 degrees. If that
''' yields no image, a drawn sample bitmap is used instead. Escape or the exit menu closes the form.
''' </summary>
Public Class frmプレビュー用

    Private Sub frmプレビュー用_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Dispose()
        Me.DestroyHandle()
    End Sub

    Private Sub frmプレビュー用_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        MenuStrip1.Dispose()
        ToolStripContainer1.Dispose()
        PictureBox1.Dispose()
        Panel1.Dispose()

    End Sub

    Private Sub frmプレビュー用_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub


    Private Sub frmプレビュー用_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            Me.Text = Application.ProductName & " プレビュー"
            Me.Icon = Global.画像一覧の画像を作成するソフト.My.Resources.Resources._2012_08_24_津_12
        Catch ex As Exception
            Me.Text = " プレビュー"
        End Try

        'これで位置をずらす
        Try
            PictureBox1.Left = 0
            PictureBox1.Top = 0
            ' With a working area 1920 wide the cap is 1440, so an 800-wide thumbnail gives a
            ' 860-wide window and a 1600-wide one gives 1440. Height works the same way, with 120
            ' added.
            Me.Width = If(thumbnail_width < Screen.PrimaryScreen.WorkingArea.Width * 0.75, _
                          thumbnail_width + 60, _
                          Screen.PrimaryScreen.WorkingArea.Width * 0.75)
            Me.Height = If(thumbnail_height < Screen.PrimaryScreen.WorkingArea.Height * 0.75, _
                           thumbnail_height + 120, _
                           Screen.PrimaryScreen.WorkingArea.Height * 0.75)
            ' The picture box is sized from the thumbnail alone, so it can be larger than a capped
            ' window.
            PictureBox1.Width = thumbnail_width + 10
            PictureBox1.Height = thumbnail_height + 30
            '中央に表示
            Me.Left = (Screen.PrimaryScreen.WorkingArea.Width - Me.Width) \ 2
            Me.Top = (Screen.PrimaryScreen.WorkingArea.Height - Me.Height) \ 2
        Catch ex As Exception

        End Try
        Dim txt_sfx As String
        txt_sfx = ""
        ' Values other than 0 to 3 leave the suffix empty, the same as 0.
        Select Case thumbnail_Info_Flg
            Case 0
                txt_sfx = ""
            Case 1
                txt_sfx = "0"
            Case 2
                txt_sfx = "プレビュー.jpg"
            Case 3
                txt_sfx = "プレビュー"

        End Select

        Dim picture_info As Bitmap
        Try
            picture_info = thumbnail_Image_Get(Global.画像一覧の画像を作成するソフト.My.Resources.Resources._2012_08_24_津_121, txt_sfx)
            ' The film overlay is added only when posFilm_HeightSize is positive. After rotation,
            ' width and height swap, so the picture box is resized to match.
            If posFilm_HeightSize > 0 Then
                picture_info = posFilm_Image_Set(picture_info, 0)
            End If
            If Output_Image_90Rotate_Flg = 1 Then
                picture_info.RotateFlip(RotateFlipType.Rotate90FlipNone)
                PictureBox1.Width = picture_info.Width + 10
                PictureBox1.Height = picture_info.Height + 30
            End If
            ' The previous image is disposed, and a clone is assigned so that picture_info can be
            ' disposed right after.
            If PictureBox1.Image IsNot Nothing Then PictureBox1.Image.Dispose()
            PictureBox1.Image = Nothing
            PictureBox1.Image = CType(picture_info.Clone, Image)
            picture_info.Dispose()
            picture_info = Nothing
        Catch ex As Exception

        End Try

        Try
            '画像が無ければ、文字を表示
            If PictureBox1.Image Is Nothing Then
                Using bmp As New Bitmap(314, 235)
                    Using g As Graphics = Graphics.FromImage(bmp)
                        g.FillRectangle(Brushes.LightSteelBlue, 0, 0, 314, 235)
                        g.FillRectangle(Brushes.MediumSeaGreen, 30, 30, 70, 70)
                        g.DrawEllipse(Pens.Salmon, -50, -60, 300, 200)
                        Using fnt As New Font(Me.Font.Name, 60, FontStyle.Bold)
                            g.DrawString("あ", fnt, Brushes.DarkGreen, 200, 150)
                        End Using
                        g.Dispose()

                        PictureBox1.Image = CType(thumbnail_Image_Get(bmp.Clone, txt_sfx), Image)
                    End Using
                    bmp.Dispose()
                End Using

            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

    End Sub

    Private Sub Panel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel1.Click

    End Sub

    Private Sub 終了ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 終了ToolStripMenuItem.Click
        Me.Close()
    End Sub
End Class
