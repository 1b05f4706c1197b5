' Startup menu form that opens other forms from its buttons; hiding it instead of closing keeps
' the program running.
Option Strict On
Partial Public Class frmMenu

	Public Sub New()
		MyBase.New()

		'この呼び出しは Windows フォーム デザイナで必要です。
		InitializeComponent()

		'InitializeComponent() 呼び出しの後で初期化を追加します。

	End Sub

	''' <summary>
	''' Application.Run's message loop ends when this menu form closes.
	''' </summary>
	<STAThread()> Shared Sub Main()
		Application.Run(New frmMenu)
	End Sub

	Private Sub btnClass1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClass1.Click
		Dim f As New frmClass1
		' Unlike the other buttons, this one leaves the menu visible.
		f.Show()
	End Sub

	Private Sub btnCollection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCollection.Click
		Dim f As New frmCollection1
		f.Show()
		' Hide rather than Close, since closing the menu would end Application.Run.
		Me.Hide()
	End Sub

	''' <summary>
	''' End stops the process at once without raising form closing events.
	''' </summary>
	Private Sub btnQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuit.Click
		End
	End Sub

	Private Sub frmMenu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

	End Sub

	Private Sub btnSortList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSortList.Click
		Dim f As New frmSortList
		f.Show()
		Me.Hide()
	End Sub
End Class
