''' <summary>
''' Shows Form1 and checks that it starts visible, with English texts, the default thumbnail width
''' and Button1 enabled.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub Form1_starts_with_its_controls_and_english_texts()
        UiThread.Run(Sub()
                         Forms.Form1.Show()
                         Application.DoEvents()
                         Assert.True(Forms.Form1.Visible)
                         Assert.Equal("Create from a folder", Forms.Form1.Button4.Text)
                         Assert.Equal("File", Forms.Form1.FileToolStripMenuItem.Text)
                         ' The width box starts at the thumbnail_width setting.
                         Assert.Equal(thumbnail_width, CInt(Forms.Form1.numWidth.Value))
                         Assert.True(Forms.Form1.Button1.Enabled)
                         Forms.Form1.Close()
                     End Sub)
    End Sub
End Class
