''' <summary>
''' Builds a single clsPerson from the form's text boxes and shows it on request. On quit, it shows
''' the open "frmMenu" form again and closes itself. mobjPerson is the state shared between the
''' write and read buttons, and reading does nothing until one write has passed the checks.
''' </summary>
Public Class frmClass1

    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        'InitializeComponent() 呼び出しの後で初期化を追加してください
    End Sub

    Dim mobjPerson As clsPerson

    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        ' Each click builds a fresh object and replaces the previous one, so only the latest entry
        ' is kept.
        ' 日付や数値に変換できない入力は登録せず、前のデータを残す
        If Not IsDate(txtBirth.Text) OrElse Not IsNumeric(txtIncome.Text) Then
            MessageBox.Show("誕生日と年収を正しく入力してください")
            Return
        End If
        mobjPerson = New clsPerson

        With mobjPerson
            .pstrSei = txtSei.Text
            .pstrMei = txtMei.Text
            .pstrFurigana = txtFurigana.Text
            .pdteBirth = CDate(txtBirth.Text)
            ' CInt rounds fractional input with halves going to even, so "2.5" becomes 2. A number
            ' that passes IsNumeric but lies outside the Integer range makes CInt throw.
            .pintIncome = CInt(txtIncome.Text)
        End With

    End Sub

    Private Sub btnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRead.Click
        ' Before any successful write, mobjPerson is Nothing, so the click is ignored.
        If mobjPerson Is Nothing Then
            Return
        End If
        mobjPerson.sPropertyList()
    End Sub

    Private Sub btnQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuit.Click
        ' 隠れているメニューをもう一度表示する
        Dim objMenu As Form = Application.OpenForms("frmMenu")
        objMenu.Show()
        Me.Close()
    End Sub

    Private Sub frmClass1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
