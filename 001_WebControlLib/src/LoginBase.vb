Option Strict On
Option Explicit On 

Imports System
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls

''' <summary>
''' Carries the outcome of a credential check to handlers of the Login event raised by LoginBase.
''' </summary>
Public Class LoginEventArgs

    Private _IsLogin As Boolean

    Public Sub New(ByVal Value As Boolean)
        _IsLogin = Value
    End Sub

    ''' <summary>
    ''' Returns the Boolean given to the constructor, boxed as Object, so it is True when LoginCheck
    ''' found a matching user row.
    ''' </summary>
    Public ReadOnly Property IsValid() As Object
        Get
            Return _IsLogin
        End Get
    End Property

End Class

Public Class LoginBase
    Inherits UserControl

    Public Event Login(ByVal sender As Object, ByVal e As LoginEventArgs)

    ''' <summary>
    ''' Backing table for BackColor, created with the control so that property can be read or set at
    ''' any time.
    ''' </summary>
    Protected mHtmlTbl As New HtmlTable
    ''' <summary>
    ''' UserID and Password read and write these text boxes directly, and OnLoginClick takes its
    ''' credentials from them through those properties.
    ''' </summary>
    Protected mUserID As System.Web.UI.WebControls.TextBox
    Protected mPassword As System.Web.UI.WebControls.TextBox

    Public Property BackColor() As String
        Get
            Return mHtmlTbl.BgColor
        End Get
        Set(ByVal Value As String)
            mHtmlTbl.BgColor = Value
        End Set
    End Property

    Public Property UserID() As String
        Get
            Return mUserID.Text
        End Get
        Set(ByVal Value As String)
            mUserID.Text = Value
        End Set
    End Property

    Public Property Password() As String
        Get
            Return mPassword.Text
        End Get
        Set(ByVal Value As String)
            mPassword.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' Click handler that checks the current text box values. If the LoginCheckLogic constructor
    ''' throws, no event is raised. Otherwise Free runs in Finally whether or not the check
    ''' succeeds.
    ''' </summary>
    Public Sub OnLoginClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim bRc As Boolean
        Dim obj As New LoginCheckLogic(UserID, Password)

        Try
            bRc = obj.LoginCheck()
            ' Reached only when LoginCheck returns, so handlers never see a result for a failed
            ' query.
            RaiseEvent Login(Me, New LoginEventArgs(bRc))
        Finally
            obj.Free()
        End Try
    End Sub
End Class
