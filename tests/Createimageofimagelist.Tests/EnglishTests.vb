''' <summary>
''' Runs the settings check and opens the preview and progress windows on the UI thread through
''' UiThread.Run. The tests compare the messages recorded in UiThread.Shown and the windows'
''' captions with the English texts. The preview's captions are read inside the form action handed
''' to Run and compared only after Run returns.
''' </summary>
Public Class EnglishTests
    <Fact>
    Public Sub Settings_check_of_a_job_shows_the_english_messages()
        UiThread.Run(Sub()
                         Forms.Form1.Show()
                         ResetSettings()
                         Dim files = MakeImages(NewFolder("in"), 1)
                         ' A thumbnail one pixel wider than the output image must be refused by
                         ' the check, which gives the first message, 136.
                         thumbnail_width = Output_width + 1
                         Assert.False(File_List_Check_and_Start(files, False, False, Forms.Form1))
                         ' Width 240 with a border of 120 must make the check refuse again, this
                         ' time with message 137.
                         thumbnail_width = 240
                         thumbnail_border = 120
                         Assert.False(File_List_Check_and_Start(files, False, False, Forms.Form1))
                         Assert.Equal({Message_English_Change(136), Message_English_Change(137)}, UiThread.Shown.ToArray)
                         Assert.StartsWith("The thumbnail size may exceed", UiThread.Shown(0))
                         ' After both refusals the main form must be enabled again.
                         Assert.True(Forms.Form1.Enabled)
                         Forms.Form1.Close()
                     End Sub)
    End Sub

    <Fact>
    Public Sub Preview_and_progress_windows_turn_english()
        Dim previewTitle As String = "", previewMenu As String = ""
        UiThread.Run(Sub()
                         Forms.Form1.Show()
                         ResetSettings()
                         Forms.Form1.Button6.PerformClick()
                         Forms.frmProgress.Show()
                         Assert.Equal("Stop", Forms.frmProgress.Button1.Text)
                         Forms.frmProgress.Close()
                         Forms.Form1.Close()
                     End Sub,
                     New Action(Of Form)(Sub(f)
                                             previewTitle = f.Text
                                             previewMenu = CType(f, frmPreview).ExitToolStripMenuItem.Text
                                             f.Close()
                                         End Sub))
        Assert.Equal("Preview", previewTitle)
        Assert.Equal("Close the preview", previewMenu)
    End Sub
End Class
