Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    '''<summary>
    '''  ローカライズされた文字列などを検索するための、厳密に型指定されたリソース クラスです。
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class AssistillustrationRes
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Friend Sub New()
            MyBase.New
        End Sub
        
        '''<summary>
        '''  このクラスで使用されているキャッシュされた ResourceManager インスタンスを返します。
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("VirtualRemoteTool.AssistillustrationRes", GetType(AssistillustrationRes).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  すべてについて、現在のスレッドの CurrentUICulture プロパティをオーバーライドします
        '''  現在のスレッドの CurrentUICulture プロパティをオーバーライドします。
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        '''<summary>
        '''  &quot;ACINPUT&quot; に類似したローカライズされた文字列を検索します。
        '''</summary>
        Friend Shared ReadOnly Property ACInput() As String
            Get
                Return ResourceManager.GetString("ACInput", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  「コンピューター１」に類似したローカライズされた文字列を検索します。
        '''</summary>
        Friend Shared ReadOnly Property Computer() As String
            Get
                Return ResourceManager.GetString("Computer", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  「コンピューター１入力(MINI D-SUB)」に類似したローカライズされた文字列を検索します。
        '''</summary>
        Friend Shared ReadOnly Property Computer1In() As String
            Get
                Return ResourceManager.GetString("Computer1In", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  「上の図で示すのはプロジェクターを上から見た図です。状態によりイラストが異なります。」に類似したローカライズされた文字列を検索します。
        '''</summary>
        Friend Shared ReadOnly Property IllustrationExplanation() As String
            Get
                Return ResourceManager.GetString("IllustrationExplanation", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  「メイン スイッチ」に類似したローカライズされた文字列を検索します。
        '''</summary>
        Friend Shared ReadOnly Property MainPowerSwitch() As String
            Get
                Return ResourceManager.GetString("MainPowerSwitch", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  「電源ケーブル」に類似したローカライズされた文字列を検索します。
        '''</summary>
        Friend Shared ReadOnly Property PowerCable() As String
            Get
                Return ResourceManager.GetString("PowerCable", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  「コンセントに接続します。」に類似したローカライズされた文字列を検索します。
        '''</summary>
        Friend Shared ReadOnly Property ToWallOutlet() As String
            Get
                Return ResourceManager.GetString("ToWallOutlet", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  「VGA信号ケーブル」 に類似したローカライズされた文字列を検索します。
        '''</summary>
        Friend Shared ReadOnly Property VGASignalCable() As String
            Get
                Return ResourceManager.GetString("VGASignalCable", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
