Public Class OutputTests
    <Fact>
    Public Sub Chosen_files_make_a_jpg_list_image_with_the_thumbnails()
        UiThread.Run(Sub()
                         Forms.Form1.Show()
                         Dim out As String = ResetSettings()
                         Dim files = MakeImages(NewFolder("in"), 3)
                         Assert.True(File_List_Check_and_Start(files, False, False, Forms.Form1))
                         Dim made = Outputs(out, "list_img*.jpg")
                         Assert.True(made.Length = 1, String.Join(" | ", UiThread.Shown) & " files:" & String.Join(",", Outputs(out)))
                         Using img = Image.FromFile(made(0))
                             Assert.Equal(3 * thumbnail_width, img.Width)
                         End Using
                         Assert.True(Forms.Form1.Enabled)
                         Forms.Form1.Close()
                     End Sub)
    End Sub

    <Fact>
    Public Sub Excel_format_writes_a_workbook_holding_the_pictures()
        Dim out As String = ""
        UiThread.Run(Sub()
                         Forms.Form1.Show()
                         out = ResetSettings()
                         Output_Image_Format = 5
                         Assert.True(File_List_Check_and_Start(MakeImages(NewFolder("in"), 3), False, False, Forms.Form1))
                         Assert.True(Forms.Form1.Visible)
                         Assert.True(Forms.Form1.Enabled)
                         Forms.Form1.Close()
                     End Sub)
        Dim book As String = Path.Combine(out, "list_img.xlsx")
        Using wb As New ClosedXML.Excel.XLWorkbook(book)
            Dim ws = wb.Worksheet(1)
            Assert.Equal(3, ws.Pictures.Count)
            Dim lefts = ws.Pictures.Select(Function(p) p.Left).OrderBy(Function(x) x).ToArray
            Assert.True(lefts(0) < lefts(1) AndAlso lefts(1) < lefts(2))
            Assert.True(ws.Column(1).Width > 20)
        End Using
    End Sub

    <Fact>
    Public Sub Each_image_format_and_a_zip_input_write_their_files()
        UiThread.Run(Sub()
                         Forms.Form1.Show()
                         Dim files = MakeImages(NewFolder("in"), 2, ".jpg")
                         For Each f In {0, 2, 4, 6}
                             Dim out As String = ResetSettings()
                             Output_Image_Format = CByte(f)
                             Direct_bmp_output = 1
                             Assert.True(File_List_Check_and_Start(files, False, False, Forms.Form1), "format " & f)
                             Dim ext As String = {".bmp", "", ".gif", "", ".pdf", "", ".webp"}(f)
                             Assert.True(Outputs(out, "list_img*" & ext).Length = 1, "format " & f & ": " & String.Join(",", Outputs(out)) & String.Join("|", UiThread.Shown))
                         Next
                         Dim zipOut As String = ResetSettings()
                         Dim zipFile As String = Path.Combine(NewFolder("zip"), "photos.zip")
                         IO.Compression.ZipFile.CreateFromDirectory(Path.GetDirectoryName(files(0)), zipFile)
                         Assert.True(File_List_Check_and_Start({zipFile}, False, False, Forms.Form1))
                         Assert.Single(Outputs(zipOut, "list_img*.jpg"))
                         Forms.Form1.Close()
                     End Sub)
    End Sub
End Class
