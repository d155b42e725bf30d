''' <summary>
''' Drives Form1 through its controls on the UI thread and checks that settings flow both ways.
''' Values saved to the ini fill the controls at start, and value and check handlers write control
''' changes back to the globals. Preset buttons and menu items set the sizes, and the File menu
''' saves and reloads an ini but refuses one made by another program. One test serves a PNG from a
''' local HttpListener so that a typed URL is followed all the way to a written list image.
''' </summary>
Public Class Form1Tests
    <Fact>
    Public Sub Start_fills_the_controls_from_the_saved_settings()
        UiThread.Run(Sub()
                         ' The values set here are saved by INI_Save_Load(True) before Form1 is
                         ' shown; the assertions then expect the controls to show these same
                         ' values.
                         iniData_Syokika()
                         thumbnail_width = 300
                         Output_Image_Format = 3
                         Title_Draw_Flg = 1
                         Blank_SpaceL = 25
                         thumbnail_Grayscale = 1
                         Tategaki_Rotate_Flg = 1
                         INI_Save_Load(True)
                         iniData_Syokika()
                         Forms.Form1.Show()
                         With Forms.Form1
                             Assert.Equal(300D, .numWidth.Value)
                             Assert.True(.optOutput_Image_Format3.Checked)
                             ' Output format 3 is expected to enable chkShitaziToka, and rotation
                             ' flag 1 to disable rdowaku_info_str_Flg3.
                             Assert.True(.chkShitaziToka.Enabled)
                             Assert.True(.chkTitle_Draw_Flg.Checked)
                             Assert.Equal(25D, .numBlank_SpaceL.Value)
                             Assert.True(.chkthumbnail_Grayscale.Checked)
                             Assert.True(.optTategaki_Rotate_Flg1.Checked)
                             Assert.False(.rdowaku_info_str_Flg3.Enabled)
                             .Close()
                         End With
                     End Sub)
    End Sub

    <Fact>
    Public Sub Value_and_check_handlers_change_the_settings_and_the_count()
        UiThread.Run(Sub()
                         ResetSettings()
                         Forms.Form1.Show()
                         With Forms.Form1
                             ' Setting the control must both store the global and recompute the
                             ' count label, whose text must then start with "(H)３ ".
                             .numBlank_SpaceL.Value = 400
                             Assert.Equal(400, Blank_SpaceL)
                             Assert.StartsWith("(H)３ ", .lblOutputImage_Count.Text)
                             .chkthumbnail_Grayscale.Checked = True
                             Assert.Equal(1, thumbnail_Grayscale)
                             .chkBlankImage_Flg.Checked = False
                             Assert.Equal(0, BlankImage_Flg)
                             ' The decimal 1.5 in the control must reach the Single setting
                             ' unchanged, as 1.5F.
                             .numthumbnail_Rinkaku_color_width.Value = 1.5D
                             Assert.Equal(1.5F, thumbnail_Rinkaku_color_width)
                             .optTategaki_Rotate_Flg1.Checked = True
                             Assert.Equal(1, Tategaki_Rotate_Flg)
                             Assert.False(.rdowaku_info_str_Flg3.Enabled)
                             .Close()
                         End With
                     End Sub)
    End Sub

    <Fact>
    Public Sub Preset_button_applies_the_preset_of_its_menu_item()
        UiThread.Run(Sub()
                         Forms.Form1.Show()
                         ResetSettings()
                         Forms.Form1.TabControl1.SelectedTab = Forms.Form1.TabPage4
                         ' btnA4 applies its preset: width 420 in both the global and the control,
                         ' and output height 2970.
                         Forms.Form1.btnA4.PerformClick()
                         Assert.Equal(420, thumbnail_width)
                         Assert.Equal(420D, Forms.Form1.numWidth.Value)
                         Assert.Equal(2970, Output_height)
                         ' The same handler called with ContactSheetToolStripMenuItem as sender
                         ' must give an output height of 3000, so the handler picks the preset by
                         ' its sender.
                         Forms.Form1.A4ToolStripMenuItem_Click(Forms.Form1.ContactSheetToolStripMenuItem, Nothing)
                         Assert.Equal(3000D, Forms.Form1.numOutput_height.Value)
                         Forms.Form1.Close()
                     End Sub, DialogResult.Yes, DialogResult.OK)
    End Sub

    <Fact>
    Public Sub Help_files_lie_beside_the_program()
        UiThread.Run(Sub()
                         ' Both help files must open without any message being shown.
                         Help_File_txt_Open("readme.txt")
                         Help_File_txt_Open("Instruction_manual.txt")
                         Assert.Empty(UiThread.Shown)
                     End Sub)
    End Sub

    <Fact>
    Public Sub A_typed_url_goes_down_the_drop_path_and_makes_the_list_image()
        Dim listener As New Net.HttpListener
        ' Next(1000) gives 0 to 999, so the port falls between 18000 and 18999, which makes a
        ' clash with another listener less likely.
        Dim port As Integer = 18000 + New Random().Next(1000)
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        Dim png As Byte() = File.ReadAllBytes(MakeImages(NewFolder("web"), 1)(0))
        ' Answers every request with the same PNG until listener.Stop makes GetContext throw,
        ' which the empty Catch ends quietly.
        Dim server As New Threading.Thread(Sub()
                                               Try
                                                   Do
                                                       Dim c = listener.GetContext()
                                                       c.Response.ContentType = "image/png"
                                                       c.Response.OutputStream.Write(png, 0, png.Length)
                                                       c.Response.Close()
                                                   Loop
                                               Catch
                                               End Try
                                           End Sub) With {.IsBackground = True}
        server.Start()
        Try
            Dim out As String = ""
            UiThread.Run(Sub()
                             Forms.Form1.Show()
                             out = ResetSettings()
                             Forms.Form1.Button11.PerformClick()
                             ' The image may be written only after the click returns, so the test
                             ' pumps messages every 20 ms for up to 30 seconds until a jpg
                             ' appears.
                             Dim until As Date = Now.AddSeconds(30)
                             Do While Outputs(out, "*.jpg").Length = 0 AndAlso Now < until
                                 Application.DoEvents()
                                 Threading.Thread.Sleep(20)
                             Loop
                             ' Exactly one list image must have been written.
                             Assert.Single(Outputs(out, "list_img*.jpg"))
                             Forms.Form1.Close()
                         End Sub,
                         New Action(Of Form)(Sub(f)
                                                 ' Fills the input box that Button11 opens with the
                                                 ' URL of the local server and confirms it.
                                                 CType(f, frmInputBox).TextBox1.Text = "http://127.0.0.1:" & port & "/photo.png"
                                                 CType(f, frmInputBox).Button1.PerformClick()
                                             End Sub))
        Finally
            ' Stopping the listener also ends the server thread, through the exception in
            ' GetContext.
            listener.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub File_menu_saves_the_settings_and_loads_them_back_but_refuses_another_ini()
        Dim saved As String = Path.Combine(NewFolder("ini"), "report.ini")
        Dim other As String = Path.Combine(NewFolder("ini"), "other.ini")
        ' An ini whose [ID] Soft_Name names another program, which the load must refuse.
        File.WriteAllText(other, "[ID]" & vbCrLf & "Soft_Name=another program" & vbCrLf)
        UiThread.Run(Sub()
                         Forms.Form1.Show()
                         ResetSettings()
                         With Forms.Form1
                             .numOutput_width.Value = 800
                             ' Choose_In_Dialog answers the three file dialogs in turn: save to
                             ' report.ini, load report.ini, then load other.ini.
                             .SaveSettingsToolStripMenuItem.PerformClick()
                             .numOutput_width.Value = 1000
                             .LoadSettingsToolStripMenuItem.PerformClick()
                             Assert.Equal(800, Output_width)
                             Assert.Equal(800D, .numOutput_width.Value)
                             .numOutput_width.Value = 1000
                             ' Loading other.ini must leave the width at 1000 and raise a third
                             ' message that rejects the file, in English or Japanese by
                             ' English_lang_Flg.
                             .LoadSettingsToolStripMenuItem.PerformClick()
                             Assert.Equal(1000, Output_width)
                             Assert.Equal(3, UiThread.Shown.Count)
                             Assert.Contains(If(English_lang_Flg, "Wrong ini File", "対応ファイルではありません"), UiThread.Shown(2))
                             .Close()
                         End With
                     End Sub, Choose_In_Dialog(saved), Choose_In_Dialog(saved), Choose_In_Dialog(other))
    End Sub
End Class
