''' <summary>
''' Plain login user control that declares a user ID box, a password box, a button and a table but
''' attaches no behavior: its Load handler does nothing, and no handler reacts to the button.
''' </summary>
Public Class MyLoginControl01
    Inherits System.Web.UI.UserControl

#Region " Web フォーム デザイナで生成されたコード "

    '   この呼び出しは Web フォーム デザイナで必要です。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

    End Sub
    ''' <summary>
    ''' ASP.NET fills these fields from server controls whose IDs match the field names.
    ''' </summary>
    Protected WithEvents mUserID As System.Web.UI.WebControls.TextBox
    Protected WithEvents mPassword As System.Web.UI.WebControls.TextBox
    Protected WithEvents Button1 As System.Web.UI.WebControls.Button
    Protected WithEvents mHtmlTbl As System.Web.UI.HtmlControls.HtmlTable

    'メモ : 次のプレースホルダ宣言は Web フォーム デザイナで必要です。
    '削除または移動しないでください。
    Private designerPlaceholderDeclaration As System.Object

    Private Sub Page_Init(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Init
        'CODEGEN: このメソッド呼び出しは、 Web フォーム デザイナで必要です。
        'コード エディタを使用して変更しないでください。
        InitializeComponent()
    End Sub

#End Region

    Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'この位置にユーザー コードを配置してページを初期化してください

    End Sub

End Class
