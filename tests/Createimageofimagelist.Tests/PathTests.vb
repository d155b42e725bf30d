''' <summary>
''' Checks how input paths become output. A folder dropped on Form1 is searched along with its
''' subfolders and names the output through the $f prefix, and SaveFileC_TrueName_Set replaces the
''' prefix placeholders with parts of the input and output paths.
''' </summary>
Public Class PathTests
    <Fact>
    Public Sub Dropped_folder_under_home_is_searched_with_its_subfolders()
        Dim home As String = Environment.GetFolderPath(Environment.SpecialFolder.UserProfile)
        ' Non-ASCII characters and a random suffix keep repeated runs apart under the user's
        ' Pictures folder.
        Dim folder As String = Path.Combine(home, "Pictures", "旅行trip" & Guid.NewGuid.ToString("N").Substring(0, 6))
        MakeImages(folder, 2)
        MakeImages(Path.Combine(folder, "day2"), 2)
        UiThread.Run(Sub()
                         Forms.Form1.Show()
                         Dim out As String = ResetSettings()
                         SaveFileCName = "$f"
                         ' Form1_DragDrop is private, so reflection calls it with a FileDrop that
                         ' holds the folder, as a real drop would.
                         Dim drop = GetType(Form1).GetMethod("Form1_DragDrop", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                         drop.Invoke(Forms.Form1, {Forms.Form1, New DragEventArgs(New DataObject(DataFormats.FileDrop, {folder}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)})
                         Dim until As Date = Now.AddSeconds(30)
                         ' The output may appear after the handler returns, so messages are pumped
                         ' until a jpg exists or 30 seconds pass.
                         Do While Outputs(out, "*.jpg").Length = 0 AndAlso Now < until
                             Application.DoEvents()
                         Loop
                         Dim made = Outputs(out, "*.jpg")
                         Assert.Single(made)
                         Assert.StartsWith(Path.GetFileName(folder), Path.GetFileName(made(0)))
                         Using img = Image.FromFile(made(0))
                             ' Four thumbnails wide: the two images in day2 are counted with the
                             ' folder's own two.
                             Assert.Equal(4 * thumbnail_width, img.Width)
                         End Using
                         Assert.True(Forms.Form1.Enabled)
                         Assert.True(Forms.Form1.Button1.Enabled)
                         Forms.Form1.Close()
                     End Sub)
    End Sub

    <Fact>
    Public Sub Prefix_placeholders_take_the_parts_of_this_machines_paths()
        Dim folder As String = NewFolder("Holiday")
        Dim files = MakeImages(Path.Combine(folder, "beach"), 1)
        UiThread.Run(Sub()
                         Output_Path = NewFolder("Results")
                         SaveFileCName = "$f-$F-$g"
                         SaveFileC_TrueName_Set(files)
                         ' For img0 in folder beach, $f gave the file's folder beach, $F gave the
                         ' output folder Results, and $g gave the file name img0 without its
                         ' extension.
                         Assert.Equal("beach-Results-img0", SaveFileC_TrueName)
                         SaveFileCName = "x$f"
                         SaveFileC_TrueName_Set({MakeImages(Path.Combine(folder, "beach", "day1"), 1)(0), MakeImages(folder, 1)(0)})
                         ' With one file in Holiday\beach\day1 and one in Holiday, $f gives
                         ' Holiday.
                         Assert.Equal("xHoliday", SaveFileC_TrueName)
                     End Sub)
    End Sub
End Class
