Partial Class Form1
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.numWidth = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.btnsnap_Date_Caption_Color = New System.Windows.Forms.Button()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.rdowaku_info_str_Flg2 = New System.Windows.Forms.RadioButton()
        Me.rdowaku_info_str_Flg1 = New System.Windows.Forms.RadioButton()
        Me.rdowaku_info_str_Flg3 = New System.Windows.Forms.RadioButton()
        Me.rdowaku_info_str_Flg0 = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.optthumbnail_Info_Flg3 = New System.Windows.Forms.RadioButton()
        Me.optthumbnail_Info_Flg2 = New System.Windows.Forms.RadioButton()
        Me.optthumbnail_Info_Flg1 = New System.Windows.Forms.RadioButton()
        Me.optthumbnail_Info_Flg0 = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.numBorder = New System.Windows.Forms.NumericUpDown()
        Me.numHeight = New System.Windows.Forms.NumericUpDown()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.chkExifOrientation_Flg = New System.Windows.Forms.CheckBox()
        Me.chkOutput_Tatenaga_Rotate_Flg = New System.Windows.Forms.CheckBox()
        Me.numFont_Height_Max_Rate = New System.Windows.Forms.NumericUpDown()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.optOutput_Sort_Flg6 = New System.Windows.Forms.RadioButton()
        Me.optOutput_Sort_Flg5 = New System.Windows.Forms.RadioButton()
        Me.optOutput_Sort_Flg4 = New System.Windows.Forms.RadioButton()
        Me.optOutput_Sort_Flg3 = New System.Windows.Forms.RadioButton()
        Me.optOutput_Sort_Flg2 = New System.Windows.Forms.RadioButton()
        Me.optOutput_Sort_Flg1 = New System.Windows.Forms.RadioButton()
        Me.optOutput_Sort_Flg0 = New System.Windows.Forms.RadioButton()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.txtSaveFileCName = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.txtOutput_Path = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblOutputImage_Count = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.numOutput_width = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.numOutput_height = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.btnOutput_Background_Color = New System.Windows.Forms.Button()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.NumPDF_Output_Version_Flg = New System.Windows.Forms.NumericUpDown()
        Me.trkJpg_Quality_Flg = New System.Windows.Forms.NumericUpDown()
        Me.chkBlankImage_Flg = New System.Windows.Forms.CheckBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.optSmoothingMode_Flg2 = New System.Windows.Forms.RadioButton()
        Me.optSmoothingMode_Flg0 = New System.Windows.Forms.RadioButton()
        Me.optSmoothingMode_Flg1 = New System.Windows.Forms.RadioButton()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.optOutput_Overwrite_Save_Flg2 = New System.Windows.Forms.RadioButton()
        Me.optOutput_Overwrite_Save_Flg1 = New System.Windows.Forms.RadioButton()
        Me.optOutput_Overwrite_Save_Flg0 = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.optOutput_Image_Format4 = New System.Windows.Forms.RadioButton()
        Me.optOutput_Image_Format3 = New System.Windows.Forms.RadioButton()
        Me.optOutput_Image_Format2 = New System.Windows.Forms.RadioButton()
        Me.optOutput_Image_Format1 = New System.Windows.Forms.RadioButton()
        Me.optOutput_Image_Format0 = New System.Windows.Forms.RadioButton()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.chkMsgbox_Show_Flg = New System.Windows.Forms.CheckBox()
        Me.chkShitaziToka = New System.Windows.Forms.CheckBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.grpTitle_Draw_Flg = New System.Windows.Forms.GroupBox()
        Me.optTitle_Draw_Page0 = New System.Windows.Forms.RadioButton()
        Me.optTitle_Draw_Page1 = New System.Windows.Forms.RadioButton()
        Me.optTitle_Draw_Page2 = New System.Windows.Forms.RadioButton()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.btnTitle_Draw_Color = New System.Windows.Forms.Button()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.btnTitle_Draw_Font = New System.Windows.Forms.Button()
        Me.txtTitle_Draw_Text = New System.Windows.Forms.TextBox()
        Me.chkOutput_Image_90Rotate_Flg = New System.Windows.Forms.CheckBox()
        Me.chkTitle_Draw_Flg = New System.Windows.Forms.CheckBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.optstr_Inner_Position1 = New System.Windows.Forms.RadioButton()
        Me.optstr_Inner_Position0 = New System.Windows.Forms.RadioButton()
        Me.optstr_Inner_Position8 = New System.Windows.Forms.RadioButton()
        Me.optstr_Inner_Position7 = New System.Windows.Forms.RadioButton()
        Me.optstr_Inner_Position6 = New System.Windows.Forms.RadioButton()
        Me.optstr_Inner_Position5 = New System.Windows.Forms.RadioButton()
        Me.optstr_Inner_Position4 = New System.Windows.Forms.RadioButton()
        Me.optstr_Inner_Position3 = New System.Windows.Forms.RadioButton()
        Me.optstr_Inner_Position2 = New System.Windows.Forms.RadioButton()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ファイルToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ファイル選択ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.フォルダ内の画像を選択ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.詳細リストから作成ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.現在の設定を保存するToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.保存した設定を読み込むToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.終了ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.基本設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.サイズToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.A4サイズToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.B5サイズToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.初期設定サイズToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ヘルプToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReadmeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ご利用者様向けの説明書ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.付属機能ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.画像を指定してPDFに変換するToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.フォルダにある画像をそのままPDFに変換するToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.コラージュ画像作成機能ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.btnFolder_search_Stop_Flg = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.numWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.numBorder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.numFont_Height_Max_Rate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.numOutput_width, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numOutput_height, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.NumPDF_Output_Version_Flg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trkJpg_Quality_Flg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.grpTitle_Draw_Flg.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'numWidth
        '
        Me.numWidth.Location = New System.Drawing.Point(216, 26)
        Me.numWidth.Maximum = New Decimal(New Integer() {1024, 0, 0, 0})
        Me.numWidth.Minimum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.numWidth.Name = "numWidth"
        Me.numWidth.Size = New System.Drawing.Size(49, 19)
        Me.numWidth.TabIndex = 0
        Me.numWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.numWidth, "１つのサムネイルの幅(ピクセル)")
        Me.numWidth.Value = New Decimal(New Integer() {240, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(22, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(149, 19)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "サムネイル画像のサイズ"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(22, 57)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(398, 312)
        Me.TabControl1.TabIndex = 2
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.btnsnap_Date_Caption_Color)
        Me.TabPage1.Controls.Add(Me.Label21)
        Me.TabPage1.Controls.Add(Me.Label20)
        Me.TabPage1.Controls.Add(Me.Button6)
        Me.TabPage1.Controls.Add(Me.Button7)
        Me.TabPage1.Controls.Add(Me.Button5)
        Me.TabPage1.Controls.Add(Me.GroupBox5)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.Label19)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Label18)
        Me.TabPage1.Controls.Add(Me.Label15)
        Me.TabPage1.Controls.Add(Me.Label14)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.numBorder)
        Me.TabPage1.Controls.Add(Me.numHeight)
        Me.TabPage1.Controls.Add(Me.numWidth)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(390, 286)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "サムネイル設定"
        '
        'btnsnap_Date_Caption_Color
        '
        Me.btnsnap_Date_Caption_Color.BackColor = System.Drawing.Color.Red
        Me.btnsnap_Date_Caption_Color.Location = New System.Drawing.Point(329, 257)
        Me.btnsnap_Date_Caption_Color.Name = "btnsnap_Date_Caption_Color"
        Me.btnsnap_Date_Caption_Color.Size = New System.Drawing.Size(36, 16)
        Me.btnsnap_Date_Caption_Color.TabIndex = 22
        Me.ToolTip1.SetToolTip(Me.btnsnap_Date_Caption_Color, "サムネイルに付ける文字情報の文字の色を指定します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "その時々の、サムネイル画像にあわせて、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "読みやすい文字色を指定してください。")
        Me.btnsnap_Date_Caption_Color.UseVisualStyleBackColor = False
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(327, 242)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(41, 12)
        Me.Label21.TabIndex = 21
        Me.Label21.Text = "文字色"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(285, 242)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(38, 12)
        Me.Label20.TabIndex = 6
        Me.Label20.Text = "フォント"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(8, 250)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(160, 23)
        Me.Button6.TabIndex = 5
        Me.Button6.Text = "サムネイル設定のプレビュー"
        Me.ToolTip1.SetToolTip(Me.Button6, "今の設定の、サムネイル１つの状態を、表示します。")
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Font = New System.Drawing.Font("MS UI Gothic", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button7.Location = New System.Drawing.Point(285, 258)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(38, 16)
        Me.Button7.TabIndex = 4
        Me.Button7.Text = "..."
        Me.ToolTip1.SetToolTip(Me.Button7, "サムネイルに付ける文字情報のフォントを指定します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "その時々の、サムネイル画像にあわせて、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "読みやすいフォントを指定してください。")
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(342, 79)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(23, 19)
        Me.Button5.TabIndex = 4
        Me.Button5.Text = "..."
        Me.Button5.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.rdowaku_info_str_Flg2)
        Me.GroupBox5.Controls.Add(Me.rdowaku_info_str_Flg1)
        Me.GroupBox5.Controls.Add(Me.rdowaku_info_str_Flg3)
        Me.GroupBox5.Controls.Add(Me.rdowaku_info_str_Flg0)
        Me.GroupBox5.Location = New System.Drawing.Point(24, 157)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(341, 38)
        Me.GroupBox5.TabIndex = 3
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "文字情報の位置"
        '
        'rdowaku_info_str_Flg2
        '
        Me.rdowaku_info_str_Flg2.AutoSize = True
        Me.rdowaku_info_str_Flg2.Location = New System.Drawing.Point(77, 16)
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
        Me.rdowaku_info_str_Flg1.Location = New System.Drawing.Point(15, 16)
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
        Me.rdowaku_info_str_Flg3.Location = New System.Drawing.Point(224, 16)
        Me.rdowaku_info_str_Flg3.Name = "rdowaku_info_str_Flg3"
        Me.rdowaku_info_str_Flg3.Size = New System.Drawing.Size(114, 16)
        Me.rdowaku_info_str_Flg3.TabIndex = 0
        Me.rdowaku_info_str_Flg3.TabStop = True
        Me.rdowaku_info_str_Flg3.Text = "ポジフィルム調装飾"
        Me.rdowaku_info_str_Flg3.UseVisualStyleBackColor = True
        '
        'rdowaku_info_str_Flg0
        '
        Me.rdowaku_info_str_Flg0.AutoSize = True
        Me.rdowaku_info_str_Flg0.Location = New System.Drawing.Point(141, 16)
        Me.rdowaku_info_str_Flg0.Name = "rdowaku_info_str_Flg0"
        Me.rdowaku_info_str_Flg0.Size = New System.Drawing.Size(77, 16)
        Me.rdowaku_info_str_Flg0.TabIndex = 0
        Me.rdowaku_info_str_Flg0.TabStop = True
        Me.rdowaku_info_str_Flg0.Text = "サムネ内部"
        Me.ToolTip1.SetToolTip(Me.rdowaku_info_str_Flg0, "サムネイル画像にかぶせて、文字情報を載せます")
        Me.rdowaku_info_str_Flg0.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.optthumbnail_Info_Flg3)
        Me.GroupBox1.Controls.Add(Me.optthumbnail_Info_Flg2)
        Me.GroupBox1.Controls.Add(Me.optthumbnail_Info_Flg1)
        Me.GroupBox1.Controls.Add(Me.optthumbnail_Info_Flg0)
        Me.GroupBox1.Location = New System.Drawing.Point(26, 111)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(339, 38)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "サムネイルに付ける文字情報"
        '
        'optthumbnail_Info_Flg3
        '
        Me.optthumbnail_Info_Flg3.AutoSize = True
        Me.optthumbnail_Info_Flg3.Location = New System.Drawing.Point(152, 16)
        Me.optthumbnail_Info_Flg3.Name = "optthumbnail_Info_Flg3"
        Me.optthumbnail_Info_Flg3.Size = New System.Drawing.Size(90, 16)
        Me.optthumbnail_Info_Flg3.TabIndex = 0
        Me.optthumbnail_Info_Flg3.TabStop = True
        Me.optthumbnail_Info_Flg3.Text = "ファイル名のみ"
        Me.ToolTip1.SetToolTip(Me.optthumbnail_Info_Flg3, "サムネイルにした画像の、ファイル名のみを、併記します。")
        Me.optthumbnail_Info_Flg3.UseVisualStyleBackColor = True
        '
        'optthumbnail_Info_Flg2
        '
        Me.optthumbnail_Info_Flg2.AutoSize = True
        Me.optthumbnail_Info_Flg2.Location = New System.Drawing.Point(244, 16)
        Me.optthumbnail_Info_Flg2.Name = "optthumbnail_Info_Flg2"
        Me.optthumbnail_Info_Flg2.Size = New System.Drawing.Size(90, 16)
        Me.optthumbnail_Info_Flg2.TabIndex = 0
        Me.optthumbnail_Info_Flg2.TabStop = True
        Me.optthumbnail_Info_Flg2.Text = "ファイル名全て"
        Me.ToolTip1.SetToolTip(Me.optthumbnail_Info_Flg2, "サムネイルにした画像の、ファイル名と拡張子を、併記します。")
        Me.optthumbnail_Info_Flg2.UseVisualStyleBackColor = True
        '
        'optthumbnail_Info_Flg1
        '
        Me.optthumbnail_Info_Flg1.AutoSize = True
        Me.optthumbnail_Info_Flg1.Location = New System.Drawing.Point(78, 16)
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
        Me.optthumbnail_Info_Flg0.Location = New System.Drawing.Point(19, 16)
        Me.optthumbnail_Info_Flg0.Name = "optthumbnail_Info_Flg0"
        Me.optthumbnail_Info_Flg0.Size = New System.Drawing.Size(42, 16)
        Me.optthumbnail_Info_Flg0.TabIndex = 0
        Me.optthumbnail_Info_Flg0.TabStop = True
        Me.optthumbnail_Info_Flg0.Text = "なし"
        Me.optthumbnail_Info_Flg0.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(289, 27)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(25, 19)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "高さ"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(190, 27)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(21, 19)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "幅"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label19
        '
        Me.Label19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label19.Location = New System.Drawing.Point(189, 202)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(176, 35)
        Me.Label19.TabIndex = 1
        Me.Label19.Text = "あAB1"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(268, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(21, 19)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "ｘ"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(6, 202)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(163, 18)
        Me.Label18.TabIndex = 1
        Me.Label18.Text = "サムネイル文字情報のフォント"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label15.Location = New System.Drawing.Point(189, 80)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(147, 18)
        Me.Label15.TabIndex = 1
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(22, 80)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(147, 18)
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "サムネイル画像の枠の色"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(24, 54)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(147, 18)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "サムネイル画像の枠の太さ"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'numBorder
        '
        Me.numBorder.Location = New System.Drawing.Point(216, 54)
        Me.numBorder.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numBorder.Name = "numBorder"
        Me.numBorder.Size = New System.Drawing.Size(49, 19)
        Me.numBorder.TabIndex = 0
        Me.numBorder.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.numBorder, "１つのサムネイル画像の周りにつく枠の幅(ピクセル)を、指定します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "0を、指定すると、枠がなくなります。")
        Me.numBorder.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'numHeight
        '
        Me.numHeight.Location = New System.Drawing.Point(316, 26)
        Me.numHeight.Maximum = New Decimal(New Integer() {1024, 0, 0, 0})
        Me.numHeight.Minimum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.numHeight.Name = "numHeight"
        Me.numHeight.Size = New System.Drawing.Size(49, 19)
        Me.numHeight.TabIndex = 0
        Me.numHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.numHeight, "１つのサムネイルの高さ(ピクセル)")
        Me.numHeight.Value = New Decimal(New Integer() {180, 0, 0, 0})
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Controls.Add(Me.chkExifOrientation_Flg)
        Me.TabPage2.Controls.Add(Me.chkOutput_Tatenaga_Rotate_Flg)
        Me.TabPage2.Controls.Add(Me.numFont_Height_Max_Rate)
        Me.TabPage2.Controls.Add(Me.Label22)
        Me.TabPage2.Controls.Add(Me.GroupBox3)
        Me.TabPage2.Controls.Add(Me.Button3)
        Me.TabPage2.Controls.Add(Me.txtSaveFileCName)
        Me.TabPage2.Controls.Add(Me.Button2)
        Me.TabPage2.Controls.Add(Me.txtOutput_Path)
        Me.TabPage2.Controls.Add(Me.Label6)
        Me.TabPage2.Controls.Add(Me.Label12)
        Me.TabPage2.Controls.Add(Me.Label10)
        Me.TabPage2.Controls.Add(Me.lblOutputImage_Count)
        Me.TabPage2.Controls.Add(Me.Label16)
        Me.TabPage2.Controls.Add(Me.Label9)
        Me.TabPage2.Controls.Add(Me.numOutput_width)
        Me.TabPage2.Controls.Add(Me.Label7)
        Me.TabPage2.Controls.Add(Me.numOutput_height)
        Me.TabPage2.Controls.Add(Me.Label8)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(390, 286)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "出力設定１"
        '
        'chkExifOrientation_Flg
        '
        Me.chkExifOrientation_Flg.AutoSize = True
        Me.chkExifOrientation_Flg.Location = New System.Drawing.Point(150, 217)
        Me.chkExifOrientation_Flg.Name = "chkExifOrientation_Flg"
        Me.chkExifOrientation_Flg.Size = New System.Drawing.Size(216, 16)
        Me.chkExifOrientation_Flg.TabIndex = 25
        Me.chkExifOrientation_Flg.Text = "EXIFの情報に基づいて画像を回転させる"
        Me.chkExifOrientation_Flg.UseVisualStyleBackColor = True
        '
        'chkOutput_Tatenaga_Rotate_Flg
        '
        Me.chkOutput_Tatenaga_Rotate_Flg.AutoSize = True
        Me.chkOutput_Tatenaga_Rotate_Flg.Location = New System.Drawing.Point(150, 239)
        Me.chkOutput_Tatenaga_Rotate_Flg.Name = "chkOutput_Tatenaga_Rotate_Flg"
        Me.chkOutput_Tatenaga_Rotate_Flg.Size = New System.Drawing.Size(227, 16)
        Me.chkOutput_Tatenaga_Rotate_Flg.TabIndex = 25
        Me.chkOutput_Tatenaga_Rotate_Flg.Text = "縦長の画像は、横に倒したサムネイルとする"
        Me.ToolTip1.SetToolTip(Me.chkOutput_Tatenaga_Rotate_Flg, "出力画像の背景を、透過させます。")
        Me.chkOutput_Tatenaga_Rotate_Flg.UseVisualStyleBackColor = True
        '
        'numFont_Height_Max_Rate
        '
        Me.numFont_Height_Max_Rate.Location = New System.Drawing.Point(324, 261)
        Me.numFont_Height_Max_Rate.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.numFont_Height_Max_Rate.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.numFont_Height_Max_Rate.Name = "numFont_Height_Max_Rate"
        Me.numFont_Height_Max_Rate.Size = New System.Drawing.Size(53, 19)
        Me.numFont_Height_Max_Rate.TabIndex = 24
        Me.numFont_Height_Max_Rate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.numFont_Height_Max_Rate, "指定した割合の高さまで、文字フォントの大きさを許容します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "文字の大きさが、それを超えた場合は、文字がはみ出します。")
        Me.numFont_Height_Max_Rate.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(141, 261)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(177, 19)
        Me.Label22.TabIndex = 23
        Me.Label22.Text = "文字が占められる領域の上限(%)："
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        Me.GroupBox3.Location = New System.Drawing.Point(61, 135)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(316, 71)
        Me.GroupBox3.TabIndex = 10
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "出力画像ファイルの並べ替え"
        Me.ToolTip1.SetToolTip(Me.GroupBox3, "指定したファイル名・状態の順番に、サムネイルにする画像を並べて出力します。")
        '
        'optOutput_Sort_Flg6
        '
        Me.optOutput_Sort_Flg6.AutoSize = True
        Me.optOutput_Sort_Flg6.Location = New System.Drawing.Point(205, 40)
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
        Me.optOutput_Sort_Flg5.Location = New System.Drawing.Point(109, 40)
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
        Me.optOutput_Sort_Flg4.Location = New System.Drawing.Point(21, 40)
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
        Me.optOutput_Sort_Flg3.Location = New System.Drawing.Point(205, 18)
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
        Me.optOutput_Sort_Flg2.Location = New System.Drawing.Point(145, 18)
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
        Me.optOutput_Sort_Flg1.Location = New System.Drawing.Point(80, 18)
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
        Me.optOutput_Sort_Flg0.Location = New System.Drawing.Point(21, 18)
        Me.optOutput_Sort_Flg0.Name = "optOutput_Sort_Flg0"
        Me.optOutput_Sort_Flg0.Size = New System.Drawing.Size(42, 16)
        Me.optOutput_Sort_Flg0.TabIndex = 0
        Me.optOutput_Sort_Flg0.TabStop = True
        Me.optOutput_Sort_Flg0.Text = "なし"
        Me.optOutput_Sort_Flg0.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(354, 103)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(23, 19)
        Me.Button3.TabIndex = 3
        Me.Button3.Text = "..."
        Me.ToolTip1.SetToolTip(Me.Button3, "出力画像が保存される際の、ファイル名の接頭文字列を、指定します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "例えば、「list_img」と指定した場合、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "出力画像のファイル名は、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "「list_img[000].jpg」「list_img[001].jpg」･･･と言うように、なります。")
        Me.Button3.UseVisualStyleBackColor = True
        '
        'txtSaveFileCName
        '
        Me.txtSaveFileCName.Location = New System.Drawing.Point(189, 103)
        Me.txtSaveFileCName.Name = "txtSaveFileCName"
        Me.txtSaveFileCName.ReadOnly = True
        Me.txtSaveFileCName.Size = New System.Drawing.Size(159, 19)
        Me.txtSaveFileCName.TabIndex = 10
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(354, 74)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(23, 19)
        Me.Button2.TabIndex = 3
        Me.Button2.Text = "..."
        Me.ToolTip1.SetToolTip(Me.Button2, "出力画像が保存されるフォルダを、指定します。")
        Me.Button2.UseVisualStyleBackColor = True
        '
        'txtOutput_Path
        '
        Me.txtOutput_Path.Location = New System.Drawing.Point(189, 74)
        Me.txtOutput_Path.Name = "txtOutput_Path"
        Me.txtOutput_Path.ReadOnly = True
        Me.txtOutput_Path.Size = New System.Drawing.Size(159, 19)
        Me.txtOutput_Path.TabIndex = 10
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(289, 15)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(25, 19)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "高さ"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(20, 103)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(149, 19)
        Me.Label12.TabIndex = 6
        Me.Label12.Text = "出力画像ファイル名・接頭語"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(20, 74)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(149, 19)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = "画像の出力先パス"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblOutputImage_Count
        '
        Me.lblOutputImage_Count.Location = New System.Drawing.Point(187, 44)
        Me.lblOutputImage_Count.Name = "lblOutputImage_Count"
        Me.lblOutputImage_Count.Size = New System.Drawing.Size(200, 19)
        Me.lblOutputImage_Count.TabIndex = 6
        Me.lblOutputImage_Count.Text = "(W)000 X (H)000 = 000"
        Me.lblOutputImage_Count.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblOutputImage_Count, "サムネイル画像のサイズと、出力画像のサイズから導き出される" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "出力画像１枚に含まれる、サムネイル画像の個数です。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "この数を超えて、サムネイルにする画像を指定した場合は、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "出力画像が、複数枚、出力されます。")
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(3, 44)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(166, 19)
        Me.Label16.TabIndex = 6
        Me.Label16.Text = "出力画像に含まれるサムネ数"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(3, 14)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(166, 19)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "まとめた画像の出力最大サイズ"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Label9, "※出力画像のサイズが、サムネイル画像が、サムネイル画像のサイズの倍数にならず、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "はみ出す場合は、サムネイル画像のサイズの倍数に、なります。")
        '
        'numOutput_width
        '
        Me.numOutput_width.Location = New System.Drawing.Point(214, 14)
        Me.numOutput_width.Maximum = New Decimal(New Integer() {4096, 0, 0, 0})
        Me.numOutput_width.Minimum = New Decimal(New Integer() {800, 0, 0, 0})
        Me.numOutput_width.Name = "numOutput_width"
        Me.numOutput_width.Size = New System.Drawing.Size(49, 19)
        Me.numOutput_width.TabIndex = 4
        Me.numOutput_width.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.numOutput_width, "出力画像の最大幅(ピクセル)")
        Me.numOutput_width.Value = New Decimal(New Integer() {1024, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(190, 15)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(21, 19)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "幅"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'numOutput_height
        '
        Me.numOutput_height.Location = New System.Drawing.Point(314, 14)
        Me.numOutput_height.Maximum = New Decimal(New Integer() {4096, 0, 0, 0})
        Me.numOutput_height.Minimum = New Decimal(New Integer() {600, 0, 0, 0})
        Me.numOutput_height.Name = "numOutput_height"
        Me.numOutput_height.Size = New System.Drawing.Size(49, 19)
        Me.numOutput_height.TabIndex = 3
        Me.numOutput_height.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.numOutput_height, "出力画像の最大高さ(ピクセル)")
        Me.numOutput_height.Value = New Decimal(New Integer() {768, 0, 0, 0})
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(268, 15)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(21, 19)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "ｘ"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage3.Controls.Add(Me.btnOutput_Background_Color)
        Me.TabPage3.Controls.Add(Me.Label26)
        Me.TabPage3.Controls.Add(Me.NumPDF_Output_Version_Flg)
        Me.TabPage3.Controls.Add(Me.trkJpg_Quality_Flg)
        Me.TabPage3.Controls.Add(Me.chkBlankImage_Flg)
        Me.TabPage3.Controls.Add(Me.GroupBox6)
        Me.TabPage3.Controls.Add(Me.GroupBox4)
        Me.TabPage3.Controls.Add(Me.GroupBox2)
        Me.TabPage3.Controls.Add(Me.Label17)
        Me.TabPage3.Controls.Add(Me.Label11)
        Me.TabPage3.Controls.Add(Me.chkMsgbox_Show_Flg)
        Me.TabPage3.Controls.Add(Me.chkShitaziToka)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(390, 286)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "出力設定２"
        '
        'btnOutput_Background_Color
        '
        Me.btnOutput_Background_Color.BackColor = System.Drawing.Color.Red
        Me.btnOutput_Background_Color.Location = New System.Drawing.Point(32, 83)
        Me.btnOutput_Background_Color.Name = "btnOutput_Background_Color"
        Me.btnOutput_Background_Color.Size = New System.Drawing.Size(36, 16)
        Me.btnOutput_Background_Color.TabIndex = 24
        Me.ToolTip1.SetToolTip(Me.btnOutput_Background_Color, "サムネイルに付ける文字情報の文字の色を指定します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "その時々の、サムネイル画像にあわせて、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "読みやすい文字色を指定してください。")
        Me.btnOutput_Background_Color.UseVisualStyleBackColor = False
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(30, 68)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(41, 12)
        Me.Label26.TabIndex = 23
        Me.Label26.Text = "背景色"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumPDF_Output_Version_Flg
        '
        Me.NumPDF_Output_Version_Flg.DecimalPlaces = 1
        Me.NumPDF_Output_Version_Flg.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumPDF_Output_Version_Flg.Location = New System.Drawing.Point(315, 94)
        Me.NumPDF_Output_Version_Flg.Maximum = New Decimal(New Integer() {17, 0, 0, 65536})
        Me.NumPDF_Output_Version_Flg.Minimum = New Decimal(New Integer() {13, 0, 0, 65536})
        Me.NumPDF_Output_Version_Flg.Name = "NumPDF_Output_Version_Flg"
        Me.NumPDF_Output_Version_Flg.Size = New System.Drawing.Size(53, 19)
        Me.NumPDF_Output_Version_Flg.TabIndex = 22
        Me.NumPDF_Output_Version_Flg.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.NumPDF_Output_Version_Flg, "出力するPDFに付けるバージョンを指定します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "数値が小さいほど、古いバージョンのPDFファイルとして扱われます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ソフトによっては、扱えるバージョンが限られるので、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "それに、あわせて設定してください。")
        Me.NumPDF_Output_Version_Flg.Value = New Decimal(New Integer() {15, 0, 0, 65536})
        '
        'trkJpg_Quality_Flg
        '
        Me.trkJpg_Quality_Flg.Location = New System.Drawing.Point(315, 69)
        Me.trkJpg_Quality_Flg.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.trkJpg_Quality_Flg.Name = "trkJpg_Quality_Flg"
        Me.trkJpg_Quality_Flg.Size = New System.Drawing.Size(53, 19)
        Me.trkJpg_Quality_Flg.TabIndex = 21
        Me.trkJpg_Quality_Flg.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.trkJpg_Quality_Flg, "jpg/pdf画像の品質を指定します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "数値が小さいほど、荒く軽いファイルになります。")
        Me.trkJpg_Quality_Flg.Value = New Decimal(New Integer() {75, 0, 0, 0})
        '
        'chkBlankImage_Flg
        '
        Me.chkBlankImage_Flg.AutoSize = True
        Me.chkBlankImage_Flg.Location = New System.Drawing.Point(19, 248)
        Me.chkBlankImage_Flg.Name = "chkBlankImage_Flg"
        Me.chkBlankImage_Flg.Size = New System.Drawing.Size(160, 28)
        Me.chkBlankImage_Flg.TabIndex = 13
        Me.chkBlankImage_Flg.Text = "画像ファイル読込失敗時は、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "空白を、挿入する。"
        Me.chkBlankImage_Flg.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.optSmoothingMode_Flg2)
        Me.GroupBox6.Controls.Add(Me.optSmoothingMode_Flg0)
        Me.GroupBox6.Controls.Add(Me.optSmoothingMode_Flg1)
        Me.GroupBox6.Location = New System.Drawing.Point(40, 198)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(334, 40)
        Me.GroupBox6.TabIndex = 12
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "サムネイルの作成方法"
        '
        'optSmoothingMode_Flg2
        '
        Me.optSmoothingMode_Flg2.AutoSize = True
        Me.optSmoothingMode_Flg2.Location = New System.Drawing.Point(226, 18)
        Me.optSmoothingMode_Flg2.Name = "optSmoothingMode_Flg2"
        Me.optSmoothingMode_Flg2.Size = New System.Drawing.Size(89, 16)
        Me.optSmoothingMode_Flg2.TabIndex = 0
        Me.optSmoothingMode_Flg2.TabStop = True
        Me.optSmoothingMode_Flg2.Text = "低品質・高速"
        Me.optSmoothingMode_Flg2.UseVisualStyleBackColor = True
        '
        'optSmoothingMode_Flg0
        '
        Me.optSmoothingMode_Flg0.AutoSize = True
        Me.optSmoothingMode_Flg0.Location = New System.Drawing.Point(133, 18)
        Me.optSmoothingMode_Flg0.Name = "optSmoothingMode_Flg0"
        Me.optSmoothingMode_Flg0.Size = New System.Drawing.Size(47, 16)
        Me.optSmoothingMode_Flg0.TabIndex = 0
        Me.optSmoothingMode_Flg0.TabStop = True
        Me.optSmoothingMode_Flg0.Text = "標準"
        Me.optSmoothingMode_Flg0.UseVisualStyleBackColor = True
        '
        'optSmoothingMode_Flg1
        '
        Me.optSmoothingMode_Flg1.AutoSize = True
        Me.optSmoothingMode_Flg1.Location = New System.Drawing.Point(21, 18)
        Me.optSmoothingMode_Flg1.Name = "optSmoothingMode_Flg1"
        Me.optSmoothingMode_Flg1.Size = New System.Drawing.Size(89, 16)
        Me.optSmoothingMode_Flg1.TabIndex = 0
        Me.optSmoothingMode_Flg1.TabStop = True
        Me.optSmoothingMode_Flg1.Text = "高品質・低速"
        Me.ToolTip1.SetToolTip(Me.optSmoothingMode_Flg1, "※高品質の際は、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "サムネイルと枠との間に若干隙間が出来ます。")
        Me.optSmoothingMode_Flg1.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.optOutput_Overwrite_Save_Flg2)
        Me.GroupBox4.Controls.Add(Me.optOutput_Overwrite_Save_Flg1)
        Me.GroupBox4.Controls.Add(Me.optOutput_Overwrite_Save_Flg0)
        Me.GroupBox4.Location = New System.Drawing.Point(40, 146)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(334, 40)
        Me.GroupBox4.TabIndex = 12
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "同名ファイルがあった場合の処理"
        '
        'optOutput_Overwrite_Save_Flg2
        '
        Me.optOutput_Overwrite_Save_Flg2.AutoSize = True
        Me.optOutput_Overwrite_Save_Flg2.Location = New System.Drawing.Point(226, 18)
        Me.optOutput_Overwrite_Save_Flg2.Name = "optOutput_Overwrite_Save_Flg2"
        Me.optOutput_Overwrite_Save_Flg2.Size = New System.Drawing.Size(102, 16)
        Me.optOutput_Overwrite_Save_Flg2.TabIndex = 0
        Me.optOutput_Overwrite_Save_Flg2.TabStop = True
        Me.optOutput_Overwrite_Save_Flg2.Text = "常に別名で保存"
        Me.optOutput_Overwrite_Save_Flg2.UseVisualStyleBackColor = True
        '
        'optOutput_Overwrite_Save_Flg1
        '
        Me.optOutput_Overwrite_Save_Flg1.AutoSize = True
        Me.optOutput_Overwrite_Save_Flg1.Location = New System.Drawing.Point(133, 18)
        Me.optOutput_Overwrite_Save_Flg1.Name = "optOutput_Overwrite_Save_Flg1"
        Me.optOutput_Overwrite_Save_Flg1.Size = New System.Drawing.Size(77, 16)
        Me.optOutput_Overwrite_Save_Flg1.TabIndex = 0
        Me.optOutput_Overwrite_Save_Flg1.TabStop = True
        Me.optOutput_Overwrite_Save_Flg1.Text = "常に上書き"
        Me.optOutput_Overwrite_Save_Flg1.UseVisualStyleBackColor = True
        '
        'optOutput_Overwrite_Save_Flg0
        '
        Me.optOutput_Overwrite_Save_Flg0.AutoSize = True
        Me.optOutput_Overwrite_Save_Flg0.Location = New System.Drawing.Point(21, 18)
        Me.optOutput_Overwrite_Save_Flg0.Name = "optOutput_Overwrite_Save_Flg0"
        Me.optOutput_Overwrite_Save_Flg0.Size = New System.Drawing.Size(106, 16)
        Me.optOutput_Overwrite_Save_Flg0.TabIndex = 0
        Me.optOutput_Overwrite_Save_Flg0.TabStop = True
        Me.optOutput_Overwrite_Save_Flg0.Text = "その都度、尋ねる"
        Me.optOutput_Overwrite_Save_Flg0.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.optOutput_Image_Format4)
        Me.GroupBox2.Controls.Add(Me.optOutput_Image_Format3)
        Me.GroupBox2.Controls.Add(Me.optOutput_Image_Format2)
        Me.GroupBox2.Controls.Add(Me.optOutput_Image_Format1)
        Me.GroupBox2.Controls.Add(Me.optOutput_Image_Format0)
        Me.GroupBox2.Location = New System.Drawing.Point(32, 15)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(342, 40)
        Me.GroupBox2.TabIndex = 9
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "出力画像形式"
        Me.ToolTip1.SetToolTip(Me.GroupBox2, "出力する画像の形式を、指定します。")
        '
        'optOutput_Image_Format4
        '
        Me.optOutput_Image_Format4.AutoSize = True
        Me.optOutput_Image_Format4.Location = New System.Drawing.Point(263, 18)
        Me.optOutput_Image_Format4.Name = "optOutput_Image_Format4"
        Me.optOutput_Image_Format4.Size = New System.Drawing.Size(71, 16)
        Me.optOutput_Image_Format4.TabIndex = 0
        Me.optOutput_Image_Format4.TabStop = True
        Me.optOutput_Image_Format4.Text = "pdf(試作)"
        Me.ToolTip1.SetToolTip(Me.optOutput_Image_Format4, "このソフトで作成されるＰＤＦファイルは、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "試作段階のため、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "もしかしたら、ソフトによっては、破損ＰＤＦとして、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "扱われる可能性がございます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "予め、ご了承ください。")
        Me.optOutput_Image_Format4.UseVisualStyleBackColor = True
        '
        'optOutput_Image_Format3
        '
        Me.optOutput_Image_Format3.AutoSize = True
        Me.optOutput_Image_Format3.Location = New System.Drawing.Point(205, 18)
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
        Me.optOutput_Image_Format2.Location = New System.Drawing.Point(145, 18)
        Me.optOutput_Image_Format2.Name = "optOutput_Image_Format2"
        Me.optOutput_Image_Format2.Size = New System.Drawing.Size(36, 16)
        Me.optOutput_Image_Format2.TabIndex = 0
        Me.optOutput_Image_Format2.TabStop = True
        Me.optOutput_Image_Format2.Text = "gif"
        Me.optOutput_Image_Format2.UseVisualStyleBackColor = True
        '
        'optOutput_Image_Format1
        '
        Me.optOutput_Image_Format1.AutoSize = True
        Me.optOutput_Image_Format1.Location = New System.Drawing.Point(87, 18)
        Me.optOutput_Image_Format1.Name = "optOutput_Image_Format1"
        Me.optOutput_Image_Format1.Size = New System.Drawing.Size(38, 16)
        Me.optOutput_Image_Format1.TabIndex = 0
        Me.optOutput_Image_Format1.TabStop = True
        Me.optOutput_Image_Format1.Text = "jpg"
        Me.optOutput_Image_Format1.UseVisualStyleBackColor = True
        '
        'optOutput_Image_Format0
        '
        Me.optOutput_Image_Format0.AutoSize = True
        Me.optOutput_Image_Format0.Location = New System.Drawing.Point(21, 18)
        Me.optOutput_Image_Format0.Name = "optOutput_Image_Format0"
        Me.optOutput_Image_Format0.Size = New System.Drawing.Size(44, 16)
        Me.optOutput_Image_Format0.TabIndex = 0
        Me.optOutput_Image_Format0.TabStop = True
        Me.optOutput_Image_Format0.Text = "bmp"
        Me.optOutput_Image_Format0.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(160, 94)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(149, 19)
        Me.Label17.TabIndex = 6
        Me.Label17.Text = "出力PDFのバージョン："
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(160, 68)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(149, 19)
        Me.Label11.TabIndex = 6
        Me.Label11.Text = "jpg/pdf画像の品質："
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkMsgbox_Show_Flg
        '
        Me.chkMsgbox_Show_Flg.AutoSize = True
        Me.chkMsgbox_Show_Flg.Location = New System.Drawing.Point(193, 254)
        Me.chkMsgbox_Show_Flg.Name = "chkMsgbox_Show_Flg"
        Me.chkMsgbox_Show_Flg.Size = New System.Drawing.Size(190, 16)
        Me.chkMsgbox_Show_Flg.TabIndex = 2
        Me.chkMsgbox_Show_Flg.Text = "開始＆終了の、通知／確認をする"
        Me.chkMsgbox_Show_Flg.UseVisualStyleBackColor = True
        '
        'chkShitaziToka
        '
        Me.chkShitaziToka.AutoSize = True
        Me.chkShitaziToka.Location = New System.Drawing.Point(193, 119)
        Me.chkShitaziToka.Name = "chkShitaziToka"
        Me.chkShitaziToka.Size = New System.Drawing.Size(181, 16)
        Me.chkShitaziToka.TabIndex = 2
        Me.chkShitaziToka.Text = "背景は、透過させる。（PNGのみ）"
        Me.ToolTip1.SetToolTip(Me.chkShitaziToka, "出力画像の背景を、透過させます。")
        Me.chkShitaziToka.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage4.Controls.Add(Me.grpTitle_Draw_Flg)
        Me.TabPage4.Controls.Add(Me.chkOutput_Image_90Rotate_Flg)
        Me.TabPage4.Controls.Add(Me.chkTitle_Draw_Flg)
        Me.TabPage4.Controls.Add(Me.GroupBox7)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(390, 286)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "出力設定３"
        '
        'grpTitle_Draw_Flg
        '
        Me.grpTitle_Draw_Flg.Controls.Add(Me.optTitle_Draw_Page0)
        Me.grpTitle_Draw_Flg.Controls.Add(Me.optTitle_Draw_Page1)
        Me.grpTitle_Draw_Flg.Controls.Add(Me.optTitle_Draw_Page2)
        Me.grpTitle_Draw_Flg.Controls.Add(Me.Label25)
        Me.grpTitle_Draw_Flg.Controls.Add(Me.btnTitle_Draw_Color)
        Me.grpTitle_Draw_Flg.Controls.Add(Me.Label23)
        Me.grpTitle_Draw_Flg.Controls.Add(Me.Label24)
        Me.grpTitle_Draw_Flg.Controls.Add(Me.btnTitle_Draw_Font)
        Me.grpTitle_Draw_Flg.Controls.Add(Me.txtTitle_Draw_Text)
        Me.grpTitle_Draw_Flg.Location = New System.Drawing.Point(6, 161)
        Me.grpTitle_Draw_Flg.Name = "grpTitle_Draw_Flg"
        Me.grpTitle_Draw_Flg.Size = New System.Drawing.Size(368, 74)
        Me.grpTitle_Draw_Flg.TabIndex = 7
        Me.grpTitle_Draw_Flg.TabStop = False
        Me.grpTitle_Draw_Flg.Tag = ""
        Me.grpTitle_Draw_Flg.Text = "タイトル設定"
        '
        'optTitle_Draw_Page0
        '
        Me.optTitle_Draw_Page0.AutoSize = True
        Me.optTitle_Draw_Page0.Location = New System.Drawing.Point(29, 52)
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
        Me.optTitle_Draw_Page1.Location = New System.Drawing.Point(140, 52)
        Me.optTitle_Draw_Page1.Name = "optTitle_Draw_Page1"
        Me.optTitle_Draw_Page1.Size = New System.Drawing.Size(98, 16)
        Me.optTitle_Draw_Page1.TabIndex = 41
        Me.optTitle_Draw_Page1.TabStop = True
        Me.optTitle_Draw_Page1.Text = "ページ番号のみ"
        Me.ToolTip1.SetToolTip(Me.optTitle_Draw_Page1, "タイトルの文字列だけでなく" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "半角数字でページ番号を記入します。")
        Me.optTitle_Draw_Page1.UseVisualStyleBackColor = True
        '
        'optTitle_Draw_Page2
        '
        Me.optTitle_Draw_Page2.AutoSize = True
        Me.optTitle_Draw_Page2.Location = New System.Drawing.Point(250, 52)
        Me.optTitle_Draw_Page2.Name = "optTitle_Draw_Page2"
        Me.optTitle_Draw_Page2.Size = New System.Drawing.Size(110, 16)
        Me.optTitle_Draw_Page2.TabIndex = 40
        Me.optTitle_Draw_Page2.TabStop = True
        Me.optTitle_Draw_Page2.Text = "全ページ数も併記"
        Me.ToolTip1.SetToolTip(Me.optTitle_Draw_Page2, "タイトルの文字列だけでなく" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "半角数字でページ番号と、全ページ数を" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "x/nという書式で記入します。")
        Me.optTitle_Draw_Page2.UseVisualStyleBackColor = True
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(5, 23)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(70, 19)
        Me.Label25.TabIndex = 39
        Me.Label25.Text = "タイトル"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Label25, "画像の一覧の上部に記入するタイトルの文字列を、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "255文字以内で指定してください。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "尚、文字数が多い場合。文字が大きすぎる場合は" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "一覧画像から文字がはみ出します。")
        '
        'btnTitle_Draw_Color
        '
        Me.btnTitle_Draw_Color.BackColor = System.Drawing.Color.Red
        Me.btnTitle_Draw_Color.Location = New System.Drawing.Point(324, 29)
        Me.btnTitle_Draw_Color.Name = "btnTitle_Draw_Color"
        Me.btnTitle_Draw_Color.Size = New System.Drawing.Size(36, 16)
        Me.btnTitle_Draw_Color.TabIndex = 38
        Me.ToolTip1.SetToolTip(Me.btnTitle_Draw_Color, "タイトルとして" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "一覧画像の上部に付記する文字列の" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "色を指定します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.btnTitle_Draw_Color.UseVisualStyleBackColor = False
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(322, 14)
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
        Me.Label24.Location = New System.Drawing.Point(280, 14)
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
        Me.btnTitle_Draw_Font.Location = New System.Drawing.Point(280, 30)
        Me.btnTitle_Draw_Font.Name = "btnTitle_Draw_Font"
        Me.btnTitle_Draw_Font.Size = New System.Drawing.Size(38, 16)
        Me.btnTitle_Draw_Font.TabIndex = 35
        Me.btnTitle_Draw_Font.Text = "..."
        Me.ToolTip1.SetToolTip(Me.btnTitle_Draw_Font, "タイトルとして" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "一覧画像の上部に付記する文字列の" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "フォントを指定します。")
        Me.btnTitle_Draw_Font.UseVisualStyleBackColor = True
        '
        'txtTitle_Draw_Text
        '
        Me.txtTitle_Draw_Text.Location = New System.Drawing.Point(81, 23)
        Me.txtTitle_Draw_Text.Name = "txtTitle_Draw_Text"
        Me.txtTitle_Draw_Text.Size = New System.Drawing.Size(192, 19)
        Me.txtTitle_Draw_Text.TabIndex = 34
        Me.ToolTip1.SetToolTip(Me.txtTitle_Draw_Text, "画像の一覧の上部に記入するタイトルの文字列を、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "255文字以内で指定してください。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "尚、文字数が多い場合。文字が大きすぎる場合は" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "一覧画像から文字がはみ出します。")
        '
        'chkOutput_Image_90Rotate_Flg
        '
        Me.chkOutput_Image_90Rotate_Flg.AutoSize = True
        Me.chkOutput_Image_90Rotate_Flg.Location = New System.Drawing.Point(14, 251)
        Me.chkOutput_Image_90Rotate_Flg.Name = "chkOutput_Image_90Rotate_Flg"
        Me.chkOutput_Image_90Rotate_Flg.Size = New System.Drawing.Size(216, 16)
        Me.chkOutput_Image_90Rotate_Flg.TabIndex = 6
        Me.chkOutput_Image_90Rotate_Flg.Text = "まとめた画像を、270度回転して出力する"
        Me.chkOutput_Image_90Rotate_Flg.UseVisualStyleBackColor = True
        '
        'chkTitle_Draw_Flg
        '
        Me.chkTitle_Draw_Flg.AutoSize = True
        Me.chkTitle_Draw_Flg.Location = New System.Drawing.Point(14, 139)
        Me.chkTitle_Draw_Flg.Name = "chkTitle_Draw_Flg"
        Me.chkTitle_Draw_Flg.Size = New System.Drawing.Size(153, 16)
        Me.chkTitle_Draw_Flg.TabIndex = 6
        Me.chkTitle_Draw_Flg.Text = "画像一覧にタイトルをつける"
        Me.ToolTip1.SetToolTip(Me.chkTitle_Draw_Flg, "一覧画像の上部にタイトルの文字列を割り込ませます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "タイトルの文字列が割り込むので、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "一枚の画像一覧に入るサムネイル数は、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "その分減少するので注意してください。")
        Me.chkTitle_Draw_Flg.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.optstr_Inner_Position1)
        Me.GroupBox7.Controls.Add(Me.optstr_Inner_Position0)
        Me.GroupBox7.Controls.Add(Me.optstr_Inner_Position8)
        Me.GroupBox7.Controls.Add(Me.optstr_Inner_Position7)
        Me.GroupBox7.Controls.Add(Me.optstr_Inner_Position6)
        Me.GroupBox7.Controls.Add(Me.optstr_Inner_Position5)
        Me.GroupBox7.Controls.Add(Me.optstr_Inner_Position4)
        Me.GroupBox7.Controls.Add(Me.optstr_Inner_Position3)
        Me.GroupBox7.Controls.Add(Me.optstr_Inner_Position2)
        Me.GroupBox7.Location = New System.Drawing.Point(122, 20)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(252, 100)
        Me.GroupBox7.TabIndex = 4
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "文字情報・サムネ内部での文字位置"
        '
        'optstr_Inner_Position1
        '
        Me.optstr_Inner_Position1.AutoSize = True
        Me.optstr_Inner_Position1.Location = New System.Drawing.Point(30, 70)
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
        Me.optstr_Inner_Position0.Location = New System.Drawing.Point(30, 20)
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
        Me.optstr_Inner_Position8.Location = New System.Drawing.Point(100, 45)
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
        Me.optstr_Inner_Position7.Location = New System.Drawing.Point(100, 70)
        Me.optstr_Inner_Position7.Name = "optstr_Inner_Position7"
        Me.optstr_Inner_Position7.Size = New System.Drawing.Size(47, 16)
        Me.optstr_Inner_Position7.TabIndex = 0
        Me.optstr_Inner_Position7.TabStop = True
        Me.optstr_Inner_Position7.Text = "下中"
        Me.optstr_Inner_Position7.UseVisualStyleBackColor = True
        '
        'optstr_Inner_Position6
        '
        Me.optstr_Inner_Position6.AutoSize = True
        Me.optstr_Inner_Position6.Location = New System.Drawing.Point(170, 45)
        Me.optstr_Inner_Position6.Name = "optstr_Inner_Position6"
        Me.optstr_Inner_Position6.Size = New System.Drawing.Size(47, 16)
        Me.optstr_Inner_Position6.TabIndex = 0
        Me.optstr_Inner_Position6.TabStop = True
        Me.optstr_Inner_Position6.Text = "右中"
        Me.optstr_Inner_Position6.UseVisualStyleBackColor = True
        '
        'optstr_Inner_Position5
        '
        Me.optstr_Inner_Position5.AutoSize = True
        Me.optstr_Inner_Position5.Location = New System.Drawing.Point(30, 45)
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
        Me.optstr_Inner_Position4.Location = New System.Drawing.Point(100, 20)
        Me.optstr_Inner_Position4.Name = "optstr_Inner_Position4"
        Me.optstr_Inner_Position4.Size = New System.Drawing.Size(47, 16)
        Me.optstr_Inner_Position4.TabIndex = 0
        Me.optstr_Inner_Position4.TabStop = True
        Me.optstr_Inner_Position4.Text = "上中"
        Me.optstr_Inner_Position4.UseVisualStyleBackColor = True
        '
        'optstr_Inner_Position3
        '
        Me.optstr_Inner_Position3.AutoSize = True
        Me.optstr_Inner_Position3.Location = New System.Drawing.Point(170, 70)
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
        Me.optstr_Inner_Position2.Location = New System.Drawing.Point(170, 20)
        Me.optstr_Inner_Position2.Name = "optstr_Inner_Position2"
        Me.optstr_Inner_Position2.Size = New System.Drawing.Size(47, 16)
        Me.optstr_Inner_Position2.TabIndex = 0
        Me.optstr_Inner_Position2.TabStop = True
        Me.optstr_Inner_Position2.Text = "右上"
        Me.optstr_Inner_Position2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.MistyRose
        Me.Button1.Location = New System.Drawing.Point(276, 375)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(144, 36)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "ファイルダイアログから選択"
        Me.ToolTip1.SetToolTip(Me.Button1, "リサイズする画像ファイルを複数、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "個別に指定してリサイズする際の選択ボタンです。")
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.Location = New System.Drawing.Point(20, 33)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(380, 12)
        Me.Label13.TabIndex = 4
        Me.Label13.Text = "※一覧にしたい画像ファイル・フォルダを、この画面にＤ＆Ｄしても、処理できます。"
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.Linen
        Me.Button4.Location = New System.Drawing.Point(126, 375)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(144, 36)
        Me.Button4.TabIndex = 3
        Me.Button4.Text = "フォルダから一覧の作成"
        Me.ToolTip1.SetToolTip(Me.Button4, "リサイズする画像ファイルをが入っているフォルダを指定して、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "フォルダの画像を一括してリサイズする際の選択ボタンです。")
        Me.Button4.UseVisualStyleBackColor = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ファイルToolStripMenuItem, Me.基本設定ToolStripMenuItem, Me.ヘルプToolStripMenuItem, Me.付属機能ToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(432, 31)
        Me.MenuStrip1.TabIndex = 5
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ファイルToolStripMenuItem
        '
        Me.ファイルToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ファイル選択ToolStripMenuItem, Me.フォルダ内の画像を選択ToolStripMenuItem, Me.詳細リストから作成ToolStripMenuItem, Me.ToolStripMenuItem1, Me.現在の設定を保存するToolStripMenuItem, Me.保存した設定を読み込むToolStripMenuItem, Me.ToolStripMenuItem2, Me.終了ToolStripMenuItem})
        Me.ファイルToolStripMenuItem.Name = "ファイルToolStripMenuItem"
        Me.ファイルToolStripMenuItem.Size = New System.Drawing.Size(82, 27)
        Me.ファイルToolStripMenuItem.Text = "ファイル"
        '
        'ファイル選択ToolStripMenuItem
        '
        Me.ファイル選択ToolStripMenuItem.Name = "ファイル選択ToolStripMenuItem"
        Me.ファイル選択ToolStripMenuItem.Size = New System.Drawing.Size(260, 28)
        Me.ファイル選択ToolStripMenuItem.Text = "ファイル選択"
        '
        'フォルダ内の画像を選択ToolStripMenuItem
        '
        Me.フォルダ内の画像を選択ToolStripMenuItem.Name = "フォルダ内の画像を選択ToolStripMenuItem"
        Me.フォルダ内の画像を選択ToolStripMenuItem.Size = New System.Drawing.Size(260, 28)
        Me.フォルダ内の画像を選択ToolStripMenuItem.Text = "フォルダ内の画像を選択"
        '
        '詳細リストから作成ToolStripMenuItem
        '
        Me.詳細リストから作成ToolStripMenuItem.Name = "詳細リストから作成ToolStripMenuItem"
        Me.詳細リストから作成ToolStripMenuItem.Size = New System.Drawing.Size(260, 28)
        Me.詳細リストから作成ToolStripMenuItem.Text = "リストアップしてから作成"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(257, 6)
        '
        '現在の設定を保存するToolStripMenuItem
        '
        Me.現在の設定を保存するToolStripMenuItem.Name = "現在の設定を保存するToolStripMenuItem"
        Me.現在の設定を保存するToolStripMenuItem.Size = New System.Drawing.Size(260, 28)
        Me.現在の設定を保存するToolStripMenuItem.Text = "現在の設定を、保存する"
        '
        '保存した設定を読み込むToolStripMenuItem
        '
        Me.保存した設定を読み込むToolStripMenuItem.Name = "保存した設定を読み込むToolStripMenuItem"
        Me.保存した設定を読み込むToolStripMenuItem.Size = New System.Drawing.Size(260, 28)
        Me.保存した設定を読み込むToolStripMenuItem.Text = "保存した設定を、読み込む"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(257, 6)
        '
        '終了ToolStripMenuItem
        '
        Me.終了ToolStripMenuItem.Name = "終了ToolStripMenuItem"
        Me.終了ToolStripMenuItem.Size = New System.Drawing.Size(260, 28)
        Me.終了ToolStripMenuItem.Text = "終了"
        '
        '基本設定ToolStripMenuItem
        '
        Me.基本設定ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.サイズToolStripMenuItem})
        Me.基本設定ToolStripMenuItem.Name = "基本設定ToolStripMenuItem"
        Me.基本設定ToolStripMenuItem.Size = New System.Drawing.Size(82, 27)
        Me.基本設定ToolStripMenuItem.Text = "基本設定"
        '
        'サイズToolStripMenuItem
        '
        Me.サイズToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.A4サイズToolStripMenuItem, Me.B5サイズToolStripMenuItem, Me.初期設定サイズToolStripMenuItem})
        Me.サイズToolStripMenuItem.Name = "サイズToolStripMenuItem"
        Me.サイズToolStripMenuItem.Size = New System.Drawing.Size(185, 28)
        Me.サイズToolStripMenuItem.Text = "簡易サイズ設定"
        '
        'A4サイズToolStripMenuItem
        '
        Me.A4サイズToolStripMenuItem.Name = "A4サイズToolStripMenuItem"
        Me.A4サイズToolStripMenuItem.Size = New System.Drawing.Size(200, 28)
        Me.A4サイズToolStripMenuItem.Text = "A4サイズ比"
        '
        'B5サイズToolStripMenuItem
        '
        Me.B5サイズToolStripMenuItem.Name = "B5サイズToolStripMenuItem"
        Me.B5サイズToolStripMenuItem.Size = New System.Drawing.Size(200, 28)
        Me.B5サイズToolStripMenuItem.Text = "B5サイズ比"
        '
        '初期設定サイズToolStripMenuItem
        '
        Me.初期設定サイズToolStripMenuItem.Name = "初期設定サイズToolStripMenuItem"
        Me.初期設定サイズToolStripMenuItem.Size = New System.Drawing.Size(200, 28)
        Me.初期設定サイズToolStripMenuItem.Text = "初期設定のサイズ"
        '
        'ヘルプToolStripMenuItem
        '
        Me.ヘルプToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReadmeToolStripMenuItem, Me.ご利用者様向けの説明書ToolStripMenuItem})
        Me.ヘルプToolStripMenuItem.Name = "ヘルプToolStripMenuItem"
        Me.ヘルプToolStripMenuItem.Size = New System.Drawing.Size(67, 27)
        Me.ヘルプToolStripMenuItem.Text = "ヘルプ"
        '
        'ReadmeToolStripMenuItem
        '
        Me.ReadmeToolStripMenuItem.Name = "ReadmeToolStripMenuItem"
        Me.ReadmeToolStripMenuItem.Size = New System.Drawing.Size(245, 28)
        Me.ReadmeToolStripMenuItem.Text = "readme"
        '
        'ご利用者様向けの説明書ToolStripMenuItem
        '
        Me.ご利用者様向けの説明書ToolStripMenuItem.Name = "ご利用者様向けの説明書ToolStripMenuItem"
        Me.ご利用者様向けの説明書ToolStripMenuItem.Size = New System.Drawing.Size(245, 28)
        Me.ご利用者様向けの説明書ToolStripMenuItem.Text = "ご利用者様向けの説明書"
        '
        '付属機能ToolStripMenuItem
        '
        Me.付属機能ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.画像を指定してPDFに変換するToolStripMenuItem, Me.フォルダにある画像をそのままPDFに変換するToolStripMenuItem, Me.ToolStripMenuItem3, Me.コラージュ画像作成機能ToolStripMenuItem})
        Me.付属機能ToolStripMenuItem.Name = "付属機能ToolStripMenuItem"
        Me.付属機能ToolStripMenuItem.Size = New System.Drawing.Size(82, 27)
        Me.付属機能ToolStripMenuItem.Text = "付属機能"
        '
        '画像を指定してPDFに変換するToolStripMenuItem
        '
        Me.画像を指定してPDFに変換するToolStripMenuItem.Name = "画像を指定してPDFに変換するToolStripMenuItem"
        Me.画像を指定してPDFに変換するToolStripMenuItem.Size = New System.Drawing.Size(483, 28)
        Me.画像を指定してPDFに変換するToolStripMenuItem.Text = "複数の画像を、そのままPDFに変換する(試作段階)"
        '
        'フォルダにある画像をそのままPDFに変換するToolStripMenuItem
        '
        Me.フォルダにある画像をそのままPDFに変換するToolStripMenuItem.Name = "フォルダにある画像をそのままPDFに変換するToolStripMenuItem"
        Me.フォルダにある画像をそのままPDFに変換するToolStripMenuItem.Size = New System.Drawing.Size(483, 28)
        Me.フォルダにある画像をそのままPDFに変換するToolStripMenuItem.Text = "フォルダにある画像を、そのままPDFに変換する(試作段階)"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(480, 6)
        '
        'コラージュ画像作成機能ToolStripMenuItem
        '
        Me.コラージュ画像作成機能ToolStripMenuItem.Name = "コラージュ画像作成機能ToolStripMenuItem"
        Me.コラージュ画像作成機能ToolStripMenuItem.Size = New System.Drawing.Size(483, 28)
        Me.コラージュ画像作成機能ToolStripMenuItem.Text = "簡易コラージュ画像作成機能"
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.Color.Cornsilk
        Me.Button8.Location = New System.Drawing.Point(22, 375)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(98, 36)
        Me.Button8.TabIndex = 3
        Me.Button8.Text = "リストアップ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "してから作成"
        Me.ToolTip1.SetToolTip(Me.Button8, "リサイズする画像ファイルを複数、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "予め指定してリストアップしてから" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "リサイズする際の選択ボタンです。")
        Me.Button8.UseVisualStyleBackColor = False
        '
        'btnFolder_search_Stop_Flg
        '
        Me.btnFolder_search_Stop_Flg.BackColor = System.Drawing.Color.LightGreen
        Me.btnFolder_search_Stop_Flg.Location = New System.Drawing.Point(341, 49)
        Me.btnFolder_search_Stop_Flg.Name = "btnFolder_search_Stop_Flg"
        Me.btnFolder_search_Stop_Flg.Size = New System.Drawing.Size(79, 25)
        Me.btnFolder_search_Stop_Flg.TabIndex = 13
        Me.btnFolder_search_Stop_Flg.Text = "検索中止"
        Me.btnFolder_search_Stop_Flg.UseVisualStyleBackColor = False
        Me.btnFolder_search_Stop_Flg.Visible = False
        '
        'Form1
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(432, 423)
        Me.Controls.Add(Me.btnFolder_search_Stop_Flg)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form1"
        CType(Me.numWidth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.numBorder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numHeight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.numFont_Height_Max_Rate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.numOutput_width, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numOutput_height, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.NumPDF_Output_Version_Flg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trkJpg_Quality_Flg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.grpTitle_Draw_Flg.ResumeLayout(False)
        Me.grpTitle_Draw_Flg.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
