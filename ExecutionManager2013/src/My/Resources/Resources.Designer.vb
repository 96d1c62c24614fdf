Option Strict On
Option Explicit On


Namespace My.Resources

  <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
   Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
   Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
  Friend Module Resources

    Private resourceMan As Global.System.Resources.ResourceManager

    Private resourceCulture As Global.System.Globalization.CultureInfo

    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
      Get
        If Object.ReferenceEquals(resourceMan, Nothing) Then
          Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("ExecutionManager2013.Resources", GetType(Resources).Assembly)
          resourceMan = temp
        End If
        Return resourceMan
      End Get
    End Property

    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Friend Property Culture() As Global.System.Globalization.CultureInfo
      Get
        Return resourceCulture
      End Get
      Set(ByVal value As Global.System.Globalization.CultureInfo)
        resourceCulture = value
      End Set
    End Property

    Friend ReadOnly Property prt1() As System.Drawing.Bitmap
      Get
        Dim obj As Object = ResourceManager.GetObject("prt1", resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
      End Get
    End Property

    Friend ReadOnly Property prt2() As System.Drawing.Bitmap
      Get
        Dim obj As Object = ResourceManager.GetObject("prt2", resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
      End Get
    End Property

    Friend ReadOnly Property prt3() As System.Drawing.Bitmap
      Get
        Dim obj As Object = ResourceManager.GetObject("prt3", resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
      End Get
    End Property

    Friend ReadOnly Property prt4() As System.Drawing.Bitmap
      Get
        Dim obj As Object = ResourceManager.GetObject("prt4", resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
      End Get
    End Property

    Friend ReadOnly Property prt5() As System.Drawing.Bitmap
      Get
        Dim obj As Object = ResourceManager.GetObject("prt5", resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
      End Get
    End Property

    Friend ReadOnly Property prt6() As System.Drawing.Bitmap
      Get
        Dim obj As Object = ResourceManager.GetObject("prt6", resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
      End Get
    End Property

    Friend ReadOnly Property prt7() As System.Drawing.Bitmap
      Get
        Dim obj As Object = ResourceManager.GetObject("prt7", resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
      End Get
    End Property

    Friend ReadOnly Property prt8() As System.Drawing.Bitmap
      Get
        Dim obj As Object = ResourceManager.GetObject("prt8", resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
      End Get
    End Property

    Friend ReadOnly Property upper_hidden() As System.Drawing.Bitmap
      Get
        Dim obj As Object = ResourceManager.GetObject("upper_hidden", resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
      End Get
    End Property
  End Module
End Namespace
