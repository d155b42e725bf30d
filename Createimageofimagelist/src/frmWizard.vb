' Declares designer-generated parts of this form: two controls that raise events, plus
' per-instance state for drag-and-drop and for opening, shared with the class's other partial
' declarations.
Imports System.Web
Imports Microsoft.VisualBasic.ApplicationServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmWizard
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents chkCreate_subdir_and_save_flg As CheckBox
    Friend WithEvents Label54 As Label

#Region "ドラッグ＆ドロップ関係"
    Dim ListBox1_SuspendLayout_Flg As Boolean
    ''' <summary>
    ''' Stays Nothing until assigned, so code must check it before indexing.
    ''' </summary>
    Dim D_D_GetString() As String
    Dim D_D_Timer As Timer
#End Region
    '開く
    Dim form_Open_Flg As Boolean
    Dim bf_SelectedTabName As String
    Dim bf_sender As RadioButton
End Class
