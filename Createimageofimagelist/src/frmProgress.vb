''' <summary>
''' Progress window for image output: it lets the user request cancellation by setting a shared
''' flag, and a timer shows a shared status string every 800 ms. Loading sets the title, font and
''' language and starts the timer; closing stops it.
''' </summary>
Public Class frmProgress


    Private First_tick As Boolean = False

    Protected Overrides ReadOnly Property CreateParams As CreateParams
        Get
            Dim cp = MyBase.CreateParams
            cp.ClassStyle = (cp.ClassStyle Or &H200)
            Return cp
        End Get
    End Property


    Private Sub frm処理進行表示_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' If reading the product name or icon throws, the title falls back to the plain caption.
        Try
            Me.Text = Application.ProductName & " 処理進行表示"
            Me.Icon = My.Resources._2012_08_24_tsu_122
        Catch ex As Exception
            '例外が発生したときの処理
            Me.Text = "処理進行表示"

        End Try


        Font_Change_Sub(Me, Mono_Runtime_FontName)
        If English_lang_Flg = True Then Text_English_Change(Me)

        Button1.Enabled = True

        Label1.Text = ""
        Label2.Text = ""

        ' The first tick activates the form once it is actually shown.
        First_tick = True
        Timer1.Interval = 800
        Timer1.Enabled = True
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim Dialog_result As DialogResult
        Dialog_result = MessageBox.Show(If(Not English_lang_Flg, "処理を、中止しますか？", Message_English_Change(178)),
                                        "処理中止の確認",
                                        MessageBoxButtons.YesNo,
                                        MessageBoxIcon.Warning,
                                        MessageBoxDefaultButton.Button2)

        If Dialog_result = Windows.Forms.DialogResult.Yes Then
            ' Disabling the button means confirmation is asked at most once; nothing here clears
            ' the flag again.
            Button1.Enabled = False
            Output_Image_Make_Cancel_Flg = True
        End If

    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        '実際にフォーム上に表示されるまでは、試しても無効！
        If First_tick = True Then
            Me.Activate()
            First_tick = False

        End If


        ' Read on each tick, so the label can lag the real state by up to 800 ms.
        Label2.Text = Output_State_Str
    End Sub

    Private Sub frm処理進行表示_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Stops further ticks from updating a closing form.
        Timer1.Enabled = False
    End Sub
End Class
