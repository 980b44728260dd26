''' <summary>
''' Holds a wizard-show delegate, a wizard control info field and a PauseNext flag, and exposes the
''' delegate and the flag through properties. Its Load, Button1 and CheckBox1 handlers contain no
''' code, so nothing in the form itself uses these values. It also declares a ShowWizardDelegate
''' type that takes a WizardControlInfo.
''' </summary>
Public Class DbgResourceCheck
    Private m_InvWizardShow As WizardForm.WizardShowDelegate
    Private m_WizardControlInfo As WizardControlInfo = Nothing
    Private m_PauseNext As Boolean

    Public Sub New()
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
    End Sub
    Public Property WzdShowDelegate() As WizardForm.WizardShowDelegate
        Get
            Return m_InvWizardShow
        End Get
        Set(ByVal value As WizardForm.WizardShowDelegate)
            m_InvWizardShow = value
        End Set
    End Property
    Public Property PauseNext() As Boolean
        Get
            Return m_PauseNext
        End Get
        Set(ByVal value As Boolean)
            m_PauseNext = value
        End Set
    End Property

    Private Sub DbgResourceCheck_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
    End Sub

    Public Delegate Sub ShowWizardDelegate(ByVal e As WizardControlInfo)
End Class
