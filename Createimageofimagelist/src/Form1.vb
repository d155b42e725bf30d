' Partial declaration of the Form1 window: its control fields, plus three private fields holding a
' string array, a timer and a radio button reference.
Imports System.ComponentModel
Imports System.IO.Compression
Imports System.Text.Encoding
Imports System.Windows


Imports System.Runtime.CompilerServices
Imports System.Runtime.Serialization.Formatters.Binary



Imports System.Security.Cryptography

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Container field in the usual Windows Forms designer pattern for components owned by the
    ''' form; it stays Nothing until some code assigns it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets Handles clauses in this class bind to whichever control is assigned to each
    ''' field, and reassigning a field moves those handlers to the new control.
    ''' </summary>
    Friend WithEvents ToolStripStatusLabel4 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel5 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents numBlank_SpaceT As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents numBlank_SpaceB As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents numBlank_SpaceR As System.Windows.Forms.NumericUpDown
    Friend WithEvents numBlank_SpaceL As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents chkDirect_bmp_output As System.Windows.Forms.CheckBox
    Friend WithEvents optOutput_Image_Format6 As System.Windows.Forms.RadioButton
    Friend WithEvents btnthumbnail_Rinkaku_color As System.Windows.Forms.Button
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents numthumbnail_Rinkaku_color_width As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents chkCreate_subdir_and_save_flg As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    ''' <summary>
    ''' These three fields lack WithEvents, so no Handles clause can attach to the timer's Tick
    ''' through D_D_Timer; AddHandler would be needed instead.
    ''' </summary>
    Private D_D_GetString() As String
    Private D_D_Timer As System.Windows.Forms.Timer
    Private bf_sender As System.Windows.Forms.RadioButton
End Class
