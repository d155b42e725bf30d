''' <summary>
''' Drives the to-PDF menu items through their file and folder dialogs and counts the pages of the
''' PDFs written into the output folder.
''' </summary>
Public Class PdfTests
    <Fact>
    Public Sub Extras_menu_turns_chosen_files_and_a_folder_into_PDFs_and_cancel_returns()
        Dim folder As String = NewFolder("snaps.2024")
        Dim files = MakeImages(folder, 3)
        ' A file that is no picture at all joins the chosen files.
        Dim broken As String = Path.Combine(NewFolder(), "broken.jpg")
        File.WriteAllText(broken, "not a picture")
        Dim out As String = ""
        UiThread.Run(Sub()
                         Forms.Form1.Show()
                         out = ResetSettings()
                         ' The first two clicks use the queued answers: three quoted names typed
                         ' into the file dialog, then OK in the folder dialog at Last_Input_Path.
                         ' The last two clicks find no answers left, so they are cancelled.
                         Forms.Form1.ToPDFToolStripMenuItem.PerformClick()
                         Last_Input_Path = folder
                         Forms.Form1.FolderToPDFToolStripMenuItem.PerformClick()
                         Forms.Form1.ToPDFToolStripMenuItem.PerformClick()
                         Forms.Form1.FolderToPDFToolStripMenuItem.PerformClick()
                         Assert.True(Forms.Form1.Visible)
                         Forms.Form1.Close()
                     End Sub, Choose_In_Dialog("""" & files(0) & """ """ & files(1) & """ """ & broken & """"), Choose_In_Dialog())
        ' The PDF of the chosen files is named after the first file, and the folder's PDF keeps
        ' the dot in snaps.2024.
        Assert.Equal({"img0.pdf", "snaps.2024.pdf"}, Outputs(out).Select(Function(p) Path.GetFileName(p)).OrderBy(Function(n) n))
        ' The broken file becomes a placeholder page.
        Assert.Equal(3, Pages(Path.Combine(out, "img0.pdf")))
        Assert.Equal(3, Pages(Path.Combine(out, "snaps.2024.pdf")))
    End Sub

    Private Function Pages(pdf As String) As Integer
        ' Matches /Type /Page but not /Type /Pages, because \b does not match between "Page" and
        ' "s".
        Return Text.RegularExpressions.Regex.Matches(File.ReadAllText(pdf, Text.Encoding.ASCII), "/Type\s*/Page\b").Count
    End Function
End Class
