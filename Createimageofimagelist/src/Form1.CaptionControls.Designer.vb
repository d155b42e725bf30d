Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label22 As Label
    Friend WithEvents TabPage4 As TabPage
    Friend WithEvents GroupBox7 As GroupBox
    Friend WithEvents optstr_Inner_Position1 As RadioButton
    Friend WithEvents optstr_Inner_Position0 As RadioButton
    Friend WithEvents optstr_Inner_Position2 As RadioButton
    Friend WithEvents optstr_Inner_Position3 As RadioButton
    Friend WithEvents optstr_Inner_Position4 As RadioButton
    Friend WithEvents optstr_Inner_Position5 As RadioButton
    Friend WithEvents optstr_Inner_Position6 As RadioButton
    Friend WithEvents optstr_Inner_Position7 As RadioButton
    Friend WithEvents optstr_Inner_Position8 As RadioButton
    Friend WithEvents SaveSettingsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LoadSettingsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As ToolStripSeparator
    Friend WithEvents btnFolder_search_Stop_Flg As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents chkTitle_Draw_Flg As CheckBox
    Friend WithEvents grpTitle_Draw_Flg As GroupBox
    Friend WithEvents txtTitle_Draw_Text As TextBox
    Friend WithEvents btnTitle_Draw_Color As Button
    Friend WithEvents Label23 As Label
    Friend WithEvents Label24 As Label
    Friend WithEvents btnTitle_Draw_Font As Button
    Friend WithEvents Label25 As Label
    Friend WithEvents optTitle_Draw_Page0 As RadioButton
    Friend WithEvents optTitle_Draw_Page1 As RadioButton
    Friend WithEvents optTitle_Draw_Page2 As RadioButton
    Friend WithEvents btnOutput_Background_Color As Button
    Friend WithEvents Label26 As Label
    Friend WithEvents ToolStripMenuItem3 As ToolStripSeparator
    Friend WithEvents CollageToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents chkOutput_Tatenaga_Rotate_Flg As CheckBox
    Friend WithEvents rdowaku_info_str_Flg3 As RadioButton
    Friend WithEvents chkOutput_Image_90Rotate_Flg As CheckBox
    Friend WithEvents chkExifOrientation_Flg As CheckBox
    Friend WithEvents ContactSheetToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GroupBox8 As GroupBox
    Friend WithEvents rdothumbnail_Zomm_Flg0 As RadioButton
    Friend WithEvents rdothumbnail_Zomm_Flg1 As RadioButton
    Friend WithEvents rdothumbnail_Zomm_Flg2 As RadioButton
    Friend WithEvents GroupBox9 As GroupBox
    Friend WithEvents optstr_Waku_Position1 As RadioButton
End Class
