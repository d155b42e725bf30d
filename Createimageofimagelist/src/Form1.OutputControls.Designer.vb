Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents optOutput_Sort_Flg5 As System.Windows.Forms.RadioButton
    Friend WithEvents optOutput_Sort_Flg6 As System.Windows.Forms.RadioButton
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents lblOutputImage_Count As System.Windows.Forms.Label
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReadmeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InstructionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents optOutput_Overwrite_Save_Flg2 As System.Windows.Forms.RadioButton
    Friend WithEvents optOutput_Overwrite_Save_Flg1 As System.Windows.Forms.RadioButton
    Friend WithEvents optOutput_Overwrite_Save_Flg0 As System.Windows.Forms.RadioButton
    Friend WithEvents chkMsgbox_Show_Flg As System.Windows.Forms.CheckBox
    Friend WithEvents trkJpg_Quality_Flg As System.Windows.Forms.NumericUpDown
    Friend WithEvents optOutput_Image_Format4 As System.Windows.Forms.RadioButton
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents NumPDF_Output_Version_Flg As System.Windows.Forms.NumericUpDown
    Friend WithEvents ExtraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToPDFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FolderToPDFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnsnap_Date_Caption_Color As System.Windows.Forms.Button
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents SelectFilesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectFolderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents rdowaku_info_str_Flg2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdowaku_info_str_Flg1 As System.Windows.Forms.RadioButton
    Friend WithEvents rdowaku_info_str_Flg0 As System.Windows.Forms.RadioButton
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetSizesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A4ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents B5ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InitialSettingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents optSmoothingMode_Flg2 As System.Windows.Forms.RadioButton
    Friend WithEvents optSmoothingMode_Flg0 As System.Windows.Forms.RadioButton
    Friend WithEvents optSmoothingMode_Flg1 As System.Windows.Forms.RadioButton
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents UseListStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents optthumbnail_Info_Flg3 As System.Windows.Forms.RadioButton
    Friend WithEvents numFont_Height_Max_Rate As System.Windows.Forms.NumericUpDown
End Class
