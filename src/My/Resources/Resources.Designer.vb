Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    '''<summary>
    '''  一个强类型的资源类，用于查找本地化的字符串等。
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  返回此类使用的缓存的 ResourceManager 实例。
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("dcyy.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  覆盖后面的 CurrentUICulture 属性，方法是使用此强类型资源类执行
        '''  资源查找。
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
        
        '''<summary>
        '''  查找类似 (位图) 的本地化资源。
        '''</summary>
        Friend ReadOnly Property dcyyBj() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("dcyyBj", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 (位图) 的本地化资源。
        '''</summary>
        Friend ReadOnly Property dcyydp() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("dcyydp", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 (位图) 的本地化资源。
        '''</summary>
        Friend ReadOnly Property dcyyFm() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("dcyyFm", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查找 System.IO.UnmanagedMemoryStream 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property tick() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("tick", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找 System.IO.UnmanagedMemoryStream 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property 咚咚咚() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("咚咚咚", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  查找类似 (图标) 的本地化资源。
        '''</summary>
        Friend ReadOnly Property 喇叭图标() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("喇叭图标", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查找 System.IO.UnmanagedMemoryStream 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property 扑的一声() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("扑的一声", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
