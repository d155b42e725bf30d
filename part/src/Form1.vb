' Designer-style partial class for a Windows Forms form that declares its controls as event-bound
' fields, holds a few private state values, and releases its component container on disposal.
' Because the fields are declared WithEvents, handlers in this class that use Handles clauses stay
' attached even when a field is assigned a new control instance.
Imports System.Runtime.InteropServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each radio button is a separate field, so code that reads a selection has to check them one
    ''' by one rather than through an index.
    ''' </summary>
    Friend WithEvents optstr_Inner_Position0 As System.Windows.Forms.RadioButton
    Friend WithEvents optstr_Inner_Position2 As System.Windows.Forms.RadioButton
    Friend WithEvents optstr_Inner_Position3 As System.Windows.Forms.RadioButton
    Friend WithEvents optstr_Inner_Position4 As System.Windows.Forms.RadioButton
    Friend WithEvents optstr_Inner_Position5 As System.Windows.Forms.RadioButton
    Friend WithEvents optstr_Inner_Position6 As System.Windows.Forms.RadioButton
    Friend WithEvents optstr_Inner_Position7 As System.Windows.Forms.RadioButton
    Friend WithEvents optstr_Inner_Position8 As System.Windows.Forms.RadioButton
    Friend WithEvents 現在の設定を保存するToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 保存した設定を読み込むToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnFolder_search_Stop_Flg As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents chkTitle_Draw_Flg As System.Windows.Forms.CheckBox
    Friend WithEvents grpTitle_Draw_Flg As System.Windows.Forms.GroupBox
    Friend WithEvents txtTitle_Draw_Text As System.Windows.Forms.TextBox
    Friend WithEvents btnTitle_Draw_Color As System.Windows.Forms.Button
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents btnTitle_Draw_Font As System.Windows.Forms.Button
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents optTitle_Draw_Page0 As System.Windows.Forms.RadioButton
    Friend WithEvents optTitle_Draw_Page1 As System.Windows.Forms.RadioButton
    Friend WithEvents optTitle_Draw_Page2 As System.Windows.Forms.RadioButton
    Friend WithEvents btnOutput_Background_Color As System.Windows.Forms.Button
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents コラージュ画像作成機能ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkOutput_Tatenaga_Rotate_Flg As System.Windows.Forms.CheckBox
    Friend WithEvents rdowaku_info_str_Flg3 As System.Windows.Forms.RadioButton
    Friend WithEvents chkOutput_Image_90Rotate_Flg As System.Windows.Forms.CheckBox
    Friend WithEvents chkExifOrientation_Flg As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Both Boolean flags start False when the form is constructed, so any logic that depends on
    ''' them sees the False state until code sets them.
    ''' </summary>
    Dim form_Open_Flg As Boolean = False
    ''' <summary>
    ''' This array and the timer below are Nothing until they are assigned, so code must check for
    ''' Nothing before using them.
    ''' </summary>
    Private D_D_GetString() As String
    Private D_D_Timer As Timer
    Dim ReLoad_Flg As Boolean = False

    ''' <summary>
    ''' InitializeComponent runs first, so the control fields are only assigned after it returns.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally ensures the base form is still disposed even if disposing the container
        ' throws.
        Try
            ' When disposing is False, the call comes from finalization and the container is
            ' skipped; it is also skipped when it was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
