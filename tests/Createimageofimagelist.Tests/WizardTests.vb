''' <summary>
''' Drives Form1's Button9 to open frmWizard over a prepared image list, then steers the wizard
''' through the second action, which receives the shown form. Each test shows Form1 and calls
''' ResetSettings first. Its return value is the folder searched for outputs and compared with
''' Output_Path. Wizard_List must run before the click so the wizard finds the list file. Values
''' read inside the wizard are kept in locals and asserted after UiThread.Run returns. Checks on
''' Form1 sit after the click in the first action.
''' </summary>
Public Class WizardTests
    ''' <summary>The wizard's list of the last run, which its Load reads.</summary>
    Private Sub Wizard_List(files As String())
        Directory.CreateDirectory(Path.GetDirectoryName(txt_FileName1))
        ' Every name gets "***" after it, so three files give a string with three separators,
        ' including a trailing one.
        File.WriteAllText(txt_FileName1, String.Join("***", files) & "***", Text.Encoding.UTF8)
    End Sub

    <Fact>
    Public Sub Finishing_the_wizard_makes_the_list_image_with_its_settings()
        Dim out As String = "", previewWidth As Integer = 0, widthOnPage3 As Decimal = 0
        UiThread.Run(Sub()
                         Forms.Form1.Show()
                         out = ResetSettings()
                         Wizard_List(MakeImages(NewFolder("in"), 3))
                         ' The checks below expect that, once this click returns, Form1 already
                         ' carries the width and format chosen in the wizard.
                         Forms.Form1.Button9.PerformClick()
                         Assert.Equal(420D, Forms.Form1.numWidth.Value)
                         Assert.True(Forms.Form1.optOutput_Image_Format3.Checked)
                         Forms.Form1.Close()
                     End Sub,
                     New Action(Of Form)(Sub(f)
                                             Dim w = CType(f, frmWizard)
                                             Assert.Equal(3, w.ListBox1.Items.Count)
                                             w.btnNext.PerformClick()
                                             w.RadioButton1.Checked = True
                                             w.btnPreview3.PerformClick()
                                             ' UiThread.Shown, joined by "|", is used only as the
                                             ' failure message, to list which forms appeared.
                                             Assert.True(w.PictureBox1.Image IsNot Nothing, String.Join("|", UiThread.Shown))
                                             previewWidth = w.PictureBox1.Image.Width
                                             w.btnNext.PerformClick()
                                             widthOnPage3 = w.numWidth.Value
                                             ' Setting numOutput_yoko to 2 makes the expected
                                             ' output width 2 × 420 = 840 pixels, which is checked
                                             ' after the run.
                                             w.numOutput_yoko.Value = 2
                                             w.btnNext.PerformClick()
                                             w.btnNext.PerformClick()
                                             w.optOutput_Image_Format3.Checked = True
                                             w.btnNext.PerformClick()
                                         End Sub))
        ' 2100 \ 2 is integer division, so the preview must be exactly 1050 pixels wide.
        Assert.Equal(2100 \ 2, previewWidth)
        Assert.Equal(420D, widthOnPage3)
        Dim made = Outputs(out, "list_img*.png")
        Assert.Single(made)
        Using img = Image.FromFile(made(0))
            Assert.Equal(2 * 420, img.Width)
        End Using
        ' The list file must still name img2.png after finishing.
        Assert.Contains("img2.png", File.ReadAllText(txt_FileName1))
    End Sub

    <Fact>
    Public Sub Cancelling_the_wizard_leaves_the_settings_as_they_were()
        Dim out As String = ""
        UiThread.Run(Sub()
                         Forms.Form1.Show()
                         out = ResetSettings()
                         Wizard_List(MakeImages(NewFolder("in"), 2))
                         Forms.Form1.Button9.PerformClick()
                         ' Inside the wizard, RadioButton1 had raised thumbnail_width to 420.
                         ' After cancelling, it must be back at 240, and numWidth and Output_Path
                         ' must be back as well.
                         Assert.Equal(240, thumbnail_width)
                         Assert.Equal(240D, Forms.Form1.numWidth.Value)
                         Assert.Equal(out, Output_Path)
                         Forms.Form1.Close()
                     End Sub,
                     New Action(Of Form)(Sub(f)
                                             Dim w = CType(f, frmWizard)
                                             w.btnNext.PerformClick()
                                             w.RadioButton1.Checked = True
                                             ' The radio button changes the shared thumbnail_width
                                             ' at once, before any finish, so cancelling has a
                                             ' change to undo.
                                             Assert.Equal(420, thumbnail_width)
                                             w.btnCancel.PerformClick()
                                         End Sub))
        ' Called without a pattern, Outputs must find nothing at all in the output folder.
        Assert.Empty(Outputs(out))
    End Sub

    <Fact>
    Public Sub Wizard_texts_turn_english()
        Dim title As String = "", cancel As String = ""
        UiThread.Run(Sub()
                         Forms.Form1.Show()
                         ResetSettings()
                         Forms.Form1.Button9.PerformClick()
                         Forms.Form1.Close()
                     End Sub,
                     New Action(Of Form)(Sub(f)
                                             title = f.Text
                                             cancel = CType(f, frmWizard).btnCancel.Text
                                             f.Close()
                                         End Sub))
        ' Only the end of the title is fixed; whatever comes before the slash is not checked.
        Assert.EndsWith("/ Image list wizard", title)
        Assert.Equal("Cancel", cancel)
    End Sub
End Class
