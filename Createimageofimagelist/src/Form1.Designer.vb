Partial Class Form1
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.numWidth = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.numHeight = New System.Windows.Forms.NumericUpDown()
        Me.numBorder = New System.Windows.Forms.NumericUpDown()
        Me.numBlank_SpaceR = New System.Windows.Forms.NumericUpDown()
        Me.numBlank_SpaceL = New System.Windows.Forms.NumericUpDown()
        Me.numBlank_SpaceB = New System.Windows.Forms.NumericUpDown()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.numBlank_SpaceT = New System.Windows.Forms.NumericUpDown()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.numthumbnail_Blank_Space = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblOutputImage_Count = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.numOutput_width = New System.Windows.Forms.NumericUpDown()
        Me.numOutput_height = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.numthumbnail_Rinkaku_color_width = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.optstr_Waku_Position1 = New System.Windows.Forms.RadioButton()
        Me.optstr_Waku_Position0 = New System.Windows.Forms.RadioButton()
        Me.optstr_Waku_Position2 = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.optthumbnail_Info_Flg2 = New System.Windows.Forms.RadioButton()
        Me.optthumbnail_Info_Flg3 = New System.Windows.Forms.RadioButton()
        Me.optthumbnail_Info_Flg1 = New System.Windows.Forms.RadioButton()
        Me.optthumbnail_Info_Flg0 = New System.Windows.Forms.RadioButton()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.rdowaku_info_str_Flg2 = New System.Windows.Forms.RadioButton()
        Me.rdowaku_info_str_Flg1 = New System.Windows.Forms.RadioButton()
        Me.rdowaku_info_str_Flg3 = New System.Windows.Forms.RadioButton()
        Me.rdowaku_info_str_Flg0 = New System.Windows.Forms.RadioButton()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.btnthumbnail_Rinkaku_color = New System.Windows.Forms.Button()
        Me.btnsnap_Date_Caption_Color = New System.Windows.Forms.Button()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.optstr_Inner_Position6 = New System.Windows.Forms.RadioButton()
        Me.optstr_Inner_Position3 = New System.Windows.Forms.RadioButton()
        Me.optstr_Inner_Position2 = New System.Windows.Forms.RadioButton()
        Me.optstr_Inner_Position1 = New System.Windows.Forms.RadioButton()
        Me.optstr_Inner_Position0 = New System.Windows.Forms.RadioButton()
        Me.optstr_Inner_Position8 = New System.Windows.Forms.RadioButton()
        Me.optstr_Inner_Position7 = New System.Windows.Forms.RadioButton()
        Me.optstr_Inner_Position5 = New System.Windows.Forms.RadioButton()
        Me.optstr_Inner_Position4 = New System.Windows.Forms.RadioButton()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.chkthumbnail_Grayscale = New System.Windows.Forms.CheckBox()
        Me.chkBlankImage_Flg = New System.Windows.Forms.CheckBox()
        Me.chkOutput_Image_90Rotate_Flg = New System.Windows.Forms.CheckBox()
        Me.chkExifOrientation_Flg = New System.Windows.Forms.CheckBox()
        Me.chkOutput_Tatenaga_Rotate_Flg = New System.Windows.Forms.CheckBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.rdothumbnail_Zomm_Flg2 = New System.Windows.Forms.RadioButton()
        Me.rdothumbnail_Zomm_Flg1 = New System.Windows.Forms.RadioButton()
        Me.rdothumbnail_Zomm_Flg0 = New System.Windows.Forms.RadioButton()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.optSmoothingMode_Flg2 = New System.Windows.Forms.RadioButton()
        Me.optSmoothingMode_Flg0 = New System.Windows.Forms.RadioButton()
        Me.optSmoothingMode_Flg1 = New System.Windows.Forms.RadioButton()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.numFont_Height_Max_Rate = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.optOutput_Sort_Flg6 = New System.Windows.Forms.RadioButton()
        Me.optOutput_Sort_Flg5 = New System.Windows.Forms.RadioButton()
        Me.optOutput_Sort_Flg4 = New System.Windows.Forms.RadioButton()
        Me.optOutput_Sort_Flg3 = New System.Windows.Forms.RadioButton()
        Me.optOutput_Sort_Flg2 = New System.Windows.Forms.RadioButton()
        Me.optOutput_Sort_Flg1 = New System.Windows.Forms.RadioButton()
        Me.optOutput_Sort_Flg0 = New System.Windows.Forms.RadioButton()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.optTategaki_Rotate_Flg0 = New System.Windows.Forms.RadioButton()
        Me.optTategaki_Rotate_Flg1 = New System.Windows.Forms.RadioButton()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.chkCreate_subdir_and_save_flg = New System.Windows.Forms.CheckBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.TabControl3 = New System.Windows.Forms.TabControl()
        Me.TabPage10 = New System.Windows.Forms.TabPage()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.optExcel_Shape_Waku_Flg1 = New System.Windows.Forms.RadioButton()
        Me.optExcel_Shape_Waku_Flg0 = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.optOutput_Image_Format4 = New System.Windows.Forms.RadioButton()
        Me.optOutput_Image_Format3 = New System.Windows.Forms.RadioButton()
        Me.optOutput_Image_Format2 = New System.Windows.Forms.RadioButton()
        Me.optOutput_Image_Format6 = New System.Windows.Forms.RadioButton()
        Me.optOutput_Image_Format1 = New System.Windows.Forms.RadioButton()
        Me.optOutput_Image_Format5 = New System.Windows.Forms.RadioButton()
        Me.optOutput_Image_Format0 = New System.Windows.Forms.RadioButton()
        Me.NumPDF_Output_Version_Flg = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.trkJpg_Quality_Flg = New System.Windows.Forms.NumericUpDown()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TabPage11 = New System.Windows.Forms.TabPage()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.optOutput_Overwrite_Save_Flg2 = New System.Windows.Forms.RadioButton()
        Me.optOutput_Overwrite_Save_Flg1 = New System.Windows.Forms.RadioButton()
        Me.optOutput_Overwrite_Save_Flg0 = New System.Windows.Forms.RadioButton()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.txtSaveFileCName = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.btnOutput_Background_Color = New System.Windows.Forms.Button()
        Me.chkDirect_bmp_output = New System.Windows.Forms.CheckBox()
        Me.chkShitaziToka = New System.Windows.Forms.CheckBox()
        Me.txtOutput_Path = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.chkMsgbox_Show_Flg = New System.Windows.Forms.CheckBox()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.numBikouRan_Bold = New System.Windows.Forms.NumericUpDown()
        Me.numBikouRan_width = New System.Windows.Forms.NumericUpDown()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.numBikouRan_Rows = New System.Windows.Forms.NumericUpDown()
        Me.chkBikouRan_Flg = New System.Windows.Forms.CheckBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.btnInitialSetting = New System.Windows.Forms.Button()
        Me.btnA4 = New System.Windows.Forms.Button()
        Me.grpTitle_Draw_Flg = New System.Windows.Forms.GroupBox()
        Me.optTitle_Draw_Page2 = New System.Windows.Forms.RadioButton()
        Me.optTitle_Draw_Page0 = New System.Windows.Forms.RadioButton()
        Me.optTitle_Draw_Page1 = New System.Windows.Forms.RadioButton()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.btnTitle_Draw_Color = New System.Windows.Forms.Button()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.btnTitle_Draw_Font = New System.Windows.Forms.Button()
        Me.txtTitle_Draw_Text = New System.Windows.Forms.TextBox()
        Me.chkTitle_Draw_Flg = New System.Windows.Forms.CheckBox()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UseWizardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.SelectFilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelectFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UseListStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SaveSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoadSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SetSizesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.A4ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.B5ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InitialSettingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContactSheetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PhotoReportFormToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FourFrameCartoonFormToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Column1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Column2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReadmeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InstructionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExtraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToPDFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FolderToPDFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.CollageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.btnFolder_search_Stop_Flg = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnPreview2 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.grpAdvancedSetting = New System.Windows.Forms.GroupBox()
        Me.grpCreationWizard = New System.Windows.Forms.GroupBox()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel5 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        CType(Me.numWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        CType(Me.numHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numBorder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numBlank_SpaceR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numBlank_SpaceL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numBlank_SpaceB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numBlank_SpaceT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numthumbnail_Blank_Space, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numOutput_width, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numOutput_height, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage7.SuspendLayout()
        CType(Me.numthumbnail_Rinkaku_color_width, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        CType(Me.numFont_Height_Max_Rate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabControl3.SuspendLayout()
        Me.TabPage10.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.NumPDF_Output_Version_Flg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trkJpg_Quality_Flg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage11.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        CType(Me.numBikouRan_Bold, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numBikouRan_width, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numBikouRan_Rows, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox13.SuspendLayout()
        Me.grpTitle_Draw_Flg.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.grpAdvancedSetting.SuspendLayout()
        Me.grpCreationWizard.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'numWidth
        '
        Me.numWidth.Location = New System.Drawing.Point(239, 22)
        Me.numWidth.Margin = New System.Windows.Forms.Padding(4)
        Me.numWidth.Maximum = New Decimal(New Integer() {2250, 0, 0, 0})
        Me.numWidth.Minimum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.numWidth.Name = "numWidth"
        Me.numWidth.Size = New System.Drawing.Size(64, 19)
        Me.numWidth.TabIndex = 0
        Me.numWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.numWidth, "１つのサムネイルの幅(ピクセル)")
        Me.numWidth.Value = New Decimal(New Integer() {240, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(20, 22)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(174, 24)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "◇サムネイル画像のサイズ"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(19, 29)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(4)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(526, 431)
        Me.TabControl1.TabIndex = 2
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.TabControl2)
        Me.TabPage1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage1.Size = New System.Drawing.Size(518, 402)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "サムネイル設定"
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage6)
        Me.TabControl2.Controls.Add(Me.TabPage7)
        Me.TabControl2.Controls.Add(Me.TabPage8)
        Me.TabControl2.Controls.Add(Me.TabPage9)
        Me.TabControl2.Location = New System.Drawing.Point(22, 15)
        Me.TabControl2.Margin = New System.Windows.Forms.Padding(4)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(488, 380)
        Me.TabControl2.TabIndex = 14
        '
        'TabPage6
        '
        Me.TabPage6.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage6.Controls.Add(Me.Label1)
        Me.TabPage6.Controls.Add(Me.numWidth)
        Me.TabPage6.Controls.Add(Me.numHeight)
        Me.TabPage6.Controls.Add(Me.numBorder)
        Me.TabPage6.Controls.Add(Me.numBlank_SpaceR)
        Me.TabPage6.Controls.Add(Me.numBlank_SpaceL)
        Me.TabPage6.Controls.Add(Me.numBlank_SpaceB)
        Me.TabPage6.Controls.Add(Me.Label33)
        Me.TabPage6.Controls.Add(Me.numBlank_SpaceT)
        Me.TabPage6.Controls.Add(Me.Label32)
        Me.TabPage6.Controls.Add(Me.Label30)
        Me.TabPage6.Controls.Add(Me.Label8)
        Me.TabPage6.Controls.Add(Me.numthumbnail_Blank_Space)
        Me.TabPage6.Controls.Add(Me.Label2)
        Me.TabPage6.Controls.Add(Me.Label5)
        Me.TabPage6.Controls.Add(Me.Label27)
        Me.TabPage6.Controls.Add(Me.Button5)
        Me.TabPage6.Controls.Add(Me.Label14)
        Me.TabPage6.Controls.Add(Me.Label6)
        Me.TabPage6.Controls.Add(Me.Label4)
        Me.TabPage6.Controls.Add(Me.Label15)
        Me.TabPage6.Controls.Add(Me.Label3)
        Me.TabPage6.Controls.Add(Me.lblOutputImage_Count)
        Me.TabPage6.Controls.Add(Me.Label16)
        Me.TabPage6.Controls.Add(Me.Label9)
        Me.TabPage6.Controls.Add(Me.numOutput_width)
        Me.TabPage6.Controls.Add(Me.numOutput_height)
        Me.TabPage6.Controls.Add(Me.Label7)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage6.Size = New System.Drawing.Size(480, 354)
        Me.TabPage6.TabIndex = 0
        Me.TabPage6.Text = "サイズと枠設定"
        '
        'numHeight
        '
        Me.numHeight.Location = New System.Drawing.Point(386, 22)
        Me.numHeight.Margin = New System.Windows.Forms.Padding(4)
        Me.numHeight.Maximum = New Decimal(New Integer() {2250, 0, 0, 0})
        Me.numHeight.Minimum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.numHeight.Name = "numHeight"
        Me.numHeight.Size = New System.Drawing.Size(64, 19)
        Me.numHeight.TabIndex = 0
        Me.numHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.numHeight, "１つのサムネイルの高さ(ピクセル)")
        Me.numHeight.Value = New Decimal(New Integer() {180, 0, 0, 0})
        '
        'numBorder
        '
        Me.numBorder.Location = New System.Drawing.Point(168, 75)
        Me.numBorder.Margin = New System.Windows.Forms.Padding(4)
        Me.numBorder.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.numBorder.Name = "numBorder"
        Me.numBorder.Size = New System.Drawing.Size(65, 19)
        Me.numBorder.TabIndex = 0
        Me.numBorder.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.numBorder, "１つのサムネイル画像の周りにつく枠の幅(ピクセル)を、指定します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "0を、指定すると、枠がなくなります。")
        Me.numBorder.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'numBlank_SpaceR
        '
        Me.numBlank_SpaceR.Location = New System.Drawing.Point(321, 184)
        Me.numBlank_SpaceR.Margin = New System.Windows.Forms.Padding(4)
        Me.numBlank_SpaceR.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.numBlank_SpaceR.Name = "numBlank_SpaceR"
        Me.numBlank_SpaceR.Size = New System.Drawing.Size(65, 19)
        Me.numBlank_SpaceR.TabIndex = 0
        Me.numBlank_SpaceR.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numBlank_SpaceR.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'numBlank_SpaceL
        '
        Me.numBlank_SpaceL.Location = New System.Drawing.Point(167, 185)
        Me.numBlank_SpaceL.Margin = New System.Windows.Forms.Padding(4)
        Me.numBlank_SpaceL.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.numBlank_SpaceL.Name = "numBlank_SpaceL"
        Me.numBlank_SpaceL.Size = New System.Drawing.Size(65, 19)
        Me.numBlank_SpaceL.TabIndex = 0
        Me.numBlank_SpaceL.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numBlank_SpaceL.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'numBlank_SpaceB
        '
        Me.numBlank_SpaceB.Location = New System.Drawing.Point(321, 154)
        Me.numBlank_SpaceB.Margin = New System.Windows.Forms.Padding(4)
        Me.numBlank_SpaceB.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.numBlank_SpaceB.Name = "numBlank_SpaceB"
        Me.numBlank_SpaceB.Size = New System.Drawing.Size(65, 19)
        Me.numBlank_SpaceB.TabIndex = 0
        Me.numBlank_SpaceB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numBlank_SpaceB.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(108, 185)
        Me.Label33.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(51, 22)
        Me.Label33.TabIndex = 1
        Me.Label33.Text = "左"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'numBlank_SpaceT
        '
        Me.numBlank_SpaceT.Location = New System.Drawing.Point(167, 155)
        Me.numBlank_SpaceT.Margin = New System.Windows.Forms.Padding(4)
        Me.numBlank_SpaceT.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.numBlank_SpaceT.Name = "numBlank_SpaceT"
        Me.numBlank_SpaceT.Size = New System.Drawing.Size(65, 19)
        Me.numBlank_SpaceT.TabIndex = 0
        Me.numBlank_SpaceT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numBlank_SpaceT.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(262, 186)
        Me.Label32.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(51, 22)
        Me.Label32.TabIndex = 1
        Me.Label32.Text = "右"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(108, 155)
        Me.Label30.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(51, 22)
        Me.Label30.TabIndex = 1
        Me.Label30.Text = "上"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(262, 156)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(51, 22)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "下"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'numthumbnail_Blank_Space
        '
        Me.numthumbnail_Blank_Space.Location = New System.Drawing.Point(168, 111)
        Me.numthumbnail_Blank_Space.Margin = New System.Windows.Forms.Padding(4)
        Me.numthumbnail_Blank_Space.Name = "numthumbnail_Blank_Space"
        Me.numthumbnail_Blank_Space.Size = New System.Drawing.Size(65, 19)
        Me.numthumbnail_Blank_Space.TabIndex = 0
        Me.numthumbnail_Blank_Space.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numthumbnail_Blank_Space.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(19, 156)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(108, 22)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "◇枠外の空白"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(20, 78)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(141, 22)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "◇枠の太さ"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(20, 112)
        Me.Label27.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(141, 22)
        Me.Label27.TabIndex = 1
        Me.Label27.Text = "◇サムネイル間の空白"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(405, 96)
        Me.Button5.Margin = New System.Windows.Forms.Padding(4)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(27, 24)
        Me.Button5.TabIndex = 4
        Me.Button5.Text = "..."
        Me.ToolTip1.SetToolTip(Me.Button5, "１つのサムネイル画像の周りにつく枠の色を、指定します。")
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(293, 70)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(139, 22)
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "◇枠の色"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label14, "１つのサムネイル画像の周りにつく枠の色を、指定します。")
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(303, 254)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(76, 24)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "×   高さ"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(310, 24)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(69, 24)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "×   高さ"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label15.Location = New System.Drawing.Point(321, 98)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(77, 22)
        Me.Label15.TabIndex = 1
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Label15, "１つのサムネイル画像の周りにつく枠の色を、指定します。")
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(184, 24)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(49, 24)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "幅"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblOutputImage_Count
        '
        Me.lblOutputImage_Count.Location = New System.Drawing.Point(217, 302)
        Me.lblOutputImage_Count.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblOutputImage_Count.Name = "lblOutputImage_Count"
        Me.lblOutputImage_Count.Size = New System.Drawing.Size(233, 24)
        Me.lblOutputImage_Count.TabIndex = 6
        Me.lblOutputImage_Count.Text = "(W)000 X (H)000 = 000"
        Me.lblOutputImage_Count.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblOutputImage_Count, "サムネイル画像のサイズと、出力画像のサイズから導き出される" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "出力画像１枚に含まれる、サムネイル画像の個数です。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "この数を超えて、サムネイルにする画像を指定した場合は、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "出力画像が、複数枚、出力されます。")
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(20, 302)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(194, 24)
        Me.Label16.TabIndex = 6
        Me.Label16.Text = "◇出力画像に含まれるサムネ数"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label16, "サムネイル画像のサイズと、出力画像のサイズから導き出される" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "出力画像１枚に含まれる、サムネイル画像の個数です。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "この数を超えて、サムネイルにする画像を指定した場合は、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "出力画像が、複数枚、出力されます。")
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(20, 230)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(194, 24)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "◇まとめた画像の出力最大サイズ"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label9, "※出力画像のサイズが、サムネイル画像が、サムネイル画像のサイズの倍数にならず、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "はみ出す場合は、サムネイル画像のサイズの倍数に、なります。")
        '
        'numOutput_width
        '
        Me.numOutput_width.Location = New System.Drawing.Point(239, 255)
        Me.numOutput_width.Margin = New System.Windows.Forms.Padding(4)
        Me.numOutput_width.Maximum = New Decimal(New Integer() {7000, 0, 0, 0})
        Me.numOutput_width.Minimum = New Decimal(New Integer() {800, 0, 0, 0})
        Me.numOutput_width.Name = "numOutput_width"
        Me.numOutput_width.Size = New System.Drawing.Size(64, 19)
        Me.numOutput_width.TabIndex = 4
        Me.numOutput_width.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.numOutput_width, "出力画像の最大幅(ピクセル)")
        Me.numOutput_width.Value = New Decimal(New Integer() {1024, 0, 0, 0})
        '
        'numOutput_height
        '
        Me.numOutput_height.Location = New System.Drawing.Point(386, 254)
        Me.numOutput_height.Margin = New System.Windows.Forms.Padding(4)
        Me.numOutput_height.Maximum = New Decimal(New Integer() {7000, 0, 0, 0})
        Me.numOutput_height.Minimum = New Decimal(New Integer() {600, 0, 0, 0})
        Me.numOutput_height.Name = "numOutput_height"
        Me.numOutput_height.Size = New System.Drawing.Size(64, 19)
        Me.numOutput_height.TabIndex = 3
        Me.numOutput_height.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.numOutput_height, "出力画像の最大高さ(ピクセル)")
        Me.numOutput_height.Value = New Decimal(New Integer() {768, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(168, 254)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(65, 24)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "幅"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage7
        '
        Me.TabPage7.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage7.Controls.Add(Me.numthumbnail_Rinkaku_color_width)
        Me.TabPage7.Controls.Add(Me.GroupBox9)
        Me.TabPage7.Controls.Add(Me.GroupBox1)
        Me.TabPage7.Controls.Add(Me.GroupBox5)
        Me.TabPage7.Controls.Add(Me.Label20)
        Me.TabPage7.Controls.Add(Me.btnthumbnail_Rinkaku_color)
        Me.TabPage7.Controls.Add(Me.btnsnap_Date_Caption_Color)
        Me.TabPage7.Controls.Add(Me.Label18)
        Me.TabPage7.Controls.Add(Me.GroupBox7)
        Me.TabPage7.Controls.Add(Me.Label34)
        Me.TabPage7.Controls.Add(Me.Label19)
        Me.TabPage7.Controls.Add(Me.Label35)
        Me.TabPage7.Controls.Add(Me.Label21)
        Me.TabPage7.Controls.Add(Me.Button7)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage7.Size = New System.Drawing.Size(480, 354)
        Me.TabPage7.TabIndex = 1
        Me.TabPage7.Text = "文字設定"
        '
        'numthumbnail_Rinkaku_color_width
        '
        Me.numthumbnail_Rinkaku_color_width.DecimalPlaces = 2
        Me.numthumbnail_Rinkaku_color_width.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.numthumbnail_Rinkaku_color_width.Location = New System.Drawing.Point(270, 190)
        Me.numthumbnail_Rinkaku_color_width.Margin = New System.Windows.Forms.Padding(4)
        Me.numthumbnail_Rinkaku_color_width.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.numthumbnail_Rinkaku_color_width.Name = "numthumbnail_Rinkaku_color_width"
        Me.numthumbnail_Rinkaku_color_width.Size = New System.Drawing.Size(65, 19)
        Me.numthumbnail_Rinkaku_color_width.TabIndex = 23
        Me.numthumbnail_Rinkaku_color_width.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.optstr_Waku_Position1)
        Me.GroupBox9.Controls.Add(Me.optstr_Waku_Position0)
        Me.GroupBox9.Controls.Add(Me.optstr_Waku_Position2)
        Me.GroupBox9.Location = New System.Drawing.Point(1, 254)
        Me.GroupBox9.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox9.Size = New System.Drawing.Size(294, 64)
        Me.GroupBox9.TabIndex = 4
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "◇文字情報・枠内部での文字位置"
        '
        'optstr_Waku_Position1
        '
        Me.optstr_Waku_Position1.AutoSize = True
        Me.optstr_Waku_Position1.Location = New System.Drawing.Point(14, 25)
        Me.optstr_Waku_Position1.Margin = New System.Windows.Forms.Padding(4)
        Me.optstr_Waku_Position1.Name = "optstr_Waku_Position1"
        Me.optstr_Waku_Position1.Size = New System.Drawing.Size(57, 16)
        Me.optstr_Waku_Position1.TabIndex = 0
        Me.optstr_Waku_Position1.TabStop = True
        Me.optstr_Waku_Position1.Text = "左寄せ"
        Me.optstr_Waku_Position1.UseVisualStyleBackColor = True
        '
        'optstr_Waku_Position0
        '
        Me.optstr_Waku_Position0.AutoSize = True
        Me.optstr_Waku_Position0.Location = New System.Drawing.Point(102, 25)
        Me.optstr_Waku_Position0.Margin = New System.Windows.Forms.Padding(4)
        Me.optstr_Waku_Position0.Name = "optstr_Waku_Position0"
        Me.optstr_Waku_Position0.Size = New System.Drawing.Size(47, 16)
        Me.optstr_Waku_Position0.TabIndex = 0
        Me.optstr_Waku_Position0.TabStop = True
        Me.optstr_Waku_Position0.Text = "中央"
        Me.optstr_Waku_Position0.UseVisualStyleBackColor = True
        '
        'optstr_Waku_Position2
        '
        Me.optstr_Waku_Position2.AutoSize = True
        Me.optstr_Waku_Position2.Location = New System.Drawing.Point(187, 25)
        Me.optstr_Waku_Position2.Margin = New System.Windows.Forms.Padding(4)
        Me.optstr_Waku_Position2.Name = "optstr_Waku_Position2"
        Me.optstr_Waku_Position2.Size = New System.Drawing.Size(57, 16)
        Me.optstr_Waku_Position2.TabIndex = 0
        Me.optstr_Waku_Position2.TabStop = True
        Me.optstr_Waku_Position2.Text = "右寄せ"
        Me.optstr_Waku_Position2.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.optthumbnail_Info_Flg2)
        Me.GroupBox1.Controls.Add(Me.optthumbnail_Info_Flg3)
        Me.GroupBox1.Controls.Add(Me.optthumbnail_Info_Flg1)
        Me.GroupBox1.Controls.Add(Me.optthumbnail_Info_Flg0)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 12)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(462, 45)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "◇サムネイルに付ける文字情報"
        '
        'optthumbnail_Info_Flg2
        '
        Me.optthumbnail_Info_Flg2.AutoSize = True
        Me.optthumbnail_Info_Flg2.Location = New System.Drawing.Point(286, 20)
        Me.optthumbnail_Info_Flg2.Margin = New System.Windows.Forms.Padding(4)
        Me.optthumbnail_Info_Flg2.Name = "optthumbnail_Info_Flg2"
        Me.optthumbnail_Info_Flg2.Size = New System.Drawing.Size(90, 16)
        Me.optthumbnail_Info_Flg2.TabIndex = 0
        Me.optthumbnail_Info_Flg2.TabStop = True
        Me.optthumbnail_Info_Flg2.Text = "ファイル名全て"
        Me.ToolTip1.SetToolTip(Me.optthumbnail_Info_Flg2, "サムネイルにした画像の、ファイル名と拡張子を、併記します。")
        Me.optthumbnail_Info_Flg2.UseVisualStyleBackColor = True
        '
        'optthumbnail_Info_Flg3
        '
        Me.optthumbnail_Info_Flg3.AutoSize = True
        Me.optthumbnail_Info_Flg3.Location = New System.Drawing.Point(102, 20)
        Me.optthumbnail_Info_Flg3.Margin = New System.Windows.Forms.Padding(4)
        Me.optthumbnail_Info_Flg3.Name = "optthumbnail_Info_Flg3"
        Me.optthumbnail_Info_Flg3.Size = New System.Drawing.Size(90, 16)
        Me.optthumbnail_Info_Flg3.TabIndex = 0
        Me.optthumbnail_Info_Flg3.TabStop = True
        Me.optthumbnail_Info_Flg3.Text = "ファイル名のみ"
        Me.ToolTip1.SetToolTip(Me.optthumbnail_Info_Flg3, "サムネイルにした画像の、ファイル名のみを、併記します。")
        Me.optthumbnail_Info_Flg3.UseVisualStyleBackColor = True
        '
        'optthumbnail_Info_Flg1
        '
        Me.optthumbnail_Info_Flg1.AutoSize = True
        Me.optthumbnail_Info_Flg1.Location = New System.Drawing.Point(200, 20)
        Me.optthumbnail_Info_Flg1.Margin = New System.Windows.Forms.Padding(4)
        Me.optthumbnail_Info_Flg1.Name = "optthumbnail_Info_Flg1"
        Me.optthumbnail_Info_Flg1.Size = New System.Drawing.Size(68, 16)
        Me.optthumbnail_Info_Flg1.TabIndex = 0
        Me.optthumbnail_Info_Flg1.TabStop = True
        Me.optthumbnail_Info_Flg1.Text = "通し番号"
        Me.ToolTip1.SetToolTip(Me.optthumbnail_Info_Flg1, "１～の、通し番号を、サムネイル画像に、つけます。")
        Me.optthumbnail_Info_Flg1.UseVisualStyleBackColor = True
        '
        'optthumbnail_Info_Flg0
        '
        Me.optthumbnail_Info_Flg0.AutoSize = True
        Me.optthumbnail_Info_Flg0.Location = New System.Drawing.Point(22, 20)
        Me.optthumbnail_Info_Flg0.Margin = New System.Windows.Forms.Padding(4)
        Me.optthumbnail_Info_Flg0.Name = "optthumbnail_Info_Flg0"
        Me.optthumbnail_Info_Flg0.Size = New System.Drawing.Size(42, 16)
        Me.optthumbnail_Info_Flg0.TabIndex = 0
        Me.optthumbnail_Info_Flg0.TabStop = True
        Me.optthumbnail_Info_Flg0.Text = "なし"
        Me.optthumbnail_Info_Flg0.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.rdowaku_info_str_Flg2)
        Me.GroupBox5.Controls.Add(Me.rdowaku_info_str_Flg1)
        Me.GroupBox5.Controls.Add(Me.rdowaku_info_str_Flg3)
        Me.GroupBox5.Controls.Add(Me.rdowaku_info_str_Flg0)
        Me.GroupBox5.Location = New System.Drawing.Point(7, 65)
        Me.GroupBox5.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox5.Size = New System.Drawing.Size(462, 48)
        Me.GroupBox5.TabIndex = 3
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "◇文字情報の位置"
        '
        'rdowaku_info_str_Flg2
        '
        Me.rdowaku_info_str_Flg2.AutoSize = True
        Me.rdowaku_info_str_Flg2.Location = New System.Drawing.Point(102, 20)
        Me.rdowaku_info_str_Flg2.Margin = New System.Windows.Forms.Padding(4)
        Me.rdowaku_info_str_Flg2.Name = "rdowaku_info_str_Flg2"
        Me.rdowaku_info_str_Flg2.Size = New System.Drawing.Size(57, 16)
        Me.rdowaku_info_str_Flg2.TabIndex = 0
        Me.rdowaku_info_str_Flg2.TabStop = True
        Me.rdowaku_info_str_Flg2.Text = "枠の下"
        Me.ToolTip1.SetToolTip(Me.rdowaku_info_str_Flg2, "枠の下部にスペースを作り、文字情報を載せます")
        Me.rdowaku_info_str_Flg2.UseVisualStyleBackColor = True
        '
        'rdowaku_info_str_Flg1
        '
        Me.rdowaku_info_str_Flg1.AutoSize = True
        Me.rdowaku_info_str_Flg1.Location = New System.Drawing.Point(18, 20)
        Me.rdowaku_info_str_Flg1.Margin = New System.Windows.Forms.Padding(4)
        Me.rdowaku_info_str_Flg1.Name = "rdowaku_info_str_Flg1"
        Me.rdowaku_info_str_Flg1.Size = New System.Drawing.Size(57, 16)
        Me.rdowaku_info_str_Flg1.TabIndex = 0
        Me.rdowaku_info_str_Flg1.TabStop = True
        Me.rdowaku_info_str_Flg1.Text = "枠の上"
        Me.ToolTip1.SetToolTip(Me.rdowaku_info_str_Flg1, "枠の上部にスペースを作り、文字情報を載せます")
        Me.rdowaku_info_str_Flg1.UseVisualStyleBackColor = True
        '
        'rdowaku_info_str_Flg3
        '
        Me.rdowaku_info_str_Flg3.AutoSize = True
        Me.rdowaku_info_str_Flg3.Location = New System.Drawing.Point(303, 20)
        Me.rdowaku_info_str_Flg3.Margin = New System.Windows.Forms.Padding(4)
        Me.rdowaku_info_str_Flg3.Name = "rdowaku_info_str_Flg3"
        Me.rdowaku_info_str_Flg3.Size = New System.Drawing.Size(114, 16)
        Me.rdowaku_info_str_Flg3.TabIndex = 0
        Me.rdowaku_info_str_Flg3.TabStop = True
        Me.rdowaku_info_str_Flg3.Text = "ポジフィルム調装飾"
        Me.rdowaku_info_str_Flg3.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.ToolTip1.SetToolTip(Me.rdowaku_info_str_Flg3, "ポジフィルム調に装飾したサムネイルリストを作成します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "★この設定にした場合。上下の枠線は、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "指定したフォントサイズの0.7倍のサイズで、描画されます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "★この設定にした場合。文字情報は、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "指定したフォントサイズの0.4倍のサイズで、描画されます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "★フィルム装飾の高さは、「出力設定１」にある" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "「文字が占められる領域の上限(%)」の設定値から引用されます。")
        Me.rdowaku_info_str_Flg3.UseVisualStyleBackColor = True
        '
        'rdowaku_info_str_Flg0
        '
        Me.rdowaku_info_str_Flg0.AutoSize = True
        Me.rdowaku_info_str_Flg0.Location = New System.Drawing.Point(183, 20)
        Me.rdowaku_info_str_Flg0.Margin = New System.Windows.Forms.Padding(4)
        Me.rdowaku_info_str_Flg0.Name = "rdowaku_info_str_Flg0"
        Me.rdowaku_info_str_Flg0.Size = New System.Drawing.Size(77, 16)
        Me.rdowaku_info_str_Flg0.TabIndex = 0
        Me.rdowaku_info_str_Flg0.TabStop = True
        Me.rdowaku_info_str_Flg0.Text = "サムネ内部"
        Me.ToolTip1.SetToolTip(Me.rdowaku_info_str_Flg0, "サムネイル画像にかぶせて、文字情報を載せます")
        Me.rdowaku_info_str_Flg0.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(16, 154)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(38, 12)
        Me.Label20.TabIndex = 6
        Me.Label20.Text = "フォント"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnthumbnail_Rinkaku_color
        '
        Me.btnthumbnail_Rinkaku_color.BackColor = System.Drawing.Color.Red
        Me.btnthumbnail_Rinkaku_color.Location = New System.Drawing.Point(119, 190)
        Me.btnthumbnail_Rinkaku_color.Margin = New System.Windows.Forms.Padding(4)
        Me.btnthumbnail_Rinkaku_color.Name = "btnthumbnail_Rinkaku_color"
        Me.btnthumbnail_Rinkaku_color.Size = New System.Drawing.Size(42, 20)
        Me.btnthumbnail_Rinkaku_color.TabIndex = 22
        Me.btnthumbnail_Rinkaku_color.UseVisualStyleBackColor = False
        '
        'btnsnap_Date_Caption_Color
        '
        Me.btnsnap_Date_Caption_Color.BackColor = System.Drawing.Color.Red
        Me.btnsnap_Date_Caption_Color.Location = New System.Drawing.Point(177, 151)
        Me.btnsnap_Date_Caption_Color.Margin = New System.Windows.Forms.Padding(4)
        Me.btnsnap_Date_Caption_Color.Name = "btnsnap_Date_Caption_Color"
        Me.btnsnap_Date_Caption_Color.Size = New System.Drawing.Size(42, 20)
        Me.btnsnap_Date_Caption_Color.TabIndex = 22
        Me.ToolTip1.SetToolTip(Me.btnsnap_Date_Caption_Color, "サムネイルに付ける文字情報の文字の色を指定します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "その時々の、サムネイル画像にあわせて、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "読みやすい文字色を指定してください。")
        Me.btnsnap_Date_Caption_Color.UseVisualStyleBackColor = False
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(7, 117)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(190, 22)
        Me.Label18.TabIndex = 1
        Me.Label18.Text = "◇サムネイル文字情報のフォント"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.optstr_Inner_Position6)
        Me.GroupBox7.Controls.Add(Me.optstr_Inner_Position3)
        Me.GroupBox7.Controls.Add(Me.optstr_Inner_Position2)
        Me.GroupBox7.Controls.Add(Me.optstr_Inner_Position1)
        Me.GroupBox7.Controls.Add(Me.optstr_Inner_Position0)
        Me.GroupBox7.Controls.Add(Me.optstr_Inner_Position8)
        Me.GroupBox7.Controls.Add(Me.optstr_Inner_Position7)
        Me.GroupBox7.Controls.Add(Me.optstr_Inner_Position5)
        Me.GroupBox7.Controls.Add(Me.optstr_Inner_Position4)
        Me.GroupBox7.Location = New System.Drawing.Point(66, 228)
        Me.GroupBox7.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox7.Size = New System.Drawing.Size(366, 118)
        Me.GroupBox7.TabIndex = 4
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "◇文字情報・サムネ内部での文字位置"
        '
        'optstr_Inner_Position6
        '
        Me.optstr_Inner_Position6.AutoSize = True
        Me.optstr_Inner_Position6.Location = New System.Drawing.Point(245, 56)
        Me.optstr_Inner_Position6.Margin = New System.Windows.Forms.Padding(4)
        Me.optstr_Inner_Position6.Name = "optstr_Inner_Position6"
        Me.optstr_Inner_Position6.Size = New System.Drawing.Size(47, 16)
        Me.optstr_Inner_Position6.TabIndex = 0
        Me.optstr_Inner_Position6.TabStop = True
        Me.optstr_Inner_Position6.Text = "右中"
        Me.optstr_Inner_Position6.UseVisualStyleBackColor = True
        '
        'optstr_Inner_Position3
        '
        Me.optstr_Inner_Position3.AutoSize = True
        Me.optstr_Inner_Position3.Location = New System.Drawing.Point(245, 88)
        Me.optstr_Inner_Position3.Margin = New System.Windows.Forms.Padding(4)
        Me.optstr_Inner_Position3.Name = "optstr_Inner_Position3"
        Me.optstr_Inner_Position3.Size = New System.Drawing.Size(47, 16)
        Me.optstr_Inner_Position3.TabIndex = 0
        Me.optstr_Inner_Position3.TabStop = True
        Me.optstr_Inner_Position3.Text = "右下"
        Me.optstr_Inner_Position3.UseVisualStyleBackColor = True
        '
        'optstr_Inner_Position2
        '
        Me.optstr_Inner_Position2.AutoSize = True
        Me.optstr_Inner_Position2.Location = New System.Drawing.Point(245, 25)
        Me.optstr_Inner_Position2.Margin = New System.Windows.Forms.Padding(4)
        Me.optstr_Inner_Position2.Name = "optstr_Inner_Position2"
        Me.optstr_Inner_Position2.Size = New System.Drawing.Size(47, 16)
        Me.optstr_Inner_Position2.TabIndex = 0
        Me.optstr_Inner_Position2.TabStop = True
        Me.optstr_Inner_Position2.Text = "右上"
        Me.optstr_Inner_Position2.UseVisualStyleBackColor = True
        '
        'optstr_Inner_Position1
        '
        Me.optstr_Inner_Position1.AutoSize = True
        Me.optstr_Inner_Position1.Location = New System.Drawing.Point(15, 88)
        Me.optstr_Inner_Position1.Margin = New System.Windows.Forms.Padding(4)
        Me.optstr_Inner_Position1.Name = "optstr_Inner_Position1"
        Me.optstr_Inner_Position1.Size = New System.Drawing.Size(47, 16)
        Me.optstr_Inner_Position1.TabIndex = 0
        Me.optstr_Inner_Position1.TabStop = True
        Me.optstr_Inner_Position1.Text = "左下"
        Me.optstr_Inner_Position1.UseVisualStyleBackColor = True
        '
        'optstr_Inner_Position0
        '
        Me.optstr_Inner_Position0.AutoSize = True
        Me.optstr_Inner_Position0.Location = New System.Drawing.Point(15, 25)
        Me.optstr_Inner_Position0.Margin = New System.Windows.Forms.Padding(4)
        Me.optstr_Inner_Position0.Name = "optstr_Inner_Position0"
        Me.optstr_Inner_Position0.Size = New System.Drawing.Size(47, 16)
        Me.optstr_Inner_Position0.TabIndex = 0
        Me.optstr_Inner_Position0.TabStop = True
        Me.optstr_Inner_Position0.Text = "左上"
        Me.optstr_Inner_Position0.UseVisualStyleBackColor = True
        '
        'optstr_Inner_Position8
        '
        Me.optstr_Inner_Position8.AutoSize = True
        Me.optstr_Inner_Position8.Location = New System.Drawing.Point(128, 56)
        Me.optstr_Inner_Position8.Margin = New System.Windows.Forms.Padding(4)
        Me.optstr_Inner_Position8.Name = "optstr_Inner_Position8"
        Me.optstr_Inner_Position8.Size = New System.Drawing.Size(47, 16)
        Me.optstr_Inner_Position8.TabIndex = 0
        Me.optstr_Inner_Position8.TabStop = True
        Me.optstr_Inner_Position8.Text = "中央"
        Me.optstr_Inner_Position8.UseVisualStyleBackColor = True
        '
        'optstr_Inner_Position7
        '
        Me.optstr_Inner_Position7.AutoSize = True
        Me.optstr_Inner_Position7.Location = New System.Drawing.Point(128, 88)
        Me.optstr_Inner_Position7.Margin = New System.Windows.Forms.Padding(4)
        Me.optstr_Inner_Position7.Name = "optstr_Inner_Position7"
        Me.optstr_Inner_Position7.Size = New System.Drawing.Size(47, 16)
        Me.optstr_Inner_Position7.TabIndex = 0
        Me.optstr_Inner_Position7.TabStop = True
        Me.optstr_Inner_Position7.Text = "下中"
        Me.optstr_Inner_Position7.UseVisualStyleBackColor = True
        '
        'optstr_Inner_Position5
        '
        Me.optstr_Inner_Position5.AutoSize = True
        Me.optstr_Inner_Position5.Location = New System.Drawing.Point(15, 56)
        Me.optstr_Inner_Position5.Margin = New System.Windows.Forms.Padding(4)
        Me.optstr_Inner_Position5.Name = "optstr_Inner_Position5"
        Me.optstr_Inner_Position5.Size = New System.Drawing.Size(47, 16)
        Me.optstr_Inner_Position5.TabIndex = 0
        Me.optstr_Inner_Position5.TabStop = True
        Me.optstr_Inner_Position5.Text = "左中"
        Me.optstr_Inner_Position5.UseVisualStyleBackColor = True
        '
        'optstr_Inner_Position4
        '
        Me.optstr_Inner_Position4.AutoSize = True
        Me.optstr_Inner_Position4.Location = New System.Drawing.Point(128, 25)
        Me.optstr_Inner_Position4.Margin = New System.Windows.Forms.Padding(4)
        Me.optstr_Inner_Position4.Name = "optstr_Inner_Position4"
        Me.optstr_Inner_Position4.Size = New System.Drawing.Size(47, 16)
        Me.optstr_Inner_Position4.TabIndex = 0
        Me.optstr_Inner_Position4.TabStop = True
        Me.optstr_Inner_Position4.Text = "上中"
        Me.optstr_Inner_Position4.UseVisualStyleBackColor = True
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(12, 192)
        Me.Label34.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(85, 12)
        Me.Label34.TabIndex = 21
        Me.Label34.Text = "文字の輪郭の色"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label19
        '
        Me.Label19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label19.Location = New System.Drawing.Point(227, 120)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(205, 53)
        Me.Label19.TabIndex = 1
        Me.Label19.Text = "あAB1"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(194, 192)
        Me.Label35.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(59, 12)
        Me.Label35.TabIndex = 21
        Me.Label35.Text = "輪郭の太さ"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(122, 154)
        Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(41, 12)
        Me.Label21.TabIndex = 21
        Me.Label21.Text = "文字色"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button7
        '
        Me.Button7.Font = New System.Drawing.Font("MS UI Gothic", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button7.Location = New System.Drawing.Point(66, 154)
        Me.Button7.Margin = New System.Windows.Forms.Padding(4)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(42, 20)
        Me.Button7.TabIndex = 4
        Me.Button7.Text = "..."
        Me.ToolTip1.SetToolTip(Me.Button7, "サムネイルに付ける文字情報のフォントを指定します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "その時々の、サムネイル画像にあわせて、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "読みやすいフォントを指定してください。")
        Me.Button7.UseVisualStyleBackColor = True
        '
        'TabPage8
        '
        Me.TabPage8.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage8.Controls.Add(Me.chkthumbnail_Grayscale)
        Me.TabPage8.Controls.Add(Me.chkBlankImage_Flg)
        Me.TabPage8.Controls.Add(Me.chkOutput_Image_90Rotate_Flg)
        Me.TabPage8.Controls.Add(Me.chkExifOrientation_Flg)
        Me.TabPage8.Controls.Add(Me.chkOutput_Tatenaga_Rotate_Flg)
        Me.TabPage8.Controls.Add(Me.GroupBox8)
        Me.TabPage8.Controls.Add(Me.GroupBox6)
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage8.Size = New System.Drawing.Size(480, 354)
        Me.TabPage8.TabIndex = 2
        Me.TabPage8.Text = "画像設定"
        '
        'chkthumbnail_Grayscale
        '
        Me.chkthumbnail_Grayscale.AutoSize = True
        Me.chkthumbnail_Grayscale.Location = New System.Drawing.Point(127, 292)
        Me.chkthumbnail_Grayscale.Margin = New System.Windows.Forms.Padding(4)
        Me.chkthumbnail_Grayscale.Name = "chkthumbnail_Grayscale"
        Me.chkthumbnail_Grayscale.Size = New System.Drawing.Size(208, 16)
        Me.chkthumbnail_Grayscale.TabIndex = 14
        Me.chkthumbnail_Grayscale.Text = "サムネイル画像はグレースケールとする。"
        Me.chkthumbnail_Grayscale.UseVisualStyleBackColor = True
        '
        'chkBlankImage_Flg
        '
        Me.chkBlankImage_Flg.AutoSize = True
        Me.chkBlankImage_Flg.Location = New System.Drawing.Point(127, 255)
        Me.chkBlankImage_Flg.Margin = New System.Windows.Forms.Padding(4)
        Me.chkBlankImage_Flg.Name = "chkBlankImage_Flg"
        Me.chkBlankImage_Flg.Size = New System.Drawing.Size(252, 16)
        Me.chkBlankImage_Flg.TabIndex = 14
        Me.chkBlankImage_Flg.Text = "画像ファイル読込失敗時は、空白を、挿入する。"
        Me.chkBlankImage_Flg.UseVisualStyleBackColor = True
        '
        'chkOutput_Image_90Rotate_Flg
        '
        Me.chkOutput_Image_90Rotate_Flg.AutoSize = True
        Me.chkOutput_Image_90Rotate_Flg.Location = New System.Drawing.Point(127, 215)
        Me.chkOutput_Image_90Rotate_Flg.Margin = New System.Windows.Forms.Padding(4)
        Me.chkOutput_Image_90Rotate_Flg.Name = "chkOutput_Image_90Rotate_Flg"
        Me.chkOutput_Image_90Rotate_Flg.Size = New System.Drawing.Size(263, 16)
        Me.chkOutput_Image_90Rotate_Flg.TabIndex = 6
        Me.chkOutput_Image_90Rotate_Flg.Text = "サムネイルの一覧画像を、270度回転して出力する"
        Me.ToolTip1.SetToolTip(Me.chkOutput_Image_90Rotate_Flg, "このソフトで作成したサムネイルの一覧画像を、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右に270度回転させて出力する際に指定します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "○「出力設定１」タブの" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "「縦長の画像は、横に倒したサムネイルとする」機能と併用すると" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "縦長で揃った「まとめた画像」が作成できます。")
        Me.chkOutput_Image_90Rotate_Flg.UseVisualStyleBackColor = True
        '
        'chkExifOrientation_Flg
        '
        Me.chkExifOrientation_Flg.AutoSize = True
        Me.chkExifOrientation_Flg.Location = New System.Drawing.Point(127, 136)
        Me.chkExifOrientation_Flg.Margin = New System.Windows.Forms.Padding(4)
        Me.chkExifOrientation_Flg.Name = "chkExifOrientation_Flg"
        Me.chkExifOrientation_Flg.Size = New System.Drawing.Size(216, 16)
        Me.chkExifOrientation_Flg.TabIndex = 25
        Me.chkExifOrientation_Flg.Text = "EXIFの情報に基づいて画像を回転させる"
        Me.ToolTip1.SetToolTip(Me.chkExifOrientation_Flg, "画像に含まれるEXIFの情報にあわせて" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "回転したサムネイルとして出力します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "スマートフォンの写真などで、回転がおかしい場合などは、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ここの設定を入れたり、外したりして試して下さい。")
        Me.chkExifOrientation_Flg.UseVisualStyleBackColor = True
        '
        'chkOutput_Tatenaga_Rotate_Flg
        '
        Me.chkOutput_Tatenaga_Rotate_Flg.AutoSize = True
        Me.chkOutput_Tatenaga_Rotate_Flg.Location = New System.Drawing.Point(127, 175)
        Me.chkOutput_Tatenaga_Rotate_Flg.Margin = New System.Windows.Forms.Padding(4)
        Me.chkOutput_Tatenaga_Rotate_Flg.Name = "chkOutput_Tatenaga_Rotate_Flg"
        Me.chkOutput_Tatenaga_Rotate_Flg.Size = New System.Drawing.Size(227, 16)
        Me.chkOutput_Tatenaga_Rotate_Flg.TabIndex = 25
        Me.chkOutput_Tatenaga_Rotate_Flg.Text = "縦長の画像は、横に倒したサムネイルとする"
        Me.ToolTip1.SetToolTip(Me.chkOutput_Tatenaga_Rotate_Flg, "縦長の画像は、右に90度横に倒したサムネイルとして出力します。")
        Me.chkOutput_Tatenaga_Rotate_Flg.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.rdothumbnail_Zomm_Flg2)
        Me.GroupBox8.Controls.Add(Me.rdothumbnail_Zomm_Flg1)
        Me.GroupBox8.Controls.Add(Me.rdothumbnail_Zomm_Flg0)
        Me.GroupBox8.Location = New System.Drawing.Point(26, 22)
        Me.GroupBox8.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox8.Size = New System.Drawing.Size(396, 48)
        Me.GroupBox8.TabIndex = 3
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "◇サムネイル画像配置の取扱方法"
        '
        'rdothumbnail_Zomm_Flg2
        '
        Me.rdothumbnail_Zomm_Flg2.AutoSize = True
        Me.rdothumbnail_Zomm_Flg2.Location = New System.Drawing.Point(282, 20)
        Me.rdothumbnail_Zomm_Flg2.Margin = New System.Windows.Forms.Padding(4)
        Me.rdothumbnail_Zomm_Flg2.Name = "rdothumbnail_Zomm_Flg2"
        Me.rdothumbnail_Zomm_Flg2.Size = New System.Drawing.Size(57, 16)
        Me.rdothumbnail_Zomm_Flg2.TabIndex = 0
        Me.rdothumbnail_Zomm_Flg2.TabStop = True
        Me.rdothumbnail_Zomm_Flg2.Text = "Center"
        Me.ToolTip1.SetToolTip(Me.rdothumbnail_Zomm_Flg2, "枠内サイズの中心に合うようトリミングしたサムネイルを配置します。")
        Me.rdothumbnail_Zomm_Flg2.UseVisualStyleBackColor = True
        '
        'rdothumbnail_Zomm_Flg1
        '
        Me.rdothumbnail_Zomm_Flg1.AutoSize = True
        Me.rdothumbnail_Zomm_Flg1.Location = New System.Drawing.Point(148, 20)
        Me.rdothumbnail_Zomm_Flg1.Margin = New System.Windows.Forms.Padding(4)
        Me.rdothumbnail_Zomm_Flg1.Name = "rdothumbnail_Zomm_Flg1"
        Me.rdothumbnail_Zomm_Flg1.Size = New System.Drawing.Size(60, 16)
        Me.rdothumbnail_Zomm_Flg1.TabIndex = 0
        Me.rdothumbnail_Zomm_Flg1.TabStop = True
        Me.rdothumbnail_Zomm_Flg1.Text = "Stretch"
        Me.ToolTip1.SetToolTip(Me.rdothumbnail_Zomm_Flg1, "アスペクト比を無視して、枠内サイズに沿うように引き伸ばしたサムネイルとします。")
        Me.rdothumbnail_Zomm_Flg1.UseVisualStyleBackColor = True
        '
        'rdothumbnail_Zomm_Flg0
        '
        Me.rdothumbnail_Zomm_Flg0.AutoSize = True
        Me.rdothumbnail_Zomm_Flg0.Location = New System.Drawing.Point(15, 20)
        Me.rdothumbnail_Zomm_Flg0.Margin = New System.Windows.Forms.Padding(4)
        Me.rdothumbnail_Zomm_Flg0.Name = "rdothumbnail_Zomm_Flg0"
        Me.rdothumbnail_Zomm_Flg0.Size = New System.Drawing.Size(51, 16)
        Me.rdothumbnail_Zomm_Flg0.TabIndex = 0
        Me.rdothumbnail_Zomm_Flg0.TabStop = True
        Me.rdothumbnail_Zomm_Flg0.Text = "Zoom"
        Me.ToolTip1.SetToolTip(Me.rdothumbnail_Zomm_Flg0, "アスペクト比を保持したまま、サムネイルを枠内におさめます。")
        Me.rdothumbnail_Zomm_Flg0.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.optSmoothingMode_Flg2)
        Me.GroupBox6.Controls.Add(Me.optSmoothingMode_Flg0)
        Me.GroupBox6.Controls.Add(Me.optSmoothingMode_Flg1)
        Me.GroupBox6.Location = New System.Drawing.Point(26, 78)
        Me.GroupBox6.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox6.Size = New System.Drawing.Size(390, 50)
        Me.GroupBox6.TabIndex = 12
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "◇サムネイルの画質"
        '
        'optSmoothingMode_Flg2
        '
        Me.optSmoothingMode_Flg2.AutoSize = True
        Me.optSmoothingMode_Flg2.Location = New System.Drawing.Point(270, 22)
        Me.optSmoothingMode_Flg2.Margin = New System.Windows.Forms.Padding(4)
        Me.optSmoothingMode_Flg2.Name = "optSmoothingMode_Flg2"
        Me.optSmoothingMode_Flg2.Size = New System.Drawing.Size(47, 16)
        Me.optSmoothingMode_Flg2.TabIndex = 0
        Me.optSmoothingMode_Flg2.TabStop = True
        Me.optSmoothingMode_Flg2.Text = "高速"
        Me.ToolTip1.SetToolTip(Me.optSmoothingMode_Flg2, "低品質画像のサムネイルを、高速処理で作成します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "パソコンや処理する画像によっては、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "「標準」の方が速い場合もございます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "（最近傍補間・ニアレストネイバー法" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "＋画像埋め込みのサムネイル情報抽出＋検証スキップ）")
        Me.optSmoothingMode_Flg2.UseVisualStyleBackColor = True
        '
        'optSmoothingMode_Flg0
        '
        Me.optSmoothingMode_Flg0.AutoSize = True
        Me.optSmoothingMode_Flg0.Location = New System.Drawing.Point(163, 22)
        Me.optSmoothingMode_Flg0.Margin = New System.Windows.Forms.Padding(4)
        Me.optSmoothingMode_Flg0.Name = "optSmoothingMode_Flg0"
        Me.optSmoothingMode_Flg0.Size = New System.Drawing.Size(47, 16)
        Me.optSmoothingMode_Flg0.TabIndex = 0
        Me.optSmoothingMode_Flg0.TabStop = True
        Me.optSmoothingMode_Flg0.Text = "標準"
        Me.ToolTip1.SetToolTip(Me.optSmoothingMode_Flg0, "荒い画像のサムネイルを、作成処理します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "縮小後は黒い点が目立ちます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "（最近傍補間・ニアレストネイバー法）")
        Me.optSmoothingMode_Flg0.UseVisualStyleBackColor = True
        '
        'optSmoothingMode_Flg1
        '
        Me.optSmoothingMode_Flg1.AutoSize = True
        Me.optSmoothingMode_Flg1.Location = New System.Drawing.Point(24, 22)
        Me.optSmoothingMode_Flg1.Margin = New System.Windows.Forms.Padding(4)
        Me.optSmoothingMode_Flg1.Name = "optSmoothingMode_Flg1"
        Me.optSmoothingMode_Flg1.Size = New System.Drawing.Size(89, 16)
        Me.optSmoothingMode_Flg1.TabIndex = 0
        Me.optSmoothingMode_Flg1.TabStop = True
        Me.optSmoothingMode_Flg1.Text = "高品質・低速"
        Me.ToolTip1.SetToolTip(Me.optSmoothingMode_Flg1, "高品質画像のサムネイルを、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "時間がかかる低速処理で作成します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "（高品質双三次補間）")
        Me.optSmoothingMode_Flg1.UseVisualStyleBackColor = True
        '
        'TabPage9
        '
        Me.TabPage9.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage9.Controls.Add(Me.numFont_Height_Max_Rate)
        Me.TabPage9.Controls.Add(Me.GroupBox3)
        Me.TabPage9.Controls.Add(Me.Label22)
        Me.TabPage9.Controls.Add(Me.GroupBox12)
        Me.TabPage9.Location = New System.Drawing.Point(4, 22)
        Me.TabPage9.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage9.Size = New System.Drawing.Size(480, 354)
        Me.TabPage9.TabIndex = 3
        Me.TabPage9.Text = "配置設定"
        '
        'numFont_Height_Max_Rate
        '
        Me.numFont_Height_Max_Rate.Location = New System.Drawing.Point(369, 210)
        Me.numFont_Height_Max_Rate.Margin = New System.Windows.Forms.Padding(4)
        Me.numFont_Height_Max_Rate.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.numFont_Height_Max_Rate.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.numFont_Height_Max_Rate.Name = "numFont_Height_Max_Rate"
        Me.numFont_Height_Max_Rate.Size = New System.Drawing.Size(62, 19)
        Me.numFont_Height_Max_Rate.TabIndex = 24
        Me.numFont_Height_Max_Rate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.numFont_Height_Max_Rate, "指定した割合の高さまで、文字フォントの大きさを許容します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "文字の大きさが、それを超えた場合は、文字がはみ出します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "「ポジフィルム調装飾」の帯の高さも、ここで、調整します。")
        Me.numFont_Height_Max_Rate.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.optOutput_Sort_Flg6)
        Me.GroupBox3.Controls.Add(Me.optOutput_Sort_Flg5)
        Me.GroupBox3.Controls.Add(Me.optOutput_Sort_Flg4)
        Me.GroupBox3.Controls.Add(Me.optOutput_Sort_Flg3)
        Me.GroupBox3.Controls.Add(Me.optOutput_Sort_Flg2)
        Me.GroupBox3.Controls.Add(Me.optOutput_Sort_Flg1)
        Me.GroupBox3.Controls.Add(Me.optOutput_Sort_Flg0)
        Me.GroupBox3.Location = New System.Drawing.Point(22, 22)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Size = New System.Drawing.Size(412, 99)
        Me.GroupBox3.TabIndex = 10
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "◇サムネイル画像の並べ替え方法"
        Me.ToolTip1.SetToolTip(Me.GroupBox3, "指定したファイル名・状態の順番に、サムネイルにする画像を並べて出力します。")
        '
        'optOutput_Sort_Flg6
        '
        Me.optOutput_Sort_Flg6.AutoSize = True
        Me.optOutput_Sort_Flg6.Location = New System.Drawing.Point(281, 66)
        Me.optOutput_Sort_Flg6.Margin = New System.Windows.Forms.Padding(4)
        Me.optOutput_Sort_Flg6.Name = "optOutput_Sort_Flg6"
        Me.optOutput_Sort_Flg6.Size = New System.Drawing.Size(95, 16)
        Me.optOutput_Sort_Flg6.TabIndex = 0
        Me.optOutput_Sort_Flg6.TabStop = True
        Me.optOutput_Sort_Flg6.Text = "アクセス日時順"
        Me.optOutput_Sort_Flg6.UseVisualStyleBackColor = True
        '
        'optOutput_Sort_Flg5
        '
        Me.optOutput_Sort_Flg5.AutoSize = True
        Me.optOutput_Sort_Flg5.Location = New System.Drawing.Point(154, 66)
        Me.optOutput_Sort_Flg5.Margin = New System.Windows.Forms.Padding(4)
        Me.optOutput_Sort_Flg5.Name = "optOutput_Sort_Flg5"
        Me.optOutput_Sort_Flg5.Size = New System.Drawing.Size(83, 16)
        Me.optOutput_Sort_Flg5.TabIndex = 0
        Me.optOutput_Sort_Flg5.TabStop = True
        Me.optOutput_Sort_Flg5.Text = "更新日時順"
        Me.optOutput_Sort_Flg5.UseVisualStyleBackColor = True
        '
        'optOutput_Sort_Flg4
        '
        Me.optOutput_Sort_Flg4.AutoSize = True
        Me.optOutput_Sort_Flg4.Location = New System.Drawing.Point(24, 66)
        Me.optOutput_Sort_Flg4.Margin = New System.Windows.Forms.Padding(4)
        Me.optOutput_Sort_Flg4.Name = "optOutput_Sort_Flg4"
        Me.optOutput_Sort_Flg4.Size = New System.Drawing.Size(83, 16)
        Me.optOutput_Sort_Flg4.TabIndex = 0
        Me.optOutput_Sort_Flg4.TabStop = True
        Me.optOutput_Sort_Flg4.Text = "作成日時順"
        Me.optOutput_Sort_Flg4.UseVisualStyleBackColor = True
        '
        'optOutput_Sort_Flg3
        '
        Me.optOutput_Sort_Flg3.AutoSize = True
        Me.optOutput_Sort_Flg3.Location = New System.Drawing.Point(281, 22)
        Me.optOutput_Sort_Flg3.Margin = New System.Windows.Forms.Padding(4)
        Me.optOutput_Sort_Flg3.Name = "optOutput_Sort_Flg3"
        Me.optOutput_Sort_Flg3.Size = New System.Drawing.Size(59, 16)
        Me.optOutput_Sort_Flg3.TabIndex = 0
        Me.optOutput_Sort_Flg3.TabStop = True
        Me.optOutput_Sort_Flg3.Text = "数値順"
        Me.optOutput_Sort_Flg3.UseVisualStyleBackColor = True
        '
        'optOutput_Sort_Flg2
        '
        Me.optOutput_Sort_Flg2.AutoSize = True
        Me.optOutput_Sort_Flg2.Location = New System.Drawing.Point(186, 22)
        Me.optOutput_Sort_Flg2.Margin = New System.Windows.Forms.Padding(4)
        Me.optOutput_Sort_Flg2.Name = "optOutput_Sort_Flg2"
        Me.optOutput_Sort_Flg2.Size = New System.Drawing.Size(47, 16)
        Me.optOutput_Sort_Flg2.TabIndex = 0
        Me.optOutput_Sort_Flg2.TabStop = True
        Me.optOutput_Sort_Flg2.Text = "降順"
        Me.optOutput_Sort_Flg2.UseVisualStyleBackColor = True
        '
        'optOutput_Sort_Flg1
        '
        Me.optOutput_Sort_Flg1.AutoSize = True
        Me.optOutput_Sort_Flg1.Location = New System.Drawing.Point(102, 22)
        Me.optOutput_Sort_Flg1.Margin = New System.Windows.Forms.Padding(4)
        Me.optOutput_Sort_Flg1.Name = "optOutput_Sort_Flg1"
        Me.optOutput_Sort_Flg1.Size = New System.Drawing.Size(47, 16)
        Me.optOutput_Sort_Flg1.TabIndex = 0
        Me.optOutput_Sort_Flg1.TabStop = True
        Me.optOutput_Sort_Flg1.Text = "昇順"
        Me.optOutput_Sort_Flg1.UseVisualStyleBackColor = True
        '
        'optOutput_Sort_Flg0
        '
        Me.optOutput_Sort_Flg0.AutoSize = True
        Me.optOutput_Sort_Flg0.Location = New System.Drawing.Point(24, 22)
        Me.optOutput_Sort_Flg0.Margin = New System.Windows.Forms.Padding(4)
        Me.optOutput_Sort_Flg0.Name = "optOutput_Sort_Flg0"
        Me.optOutput_Sort_Flg0.Size = New System.Drawing.Size(42, 16)
        Me.optOutput_Sort_Flg0.TabIndex = 0
        Me.optOutput_Sort_Flg0.TabStop = True
        Me.optOutput_Sort_Flg0.Text = "なし"
        Me.optOutput_Sort_Flg0.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label22.Location = New System.Drawing.Point(96, 209)
        Me.Label22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(272, 24)
        Me.Label22.TabIndex = 23
        Me.Label22.Text = "◇文字が占められる領域の上限(%)："
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label22, "指定した割合の高さまで、文字フォントの大きさを許容します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "文字の大きさが、それを超えた場合は、文字がはみ出します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "「ポジフィルム調装飾」の帯の高さも、ここで、調整します。")
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.optTategaki_Rotate_Flg0)
        Me.GroupBox12.Controls.Add(Me.optTategaki_Rotate_Flg1)
        Me.GroupBox12.Location = New System.Drawing.Point(22, 129)
        Me.GroupBox12.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox12.Size = New System.Drawing.Size(408, 64)
        Me.GroupBox12.TabIndex = 7
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "◇サムネイルの並びの配置方法"
        Me.ToolTip1.SetToolTip(Me.GroupBox12, "このソフトで作成するサムネイル一覧画像における、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "サムネイルを並べる方向を指定します。")
        '
        'optTategaki_Rotate_Flg0
        '
        Me.optTategaki_Rotate_Flg0.AutoSize = True
        Me.optTategaki_Rotate_Flg0.Location = New System.Drawing.Point(20, 28)
        Me.optTategaki_Rotate_Flg0.Margin = New System.Windows.Forms.Padding(4)
        Me.optTategaki_Rotate_Flg0.Name = "optTategaki_Rotate_Flg0"
        Me.optTategaki_Rotate_Flg0.Size = New System.Drawing.Size(104, 16)
        Me.optTategaki_Rotate_Flg0.TabIndex = 0
        Me.optTategaki_Rotate_Flg0.TabStop = True
        Me.optTategaki_Rotate_Flg0.Text = "横書き方向（→）"
        Me.ToolTip1.SetToolTip(Me.optTategaki_Rotate_Flg0, "横書きの文章と同じ方向にサムネイルを並べていきます。")
        Me.optTategaki_Rotate_Flg0.UseVisualStyleBackColor = True
        '
        'optTategaki_Rotate_Flg1
        '
        Me.optTategaki_Rotate_Flg1.AutoSize = True
        Me.optTategaki_Rotate_Flg1.Location = New System.Drawing.Point(217, 28)
        Me.optTategaki_Rotate_Flg1.Margin = New System.Windows.Forms.Padding(4)
        Me.optTategaki_Rotate_Flg1.Name = "optTategaki_Rotate_Flg1"
        Me.optTategaki_Rotate_Flg1.Size = New System.Drawing.Size(100, 16)
        Me.optTategaki_Rotate_Flg1.TabIndex = 0
        Me.optTategaki_Rotate_Flg1.TabStop = True
        Me.optTategaki_Rotate_Flg1.Text = "縦書き方向(↓)"
        Me.ToolTip1.SetToolTip(Me.optTategaki_Rotate_Flg1, "縦書きの文章と同じ方向にサムネイルを並べていきます。")
        Me.optTategaki_Rotate_Flg1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Controls.Add(Me.chkCreate_subdir_and_save_flg)
        Me.TabPage2.Controls.Add(Me.Button2)
        Me.TabPage2.Controls.Add(Me.TabControl3)
        Me.TabPage2.Controls.Add(Me.txtOutput_Path)
        Me.TabPage2.Controls.Add(Me.Label10)
        Me.TabPage2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage2.Size = New System.Drawing.Size(518, 402)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "出力設定"
        '
        'chkCreate_subdir_and_save_flg
        '
        Me.chkCreate_subdir_and_save_flg.AutoSize = True
        Me.chkCreate_subdir_and_save_flg.BackColor = System.Drawing.Color.Transparent
        Me.chkCreate_subdir_and_save_flg.Location = New System.Drawing.Point(165, 48)
        Me.chkCreate_subdir_and_save_flg.Margin = New System.Windows.Forms.Padding(4)
        Me.chkCreate_subdir_and_save_flg.Name = "chkCreate_subdir_and_save_flg"
        Me.chkCreate_subdir_and_save_flg.Size = New System.Drawing.Size(256, 16)
        Me.chkCreate_subdir_and_save_flg.TabIndex = 26
        Me.chkCreate_subdir_and_save_flg.Text = "処理ごとにサブフォルダを生成して、そこに保存する"
        Me.chkCreate_subdir_and_save_flg.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(437, 17)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(27, 24)
        Me.Button2.TabIndex = 3
        Me.Button2.Text = "..."
        Me.ToolTip1.SetToolTip(Me.Button2, "出力画像が保存されるフォルダを、指定します。")
        Me.Button2.UseVisualStyleBackColor = True
        '
        'TabControl3
        '
        Me.TabControl3.Controls.Add(Me.TabPage10)
        Me.TabControl3.Controls.Add(Me.TabPage11)
        Me.TabControl3.Controls.Add(Me.TabPage3)
        Me.TabControl3.Location = New System.Drawing.Point(27, 72)
        Me.TabControl3.Margin = New System.Windows.Forms.Padding(4)
        Me.TabControl3.Name = "TabControl3"
        Me.TabControl3.SelectedIndex = 0
        Me.TabControl3.Size = New System.Drawing.Size(483, 311)
        Me.TabControl3.TabIndex = 25
        '
        'TabPage10
        '
        Me.TabPage10.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage10.Controls.Add(Me.GroupBox10)
        Me.TabPage10.Controls.Add(Me.GroupBox2)
        Me.TabPage10.Controls.Add(Me.NumPDF_Output_Version_Flg)
        Me.TabPage10.Controls.Add(Me.Label11)
        Me.TabPage10.Controls.Add(Me.trkJpg_Quality_Flg)
        Me.TabPage10.Controls.Add(Me.Label17)
        Me.TabPage10.Location = New System.Drawing.Point(4, 22)
        Me.TabPage10.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage10.Size = New System.Drawing.Size(475, 285)
        Me.TabPage10.TabIndex = 0
        Me.TabPage10.Text = "形式設定"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.optExcel_Shape_Waku_Flg1)
        Me.GroupBox10.Controls.Add(Me.optExcel_Shape_Waku_Flg0)
        Me.GroupBox10.Location = New System.Drawing.Point(107, 182)
        Me.GroupBox10.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox10.Size = New System.Drawing.Size(346, 69)
        Me.GroupBox10.TabIndex = 7
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "◇xlsx(Excel)・ワークシート内での枠線の表現方法"
        Me.ToolTip1.SetToolTip(Me.GroupBox10, "このソフトで作成するExcelシート上でのサムネイルの枠線の表現方法を、指定します。")
        '
        'optExcel_Shape_Waku_Flg1
        '
        Me.optExcel_Shape_Waku_Flg1.AutoSize = True
        Me.optExcel_Shape_Waku_Flg1.Location = New System.Drawing.Point(14, 36)
        Me.optExcel_Shape_Waku_Flg1.Margin = New System.Windows.Forms.Padding(4)
        Me.optExcel_Shape_Waku_Flg1.Name = "optExcel_Shape_Waku_Flg1"
        Me.optExcel_Shape_Waku_Flg1.Size = New System.Drawing.Size(69, 16)
        Me.optExcel_Shape_Waku_Flg1.TabIndex = 0
        Me.optExcel_Shape_Waku_Flg1.TabStop = True
        Me.optExcel_Shape_Waku_Flg1.Text = "図の枠線"
        Me.ToolTip1.SetToolTip(Me.optExcel_Shape_Waku_Flg1, "画像のShapeに枠線が付けられます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "自由な線のサイズが設定できて、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "画像が、セルと同サイズになるので、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "画像の伸縮がセルの伸縮にも追従するようになります。")
        Me.optExcel_Shape_Waku_Flg1.UseVisualStyleBackColor = True
        '
        'optExcel_Shape_Waku_Flg0
        '
        Me.optExcel_Shape_Waku_Flg0.AutoSize = True
        Me.optExcel_Shape_Waku_Flg0.Location = New System.Drawing.Point(152, 36)
        Me.optExcel_Shape_Waku_Flg0.Margin = New System.Windows.Forms.Padding(4)
        Me.optExcel_Shape_Waku_Flg0.Name = "optExcel_Shape_Waku_Flg0"
        Me.optExcel_Shape_Waku_Flg0.Size = New System.Drawing.Size(127, 16)
        Me.optExcel_Shape_Waku_Flg0.TabIndex = 0
        Me.optExcel_Shape_Waku_Flg0.TabStop = True
        Me.optExcel_Shape_Waku_Flg0.Text = "セルの罫線(最大3px)"
        Me.ToolTip1.SetToolTip(Me.optExcel_Shape_Waku_Flg0, "画像に枠線が付かず、セルの罫線にて区切られます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "セルの罫線には、太さの限界があります。(4ポイント)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "セルの罫線は画像より背面に描画されるため、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "画像は、セルよりも一回り小さく配置されます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "そのため、セルを拡大した際に、画像はそれに追従しません。")
        Me.optExcel_Shape_Waku_Flg0.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.optOutput_Image_Format4)
        Me.GroupBox2.Controls.Add(Me.optOutput_Image_Format3)
        Me.GroupBox2.Controls.Add(Me.optOutput_Image_Format2)
        Me.GroupBox2.Controls.Add(Me.optOutput_Image_Format6)
        Me.GroupBox2.Controls.Add(Me.optOutput_Image_Format1)
        Me.GroupBox2.Controls.Add(Me.optOutput_Image_Format5)
        Me.GroupBox2.Controls.Add(Me.optOutput_Image_Format0)
        Me.GroupBox2.Location = New System.Drawing.Point(19, 30)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Size = New System.Drawing.Size(434, 89)
        Me.GroupBox2.TabIndex = 9
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "◇出力画像形式"
        Me.ToolTip1.SetToolTip(Me.GroupBox2, "出力する画像の形式を、指定します。")
        '
        'optOutput_Image_Format4
        '
        Me.optOutput_Image_Format4.AutoSize = True
        Me.optOutput_Image_Format4.Location = New System.Drawing.Point(372, 22)
        Me.optOutput_Image_Format4.Margin = New System.Windows.Forms.Padding(4)
        Me.optOutput_Image_Format4.Name = "optOutput_Image_Format4"
        Me.optOutput_Image_Format4.Size = New System.Drawing.Size(39, 16)
        Me.optOutput_Image_Format4.TabIndex = 0
        Me.optOutput_Image_Format4.TabStop = True
        Me.optOutput_Image_Format4.Text = "pdf"
        Me.ToolTip1.SetToolTip(Me.optOutput_Image_Format4, "このソフトで作成されるＰＤＦファイルは、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "もしかしたら、ソフトによっては、破損ＰＤＦとして、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "扱われる可能性がございます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "予め、ご了承ください。")
        Me.optOutput_Image_Format4.UseVisualStyleBackColor = True
        '
        'optOutput_Image_Format3
        '
        Me.optOutput_Image_Format3.AutoSize = True
        Me.optOutput_Image_Format3.Location = New System.Drawing.Point(287, 22)
        Me.optOutput_Image_Format3.Margin = New System.Windows.Forms.Padding(4)
        Me.optOutput_Image_Format3.Name = "optOutput_Image_Format3"
        Me.optOutput_Image_Format3.Size = New System.Drawing.Size(41, 16)
        Me.optOutput_Image_Format3.TabIndex = 0
        Me.optOutput_Image_Format3.TabStop = True
        Me.optOutput_Image_Format3.Text = "png"
        Me.optOutput_Image_Format3.UseVisualStyleBackColor = True
        '
        'optOutput_Image_Format2
        '
        Me.optOutput_Image_Format2.AutoSize = True
        Me.optOutput_Image_Format2.Location = New System.Drawing.Point(192, 22)
        Me.optOutput_Image_Format2.Margin = New System.Windows.Forms.Padding(4)
        Me.optOutput_Image_Format2.Name = "optOutput_Image_Format2"
        Me.optOutput_Image_Format2.Size = New System.Drawing.Size(36, 16)
        Me.optOutput_Image_Format2.TabIndex = 0
        Me.optOutput_Image_Format2.TabStop = True
        Me.optOutput_Image_Format2.Text = "gif"
        Me.optOutput_Image_Format2.UseVisualStyleBackColor = True
        '
        'optOutput_Image_Format6
        '
        Me.optOutput_Image_Format6.AutoSize = True
        Me.optOutput_Image_Format6.Location = New System.Drawing.Point(118, 54)
        Me.optOutput_Image_Format6.Margin = New System.Windows.Forms.Padding(4)
        Me.optOutput_Image_Format6.Name = "optOutput_Image_Format6"
        Me.optOutput_Image_Format6.Size = New System.Drawing.Size(51, 16)
        Me.optOutput_Image_Format6.TabIndex = 0
        Me.optOutput_Image_Format6.TabStop = True
        Me.optOutput_Image_Format6.Text = "WebP"
        Me.optOutput_Image_Format6.UseVisualStyleBackColor = True
        '
        'optOutput_Image_Format1
        '
        Me.optOutput_Image_Format1.AutoSize = True
        Me.optOutput_Image_Format1.Location = New System.Drawing.Point(118, 22)
        Me.optOutput_Image_Format1.Margin = New System.Windows.Forms.Padding(4)
        Me.optOutput_Image_Format1.Name = "optOutput_Image_Format1"
        Me.optOutput_Image_Format1.Size = New System.Drawing.Size(38, 16)
        Me.optOutput_Image_Format1.TabIndex = 0
        Me.optOutput_Image_Format1.TabStop = True
        Me.optOutput_Image_Format1.Text = "jpg"
        Me.optOutput_Image_Format1.UseVisualStyleBackColor = True
        '
        'optOutput_Image_Format5
        '
        Me.optOutput_Image_Format5.AutoSize = True
        Me.optOutput_Image_Format5.Location = New System.Drawing.Point(24, 54)
        Me.optOutput_Image_Format5.Margin = New System.Windows.Forms.Padding(4)
        Me.optOutput_Image_Format5.Name = "optOutput_Image_Format5"
        Me.optOutput_Image_Format5.Size = New System.Drawing.Size(80, 16)
        Me.optOutput_Image_Format5.TabIndex = 0
        Me.optOutput_Image_Format5.TabStop = True
        Me.optOutput_Image_Format5.Text = "xlsx(Excel)"
        Me.ToolTip1.SetToolTip(Me.optOutput_Image_Format5, "エクセルのワークシートが作成されます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "一覧画像を似せた出力になるようにしていますが" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "サイズに制限があったり、若干指定サイズと異なったり、隙間ができる事がございます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "一覧画像にタイトルをつける場合は、中央ヘッダー部分に記述されます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "◎Excel2010" &
                "以上の環境がないと動作いたしません")
        Me.optOutput_Image_Format5.UseVisualStyleBackColor = True
        '
        'optOutput_Image_Format0
        '
        Me.optOutput_Image_Format0.AutoSize = True
        Me.optOutput_Image_Format0.Location = New System.Drawing.Point(24, 22)
        Me.optOutput_Image_Format0.Margin = New System.Windows.Forms.Padding(4)
        Me.optOutput_Image_Format0.Name = "optOutput_Image_Format0"
        Me.optOutput_Image_Format0.Size = New System.Drawing.Size(44, 16)
        Me.optOutput_Image_Format0.TabIndex = 0
        Me.optOutput_Image_Format0.TabStop = True
        Me.optOutput_Image_Format0.Text = "bmp"
        Me.optOutput_Image_Format0.UseVisualStyleBackColor = True
        '
        'NumPDF_Output_Version_Flg
        '
        Me.NumPDF_Output_Version_Flg.DecimalPlaces = 1
        Me.NumPDF_Output_Version_Flg.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumPDF_Output_Version_Flg.Location = New System.Drawing.Point(381, 154)
        Me.NumPDF_Output_Version_Flg.Margin = New System.Windows.Forms.Padding(4)
        Me.NumPDF_Output_Version_Flg.Maximum = New Decimal(New Integer() {17, 0, 0, 65536})
        Me.NumPDF_Output_Version_Flg.Minimum = New Decimal(New Integer() {13, 0, 0, 65536})
        Me.NumPDF_Output_Version_Flg.Name = "NumPDF_Output_Version_Flg"
        Me.NumPDF_Output_Version_Flg.Size = New System.Drawing.Size(62, 19)
        Me.NumPDF_Output_Version_Flg.TabIndex = 22
        Me.NumPDF_Output_Version_Flg.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.NumPDF_Output_Version_Flg, "出力するPDFに付けるバージョンを指定します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "数値が小さいほど、古いバージョンのPDFファイルとして扱われます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ソフトによっては、扱えるバージョンが限られるので、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "それに、あわせて設定してください。")
        Me.NumPDF_Output_Version_Flg.Value = New Decimal(New Integer() {15, 0, 0, 65536})
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(182, 123)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(174, 24)
        Me.Label11.TabIndex = 6
        Me.Label11.Text = "◇jpg/pdf/xlsx画像の品質："
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label11, "jpg/pdf画像の品質を指定します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "数値が小さいほど、荒く軽いファイルになります。")
        '
        'trkJpg_Quality_Flg
        '
        Me.trkJpg_Quality_Flg.Location = New System.Drawing.Point(379, 123)
        Me.trkJpg_Quality_Flg.Margin = New System.Windows.Forms.Padding(4)
        Me.trkJpg_Quality_Flg.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.trkJpg_Quality_Flg.Name = "trkJpg_Quality_Flg"
        Me.trkJpg_Quality_Flg.Size = New System.Drawing.Size(62, 19)
        Me.trkJpg_Quality_Flg.TabIndex = 21
        Me.trkJpg_Quality_Flg.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.trkJpg_Quality_Flg, "jpg/pdf画像の品質を指定します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "数値が小さいほど、荒く軽いファイルになります。")
        Me.trkJpg_Quality_Flg.Value = New Decimal(New Integer() {75, 0, 0, 0})
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(182, 154)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(181, 24)
        Me.Label17.TabIndex = 6
        Me.Label17.Text = "◇出力PDFのバージョン："
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label17, "出力するPDFに付けるバージョンを指定します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "数値が小さいほど、古いバージョンのPDFファイルとして扱われます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ソフトによっては、扱えるバージョンが限られるので、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "それに、あわせて設定してください。")
        '
        'TabPage11
        '
        Me.TabPage11.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage11.Controls.Add(Me.Label36)
        Me.TabPage11.Controls.Add(Me.GroupBox4)
        Me.TabPage11.Controls.Add(Me.Button3)
        Me.TabPage11.Controls.Add(Me.txtSaveFileCName)
        Me.TabPage11.Controls.Add(Me.Label12)
        Me.TabPage11.Location = New System.Drawing.Point(4, 22)
        Me.TabPage11.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage11.Size = New System.Drawing.Size(475, 285)
        Me.TabPage11.TabIndex = 1
        Me.TabPage11.Text = "ファイル名設定"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label36.Location = New System.Drawing.Point(19, 46)
        Me.Label36.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(363, 168)
        Me.Label36.TabIndex = 13
        Me.Label36.Text = resources.GetString("Label36.Text")
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.optOutput_Overwrite_Save_Flg2)
        Me.GroupBox4.Controls.Add(Me.optOutput_Overwrite_Save_Flg1)
        Me.GroupBox4.Controls.Add(Me.optOutput_Overwrite_Save_Flg0)
        Me.GroupBox4.Location = New System.Drawing.Point(19, 226)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox4.Size = New System.Drawing.Size(399, 49)
        Me.GroupBox4.TabIndex = 12
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "◇同名ファイルがあった場合の処理"
        Me.ToolTip1.SetToolTip(Me.GroupBox4, "同名ファイルがあった場合、どのように処理するか設定します。")
        '
        'optOutput_Overwrite_Save_Flg2
        '
        Me.optOutput_Overwrite_Save_Flg2.AutoSize = True
        Me.optOutput_Overwrite_Save_Flg2.Location = New System.Drawing.Point(267, 28)
        Me.optOutput_Overwrite_Save_Flg2.Margin = New System.Windows.Forms.Padding(4)
        Me.optOutput_Overwrite_Save_Flg2.Name = "optOutput_Overwrite_Save_Flg2"
        Me.optOutput_Overwrite_Save_Flg2.Size = New System.Drawing.Size(102, 16)
        Me.optOutput_Overwrite_Save_Flg2.TabIndex = 0
        Me.optOutput_Overwrite_Save_Flg2.TabStop = True
        Me.optOutput_Overwrite_Save_Flg2.Text = "常に別名で保存"
        Me.ToolTip1.SetToolTip(Me.optOutput_Overwrite_Save_Flg2, "同名ファイルがあった場合に、確認せずに、末尾に連番を付した別名のファイルとします。")
        Me.optOutput_Overwrite_Save_Flg2.UseVisualStyleBackColor = True
        '
        'optOutput_Overwrite_Save_Flg1
        '
        Me.optOutput_Overwrite_Save_Flg1.AutoSize = True
        Me.optOutput_Overwrite_Save_Flg1.Location = New System.Drawing.Point(159, 28)
        Me.optOutput_Overwrite_Save_Flg1.Margin = New System.Windows.Forms.Padding(4)
        Me.optOutput_Overwrite_Save_Flg1.Name = "optOutput_Overwrite_Save_Flg1"
        Me.optOutput_Overwrite_Save_Flg1.Size = New System.Drawing.Size(77, 16)
        Me.optOutput_Overwrite_Save_Flg1.TabIndex = 0
        Me.optOutput_Overwrite_Save_Flg1.TabStop = True
        Me.optOutput_Overwrite_Save_Flg1.Text = "常に上書き"
        Me.ToolTip1.SetToolTip(Me.optOutput_Overwrite_Save_Flg1, "同名ファイルがあった場合に、確認せずに、既存のファイルに上書きします。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "この際、既存のファイルのデータが消えるので、注意してください。")
        Me.optOutput_Overwrite_Save_Flg1.UseVisualStyleBackColor = True
        '
        'optOutput_Overwrite_Save_Flg0
        '
        Me.optOutput_Overwrite_Save_Flg0.AutoSize = True
        Me.optOutput_Overwrite_Save_Flg0.Location = New System.Drawing.Point(26, 28)
        Me.optOutput_Overwrite_Save_Flg0.Margin = New System.Windows.Forms.Padding(4)
        Me.optOutput_Overwrite_Save_Flg0.Name = "optOutput_Overwrite_Save_Flg0"
        Me.optOutput_Overwrite_Save_Flg0.Size = New System.Drawing.Size(106, 16)
        Me.optOutput_Overwrite_Save_Flg0.TabIndex = 0
        Me.optOutput_Overwrite_Save_Flg0.TabStop = True
        Me.optOutput_Overwrite_Save_Flg0.Text = "その都度、尋ねる"
        Me.ToolTip1.SetToolTip(Me.optOutput_Overwrite_Save_Flg0, "同名ファイルがあった場合に、その都度、上書きするか、別名にするか確認します。")
        Me.optOutput_Overwrite_Save_Flg0.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(348, 16)
        Me.Button3.Margin = New System.Windows.Forms.Padding(4)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(77, 24)
        Me.Button3.TabIndex = 3
        Me.Button3.Text = "←変更"
        Me.ToolTip1.SetToolTip(Me.Button3, "出力画像が保存される際の、ファイル名の接頭文字列を、指定します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "例えば、「list_img」と指定した場合、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "出力画像のファイル名は、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "「list_img[000].jpg」「list_img[001].jpg」･･･と言うように、なります。")
        Me.Button3.UseVisualStyleBackColor = True
        '
        'txtSaveFileCName
        '
        Me.txtSaveFileCName.Location = New System.Drawing.Point(178, 16)
        Me.txtSaveFileCName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSaveFileCName.Name = "txtSaveFileCName"
        Me.txtSaveFileCName.ReadOnly = True
        Me.txtSaveFileCName.Size = New System.Drawing.Size(162, 19)
        Me.txtSaveFileCName.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.txtSaveFileCName, "出力画像が保存される際の、ファイル名の接頭文字列を、指定します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "例えば、「list_img」と指定した場合、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "出力画像のファイル名は、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "「list_img[000].jpg」「list_img[001].jpg」･･･と言うように、なります。")
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(15, 16)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(174, 24)
        Me.Label12.TabIndex = 6
        Me.Label12.Text = "◇出力画像ファイル名・接頭語"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label12, "出力画像が保存される際の、ファイル名の接頭文字列を、指定します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "例えば、「list_img」と指定した場合、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "出力画像のファイル名は、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "「list_img[000].jpg」「list_img[001].jpg」･･･と言うように、なります。")
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage3.Controls.Add(Me.Label26)
        Me.TabPage3.Controls.Add(Me.btnOutput_Background_Color)
        Me.TabPage3.Controls.Add(Me.chkDirect_bmp_output)
        Me.TabPage3.Controls.Add(Me.chkShitaziToka)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage3.Size = New System.Drawing.Size(475, 285)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "背景設定等"
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(34, 32)
        Me.Label26.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(188, 24)
        Me.Label26.TabIndex = 23
        Me.Label26.Text = "◇一覧画像の背景となる色"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnOutput_Background_Color
        '
        Me.btnOutput_Background_Color.BackColor = System.Drawing.Color.Red
        Me.btnOutput_Background_Color.Location = New System.Drawing.Point(229, 32)
        Me.btnOutput_Background_Color.Margin = New System.Windows.Forms.Padding(4)
        Me.btnOutput_Background_Color.Name = "btnOutput_Background_Color"
        Me.btnOutput_Background_Color.Size = New System.Drawing.Size(46, 24)
        Me.btnOutput_Background_Color.TabIndex = 24
        Me.ToolTip1.SetToolTip(Me.btnOutput_Background_Color, "サムネイルに付ける文字情報の文字の色を指定します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "その時々の、サムネイル画像にあわせて、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "読みやすい文字色を指定してください。")
        Me.btnOutput_Background_Color.UseVisualStyleBackColor = False
        '
        'chkDirect_bmp_output
        '
        Me.chkDirect_bmp_output.AutoSize = True
        Me.chkDirect_bmp_output.Location = New System.Drawing.Point(36, 126)
        Me.chkDirect_bmp_output.Margin = New System.Windows.Forms.Padding(4)
        Me.chkDirect_bmp_output.Name = "chkDirect_bmp_output"
        Me.chkDirect_bmp_output.Size = New System.Drawing.Size(282, 16)
        Me.chkDirect_bmp_output.TabIndex = 2
        Me.chkDirect_bmp_output.Text = "Bitmap出力は、直接バイナリ書き込み方法を使用する"
        Me.chkDirect_bmp_output.UseVisualStyleBackColor = True
        '
        'chkShitaziToka
        '
        Me.chkShitaziToka.AutoSize = True
        Me.chkShitaziToka.Location = New System.Drawing.Point(36, 92)
        Me.chkShitaziToka.Margin = New System.Windows.Forms.Padding(4)
        Me.chkShitaziToka.Name = "chkShitaziToka"
        Me.chkShitaziToka.Size = New System.Drawing.Size(176, 16)
        Me.chkShitaziToka.TabIndex = 2
        Me.chkShitaziToka.Text = "背景は、透過させる。（pngのみ）"
        Me.ToolTip1.SetToolTip(Me.chkShitaziToka, "出力画像の背景を、透過させます。")
        Me.chkShitaziToka.UseVisualStyleBackColor = True
        '
        'txtOutput_Path
        '
        Me.txtOutput_Path.Location = New System.Drawing.Point(199, 17)
        Me.txtOutput_Path.Margin = New System.Windows.Forms.Padding(4)
        Me.txtOutput_Path.Name = "txtOutput_Path"
        Me.txtOutput_Path.ReadOnly = True
        Me.txtOutput_Path.Size = New System.Drawing.Size(229, 19)
        Me.txtOutput_Path.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.txtOutput_Path, "出力画像が保存されるフォルダを、指定します。")
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(28, 17)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(174, 24)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = "◇画像の出力先パス"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label10, "出力画像が保存されるフォルダを、指定します。")
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage4.Controls.Add(Me.chkMsgbox_Show_Flg)
        Me.TabPage4.Controls.Add(Me.GroupBox11)
        Me.TabPage4.Controls.Add(Me.GroupBox13)
        Me.TabPage4.Controls.Add(Me.grpTitle_Draw_Flg)
        Me.TabPage4.Controls.Add(Me.chkTitle_Draw_Flg)
        Me.TabPage4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TabPage4.Location = New System.Drawing.Point(4, 25)
        Me.TabPage4.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage4.Size = New System.Drawing.Size(518, 402)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "付属機能設定"
        '
        'chkMsgbox_Show_Flg
        '
        Me.chkMsgbox_Show_Flg.AutoSize = True
        Me.chkMsgbox_Show_Flg.Location = New System.Drawing.Point(257, 254)
        Me.chkMsgbox_Show_Flg.Margin = New System.Windows.Forms.Padding(4)
        Me.chkMsgbox_Show_Flg.Name = "chkMsgbox_Show_Flg"
        Me.chkMsgbox_Show_Flg.Size = New System.Drawing.Size(190, 16)
        Me.chkMsgbox_Show_Flg.TabIndex = 2
        Me.chkMsgbox_Show_Flg.Text = "開始＆終了の、通知／確認をする"
        Me.ToolTip1.SetToolTip(Me.chkMsgbox_Show_Flg, "処理の開始と終了時に、確認のメッセージボックスを表示します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "エラーに関するメッセージボックスは、チェックの有無に関係なく表示されます。")
        Me.chkMsgbox_Show_Flg.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.Label31)
        Me.GroupBox11.Controls.Add(Me.numBikouRan_Bold)
        Me.GroupBox11.Controls.Add(Me.numBikouRan_width)
        Me.GroupBox11.Controls.Add(Me.Label29)
        Me.GroupBox11.Controls.Add(Me.numBikouRan_Rows)
        Me.GroupBox11.Controls.Add(Me.chkBikouRan_Flg)
        Me.GroupBox11.Controls.Add(Me.Label28)
        Me.GroupBox11.Location = New System.Drawing.Point(27, 152)
        Me.GroupBox11.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox11.Size = New System.Drawing.Size(456, 91)
        Me.GroupBox11.TabIndex = 7
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Tag = ""
        Me.GroupBox11.Text = "◇備考欄設定"
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(299, 55)
        Me.Label31.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(88, 22)
        Me.Label31.TabIndex = 15
        Me.Label31.Text = "行線の太さ"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'numBikouRan_Bold
        '
        Me.numBikouRan_Bold.Location = New System.Drawing.Point(393, 54)
        Me.numBikouRan_Bold.Margin = New System.Windows.Forms.Padding(4)
        Me.numBikouRan_Bold.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.numBikouRan_Bold.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numBikouRan_Bold.Name = "numBikouRan_Bold"
        Me.numBikouRan_Bold.Size = New System.Drawing.Size(56, 19)
        Me.numBikouRan_Bold.TabIndex = 14
        Me.numBikouRan_Bold.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.numBikouRan_Bold, "備考欄の行の線の太さを指定します。")
        Me.numBikouRan_Bold.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'numBikouRan_width
        '
        Me.numBikouRan_width.Location = New System.Drawing.Point(261, 22)
        Me.numBikouRan_width.Margin = New System.Windows.Forms.Padding(4)
        Me.numBikouRan_width.Maximum = New Decimal(New Integer() {1024, 0, 0, 0})
        Me.numBikouRan_width.Minimum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.numBikouRan_width.Name = "numBikouRan_width"
        Me.numBikouRan_width.Size = New System.Drawing.Size(64, 19)
        Me.numBikouRan_width.TabIndex = 10
        Me.numBikouRan_width.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.numBikouRan_width, "備考欄の幅となるサイズを指定します")
        Me.numBikouRan_width.Value = New Decimal(New Integer() {1024, 0, 0, 0})
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(208, 22)
        Me.Label29.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(47, 24)
        Me.Label29.TabIndex = 12
        Me.Label29.Text = "幅"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'numBikouRan_Rows
        '
        Me.numBikouRan_Rows.Location = New System.Drawing.Point(393, 22)
        Me.numBikouRan_Rows.Margin = New System.Windows.Forms.Padding(4)
        Me.numBikouRan_Rows.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.numBikouRan_Rows.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numBikouRan_Rows.Name = "numBikouRan_Rows"
        Me.numBikouRan_Rows.Size = New System.Drawing.Size(56, 19)
        Me.numBikouRan_Rows.TabIndex = 9
        Me.numBikouRan_Rows.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.numBikouRan_Rows, "備考欄の行数を指定します。高さは行数から自動計算されます。")
        Me.numBikouRan_Rows.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'chkBikouRan_Flg
        '
        Me.chkBikouRan_Flg.AutoSize = True
        Me.chkBikouRan_Flg.Location = New System.Drawing.Point(9, 26)
        Me.chkBikouRan_Flg.Margin = New System.Windows.Forms.Padding(4)
        Me.chkBikouRan_Flg.Name = "chkBikouRan_Flg"
        Me.chkBikouRan_Flg.Size = New System.Drawing.Size(179, 16)
        Me.chkBikouRan_Flg.TabIndex = 6
        Me.chkBikouRan_Flg.Text = "サムネイル右側に備考欄をつける"
        Me.ToolTip1.SetToolTip(Me.chkBikouRan_Flg, "サムネイル画像の横に" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右記で指定する備考欄となる空白を挿入します" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "備考欄が割り込むので、一枚の画像一覧に入るサムネイル数は、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "その分減少するので注意してください。")
        Me.chkBikouRan_Flg.UseVisualStyleBackColor = True
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(317, 22)
        Me.Label28.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(69, 24)
        Me.Label28.TabIndex = 11
        Me.Label28.Text = "×　行数"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.Button12)
        Me.GroupBox13.Controls.Add(Me.btnInitialSetting)
        Me.GroupBox13.Controls.Add(Me.btnA4)
        Me.GroupBox13.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox13.Location = New System.Drawing.Point(27, 278)
        Me.GroupBox13.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox13.Size = New System.Drawing.Size(456, 82)
        Me.GroupBox13.TabIndex = 17
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "一括設定"
        '
        'Button12
        '
        Me.Button12.BackColor = System.Drawing.SystemColors.Control
        Me.Button12.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button12.Location = New System.Drawing.Point(301, 32)
        Me.Button12.Margin = New System.Windows.Forms.Padding(4)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(138, 35)
        Me.Button12.TabIndex = 16
        Me.Button12.Text = "写真報告様式"
        Me.Button12.UseVisualStyleBackColor = False
        '
        'btnInitialSetting
        '
        Me.btnInitialSetting.BackColor = System.Drawing.SystemColors.Control
        Me.btnInitialSetting.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnInitialSetting.Location = New System.Drawing.Point(153, 32)
        Me.btnInitialSetting.Margin = New System.Windows.Forms.Padding(4)
        Me.btnInitialSetting.Name = "btnInitialSetting"
        Me.btnInitialSetting.Size = New System.Drawing.Size(138, 35)
        Me.btnInitialSetting.TabIndex = 16
        Me.btnInitialSetting.Text = "初期設定"
        Me.btnInitialSetting.UseVisualStyleBackColor = False
        '
        'btnA4
        '
        Me.btnA4.BackColor = System.Drawing.SystemColors.Control
        Me.btnA4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnA4.Location = New System.Drawing.Point(8, 32)
        Me.btnA4.Margin = New System.Windows.Forms.Padding(4)
        Me.btnA4.Name = "btnA4"
        Me.btnA4.Size = New System.Drawing.Size(138, 35)
        Me.btnA4.TabIndex = 16
        Me.btnA4.Text = "A4サイズ比"
        Me.btnA4.UseVisualStyleBackColor = False
        '
        'grpTitle_Draw_Flg
        '
        Me.grpTitle_Draw_Flg.Controls.Add(Me.optTitle_Draw_Page2)
        Me.grpTitle_Draw_Flg.Controls.Add(Me.optTitle_Draw_Page0)
        Me.grpTitle_Draw_Flg.Controls.Add(Me.optTitle_Draw_Page1)
        Me.grpTitle_Draw_Flg.Controls.Add(Me.Label25)
        Me.grpTitle_Draw_Flg.Controls.Add(Me.btnTitle_Draw_Color)
        Me.grpTitle_Draw_Flg.Controls.Add(Me.Label23)
        Me.grpTitle_Draw_Flg.Controls.Add(Me.Label24)
        Me.grpTitle_Draw_Flg.Controls.Add(Me.btnTitle_Draw_Font)
        Me.grpTitle_Draw_Flg.Controls.Add(Me.txtTitle_Draw_Text)
        Me.grpTitle_Draw_Flg.Location = New System.Drawing.Point(27, 43)
        Me.grpTitle_Draw_Flg.Margin = New System.Windows.Forms.Padding(4)
        Me.grpTitle_Draw_Flg.Name = "grpTitle_Draw_Flg"
        Me.grpTitle_Draw_Flg.Padding = New System.Windows.Forms.Padding(4)
        Me.grpTitle_Draw_Flg.Size = New System.Drawing.Size(456, 101)
        Me.grpTitle_Draw_Flg.TabIndex = 7
        Me.grpTitle_Draw_Flg.TabStop = False
        Me.grpTitle_Draw_Flg.Tag = ""
        Me.grpTitle_Draw_Flg.Text = "◇タイトル設定"
        '
        'optTitle_Draw_Page2
        '
        Me.optTitle_Draw_Page2.AutoSize = True
        Me.optTitle_Draw_Page2.Location = New System.Drawing.Point(300, 66)
        Me.optTitle_Draw_Page2.Margin = New System.Windows.Forms.Padding(4)
        Me.optTitle_Draw_Page2.Name = "optTitle_Draw_Page2"
        Me.optTitle_Draw_Page2.Size = New System.Drawing.Size(110, 16)
        Me.optTitle_Draw_Page2.TabIndex = 40
        Me.optTitle_Draw_Page2.TabStop = True
        Me.optTitle_Draw_Page2.Text = "全ページ数も併記"
        Me.ToolTip1.SetToolTip(Me.optTitle_Draw_Page2, "タイトルの文字列だけでなく" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "半角数字でページ番号と、全ページ数を" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "x/nという書式で記入します。")
        Me.optTitle_Draw_Page2.UseVisualStyleBackColor = True
        '
        'optTitle_Draw_Page0
        '
        Me.optTitle_Draw_Page0.AutoSize = True
        Me.optTitle_Draw_Page0.Location = New System.Drawing.Point(9, 65)
        Me.optTitle_Draw_Page0.Margin = New System.Windows.Forms.Padding(4)
        Me.optTitle_Draw_Page0.Name = "optTitle_Draw_Page0"
        Me.optTitle_Draw_Page0.Size = New System.Drawing.Size(96, 16)
        Me.optTitle_Draw_Page0.TabIndex = 42
        Me.optTitle_Draw_Page0.TabStop = True
        Me.optTitle_Draw_Page0.Text = "ページ番号なし"
        Me.ToolTip1.SetToolTip(Me.optTitle_Draw_Page0, "上記のテキストボックスで指定した" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "タイトルの文字列だけを記入します。")
        Me.optTitle_Draw_Page0.UseVisualStyleBackColor = True
        '
        'optTitle_Draw_Page1
        '
        Me.optTitle_Draw_Page1.AutoSize = True
        Me.optTitle_Draw_Page1.Location = New System.Drawing.Point(147, 66)
        Me.optTitle_Draw_Page1.Margin = New System.Windows.Forms.Padding(4)
        Me.optTitle_Draw_Page1.Name = "optTitle_Draw_Page1"
        Me.optTitle_Draw_Page1.Size = New System.Drawing.Size(98, 16)
        Me.optTitle_Draw_Page1.TabIndex = 41
        Me.optTitle_Draw_Page1.TabStop = True
        Me.optTitle_Draw_Page1.Text = "ページ番号のみ"
        Me.ToolTip1.SetToolTip(Me.optTitle_Draw_Page1, "タイトルの文字列だけでなく" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "半角数字でページ番号を記入します。")
        Me.optTitle_Draw_Page1.UseVisualStyleBackColor = True
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(6, 29)
        Me.Label25.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(82, 24)
        Me.Label25.TabIndex = 39
        Me.Label25.Text = "タイトル"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Label25, "画像の一覧の上部に記入するタイトルの文字列を、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "255文字以内で指定してください。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "尚、文字数が多い場合。文字が大きすぎる場合は" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "一覧画像から文字がはみ出します。")
        '
        'btnTitle_Draw_Color
        '
        Me.btnTitle_Draw_Color.BackColor = System.Drawing.Color.Red
        Me.btnTitle_Draw_Color.Location = New System.Drawing.Point(378, 36)
        Me.btnTitle_Draw_Color.Margin = New System.Windows.Forms.Padding(4)
        Me.btnTitle_Draw_Color.Name = "btnTitle_Draw_Color"
        Me.btnTitle_Draw_Color.Size = New System.Drawing.Size(42, 20)
        Me.btnTitle_Draw_Color.TabIndex = 38
        Me.ToolTip1.SetToolTip(Me.btnTitle_Draw_Color, "タイトルとして" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "一覧画像の上部に付記する文字列の" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "色を指定します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.btnTitle_Draw_Color.UseVisualStyleBackColor = False
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(376, 18)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(41, 12)
        Me.Label23.TabIndex = 37
        Me.Label23.Text = "文字色"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Label23, "タイトルとして" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "一覧画像の上部に付記する文字列の" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "色を指定します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(327, 18)
        Me.Label24.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(38, 12)
        Me.Label24.TabIndex = 36
        Me.Label24.Text = "フォント"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Label24, "タイトルとして" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "一覧画像の上部に付記する文字列の" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "フォントを指定します。")
        '
        'btnTitle_Draw_Font
        '
        Me.btnTitle_Draw_Font.Font = New System.Drawing.Font("MS UI Gothic", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnTitle_Draw_Font.Location = New System.Drawing.Point(327, 38)
        Me.btnTitle_Draw_Font.Margin = New System.Windows.Forms.Padding(4)
        Me.btnTitle_Draw_Font.Name = "btnTitle_Draw_Font"
        Me.btnTitle_Draw_Font.Size = New System.Drawing.Size(44, 20)
        Me.btnTitle_Draw_Font.TabIndex = 35
        Me.btnTitle_Draw_Font.Text = "..."
        Me.ToolTip1.SetToolTip(Me.btnTitle_Draw_Font, "タイトルとして" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "一覧画像の上部に付記する文字列の" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "フォントを指定します。")
        Me.btnTitle_Draw_Font.UseVisualStyleBackColor = True
        '
        'txtTitle_Draw_Text
        '
        Me.txtTitle_Draw_Text.Location = New System.Drawing.Point(94, 29)
        Me.txtTitle_Draw_Text.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTitle_Draw_Text.Name = "txtTitle_Draw_Text"
        Me.txtTitle_Draw_Text.Size = New System.Drawing.Size(223, 19)
        Me.txtTitle_Draw_Text.TabIndex = 34
        Me.ToolTip1.SetToolTip(Me.txtTitle_Draw_Text, "画像の一覧の上部に記入するタイトルの文字列を、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "255文字以内で指定してください。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "尚、文字数が多い場合。文字が大きすぎる場合は" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "一覧画像から文字がはみ出します。")
        '
        'chkTitle_Draw_Flg
        '
        Me.chkTitle_Draw_Flg.AutoSize = True
        Me.chkTitle_Draw_Flg.Location = New System.Drawing.Point(36, 19)
        Me.chkTitle_Draw_Flg.Margin = New System.Windows.Forms.Padding(4)
        Me.chkTitle_Draw_Flg.Name = "chkTitle_Draw_Flg"
        Me.chkTitle_Draw_Flg.Size = New System.Drawing.Size(153, 16)
        Me.chkTitle_Draw_Flg.TabIndex = 6
        Me.chkTitle_Draw_Flg.Text = "画像一覧にタイトルをつける"
        Me.ToolTip1.SetToolTip(Me.chkTitle_Draw_Flg, "一覧画像の上部にタイトルの文字列を割り込ませます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "タイトルの文字列が割り込むので、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "一枚の画像一覧に入るサムネイル数は、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "その分減少するので注意してください。")
        Me.chkTitle_Draw_Flg.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button6.Location = New System.Drawing.Point(615, 199)
        Me.Button6.Margin = New System.Windows.Forms.Padding(4)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(219, 39)
        Me.Button6.TabIndex = 5
        Me.Button6.Text = "サムネイルの詳細プレビュー"
        Me.ToolTip1.SetToolTip(Me.Button6, "現在の設定している、サムネイルの状態を、表示します。")
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.MistyRose
        Me.Button1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button1.Location = New System.Drawing.Point(6, 127)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(219, 40)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "ファイル選択して作成"
        Me.ToolTip1.SetToolTip(Me.Button1, "サムネイル一覧にしたい複数の画像ファイルを、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "複数指定して処理する際の選択ボタンです。")
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.Location = New System.Drawing.Point(23, 38)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(371, 12)
        Me.Label13.TabIndex = 4
        Me.Label13.Text = "※画像ファイル・フォルダ・URLを、この画面にＤ＆Ｄしても、処理開始できます。"
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.Linen
        Me.Button4.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button4.Location = New System.Drawing.Point(8, 79)
        Me.Button4.Margin = New System.Windows.Forms.Padding(4)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(219, 40)
        Me.Button4.TabIndex = 3
        Me.Button4.Text = "フォルダから作成"
        Me.ToolTip1.SetToolTip(Me.Button4, "サムネイル一覧にしたい複数の画像ファイルが入っているフォルダを指定して、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "フォルダの画像を一括して処理する際の選択ボタンです。")
        Me.Button4.UseVisualStyleBackColor = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EditToolStripMenuItem, Me.HelpToolStripMenuItem, Me.ExtraToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(5, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(856, 24)
        Me.MenuStrip1.TabIndex = 5
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UseWizardToolStripMenuItem, Me.ToolStripMenuItem4, Me.SelectFilesToolStripMenuItem, Me.SelectFolderToolStripMenuItem, Me.UseListStripMenuItem, Me.ToolStripMenuItem1, Me.SaveSettingsToolStripMenuItem, Me.LoadSettingsToolStripMenuItem, Me.ToolStripMenuItem2, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(53, 20)
        Me.FileToolStripMenuItem.Text = "ファイル"
        '
        'UseWizardToolStripMenuItem
        '
        Me.UseWizardToolStripMenuItem.BackColor = System.Drawing.Color.Bisque
        Me.UseWizardToolStripMenuItem.Name = "UseWizardToolStripMenuItem"
        Me.UseWizardToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.UseWizardToolStripMenuItem.Text = "簡易作成ウィザードから作成"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(226, 6)
        '
        'SelectFilesToolStripMenuItem
        '
        Me.SelectFilesToolStripMenuItem.Name = "SelectFilesToolStripMenuItem"
        Me.SelectFilesToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.SelectFilesToolStripMenuItem.Text = "ファイルを選択して作成"
        Me.SelectFilesToolStripMenuItem.ToolTipText = "サムネイル一覧にしたい複数の画像ファイルを、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "複数指定して処理する際の選択ボタンです。"
        '
        'SelectFolderToolStripMenuItem
        '
        Me.SelectFolderToolStripMenuItem.Name = "SelectFolderToolStripMenuItem"
        Me.SelectFolderToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.SelectFolderToolStripMenuItem.Text = "フォルダ内の画像を選択して作成"
        Me.SelectFolderToolStripMenuItem.ToolTipText = "サムネイル一覧にしたい複数の画像ファイルが入っているフォルダを指定して、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "フォルダの画像を一括して処理する際の選択ボタンです。"
        '
        'UseListStripMenuItem
        '
        Me.UseListStripMenuItem.Name = "UseListStripMenuItem"
        Me.UseListStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.UseListStripMenuItem.Text = "リストアップしてから作成"
        Me.UseListStripMenuItem.ToolTipText = "サムネイル一覧にしたい複数の画像ファイルを、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "予め指定してリストアップしてから処理する際の選択ボタンです。"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(226, 6)
        '
        'SaveSettingsToolStripMenuItem
        '
        Me.SaveSettingsToolStripMenuItem.Name = "SaveSettingsToolStripMenuItem"
        Me.SaveSettingsToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.SaveSettingsToolStripMenuItem.Text = "現在の設定を、保存する"
        '
        'LoadSettingsToolStripMenuItem
        '
        Me.LoadSettingsToolStripMenuItem.Name = "LoadSettingsToolStripMenuItem"
        Me.LoadSettingsToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.LoadSettingsToolStripMenuItem.Text = "保存した設定を、読み込む"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(226, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.ExitToolStripMenuItem.Text = "終了"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SetSizesToolStripMenuItem})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(67, 20)
        Me.EditToolStripMenuItem.Text = "基本設定"
        '
        'SetSizesToolStripMenuItem
        '
        Me.SetSizesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.A4ToolStripMenuItem, Me.B5ToolStripMenuItem, Me.InitialSettingToolStripMenuItem, Me.ContactSheetToolStripMenuItem, Me.PhotoReportFormToolStripMenuItem, Me.FourFrameCartoonFormToolStripMenuItem})
        Me.SetSizesToolStripMenuItem.Name = "SetSizesToolStripMenuItem"
        Me.SetSizesToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.SetSizesToolStripMenuItem.Text = "簡易サイズ設定"
        '
        'A4ToolStripMenuItem
        '
        Me.A4ToolStripMenuItem.Name = "A4ToolStripMenuItem"
        Me.A4ToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.A4ToolStripMenuItem.Text = "A4サイズ比"
        '
        'B5ToolStripMenuItem
        '
        Me.B5ToolStripMenuItem.Name = "B5ToolStripMenuItem"
        Me.B5ToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.B5ToolStripMenuItem.Text = "B5サイズ比"
        '
        'InitialSettingToolStripMenuItem
        '
        Me.InitialSettingToolStripMenuItem.Name = "InitialSettingToolStripMenuItem"
        Me.InitialSettingToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.InitialSettingToolStripMenuItem.Text = "初期設定"
        '
        'ContactSheetToolStripMenuItem
        '
        Me.ContactSheetToolStripMenuItem.Name = "ContactSheetToolStripMenuItem"
        Me.ContactSheetToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.ContactSheetToolStripMenuItem.Text = "コンタクトシート(35)"
        '
        'PhotoReportFormToolStripMenuItem
        '
        Me.PhotoReportFormToolStripMenuItem.Name = "PhotoReportFormToolStripMenuItem"
        Me.PhotoReportFormToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.PhotoReportFormToolStripMenuItem.Text = "写真報告様式"
        '
        'FourFrameCartoonFormToolStripMenuItem
        '
        Me.FourFrameCartoonFormToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Column1ToolStripMenuItem, Me.Column2ToolStripMenuItem})
        Me.FourFrameCartoonFormToolStripMenuItem.Name = "FourFrameCartoonFormToolStripMenuItem"
        Me.FourFrameCartoonFormToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.FourFrameCartoonFormToolStripMenuItem.Text = "4コマ漫画"
        '
        'Column1ToolStripMenuItem
        '
        Me.Column1ToolStripMenuItem.Name = "Column1ToolStripMenuItem"
        Me.Column1ToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.Column1ToolStripMenuItem.Text = "4コマ漫画1列"
        '
        'Column2ToolStripMenuItem
        '
        Me.Column2ToolStripMenuItem.Name = "Column2ToolStripMenuItem"
        Me.Column2ToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.Column2ToolStripMenuItem.Text = "4コマ漫画2列"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReadmeToolStripMenuItem, Me.InstructionsToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(48, 20)
        Me.HelpToolStripMenuItem.Text = "ヘルプ"
        '
        'ReadmeToolStripMenuItem
        '
        Me.ReadmeToolStripMenuItem.Name = "ReadmeToolStripMenuItem"
        Me.ReadmeToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.ReadmeToolStripMenuItem.Text = "readme"
        '
        'InstructionsToolStripMenuItem
        '
        Me.InstructionsToolStripMenuItem.Name = "InstructionsToolStripMenuItem"
        Me.InstructionsToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.InstructionsToolStripMenuItem.Text = "ご利用者様向けの説明書"
        '
        'ExtraToolStripMenuItem
        '
        Me.ExtraToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToPDFToolStripMenuItem, Me.FolderToPDFToolStripMenuItem, Me.ToolStripMenuItem3, Me.CollageToolStripMenuItem})
        Me.ExtraToolStripMenuItem.Name = "ExtraToolStripMenuItem"
        Me.ExtraToolStripMenuItem.Size = New System.Drawing.Size(67, 20)
        Me.ExtraToolStripMenuItem.Text = "付属機能"
        '
        'ToPDFToolStripMenuItem
        '
        Me.ToPDFToolStripMenuItem.Name = "ToPDFToolStripMenuItem"
        Me.ToPDFToolStripMenuItem.Size = New System.Drawing.Size(288, 22)
        Me.ToPDFToolStripMenuItem.Text = "複数の画像を、そのままPDFに変換する"
        '
        'FolderToPDFToolStripMenuItem
        '
        Me.FolderToPDFToolStripMenuItem.Name = "FolderToPDFToolStripMenuItem"
        Me.FolderToPDFToolStripMenuItem.Size = New System.Drawing.Size(288, 22)
        Me.FolderToPDFToolStripMenuItem.Text = "フォルダにある画像を、そのままPDFに変換する"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(285, 6)
        '
        'CollageToolStripMenuItem
        '
        Me.CollageToolStripMenuItem.Name = "CollageToolStripMenuItem"
        Me.CollageToolStripMenuItem.Size = New System.Drawing.Size(288, 22)
        Me.CollageToolStripMenuItem.Text = "簡易コラージュ画像作成機能"
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.Color.Cornsilk
        Me.Button8.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button8.Location = New System.Drawing.Point(8, 34)
        Me.Button8.Margin = New System.Windows.Forms.Padding(4)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(219, 40)
        Me.Button8.TabIndex = 3
        Me.Button8.Text = "リストから作成"
        Me.ToolTip1.SetToolTip(Me.Button8, "サムネイル一覧にしたい複数の画像ファイルを、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "予め指定してリストアップしてから処理する際の選択ボタンです。")
        Me.Button8.UseVisualStyleBackColor = False
        '
        'btnFolder_search_Stop_Flg
        '
        Me.btnFolder_search_Stop_Flg.BackColor = System.Drawing.Color.LightGreen
        Me.btnFolder_search_Stop_Flg.Location = New System.Drawing.Point(486, 26)
        Me.btnFolder_search_Stop_Flg.Margin = New System.Windows.Forms.Padding(4)
        Me.btnFolder_search_Stop_Flg.Name = "btnFolder_search_Stop_Flg"
        Me.btnFolder_search_Stop_Flg.Size = New System.Drawing.Size(92, 31)
        Me.btnFolder_search_Stop_Flg.TabIndex = 13
        Me.btnFolder_search_Stop_Flg.Text = "検索中止"
        Me.btnFolder_search_Stop_Flg.UseVisualStyleBackColor = False
        Me.btnFolder_search_Stop_Flg.Visible = False
        '
        'btnPreview2
        '
        Me.btnPreview2.BackColor = System.Drawing.SystemColors.Control
        Me.btnPreview2.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnPreview2.Location = New System.Drawing.Point(616, 246)
        Me.btnPreview2.Margin = New System.Windows.Forms.Padding(4)
        Me.btnPreview2.Name = "btnPreview2"
        Me.btnPreview2.Size = New System.Drawing.Size(219, 39)
        Me.btnPreview2.TabIndex = 16
        Me.btnPreview2.Text = "配置のプレビュー"
        Me.ToolTip1.SetToolTip(Me.btnPreview2, "現在のウイザードで設定している内容を" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "仮の画像ファイルを利用して、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "その一枚目を作成してプレビューすることができます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "※このプレビューの表示までには時間が掛かります。")
        Me.btnPreview2.UseVisualStyleBackColor = False
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.Color.PeachPuff
        Me.Button9.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button9.Location = New System.Drawing.Point(19, 31)
        Me.Button9.Margin = New System.Windows.Forms.Padding(4)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(534, 44)
        Me.Button9.TabIndex = 3
        Me.Button9.Text = "簡易作成ウィザードを使用"
        Me.Button9.UseVisualStyleBackColor = False
        '
        'grpAdvancedSetting
        '
        Me.grpAdvancedSetting.BackColor = System.Drawing.SystemColors.Control
        Me.grpAdvancedSetting.Controls.Add(Me.TabControl1)
        Me.grpAdvancedSetting.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grpAdvancedSetting.Location = New System.Drawing.Point(26, 147)
        Me.grpAdvancedSetting.Margin = New System.Windows.Forms.Padding(4)
        Me.grpAdvancedSetting.Name = "grpAdvancedSetting"
        Me.grpAdvancedSetting.Padding = New System.Windows.Forms.Padding(4)
        Me.grpAdvancedSetting.Size = New System.Drawing.Size(575, 470)
        Me.grpAdvancedSetting.TabIndex = 14
        Me.grpAdvancedSetting.TabStop = False
        Me.grpAdvancedSetting.Text = "細かく設定を行う"
        '
        'grpCreationWizard
        '
        Me.grpCreationWizard.BackColor = System.Drawing.Color.Linen
        Me.grpCreationWizard.Controls.Add(Me.Button9)
        Me.grpCreationWizard.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grpCreationWizard.Location = New System.Drawing.Point(26, 57)
        Me.grpCreationWizard.Margin = New System.Windows.Forms.Padding(4)
        Me.grpCreationWizard.Name = "grpCreationWizard"
        Me.grpCreationWizard.Padding = New System.Windows.Forms.Padding(4)
        Me.grpCreationWizard.Size = New System.Drawing.Size(575, 82)
        Me.grpCreationWizard.TabIndex = 15
        Me.grpCreationWizard.TabStop = False
        Me.grpCreationWizard.Text = "さくっと作成する"
        '
        'Button10
        '
        Me.Button10.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button10.Location = New System.Drawing.Point(624, 551)
        Me.Button10.Margin = New System.Windows.Forms.Padding(4)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(219, 66)
        Me.Button10.TabIndex = 5
        Me.Button10.Text = "閉じる"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel4, Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel3, Me.ToolStripStatusLabel5})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 620)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 16, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(856, 24)
        Me.StatusStrip1.TabIndex = 18
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel4
        '
        Me.ToolStripStatusLabel4.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusLabel4.Name = "ToolStripStatusLabel4"
        Me.ToolStripStatusLabel4.Size = New System.Drawing.Size(63, 19)
        Me.ToolStripStatusLabel4.Text = "出力サイズ"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(39, 19)
        Me.ToolStripStatusLabel1.Text = "サムネ"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(47, 19)
        Me.ToolStripStatusLabel2.Text = "拡張子"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(53, 19)
        Me.ToolStripStatusLabel3.Text = "outPath"
        '
        'ToolStripStatusLabel5
        '
        Me.ToolStripStatusLabel5.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusLabel5.Name = "ToolStripStatusLabel5"
        Me.ToolStripStatusLabel5.Size = New System.Drawing.Size(35, 19)
        Me.ToolStripStatusLabel5.Text = "状態"
        '
        'GroupBox14
        '
        Me.GroupBox14.BackColor = System.Drawing.Color.Honeydew
        Me.GroupBox14.Controls.Add(Me.Button8)
        Me.GroupBox14.Controls.Add(Me.Button11)
        Me.GroupBox14.Controls.Add(Me.Button1)
        Me.GroupBox14.Controls.Add(Me.Button4)
        Me.GroupBox14.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox14.Location = New System.Drawing.Point(609, 293)
        Me.GroupBox14.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox14.Size = New System.Drawing.Size(234, 228)
        Me.GroupBox14.TabIndex = 19
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "作成開始ボタン枠"
        '
        'Button11
        '
        Me.Button11.BackColor = System.Drawing.Color.Ivory
        Me.Button11.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button11.Location = New System.Drawing.Point(7, 175)
        Me.Button11.Margin = New System.Windows.Forms.Padding(4)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(219, 40)
        Me.Button11.TabIndex = 3
        Me.Button11.Text = "URLを指定して作成"
        Me.Button11.UseVisualStyleBackColor = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(615, 41)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(219, 150)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 20
        Me.PictureBox1.TabStop = False
        '
        'Form1
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(856, 644)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.GroupBox14)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.btnPreview2)
        Me.Controls.Add(Me.grpCreationWizard)
        Me.Controls.Add(Me.grpAdvancedSetting)
        Me.Controls.Add(Me.Button10)
        Me.Controls.Add(Me.btnFolder_search_Stop_Flg)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form1"
        CType(Me.numWidth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        CType(Me.numHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numBorder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numBlank_SpaceR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numBlank_SpaceL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numBlank_SpaceB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numBlank_SpaceT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numthumbnail_Blank_Space, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numOutput_width, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numOutput_height, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        CType(Me.numthumbnail_Rinkaku_color_width, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage8.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.TabPage9.ResumeLayout(False)
        CType(Me.numFont_Height_Max_Rate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabControl3.ResumeLayout(False)
        Me.TabPage10.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.NumPDF_Output_Version_Flg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trkJpg_Quality_Flg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage11.ResumeLayout(False)
        Me.TabPage11.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        CType(Me.numBikouRan_Bold, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numBikouRan_width, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numBikouRan_Rows, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox13.ResumeLayout(False)
        Me.grpTitle_Draw_Flg.ResumeLayout(False)
        Me.grpTitle_Draw_Flg.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.grpAdvancedSetting.ResumeLayout(False)
        Me.grpCreationWizard.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
