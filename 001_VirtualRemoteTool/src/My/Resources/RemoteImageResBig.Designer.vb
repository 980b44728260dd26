Option Strict On
Option Explicit On


Namespace My.Resources
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0")>  _
    Friend Class RemoteImageResBig
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        Friend Sub New()
            MyBase.New
        End Sub
        
        '<summary>
        '  返回这个类使用的缓存的 ResourceManager  实例。
        '</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("VirtualRemoteTool.RemoteImageResBig", GetType(RemoteImageResBig).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '<summary>
        '  使用此强类型资源类，为所有资源查找
        '  重写当前线程的 CurrentUICulture 属性。
        '</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property
        
        '<summary>
        '  查找 byte() 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property _Exit() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("_Exit", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '<summary>
        '  查找 byte() 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property _SELECT() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("_SELECT", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property AspFocus() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AspFocus", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property AspNormal() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AspNormal", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property AspPushed() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AspPushed", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property AutFocus() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AutFocus", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property AutNormal() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AutNormal", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property AutPushed() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AutPushed", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property Com1Focus() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Com1Focus", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property Com1Normal() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Com1Normal", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property Com1Pushed() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Com1Pushed", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property Com2Focus() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Com2Focus", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property Com2Normal() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Com2Normal", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property Com2Pushed() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Com2Pushed", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property ConnectedAreaActive() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ConnectedAreaActive", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property ConnectedAreaInActive() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ConnectedAreaInActive", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property EcoModeFocus() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("EcoModeFocus", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property EcoModeNormal() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("EcoModeNormal", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property EcoModePushed() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("EcoModePushed", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 byte() 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property Enter() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("Enter", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property EnterFocus() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("EnterFocus", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property EnterNormal() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("EnterNormal", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property EnterPushed() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("EnterPushed", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property ExitFocus() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ExitFocus", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property ExitNormal() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ExitNormal", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property ExitPushed() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ExitPushed", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property FrzFocus() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("FrzFocus", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property FrzNormal() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("FrzNormal", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property FrzPushed() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("FrzPushed", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property HelFocus() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("HelFocus", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property HelNormal() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("HelNormal", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property HelPushed() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("HelPushed", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property MagDownFocus() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MagDownFocus", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property MagDownNormal() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MagDownNormal", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property MagDownPushed() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MagDownPushed", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property MagUpFocus() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MagUpFocus", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property MagUpNormal() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MagUpNormal", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property MagUpPushed() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MagUpPushed", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 byte() 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property Menu() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("Menu", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property MenuFocus() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MenuFocus", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property MenuNormal() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MenuNormal", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property MenuPushed() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MenuPushed", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property MutFocus() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MutFocus", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property MutNormal() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MutNormal", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property MutPushed() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MutPushed", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property PicFocus() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PicFocus", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property PicNormal() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PicNormal", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property PicPushed() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PicPushed", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 byte() 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property Pow38() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("Pow38", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property PowOffFocus() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PowOffFocus", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property PowOffNormal() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PowOffNormal", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property PowOffPushed() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PowOffPushed", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property PowOnFocus() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PowOnFocus", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property PowOnNormal() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PowOnNormal", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property PowOnPushed() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PowOnPushed", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property RemoteSkin() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RemoteSkin", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property SelDownFocus() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SelDownFocus", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 byte() 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property SelDownFocus1() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("SelDownFocus1", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property SelDownNoActive() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SelDownNoActive", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property SelDownNormal() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SelDownNormal", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property SelDownPushed() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SelDownPushed", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 byte() 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property SelectFocus() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("SelectFocus", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '<summary>
        '  查找 byte() 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property SelectNormal() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("SelectNormal", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '<summary>
        '  查找 byte() 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property SelectPushed() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("SelectPushed", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property SelLeftFocus() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SelLeftFocus", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 byte() 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property SelLeftFocus1() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("SelLeftFocus1", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property SelLeftNoActive() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SelLeftNoActive", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property SelLeftNormal() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SelLeftNormal", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property SelLeftPushed() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SelLeftPushed", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property SelRightFocus() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SelRightFocus", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 byte() 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property SelRightFocus1() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("SelRightFocus1", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property SelRightNoActive() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SelRightNoActive", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property SelRightNormal() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SelRightNormal", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property SelRightPushed() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SelRightPushed", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property SelUpFocus() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SelUpFocus", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 byte() 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property SelUpFocus1() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("SelUpFocus1", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property SelUpNoActive() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SelUpNoActive", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property SelUpNormal() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SelUpNormal", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property SelUpPushed() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SelUpPushed", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property SrcFocus() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SrcFocus", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property SrcNormal() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SrcNormal", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property SrcPushed() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SrcPushed", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property SviFocus() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SviFocus", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property SviNormal() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SviNormal", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property SviPushed() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SviPushed", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property VidFocus() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("VidFocus", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property VidNormal() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("VidNormal", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property VidPushed() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("VidPushed", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 byte() 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property Vol1024() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("Vol1024", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property VolDownFocus() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("VolDownFocus", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property VolDownNormal() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("VolDownNormal", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property VolDownPushed() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("VolDownPushed", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property VolUpFocus() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("VolUpFocus", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property VolUpNormal() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("VolUpNormal", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  查找 System.Drawing.Bitmap 类型的本地化资源。
        '</summary>
        Friend Shared ReadOnly Property VolUpPushed() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("VolUpPushed", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Class
End Namespace
