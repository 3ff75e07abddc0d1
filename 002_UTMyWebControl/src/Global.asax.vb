''' <summary>
''' ASP.NET application class whose lifecycle handlers are all empty, so application start and end,
''' each session and each request run with no custom logic here.
''' </summary>
Public Class [Global]
	Inherits System.Web.HttpApplication

#Region " コンポーネント デザイナ コード "

	''' <summary>
	''' Runs InitializeComponent right after the base constructor, so the components container
	''' exists once construction finishes.
	''' </summary>
	Public Sub New()
		MyBase.New()

		'この呼び出しは コンポーネント デザイナで必要です。
		InitializeComponent()

	End Sub

	'この呼び出しは Web フォーム デザイナで必要です。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		components = New System.ComponentModel.Container
	End Sub
	Private components As System.ComponentModel.IContainer

#End Region

	Sub Application_Start(ByVal sender As Object, ByVal e As EventArgs)
		' アプリケーションがスタートしたときに発生
	End Sub

	Sub Session_Start(ByVal sender As Object, ByVal e As EventArgs)
		' セッションがスタートしたときに発生
	End Sub

	Sub Application_BeginRequest(ByVal sender As Object, ByVal e As EventArgs)
		' 各リクエストの最初で発生
	End Sub

	Sub Application_AuthenticateRequest(ByVal sender As Object, ByVal e As EventArgs)
		' セキュリティを使用する際に実行するセキュリティチェック
	End Sub

	Sub Application_Error(ByVal sender As Object, ByVal e As EventArgs)
		' エラーの発生時に発生
	End Sub

	Sub Session_End(ByVal sender As Object, ByVal e As EventArgs)
		' セッションの終了時に発生
	End Sub

	Sub Application_End(ByVal sender As Object, ByVal e As EventArgs)
		' アプリケーションの終了時に発生
	End Sub

End Class
