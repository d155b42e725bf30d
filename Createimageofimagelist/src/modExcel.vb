' Builds an Excel workbook that lays out thumbnails in a grid across printable pages, driving
' Excel through late-bound COM calls. The main routine sizes a grid from the output settings, lays
' down an empty workbook from a resource, and builds one cell block per thumbnail. It then copies
' that block across and down, and inserts each thumbnail as a picture into its block. Finally it
' sets up A4 page layout, headers and page breaks. Helpers convert pixels to Excel column widths
' and centimeters, read screen DPI, apply borders, and produce the caption text. The Excel process
' ID is captured early so the process can be ended after saving, even if the run fails.
Imports System.IO
Imports System.Text
Imports System.Runtime.InteropServices
Imports System.Drawing.Imaging
Imports Microsoft.Win32
Imports System.Reflection.Metadata
Imports Microsoft.VisualBasic.Logging

#Disable Warning CA1416
Module modExcel
    ''' <summary>
    ''' Set to 1 to draw the thumbnail outline and background on the picture shape itself. Any other
    ''' value draws the outline as cell borders and insets the picture inside the cell.
    ''' </summary>
    Public Excel_Shape_Waku_Flg As Byte = 0

    ''' <summary>
    ''' Placement value that makes inserted pictures move and resize with their cells when rows or
    ''' columns change.
    ''' </summary>
    Const xlMoveAndSize As Short = 1

    ''' <summary>
    ''' Fills the process ID of the thread that owns a window. It is used to find the Excel process
    ''' from its main window handle.
    ''' </summary>
    <DllImport("user32.dll", SetLastError:=True, CharSet:=CharSet.Auto)>
    Private Function GetWindowThreadProcessId(
        ByVal hwnd As Integer,
        <[In](), Out()> ByRef lpdwProcessId As Integer) As Integer
    End Function

    ''' <summary>
    ''' IsWindowVisible and ShowWindow are used in the image loop to keep Excel's window hidden
    ''' while the workbook is being filled.
    ''' </summary>
    <DllImport("user32")> Private Function IsWindowVisible(ByVal hWnd As Int32) As Boolean
    End Function
    <DllImport("user32.dll", SetLastError:=True, CharSet:=CharSet.Auto)>
    Private Function ShowWindow(hwnd As Integer, nCmdShow As Integer) As Boolean
    End Function

    Const SW_HIDE As Integer = 0

    ''' <summary>
    ''' GetDC, ReleaseDC and GetDeviceCaps are used by DPI_Return to read the screen's logical DPI.
    ''' </summary>
    <DllImport("user32.dll")>
    Public Function GetDC(ByVal hwnd As IntPtr) As IntPtr
    End Function

    <DllImport("user32.dll")>
    Public Function ReleaseDC(ByVal hwnd As IntPtr, ByVal hdc As IntPtr) As Boolean
    End Function

    <DllImport("gdi32.dll")>
    Public Function GetDeviceCaps(ByVal hdc As IntPtr, ByVal nIndex As Integer) As Integer
    End Function

    ''' <summary>
    ''' Index values passed to GetDeviceCaps to read the screen resolution in pixels.
    ''' </summary>
    Const HORZRES As Integer = 8
    Const VERTRES As Integer = 10
    Const LOGPIXELSX = 88    ' Logical pixels/inch in X
    Const LOGPIXELSY = 90    ' Logical pixels/inch in Y

    ''' <summary>
    ''' Default output path only. Output_ExcelFile_Making replaces it with the output folder and
    ''' prefix before any file is written.
    ''' </summary>
    Private excelFileName As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory), "test.xlsx")

    ''' <summary>
    ''' Set to True once the workbook is open and the progress window is about to be shown.
    ''' </summary>
    Public Excel_Flg_Doing As Boolean = False

    ''' <summary>
    ''' Runs the whole export, and every exit path returns from this routine. Early exits happen
    ''' before any file is written when Excel is missing, the grid cannot fit, or the user declines.
    ''' Once the workbook exists, the cleanup after the main Try always runs. That cleanup deletes
    ''' the temp image, ends the Excel process, unhides the file and reports the result.
    ''' </summary>
    Public Sub Output_ExcelFile_Making(All_FileName As String(), frm As Form)

        Dim myExcelApp = Nothing
        Dim MyExcelBooks = Nothing

        ' Stays 0 unless Excel's window was found; the kill step at the end is skipped when it is
        ' 0.
        Dim ExcelPID As Integer = 0
        Dim TempImgFile As String = ""
        ' 0 means success, 1 means an exception was caught, and 90 means the user cancelled. The
        ' final message or sound is chosen from this value.
        Dim result_flg As Integer = 0

        ' The check itself starts Excel through COM and needs version 14 or later.
        If Not Excel_Installed_Check() Then
            MessageBox.Show(If(Not English_lang_Flg, "Excelの2010以上がインストールされた環境が必要です。",
                                                     Message_English_Change(193)),
                                                     "Excelが見つかりません。",
                            MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Any running process whose name contains "excel" triggers one warning. Processing still
        ' continues after the message; the loop only stops scanning.
        For Each ps In Process.GetProcesses
            Try
                If ps.ProcessName.ToLower.IndexOf("excel") >= 0 Then
                    MessageBox.Show(If(Not English_lang_Flg, $"今回の処理を行う前に、{Environment.NewLine}競合を避けるため予めExcelを閉じておいてください。",
                                                             Message_English_Change(192)),
                                                             "Excelの画面を閉じてください。",
                        MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
                    Exit For
                End If
            Catch ex As Exception

            End Try

        Next

        Try

            Dim All_FileName_Count As Integer = 0
            ' In zip mode the image list comes from copy_fileObject, and each image is later
            ' addressed by its index rather than by a path.
            If Not zip_file_flg Then
                All_FileName_Count = All_FileName.Length
            Else
                All_FileName_Count = copy_fileObject.Count

            End If

            ' Height of the title text in pixels, measured with the title font on the resource
            ' bitmap's Graphics. It reduces the vertical room for rows and later becomes the
            ' header margin.
            Dim Title_Draw_heihgt As Integer = 0

            If Title_Draw_Flg = 1 Then
                Using bmp = My.Resources.下地データ, gr = Graphics.FromImage(bmp)
                    Dim title_size = gr.MeasureString(If(Title_Draw_Text = "", "Title", Title_Draw_Text), Title_Draw_Font)
                    Title_Draw_heihgt = CInt(title_size.Height)
                End Using

            End If

            Dim Make_thumbnail_Count As Integer = 0    '出来た画像のカウント

            ' With waku_info_str_Flg = 3 the spacing between thumbnails is dropped from the layout
            ' math. Otherwise every thumbnail slot is widened and heightened by the blank space.
            Dim shift_space = If(waku_info_str_Flg = 3, 0, thumbnail_Blank_Space)
            Dim Output_Img_Width = thumbnail_width + shift_space
            If BikouRan_Flg Then
                Output_Img_Width += BikouRan_width
            End If

            Dim Output_Img_Height = thumbnail_height + shift_space

            ' The spacing is added once because the last slot in a row needs no trailing gap. For
            ' example, with Output_width 2000, a 10 px gap, margins of 50 and 50, and a 210 px
            ' slot, (2000+10-100)\210 gives 9 thumbnails across.
            Dim width_count = (Output_width + shift_space - Blank_SpaceL - Blank_SpaceR) \ Output_Img_Width
            Dim height_count = (Output_height - Title_Draw_heihgt + shift_space - Blank_SpaceT - Blank_SpaceB) \ Output_Img_Height

            Dim img_count = width_count * height_count
            ' Ceiling division. With 100 images and 9×4 = 36 per page, (99\36)+1 gives 3 pages. It
            ' is 0 when nothing fits, which the next check rejects.
            Dim page_count = If(img_count > 0, (All_FileName_Count - 1) \ img_count + 1, 0)

            If img_count <= 0 Then
                MessageBox.Show(If(Not English_lang_Flg, "サムネ画像の設定サイズが、" & vbCrLf_str &
                                                         "出力画像の設定サイズを上回っている可能性があります。" & vbCrLf_str & vbCrLf_str &
                                                         "出力設定を、もう一度確認してください。",
                                                         Message_English_Change(136)),
                                                         "設定エラーです。",
                           MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Form1.TabControl1.SelectedTab = Form1.TabPage2
                Application.DoEvents()
                Exit Sub
            ElseIf thumbnail_height > 530 Then
                If MessageBox.Show(If(Not English_lang_Flg, "サムネ画像の高さの設定サイズが、" & Environment.NewLine &
                                                             "セルで設定可能なサイズである、530ピクセルを上回っています。" & Environment.NewLine & Environment.NewLine &
                                                             "設定を530ピクセルに訂正して、処理を続行しますか？。",
                                                             Message_English_Change(191)),
                                                             "設定エラーです。",
                                   MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = vbNo Then
                    Exit Sub
                Else
                    Form1.TabControl1.SelectedTab = Form1.TabPage1
                    Form1.numHeight.Value = 530
                    Application.DoEvents()
                End If
            End If
            excelFileName = Path.Combine(Output_Path, SaveFileC_TrueName & ".xlsx")
            Output_Overwrite_Flg = Output_Overwrite_Save_Flg
            ' A True result from the overwrite check means the user chose not to replace the file,
            ' so nothing is written.
            If Output_Overwrite_Check(excelFileName, False) Then Exit Sub

            If Msgbox_Show_Flg = 1 Then
                If Not English_lang_Flg Then
                    If MessageBox.Show("画像一覧を作成する処理を、開始しますか？" & Environment.NewLine & Environment.NewLine &
                                       "■処理画像数：" & All_FileName_Count.ToString & Environment.NewLine &
                                       "■サムネイルの並び：(横)" & width_count.ToString & "個ｘ (縦)" & height_count.ToString & "個" & Environment.NewLine &
                                       "■作成予定のページ数：" & page_count.ToString & "くらい" & vbCrLf_str &
                                       "■接頭語：" & SaveFileC_TrueName & vbCrLf_str &
                                       "■並びの方向：" & If(Tategaki_Rotate_Flg = 0, "横書き(→)", "縦書き(↓)"),
                                       "開始の確認",
                                       MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly) = vbNo Then
                        Exit Sub
                    End If

                Else
                    If MessageBox.Show(Message_English_Change(138) & vbCrLf_str & vbCrLf_str &
                                       Message_English_Change(139) & " : " & All_FileName_Count.ToString & vbCrLf_str &
                                       Message_English_Change(37) & " : " & width_count.ToString & " x " & height_count.ToString & vbCrLf_str &
                                       Message_English_Change(140) & " : " & page_count.ToString & vbCrLf_str &
                                       Message_English_Change(103) & " : " & SaveFileC_TrueName & vbCrLf_str &
                                       Message_English_Change(91) & " : " & If(Tategaki_Rotate_Flg = 0, Message_English_Change(89), Message_English_Change(90)),
                                                                             Message_English_Change(141),
                                       MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly) = vbNo Then
                        Exit Sub
                    End If

                End If
            End If

            ' One temp file is reused for every thumbnail as a JPEG and deleted after the main Try
            ' block.
            TempImgFile = Path.GetTempFileName
            ' Overwrites the target with the empty workbook stored in resources. It is hidden
            ' while Excel fills it, and the Hidden bit is cleared near the end.
            My.Computer.FileSystem.WriteAllBytes(excelFileName, My.Resources.Microsoft_Excel_Worksheet, False)
            Application.DoEvents()
            Dim attr = New FileInfo(excelFileName)
            attr.Attributes = attr.Attributes Or IO.FileAttributes.Hidden
            Application.DoEvents()
            Dim typ As Type = Nothing
            ' CreateObject reaches Excel's COM class, or the Excel stand-in where there is no COM.
            MyExcelBooks = CreateObject("Excel.Application")
            If MyExcelBooks IsNot Nothing Then
                Dim MyWorksheet = Nothing
                myExcelApp = MyExcelBooks.Workbooks.Open(excelFileName)
                MyWorksheet = myExcelApp.ActiveSheet
                ' Captures Excel's process ID from its application window so the process can be
                ' ended at the end, even after an error.
                GetWindowThreadProcessId(myExcelApp.Parent.Hwnd, ExcelPID)

                Dim Current_Excel_hwnd As Integer = myExcelApp.Parent.Hwnd

                Excel_Flg_Doing = True

                'ロードの表示
                Form1.Visible = False
                frmProgress.Show()
                With frmProgress.ProgressBar1
                    .Minimum = 0
                    ' Maximum is the last image index, so the label shows Value/(Maximum+1) as
                    ' processed/total.
                    .Maximum = All_FileName_Count - 1
                    .Value = 0
                    frmProgress.Label1.Text = If(Not English_lang_Flg, "処理済画像", Message_English_Change(179)) & ": " & .Value.ToString & "/" & (.Maximum + 1).ToString & " " & If(Not English_lang_Flg, "　※処理中はExcelを開かないでください。", Message_English_Change(189))
                End With

                Dim rowCount As Integer = 1
                Dim columnCount As Integer = 1

                Dim now_DPI = DPI_Return(True)
                ' Row heights are in points, so pixels are scaled by 72/DPI. For example, a 200 px
                ' thumbnail at 96 DPI gives 150 points.
                Dim row_height As Integer = thumbnail_height * (72 / now_DPI)

                ' With a note column spanning several rows, the thumbnail height is split across
                ' those rows. columnCount then holds the number of sheet rows in one thumbnail
                ' block.
                If BikouRan_Flg = 1 AndAlso BikouRan_Rows > 1 Then
                    row_height = (thumbnail_height / BikouRan_Rows) * (72 / now_DPI)

                    columnCount = BikouRan_Rows
                End If

                ' Row height is capped at 400 points, and the spacer row below uses the same cap.
                If row_height > 400 Then
                    row_height = 400
                End If

                For i2 = 1 To columnCount
                    MyWorksheet.Rows(i2).RowHeight = row_height
                Next

                ' A positive gap adds one spacer row after the block rows, and columnCount grows
                ' to include it.
                If thumbnail_Blank_Space > 0 Then
                    row_height = thumbnail_Blank_Space * (72 / now_DPI)
                    If row_height > 400 Then
                        row_height = 400
                    End If
                    columnCount += 1
                    MyWorksheet.Rows(columnCount).RowHeight = row_height
                End If

                ' Column widths use the horizontal DPI, while row heights used the vertical one.
                now_DPI = DPI_Return(False)
                ColumnWidth_Set(MyWorksheet, 1, thumbnail_width, now_DPI)

                ' rowCount counts the sheet columns in one block: column 1 for the picture, an
                ' optional note column, and an optional spacer column.
                If BikouRan_Flg = 1 Then
                    rowCount += 1
                    ColumnWidth_Set(MyWorksheet, rowCount, BikouRan_width, now_DPI)
                    Application.DoEvents()

                    If BikouRan_Rows > 1 Then
                        ' Merging column 1 over the note rows lets the picture cell span the full
                        ' block height. The picture is later fitted to this MergeArea.
                        MyWorksheet.Range(MyWorksheet.Cells(1, 1), MyWorksheet.Cells(BikouRan_Rows, 1)).Merge()
                        Application.DoEvents()

                    End If

                End If

                If thumbnail_Blank_Space > 0 Then
                    rowCount += 1
                    ColumnWidth_Set(MyWorksheet, rowCount, thumbnail_Blank_Space, now_DPI)
                End If

                Dim xlOutput = Nothing

                ' Number of rows in the block excluding the spacer row, so borders are not drawn
                ' around the gap.
                Dim columns As Integer = If(thumbnail_Blank_Space > 0, columnCount - 1, columnCount)


                ' Cell borders frame the picture cell only when the outline is not drawn on the
                ' picture shape.
                If thumbnail_border > 0 AndAlso Excel_Shape_Waku_Flg <> 1 Then

                    xlOutput = MyWorksheet.Range(MyWorksheet.Cells(1, 1), MyWorksheet.Cells(columns, 1))

                    Borders_Set(xlOutput, thumbnail_border, thumbnail_border_color)
                    xlOutput = Nothing

                End If


                ' Total sheet rows needed. With 100 images, 9 across and 3 rows per block, this is
                ' (99\9+1)×3 = 36. Vertical order fills whole pages, so it uses page_count ×
                ' height_count × columnCount instead.
                Dim columnCount_Max = ((All_FileName_Count - 1) \ width_count + 1) * columnCount

                If Tategaki_Rotate_Flg = 1 Then
                    columnCount_Max = page_count * (height_count * columnCount)
                End If

                ' Rejects a grid that would reach the sheet's row or column limit. Nothing is
                ' placed in that case, but the workbook is still saved and closed below.
                If columnCount_Max >= MyWorksheet.Rows.Count OrElse
                    rowCount * width_count >= MyWorksheet.Columns.Count Then
                    MessageBox.Show(If(Not English_lang_Flg, "処理するサムネ画像が、多すぎます。" & Environment.NewLine &
                                                             "エクセルで扱える列または行の量を上回っています。" & Environment.NewLine & Environment.NewLine &
                                                             "指定するサムネイルの量を減らしてください。",
                                                             Message_English_Change(190)),
                                                             "設定エラーです。",
                           MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Else

                    If BikouRan_Flg AndAlso BikouRan_Rows > 1 Then
                        xlOutput = MyWorksheet.Range(MyWorksheet.Cells(1, 2), MyWorksheet.Cells(columns, 2))

                        Borders_Set(xlOutput, thumbnail_border, thumbnail_border_color)
                        ' Index 12 is Excel's inside-horizontal border. It draws lines between the
                        ' note rows, with the weight clamped to at most 4 like in Borders_Set.
                        With xlOutput.Borders(12)
                            .LineStyle = 1
                            Dim bold_cnt As Integer = BikouRan_Bold + 1
                            .Weight = If(bold_cnt > 4, 4, bold_cnt)

                            .Color = Color.FromArgb(thumbnail_border_color.R, thumbnail_border_color.G, thumbnail_border_color.B)

                        End With
                        xlOutput = Nothing

                    End If

                    ' The first block is filled with the background color and then used as the
                    ' template that every other block is copied from.
                    xlOutput = MyWorksheet.Range(MyWorksheet.Cells(1, 1), MyWorksheet.Cells(columnCount, rowCount))

                    xlOutput.Interior.Color = Color.FromArgb(Output_Background_Color.R, Output_Background_Color.G, Output_Background_Color.B)
                    If width_count > 1 Then
                        For c1 = (rowCount + 1) To width_count * rowCount
                            ' Maps each new column back to its template column, using rowCount in
                            ' place of a zero remainder. With rowCount 3, columns 4, 5 and 6 take
                            ' the widths of columns 1, 2 and 3.
                            Dim real_c1 = If(c1 Mod rowCount = 0, rowCount, c1 Mod rowCount)
                            MyWorksheet.Columns(c1).ColumnWidth = MyWorksheet.Columns(real_c1).ColumnWidth
                        Next

                        For c2 = 2 To width_count

                            ' Block c2 starts at column (c2-1)×rowCount+1. With rowCount 3, the
                            ' second block starts at column 4.
                            Dim dt_s = (c2 - 1) * rowCount + 1

                            xlOutput.Copy(MyWorksheet.Cells(1, dt_s))

                        Next
                    End If
                    xlOutput = Nothing


                    ' Copies row heights the same way: each row takes the height of its position
                    ' within the first block.
                    For c1 = (columnCount + 1) To columnCount_Max
                        Dim real_c1 = If(c1 Mod columnCount = 0, columnCount, c1 Mod columnCount)
                        MyWorksheet.Rows(c1).RowHeight = MyWorksheet.Rows(real_c1).RowHeight
                    Next

                    ' The whole first band of blocks is copied down once per remaining band. From
                    ' here columnCount_Max counts bands instead of sheet rows.
                    xlOutput = MyWorksheet.Range(MyWorksheet.Cells(1, 1), MyWorksheet.Cells(columnCount, rowCount * width_count))

                    columnCount_Max = ((All_FileName_Count - 1) \ width_count + 1)

                    If Tategaki_Rotate_Flg = 1 Then
                        columnCount_Max = page_count * height_count
                    End If

                    For c2 = 2 To columnCount_Max
                        Dim dt_s = (c2 - 1) * columnCount + 1

                        xlOutput.Copy(MyWorksheet.Cells(dt_s, 1))
                        ' The progress label is refreshed every 50 band copies to limit UI
                        ' updates.
                        If c2 Mod 50 = 0 Then
                            frmProgress.Label1.Text = "シートの行を作成中: " & c2.ToString & "/" & columnCount_Max.ToString & " " & If(Not English_lang_Flg, "　※処理中はExcelを開かないでください。", Message_English_Change(189))
                        End If

                    Next

                    xlOutput = Nothing


                    If Title_Draw_Flg = 1 Then

                        ' Builds a centered page header using Excel header codes (&C center,
                        ' &"font", &size, &B, &I, &K hex color). &P adds the page number, and
                        ' &P/&N adds the page number with the total page count.
                        Dim Title_Str As String = ChrW(&H26) & "C" & ChrW(&H26) & Convert.ToChar(34) & Title_Draw_Font.Name & Convert.ToChar(34)
                        Title_Str &= ChrW(&H26) & Title_Draw_Font.Size.ToString
                        If Title_Draw_Font.Bold Then
                            Title_Str &= ChrW(&H26) & "B"
                        End If
                        If Title_Draw_Font.Italic Then
                            Title_Str &= ChrW(&H26) & "I"
                        End If

                        Title_Str &= ChrW(&H26) & "K" & Title_Draw_Color.R.ToString("X2") & Title_Draw_Color.G.ToString("X2") & Title_Draw_Color.B.ToString("X2")

                        Title_Str &= If(Title_Draw_Text = "", "Title", Title_Draw_Text)

                        If Not Title_Draw_Page = 0 Then
                            If Title_Draw_Page = 1 Then
                                Title_Str &= " " & ChrW(&H26) & "P"
                            Else
                                Title_Str &= " " & ChrW(&H26) & "P/" & ChrW(&H26) & "N"
                            End If
                        End If

                        MyWorksheet.PageSetup.CenterHeader = Title_Str

                    End If

                    now_DPI = DPI_Return(True)

                    ' Images are placed one by one. A failure on one image is swallowed by the
                    ' inner Try, and the loop moves on to the next.
                    For img_count_No = 0 To All_FileName_Count - 1

                        Dim Flg As Integer = 0  'はじめから用意された画像かどうか
                        Dim ORG_FileName As String = ""

                        If Not zip_file_flg Then
                            ORG_FileName = All_FileName(img_count_No)
                        Else
                            ' In zip mode the index is passed as text, and the helpers convert it
                            ' back into a copy_fileObject index.
                            ORG_FileName = img_count_No.ToString
                        End If

                        Dim thumbnail_Info_str As String = thumbnail_Info_str_Get(Make_thumbnail_Count, ORG_FileName)

                        Try
                            Dim Thumb_bm As Bitmap = Nothing
                            Dim falseFlg As Boolean = False
                            ' If Thumb_bm is still Nothing after this call, the image is skipped
                            ' and Make_thumbnail_Count does not advance.
                            bf_thumbnail_image_Get(Thumb_bm, falseFlg, ORG_FileName, thumbnail_Info_str)

                            If Thumb_bm IsNot Nothing Then


                                ' Horizontal order fills left to right, then down. With 9 across,
                                ' rowCount 2 and columnCount 3, index 10 lands at c_x 2 and c_y 3,
                                ' so the picture goes in cell (4,3).
                                Dim c_x = ((img_count_No) Mod width_count) * rowCount
                                Dim c_y = ((img_count_No) \ width_count) * columnCount

                                ' Vertical order fills top to bottom and right to left within a
                                ' page, then continues on the next page. With 9 across and 4 down,
                                ' index 5 is row 1 (counting from 0) in the second column from the
                                ' right, so c_x is 7×rowCount.
                                If Tategaki_Rotate_Flg = 1 Then
                                    Dim all_count = (img_count_No Mod img_count)
                                    Dim page_cnt_current = (img_count_No \ img_count) * height_count

                                    c_y = (all_count Mod height_count) + page_cnt_current
                                    c_x = all_count \ height_count
                                    c_x = (width_count - c_x - 1) * rowCount
                                    c_y *= columnCount

                                End If

                                ' Any quality outside 1..100 is replaced by 85, and the new value
                                ' is written back to the shared setting.
                                If Jpg_Quality_Flg <= 0 OrElse Jpg_Quality_Flg > 100 Then
                                    Jpg_Quality_Flg = 85
                                End If


                                Dim OUTPUT_ENCODER_PARAMETERS As EncoderParameters = New EncoderParameters(1)
                                Dim OUTPUT_ENCODER_PARAMETER As EncoderParameter = New EncoderParameter(Imaging.Encoder.Quality, Jpg_Quality_Flg)
                                OUTPUT_ENCODER_PARAMETERS.Param(0) = OUTPUT_ENCODER_PARAMETER
                                Dim info As ImageCodecInfo = Get_Jpg_EncoderInfo()
                                If info IsNot Nothing AndAlso OUTPUT_ENCODER_PARAMETERS IsNot Nothing Then
                                    Try
                                        ' If saving with the chosen quality fails, the file is
                                        ' saved again with the default JPEG settings.
                                        Thumb_bm.Save(TempImgFile, info, OUTPUT_ENCODER_PARAMETERS)
                                    Catch ex As Exception
                                        Thumb_bm.Save(TempImgFile, ImageFormat.Jpeg)
                                    End Try
                                Else
                                    Thumb_bm.Save(TempImgFile, ImageFormat.Jpeg)
                                End If

                                ' The picture is embedded, not linked, so the temp file can be
                                ' overwritten for the next image. The 100×100 size is temporary
                                ' until the picture is fitted to the cell.
                                Dim xlIMG = MyWorksheet.Shapes.AddPicture(TempImgFile, False, True, 0, 0, 100, 100)
                                Dim xlcell = MyWorksheet.Cells(c_y + 1, c_x + 1).MergeArea
                                Dim SH_pic


                                ' The picture fills the whole merged cell and carries its own
                                ' outline and background. For waku_info_str_Flg 0 or 2 it is sent
                                ' behind other shapes.
                                If Excel_Shape_Waku_Flg = 1 Then
                                    SH_pic = xlIMG
                                    SH_pic.Top = xlcell.Top
                                    SH_pic.Left = xlcell.Left
                                    SH_pic.Width = xlcell.Width
                                    SH_pic.Height = xlcell.Height

                                    If thumbnail_border > 0 Then
                                        SH_pic.Line.Weight = thumbnail_border * (72 / now_DPI)
                                        SH_pic.Line.ForeColor.RGB = Color.FromArgb(thumbnail_border_color.R, thumbnail_border_color.G, thumbnail_border_color.B)
                                    End If

                                    SH_pic.Fill.Visible = True
                                    SH_pic.Fill.ForeColor.RGB = Color.FromArgb(Output_Background_Color.R, Output_Background_Color.G, Output_Background_Color.B)

                                    If waku_info_str_Flg = 2 OrElse waku_info_str_Flg = 0 Then
                                        SH_pic.ZOrder(1S)
                                    End If
                                Else

                                    SH_pic = xlIMG
                                    ' Without a shape outline, the picture is inset on each side
                                    ' by the border width, capped at 4. This keeps the cell
                                    ' borders visible around it.
                                    Dim Shader_px = If(thumbnail_border > 4, 4, thumbnail_border)

                                    SH_pic.Top = xlcell.Top + Shader_px
                                    SH_pic.Left = xlcell.Left + Shader_px
                                    SH_pic.Width = xlcell.Width - (Shader_px * 2)
                                    SH_pic.Height = xlcell.Height - (Shader_px * 2)
                                End If

                                xlIMG.Placement = xlMoveAndSize

                                ' A break is added at the first cell of every page after the
                                ' first, counted by placed images. All breaks are reset and
                                ' rebuilt during page setup.
                                If Make_thumbnail_Count Mod img_count = 0 AndAlso
                                    Make_thumbnail_Count > 0 Then
                                    MyWorksheet.HPageBreaks.Add(xlcell)
                                    Application.DoEvents()
                                End If

                                Make_thumbnail_Count += 1

                                xlcell = Nothing
                                xlIMG = Nothing

                                If Not falseFlg Then
                                    Flg += 1
                                End If

                            End If

                            If Thumb_bm IsNot Nothing Then Thumb_bm.Dispose()
                            Thumb_bm = Nothing

                        Catch ex As Exception

                        End Try

                        ' Cancellation keeps everything placed so far, and the workbook is still
                        ' saved with a result of 90.
                        If Output_Image_Make_Cancel_Flg Then
                            result_flg = 90
                            Exit For
                        End If

                        ' Excel can show its window while working, so it is hidden again after
                        ' every image.
                        If IsWindowVisible(Current_Excel_hwnd) Then
                            ShowWindow(Current_Excel_hwnd, SW_HIDE)
                        End If

                        Try
                            ' The progress bar is updated every 15 images; errors from the
                            ' progress form are ignored.
                            If img_count_No Mod 15 = 0 Then
                                With frmProgress.ProgressBar1
                                    .Value = img_count_No
                                    frmProgress.Label1.Text = If(Not English_lang_Flg, "処理済画像", Message_English_Change(179)) & ": " & .Value.ToString & "/" & (.Maximum + 1).ToString & " " & If(Not English_lang_Flg, "　※処理中はExcelを開かないでください。", Message_English_Change(189))
                                    Application.DoEvents()
                                End With
                            End If
                        Catch ex As Exception

                        End Try


                    Next

                    Try
                        ' Removes the trailing spacer row and spacer column at the grid's outer
                        ' edge, so the last block does not end in blank space.
                        If thumbnail_Blank_Space > 0 Then
                            columnCount_Max = ((All_FileName_Count - 1) \ width_count + 1) * columnCount
                            If Tategaki_Rotate_Flg = 1 Then
                                columnCount_Max = page_count * (height_count * columnCount)
                            End If
                            MyWorksheet.Rows(columnCount_Max).Delete

                            columnCount_Max -= 1
                            MyWorksheet.Columns(width_count * rowCount).Delete

                        End If
                    Catch ex As Exception

                    End Try
                    With MyWorksheet.PageSetup

                        .PaperSize = 9S    'A4

                        ' Paper_width and Paper_height hold the printable A4 area in points after
                        ' margins, for the current orientation.
                        Dim Paper_width As Double
                        Dim Paper_height As Double
                        Dim Output_Zoom As Double = 1

                        '左側の余白
                        .LeftMargin = myExcelApp.Parent.CentimetersToPoints(pixel_to_centimeter(Blank_SpaceL, now_DPI))
                        '右側の余白
                        .RightMargin = myExcelApp.Parent.CentimetersToPoints(pixel_to_centimeter(Blank_SpaceR, now_DPI))
                        '上側の余白
                        .TopMargin = myExcelApp.Parent.CentimetersToPoints(pixel_to_centimeter(Blank_SpaceT + Title_Draw_heihgt, now_DPI))
                        '下側の余白
                        .BottomMargin = myExcelApp.Parent.CentimetersToPoints(pixel_to_centimeter(Blank_SpaceB, now_DPI))
                        'ヘッダーの余白
                        .HeaderMargin = myExcelApp.Parent.CentimetersToPoints(pixel_to_centimeter(Title_Draw_heihgt, now_DPI))
                        'フッターの余白
                        .FooterMargin = myExcelApp.Parent.CentimetersToPoints(0.2)

                        ' Range covering one page of the grid. Its size chooses the orientation
                        ' and the zoom estimate.
                        xlOutput = MyWorksheet.Range(MyWorksheet.Cells(1, 1), MyWorksheet.Cells(columnCount * height_count, rowCount * width_count))

                        ' Orientation 2 is landscape, used when one page of the grid is wider than
                        ' it is tall.
                        If xlOutput.Width > xlOutput.Height Then
                            .Orientation = 2S

                            Paper_width = (myExcelApp.Parent.CentimetersToPoints(29.7) - .LeftMargin) - .RightMargin
                            Paper_height = (myExcelApp.Parent.CentimetersToPoints(21) - .TopMargin) - .BottomMargin

                        Else
                            'A4縦の場合
                            Paper_width = (myExcelApp.Parent.CentimetersToPoints(21) - .LeftMargin) - .RightMargin
                            Paper_height = (myExcelApp.Parent.CentimetersToPoints(29.7) - .TopMargin) - .BottomMargin

                        End If

                        ' The zoom starts at 1 and is lowered to the tighter of the height and
                        ' width ratios. For example, a 1000 pt tall range on 760 pt of paper gives
                        ' 0.76.
                        If Output_Zoom > Paper_height / xlOutput.Height Then
                            Output_Zoom = Paper_height / xlOutput.Height
                        End If
                        If Output_Zoom > Paper_width / xlOutput.Width Then
                            Output_Zoom = Paper_width / xlOutput.Width
                        End If

                        ' A zoom at or below 0.1, or at or above 4, means the margins from the
                        ' settings are unusable, so fixed defaults are set instead.
                        If Output_Zoom <= 0.1 OrElse Output_Zoom >= 4 Then
                            .LeftMargin = myExcelApp.Parent.CentimetersToPoints(0.64)
                            .RightMargin = myExcelApp.Parent.CentimetersToPoints(0.64)
                            .TopMargin = myExcelApp.Parent.CentimetersToPoints(1.91)
                            .BottomMargin = myExcelApp.Parent.CentimetersToPoints(1.91)
                            .HeaderMargin = myExcelApp.Parent.CentimetersToPoints(0.76)
                            .FooterMargin = myExcelApp.Parent.CentimetersToPoints(0.76)
                        End If

                        '拡大縮小
                        .Zoom = False
                        '縦
                        .FitToPagesTall = False
                        '横
                        .FitToPagesWide = 1

                        ' Breaks are placed every columnCount×height_count rows. With columnCount
                        ' 3 and 4 rows per page, they fall at rows 12, 24 and so on with a spacer,
                        ' or 13, 25 and so on without one.
                        MyWorksheet.ResetAllPageBreaks()
                        Dim brk_ofs As Integer = If(thumbnail_Blank_Space > 0, 0, 1)
                        For i1 As Integer = columnCount * height_count + brk_ofs To columnCount_Max Step columnCount * height_count
                            MyWorksheet.HPageBreaks.Add(MyWorksheet.Cells(i1, 1))    '改ページ
                        Next

                        .CenterHorizontally = True
                        .CenterVertically = True

                        Try
                            ' Zooms the window to the grid's first row. It then selects the
                            ' starting corner: top-right for vertical order, top-left otherwise.
                            xlOutput = MyWorksheet.Range(MyWorksheet.Cells(1, 1), MyWorksheet.Cells(1, rowCount * width_count))
                            xlOutput.Select()
                            myExcelApp.Parent.ActiveWindow.Zoom = True
                            Application.DoEvents()

                            If Tategaki_Rotate_Flg = 1 Then
                                xlOutput = MyWorksheet.Cells(1, rowCount * width_count)
                            Else
                                xlOutput = MyWorksheet.Cells(1, 1)
                            End If

                            xlOutput.Select()
                            Application.DoEvents()

                        Catch ex As Exception

                        End Try
                        xlOutput = Nothing

                    End With

                    ' The bar is set to full only on the path where the grid fitted.
                    frmProgress.ProgressBar1.Value = frmProgress.ProgressBar1.Maximum

                End If

            End If
            If myExcelApp IsNot Nothing Then

                ' Saves into the same file and then releases the application object. The process
                ' itself is ended later using the captured ID.
                myExcelApp.Save()
                Application.DoEvents()
                Try
                    myExcelApp.Close()
                    myExcelApp = Nothing
                    Application.DoEvents()
                    Marshal.ReleaseComObject(MyExcelBooks)

                Catch ex As Exception

                End Try
            End If
            myExcelApp = Nothing
            typ = Nothing
        Catch ex As Exception
            ' On any exception the workbook is closed without saving, and the error is shown with
            ' a result of 1. The cleanup below still runs.
            If myExcelApp IsNot Nothing Then
                Try
                    myExcelApp.Close(False)
                    myExcelApp = Nothing
                    Application.DoEvents()
                    Try
                        Marshal.ReleaseComObject(MyExcelBooks)
                    Catch ex2 As Exception

                    End Try
                    myExcelApp = Nothing

                Catch
                End Try
            End If
            MessageBox.Show("サムネイルまとめ画像作成・処理エラーです。" & Environment.NewLine & ex.Message, "画像作成・処理エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            result_flg = 1
        End Try

        Try
            IO.File.Delete(TempImgFile)
        Catch ex As Exception

        End Try
        Try
            ' Asks the captured Excel process to close, and kills it if it has not exited by then.
            If ExcelPID <> 0 Then
                Using pcs = Process.GetProcessById(ExcelPID)
                    If pcs IsNot Nothing AndAlso Not pcs.HasExited Then
                        pcs.Refresh()
                        pcs.CloseMainWindow()
                        Application.DoEvents()
                        If Not pcs.HasExited Then
                            pcs.Kill()
                        End If
                        pcs.Dispose()
                    End If

                End Using
            End If
        Catch ex As Exception

        End Try

        ' Runs for success, cancellation and failure alike, so any written file ends up visible.
        If IO.File.Exists(excelFileName) Then
            Dim attr = New FileInfo(excelFileName)
            ' Clears the Hidden bit that was set before Excel opened the file.
            attr.Attributes = attr.Attributes And Not IO.FileAttributes.Hidden
            Application.DoEvents()
        End If

        ' With confirmations enabled, a dialog reports the outcome and can open the file.
        ' Otherwise only a system sound is played.
        If Msgbox_Show_Flg = 1 Then
            If IO.File.Exists(excelFileName) AndAlso result_flg = 0 Then
                frm.Activate()
                frm.TopMost = True
                SetForegroundWindow(frm.Handle)
                frm.TopMost = False
                If MessageBox.Show(frm, If(Not English_lang_Flg, "処理が終了しました。" & Environment.NewLine &
                                                                 "出力したExcelファイルを開きますか？",
                                                                 Message_English_Change(183)),
                                        "処理終了",
                                MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1) = vbYes Then
                    ' Shell execution opens the workbook with whatever program is associated with
                    ' .xlsx files.
                    Process.Start(New ProcessStartInfo() With {.FileName = excelFileName, .UseShellExecute = True})
                End If
            ElseIf result_flg = 90 Then
                frm.Activate()
                frm.TopMost = True

                SetForegroundWindow(frm.Handle)
                frm.TopMost = False
                MessageBox.Show(frm, If(Not English_lang_Flg, "処理を中止しました。" & If(IO.File.Exists(excelFileName), Environment.NewLine & "出力先に中断したファイルが出来ています。", ""),
                                                              Message_English_Change(181)),
                                                              "処理中止",
                                MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            End If
        Else
            If IO.File.Exists(excelFileName) AndAlso result_flg = 0 Then
                My.Computer.Audio.PlaySystemSound(Media.SystemSounds.Beep)
            ElseIf result_flg = 90 Then
                My.Computer.Audio.PlaySystemSound(Media.SystemSounds.Exclamation)
            End If
            Application.DoEvents()
        End If

        ' The main form was hidden when processing started and is shown again here on every path
        ' that reached the workbook stage.
        Form1.Visible = True
        frmProgress.Close()


    End Sub

    ''' <summary>
    ''' Finds a column width whose rendered pixel size reaches Set_Width. It starts from a
    ''' millimeter-based estimate and raises the width in steps of 0.1 for up to 20 units. For 200
    ''' px the estimate is 200×0.118-2 = 21.6, and any width above 255 stops at 255.
    ''' </summary>
    Private Sub ColumnWidth_Set(ByRef sh As Object, col_No As Integer, Set_Width As Integer, DPI As Integer)

        'セルの幅(ミリ) = サムネイル幅[px] x 0.118[mm/px] - 2[mm]

        Dim t1_d As Single = (Set_Width * 0.118) - 2
        ' A very small target would make the estimate zero or negative, so it is floored at 0.1.
        If t1_d < 0.1 Then
            t1_d = 0.1
        End If

        Dim start = t1_d

        For t2 = start To t1_d + 20 Step 0.1
            If t2 > 255 Then
                sh.Columns(col_No).ColumnWidth = 255
                Exit Sub
            End If

            sh.Columns(col_No).ColumnWidth = t2
            ' Converts the column's point width to pixels (points×DPI\72) and stops at the first
            ' step that reaches the target.
            If (((sh.Columns(col_No).Width * DPI) \ 72) >= Set_Width) Then Exit For
        Next

    End Sub

    ''' <summary>
    ''' Applies the same line to every border of the range. Widths 1 and 2 become weights 2 and 3,
    ''' and anything larger becomes 4. A zero or negative width leaves the range untouched.
    ''' </summary>
    Private Sub Borders_Set(ByRef rng As Object, border_width As Integer, t_color As Color)
        If border_width <= 0 Then
            Exit Sub
        End If
        With rng
            With .Borders
                .LineStyle = 1
                Dim bold_cnt As Integer = border_width + 1
                .Weight = If(bold_cnt > 4, 4, bold_cnt)
                .Color = Color.FromArgb(t_color.R, t_color.G, t_color.B)
            End With
        End With
    End Sub

    ''' <summary>
    ''' Builds the caption for one thumbnail. Setting 1 gives a 1-based sequence number, 2 the file
    ''' name with extension, 3 the name without extension, and anything else an empty string.
    ''' </summary>
    Public Function thumbnail_Info_str_Get(Make_thumbnail_Count As Integer, ImageFileName As String) As String
        thumbnail_Info_str_Get = ""
        If thumbnail_Info_Flg = 1 Then

            thumbnail_Info_str_Get = (Make_thumbnail_Count + 1).ToString
        ElseIf thumbnail_Info_Flg = 2 Then

            If Not zip_file_flg Then
                thumbnail_Info_str_Get = Path.GetFileName(ImageFileName)
            Else
                ' In zip mode the name argument is an index into copy_fileObject.
                ' Span_nullImage_Str marks an empty slot, which gets no caption.
                If ImageFileName <> Span_nullImage_Str Then
                    thumbnail_Info_str_Get = Path.GetFileName(Path.Combine(desktop_path, copy_fileObject(CInt(ImageFileName)).FullName))

                End If
            End If

        ElseIf thumbnail_Info_Flg = 3 Then
            If Not zip_file_flg Then
                thumbnail_Info_str_Get = Path.GetFileNameWithoutExtension(ImageFileName)
            Else
                If ImageFileName <> Span_nullImage_Str Then
                    Dim z_img_file = copy_fileObject(CInt(ImageFileName)).FullName

                    z_img_file = Path.Combine(desktop_path, z_img_file)

                    thumbnail_Info_str_Get = Path.GetFileNameWithoutExtension(z_img_file)
                End If

            End If
        Else
            thumbnail_Info_str_Get = ""
        End If

        Return thumbnail_Info_str_Get

    End Function


    ''' <summary>
    ''' Converts pixels to centimeters at the given DPI. For example, 96 px at 96 DPI is 1 inch, or
    ''' 2.54 cm.
    ''' </summary>
    Public Function pixel_to_centimeter(pixel As Integer, DPI As Integer) As Double
        ' 1pixel = 1/DPI [inch]
        ' 1inch = 2.54 [cm]

        pixel_to_centimeter = pixel / DPI * 2.54

    End Function

    ''' <summary>
    ''' Returns the logical DPI of the main form's device context, vertical when Y_Flg is True and
    ''' horizontal otherwise. The DC is released before returning.
    ''' </summary>
    Private Function DPI_Return(Y_Flg As Boolean) As Integer

        Dim dc_x = GetDC(Form1.Handle)

        Dim dpi_pxy = GetDeviceCaps(dc_x, If(Y_Flg, VERTRES, HORZRES))

        Dim dpi_inchidxy = GetDeviceCaps(dc_x, If(Y_Flg, LOGPIXELSY, LOGPIXELSX))

        ReleaseDC(Form1.Handle, dc_x)

        DPI_Return = dpi_inchidxy

    End Function

    ''' <summary>
    ''' Starts Excel through COM just to read its version, then releases the object. It returns True
    ''' only for version 14 or later, and any error or missing object gives False.
    ''' </summary>
    Public Function Excel_Installed_Check() As Boolean

        Try
            Dim ExVer As Int16 = 0
            Try

                Dim oXls = CreateObject("Excel.Application")
                If oXls IsNot Nothing Then
                    ExVer = oXls.Version
                Else
                    Return False
                End If

                Try
                    Marshal.ReleaseComObject(oXls)
                Catch ex As Exception

                End Try

                oXls = Nothing
                If ExVer < 14 Then
                    Return False
                Else
                    Return True
                End If

            Catch ex As Exception
                Return False
            End Try

        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Converts a 1-based column number into letters in the same way as Excel's column headings.
    ''' </summary>
    Public Function Excel_Number_to_ColString(ByVal iCol As Integer) As String
        ' 列番号をA1形式のアルファベットに変換する
        Dim strRet As String = ""   ' 変換後の文字列
        Dim yu As Integer           ' 剰余
        Dim shou As Integer         ' 商

        Do
            ' 26で除して商と剰余を求る
            yu = (iCol - 1) Mod 26 + 1
            shou = (iCol - 1) \ 26

            ' 剰余をアルファベットに変換
            strRet = Convert.ToChar(yu + 64) & strRet

            ' 商が正の値なら繰り返し
            If 0 < shou Then
                iCol = shou
            Else
                Exit Do
            End If
        Loop
        Return strRet
    End Function

End Module
#Enable Warning CA1416
