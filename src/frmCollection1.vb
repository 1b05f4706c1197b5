Imports VB = Microsoft.VisualBasic
Public Class frmCollection1
	Inherits System.Windows.Forms.Form

	Public Sub New()
		MyBase.New()

		'この呼び出しは Windows フォーム デザイナで必要です。
		InitializeComponent()

		'InitializeComponent() 呼び出しの後で初期化を追加します。

	End Sub

	''' <summary>
	''' Holds the person last built by btnWrite_Click or fetched by btnRead_Click.
	''' </summary>
	Dim mobjPerson As clsPerson
	Dim mcolpersons As New colPersons1

	Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click

		Dim lintIndex As Integer
		Dim ldteBirth As Date
		Dim lintIncome As Integer

		' 日付や数値に読めない入力は登録しない
		If Not Date.TryParse(txtBirth.Text, ldteBirth) OrElse Not Integer.TryParse(txtIncome.Text, lintIncome) Then
			MessageBox.Show("誕生日と年収を正しく入力してください")
			Return
		End If
		mobjPerson = New clsPerson

		With mobjPerson
			.pstrSei = txtSei.Text
			.pstrMei = txtMei.Text
			.pstrFurigana = txtFurigana.Text
			.pdteBirth = ldteBirth
			.pintIncome = lintIncome
		End With

		With mcolpersons
			' fPersonAdd returns an index, and that index goes into the list box so that
			' btnRead_Click can use it to look the person up again.
			lintIndex = .fPersonAdd(mobjPerson)
			lblNumber.Text = .Count.ToString() + "人"
		End With
		lstPersonIndex.Items.Add(lintIndex)
		mprcTextboxClear()
		' This must come after mprcTextboxClear, because clearing txtSei raises
		' txtSei_TextChanged, which shows the button again.
		btnWrite.Visible = False
	End Sub

	Private Sub btnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRead.Click
		' The selected list text is an index that btnWrite_Click stored, so it parses back to an
		' integer key for the collection.
		mobjPerson = mcolpersons(Integer.Parse(lstPersonIndex.Text))
		mprcTextBoxWrite(mobjPerson)
		btnRead.Visible = False
	End Sub

	Private Sub btnQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuit.Click
		' 隠れているメニューをもう一度表示する
		Dim objMenu As Form = Application.OpenForms("frmMenu")
		objMenu.Show()
		Me.Close()
	End Sub

	Private Sub frmCollection1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

	End Sub

	Private Sub mprcTextboxClear()
		Dim lobjcontrol As Control

		' This visits only the form's direct children, so text boxes inside containers are not
		' cleared.
		For Each lobjcontrol In Me.Controls
			' This is an exact type match, so controls derived from TextBox are skipped.
			If lobjcontrol.GetType Is GetType(TextBox) Then
				lobjcontrol.Text = ""
			End If
		Next
	End Sub

	Private Sub mprcTextBoxWrite(ByVal objPerson As clsPerson)

		With objPerson
			txtSei.Text = .pstrSei
			txtMei.Text = .pstrMei
			txtFurigana.Text = .pstrFurigana
			txtBirth.Text = .pdteBirth.ToString()
			txtIncome.Text = .pintIncome.ToString()
		End With
	End Sub

	Private Sub txtSei_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSei.TextChanged
		btnWrite.Visible = True
	End Sub

	Private Sub lstPersonIndex_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstPersonIndex.SelectedIndexChanged
		' Selecting a stored index switches the form from writing to reading.
		btnWrite.Visible = False
		btnRead.Visible = True
	End Sub
End Class
