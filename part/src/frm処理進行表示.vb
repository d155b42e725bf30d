' Progress dialog whose title-bar close button is disabled, so the user can stop the work only
' through the cancel button. Confirming the cancel disables that button and sets the shared flag
' mod出力画像作成.Output_Image_Make_Cancel_Flg.
Imports System
Imports System.Drawing
Imports System.Drawing.Bitmap
Imports System.Drawing.Imaging

Public Class frm処理進行表示

    ' タイトルバーの閉じるボタンを無効にする
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' CS_NOCLOSE is a window class style, so it takes effect when the window handle is
            ' created.
            Const CS_NOCLOSE As Integer = &H200
            cp.ClassStyle = cp.ClassStyle Or CS_NOCLOSE  ' 閉じるボタンを無効にする
            Return cp
        End Get
    End Property

    Private Sub frm処理進行表示_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            ' タイトルバー
            Me.Text = Application.ProductName & " 処理進行表示"

            ' フォームに表示するアイコン
            Me.Icon = My.Resources._2012_08_24_津_12

        Catch ex As Exception
            ' If loading the icon throws, this also replaces a title that was already set.
            Me.Text = "処理進行表示"
        End Try

        ' 中止ボタンは、有効にしておく
        Me.Button1.Enabled = True

        ' Labelは、クリア
        Me.Label1.Text = ""
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Button2 is the default, so pressing Enter answers No.
        If MessageBox.Show("処理を、中止しますか？", "処理中止の確認", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            ' 処理を、中止する
            ' [中止ボタンは、押せないようにする]
            '　なお、この中止ボタンは、Form上だけで有効な機能でです。
            Me.Button1.Enabled = False

            ' The form stops nothing itself; the cancel request exists only in this shared flag.
            mod出力画像作成.Output_Image_Make_Cancel_Flg = True


        End If

    End Sub

End Class
