''' <summary>
''' Runs File_List_Check_and_Start on newly made images and checks what lands in the folder
''' ResetSettings returns. It covers the list image's size, the pictures and page breaks in Excel
''' workbooks, one file for each image format and for a zip input, and a run stopped early from the
''' progress window. Each run starts with ResetSettings, so its output folder is new and holds only
''' that run's files.
''' </summary>
Public Class OutputTests
    <Fact>
    Public Sub Chosen_files_make_a_jpg_list_image_with_the_thumbnails()
        UiThread.Run(Sub()
                         Forms.Form1.Show()
                         Dim out As String = ResetSettings()
                         Dim files = MakeImages(NewFolder("in"), 3)
                         Assert.True(File_List_Check_and_Start(files, False, False, Forms.Form1))
                         Dim made = Outputs(out, "list_img*.jpg")
                         ' On failure the message lists the answered message boxes and every file
                         ' written.
                         Assert.True(made.Length = 1, String.Join(" | ", UiThread.Shown) & " files:" & String.Join(",", Outputs(out)))
                         Using img = Image.FromFile(made(0))
                             ' The image is exactly three thumbnails wide, so all three sit in one
                             ' row.
                             Assert.Equal(3 * thumbnail_width, img.Width)
                         End Using
                         ' An empty title still draws the default title, which gets its room.
                         Title_Draw_Flg = 1
                         Title_Draw_Text = ""
                         ' The earlier image is deleted so that Single below finds only the one
                         ' drawn with the title.
                         File.Delete(made(0))
                         Assert.True(File_List_Check_and_Start(files, False, False, Forms.Form1))
                         Using img = Image.FromFile(Outputs(out, "list_img*.jpg").Single)
                             Assert.True(img.Height > thumbnail_height)
                         End Using
                         Assert.True(Forms.Form1.Enabled)
                         Forms.Form1.Close()
                     End Sub)
    End Sub

    <Fact>
    Public Sub Excel_format_writes_a_workbook_holding_the_pictures_each_in_its_cell()
        ' Three workbooks are made: across with the default layout, down through the photo-report
        ' menu, and paged with a page one column wide and two rows high.
        Dim across As String = "", down As String = "", paged As String = ""
        UiThread.Run(Sub()
                         Forms.Form1.Show()
                         across = ResetSettings()
                         Output_Image_Format = 5
                         Assert.True(File_List_Check_and_Start(MakeImages(NewFolder("in"), 3), False, False, Forms.Form1))
                         down = ResetSettings()
                         ' No format is set for this run; after the menu click it still writes
                         ' list_img.xlsx, with the pictures laid down the rows as the checks on
                         ' down read it.
                         Forms.Form1.PhotoReportFormToolStripMenuItem.PerformClick()
                         Assert.True(File_List_Check_and_Start(MakeImages(NewFolder("in"), 3), False, False, Forms.Form1))
                         ' One thumbnail across and two down: the page breaks after the second row.
                         paged = ResetSettings()
                         Output_Image_Format = 5
                         Output_width = thumbnail_width
                         Output_height = 2 * thumbnail_height
                         Assert.True(File_List_Check_and_Start(MakeImages(NewFolder("in"), 3), False, False, Forms.Form1))
                         Assert.True(Forms.Form1.Visible)
                         Assert.True(Forms.Form1.Enabled)
                         Forms.Form1.Close()
                     End Sub)
        Using wb As New ClosedXML.Excel.XLWorkbook(Path.Combine(across, "list_img.xlsx"))
            Dim ws = wb.Worksheet(1)
            Assert.Equal(3, ws.Pictures.Count)
            ' The first column is widened beyond 20 to hold a thumbnail.
            Assert.True(ws.Column(1).Width > 20)
        End Using
        ' Anchors as (from, to) positions in the saved drawing: cell number * 10^10 + offset.
        Dim cols = Anchors(Path.Combine(across, "list_img.xlsx"), "col")
        ' Drawing columns count from 0, so the three pictures start in columns A, B and C.
        Assert.Equal({0L, 1L, 2L}, cols.Select(Function(a) a.Item1 \ 10000000000L))
        Assert.All(cols, Sub(a) Assert.True(a.Item2 > a.Item1))
        Dim rows = Anchors(Path.Combine(down, "list_img.xlsx"), "row")
        ' In the down book the three pictures start in three different rows.
        Assert.Equal(3, rows.Select(Function(a) a.Item1 \ 10000000000L).Distinct.Count)
        Assert.All(rows, Sub(a) Assert.True(a.Item2 > a.Item1))
        ' Each picture begins at or after the end of the one before it in drawing order, so no two
        ' overlap.
        For i As Integer = 1 To 2
            Assert.True(rows(i).Item1 >= rows(i - 1).Item2)
        Next
        ' The sheet must hold exactly one brk element, with id 2.
        Using zip = IO.Compression.ZipFile.OpenRead(Path.Combine(paged, "list_img.xlsx"))
            Dim sheet = XDocument.Load(zip.GetEntry("xl/worksheets/sheet1.xml").Open())
            Assert.Equal({"2"}, sheet.Descendants.Where(Function(e) e.Name.LocalName = "brk").Select(Function(e) e.Attribute("id").Value))
        End Using
        ' Column letters for the numbered edge: 26 is the last single letter.
        Assert.Equal({"A", "Z", "AA", "AZ"}, {1, 26, 27, 52}.Select(Function(c) Excel_Number_to_ColString(c)))
    End Sub

    ''' <summary>
    ''' Reads each twoCellAnchor of the workbook's first drawing and returns its from and to points
    ''' on one axis, "col" or "row", each packed into one Long so that points compare with &lt; and
    ''' &gt;. For example, col 1 with an offset of 9525 becomes 10000009525, and col 2 with an
    ''' offset of 0 becomes 20000000000, which is larger; this ordering holds while offsets stay
    ''' below 10^10.
    ''' </summary>
    Private Function Anchors(book As String, axis As String) As List(Of Tuple(Of Long, Long))
        Dim xdr As XNamespace = "http://schemas.openxmlformats.org/drawingml/2006/spreadsheetDrawing"
        Using zip = IO.Compression.ZipFile.OpenRead(book)
            Dim drawing = XDocument.Load(zip.GetEntry("xl/drawings/drawing1.xml").Open())
            Dim at = Function(e As XElement) CLng(e.Element(xdr + axis)) * 10000000000L + CLng(e.Element(xdr + (axis & "Off")))
            Return drawing.Descendants(xdr + "twoCellAnchor").Select(Function(a) Tuple.Create(at(a.Element(xdr + "from")), at(a.Element(xdr + "to")))).ToList
        End Using
    End Function

    <Fact>
    Public Sub Each_image_format_and_a_zip_input_write_their_files()
        UiThread.Run(Sub()
                         Forms.Form1.Show()
                         Dim files = MakeImages(NewFolder("in"), 2, ".jpg")
                         ' Formats 0, 2, 4 and 6 each run into a fresh folder, and
                         ' Direct_bmp_output is set again each time because ResetSettings restores
                         ' its default.
                         For Each f In {0, 2, 4, 6}
                             Dim out As String = ResetSettings()
                             Output_Image_Format = CByte(f)
                             Direct_bmp_output = 1
                             Assert.True(File_List_Check_and_Start(files, False, False, Forms.Form1), "format " & f)
                             ' Indexed by format number: 0 gives .bmp, 2 gives .gif, 4 gives .pdf
                             ' and 6 gives .webp; the odd entries are never read.
                             Dim ext As String = {".bmp", "", ".gif", "", ".pdf", "", ".webp"}(f)
                             Assert.True(Outputs(out, "list_img*" & ext).Length = 1, "format " & f & ": " & String.Join(",", Outputs(out)) & String.Join("|", UiThread.Shown))
                         Next
                         Dim zipOut As String = ResetSettings()
                         Dim zipFile As String = Path.Combine(NewFolder("zip"), "photos.zip")
                         ' The zip holds the two jpg inputs, and one list image comes from it.
                         IO.Compression.ZipFile.CreateFromDirectory(Path.GetDirectoryName(files(0)), zipFile)
                         Assert.True(File_List_Check_and_Start({zipFile}, False, False, Forms.Form1))
                         Assert.Single(Outputs(zipOut, "list_img*.jpg"))
                         Forms.Form1.Close()
                     End Sub)
    End Sub

    <Fact>
    Public Sub Stop_button_of_the_progress_window_ends_the_run_early_and_reports_it()
        Dim files = MakeImages(NewFolder("in"), 40)
        UiThread.Run(Sub()
                         Forms.Form1.Show()
                         Dim out As String = ResetSettings()
                         ' Start and end message boxes are shown; message boxes take the two Yes
                         ' answers in the order they open, and any later box gets OK.
                         Msgbox_Show_Flg = 1
                         Output_width = 240
                         Output_height = 400
                         ' Presses Stop once the first page is written.
                         Using stopper As New System.Windows.Forms.Timer With {.Interval = 10}
                             AddHandler stopper.Tick, Sub()
                                                          ' Until a page file exists and Stop is enabled, the
                                                          ' tick returns and tries again.
                                                          If Outputs(out).Length = 0 OrElse Not Forms.frmProgress.Button1.Enabled Then Exit Sub
                                                          stopper.Stop()
                                                          Forms.frmProgress.Button1.PerformClick()
                                                      End Sub
                             stopper.Start()
                             ' The timer can tick only while this call pumps messages on the same
                             ' thread.
                             File_List_Check_and_Start(files, False, False, Forms.Form1)
                         End Using
                         ' One thumbnail across and two down: 20 pages for a whole run.
                         Assert.InRange(Outputs(out).Length, 1, 19)
                         Assert.Contains(UiThread.Shown, Function(t) t.Contains(If(English_lang_Flg, Message_English_Change(181), "処理が中断されました")))
                         Forms.Form1.Close()
                     End Sub, DialogResult.Yes, DialogResult.Yes)
    End Sub
End Class
