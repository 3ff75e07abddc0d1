''' <summary>
''' Login user control built on WebControlLib.LoginBase that, on each Load, hands its own text boxes
''' and table to the base class fields so base code works with this control's instances.
''' </summary>
Public Class MyLoginControl02
    Inherits WebControlLib.LoginBase

#Region " Web フォーム デザイナで生成されたコード "


    '   この呼び出しは Web フォーム デザイナで必要です。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

    End Sub

    '"""""""""""""""""""""""""""""""""""""""""""""""""""""""""""""""""""""
    '""  コントロール宣言 
    '"""""""""""""""""""""""""""""""""""""""""""""""""""""""""""""""""""""
    '   コード エディタを使用して変更しないでください。
    Protected WithEvents mUserID As System.Web.UI.WebControls.TextBox
    Protected WithEvents mPassword As System.Web.UI.WebControls.TextBox
    Protected WithEvents Button1 As System.Web.UI.WebControls.Button
    Protected WithEvents HtmlTbl As System.Web.UI.HtmlControls.HtmlTable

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
        MyBase.mUserID = mUserID
        MyBase.mPassword = mPassword
        ' mHtmlTbl has no declaration here, so it names the inherited field.
        mHtmlTbl = HtmlTbl

    End Sub

End Class
