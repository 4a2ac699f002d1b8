Option Strict On
Option Explicit On

Imports System

'''<summary>
'''  一个强类型的资源类，用于查找本地化的字符串等。
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
 Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
Friend Module ImageResources

    Private resourceMan As Global.System.Resources.ResourceManager

    Private resourceCulture As Global.System.Globalization.CultureInfo

    '''<summary>
    '''  返回此类使用的缓存的 ResourceManager 实例。
    '''</summary>
    Friend Function GetResourceManager() As Global.System.Resources.ResourceManager
        If Object.ReferenceEquals(resourceMan, Nothing) Then
            Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("ListeningBreakthrough.Resources", GetType(ImageResources).Assembly)
            resourceMan = temp
        End If
        Return resourceMan
    End Function

    Friend Function GetCulture() As Global.System.Globalization.CultureInfo
        Return resourceCulture
    End Function

    '''<summary>
    '''  使用此强类型资源类，为所有资源查找
    '''  重写当前线程的 CurrentUICulture 属性。
    '''</summary>
    Friend Sub SetCulture(ByVal value As Global.System.Globalization.CultureInfo)
        resourceCulture = value
    End Sub

    '''<summary>
    '''  查找 System.Drawing.Bitmap 类型的本地化资源。
    '''</summary>
    Friend Function LoadBitmap01() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function

    '''<summary>
    '''  查找 System.Drawing.Bitmap 类型的本地化资源。
    '''</summary>
    Friend Function LoadBitmap02() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function

    '''<summary>
    '''  查找 System.Drawing.Bitmap 类型的本地化资源。
    '''</summary>
    Friend Function LoadBitmap03() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function

    '''<summary>
    '''  查找 System.Drawing.Bitmap 类型的本地化资源。
    '''</summary>
    Friend Function LoadBitmap04() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function

    '''<summary>
    '''  查找 System.Drawing.Bitmap 类型的本地化资源。
    '''</summary>
    Friend Function LoadBitmap05() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function

    '''<summary>
    '''  查找 System.Drawing.Bitmap 类型的本地化资源。
    '''</summary>
    Friend Function LoadBitmap06() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function

    '''<summary>
    '''  查找 System.Drawing.Bitmap 类型的本地化资源。
    '''</summary>
    Friend Function LoadBitmap07() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function

    '''<summary>
    '''  查找 System.Drawing.Bitmap 类型的本地化资源。
    '''</summary>
    Friend Function LoadBitmap08() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function

    '''<summary>
    '''  查找 System.Drawing.Bitmap 类型的本地化资源。
    '''</summary>
    Friend Function LoadBitmap09() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function

    '''<summary>
    '''  查找 System.Drawing.Bitmap 类型的本地化资源。
    '''</summary>
    Friend Function LoadBitmap10() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function

    '''<summary>
    '''  查找 System.Drawing.Bitmap 类型的本地化资源。
    '''</summary>
    Friend Function LoadBitmap11() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function

    '''<summary>
    '''  查找 System.Drawing.Bitmap 类型的本地化资源。
    '''</summary>
    Friend Function LoadBitmap12() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function

    '''<summary>
    '''  查找 System.Drawing.Bitmap 类型的本地化资源。
    '''</summary>
    Friend Function LoadBitmap13() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function

    '''<summary>
    '''  查找 System.Drawing.Bitmap 类型的本地化资源。
    '''</summary>
    Friend Function LoadBitmap14() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function

    '''<summary>
    '''  查找 System.Drawing.Bitmap 类型的本地化资源。
    '''</summary>
    Friend Function LoadBitmap15() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function

    '''<summary>
    '''  查找 System.Drawing.Bitmap 类型的本地化资源。
    '''</summary>
    Friend Function LoadBitmap16() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
End Module
