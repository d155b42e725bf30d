' Form1's construction and teardown: the constructor builds the controls, and the Dispose override
' frees the component container. It also declares two flags that start False and a temp file path
' built in the system temp folder.
Option Explicit On
Imports System.IO.Directory
Imports System.Drawing.Drawing2D
Imports System.IO.Path
Imports System.Windows.Forms
Imports System.Drawing.Text
Imports System.Net.WebRequestMethods
Imports System.Drawing.Imaging
Imports Microsoft.VisualBasic.ApplicationServices
Imports System.Runtime.CompilerServices
Imports System.Runtime.InteropServices

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。

    Private form_Open_Flg As Boolean = False

    'ラジオボタンの文字列を一時的に保存する一時ファイル(パス付きファイル名)
    '20250121追加
    Private bfWizard_tempFileName As String = Combine(GetTempPath(), "tage_img_list_bfWizard.tmp")

    '20250126追加

    Private ReLoad_Flg As Boolean = False

    ''' <summary>
    ''' Field initializers, including the temp path, have already run before InitializeComponent is
    ''' called here.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit dispose, and only when the container
            ' exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base form is disposed even if releasing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
