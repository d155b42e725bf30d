''' <summary>
''' 入力ボックス。InputBox_Show ( modINI ) から表示され、
''' InputBox_text / InputBox_title / InputBox_default_str を表示して、OK で InputBox_Str に入力値を返す。
''' </summary>
Public Class frmInputBox

    Private Sub frmInputBox_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Me.Icon = My.Resources._2012_08_24_tsu_122
        Catch ex As Exception
        End Try

        Font_Change_Sub(Me, Mono_Runtime_FontName)
        If English_lang_Flg = True Then Text_English_Change(Me)
    End Sub

    '既定のインスタンスは使い回されるので、表示されるたびに現在の値を表示する
    Private Sub frmInputBox_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        ' Runs only when the form becomes visible, not when it hides.
        If Not Me.Visible Then Exit Sub

        Me.Text = InputBox_title
        Label1.Text = InputBox_text
        TextBox1.Text = InputBox_default_str
        ' The default text is selected so that typing replaces it.
        TextBox1.SelectAll()
        TextBox1.Focus()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        InputBox_Str = TextBox1.Text
        ' Setting DialogResult closes a dialog shown modally.
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Cancel leaves InputBox_Str empty, so the caller reads an empty string.
        InputBox_Str = ""
    End Sub

End Class
