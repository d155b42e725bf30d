''' <summary>
''' Drives Form1's dialogs through UiThread.Run, whose queued answers fill the input box and the
''' collage and list-editor forms as a user would. It then checks the files written into the folder
''' ResetSettings returns, and the settings that are kept. The input-box tests follow a prefix from
''' the box into SaveFileCName and into the output name. The others check that a dialog's start
''' button makes the images and leaves Form1 able to take input again.
''' </summary>
Public Class FormTests
    <Fact>
    Public Sub Prefix_changed_through_the_input_box_names_the_output()
        UiThread.Run(Sub()
                         Forms.Form1.Show()
                         Dim out As String = ResetSettings()
                         ' Both tab pages are selected before the click because PerformClick
                         ' raises Click only when the button can be selected, and a button on a
                         ' hidden page cannot be.
                         Forms.Form1.TabControl1.SelectedTab = Forms.Form1.TabPage2
                         Forms.Form1.TabControl3.SelectedTab = Forms.Form1.TabPage11
                         Forms.Form1.Button3.PerformClick()
                         ' The box was answered with "holiday", so both the prefix variable and
                         ' the form's text box take it.
                         Assert.Equal("holiday", SaveFileCName)
                         Assert.Equal("holiday", Forms.Form1.txtSaveFileCName.Text)
                         File_List_Check_and_Start(MakeImages(NewFolder("in"), 2), False, False, Forms.Form1)
                         ' Two images make one list image, and its name starts with the new
                         ' prefix.
                         Assert.Single(Outputs(out, "holiday*.jpg"))
                         Forms.Form1.Close()
                     End Sub, Type_Into_InputBox("holiday"))
    End Sub

    <Fact>
    Public Sub Input_box_refuses_an_over_long_or_bad_prefix_and_takes_empty_as_cancel()
        UiThread.Run(Sub()
                         ' Each refused or cancelled entry must leave this starting prefix in
                         ' place.
                         SaveFileCName = "list_img"
                         Using t As New TextBox
                             ' Each call opens the input box and takes the next answer: 31
                             ' characters, then "a/b", each followed by OK for its refusal
                             ' message, and last a press on Button2.
                             SaveFileCName_Change(t)
                             Assert.Equal("list_img", SaveFileCName)
                             SaveFileCName_Change(t)
                             Assert.Equal("list_img", SaveFileCName)
                             SaveFileCName_Change(t)
                             Assert.Equal("list_img", SaveFileCName)
                         End Using
                         ' Only the two refusals show a message; the Button2 press shows none.
                         Assert.Equal(2, UiThread.Shown.Count)
                         Assert.EndsWith(Message_English_Change(147), UiThread.Shown(0))
                         Assert.EndsWith(Message_English_Change(148), UiThread.Shown(1))
                     End Sub, Type_Into_InputBox(New String("x"c, 31)), DialogResult.OK, Type_Into_InputBox("a/b"), DialogResult.OK,
                              New Action(Of Form)(Sub(f) CType(f, frmInputBox).Button2.PerformClick()))
    End Sub

    Private Function Type_Into_InputBox(text As String) As Action(Of Form)
        Return Sub(f)
                   Dim box = CType(f, frmInputBox)
                   ' The box opens holding the current prefix, which is checked here before it is
                   ' typed over.
                   Assert.Equal(SaveFileCName, box.TextBox1.Text)
                   box.TextBox1.Text = text
                   box.Button1.PerformClick()
               End Sub
    End Function

    <Fact>
    Public Sub Collage_tool_makes_one_image_per_folder_and_keeps_its_list()
        Dim a As String = NewFolder("cats"), b As String = NewFolder("dogs")
        MakeImages(a, 3)
        MakeImages(b, 1)
        Dim out As String = ""
        UiThread.Run(Sub()
                         Forms.Form1.Show()
                         out = ResetSettings()
                         ' The answers are used in order: the collage form's action adds the
                         ' folders and presses Button3, OK closes the message box shown while that
                         ' action is still busy, and a second action on the same form presses
                         ' Button4.
                         Forms.Form1.CollageToolStripMenuItem.PerformClick()
                         Forms.Form1.Close()
                     End Sub,
                     New Action(Of Form)(Sub(f)
                                             Dim c = CType(f, frmImg_collage)
                                             c.ListBox1.Items.AddRange({a, b})
                                             c.numcollage_Moto_bmp_Size.Value = 96
                                             c.Button3.PerformClick()
                                         End Sub),
                     DialogResult.OK,
                     New Action(Of Form)(Sub(f) CType(f, frmImg_collage).Button4.PerformClick()))
        ' One picture per folder, and each is named after its folder.
        Assert.Equal(2, Outputs(out, "*.png").Length)
        Using img = Image.FromFile(Path.Combine(out, "cats.png"))
            Assert.Equal(96, img.Width)
        End Using
        UiThread.Run(Sub()
                         ' Closing Form1 saved its settings, so loading them again shows that the
                         ' size and the folder list outlived the form.
                         INI_Save_Load(False)
                         Assert.Equal(96, collage_Moto_bmp_Size)
                         ' RemoveEmptyEntries drops the empty piece left after a trailing "***".
                         Assert.Equal({a, b}, File.ReadAllText(txt_FileName3).Split({"***"}, StringSplitOptions.RemoveEmptyEntries))
                     End Sub)
    End Sub

    <Fact>
    Public Sub List_editor_start_closes_it_and_makes_the_list_image()
        Dim files = MakeImages(NewFolder("in"), 3)
        Dim out As String = ""
        UiThread.Run(Sub()
                         Forms.Form1.Show()
                         out = ResetSettings()
                         ' The list editor reads its entries from this file, separated by "***"
                         ' with a trailing separator.
                         File.WriteAllText(txt_FileName2, String.Join("***", files) & "***")
                         Forms.Form1.Button8.PerformClick()
                         Assert.Single(Outputs(out, "list_img*.jpg"))
                         Assert.True(Forms.Form1.Enabled)
                         Forms.Form1.Close()
                     End Sub,
                     New Action(Of Form)(Sub(f)
                                             Dim d = CType(f, frmListUpDlg)
                                             Assert.Equal(3, d.ListBox1.Items.Count)
                                             d.Button3.PerformClick()
                                             ' Button3 must leave the editor closed or hidden, not
                                             ' just start the run.
                                             Assert.True(d.IsDisposed OrElse Not d.Visible, "the list editor stays open")
                                         End Sub))
    End Sub
End Class
