' Runs Form1 as the application's main window until that form closes.
Option Strict On
Namespace Sample5
Public Class Form1

	Public Sub New()
		MyBase.New()

		'この呼び出しは、Windows フォーム デザイナで必要です。
		InitializeComponent()

		'InitializeComponent() 呼び出しの後で初期化を追加してください。

	End Sub

	''' <summary>
	''' Windows Forms needs a single-threaded apartment on its UI thread.
	''' </summary>
	<System.STAThread()> _
	Shared Sub Main()
		System.Windows.Forms.Application.Run(New Form1())
	End Sub

End Class
End Namespace
