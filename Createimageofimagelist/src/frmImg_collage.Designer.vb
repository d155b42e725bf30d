<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImg_collage
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Label1 = New Label()
        ListBox1 = New ListBox()
        Button1 = New Button()
        Button2 = New Button()
        Label2 = New Label()
        numcollage_Moto_bmp_Size = New NumericUpDown()
        Label3 = New Label()
        numcollage_Convert_Image_Size = New NumericUpDown()
        chkcollage_Syori_Type1_Flg = New CheckBox()
        Button3 = New Button()
        Button4 = New Button()
        CType(numcollage_Moto_bmp_Size, ComponentModel.ISupportInitialize).BeginInit()
        CType(numcollage_Convert_Image_Size, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' Label1
        ' 
        Label1.AutoSize = True
        Label1.Location = New Point(12, 9)
        Label1.Name = "Label1"
        Label1.Size = New Size(269, 12)
        Label1.TabIndex = 0
        Label1.Text = "◇コラージュ画像にする画像の入ったフォルダ"
        ' 
        ' ListBox1
        ' 
        ListBox1.HorizontalScrollbar = True
        ListBox1.ItemHeight = 12
        ListBox1.Location = New Point(14, 28)
        ListBox1.Name = "ListBox1"
        ListBox1.SelectionMode = SelectionMode.MultiExtended
        ListBox1.Size = New Size(446, 184)
        ListBox1.TabIndex = 1
        ' 
        ' Button1
        ' 
        Button1.Location = New Point(14, 220)
        Button1.Name = "Button1"
        Button1.Size = New Size(130, 27)
        Button1.TabIndex = 2
        Button1.Text = "フォルダの追加"
        Button1.UseVisualStyleBackColor = True
        ' 
        ' Button2
        ' 
        Button2.Location = New Point(150, 220)
        Button2.Name = "Button2"
        Button2.Size = New Size(130, 27)
        Button2.TabIndex = 3
        Button2.Text = "選択項目の削除"
        Button2.UseVisualStyleBackColor = True
        ' 
        ' Label2
        ' 
        Label2.AutoSize = True
        Label2.Location = New Point(12, 262)
        Label2.Name = "Label2"
        Label2.Size = New Size(197, 12)
        Label2.TabIndex = 4
        Label2.Text = "◇作成するコラージュ画像のサイズ(px)"
        ' 
        ' numcollage_Moto_bmp_Size
        ' 
        numcollage_Moto_bmp_Size.Location = New Point(300, 258)
        numcollage_Moto_bmp_Size.Maximum = New Decimal(New Integer() {9000, 0, 0, 0})
        numcollage_Moto_bmp_Size.Minimum = New Decimal(New Integer() {8, 0, 0, 0})
        numcollage_Moto_bmp_Size.Name = "numcollage_Moto_bmp_Size"
        numcollage_Moto_bmp_Size.Size = New Size(80, 19)
        numcollage_Moto_bmp_Size.TabIndex = 5
        numcollage_Moto_bmp_Size.Value = New Decimal(New Integer() {128, 0, 0, 0})
        ' 
        ' Label3
        ' 
        Label3.AutoSize = True
        Label3.Location = New Point(12, 288)
        Label3.Name = "Label3"
        Label3.Size = New Size(197, 12)
        Label3.TabIndex = 6
        Label3.Text = "◇コラージュの１つの画像のサイズ(px)"
        ' 
        ' numcollage_Convert_Image_Size
        ' 
        numcollage_Convert_Image_Size.Location = New Point(300, 284)
        numcollage_Convert_Image_Size.Maximum = New Decimal(New Integer() {9000, 0, 0, 0})
        numcollage_Convert_Image_Size.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        numcollage_Convert_Image_Size.Name = "numcollage_Convert_Image_Size"
        numcollage_Convert_Image_Size.Size = New Size(80, 19)
        numcollage_Convert_Image_Size.TabIndex = 7
        numcollage_Convert_Image_Size.Value = New Decimal(New Integer() {32, 0, 0, 0})
        ' 
        ' chkcollage_Syori_Type1_Flg
        ' 
        chkcollage_Syori_Type1_Flg.AutoSize = True
        chkcollage_Syori_Type1_Flg.Location = New Point(14, 314)
        chkcollage_Syori_Type1_Flg.Name = "chkcollage_Syori_Type1_Flg"
        chkcollage_Syori_Type1_Flg.Size = New Size(245, 16)
        chkcollage_Syori_Type1_Flg.TabIndex = 8
        chkcollage_Syori_Type1_Flg.Text = "フォルダごとに、１枚のコラージュ画像を作成する"
        chkcollage_Syori_Type1_Flg.UseVisualStyleBackColor = True
        ' 
        ' Button3
        ' 
        Button3.Location = New Point(224, 344)
        Button3.Name = "Button3"
        Button3.Size = New Size(115, 33)
        Button3.TabIndex = 9
        Button3.Text = "作成開始"
        Button3.UseVisualStyleBackColor = True
        ' 
        ' Button4
        ' 
        Button4.Location = New Point(345, 344)
        Button4.Name = "Button4"
        Button4.Size = New Size(115, 33)
        Button4.TabIndex = 10
        Button4.Text = "閉じる"
        Button4.UseVisualStyleBackColor = True
        ' 
        ' frmImg_collage
        ' 
        AutoScaleDimensions = New SizeF(6F, 12F)
        AutoScaleMode = AutoScaleMode.Font
        ClientSize = New Size(474, 389)
        Controls.Add(Button4)
        Controls.Add(Button3)
        Controls.Add(chkcollage_Syori_Type1_Flg)
        Controls.Add(numcollage_Convert_Image_Size)
        Controls.Add(Label3)
        Controls.Add(numcollage_Moto_bmp_Size)
        Controls.Add(Label2)
        Controls.Add(Button2)
        Controls.Add(Button1)
        Controls.Add(ListBox1)
        Controls.Add(Label1)
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        Name = "frmImg_collage"
        StartPosition = FormStartPosition.CenterScreen
        Text = "簡易コラージュ画像作成機能"
        CType(numcollage_Moto_bmp_Size, ComponentModel.ISupportInitialize).EndInit()
        CType(numcollage_Convert_Image_Size, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
        PerformLayout()
    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents ListBox1 As ListBox
    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents numcollage_Moto_bmp_Size As NumericUpDown
    Friend WithEvents Label3 As Label
    Friend WithEvents numcollage_Convert_Image_Size As NumericUpDown
    Friend WithEvents chkcollage_Syori_Type1_Flg As CheckBox
    Friend WithEvents Button3 As Button
    Friend WithEvents Button4 As Button
End Class
