' Shows a preview window for either a single sample thumbnail or a whole output layout, depending
' on Preview_Mode_Flg. Load builds the image from shared settings and helper routines, puts it in
' PictureBox1, and sizes and centres the form from that image. If building fails, it falls back to
' a drawn sample picture. Control_Visible_Set lays out PictureBox1 inside Panel1 from the two flag
' fields. The closing handlers release the image and the controls before the form itself is
' disposed.
Option Strict On
Option Explicit On
Option Infer Off
Public Class frmPreview
    ''' <summary>
    ''' 0 selects the scaled, centred layout in Control_Visible_Set; any other value makes the
    ''' picture fill the form.
    ''' </summary>
    Private Picture_SizeMode_Flg As Byte = 0
    ''' <summary>
    ''' Scale in percent for the 0 layout: a 400-pixel-wide image at 150 becomes 600 pixels wide.
    ''' </summary>
    Private Picture_Zoom_Flg As Integer = 0
    Private bf_Width As Integer
    Private bf_Height As Integer
    Private Resizing_Flg As Boolean
    ''' <summary>
    ''' Runs after FormClosing has already disposed the image and child controls.
    ''' </summary>
    Private Sub frmプレビュー用_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        Me.Dispose()
        Me.DestroyHandle()
    End Sub

    Private Sub frmプレビュー用_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' The image is disposed before the PictureBox so its bitmap is released even if the
        ' control keeps no further reference.
        If PictureBox1.Image IsNot Nothing Then PictureBox1.Image.Dispose()
        PictureBox1.Image = Nothing
        MenuStrip1.Dispose()
        ToolStripContainer1.Dispose()
        PictureBox1.Dispose()
        Panel1.Dispose()
    End Sub

    Private Sub frmプレビュー用_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()

    End Sub

    Private Sub frmプレビュー用_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Info_Draw_String As String

        Try
            ' If building the localized title throws, the catch below still gives the window a
            ' plain title.
            Me.Text = (If(English_lang_Flg = False, Application.ProductName & " " & If(Preview_Mode_Flg = 0, "サムネイル・", "配置の") & "プレビュー", Message_English_Change(173)))
            Icon = My.Resources._2012_08_24_tsu_122 '配布用(表示あり)

        Catch ex As Exception
            Me.Text = " プレビュー"
        End Try
        Font_Change_Sub(Me, Mono_Runtime_FontName)
        If English_lang_Flg = True Then Text_English_Change(Me)
        With PictureBox1
            Info_Draw_String = ""
            ' Values outside 0 to 3 leave the text empty, the same as case 0.
            Select Case thumbnail_Info_Flg
                Case 0
                    Info_Draw_String = ""
                Case 1
                    Info_Draw_String = "0"
                Case 2
                    Info_Draw_String = (If(English_lang_Flg = False, "プレビュー", Message_English_Change(173))) & ".jpg"
                Case 3
                    Info_Draw_String = ((If(English_lang_Flg = False, "プレビュー", Message_English_Change(173))))
            End Select
            Try
                .Left = 0
                .Top = 0
                ' 0 previews one thumbnail made from a resource image; any other value previews
                ' the full page layout.
                If Preview_Mode_Flg = 0 Then
                    Dim tmp_Bmp As Bitmap = thumbnail_Image_Get(My.Resources._2012_08_24_tsu_12, Info_Draw_String)
                    ' The film-strip step only runs when a strip height is set, and the 90-degree
                    ' rotation is applied after it.
                    If posFilm_HeightSize > 0 Then tmp_Bmp = posFilm_Image_Set(tmp_Bmp, 0)
                    If Output_Image_90Rotate_Flg = 1 Then tmp_Bmp.RotateFlip(RotateFlipType.Rotate90FlipNone)
                    ' The form gets the image size plus a margin, capped at 75% of the working
                    ' area: with a 1920-pixel area the cap is 1440, so an 800-pixel image gives
                    ' 860.
                    Me.Width = If(tmp_Bmp.Width < Screen.PrimaryScreen.WorkingArea.Width * 0.75, tmp_Bmp.Width + 60, CInt(Screen.PrimaryScreen.WorkingArea.Width * 0.75))
                    Me.Height = If(tmp_Bmp.Height < Screen.PrimaryScreen.WorkingArea.Height * 0.75, tmp_Bmp.Height + 120, CInt(Screen.PrimaryScreen.WorkingArea.Height * 0.75))
                    PictureBox1.SizeMode = PictureBoxSizeMode.AutoSize
                    PictureBox1.Width = tmp_Bmp.Width + 10
                    PictureBox1.Height = tmp_Bmp.Height + 30
                    ' A copy goes into the PictureBox so the temporary bitmap can be disposed
                    ' straight away.
                    .Image = CType(tmp_Bmp.Clone, Image)
                    tmp_Bmp.Dispose()
                    tmp_Bmp = Nothing
                Else
                    Dim title_height As Integer = 0
                    If Title_Draw_Flg = 1 Then
                        ' A Graphics object is only needed to measure the title text, so one is
                        ' borrowed from a resource image and released at once.
                        Using base_Img As Image = My.Resources.下地データ, dummy_grp As Graphics = Graphics.FromImage(base_Img)
                            title_height = CInt(dummy_grp.MeasureString(Title_Draw_Text, Title_Draw_Font).Height)
                            dummy_grp.Dispose()
                        End Using
                    End If
                    Dim Blank_Space_Size As Integer
                    Blank_Space_Size = thumbnail_Blank_Space
                    If waku_info_str_Flg = 3 Then Blank_Space_Size = 0
                    Dim BikouRan_width As Integer
                    BikouRan_width = If(BikouRan_Flg = 0, 0, CInt(modINI.BikouRan_width))
                    Dim Thumbnail_Col_Num As Integer
                    ' Each column takes a thumbnail plus a gap plus the BikouRan width, and one
                    ' extra gap is added because the last column needs none: (1000+10)\(180+10+0)
                    ' = 5 columns.
                    Thumbnail_Col_Num = (Output_width + Blank_Space_Size) \ (thumbnail_width + Blank_Space_Size + BikouRan_width)
                    Dim Thumbnail_Row_Num As Integer
                    ' The title height is taken off the page unless Output_Image_Format is 5:
                    ' (800-40+10)\(150+10) = 4 rows.
                    Thumbnail_Row_Num = ((Output_height - (If(Output_Image_Format = 5, 0, title_height))) + Blank_Space_Size) \ (thumbnail_height + Blank_Space_Size)
                    ' An empty name array with one slot per cell (5 x 4 = 20 here) is passed with
                    ' mode 3 and this form. PictureBox1.Image is read on the next lines, so it
                    ' must be set by then; if it is not, the exception is caught and the fallback
                    ' below runs.
                    Output_Image_Making(New String(Thumbnail_Col_Num * Thumbnail_Row_Num - 1) {}, 3, Me)
                    .SizeMode = PictureBoxSizeMode.Zoom
                    .Dock = DockStyle.Fill
                    Me.Width = If(PictureBox1.Image.Width < Screen.PrimaryScreen.WorkingArea.Width * 0.75, PictureBox1.Image.Width + 60, CInt(Screen.PrimaryScreen.WorkingArea.Width * 0.75))
                    Me.Height = If(PictureBox1.Image.Height < Screen.PrimaryScreen.WorkingArea.Height * 0.75, PictureBox1.Image.Height + 120, CInt(Screen.PrimaryScreen.WorkingArea.Height * 0.75))
                End If
                ' The position is centred within the primary screen's working-area size.
                Me.Left = (Screen.PrimaryScreen.WorkingArea.Width - Me.Width) \ 2
                Me.Top = (Screen.PrimaryScreen.WorkingArea.Height - Me.Height) \ 2
            Catch ex As Exception
            End Try

            Try
                ' The fallback runs whenever neither branch produced an image, including after a
                ' swallowed exception.
                If PictureBox1.Image Is Nothing Then
                    Using tmp_Bmp As New Bitmap(314, 235)
                        Using grp As Graphics = Graphics.FromImage(tmp_Bmp)
                            grp.FillRectangle(Brushes.LightSteelBlue, 0, 0, 314, 235)
                            grp.FillRectangle(Brushes.MediumSeaGreen, 30, 30, 70, 70)
                            grp.DrawEllipse(Pens.Salmon, -50, -60, 300, 200)
                            Using fnt As New Font(Me.Font.Name, 60, FontStyle.Bold)
                                grp.DrawString("あ", fnt, Brushes.DarkGreen, 200, 150)
                            End Using
                            grp.Dispose()
                            ' A clone is passed so the Using block can dispose tmp_Bmp without
                            ' touching the image the PictureBox receives.
                            PictureBox1.Image = thumbnail_Image_Get(CType(tmp_Bmp.Clone, Bitmap), Info_Draw_String)
                        End Using
                        tmp_Bmp.Dispose()
                    End Using
                End If
            Catch ex As Exception
            End Try
        End With
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
    End Sub

    Private Sub Panel1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel1.Click
    End Sub
    Private Sub 終了ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' In mode 0 the PictureBox is undocked and sized to the zoom percentage, then centred in the
    ''' content panel. Offsets are clamped at 0, so an image wider than the panel starts at the left
    ''' edge (a 600-wide picture in a 500-wide panel gives -50, clamped to 0). Any other mode docks
    ''' it to fill the form. Layout is suspended around these changes so they are applied together.
    ''' </summary>
    Private Sub Control_Visible_Set()
        Me.SuspendLayout()
        Select Case Picture_SizeMode_Flg
            Case 0
                PictureBox1.SizeMode = PictureBoxSizeMode.Zoom
                PictureBox1.Dock = DockStyle.None
                If PictureBox1.Image IsNot Nothing Then
                    PictureBox1.Width = (PictureBox1.Image.Width * Picture_Zoom_Flg) \ 100
                    PictureBox1.Height = (PictureBox1.Image.Height * Picture_Zoom_Flg) \ 100
                    Panel1.Width = Me.ToolStripContainer1.ContentPanel.ClientRectangle.Width
                    Panel1.Height = (Me.ToolStripContainer1.ContentPanel.ClientRectangle.Height - Panel1.Top)
                    PictureBox1.Left = ((Me.ToolStripContainer1.ContentPanel.ClientRectangle.Width - CInt(PictureBox1.Width)) \ 2)
                    If PictureBox1.Left < 0 Then PictureBox1.Left = 0
                    PictureBox1.Top = (Me.ToolStripContainer1.ContentPanel.ClientRectangle.Height - CInt(PictureBox1.Height)) \ 2

                    If PictureBox1.Top < 0 Then PictureBox1.Top = 0
                End If
            Case Else
                PictureBox1.SizeMode = PictureBoxSizeMode.Zoom
                PictureBox1.Dock = DockStyle.Fill
                Panel1.Width = Me.ClientRectangle.Width
                Panel1.Height = (Me.ClientRectangle.Height - Panel1.Top)
        End Select
        ' The client size is recorded after each layout pass.
        bf_Width = Me.ClientRectangle.Width
        bf_Height = Me.ClientRectangle.Height
        Me.ResumeLayout()
        PictureBox1.Refresh()
    End Sub
End Class
