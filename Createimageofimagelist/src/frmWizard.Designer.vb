Partial Class frmWizard
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWizard))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tabNo1 = New System.Windows.Forms.TabPage()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btnFolder_search_Stop_Flg = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.tabNo2 = New System.Windows.Forms.TabPage()
        Me.btnPreview3 = New System.Windows.Forms.Button()
        Me.RadioButton7 = New System.Windows.Forms.RadioButton()
        Me.RadioButton6 = New System.Windows.Forms.RadioButton()
        Me.RadioButton5 = New System.Windows.Forms.RadioButton()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.RadioButton8 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tabNo3 = New System.Windows.Forms.TabPage()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.numBlank_SpaceR = New System.Windows.Forms.NumericUpDown()
        Me.numBlank_SpaceL = New System.Windows.Forms.NumericUpDown()
        Me.numBlank_SpaceB = New System.Windows.Forms.NumericUpDown()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.numBlank_SpaceT = New System.Windows.Forms.NumericUpDown()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.chkthumbnail_Grayscale = New System.Windows.Forms.CheckBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.numthumbnail_Blank_Space = New System.Windows.Forms.NumericUpDown()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.numWidth = New System.Windows.Forms.NumericUpDown()
        Me.numHeight = New System.Windows.Forms.NumericUpDown()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.numOutput_yoko = New System.Windows.Forms.NumericUpDown()
        Me.numOutput_tate = New System.Windows.Forms.NumericUpDown()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.numBorder = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.btnOutput_Background_Color = New System.Windows.Forms.Button()
        Me.chkShitaziToka = New System.Windows.Forms.CheckBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.numBikouRan_Bold = New System.Windows.Forms.NumericUpDown()
        Me.numBikouRan_width = New System.Windows.Forms.NumericUpDown()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.numBikouRan_Rows = New System.Windows.Forms.NumericUpDown()
        Me.chkBikouRan_Flg = New System.Windows.Forms.CheckBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.btnPreview2 = New System.Windows.Forms.Button()
        Me.tabNo4 = New System.Windows.Forms.TabPage()
        Me.TabControl3 = New System.Windows.Forms.TabControl()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.numthumbnail_Rinkaku_color_width = New System.Windows.Forms.NumericUpDown()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.optstr_Waku_Position1 = New System.Windows.Forms.RadioButton()
        Me.optstr_Waku_Position0 = New System.Windows.Forms.RadioButton()
        Me.optstr_Waku_Position2 = New System.Windows.Forms.RadioButton()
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.optthumbnail_Info_Flg3 = New System.Windows.Forms.RadioButton()
        Me.optthumbnail_Info_Flg1 = New System.Windows.Forms.RadioButton()
        Me.optthumbnail_Info_Flg0 = New System.Windows.Forms.RadioButton()
        Me.optthumbnail_Info_Flg2 = New System.Windows.Forms.RadioButton()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.rdowaku_info_str_Flg2 = New System.Windows.Forms.RadioButton()
        Me.rdowaku_info_str_Flg1 = New System.Windows.Forms.RadioButton()
        Me.rdowaku_info_str_Flg3 = New System.Windows.Forms.RadioButton()
        Me.rdowaku_info_str_Flg0 = New System.Windows.Forms.RadioButton()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.rdothumbnail_Zomm_Flg2 = New System.Windows.Forms.RadioButton()
        Me.rdothumbnail_Zomm_Flg1 = New System.Windows.Forms.RadioButton()
        Me.rdothumbnail_Zomm_Flg0 = New System.Windows.Forms.RadioButton()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.optOutput_Sort_Flg6 = New System.Windows.Forms.RadioButton()
        Me.optOutput_Sort_Flg5 = New System.Windows.Forms.RadioButton()
        Me.optOutput_Sort_Flg4 = New System.Windows.Forms.RadioButton()
        Me.optOutput_Sort_Flg3 = New System.Windows.Forms.RadioButton()
        Me.optOutput_Sort_Flg2 = New System.Windows.Forms.RadioButton()
        Me.optOutput_Sort_Flg1 = New System.Windows.Forms.RadioButton()
        Me.optOutput_Sort_Flg0 = New System.Windows.Forms.RadioButton()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.optTategaki_Rotate_Flg0 = New System.Windows.Forms.RadioButton()
        Me.optTategaki_Rotate_Flg1 = New System.Windows.Forms.RadioButton()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.grpTitle_Draw_Flg = New System.Windows.Forms.GroupBox()
        Me.panelTitle_Draw_Flg = New System.Windows.Forms.Panel()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.optTitle_Draw_Page0 = New System.Windows.Forms.RadioButton()
        Me.optTitle_Draw_Page1 = New System.Windows.Forms.RadioButton()
        Me.optTitle_Draw_Page2 = New System.Windows.Forms.RadioButton()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.txtTitle_Draw_Text = New System.Windows.Forms.TextBox()
        Me.btnTitle_Draw_Font = New System.Windows.Forms.Button()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.btnTitle_Draw_Color = New System.Windows.Forms.Button()
        Me.chkTitle_Draw_Flg = New System.Windows.Forms.CheckBox()
        Me.tabNo5 = New System.Windows.Forms.TabPage()
        Me.TabControl4 = New System.Windows.Forms.TabControl()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.chkCreate_subdir_and_save_flg = New System.Windows.Forms.CheckBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtSaveFileCName = New System.Windows.Forms.TextBox()
        Me.txtOutput_Path = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.optOutput_Overwrite_Save_Flg2 = New System.Windows.Forms.RadioButton()
        Me.optOutput_Overwrite_Save_Flg1 = New System.Windows.Forms.RadioButton()
        Me.optOutput_Overwrite_Save_Flg0 = New System.Windows.Forms.RadioButton()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.optOutput_Image_Format4 = New System.Windows.Forms.RadioButton()
        Me.optOutput_Image_Format3 = New System.Windows.Forms.RadioButton()
        Me.optOutput_Image_Format2 = New System.Windows.Forms.RadioButton()
        Me.optOutput_Image_Format1 = New System.Windows.Forms.RadioButton()
        Me.optOutput_Image_Format6 = New System.Windows.Forms.RadioButton()
        Me.optOutput_Image_Format5 = New System.Windows.Forms.RadioButton()
        Me.optOutput_Image_Format0 = New System.Windows.Forms.RadioButton()
        Me.NumPDF_Output_Version_Flg = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.optExcel_Shape_Waku_Flg1 = New System.Windows.Forms.RadioButton()
        Me.optExcel_Shape_Waku_Flg0 = New System.Windows.Forms.RadioButton()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.trkJpg_Quality_Flg = New System.Windows.Forms.NumericUpDown()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.chkOutput_Image_90Rotate_Flg = New System.Windows.Forms.CheckBox()
        Me.chkExifOrientation_Flg = New System.Windows.Forms.CheckBox()
        Me.chkOutput_Tatenaga_Rotate_Flg = New System.Windows.Forms.CheckBox()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TabControl1.SuspendLayout()
        Me.tabNo1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.tabNo2.SuspendLayout()
        Me.tabNo3.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.numBlank_SpaceR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numBlank_SpaceL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numBlank_SpaceB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numBlank_SpaceT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numthumbnail_Blank_Space, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numOutput_yoko, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numOutput_tate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.numBorder, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        CType(Me.numBikouRan_Bold, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numBikouRan_width, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numBikouRan_Rows, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabNo4.SuspendLayout()
        Me.TabControl3.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        CType(Me.numthumbnail_Rinkaku_color_width, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.grpTitle_Draw_Flg.SuspendLayout()
        Me.panelTitle_Draw_Flg.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.tabNo5.SuspendLayout()
        Me.TabControl4.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.NumPDF_Output_Version_Flg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox10.SuspendLayout()
        CType(Me.trkJpg_Quality_Flg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage9.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tabNo1)
        Me.TabControl1.Controls.Add(Me.tabNo2)
        Me.TabControl1.Controls.Add(Me.tabNo3)
        Me.TabControl1.Controls.Add(Me.tabNo4)
        Me.TabControl1.Controls.Add(Me.tabNo5)
        Me.TabControl1.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(26, 31)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(4)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(855, 539)
        Me.TabControl1.TabIndex = 0
        '
        'tabNo1
        '
        Me.tabNo1.AllowDrop = True
        Me.tabNo1.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.tabNo1.Controls.Add(Me.Label7)
        Me.tabNo1.Controls.Add(Me.btnFolder_search_Stop_Flg)
        Me.tabNo1.Controls.Add(Me.Panel1)
        Me.tabNo1.Controls.Add(Me.Label6)
        Me.tabNo1.Controls.Add(Me.Label5)
        Me.tabNo1.Controls.Add(Me.Label3)
        Me.tabNo1.Controls.Add(Me.Label2)
        Me.tabNo1.Controls.Add(Me.ListBox1)
        Me.tabNo1.Location = New System.Drawing.Point(4, 29)
        Me.tabNo1.Margin = New System.Windows.Forms.Padding(4)
        Me.tabNo1.Name = "tabNo1"
        Me.tabNo1.Size = New System.Drawing.Size(847, 506)
        Me.tabNo1.TabIndex = 2
        Me.tabNo1.Text = "ファイル指定"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(4, 9)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(437, 21)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "◆一覧にまとめる画像ファイルを指定してください。"
        '
        'btnFolder_search_Stop_Flg
        '
        Me.btnFolder_search_Stop_Flg.BackColor = System.Drawing.Color.LightGreen
        Me.btnFolder_search_Stop_Flg.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnFolder_search_Stop_Flg.Location = New System.Drawing.Point(497, 459)
        Me.btnFolder_search_Stop_Flg.Margin = New System.Windows.Forms.Padding(4)
        Me.btnFolder_search_Stop_Flg.Name = "btnFolder_search_Stop_Flg"
        Me.btnFolder_search_Stop_Flg.Size = New System.Drawing.Size(92, 31)
        Me.btnFolder_search_Stop_Flg.TabIndex = 17
        Me.btnFolder_search_Stop_Flg.Text = "検索中止"
        Me.btnFolder_search_Stop_Flg.UseVisualStyleBackColor = False
        Me.btnFolder_search_Stop_Flg.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.Button4)
        Me.Panel1.Controls.Add(Me.Button8)
        Me.Panel1.Controls.Add(Me.Button6)
        Me.Panel1.Controls.Add(Me.Button7)
        Me.Panel1.Location = New System.Drawing.Point(602, 52)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(215, 385)
        Me.Panel1.TabIndex = 16
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.MistyRose
        Me.Button1.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button1.Location = New System.Drawing.Point(16, 8)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(184, 49)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "ファイルから選択"
        Me.ToolTip1.SetToolTip(Me.Button1, "一覧画像にまとめたい画像ファイルを" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "このボタンで個別に選択することができます。")
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Gainsboro
        Me.Button2.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button2.Location = New System.Drawing.Point(16, 64)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(184, 44)
        Me.Button2.TabIndex = 4
        Me.Button2.Text = "フォルダ指定"
        Me.ToolTip1.SetToolTip(Me.Button2, "一覧画像にまとめたい画像ファイルが入ったフォルダを" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "このボタンで選択すること" &
        "でフォルダ内の画像を" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "一括してリストに追加できます。")
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button4.Location = New System.Drawing.Point(16, 329)
        Me.Button4.Margin = New System.Windows.Forms.Padding(4)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(184, 35)
        Me.Button4.TabIndex = 4
        Me.Button4.Text = "リストのクリア"
        Me.ToolTip1.SetToolTip(Me.Button4, "現在のリストの内容をすべて破棄します。")
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(16, 169)
        Me.Button8.Margin = New System.Windows.Forms.Padding(4)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(184, 35)
        Me.Button8.TabIndex = 4
        Me.Button8.Text = "↑"
        Me.ToolTip1.SetToolTip(Me.Button8, "選択している項目を一つ上に移動できます。")
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button6.Location = New System.Drawing.Point(16, 286)
        Me.Button6.Margin = New System.Windows.Forms.Padding(4)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(184, 35)
        Me.Button6.TabIndex = 4
        Me.Button6.Text = "選択項目の削除"
        Me.ToolTip1.SetToolTip(Me.Button6, "現在選択している項目を削除します。")
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(16, 211)
        Me.Button7.Margin = New System.Windows.Forms.Padding(4)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(184, 35)
        Me.Button7.TabIndex = 4
        Me.Button7.Text = "↓"
        Me.ToolTip1.SetToolTip(Me.Button7, "選択している項目を一つ下に移動できます。")
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(17, 433)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(572, 20)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Label4"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(14, 464)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(337, 15)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "■この枠へ、ファイル・フォルダの、D＆D指定も可能です。"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(371, 30)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(148, 20)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "999"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(526, 30)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 20)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "/ 999"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ListBox1
        '
        Me.ListBox1.AllowDrop = True
        Me.ListBox1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(23, 52)
        Me.ListBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.ListBox1.Size = New System.Drawing.Size(571, 372)
        Me.ListBox1.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.ListBox1, "一覧画像にまとめたい画像ファイルを" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "このリストにＤ＆Ｄしてください。")
        '
        'tabNo2
        '
        Me.tabNo2.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.tabNo2.Controls.Add(Me.btnPreview3)
        Me.tabNo2.Controls.Add(Me.RadioButton7)
        Me.tabNo2.Controls.Add(Me.RadioButton6)
        Me.tabNo2.Controls.Add(Me.RadioButton5)
        Me.tabNo2.Controls.Add(Me.RadioButton4)
        Me.tabNo2.Controls.Add(Me.RadioButton8)
        Me.tabNo2.Controls.Add(Me.RadioButton3)
        Me.tabNo2.Controls.Add(Me.RadioButton2)
        Me.tabNo2.Controls.Add(Me.RadioButton1)
        Me.tabNo2.Controls.Add(Me.Label4)
        Me.tabNo2.Location = New System.Drawing.Point(4, 29)
        Me.tabNo2.Margin = New System.Windows.Forms.Padding(4)
        Me.tabNo2.Name = "tabNo2"
        Me.tabNo2.Padding = New System.Windows.Forms.Padding(4)
        Me.tabNo2.Size = New System.Drawing.Size(847, 506)
        Me.tabNo2.TabIndex = 0
        Me.tabNo2.Text = "基本設定"
        '
        'btnPreview3
        '
        Me.btnPreview3.BackColor = System.Drawing.Color.LemonChiffon
        Me.btnPreview3.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnPreview3.Location = New System.Drawing.Point(582, 389)
        Me.btnPreview3.Margin = New System.Windows.Forms.Padding(4)
        Me.btnPreview3.Name = "btnPreview3"
        Me.btnPreview3.Size = New System.Drawing.Size(232, 80)
        Me.btnPreview3.TabIndex = 16
        Me.btnPreview3.Text = "選択した設定の" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "配置のプレビュー"
        Me.ToolTip1.SetToolTip(Me.btnPreview3, "選択した基本設定の内容を" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "仮の画像ファイルを利用して、プレビューすることができます。" &
        Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "※このプレビューの表示までには時間が掛かります。")
        Me.btnPreview3.UseVisualStyleBackColor = False
        '
        'RadioButton7
        '
        Me.RadioButton7.AutoSize = True
        Me.RadioButton7.Checked = True
        Me.RadioButton7.Font = New System.Drawing.Font("MS UI Gothic", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RadioButton7.Location = New System.Drawing.Point(398, 340)
        Me.RadioButton7.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Size = New System.Drawing.Size(159, 28)
        Me.RadioButton7.TabIndex = 14
        Me.RadioButton7.TabStop = True
        Me.RadioButton7.Text = "4コマ漫画2列"
        Me.ToolTip1.SetToolTip(Me.RadioButton7, "縦2列の4コマ漫画で見られるような書式に設定します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "枠の太さを2。枠の色を黒色" &
        "。背景を白色。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "並びを縦書き。空白を15付けます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.RadioButton7.UseVisualStyleBackColor = True
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Font = New System.Drawing.Font("MS UI Gothic", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RadioButton6.Location = New System.Drawing.Point(398, 265)
        Me.RadioButton6.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(159, 28)
        Me.RadioButton6.TabIndex = 14
        Me.RadioButton6.Text = "4コマ漫画1列"
        Me.ToolTip1.SetToolTip(Me.RadioButton6, "縦1列の4コマ漫画で見られるような書式に設定します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "枠の太さを2。枠の色を黒色" &
        "。背景を白色。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "並びを縦書き。空白を15付けます。")
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Font = New System.Drawing.Font("MS UI Gothic", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RadioButton5.Location = New System.Drawing.Point(398, 190)
        Me.RadioButton5.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(148, 28)
        Me.RadioButton5.TabIndex = 14
        Me.RadioButton5.Text = "写真報告書"
        Me.ToolTip1.SetToolTip(Me.RadioButton5, "工事の施工に関する写真報告書のような書式に設定します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "枠の太さを3。枠の色を黒色。" &
        "背景を白色。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "並びを縦書き。備考欄を右に付けます。")
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Font = New System.Drawing.Font("MS UI Gothic", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RadioButton4.Location = New System.Drawing.Point(398, 115)
        Me.RadioButton4.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(209, 28)
        Me.RadioButton4.TabIndex = 14
        Me.RadioButton4.Text = "コンタクトシート(35)"
        Me.ToolTip1.SetToolTip(Me.RadioButton4, "Windows付属の画像印刷における「コンタクトシート(35)」に似せた設定にします。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "" &
        "文字の大きさを24ポイント。文字の色を黒色。文字の位置を枠の下。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "枠の太さを18。枠の色を白色。背景を白色にします。")
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton8
        '
        Me.RadioButton8.AutoSize = True
        Me.RadioButton8.Font = New System.Drawing.Font("MS UI Gothic", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RadioButton8.Location = New System.Drawing.Point(68, 115)
        Me.RadioButton8.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton8.Name = "RadioButton8"
        Me.RadioButton8.Size = New System.Drawing.Size(144, 28)
        Me.RadioButton8.TabIndex = 14
        Me.RadioButton8.Text = "現在の設定"
        Me.ToolTip1.SetToolTip(Me.RadioButton8, "現在の本ソフトで設定している内容を" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "引き続き使用します。")
        Me.RadioButton8.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Font = New System.Drawing.Font("MS UI Gothic", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RadioButton3.Location = New System.Drawing.Point(68, 340)
        Me.RadioButton3.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(124, 28)
        Me.RadioButton3.TabIndex = 14
        Me.RadioButton3.Text = "初期設定"
        Me.ToolTip1.SetToolTip(Me.RadioButton3, "このソフトでの初期設定の画像サイズの設定にします。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "文字の大きさを12ポイント。文字の色を" &
        "橙色。枠の太さを3。枠の色を黒色。背景を白色にします。")
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Font = New System.Drawing.Font("MS UI Gothic", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RadioButton2.Location = New System.Drawing.Point(68, 265)
        Me.RadioButton2.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(136, 28)
        Me.RadioButton2.TabIndex = 14
        Me.RadioButton2.Text = "B5サイズ比"
        Me.ToolTip1.SetToolTip(Me.RadioButton2, "B5用紙サイズと同じ比率の、画像サイズの設定にします。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "その他、文字の大きさを23ポイントに" &
        "します。")
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Font = New System.Drawing.Font("MS UI Gothic", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RadioButton1.Location = New System.Drawing.Point(68, 190)
        Me.RadioButton1.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(136, 28)
        Me.RadioButton1.TabIndex = 14
        Me.RadioButton1.Text = "A4サイズ比"
        Me.ToolTip1.SetToolTip(Me.RadioButton1, "A4用紙サイズと同じ比率の、画像サイズの設定にします。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "その他、文字の大きさを25ポイン" &
        "トにします。")
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(4, 18)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(435, 21)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "◆大まかなサムネイルの基本設定を行ってください"
        '
        'tabNo3
        '
        Me.tabNo3.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.tabNo3.Controls.Add(Me.TabControl2)
        Me.tabNo3.Controls.Add(Me.btnPreview2)
        Me.tabNo3.Location = New System.Drawing.Point(4, 29)
        Me.tabNo3.Margin = New System.Windows.Forms.Padding(4)
        Me.tabNo3.Name = "tabNo3"
        Me.tabNo3.Padding = New System.Windows.Forms.Padding(4)
        Me.tabNo3.Size = New System.Drawing.Size(847, 506)
        Me.tabNo3.TabIndex = 1
        Me.tabNo3.Text = "サイズ設定"
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage1)
        Me.TabControl2.Controls.Add(Me.TabPage2)
        Me.TabControl2.Controls.Add(Me.TabPage4)
        Me.TabControl2.Location = New System.Drawing.Point(20, 8)
        Me.TabControl2.Margin = New System.Windows.Forms.Padding(4)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(789, 408)
        Me.TabControl2.TabIndex = 27
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.TabPage1.Controls.Add(Me.numBlank_SpaceR)
        Me.TabPage1.Controls.Add(Me.numBlank_SpaceL)
        Me.TabPage1.Controls.Add(Me.numBlank_SpaceB)
        Me.TabPage1.Controls.Add(Me.Label44)
        Me.TabPage1.Controls.Add(Me.numBlank_SpaceT)
        Me.TabPage1.Controls.Add(Me.Label45)
        Me.TabPage1.Controls.Add(Me.Label46)
        Me.TabPage1.Controls.Add(Me.Label47)
        Me.TabPage1.Controls.Add(Me.Label48)
        Me.TabPage1.Controls.Add(Me.chkthumbnail_Grayscale)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.Label52)
        Me.TabPage1.Controls.Add(Me.Label50)
        Me.TabPage1.Controls.Add(Me.Label32)
        Me.TabPage1.Controls.Add(Me.Label16)
        Me.TabPage1.Controls.Add(Me.numthumbnail_Blank_Space)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.Label35)
        Me.TabPage1.Controls.Add(Me.numWidth)
        Me.TabPage1.Controls.Add(Me.numHeight)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.Label20)
        Me.TabPage1.Controls.Add(Me.Label21)
        Me.TabPage1.Controls.Add(Me.Label18)
        Me.TabPage1.Controls.Add(Me.numOutput_yoko)
        Me.TabPage1.Controls.Add(Me.numOutput_tate)
        Me.TabPage1.Controls.Add(Me.Label27)
        Me.TabPage1.Controls.Add(Me.Label17)
        Me.TabPage1.Controls.Add(Me.Label51)
        Me.TabPage1.Controls.Add(Me.Label49)
        Me.TabPage1.Controls.Add(Me.Label26)
        Me.TabPage1.Controls.Add(Me.Label19)
        Me.TabPage1.Location = New System.Drawing.Point(4, 29)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage1.Size = New System.Drawing.Size(781, 375)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "サムネイル設定"
        '
        'numBlank_SpaceR
        '
        Me.numBlank_SpaceR.Location = New System.Drawing.Point(563, 181)
        Me.numBlank_SpaceR.Margin = New System.Windows.Forms.Padding(8, 10, 8, 10)
        Me.numBlank_SpaceR.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.numBlank_SpaceR.Name = "numBlank_SpaceR"
        Me.numBlank_SpaceR.Size = New System.Drawing.Size(98, 26)
        Me.numBlank_SpaceR.TabIndex = 25
        Me.numBlank_SpaceR.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numBlank_SpaceR.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'numBlank_SpaceL
        '
        Me.numBlank_SpaceL.Location = New System.Drawing.Point(356, 181)
        Me.numBlank_SpaceL.Margin = New System.Windows.Forms.Padding(8, 10, 8, 10)
        Me.numBlank_SpaceL.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.numBlank_SpaceL.Name = "numBlank_SpaceL"
        Me.numBlank_SpaceL.Size = New System.Drawing.Size(99, 26)
        Me.numBlank_SpaceL.TabIndex = 26
        Me.numBlank_SpaceL.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numBlank_SpaceL.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'numBlank_SpaceB
        '
        Me.numBlank_SpaceB.Location = New System.Drawing.Point(563, 135)
        Me.numBlank_SpaceB.Margin = New System.Windows.Forms.Padding(8, 10, 8, 10)
        Me.numBlank_SpaceB.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.numBlank_SpaceB.Name = "numBlank_SpaceB"
        Me.numBlank_SpaceB.Size = New System.Drawing.Size(99, 26)
        Me.numBlank_SpaceB.TabIndex = 27
        Me.numBlank_SpaceB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numBlank_SpaceB.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label44
        '
        Me.Label44.Location = New System.Drawing.Point(283, 182)
        Me.Label44.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(74, 31)
        Me.Label44.TabIndex = 29
        Me.Label44.Text = "左"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'numBlank_SpaceT
        '
        Me.numBlank_SpaceT.Location = New System.Drawing.Point(356, 135)
        Me.numBlank_SpaceT.Margin = New System.Windows.Forms.Padding(8, 10, 8, 10)
        Me.numBlank_SpaceT.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.numBlank_SpaceT.Name = "numBlank_SpaceT"
        Me.numBlank_SpaceT.Size = New System.Drawing.Size(99, 26)
        Me.numBlank_SpaceT.TabIndex = 28
        Me.numBlank_SpaceT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numBlank_SpaceT.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label45
        '
        Me.Label45.Location = New System.Drawing.Point(480, 182)
        Me.Label45.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(74, 31)
        Me.Label45.TabIndex = 30
        Me.Label45.Text = "右"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label46
        '
        Me.Label46.Location = New System.Drawing.Point(278, 135)
        Me.Label46.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(78, 31)
        Me.Label46.TabIndex = 31
        Me.Label46.Text = "上"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label47
        '
        Me.Label47.Location = New System.Drawing.Point(480, 136)
        Me.Label47.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(74, 31)
        Me.Label47.TabIndex = 32
        Me.Label47.Text = "下"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label48
        '
        Me.Label48.Location = New System.Drawing.Point(19, 136)
        Me.Label48.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(255, 31)
        Me.Label48.TabIndex = 33
        Me.Label48.Text = "◇枠外の空白"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkthumbnail_Grayscale
        '
        Me.chkthumbnail_Grayscale.AutoSize = True
        Me.chkthumbnail_Grayscale.Location = New System.Drawing.Point(322, 330)
        Me.chkthumbnail_Grayscale.Margin = New System.Windows.Forms.Padding(4)
        Me.chkthumbnail_Grayscale.Name = "chkthumbnail_Grayscale"
        Me.chkthumbnail_Grayscale.Size = New System.Drawing.Size(322, 23)
        Me.chkthumbnail_Grayscale.TabIndex = 24
        Me.chkthumbnail_Grayscale.Text = "サムネイル画像はグレースケールとする。"
        Me.chkthumbnail_Grayscale.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(478, 34)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(36, 24)
        Me.Label10.TabIndex = 11
        Me.Label10.Text = "ｘ"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label52
        '
        Me.Label52.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label52.Location = New System.Drawing.Point(457, 189)
        Me.Label52.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(36, 31)
        Me.Label52.TabIndex = 22
        Me.Label52.Text = "px"
        '
        'Label50
        '
        Me.Label50.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label50.Location = New System.Drawing.Point(457, 142)
        Me.Label50.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(36, 31)
        Me.Label50.TabIndex = 22
        Me.Label50.Text = "px"
        '
        'Label32
        '
        Me.Label32.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label32.Location = New System.Drawing.Point(455, 29)
        Me.Label32.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(36, 31)
        Me.Label32.TabIndex = 22
        Me.Label32.Text = "px"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(478, 86)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(36, 24)
        Me.Label16.TabIndex = 22
        Me.Label16.Text = "ｘ"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'numthumbnail_Blank_Space
        '
        Me.numthumbnail_Blank_Space.Location = New System.Drawing.Point(356, 284)
        Me.numthumbnail_Blank_Space.Margin = New System.Windows.Forms.Padding(8, 10, 8, 10)
        Me.numthumbnail_Blank_Space.Name = "numthumbnail_Blank_Space"
        Me.numthumbnail_Blank_Space.Size = New System.Drawing.Size(99, 26)
        Me.numthumbnail_Blank_Space.TabIndex = 5
        Me.numthumbnail_Blank_Space.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.numthumbnail_Blank_Space, "サムネイル画像の右と下の周りに設けられる空白の幅(ピクセル)を、指定します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "0を指定する" &
        "と、空白がなくなります。")
        Me.numthumbnail_Blank_Space.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(19, 26)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(255, 31)
        Me.Label12.TabIndex = 16
        Me.Label12.Text = "◇サムネイル1つのサイズ"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(471, 26)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(86, 31)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "高さ"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label35
        '
        Me.Label35.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label35.Location = New System.Drawing.Point(457, 288)
        Me.Label35.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(36, 31)
        Me.Label35.TabIndex = 22
        Me.Label35.Text = "px"
        '
        'numWidth
        '
        Me.numWidth.Location = New System.Drawing.Point(356, 24)
        Me.numWidth.Margin = New System.Windows.Forms.Padding(8, 10, 8, 10)
        Me.numWidth.Maximum = New Decimal(New Integer() {1024, 0, 0, 0})
        Me.numWidth.Minimum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.numWidth.Name = "numWidth"
        Me.numWidth.Size = New System.Drawing.Size(99, 26)
        Me.numWidth.TabIndex = 8
        Me.numWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.numWidth, "１つのサムネイルの幅(単位：ピクセル)を指定します")
        Me.numWidth.Value = New Decimal(New Integer() {240, 0, 0, 0})
        '
        'numHeight
        '
        Me.numHeight.Location = New System.Drawing.Point(563, 24)
        Me.numHeight.Margin = New System.Windows.Forms.Padding(8, 10, 8, 10)
        Me.numHeight.Maximum = New Decimal(New Integer() {1024, 0, 0, 0})
        Me.numHeight.Minimum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.numHeight.Name = "numHeight"
        Me.numHeight.Size = New System.Drawing.Size(99, 26)
        Me.numHeight.TabIndex = 7
        Me.numHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.numHeight, "１つのサムネイルの高さ(単位：ピクセル)を指定します")
        Me.numHeight.Value = New Decimal(New Integer() {180, 0, 0, 0})
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(314, 80)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(42, 31)
        Me.Label13.TabIndex = 21
        Me.Label13.Text = "横"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(278, 24)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(78, 31)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "幅"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label20.Location = New System.Drawing.Point(664, 86)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(36, 31)
        Me.Label20.TabIndex = 22
        Me.Label20.Text = "個"
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(19, 239)
        Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(632, 31)
        Me.Label21.TabIndex = 23
        Me.Label21.Text = "◇出力画像サイズ"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label21, "最大　4500 x 4500　まで指定可能です。")
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(493, 80)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(66, 31)
        Me.Label18.TabIndex = 20
        Me.Label18.Text = "縦"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'numOutput_yoko
        '
        Me.numOutput_yoko.Location = New System.Drawing.Point(356, 80)
        Me.numOutput_yoko.Margin = New System.Windows.Forms.Padding(8, 10, 8, 10)
        Me.numOutput_yoko.Maximum = New Decimal(New Integer() {1024, 0, 0, 0})
        Me.numOutput_yoko.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numOutput_yoko.Name = "numOutput_yoko"
        Me.numOutput_yoko.Size = New System.Drawing.Size(99, 26)
        Me.numOutput_yoko.TabIndex = 19
        Me.numOutput_yoko.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.numOutput_yoko, "横に並べるサムネイルの数を指定します")
        Me.numOutput_yoko.Value = New Decimal(New Integer() {240, 0, 0, 0})
        '
        'numOutput_tate
        '
        Me.numOutput_tate.Location = New System.Drawing.Point(563, 80)
        Me.numOutput_tate.Margin = New System.Windows.Forms.Padding(8, 10, 8, 10)
        Me.numOutput_tate.Maximum = New Decimal(New Integer() {1024, 0, 0, 0})
        Me.numOutput_tate.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numOutput_tate.Name = "numOutput_tate"
        Me.numOutput_tate.Size = New System.Drawing.Size(99, 26)
        Me.numOutput_tate.TabIndex = 18
        Me.numOutput_tate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.numOutput_tate, "縦に並べるサムネイルの数を指定します")
        Me.numOutput_tate.Value = New Decimal(New Integer() {180, 0, 0, 0})
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(19, 284)
        Me.Label27.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(390, 31)
        Me.Label27.TabIndex = 14
        Me.Label27.Text = "◇サムネイルとサムネイルの間の空白"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(19, 82)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(279, 31)
        Me.Label17.TabIndex = 23
        Me.Label17.Text = "◇サムネイルの並び"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label51
        '
        Me.Label51.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label51.Location = New System.Drawing.Point(664, 189)
        Me.Label51.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(36, 31)
        Me.Label51.TabIndex = 22
        Me.Label51.Text = "px"
        '
        'Label49
        '
        Me.Label49.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label49.Location = New System.Drawing.Point(664, 142)
        Me.Label49.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(36, 31)
        Me.Label49.TabIndex = 22
        Me.Label49.Text = "px"
        '
        'Label26
        '
        Me.Label26.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label26.Location = New System.Drawing.Point(662, 29)
        Me.Label26.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(36, 31)
        Me.Label26.TabIndex = 22
        Me.Label26.Text = "px"
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label19.Location = New System.Drawing.Point(455, 86)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(36, 31)
        Me.Label19.TabIndex = 22
        Me.Label19.Text = "個"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.TabPage2.Controls.Add(Me.numBorder)
        Me.TabPage2.Controls.Add(Me.Label11)
        Me.TabPage2.Controls.Add(Me.Label34)
        Me.TabPage2.Controls.Add(Me.Label14)
        Me.TabPage2.Controls.Add(Me.btnOutput_Background_Color)
        Me.TabPage2.Controls.Add(Me.chkShitaziToka)
        Me.TabPage2.Controls.Add(Me.Label23)
        Me.TabPage2.Controls.Add(Me.Label15)
        Me.TabPage2.Controls.Add(Me.Label22)
        Me.TabPage2.Controls.Add(Me.Button5)
        Me.TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage2.Size = New System.Drawing.Size(781, 380)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "枠と背景"
        '
        'numBorder
        '
        Me.numBorder.Location = New System.Drawing.Point(279, 33)
        Me.numBorder.Margin = New System.Windows.Forms.Padding(8, 10, 8, 10)
        Me.numBorder.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.numBorder.Name = "numBorder"
        Me.numBorder.Size = New System.Drawing.Size(163, 26)
        Me.numBorder.TabIndex = 6
        Me.numBorder.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.numBorder, "１つのサムネイル画像の周りにつく枠の幅(ピクセル)を、指定します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "0を指定すると、枠が" &
        "なくなります。")
        Me.numBorder.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(21, 29)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(301, 31)
        Me.Label11.TabIndex = 15
        Me.Label11.Text = "◇サムネイル周りの枠の太さ"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label34
        '
        Me.Label34.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label34.Location = New System.Drawing.Point(443, 40)
        Me.Label34.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(36, 31)
        Me.Label34.TabIndex = 22
        Me.Label34.Text = "px"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(19, 96)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(271, 31)
        Me.Label14.TabIndex = 13
        Me.Label14.Text = "◇サムネイル周りの枠の色"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnOutput_Background_Color
        '
        Me.btnOutput_Background_Color.Location = New System.Drawing.Point(449, 166)
        Me.btnOutput_Background_Color.Margin = New System.Windows.Forms.Padding(4)
        Me.btnOutput_Background_Color.Name = "btnOutput_Background_Color"
        Me.btnOutput_Background_Color.Size = New System.Drawing.Size(43, 32)
        Me.btnOutput_Background_Color.TabIndex = 17
        Me.btnOutput_Background_Color.Text = "..."
        Me.ToolTip1.SetToolTip(Me.btnOutput_Background_Color, "出力する画像の背景の色を、設定します。")
        Me.btnOutput_Background_Color.UseVisualStyleBackColor = True
        '
        'chkShitaziToka
        '
        Me.chkShitaziToka.AutoSize = True
        Me.chkShitaziToka.Location = New System.Drawing.Point(177, 215)
        Me.chkShitaziToka.Margin = New System.Windows.Forms.Padding(4)
        Me.chkShitaziToka.Name = "chkShitaziToka"
        Me.chkShitaziToka.Size = New System.Drawing.Size(270, 23)
        Me.chkShitaziToka.TabIndex = 23
        Me.chkShitaziToka.Text = "背景は、透過させる。（pngのみ）"
        Me.ToolTip1.SetToolTip(Me.chkShitaziToka, "出力する画像が、png形式指定の場合、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "出力画像の背景を、透過させます。")
        Me.chkShitaziToka.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label23.Location = New System.Drawing.Point(355, 166)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(87, 31)
        Me.Label23.TabIndex = 12
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Label23, "出力する画像の背景の色を、設定します。")
        '
        'Label15
        '
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label15.Location = New System.Drawing.Point(352, 95)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(87, 31)
        Me.Label15.TabIndex = 12
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Label15, "１つのサムネイル画像の周りにつく枠の色を、指定します。")
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(19, 168)
        Me.Label22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(303, 31)
        Me.Label22.TabIndex = 13
        Me.Label22.Text = "◇一覧画像の背景となる色"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(447, 95)
        Me.Button5.Margin = New System.Windows.Forms.Padding(4)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(43, 32)
        Me.Button5.TabIndex = 17
        Me.Button5.Text = "..."
        Me.ToolTip1.SetToolTip(Me.Button5, "１つのサムネイル画像の周りにつく枠の色を、指定します。")
        Me.Button5.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.TabPage4.Controls.Add(Me.GroupBox11)
        Me.TabPage4.Location = New System.Drawing.Point(4, 24)
        Me.TabPage4.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage4.Size = New System.Drawing.Size(781, 380)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "備考欄設定"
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
        Me.GroupBox11.Controls.Add(Me.Label30)
        Me.GroupBox11.Controls.Add(Me.Label43)
        Me.GroupBox11.Controls.Add(Me.Label33)
        Me.GroupBox11.Location = New System.Drawing.Point(7, 8)
        Me.GroupBox11.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox11.Size = New System.Drawing.Size(758, 296)
        Me.GroupBox11.TabIndex = 24
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Tag = ""
        '
        'Label31
        '
        Me.Label31.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label31.Location = New System.Drawing.Point(33, 231)
        Me.Label31.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(209, 34)
        Me.Label31.TabIndex = 15
        Me.Label31.Text = "◇行線の太さ"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'numBikouRan_Bold
        '
        Me.numBikouRan_Bold.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.numBikouRan_Bold.Location = New System.Drawing.Point(246, 231)
        Me.numBikouRan_Bold.Margin = New System.Windows.Forms.Padding(4)
        Me.numBikouRan_Bold.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.numBikouRan_Bold.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numBikouRan_Bold.Name = "numBikouRan_Bold"
        Me.numBikouRan_Bold.Size = New System.Drawing.Size(108, 26)
        Me.numBikouRan_Bold.TabIndex = 14
        Me.numBikouRan_Bold.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.numBikouRan_Bold, "備考欄の行の線の太さを指定します。")
        Me.numBikouRan_Bold.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'numBikouRan_width
        '
        Me.numBikouRan_width.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.numBikouRan_width.Location = New System.Drawing.Point(246, 100)
        Me.numBikouRan_width.Margin = New System.Windows.Forms.Padding(4)
        Me.numBikouRan_width.Maximum = New Decimal(New Integer() {1024, 0, 0, 0})
        Me.numBikouRan_width.Minimum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.numBikouRan_width.Name = "numBikouRan_width"
        Me.numBikouRan_width.Size = New System.Drawing.Size(108, 26)
        Me.numBikouRan_width.TabIndex = 10
        Me.numBikouRan_width.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.numBikouRan_width, "備考欄の幅となるサイズを指定します。")
        Me.numBikouRan_width.Value = New Decimal(New Integer() {1024, 0, 0, 0})
        '
        'Label29
        '
        Me.Label29.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label29.Location = New System.Drawing.Point(33, 99)
        Me.Label29.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(206, 31)
        Me.Label29.TabIndex = 12
        Me.Label29.Text = "◇備考欄の幅"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'numBikouRan_Rows
        '
        Me.numBikouRan_Rows.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.numBikouRan_Rows.Location = New System.Drawing.Point(248, 168)
        Me.numBikouRan_Rows.Margin = New System.Windows.Forms.Padding(4)
        Me.numBikouRan_Rows.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.numBikouRan_Rows.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numBikouRan_Rows.Name = "numBikouRan_Rows"
        Me.numBikouRan_Rows.Size = New System.Drawing.Size(106, 26)
        Me.numBikouRan_Rows.TabIndex = 9
        Me.numBikouRan_Rows.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.numBikouRan_Rows, "備考欄の行数を指定します。高さは行数から自動計算されます。")
        Me.numBikouRan_Rows.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'chkBikouRan_Flg
        '
        Me.chkBikouRan_Flg.AutoSize = True
        Me.chkBikouRan_Flg.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkBikouRan_Flg.Location = New System.Drawing.Point(21, 31)
        Me.chkBikouRan_Flg.Margin = New System.Windows.Forms.Padding(4)
        Me.chkBikouRan_Flg.Name = "chkBikouRan_Flg"
        Me.chkBikouRan_Flg.Size = New System.Drawing.Size(275, 23)
        Me.chkBikouRan_Flg.TabIndex = 6
        Me.chkBikouRan_Flg.Text = "サムネイル右側に備考欄をつける"
        Me.ToolTip1.SetToolTip(Me.chkBikouRan_Flg, "サムネイル画像の横に以下で指定する備考欄となる空白を挿入します。")
        Me.chkBikouRan_Flg.UseVisualStyleBackColor = True
        '
        'Label28
        '
        Me.Label28.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label28.Location = New System.Drawing.Point(33, 170)
        Me.Label28.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(209, 24)
        Me.Label28.TabIndex = 11
        Me.Label28.Text = "◇備考欄の行数"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label30
        '
        Me.Label30.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label30.Location = New System.Drawing.Point(362, 170)
        Me.Label30.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(36, 31)
        Me.Label30.TabIndex = 22
        Me.Label30.Text = "行"
        '
        'Label43
        '
        Me.Label43.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label43.Location = New System.Drawing.Point(362, 236)
        Me.Label43.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(36, 31)
        Me.Label43.TabIndex = 22
        Me.Label43.Text = "px"
        '
        'Label33
        '
        Me.Label33.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label33.Location = New System.Drawing.Point(362, 102)
        Me.Label33.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(36, 31)
        Me.Label33.TabIndex = 22
        Me.Label33.Text = "px"
        '
        'btnPreview2
        '
        Me.btnPreview2.BackColor = System.Drawing.Color.LemonChiffon
        Me.btnPreview2.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnPreview2.Location = New System.Drawing.Point(522, 424)
        Me.btnPreview2.Margin = New System.Windows.Forms.Padding(4)
        Me.btnPreview2.Name = "btnPreview2"
        Me.btnPreview2.Size = New System.Drawing.Size(287, 62)
        Me.btnPreview2.TabIndex = 15
        Me.btnPreview2.Text = "現在の簡易プレビュー"
        Me.ToolTip1.SetToolTip(Me.btnPreview2, "現在のウイザードで設定している内容を" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "仮の画像ファイルを利用して、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "その一枚目を作成してプレビュ" &
        "ーすることができます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "※このプレビューの表示までには時間が掛かります。")
        Me.btnPreview2.UseVisualStyleBackColor = False
        '
        'tabNo4
        '
        Me.tabNo4.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.tabNo4.Controls.Add(Me.TabControl3)
        Me.tabNo4.Location = New System.Drawing.Point(4, 29)
        Me.tabNo4.Margin = New System.Windows.Forms.Padding(4)
        Me.tabNo4.Name = "tabNo4"
        Me.tabNo4.Size = New System.Drawing.Size(847, 506)
        Me.tabNo4.TabIndex = 3
        Me.tabNo4.Text = "文字と配置"
        '
        'TabControl3
        '
        Me.TabControl3.Controls.Add(Me.TabPage5)
        Me.TabControl3.Controls.Add(Me.TabPage6)
        Me.TabControl3.Controls.Add(Me.TabPage3)
        Me.TabControl3.Location = New System.Drawing.Point(17, 14)
        Me.TabControl3.Margin = New System.Windows.Forms.Padding(4)
        Me.TabControl3.Name = "TabControl3"
        Me.TabControl3.SelectedIndex = 0
        Me.TabControl3.Size = New System.Drawing.Size(810, 460)
        Me.TabControl3.TabIndex = 29
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.TabPage5.Controls.Add(Me.numthumbnail_Rinkaku_color_width)
        Me.TabPage5.Controls.Add(Me.Label53)
        Me.TabPage5.Controls.Add(Me.GroupBox9)
        Me.TabPage5.Controls.Add(Me.GroupBox7)
        Me.TabPage5.Controls.Add(Me.GroupBox1)
        Me.TabPage5.Controls.Add(Me.GroupBox5)
        Me.TabPage5.Controls.Add(Me.Label25)
        Me.TabPage5.Controls.Add(Me.Button3)
        Me.TabPage5.Controls.Add(Me.Button10)
        Me.TabPage5.Controls.Add(Me.Label24)
        Me.TabPage5.Controls.Add(Me.Button9)
        Me.TabPage5.Location = New System.Drawing.Point(4, 29)
        Me.TabPage5.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage5.Size = New System.Drawing.Size(802, 427)
        Me.TabPage5.TabIndex = 0
        Me.TabPage5.Text = "文字設定"
        '
        'numthumbnail_Rinkaku_color_width
        '
        Me.numthumbnail_Rinkaku_color_width.DecimalPlaces = 2
        Me.numthumbnail_Rinkaku_color_width.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.numthumbnail_Rinkaku_color_width.Location = New System.Drawing.Point(348, 359)
        Me.numthumbnail_Rinkaku_color_width.Margin = New System.Windows.Forms.Padding(8, 10, 8, 10)
        Me.numthumbnail_Rinkaku_color_width.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.numthumbnail_Rinkaku_color_width.Name = "numthumbnail_Rinkaku_color_width"
        Me.numthumbnail_Rinkaku_color_width.Size = New System.Drawing.Size(116, 26)
        Me.numthumbnail_Rinkaku_color_width.TabIndex = 30
        Me.numthumbnail_Rinkaku_color_width.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(248, 362)
        Me.Label53.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(95, 19)
        Me.Label53.TabIndex = 29
        Me.Label53.Text = "輪郭の太さ"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.optstr_Waku_Position1)
        Me.GroupBox9.Controls.Add(Me.optstr_Waku_Position0)
        Me.GroupBox9.Controls.Add(Me.optstr_Waku_Position2)
        Me.GroupBox9.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox9.Location = New System.Drawing.Point(214, 215)
        Me.GroupBox9.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox9.Size = New System.Drawing.Size(301, 64)
        Me.GroupBox9.TabIndex = 27
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "◇文字情報・枠内部での文字位置"
        Me.ToolTip1.SetToolTip(Me.GroupBox9, "文字情報の位置設定を、「枠の上」「枠の下」「ポジフィルム調装飾」" &
        "にした場合の、文字の描画位置を指定" &
        "します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "※「枠の上」「枠の下」「ポ" &
        "ジフィルム調装飾」以外の設定の場合は、表示されません。")
        '
        'optstr_Waku_Position1
        '
        Me.optstr_Waku_Position1.AutoSize = True
        Me.optstr_Waku_Position1.Location = New System.Drawing.Point(35, 29)
        Me.optstr_Waku_Position1.Margin = New System.Windows.Forms.Padding(4)
        Me.optstr_Waku_Position1.Name = "optstr_Waku_Position1"
        Me.optstr_Waku_Position1.Size = New System.Drawing.Size(68, 19)
        Me.optstr_Waku_Position1.TabIndex = 0
        Me.optstr_Waku_Position1.TabStop = True
        Me.optstr_Waku_Position1.Text = "左寄せ"
        Me.optstr_Waku_Position1.UseVisualStyleBackColor = True
        '
        'optstr_Waku_Position0
        '
        Me.optstr_Waku_Position0.AutoSize = True
        Me.optstr_Waku_Position0.Location = New System.Drawing.Point(117, 29)
        Me.optstr_Waku_Position0.Margin = New System.Windows.Forms.Padding(4)
        Me.optstr_Waku_Position0.Name = "optstr_Waku_Position0"
        Me.optstr_Waku_Position0.Size = New System.Drawing.Size(55, 19)
        Me.optstr_Waku_Position0.TabIndex = 0
        Me.optstr_Waku_Position0.TabStop = True
        Me.optstr_Waku_Position0.Text = "中央"
        Me.optstr_Waku_Position0.UseVisualStyleBackColor = True
        '
        'optstr_Waku_Position2
        '
        Me.optstr_Waku_Position2.AutoSize = True
        Me.optstr_Waku_Position2.Location = New System.Drawing.Point(198, 29)
        Me.optstr_Waku_Position2.Margin = New System.Windows.Forms.Padding(4)
        Me.optstr_Waku_Position2.Name = "optstr_Waku_Position2"
        Me.optstr_Waku_Position2.Size = New System.Drawing.Size(68, 19)
        Me.optstr_Waku_Position2.TabIndex = 0
        Me.optstr_Waku_Position2.TabStop = True
        Me.optstr_Waku_Position2.Text = "右寄せ"
        Me.optstr_Waku_Position2.UseVisualStyleBackColor = True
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
        Me.GroupBox7.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox7.Location = New System.Drawing.Point(364, 168)
        Me.GroupBox7.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox7.Size = New System.Drawing.Size(418, 130)
        Me.GroupBox7.TabIndex = 28
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "◇文字情報・サムネ内部での文字位置"
        Me.ToolTip1.SetToolTip(Me.GroupBox7, "文字情報の位置設定を、「サムネ内部」にした場合の、文字の描画位置を指定します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "※「サムネ内部」" &
        "以外の設定の場合は、表示されません。")
        '
        'optstr_Inner_Position1
        '
        Me.optstr_Inner_Position1.AutoSize = True
        Me.optstr_Inner_Position1.Location = New System.Drawing.Point(20, 88)
        Me.optstr_Inner_Position1.Margin = New System.Windows.Forms.Padding(4)
        Me.optstr_Inner_Position1.Name = "optstr_Inner_Position1"
        Me.optstr_Inner_Position1.Size = New System.Drawing.Size(55, 19)
        Me.optstr_Inner_Position1.TabIndex = 0
        Me.optstr_Inner_Position1.TabStop = True
        Me.optstr_Inner_Position1.Text = "左下"
        Me.optstr_Inner_Position1.UseVisualStyleBackColor = True
        '
        'optstr_Inner_Position0
        '
        Me.optstr_Inner_Position0.AutoSize = True
        Me.optstr_Inner_Position0.Location = New System.Drawing.Point(20, 25)
        Me.optstr_Inner_Position0.Margin = New System.Windows.Forms.Padding(4)
        Me.optstr_Inner_Position0.Name = "optstr_Inner_Position0"
        Me.optstr_Inner_Position0.Size = New System.Drawing.Size(55, 19)
        Me.optstr_Inner_Position0.TabIndex = 0
        Me.optstr_Inner_Position0.TabStop = True
        Me.optstr_Inner_Position0.Text = "左上"
        Me.optstr_Inner_Position0.UseVisualStyleBackColor = True
        '
        'optstr_Inner_Position8
        '
        Me.optstr_Inner_Position8.AutoSize = True
        Me.optstr_Inner_Position8.Location = New System.Drawing.Point(163, 56)
        Me.optstr_Inner_Position8.Margin = New System.Windows.Forms.Padding(4)
        Me.optstr_Inner_Position8.Name = "optstr_Inner_Position8"
        Me.optstr_Inner_Position8.Size = New System.Drawing.Size(55, 19)
        Me.optstr_Inner_Position8.TabIndex = 0
        Me.optstr_Inner_Position8.TabStop = True
        Me.optstr_Inner_Position8.Text = "中央"
        Me.optstr_Inner_Position8.UseVisualStyleBackColor = True
        '
        'optstr_Inner_Position7
        '
        Me.optstr_Inner_Position7.AutoSize = True
        Me.optstr_Inner_Position7.Location = New System.Drawing.Point(163, 88)
        Me.optstr_Inner_Position7.Margin = New System.Windows.Forms.Padding(4)
        Me.optstr_Inner_Position7.Name = "optstr_Inner_Position7"
        Me.optstr_Inner_Position7.Size = New System.Drawing.Size(55, 19)
        Me.optstr_Inner_Position7.TabIndex = 0
        Me.optstr_Inner_Position7.TabStop = True
        Me.optstr_Inner_Position7.Text = "下中"
        Me.optstr_Inner_Position7.UseVisualStyleBackColor = True
        '
        'optstr_Inner_Position6
        '
        Me.optstr_Inner_Position6.AutoSize = True
        Me.optstr_Inner_Position6.Location = New System.Drawing.Point(306, 55)
        Me.optstr_Inner_Position6.Margin = New System.Windows.Forms.Padding(4)
        Me.optstr_Inner_Position6.Name = "optstr_Inner_Position6"
        Me.optstr_Inner_Position6.Size = New System.Drawing.Size(55, 19)
        Me.optstr_Inner_Position6.TabIndex = 0
        Me.optstr_Inner_Position6.TabStop = True
        Me.optstr_Inner_Position6.Text = "右中"
        Me.optstr_Inner_Position6.UseVisualStyleBackColor = True
        '
        'optstr_Inner_Position5
        '
        Me.optstr_Inner_Position5.AutoSize = True
        Me.optstr_Inner_Position5.Location = New System.Drawing.Point(20, 56)
        Me.optstr_Inner_Position5.Margin = New System.Windows.Forms.Padding(4)
        Me.optstr_Inner_Position5.Name = "optstr_Inner_Position5"
        Me.optstr_Inner_Position5.Size = New System.Drawing.Size(55, 19)
        Me.optstr_Inner_Position5.TabIndex = 0
        Me.optstr_Inner_Position5.TabStop = True
        Me.optstr_Inner_Position5.Text = "左中"
        Me.optstr_Inner_Position5.UseVisualStyleBackColor = True
        '
        'optstr_Inner_Position4
        '
        Me.optstr_Inner_Position4.AutoSize = True
        Me.optstr_Inner_Position4.Location = New System.Drawing.Point(163, 25)
        Me.optstr_Inner_Position4.Margin = New System.Windows.Forms.Padding(4)
        Me.optstr_Inner_Position4.Name = "optstr_Inner_Position4"
        Me.optstr_Inner_Position4.Size = New System.Drawing.Size(55, 19)
        Me.optstr_Inner_Position4.TabIndex = 0
        Me.optstr_Inner_Position4.TabStop = True
        Me.optstr_Inner_Position4.Text = "上中"
        Me.optstr_Inner_Position4.UseVisualStyleBackColor = True
        '
        'optstr_Inner_Position3
        '
        Me.optstr_Inner_Position3.AutoSize = True
        Me.optstr_Inner_Position3.Location = New System.Drawing.Point(306, 88)
        Me.optstr_Inner_Position3.Margin = New System.Windows.Forms.Padding(4)
        Me.optstr_Inner_Position3.Name = "optstr_Inner_Position3"
        Me.optstr_Inner_Position3.Size = New System.Drawing.Size(55, 19)
        Me.optstr_Inner_Position3.TabIndex = 0
        Me.optstr_Inner_Position3.TabStop = True
        Me.optstr_Inner_Position3.Text = "右下"
        Me.optstr_Inner_Position3.UseVisualStyleBackColor = True
        '
        'optstr_Inner_Position2
        '
        Me.optstr_Inner_Position2.AutoSize = True
        Me.optstr_Inner_Position2.Location = New System.Drawing.Point(306, 24)
        Me.optstr_Inner_Position2.Margin = New System.Windows.Forms.Padding(4)
        Me.optstr_Inner_Position2.Name = "optstr_Inner_Position2"
        Me.optstr_Inner_Position2.Size = New System.Drawing.Size(55, 19)
        Me.optstr_Inner_Position2.TabIndex = 0
        Me.optstr_Inner_Position2.TabStop = True
        Me.optstr_Inner_Position2.Text = "右上"
        Me.optstr_Inner_Position2.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.optthumbnail_Info_Flg3)
        Me.GroupBox1.Controls.Add(Me.optthumbnail_Info_Flg1)
        Me.GroupBox1.Controls.Add(Me.optthumbnail_Info_Flg0)
        Me.GroupBox1.Controls.Add(Me.optthumbnail_Info_Flg2)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 12)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(786, 68)
        Me.GroupBox1.TabIndex = 8
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "◇サムネイルに付ける文字情報"
        '
        'optthumbnail_Info_Flg3
        '
        Me.optthumbnail_Info_Flg3.AutoSize = True
        Me.optthumbnail_Info_Flg3.Location = New System.Drawing.Point(310, 30)
        Me.optthumbnail_Info_Flg3.Margin = New System.Windows.Forms.Padding(4)
        Me.optthumbnail_Info_Flg3.Name = "optthumbnail_Info_Flg3"
        Me.optthumbnail_Info_Flg3.Size = New System.Drawing.Size(133, 23)
        Me.optthumbnail_Info_Flg3.TabIndex = 0
        Me.optthumbnail_Info_Flg3.TabStop = True
        Me.optthumbnail_Info_Flg3.Text = "ファイル名のみ"
        Me.ToolTip1.SetToolTip(Me.optthumbnail_Info_Flg3, "サムネイルにした画像の、ファイル名のみを、併記します。")
        Me.optthumbnail_Info_Flg3.UseVisualStyleBackColor = True
        '
        'optthumbnail_Info_Flg1
        '
        Me.optthumbnail_Info_Flg1.AutoSize = True
        Me.optthumbnail_Info_Flg1.Location = New System.Drawing.Point(114, 30)
        Me.optthumbnail_Info_Flg1.Margin = New System.Windows.Forms.Padding(4)
        Me.optthumbnail_Info_Flg1.Name = "optthumbnail_Info_Flg1"
        Me.optthumbnail_Info_Flg1.Size = New System.Drawing.Size(98, 23)
        Me.optthumbnail_Info_Flg1.TabIndex = 0
        Me.optthumbnail_Info_Flg1.TabStop = True
        Me.optthumbnail_Info_Flg1.Text = "通し番号"
        Me.ToolTip1.SetToolTip(Me.optthumbnail_Info_Flg1, "１～の、通し番号を、サムネイル画像に、つけます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　画像のやり取りをする時に、「一覧にある、３１番の" &
        "やつ、ちょうだい。」" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　と、言うような感じに、使用できます。")
        Me.optthumbnail_Info_Flg1.UseVisualStyleBackColor = True
        '
        'optthumbnail_Info_Flg0
        '
        Me.optthumbnail_Info_Flg0.AutoSize = True
        Me.optthumbnail_Info_Flg0.Location = New System.Drawing.Point(15, 30)
        Me.optthumbnail_Info_Flg0.Margin = New System.Windows.Forms.Padding(4)
        Me.optthumbnail_Info_Flg0.Name = "optthumbnail_Info_Flg0"
        Me.optthumbnail_Info_Flg0.Size = New System.Drawing.Size(57, 23)
        Me.optthumbnail_Info_Flg0.TabIndex = 0
        Me.optthumbnail_Info_Flg0.TabStop = True
        Me.optthumbnail_Info_Flg0.Text = "なし"
        Me.ToolTip1.SetToolTip(Me.optthumbnail_Info_Flg0, "何も付加しません")
        Me.optthumbnail_Info_Flg0.UseVisualStyleBackColor = True
        '
        'optthumbnail_Info_Flg2
        '
        Me.optthumbnail_Info_Flg2.AutoSize = True
        Me.optthumbnail_Info_Flg2.Location = New System.Drawing.Point(483, 30)
        Me.optthumbnail_Info_Flg2.Margin = New System.Windows.Forms.Padding(4)
        Me.optthumbnail_Info_Flg2.Name = "optthumbnail_Info_Flg2"
        Me.optthumbnail_Info_Flg2.Size = New System.Drawing.Size(134, 23)
        Me.optthumbnail_Info_Flg2.TabIndex = 0
        Me.optthumbnail_Info_Flg2.TabStop = True
        Me.optthumbnail_Info_Flg2.Text = "ファイル名全て"
        Me.ToolTip1.SetToolTip(Me.optthumbnail_Info_Flg2, "サムネイルにした画像の、ファイル名と拡張子を、併記します。")
        Me.optthumbnail_Info_Flg2.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.rdowaku_info_str_Flg2)
        Me.GroupBox5.Controls.Add(Me.rdowaku_info_str_Flg1)
        Me.GroupBox5.Controls.Add(Me.rdowaku_info_str_Flg3)
        Me.GroupBox5.Controls.Add(Me.rdowaku_info_str_Flg0)
        Me.GroupBox5.Location = New System.Drawing.Point(7, 92)
        Me.GroupBox5.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox5.Size = New System.Drawing.Size(786, 68)
        Me.GroupBox5.TabIndex = 7
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "◇文字情報の位置"
        '
        'rdowaku_info_str_Flg2
        '
        Me.rdowaku_info_str_Flg2.AutoSize = True
        Me.rdowaku_info_str_Flg2.Location = New System.Drawing.Point(152, 30)
        Me.rdowaku_info_str_Flg2.Margin = New System.Windows.Forms.Padding(4)
        Me.rdowaku_info_str_Flg2.Name = "rdowaku_info_str_Flg2"
        Me.rdowaku_info_str_Flg2.Size = New System.Drawing.Size(81, 23)
        Me.rdowaku_info_str_Flg2.TabIndex = 0
        Me.rdowaku_info_str_Flg2.TabStop = True
        Me.rdowaku_info_str_Flg2.Text = "枠の下"
        Me.ToolTip1.SetToolTip(Me.rdowaku_info_str_Flg2, "枠の下部にスペースを作り、文字情報を載せます。")
        Me.rdowaku_info_str_Flg2.UseVisualStyleBackColor = True
        '
        'rdowaku_info_str_Flg1
        '
        Me.rdowaku_info_str_Flg1.AutoSize = True
        Me.rdowaku_info_str_Flg1.Location = New System.Drawing.Point(18, 30)
        Me.rdowaku_info_str_Flg1.Margin = New System.Windows.Forms.Padding(4)
        Me.rdowaku_info_str_Flg1.Name = "rdowaku_info_str_Flg1"
        Me.rdowaku_info_str_Flg1.Size = New System.Drawing.Size(81, 23)
        Me.rdowaku_info_str_Flg1.TabIndex = 0
        Me.rdowaku_info_str_Flg1.TabStop = True
        Me.rdowaku_info_str_Flg1.Text = "枠の上"
        Me.ToolTip1.SetToolTip(Me.rdowaku_info_str_Flg1, "枠の上部にスペースを作り、文字情報を載せます。")
        Me.rdowaku_info_str_Flg1.UseVisualStyleBackColor = True
        '
        'rdowaku_info_str_Flg3
        '
        Me.rdowaku_info_str_Flg3.AutoSize = True
        Me.rdowaku_info_str_Flg3.Location = New System.Drawing.Point(483, 30)
        Me.rdowaku_info_str_Flg3.Margin = New System.Windows.Forms.Padding(4)
        Me.rdowaku_info_str_Flg3.Name = "rdowaku_info_str_Flg3"
        Me.rdowaku_info_str_Flg3.Size = New System.Drawing.Size(172, 23)
        Me.rdowaku_info_str_Flg3.TabIndex = 0
        Me.rdowaku_info_str_Flg3.TabStop = True
        Me.rdowaku_info_str_Flg3.Text = "ポジフィルム調装飾"
        Me.ToolTip1.SetToolTip(Me.rdowaku_info_str_Flg3, resources.GetString("rdowaku_info_str_Flg3.ToolTip"))
        Me.rdowaku_info_str_Flg3.UseVisualStyleBackColor = True
        '
        'rdowaku_info_str_Flg0
        '
        Me.rdowaku_info_str_Flg0.AutoSize = True
        Me.rdowaku_info_str_Flg0.Location = New System.Drawing.Point(310, 30)
        Me.rdowaku_info_str_Flg0.Margin = New System.Windows.Forms.Padding(4)
        Me.rdowaku_info_str_Flg0.Name = "rdowaku_info_str_Flg0"
        Me.rdowaku_info_str_Flg0.Size = New System.Drawing.Size(113, 23)
        Me.rdowaku_info_str_Flg0.TabIndex = 0
        Me.rdowaku_info_str_Flg0.TabStop = True
        Me.rdowaku_info_str_Flg0.Text = "サムネ内部"
        Me.ToolTip1.SetToolTip(Me.rdowaku_info_str_Flg0, "サムネイル画像にかぶせて、文字情報を載せます。")
        Me.rdowaku_info_str_Flg0.UseVisualStyleBackColor = True
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(18, 256)
        Me.Label25.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(327, 31)
        Me.Label25.TabIndex = 5
        Me.Label25.Text = "◇サムネイル文字情報のフォント"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(248, 308)
        Me.Button3.Margin = New System.Windows.Forms.Padding(4)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(216, 41)
        Me.Button3.TabIndex = 26
        Me.Button3.Text = "文字の輪郭色選択"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(26, 354)
        Me.Button10.Margin = New System.Windows.Forms.Padding(4)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(216, 41)
        Me.Button10.TabIndex = 26
        Me.Button10.Text = "文字色選択"
        Me.ToolTip1.SetToolTip(Me.Button10, "サムネイルに付ける文字情報の文字の色を指定します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "その時々の、サムネイル画像にあわせ" &
        "て、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "読みやすい文字色を指定してください。")
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label24.Font = New System.Drawing.Font("MS UI Gothic", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label24.Location = New System.Drawing.Point(483, 308)
        Me.Label24.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(298, 87)
        Me.Label24.TabIndex = 4
        Me.Label24.Text = "あAB1"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button9
        '
        Me.Button9.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button9.Location = New System.Drawing.Point(26, 305)
        Me.Button9.Margin = New System.Windows.Forms.Padding(4)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(216, 41)
        Me.Button9.TabIndex = 23
        Me.Button9.Text = "フォント選択"
        Me.ToolTip1.SetToolTip(Me.Button9, "サムネイルに付ける文字情報のフォントを指定します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "その時々の、サムネイル画像にあわせ" &
        "て、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "読みやすいフォントを指定してください。")
        Me.Button9.UseVisualStyleBackColor = True
        '
        'TabPage6
        '
        Me.TabPage6.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.TabPage6.Controls.Add(Me.GroupBox8)
        Me.TabPage6.Controls.Add(Me.GroupBox3)
        Me.TabPage6.Controls.Add(Me.GroupBox12)
        Me.TabPage6.Location = New System.Drawing.Point(4, 24)
        Me.TabPage6.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage6.Size = New System.Drawing.Size(802, 432)
        Me.TabPage6.TabIndex = 1
        Me.TabPage6.Text = "配置設定"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.rdothumbnail_Zomm_Flg2)
        Me.GroupBox8.Controls.Add(Me.rdothumbnail_Zomm_Flg1)
        Me.GroupBox8.Controls.Add(Me.rdothumbnail_Zomm_Flg0)
        Me.GroupBox8.Location = New System.Drawing.Point(34, 30)
        Me.GroupBox8.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox8.Size = New System.Drawing.Size(595, 68)
        Me.GroupBox8.TabIndex = 6
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "◇サムネイル画像配置の取扱方法"
        '
        'rdothumbnail_Zomm_Flg2
        '
        Me.rdothumbnail_Zomm_Flg2.AutoSize = True
        Me.rdothumbnail_Zomm_Flg2.Location = New System.Drawing.Point(432, 31)
        Me.rdothumbnail_Zomm_Flg2.Margin = New System.Windows.Forms.Padding(4)
        Me.rdothumbnail_Zomm_Flg2.Name = "rdothumbnail_Zomm_Flg2"
        Me.rdothumbnail_Zomm_Flg2.Size = New System.Drawing.Size(84, 23)
        Me.rdothumbnail_Zomm_Flg2.TabIndex = 0
        Me.rdothumbnail_Zomm_Flg2.TabStop = True
        Me.rdothumbnail_Zomm_Flg2.Text = "Center"
        Me.ToolTip1.SetToolTip(Me.rdothumbnail_Zomm_Flg2, "枠内サイズの中心に合うようトリミングしたサムネイルを配置します。")
        Me.rdothumbnail_Zomm_Flg2.UseVisualStyleBackColor = True
        '
        'rdothumbnail_Zomm_Flg1
        '
        Me.rdothumbnail_Zomm_Flg1.AutoSize = True
        Me.rdothumbnail_Zomm_Flg1.Location = New System.Drawing.Point(205, 31)
        Me.rdothumbnail_Zomm_Flg1.Margin = New System.Windows.Forms.Padding(4)
        Me.rdothumbnail_Zomm_Flg1.Name = "rdothumbnail_Zomm_Flg1"
        Me.rdothumbnail_Zomm_Flg1.Size = New System.Drawing.Size(89, 23)
        Me.rdothumbnail_Zomm_Flg1.TabIndex = 0
        Me.rdothumbnail_Zomm_Flg1.TabStop = True
        Me.rdothumbnail_Zomm_Flg1.Text = "Stretch"
        Me.ToolTip1.SetToolTip(Me.rdothumbnail_Zomm_Flg1, "アスペクト比を無視して、枠内サイズに沿うように引き伸ばしたサムネイルとします。")
        Me.rdothumbnail_Zomm_Flg1.UseVisualStyleBackColor = True
        '
        'rdothumbnail_Zomm_Flg0
        '
        Me.rdothumbnail_Zomm_Flg0.AutoSize = True
        Me.rdothumbnail_Zomm_Flg0.Location = New System.Drawing.Point(15, 31)
        Me.rdothumbnail_Zomm_Flg0.Margin = New System.Windows.Forms.Padding(4)
        Me.rdothumbnail_Zomm_Flg0.Name = "rdothumbnail_Zomm_Flg0"
        Me.rdothumbnail_Zomm_Flg0.Size = New System.Drawing.Size(72, 23)
        Me.rdothumbnail_Zomm_Flg0.TabIndex = 0
        Me.rdothumbnail_Zomm_Flg0.TabStop = True
        Me.rdothumbnail_Zomm_Flg0.Text = "Zoom"
        Me.ToolTip1.SetToolTip(Me.rdothumbnail_Zomm_Flg0, "アスペクト比を保持したままサムネイルを枠内におさめます。")
        Me.rdothumbnail_Zomm_Flg0.UseVisualStyleBackColor = True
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
        Me.GroupBox3.Location = New System.Drawing.Point(34, 218)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Size = New System.Drawing.Size(735, 124)
        Me.GroupBox3.TabIndex = 11
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "◇サムネイルを並ばせる順番"
        Me.ToolTip1.SetToolTip(Me.GroupBox3, "指定したファイル名・状態の順番に、サムネイルにする画像を並べて出力します。")
        '
        'optOutput_Sort_Flg6
        '
        Me.optOutput_Sort_Flg6.AutoSize = True
        Me.optOutput_Sort_Flg6.Location = New System.Drawing.Point(380, 76)
        Me.optOutput_Sort_Flg6.Margin = New System.Windows.Forms.Padding(4)
        Me.optOutput_Sort_Flg6.Name = "optOutput_Sort_Flg6"
        Me.optOutput_Sort_Flg6.Size = New System.Drawing.Size(142, 23)
        Me.optOutput_Sort_Flg6.TabIndex = 0
        Me.optOutput_Sort_Flg6.TabStop = True
        Me.optOutput_Sort_Flg6.Text = "アクセス日時順"
        Me.optOutput_Sort_Flg6.UseVisualStyleBackColor = True
        '
        'optOutput_Sort_Flg5
        '
        Me.optOutput_Sort_Flg5.AutoSize = True
        Me.optOutput_Sort_Flg5.Location = New System.Drawing.Point(197, 76)
        Me.optOutput_Sort_Flg5.Margin = New System.Windows.Forms.Padding(4)
        Me.optOutput_Sort_Flg5.Name = "optOutput_Sort_Flg5"
        Me.optOutput_Sort_Flg5.Size = New System.Drawing.Size(122, 23)
        Me.optOutput_Sort_Flg5.TabIndex = 0
        Me.optOutput_Sort_Flg5.TabStop = True
        Me.optOutput_Sort_Flg5.Text = "更新日時順"
        Me.optOutput_Sort_Flg5.UseVisualStyleBackColor = True
        '
        'optOutput_Sort_Flg4
        '
        Me.optOutput_Sort_Flg4.AutoSize = True
        Me.optOutput_Sort_Flg4.Location = New System.Drawing.Point(22, 76)
        Me.optOutput_Sort_Flg4.Margin = New System.Windows.Forms.Padding(4)
        Me.optOutput_Sort_Flg4.Name = "optOutput_Sort_Flg4"
        Me.optOutput_Sort_Flg4.Size = New System.Drawing.Size(122, 23)
        Me.optOutput_Sort_Flg4.TabIndex = 0
        Me.optOutput_Sort_Flg4.TabStop = True
        Me.optOutput_Sort_Flg4.Text = "作成日時順"
        Me.optOutput_Sort_Flg4.UseVisualStyleBackColor = True
        '
        'optOutput_Sort_Flg3
        '
        Me.optOutput_Sort_Flg3.AutoSize = True
        Me.optOutput_Sort_Flg3.Location = New System.Drawing.Point(580, 40)
        Me.optOutput_Sort_Flg3.Margin = New System.Windows.Forms.Padding(4)
        Me.optOutput_Sort_Flg3.Name = "optOutput_Sort_Flg3"
        Me.optOutput_Sort_Flg3.Size = New System.Drawing.Size(84, 23)
        Me.optOutput_Sort_Flg3.TabIndex = 0
        Me.optOutput_Sort_Flg3.TabStop = True
        Me.optOutput_Sort_Flg3.Text = "数値順"
        Me.optOutput_Sort_Flg3.UseVisualStyleBackColor = True
        '
        'optOutput_Sort_Flg2
        '
        Me.optOutput_Sort_Flg2.AutoSize = True
        Me.optOutput_Sort_Flg2.Location = New System.Drawing.Point(380, 40)
        Me.optOutput_Sort_Flg2.Margin = New System.Windows.Forms.Padding(4)
        Me.optOutput_Sort_Flg2.Name = "optOutput_Sort_Flg2"
        Me.optOutput_Sort_Flg2.Size = New System.Drawing.Size(65, 23)
        Me.optOutput_Sort_Flg2.TabIndex = 0
        Me.optOutput_Sort_Flg2.TabStop = True
        Me.optOutput_Sort_Flg2.Text = "降順"
        Me.optOutput_Sort_Flg2.UseVisualStyleBackColor = True
        '
        'optOutput_Sort_Flg1
        '
        Me.optOutput_Sort_Flg1.AutoSize = True
        Me.optOutput_Sort_Flg1.Location = New System.Drawing.Point(197, 40)
        Me.optOutput_Sort_Flg1.Margin = New System.Windows.Forms.Padding(4)
        Me.optOutput_Sort_Flg1.Name = "optOutput_Sort_Flg1"
        Me.optOutput_Sort_Flg1.Size = New System.Drawing.Size(65, 23)
        Me.optOutput_Sort_Flg1.TabIndex = 0
        Me.optOutput_Sort_Flg1.TabStop = True
        Me.optOutput_Sort_Flg1.Text = "昇順"
        Me.optOutput_Sort_Flg1.UseVisualStyleBackColor = True
        '
        'optOutput_Sort_Flg0
        '
        Me.optOutput_Sort_Flg0.AutoSize = True
        Me.optOutput_Sort_Flg0.Location = New System.Drawing.Point(22, 40)
        Me.optOutput_Sort_Flg0.Margin = New System.Windows.Forms.Padding(4)
        Me.optOutput_Sort_Flg0.Name = "optOutput_Sort_Flg0"
        Me.optOutput_Sort_Flg0.Size = New System.Drawing.Size(95, 23)
        Me.optOutput_Sort_Flg0.TabIndex = 0
        Me.optOutput_Sort_Flg0.TabStop = True
        Me.optOutput_Sort_Flg0.Text = "指定なし"
        Me.optOutput_Sort_Flg0.UseVisualStyleBackColor = True
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.optTategaki_Rotate_Flg0)
        Me.GroupBox12.Controls.Add(Me.optTategaki_Rotate_Flg1)
        Me.GroupBox12.Location = New System.Drawing.Point(34, 116)
        Me.GroupBox12.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox12.Size = New System.Drawing.Size(432, 68)
        Me.GroupBox12.TabIndex = 8
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "◇サムネイルの並びの配置方法"
        '
        'optTategaki_Rotate_Flg0
        '
        Me.optTategaki_Rotate_Flg0.AutoSize = True
        Me.optTategaki_Rotate_Flg0.Location = New System.Drawing.Point(18, 31)
        Me.optTategaki_Rotate_Flg0.Margin = New System.Windows.Forms.Padding(4)
        Me.optTategaki_Rotate_Flg0.Name = "optTategaki_Rotate_Flg0"
        Me.optTategaki_Rotate_Flg0.Size = New System.Drawing.Size(156, 23)
        Me.optTategaki_Rotate_Flg0.TabIndex = 0
        Me.optTategaki_Rotate_Flg0.TabStop = True
        Me.optTategaki_Rotate_Flg0.Text = "横書き方向（→）"
        Me.ToolTip1.SetToolTip(Me.optTategaki_Rotate_Flg0, "横書きの文章と同じ方向にサムネイルを並べていきます。")
        Me.optTategaki_Rotate_Flg0.UseVisualStyleBackColor = True
        '
        'optTategaki_Rotate_Flg1
        '
        Me.optTategaki_Rotate_Flg1.AutoSize = True
        Me.optTategaki_Rotate_Flg1.Location = New System.Drawing.Point(241, 31)
        Me.optTategaki_Rotate_Flg1.Margin = New System.Windows.Forms.Padding(4)
        Me.optTategaki_Rotate_Flg1.Name = "optTategaki_Rotate_Flg1"
        Me.optTategaki_Rotate_Flg1.Size = New System.Drawing.Size(148, 23)
        Me.optTategaki_Rotate_Flg1.TabIndex = 0
        Me.optTategaki_Rotate_Flg1.TabStop = True
        Me.optTategaki_Rotate_Flg1.Text = "縦書き方向(↓)"
        Me.ToolTip1.SetToolTip(Me.optTategaki_Rotate_Flg1, "縦書きの文章と同じ方向にサムネイルを並べていきます。")
        Me.optTategaki_Rotate_Flg1.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.TabPage3.Controls.Add(Me.grpTitle_Draw_Flg)
        Me.TabPage3.Location = New System.Drawing.Point(4, 24)
        Me.TabPage3.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage3.Size = New System.Drawing.Size(802, 432)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "タイトル設定"
        '
        'grpTitle_Draw_Flg
        '
        Me.grpTitle_Draw_Flg.Controls.Add(Me.panelTitle_Draw_Flg)
        Me.grpTitle_Draw_Flg.Controls.Add(Me.chkTitle_Draw_Flg)
        Me.grpTitle_Draw_Flg.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grpTitle_Draw_Flg.Location = New System.Drawing.Point(24, 20)
        Me.grpTitle_Draw_Flg.Margin = New System.Windows.Forms.Padding(4)
        Me.grpTitle_Draw_Flg.Name = "grpTitle_Draw_Flg"
        Me.grpTitle_Draw_Flg.Padding = New System.Windows.Forms.Padding(4)
        Me.grpTitle_Draw_Flg.Size = New System.Drawing.Size(736, 372)
        Me.grpTitle_Draw_Flg.TabIndex = 26
        Me.grpTitle_Draw_Flg.TabStop = False
        Me.grpTitle_Draw_Flg.Tag = ""
        '
        'panelTitle_Draw_Flg
        '
        Me.panelTitle_Draw_Flg.Controls.Add(Me.GroupBox6)
        Me.panelTitle_Draw_Flg.Controls.Add(Me.Label41)
        Me.panelTitle_Draw_Flg.Controls.Add(Me.Label40)
        Me.panelTitle_Draw_Flg.Controls.Add(Me.txtTitle_Draw_Text)
        Me.panelTitle_Draw_Flg.Controls.Add(Me.btnTitle_Draw_Font)
        Me.panelTitle_Draw_Flg.Controls.Add(Me.Label42)
        Me.panelTitle_Draw_Flg.Controls.Add(Me.btnTitle_Draw_Color)
        Me.panelTitle_Draw_Flg.Location = New System.Drawing.Point(8, 68)
        Me.panelTitle_Draw_Flg.Margin = New System.Windows.Forms.Padding(4)
        Me.panelTitle_Draw_Flg.Name = "panelTitle_Draw_Flg"
        Me.panelTitle_Draw_Flg.Size = New System.Drawing.Size(707, 275)
        Me.panelTitle_Draw_Flg.TabIndex = 43
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.optTitle_Draw_Page0)
        Me.GroupBox6.Controls.Add(Me.optTitle_Draw_Page1)
        Me.GroupBox6.Controls.Add(Me.optTitle_Draw_Page2)
        Me.GroupBox6.Location = New System.Drawing.Point(29, 162)
        Me.GroupBox6.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox6.Size = New System.Drawing.Size(656, 106)
        Me.GroupBox6.TabIndex = 43
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "◇ページ数の表示設定"
        '
        'optTitle_Draw_Page0
        '
        Me.optTitle_Draw_Page0.AutoSize = True
        Me.optTitle_Draw_Page0.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.optTitle_Draw_Page0.Location = New System.Drawing.Point(21, 31)
        Me.optTitle_Draw_Page0.Margin = New System.Windows.Forms.Padding(4)
        Me.optTitle_Draw_Page0.Name = "optTitle_Draw_Page0"
        Me.optTitle_Draw_Page0.Size = New System.Drawing.Size(225, 23)
        Me.optTitle_Draw_Page0.TabIndex = 42
        Me.optTitle_Draw_Page0.TabStop = True
        Me.optTitle_Draw_Page0.Text = "タイトルの文字列だけ表示"
        Me.ToolTip1.SetToolTip(Me.optTitle_Draw_Page0, "「タイトル」テキストボックスで指定したタイトルの文字列だけを記入します。")
        Me.optTitle_Draw_Page0.UseVisualStyleBackColor = True
        '
        'optTitle_Draw_Page1
        '
        Me.optTitle_Draw_Page1.AutoSize = True
        Me.optTitle_Draw_Page1.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.optTitle_Draw_Page1.Location = New System.Drawing.Point(21, 72)
        Me.optTitle_Draw_Page1.Margin = New System.Windows.Forms.Padding(4)
        Me.optTitle_Draw_Page1.Name = "optTitle_Draw_Page1"
        Me.optTitle_Draw_Page1.Size = New System.Drawing.Size(195, 23)
        Me.optTitle_Draw_Page1.TabIndex = 41
        Me.optTitle_Draw_Page1.TabStop = True
        Me.optTitle_Draw_Page1.Text = "ページ番号も併記する"
        Me.ToolTip1.SetToolTip(Me.optTitle_Draw_Page1, "タイトルの文字列だけでなく半角数字でページ番号を記入します。")
        Me.optTitle_Draw_Page1.UseVisualStyleBackColor = True
        '
        'optTitle_Draw_Page2
        '
        Me.optTitle_Draw_Page2.AutoSize = True
        Me.optTitle_Draw_Page2.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.optTitle_Draw_Page2.Location = New System.Drawing.Point(338, 70)
        Me.optTitle_Draw_Page2.Margin = New System.Windows.Forms.Padding(4)
        Me.optTitle_Draw_Page2.Name = "optTitle_Draw_Page2"
        Me.optTitle_Draw_Page2.Size = New System.Drawing.Size(165, 23)
        Me.optTitle_Draw_Page2.TabIndex = 40
        Me.optTitle_Draw_Page2.TabStop = True
        Me.optTitle_Draw_Page2.Text = "全ページ数も併記"
        Me.ToolTip1.SetToolTip(Me.optTitle_Draw_Page2, "タイトルの文字列だけでなく、半角数字でページ番号と、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "全ページ数をx/nという書式で記入します。"
        )
        Me.optTitle_Draw_Page2.UseVisualStyleBackColor = True
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label41.Location = New System.Drawing.Point(35, 121)
        Me.Label41.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(157, 19)
        Me.Label41.TabIndex = 37
        Me.Label41.Text = "◇タイトルの文字色"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label40
        '
        Me.Label40.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label40.Location = New System.Drawing.Point(35, 18)
        Me.Label40.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(133, 24)
        Me.Label40.TabIndex = 39
        Me.Label40.Text = "◇タイトル"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label40, "画像の一覧の上部に記入するタイトルの文字列を、255文字以内で指定してください。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "尚、文字数が" &
        "多い場合。文字が大きすぎる場合は、一覧画像から文字がはみ出します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "また、xlsx(Excel)出力で、タイトルを" &
        "つける場合は、中央ヘッダー部分に記述されます。")
        '
        'txtTitle_Draw_Text
        '
        Me.txtTitle_Draw_Text.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTitle_Draw_Text.Location = New System.Drawing.Point(252, 18)
        Me.txtTitle_Draw_Text.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTitle_Draw_Text.Name = "txtTitle_Draw_Text"
        Me.txtTitle_Draw_Text.Size = New System.Drawing.Size(355, 26)
        Me.txtTitle_Draw_Text.TabIndex = 34
        Me.ToolTip1.SetToolTip(Me.txtTitle_Draw_Text, "画像の一覧の上部に記入するタイトルの文字列を、255文字以内で指定してください。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "尚、文字数が" &
        "多い場合。文字が大きすぎる場合は、一覧画像から文字がはみ出します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "また、xlsx(Excel)出力で、タイトルを" &
        "つける場合は、中央ヘッダー部分に記述されます。")
        '
        'btnTitle_Draw_Font
        '
        Me.btnTitle_Draw_Font.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnTitle_Draw_Font.Location = New System.Drawing.Point(252, 62)
        Me.btnTitle_Draw_Font.Margin = New System.Windows.Forms.Padding(4)
        Me.btnTitle_Draw_Font.Name = "btnTitle_Draw_Font"
        Me.btnTitle_Draw_Font.Size = New System.Drawing.Size(47, 39)
        Me.btnTitle_Draw_Font.TabIndex = 35
        Me.btnTitle_Draw_Font.Text = "..."
        Me.ToolTip1.SetToolTip(Me.btnTitle_Draw_Font, "タイトルとして一覧画像の上部に付記する文字列のフォントを指定します。")
        Me.btnTitle_Draw_Font.UseVisualStyleBackColor = True
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label42.Location = New System.Drawing.Point(35, 70)
        Me.Label42.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(153, 19)
        Me.Label42.TabIndex = 36
        Me.Label42.Text = "◇タイトルのフォント"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnTitle_Draw_Color
        '
        Me.btnTitle_Draw_Color.BackColor = System.Drawing.Color.Red
        Me.btnTitle_Draw_Color.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnTitle_Draw_Color.Location = New System.Drawing.Point(252, 114)
        Me.btnTitle_Draw_Color.Margin = New System.Windows.Forms.Padding(4)
        Me.btnTitle_Draw_Color.Name = "btnTitle_Draw_Color"
        Me.btnTitle_Draw_Color.Size = New System.Drawing.Size(43, 39)
        Me.btnTitle_Draw_Color.TabIndex = 38
        Me.ToolTip1.SetToolTip(Me.btnTitle_Draw_Color, "タイトルとして一覧画像の上部に付記する文字列の色を指定します。")
        Me.btnTitle_Draw_Color.UseVisualStyleBackColor = False
        '
        'chkTitle_Draw_Flg
        '
        Me.chkTitle_Draw_Flg.AutoSize = True
        Me.chkTitle_Draw_Flg.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkTitle_Draw_Flg.Location = New System.Drawing.Point(10, 26)
        Me.chkTitle_Draw_Flg.Margin = New System.Windows.Forms.Padding(4)
        Me.chkTitle_Draw_Flg.Name = "chkTitle_Draw_Flg"
        Me.chkTitle_Draw_Flg.Size = New System.Drawing.Size(234, 23)
        Me.chkTitle_Draw_Flg.TabIndex = 25
        Me.chkTitle_Draw_Flg.Text = "画像一覧にタイトルをつける"
        Me.ToolTip1.SetToolTip(Me.chkTitle_Draw_Flg, "一覧画像の上部にタイトルの文字列を割り込ませます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Excel出力の場合は、ヘッダー部分にタイトル" &
        "が記述されます。")
        Me.chkTitle_Draw_Flg.UseVisualStyleBackColor = True
        '
        'tabNo5
        '
        Me.tabNo5.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.tabNo5.Controls.Add(Me.TabControl4)
        Me.tabNo5.Controls.Add(Me.Button11)
        Me.tabNo5.Location = New System.Drawing.Point(4, 29)
        Me.tabNo5.Margin = New System.Windows.Forms.Padding(4)
        Me.tabNo5.Name = "tabNo5"
        Me.tabNo5.Size = New System.Drawing.Size(847, 506)
        Me.tabNo5.TabIndex = 4
        Me.tabNo5.Text = "出力設定"
        '
        'TabControl4
        '
        Me.TabControl4.Controls.Add(Me.TabPage7)
        Me.TabControl4.Controls.Add(Me.TabPage8)
        Me.TabControl4.Controls.Add(Me.TabPage9)
        Me.TabControl4.Location = New System.Drawing.Point(26, 12)
        Me.TabControl4.Margin = New System.Windows.Forms.Padding(4)
        Me.TabControl4.Name = "TabControl4"
        Me.TabControl4.SelectedIndex = 0
        Me.TabControl4.Size = New System.Drawing.Size(789, 448)
        Me.TabControl4.TabIndex = 29
        '
        'TabPage7
        '
        Me.TabPage7.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.TabPage7.Controls.Add(Me.Label54)
        Me.TabPage7.Controls.Add(Me.chkCreate_subdir_and_save_flg)
        Me.TabPage7.Controls.Add(Me.Label37)
        Me.TabPage7.Controls.Add(Me.txtSaveFileCName)
        Me.TabPage7.Controls.Add(Me.txtOutput_Path)
        Me.TabPage7.Controls.Add(Me.GroupBox4)
        Me.TabPage7.Controls.Add(Me.Button12)
        Me.TabPage7.Controls.Add(Me.Label36)
        Me.TabPage7.Controls.Add(Me.Button13)
        Me.TabPage7.Location = New System.Drawing.Point(4, 29)
        Me.TabPage7.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage7.Size = New System.Drawing.Size(781, 415)
        Me.TabPage7.TabIndex = 0
        Me.TabPage7.Text = "ファイル設定"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label54.Location = New System.Drawing.Point(63, 151)
        Me.Label54.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(613, 120)
        Me.Label54.TabIndex = 28
        Me.Label54.Text = resources.GetString("Label54.Text")
        '
        'chkCreate_subdir_and_save_flg
        '
        Me.chkCreate_subdir_and_save_flg.AutoSize = True
        Me.chkCreate_subdir_and_save_flg.BackColor = System.Drawing.Color.Transparent
        Me.chkCreate_subdir_and_save_flg.Location = New System.Drawing.Point(61, 70)
        Me.chkCreate_subdir_and_save_flg.Margin = New System.Windows.Forms.Padding(4)
        Me.chkCreate_subdir_and_save_flg.Name = "chkCreate_subdir_and_save_flg"
        Me.chkCreate_subdir_and_save_flg.Size = New System.Drawing.Size(398, 23)
        Me.chkCreate_subdir_and_save_flg.TabIndex = 27
        Me.chkCreate_subdir_and_save_flg.Text = "処理ごとにサブフォルダを生成して、そこに保存する"
        Me.chkCreate_subdir_and_save_flg.UseVisualStyleBackColor = False
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(34, 16)
        Me.Label37.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(217, 32)
        Me.Label37.TabIndex = 14
        Me.Label37.Text = "◇画像の出力先パス"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSaveFileCName
        '
        Me.txtSaveFileCName.Location = New System.Drawing.Point(352, 114)
        Me.txtSaveFileCName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSaveFileCName.Name = "txtSaveFileCName"
        Me.txtSaveFileCName.ReadOnly = True
        Me.txtSaveFileCName.Size = New System.Drawing.Size(330, 26)
        Me.txtSaveFileCName.TabIndex = 15
        Me.ToolTip1.SetToolTip(Me.txtSaveFileCName, resources.GetString("txtSaveFileCName.ToolTip"))
        '
        'txtOutput_Path
        '
        Me.txtOutput_Path.Location = New System.Drawing.Point(355, 16)
        Me.txtOutput_Path.Margin = New System.Windows.Forms.Padding(4)
        Me.txtOutput_Path.Name = "txtOutput_Path"
        Me.txtOutput_Path.ReadOnly = True
        Me.txtOutput_Path.Size = New System.Drawing.Size(353, 26)
        Me.txtOutput_Path.TabIndex = 16
        Me.ToolTip1.SetToolTip(Me.txtOutput_Path, "出力画像が保存されるフォルダを、指定します。")
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.optOutput_Overwrite_Save_Flg2)
        Me.GroupBox4.Controls.Add(Me.optOutput_Overwrite_Save_Flg1)
        Me.GroupBox4.Controls.Add(Me.optOutput_Overwrite_Save_Flg0)
        Me.GroupBox4.Location = New System.Drawing.Point(28, 311)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox4.Size = New System.Drawing.Size(734, 68)
        Me.GroupBox4.TabIndex = 14
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "◇同名ファイルがあった場合の処理"
        Me.ToolTip1.SetToolTip(Me.GroupBox4, resources.GetString("GroupBox4.ToolTip"))
        '
        'optOutput_Overwrite_Save_Flg2
        '
        Me.optOutput_Overwrite_Save_Flg2.AutoSize = True
        Me.optOutput_Overwrite_Save_Flg2.Location = New System.Drawing.Point(527, 31)
        Me.optOutput_Overwrite_Save_Flg2.Margin = New System.Windows.Forms.Padding(4)
        Me.optOutput_Overwrite_Save_Flg2.Name = "optOutput_Overwrite_Save_Flg2"
        Me.optOutput_Overwrite_Save_Flg2.Size = New System.Drawing.Size(153, 23)
        Me.optOutput_Overwrite_Save_Flg2.TabIndex = 0
        Me.optOutput_Overwrite_Save_Flg2.TabStop = True
        Me.optOutput_Overwrite_Save_Flg2.Text = "常に別名で保存"
        Me.optOutput_Overwrite_Save_Flg2.UseVisualStyleBackColor = True
        '
        'optOutput_Overwrite_Save_Flg1
        '
        Me.optOutput_Overwrite_Save_Flg1.AutoSize = True
        Me.optOutput_Overwrite_Save_Flg1.Location = New System.Drawing.Point(299, 31)
        Me.optOutput_Overwrite_Save_Flg1.Margin = New System.Windows.Forms.Padding(4)
        Me.optOutput_Overwrite_Save_Flg1.Name = "optOutput_Overwrite_Save_Flg1"
        Me.optOutput_Overwrite_Save_Flg1.Size = New System.Drawing.Size(113, 23)
        Me.optOutput_Overwrite_Save_Flg1.TabIndex = 0
        Me.optOutput_Overwrite_Save_Flg1.TabStop = True
        Me.optOutput_Overwrite_Save_Flg1.Text = "常に上書き"
        Me.optOutput_Overwrite_Save_Flg1.UseVisualStyleBackColor = True
        '
        'optOutput_Overwrite_Save_Flg0
        '
        Me.optOutput_Overwrite_Save_Flg0.AutoSize = True
        Me.optOutput_Overwrite_Save_Flg0.Location = New System.Drawing.Point(35, 31)
        Me.optOutput_Overwrite_Save_Flg0.Margin = New System.Windows.Forms.Padding(4)
        Me.optOutput_Overwrite_Save_Flg0.Name = "optOutput_Overwrite_Save_Flg0"
        Me.optOutput_Overwrite_Save_Flg0.Size = New System.Drawing.Size(158, 23)
        Me.optOutput_Overwrite_Save_Flg0.TabIndex = 0
        Me.optOutput_Overwrite_Save_Flg0.TabStop = True
        Me.optOutput_Overwrite_Save_Flg0.Text = "その都度、尋ねる"
        Me.optOutput_Overwrite_Save_Flg0.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(715, 15)
        Me.Button12.Margin = New System.Windows.Forms.Padding(4)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(35, 32)
        Me.Button12.TabIndex = 12
        Me.Button12.Text = "..."
        Me.ToolTip1.SetToolTip(Me.Button12, "出力画像が保存されるフォルダを、指定します。")
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(31, 114)
        Me.Label36.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(314, 31)
        Me.Label36.TabIndex = 13
        Me.Label36.Text = "◇出力画像ファイル名・接頭語"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(690, 112)
        Me.Button13.Margin = New System.Windows.Forms.Padding(4)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(58, 32)
        Me.Button13.TabIndex = 12
        Me.Button13.Text = "..."
        Me.ToolTip1.SetToolTip(Me.Button13, resources.GetString("Button13.ToolTip"))
        Me.Button13.UseVisualStyleBackColor = True
        '
        'TabPage8
        '
        Me.TabPage8.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.TabPage8.Controls.Add(Me.GroupBox2)
        Me.TabPage8.Controls.Add(Me.NumPDF_Output_Version_Flg)
        Me.TabPage8.Controls.Add(Me.GroupBox10)
        Me.TabPage8.Controls.Add(Me.Label39)
        Me.TabPage8.Controls.Add(Me.trkJpg_Quality_Flg)
        Me.TabPage8.Controls.Add(Me.Label38)
        Me.TabPage8.Location = New System.Drawing.Point(4, 24)
        Me.TabPage8.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage8.Size = New System.Drawing.Size(781, 420)
        Me.TabPage8.TabIndex = 1
        Me.TabPage8.Text = "形式設定"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.optOutput_Image_Format4)
        Me.GroupBox2.Controls.Add(Me.optOutput_Image_Format3)
        Me.GroupBox2.Controls.Add(Me.optOutput_Image_Format2)
        Me.GroupBox2.Controls.Add(Me.optOutput_Image_Format1)
        Me.GroupBox2.Controls.Add(Me.optOutput_Image_Format6)
        Me.GroupBox2.Controls.Add(Me.optOutput_Image_Format5)
        Me.GroupBox2.Controls.Add(Me.optOutput_Image_Format0)
        Me.GroupBox2.Location = New System.Drawing.Point(22, 21)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Size = New System.Drawing.Size(734, 68)
        Me.GroupBox2.TabIndex = 26
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "◇出力画像形式"
        Me.ToolTip1.SetToolTip(Me.GroupBox2, "出力する画像の形式を、指定します。")
        '
        'optOutput_Image_Format4
        '
        Me.optOutput_Image_Format4.AutoSize = True
        Me.optOutput_Image_Format4.Location = New System.Drawing.Point(374, 32)
        Me.optOutput_Image_Format4.Margin = New System.Windows.Forms.Padding(4)
        Me.optOutput_Image_Format4.Name = "optOutput_Image_Format4"
        Me.optOutput_Image_Format4.Size = New System.Drawing.Size(51, 23)
        Me.optOutput_Image_Format4.TabIndex = 0
        Me.optOutput_Image_Format4.TabStop = True
        Me.optOutput_Image_Format4.Text = "pdf"
        Me.ToolTip1.SetToolTip(Me.optOutput_Image_Format4, "ＰＤＦファイルが作成されます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "もしかしたら、ソフトによっては、ここで作られたＰＤＦ" &
        "は" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "破損ファイルとして、扱われる可能性がございます。予め、ご了承ください。")
        Me.optOutput_Image_Format4.UseVisualStyleBackColor = True
        '
        'optOutput_Image_Format3
        '
        Me.optOutput_Image_Format3.AutoSize = True
        Me.optOutput_Image_Format3.Location = New System.Drawing.Point(288, 32)
        Me.optOutput_Image_Format3.Margin = New System.Windows.Forms.Padding(4)
        Me.optOutput_Image_Format3.Name = "optOutput_Image_Format3"
        Me.optOutput_Image_Format3.Size = New System.Drawing.Size(55, 23)
        Me.optOutput_Image_Format3.TabIndex = 0
        Me.optOutput_Image_Format3.TabStop = True
        Me.optOutput_Image_Format3.Text = "png"
        Me.optOutput_Image_Format3.UseVisualStyleBackColor = True
        '
        'optOutput_Image_Format2
        '
        Me.optOutput_Image_Format2.AutoSize = True
        Me.optOutput_Image_Format2.Location = New System.Drawing.Point(208, 32)
        Me.optOutput_Image_Format2.Margin = New System.Windows.Forms.Padding(4)
        Me.optOutput_Image_Format2.Name = "optOutput_Image_Format2"
        Me.optOutput_Image_Format2.Size = New System.Drawing.Size(46, 23)
        Me.optOutput_Image_Format2.TabIndex = 0
        Me.optOutput_Image_Format2.TabStop = True
        Me.optOutput_Image_Format2.Text = "gif"
        Me.optOutput_Image_Format2.UseVisualStyleBackColor = True
        '
        'optOutput_Image_Format1
        '
        Me.optOutput_Image_Format1.AutoSize = True
        Me.optOutput_Image_Format1.Location = New System.Drawing.Point(128, 31)
        Me.optOutput_Image_Format1.Margin = New System.Windows.Forms.Padding(4)
        Me.optOutput_Image_Format1.Name = "optOutput_Image_Format1"
        Me.optOutput_Image_Format1.Size = New System.Drawing.Size(49, 23)
        Me.optOutput_Image_Format1.TabIndex = 0
        Me.optOutput_Image_Format1.TabStop = True
        Me.optOutput_Image_Format1.Text = "jpg"
        Me.optOutput_Image_Format1.UseVisualStyleBackColor = True
        '
        'optOutput_Image_Format6
        '
        Me.optOutput_Image_Format6.AutoSize = True
        Me.optOutput_Image_Format6.Location = New System.Drawing.Point(588, 31)
        Me.optOutput_Image_Format6.Margin = New System.Windows.Forms.Padding(4)
        Me.optOutput_Image_Format6.Name = "optOutput_Image_Format6"
        Me.optOutput_Image_Format6.Size = New System.Drawing.Size(72, 23)
        Me.optOutput_Image_Format6.TabIndex = 0
        Me.optOutput_Image_Format6.TabStop = True
        Me.optOutput_Image_Format6.Text = "WebP"
        Me.optOutput_Image_Format6.UseVisualStyleBackColor = True
        '
        'optOutput_Image_Format5
        '
        Me.optOutput_Image_Format5.AutoSize = True
        Me.optOutput_Image_Format5.Location = New System.Drawing.Point(453, 31)
        Me.optOutput_Image_Format5.Margin = New System.Windows.Forms.Padding(4)
        Me.optOutput_Image_Format5.Name = "optOutput_Image_Format5"
        Me.optOutput_Image_Format5.Size = New System.Drawing.Size(114, 23)
        Me.optOutput_Image_Format5.TabIndex = 0
        Me.optOutput_Image_Format5.TabStop = True
        Me.optOutput_Image_Format5.Text = "xlsx(Excel)"
        Me.ToolTip1.SetToolTip(Me.optOutput_Image_Format5, resources.GetString("optOutput_Image_Format5.ToolTip"))
        Me.optOutput_Image_Format5.UseVisualStyleBackColor = True
        '
        'optOutput_Image_Format0
        '
        Me.optOutput_Image_Format0.AutoSize = True
        Me.optOutput_Image_Format0.Location = New System.Drawing.Point(24, 31)
        Me.optOutput_Image_Format0.Margin = New System.Windows.Forms.Padding(4)
        Me.optOutput_Image_Format0.Name = "optOutput_Image_Format0"
        Me.optOutput_Image_Format0.Size = New System.Drawing.Size(59, 23)
        Me.optOutput_Image_Format0.TabIndex = 0
        Me.optOutput_Image_Format0.TabStop = True
        Me.optOutput_Image_Format0.Text = "bmp"
        Me.optOutput_Image_Format0.UseVisualStyleBackColor = True
        '
        'NumPDF_Output_Version_Flg
        '
        Me.NumPDF_Output_Version_Flg.DecimalPlaces = 1
        Me.NumPDF_Output_Version_Flg.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumPDF_Output_Version_Flg.Location = New System.Drawing.Point(332, 185)
        Me.NumPDF_Output_Version_Flg.Margin = New System.Windows.Forms.Padding(8, 10, 8, 10)
        Me.NumPDF_Output_Version_Flg.Maximum = New Decimal(New Integer() {17, 0, 0, 65536})
        Me.NumPDF_Output_Version_Flg.Minimum = New Decimal(New Integer() {13, 0, 0, 65536})
        Me.NumPDF_Output_Version_Flg.Name = "NumPDF_Output_Version_Flg"
        Me.NumPDF_Output_Version_Flg.Size = New System.Drawing.Size(147, 26)
        Me.NumPDF_Output_Version_Flg.TabIndex = 28
        Me.NumPDF_Output_Version_Flg.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.NumPDF_Output_Version_Flg, "出力するPDFに付けるバージョンを指定します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "数値が小さいほど、古いバージョンの" &
        "PDFファイルとして扱われます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ソフトによっては、扱えるバージョンが限られるので、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "それに、" &
        "あわせて設定してください。")
        Me.NumPDF_Output_Version_Flg.Value = New Decimal(New Integer() {15, 0, 0, 65536})
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.optExcel_Shape_Waku_Flg1)
        Me.GroupBox10.Controls.Add(Me.optExcel_Shape_Waku_Flg0)
        Me.GroupBox10.Location = New System.Drawing.Point(22, 255)
        Me.GroupBox10.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox10.Size = New System.Drawing.Size(733, 68)
        Me.GroupBox10.TabIndex = 28
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "◇xlsx(Excel)・ワークシート内での枠線の表現方法"
        '
        'optExcel_Shape_Waku_Flg1
        '
        Me.optExcel_Shape_Waku_Flg1.AutoSize = True
        Me.optExcel_Shape_Waku_Flg1.Location = New System.Drawing.Point(20, 31)
        Me.optExcel_Shape_Waku_Flg1.Margin = New System.Windows.Forms.Padding(4)
        Me.optExcel_Shape_Waku_Flg1.Name = "optExcel_Shape_Waku_Flg1"
        Me.optExcel_Shape_Waku_Flg1.Size = New System.Drawing.Size(100, 23)
        Me.optExcel_Shape_Waku_Flg1.TabIndex = 0
        Me.optExcel_Shape_Waku_Flg1.TabStop = True
        Me.optExcel_Shape_Waku_Flg1.Text = "図の枠線"
        Me.ToolTip1.SetToolTip(Me.optExcel_Shape_Waku_Flg1, "画像のShapeに枠線が付けられます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "自由な線のサイズが設定できて、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) &
        "画像が、セルと同サイズになるので、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "画像の伸縮がセルの伸縮にも追従するようになります。")
        Me.optExcel_Shape_Waku_Flg1.UseVisualStyleBackColor = True
        '
        'optExcel_Shape_Waku_Flg0
        '
        Me.optExcel_Shape_Waku_Flg0.AutoSize = True
        Me.optExcel_Shape_Waku_Flg0.Location = New System.Drawing.Point(288, 31)
        Me.optExcel_Shape_Waku_Flg0.Margin = New System.Windows.Forms.Padding(4)
        Me.optExcel_Shape_Waku_Flg0.Name = "optExcel_Shape_Waku_Flg0"
        Me.optExcel_Shape_Waku_Flg0.Size = New System.Drawing.Size(191, 23)
        Me.optExcel_Shape_Waku_Flg0.TabIndex = 0
        Me.optExcel_Shape_Waku_Flg0.TabStop = True
        Me.optExcel_Shape_Waku_Flg0.Text = "セルの罫線(最大3px)"
        Me.ToolTip1.SetToolTip(Me.optExcel_Shape_Waku_Flg0, "画像に枠線が付かず、セルの罫線にて区切られます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "セルの罫線には、太さの限界があります。(3ピクセル)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) &
        "セルの罫線は画像より背面に描画されるため、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "画像は、セルよりも一回り小さく配置されます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "そのため、セ" &
        "ルを拡大した際に、画像はそれに追従しません。")
        Me.optExcel_Shape_Waku_Flg0.UseVisualStyleBackColor = True
        '
        'Label39
        '
        Me.Label39.Location = New System.Drawing.Point(28, 121)
        Me.Label39.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(296, 32)
        Me.Label39.TabIndex = 25
        Me.Label39.Text = "◇jpg/pdf/xlsx画像の品質："
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'trkJpg_Quality_Flg
        '
        Me.trkJpg_Quality_Flg.Location = New System.Drawing.Point(332, 124)
        Me.trkJpg_Quality_Flg.Margin = New System.Windows.Forms.Padding(8, 10, 8, 10)
        Me.trkJpg_Quality_Flg.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.trkJpg_Quality_Flg.Name = "trkJpg_Quality_Flg"
        Me.trkJpg_Quality_Flg.Size = New System.Drawing.Size(147, 26)
        Me.trkJpg_Quality_Flg.TabIndex = 27
        Me.trkJpg_Quality_Flg.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.trkJpg_Quality_Flg, "出力する際に、jpg画像の品質を指定します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "数値が小さいほど、荒く軽いファイルになります。")
        Me.trkJpg_Quality_Flg.Value = New Decimal(New Integer() {75, 0, 0, 0})
        '
        'Label38
        '
        Me.Label38.Location = New System.Drawing.Point(28, 182)
        Me.Label38.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(250, 32)
        Me.Label38.TabIndex = 24
        Me.Label38.Text = "◇出力PDFのバージョン："
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage9
        '
        Me.TabPage9.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.TabPage9.Controls.Add(Me.chkOutput_Image_90Rotate_Flg)
        Me.TabPage9.Controls.Add(Me.chkExifOrientation_Flg)
        Me.TabPage9.Controls.Add(Me.chkOutput_Tatenaga_Rotate_Flg)
        Me.TabPage9.Location = New System.Drawing.Point(4, 24)
        Me.TabPage9.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage9.Size = New System.Drawing.Size(781, 420)
        Me.TabPage9.TabIndex = 2
        Me.TabPage9.Text = "回転設定"
        '
        'chkOutput_Image_90Rotate_Flg
        '
        Me.chkOutput_Image_90Rotate_Flg.AutoSize = True
        Me.chkOutput_Image_90Rotate_Flg.Location = New System.Drawing.Point(46, 240)
        Me.chkOutput_Image_90Rotate_Flg.Margin = New System.Windows.Forms.Padding(4)
        Me.chkOutput_Image_90Rotate_Flg.Name = "chkOutput_Image_90Rotate_Flg"
        Me.chkOutput_Image_90Rotate_Flg.Size = New System.Drawing.Size(409, 23)
        Me.chkOutput_Image_90Rotate_Flg.TabIndex = 12
        Me.chkOutput_Image_90Rotate_Flg.Text = "サムネイルの一覧画像を、270度回転して出力する"
        Me.ToolTip1.SetToolTip(Me.chkOutput_Image_90Rotate_Flg, "このソフトで作成したサムネイルの一覧画像を、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右に270度回転させて出力する際に指定します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "○「出力" &
        "設定１」タブの「縦長の画像は、横に倒したサムネイルとする」機能と併用すると" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "縦長で揃った「まとめた画像」が作成できます。")
        Me.chkOutput_Image_90Rotate_Flg.UseVisualStyleBackColor = True
        '
        'chkExifOrientation_Flg
        '
        Me.chkExifOrientation_Flg.AutoSize = True
        Me.chkExifOrientation_Flg.Location = New System.Drawing.Point(46, 49)
        Me.chkExifOrientation_Flg.Margin = New System.Windows.Forms.Padding(4)
        Me.chkExifOrientation_Flg.Name = "chkExifOrientation_Flg"
        Me.chkExifOrientation_Flg.Size = New System.Drawing.Size(333, 23)
        Me.chkExifOrientation_Flg.TabIndex = 26
        Me.chkExifOrientation_Flg.Text = "EXIFの情報に基づいて画像を回転させる"
        Me.ToolTip1.SetToolTip(Me.chkExifOrientation_Flg, "画像に含まれるEXIFの情報にあわせて回転したサムネイルとして出力します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "スマー" &
        "トフォンの写真などで、回転がおかしい場合などは、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ここの設定を入れたり、外したりして試して下さい。")
        Me.chkExifOrientation_Flg.UseVisualStyleBackColor = True
        '
        'chkOutput_Tatenaga_Rotate_Flg
        '
        Me.chkOutput_Tatenaga_Rotate_Flg.AutoSize = True
        Me.chkOutput_Tatenaga_Rotate_Flg.Location = New System.Drawing.Point(46, 142)
        Me.chkOutput_Tatenaga_Rotate_Flg.Margin = New System.Windows.Forms.Padding(4)
        Me.chkOutput_Tatenaga_Rotate_Flg.Name = "chkOutput_Tatenaga_Rotate_Flg"
        Me.chkOutput_Tatenaga_Rotate_Flg.Size = New System.Drawing.Size(351, 23)
        Me.chkOutput_Tatenaga_Rotate_Flg.TabIndex = 27
        Me.chkOutput_Tatenaga_Rotate_Flg.Text = "縦長の画像は、横に倒したサムネイルとする"
        Me.ToolTip1.SetToolTip(Me.chkOutput_Tatenaga_Rotate_Flg, "縦長の画像は、右に90度横に倒したサムネイルとして出力します。")
        Me.chkOutput_Tatenaga_Rotate_Flg.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(850, 425)
        Me.Button11.Margin = New System.Windows.Forms.Padding(4)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(27, 24)
        Me.Button11.TabIndex = 11
        Me.Button11.Text = "..."
        Me.Button11.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(885, 26)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(336, 493)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 7
        Me.PictureBox1.TabStop = False
        '
        'btnNext
        '
        Me.btnNext.BackColor = System.Drawing.Color.LemonChiffon
        Me.btnNext.Enabled = False
        Me.btnNext.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnNext.Location = New System.Drawing.Point(678, 9)
        Me.btnNext.Margin = New System.Windows.Forms.Padding(4)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(168, 35)
        Me.btnNext.TabIndex = 1
        Me.btnNext.Text = "次へ > "
        Me.ToolTip1.SetToolTip(Me.btnNext, "次のステップに進みます")
        Me.btnNext.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(14, 8)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(319, 19)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "画像一覧の画像の簡易作成ウィザード"
        '
        'btnPreview
        '
        Me.btnPreview.BackColor = System.Drawing.Color.Salmon
        Me.btnPreview.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnPreview.Location = New System.Drawing.Point(901, 526)
        Me.btnPreview.Margin = New System.Windows.Forms.Padding(4)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(274, 42)
        Me.btnPreview.TabIndex = 15
        Me.btnPreview.Text = "現在の詳細のプレビュー"
        Me.ToolTip1.SetToolTip(Me.btnPreview, "現在のウイザードで設定している内容を" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "実際に画像ファイルを利用して、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "その一枚目を作成して" &
        "プレビューすることができます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "※このプレビューの表示までには時間が掛かります。")
        Me.btnPreview.UseVisualStyleBackColor = False
        '
        'btnBack
        '
        Me.btnBack.BackColor = System.Drawing.SystemColors.Control
        Me.btnBack.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnBack.Location = New System.Drawing.Point(489, 9)
        Me.btnBack.Margin = New System.Windows.Forms.Padding(4)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(168, 35)
        Me.btnBack.TabIndex = 1
        Me.btnBack.Text = "閉じる"
        Me.ToolTip1.SetToolTip(Me.btnBack, "前のステップに戻ります")
        Me.btnBack.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancel.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(870, 9)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(168, 35)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "キャンセル"
        Me.ToolTip1.SetToolTip(Me.btnCancel, "画像一覧の画像の簡易作成ウィザードを終了します。")
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.btnBack)
        Me.Panel2.Controls.Add(Me.btnNext)
        Me.Panel2.Controls.Add(Me.btnCancel)
        Me.Panel2.Location = New System.Drawing.Point(30, 576)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1191, 52)
        Me.Panel2.TabIndex = 16
        '
        'frmWizard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1264, 641)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.btnPreview)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmWizard"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmWizard"
        Me.TabControl1.ResumeLayout(False)
        Me.tabNo1.ResumeLayout(False)
        Me.tabNo1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.tabNo2.ResumeLayout(False)
        Me.tabNo2.PerformLayout()
        Me.tabNo3.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.numBlank_SpaceR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numBlank_SpaceL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numBlank_SpaceB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numBlank_SpaceT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numthumbnail_Blank_Space, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numOutput_yoko, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numOutput_tate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.numBorder, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        CType(Me.numBikouRan_Bold, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numBikouRan_width, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numBikouRan_Rows, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabNo4.ResumeLayout(False)
        Me.TabControl3.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        CType(Me.numthumbnail_Rinkaku_color_width, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.grpTitle_Draw_Flg.ResumeLayout(False)
        Me.grpTitle_Draw_Flg.PerformLayout()
        Me.panelTitle_Draw_Flg.ResumeLayout(False)
        Me.panelTitle_Draw_Flg.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.tabNo5.ResumeLayout(False)
        Me.TabControl4.ResumeLayout(False)
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.TabPage8.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.NumPDF_Output_Version_Flg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        CType(Me.trkJpg_Quality_Flg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage9.ResumeLayout(False)
        Me.TabPage9.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
