Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("OverflowChecker.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Friend ReadOnly Property M_alnodex__更新済み_() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("M_alnodex__更新済み_", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property title_6_help用() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("title_6_help用", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property オブジェクト表示へ() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("オブジェクト表示へ", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property オブジェクト表示前() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("オブジェクト表示前", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property オブジェクト表示後() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("オブジェクト表示後", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property デシマル2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("デシマル2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ユーザー登録アラート01() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ユーザー登録アラート01", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ユーザー登録アラート01_small() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ユーザー登録アラート01_small", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ユーザー登録アラート02() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ユーザー登録アラート02", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ユーザー登録メニュー01() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ユーザー登録メニュー01", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ユーザー登録メニュー01_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ユーザー登録メニュー01_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ユーザー登録メニュー02() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ユーザー登録メニュー02", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ユーザー登録メニュー03() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ユーザー登録メニュー03", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ユーザー登録メニュー03_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ユーザー登録メニュー03_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ユーザー登録メニュー04() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ユーザー登録メニュー04", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ユーザー登録メニュー04_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ユーザー登録メニュー04_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ユーザー登録メニュー04_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ユーザー登録メニュー04_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ユーザー登録メニュー04_4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ユーザー登録メニュー04_4", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ユーザー登録メニュー04_5() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ユーザー登録メニュー04_5", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ロゴ1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ロゴ1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ロゴ1_help用20110607() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ロゴ1_help用20110607", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ロゴ1_help用3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ロゴ1_help用3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ロゴ5_export() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ロゴ5_export", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property 処理モード() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("処理モード", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property 最新アイコンOverflowChecker() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("最新アイコンOverflowChecker", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        Friend ReadOnly Property 起動時のアラート() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("起動時のアラート", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
