''' <summary>
''' Page that finds the login control with ID Login02, listens to its Login event and reports the
''' outcome: a valid login turns the control blue and greets the user by ID, and any other result
''' turns it red and shows a failure message.
''' </summary>
Public Class WebForm2
    Inherits System.Web.UI.Page

#Region " Web フォーム デザイナで生成されたコード "

    '   この呼び出しは Web フォーム デザイナで必要です。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

    End Sub

    '"""""""""""""""""""""""""""""""""""""""""""""""""""""""""""""""""""""
    '""  コントロール宣言 
    '"""""""""""""""""""""""""""""""""""""""""""""""""""""""""""""""""""""
    '   コード エディタを使用して変更しないでください。
    Protected WithEvents Label1 As System.Web.UI.WebControls.Label
    Protected WithEvents Label2 As System.Web.UI.WebControls.Label

    'メモ : 次のプレースホルダ宣言は Web フォーム デザイナで必要です。
    '削除または移動しないでください。
    Private designerPlaceholderDeclaration As System.Object

    Private Sub Page_Init(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Init
        'CODEGEN: このメソッド呼び出しは、 Web フォーム デザイナで必要です。
        'コード エディタを使用して変更しないでください。
        InitializeComponent()
    End Sub

#End Region

    Private WithEvents MyLoginBase As WebControlLib.LoginBase

    Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Assigning to the WithEvents field attaches MyLoginBase_Login. If FindControl returns
        ' Nothing, no handler is attached, and a found control that is not a LoginBase makes CType
        ' throw.
        MyLoginBase = CType(Me.FindControl("Login02"), WebControlLib.LoginBase)
        Label1.Text = ""

    End Sub

    Private Sub MyLoginBase_Login(ByVal sender As System.Object, ByVal e As WebControlLib.LoginEventArgs) Handles MyLoginBase.Login
        If e.IsValid Then
            MyLoginBase.BackColor = "#0055ff"
            Label1.Text = "こんにちは " & MyLoginBase.UserID & "さん"
        Else
            MyLoginBase.BackColor = "#ff5555"
            Label1.Text = "ログイン出来ませんでした "
        End If

    End Sub

End Class
