Option Strict On
Option Explicit On

Imports System

Namespace My.Resources

    '''<summary>
    '''  ローカライズされた文字列などを検索するための、厳密に型指定されたリソース クラスです。
    '''  ResourceManager は読み込んだオブジェクトを使い回すので、プロパティはその複製を返します。
    '''  呼び出し側で Dispose できます。
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Create_image_of_image_list.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property _2012_08_24_tsu_122() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("_2012_08_24_tsu_122", resourceCulture)
                Return CType(CType(obj,System.Drawing.Icon).Clone,System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property _2012_08_24_tsu_12() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_2012_08_24_tsu_12", resourceCulture)
                Return New System.Drawing.Bitmap(CType(obj,System.Drawing.Bitmap))
            End Get
        End Property

        Friend ReadOnly Property _02() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_02", resourceCulture)
                Return New System.Drawing.Bitmap(CType(obj,System.Drawing.Bitmap))
            End Get
        End Property

        Friend ReadOnly Property 下地データ() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("下地データ", resourceCulture)
                Return New System.Drawing.Bitmap(CType(obj,System.Drawing.Bitmap))
            End Get
        End Property

        Friend ReadOnly Property 下地データ_透過_() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("下地データ_透過_", resourceCulture)
                Return New System.Drawing.Bitmap(CType(obj,System.Drawing.Bitmap))
            End Get
        End Property

        Friend ReadOnly Property 読み込めなかったファイル標識() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("読み込めなかったファイル標識", resourceCulture)
                Return New System.Drawing.Bitmap(CType(obj,System.Drawing.Bitmap))
            End Get
        End Property

        Friend ReadOnly Property pos_border() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("pos_border", resourceCulture)
                Return New System.Drawing.Bitmap(CType(obj,System.Drawing.Bitmap))
            End Get
        End Property

        Friend ReadOnly Property pos_border_trans() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("pos_border_trans", resourceCulture)
                Return New System.Drawing.Bitmap(CType(obj,System.Drawing.Bitmap))
            End Get
        End Property

        Friend ReadOnly Property Microsoft_Excel_Worksheet() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("Microsoft_Excel_Worksheet", resourceCulture)
                Return CType(CType(obj,Byte()).Clone,Byte())
            End Get
        End Property
    End Module
End Namespace
