''' <summary>
''' Groups one model's settings: a numeric ModelCode plus a ProfileFunctions, ProfileInputTerm,
''' ProfileSubFunctions and ProfileLogoExtParams object. The constructor builds every sub-object, so
''' a fresh instance can be read through any property without a Nothing check. The setters accept
''' any replacement, including Nothing, so that guarantee lasts only until a caller swaps one out.
''' </summary>
Public Class ProfileModel

    Private m_ModelCode As UInteger
    Private m_Func As ProfileFunctions
    Private m_InputTerm As ProfileInputTerm
    Private m_SubFunc As ProfileSubFunctions
    Private m_LogoExtParams As ProfileLogoExtParams


    Public Property ModelCode() As UInteger
        Get
            Return m_ModelCode
        End Get
        Set(ByVal Value As UInteger)
            m_ModelCode = Value
        End Set
    End Property


    Public Property Func() As ProfileFunctions
        Get
            Return m_Func
        End Get
        Set(ByVal Value As ProfileFunctions)
            m_Func = Value
        End Set
    End Property


    Public Property InputTerm() As ProfileInputTerm
        Get
            Return m_InputTerm
        End Get
        Set(ByVal Value As ProfileInputTerm)
            m_InputTerm = Value
        End Set
    End Property


    Public Property SubFunc() As ProfileSubFunctions
        Get
            Return m_SubFunc
        End Get
        Set(ByVal Value As ProfileSubFunctions)
            m_SubFunc = Value
        End Set
    End Property


    Public Property LogoExtParams() As ProfileLogoExtParams
        Get
            Return m_LogoExtParams
        End Get
        Set(ByVal Value As ProfileLogoExtParams)
            m_LogoExtParams = Value
        End Set
    End Property


    ''' <summary>
    ''' ModelCode 0 is only the starting value. The new ProfileSubFunctions runs its own Initialize,
    ''' so SubFunc starts with that class's defaults.
    ''' </summary>
    Public Sub New()

        ModelCode = 0

        Func = New ProfileFunctions()
        InputTerm = New ProfileInputTerm()
        SubFunc = New ProfileSubFunctions()
        LogoExtParams = New ProfileLogoExtParams()
    End Sub

End Class
