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
End Class
