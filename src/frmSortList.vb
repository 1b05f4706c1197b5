''' <summary>
''' Registers people in a colSortList and lets the user look them up again, either by choosing a
''' running number in the list box or by typing a furigana. Writing checks the birth date and
''' income, builds a clsPerson and, if the add succeeds, lists the next running number and clears
''' the boxes. Reading fetches a person by furigana when mblnSearch is set, otherwise by the
''' selected number, and fills the boxes back in. The TextChanged handlers of txtIncome and
''' txtFurigana show the 書く and 読む buttons, and clearing or filling the boxes fires them, so several
''' handlers set button visibility and lblMSG only after doing so.
''' </summary>
Public Class frmSortList

    Public Sub New()
        MyBase.New()

        ' この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    '-----------------------------------------------------
    ' Outline : ローカル定数定義
    '-----------------------------------------------------
    'KIND:メッセージ定数
    Private Const mcstrMSGStart As String = "姓から始めてデータを入力してください"
    Private Const mcstrMSGIncome As String = "収入を入力したら「Tab」キーを打ってください"
    Private Const mcstrMSGSave As String = "これでよければ「書く」ボタンを選択してください"
    ''' <summary>
    ''' Set as the closing message after every write attempt and every read.
    ''' </summary>
    Private Const mcstrMSGSelect As String = "データを見たい場合には、見たいデータのインデックスか「検索」ボタンを選択してください"
    Private Const mcstrMSGFurigana As String = "見たいデータのふりがなをを入力してください"
    Private Const mcstrMSGRead As String = "これでよければ「読む」ボタンを選択してください"


    ' KIND:クラス変数
    Private mobjPerson As clsPerson       ' 登録オブジェクト
    ''' <summary>
    ''' Lives as long as the form; every handler works on this one collection, and its pintCount
    ''' drives the count label.
    ''' </summary>
    Private mcolpersons As New colSortList      ' ソートリストコレクション
    ''' <summary>
    ''' Set by btnSearch_Click and cleared when a list entry is selected; btnRead_Click and
    ''' txtFurigana_TextChanged branch on it.
    ''' </summary>
    Private mblnSearch As Boolean               ' 登録された値を検索する場合はTrue
    Private mblnOK As Boolean                   ' 登録成功したらTrue
    ''' <summary>
    ''' Next running number for the list box; it starts at 0 in the Load handler and grows only on a
    ''' successful add, so after three adds the list holds 0, 1, 2.
    ''' </summary>
    Private mintIndex As Integer                ' インデックス


    '-----------------------------------------------------
    ' Outline : [書く」ボタンが押された場合の処理
    '-----------------------------------------------------
    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        ' << 変数定義 >>
        Dim dteBirth As Date        ' 誕生日
        Dim intIncome As Integer    ' 年収

        ' 誕生日と年収が読めなければ登録しない（年収は読み込み時の通貨表示でも読める）
        If Not DateTime.TryParse(txtBirth.Text, dteBirth) OrElse Not Integer.TryParse(txtIncome.Text, Globalization.NumberStyles.Currency, Nothing, intIncome) Then
            MessageBox.Show("誕生日と年収を正しく入力してください")
            Return
        End If

        ' 登録オブジェクトを生成する
        mobjPerson = New clsPerson

        ' 入力された値を登録オブジェクトに入れる
        With mobjPerson
            .pstrSei = txtSei.Text
            .pstrMei = txtMei.Text
            .pstrFurigana = txtFurigana.Text
            .pdteBirth = dteBirth
            .pintIncome = intIncome
        End With

        ' 登録する
        mblnOK = mcolpersons.fPersonAdd(mobjPerson)

        ' 登録されていれば、リストボックスに追加し、人数をカウントアップ
        ' 画面表示されものをクリア
        If mblnOK Then
            ' ラベルに人数表示
            lblNumber.Text = mcolpersons.pintCount.ToString & "人"

            ' リストボックスに追加する
            lstPersonIndex.Items.Add(mintIndex)
            ' The number is listed before the increment, so entries follow the order of successful
            ' adds; btnRead_Click passes the selected one to fReadByIndex.
            mintIndex += 1

            ' 画面表示されたものをクリアにする
            mprcTextboxClear()

            ' ボタンの表示を変える
            btnWrite.Visible = False
            ' 書く is hidden only after mprcTextboxClear, because clearing txtIncome fires
            ' txtIncome_TextChanged, which shows it again.
            btnSearch.Visible = True
        Else
            ' ふりがな欄をクリアして、フォーカスを移動
            With txtFurigana
                ' The other fields are kept on failure, so only the furigana has to be typed
                ' again.
                .Text = ""
                .Focus()
            End With
        End If

        ' 次の人の登録を行う
        lblMSG.Text = mcstrMSGSelect

    End Sub

    '-----------------------------------------------------
    ' Outline : [読む」ボタンが押された場合の処理
    '-----------------------------------------------------
    Private Sub btnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRead.Click
        ' << 変数定義 >>
        Dim intIndex As Integer    ' インデックス

        ' 登録されているオブジェクトを取得する
        ' 検索されていたらふりがなで、リストボックスから選択された場合
        '   インデックスで取得する
        If mblnSearch Then
            ' Search mode looks the person up by the typed furigana; Nothing means no match.
            mobjPerson = mcolpersons.fPersonRead(txtFurigana.Text)
            ' 登録されていないふりがなでは何も表示しない
            If mobjPerson Is Nothing Then
                MessageBox.Show("このふりがなは登録されていません")
                Return
            End If
        Else
            ' Otherwise the selected entry's text, a running number from btnWrite_Click, is parsed
            ' and used as the index.
            intIndex = Short.Parse(lstPersonIndex.Text)
            mobjPerson = mcolpersons.fReadByIndex(intIndex)
        End If

        ' 読むボタンを消す
        btnRead.Visible = False

        ' 読み込みモードON
        mprcReadMode()

        ' Textboxに書く
        mprcTextBoxWrite(mobjPerson)

        ' 書く読むボタンを見えないようする
        btnWrite.Visible = False
        ' These hides repeat after mprcTextBoxWrite because filling txtIncome, and txtFurigana in
        ' search mode, fires handlers that show 書く and 読む and change lblMSG; the message is set
        ' last for the same reason.
        btnRead.Visible = False
        btnSearch.Visible = True
        ' Brings back the list box hidden by btnSearch_Click.
        lstPersonIndex.Visible = True

        ' つぎの人のデータを検索するかボタンを選択する
        lblMSG.Text = mcstrMSGSelect

    End Sub

    '-----------------------------------------------------
    ' Outline : [終了する」ボタンが押された場合の処理
    '-----------------------------------------------------
    Private Sub btnQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuit.Click

        ' The menu is found by name among the open forms and shown before this form closes.
        Dim objMenu As Form = Application.OpenForms("frmMenu")   ' 隠れているメニュー画面
        objMenu.Show()          ' メニューフォームを表示する
        Me.Close()                          ' 本フォームを閉じる

    End Sub
    '-----------------------------------------------------
    ' Outline : すべてのTextboxに入力されたものをクリアする
    '-----------------------------------------------------
    Private Sub mprcTextboxClear()
        ' << 変数定義 >>
        Dim itemControls As Control     ' 一つひとつのコントロール

        ' Only direct children of the form are visited, and the exact type test skips TextBox
        ' subclasses and boxes inside containers; each cleared box raises its TextChanged event.
        For Each itemControls In Controls
            If itemControls.GetType Is GetType(TextBox) Then
                itemControls.Text = ""
            End If
        Next
        txtSei.Focus()

    End Sub
    '-----------------------------------------------------
    ' Outline : オブジェクトを表示する
    '-----------------------------------------------------
    Private Sub mprcTextBoxWrite(ByVal objPerson As clsPerson)

        With objPerson
            txtSei.Text = .pstrSei
            txtMei.Text = .pstrMei
            txtFurigana.Text = .pstrFurigana
            ' Long date and currency text follow the current culture, the same culture
            ' btnWrite_Click parses with.
            txtBirth.Text = .pdteBirth.ToLongDateString
            ' The currency text written here is read back in btnWrite_Click with NumberStyles.Currency.
            txtIncome.Text = .pintIncome.ToString("C")
        End With
    End Sub

    '-----------------------------------------------------
    ' Outline : インデックスがかわったときの処理
    '-----------------------------------------------------
    Private Sub lstPersonIndex_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstPersonIndex.SelectedIndexChanged

        ' 書くボタンを不可視、読むボタンを可視にする
        btnWrite.Visible = False
        btnRead.Visible = True
        ' Choosing an entry leaves search mode, so the next read goes by index.
        mblnSearch = False
        lblMSG.Text = mcstrMSGRead


    End Sub
    '-----------------------------------------------------
    ' Outline : 検索する処理
    '-----------------------------------------------------
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        ' 検索
        mblnSearch = True

        ' 画面表示されたものをクリア
        mprcTextboxClear()

        ' 表示を変える
        mprcSearchMode()
        ' mprcSearchMode and these lines leave only txtFurigana on screen for the search.
        lstPersonIndex.Visible = False
        btnSearch.Visible = False
        ' txtIncome のクリアで表示された「書く」ボタンを消す
        btnWrite.Visible = False

        ' ふりがな入力の台詞を出して、フォーカスを移動する
        txtFurigana.Focus()
        ' The message is set last, because clearing the boxes ran the TextChanged handlers that
        ' also change lblMSG.
        lblMSG.Text = mcstrMSGFurigana
    End Sub
    '-----------------------------------------------------
    ' Outline : 表示を検索モードにする
    '-----------------------------------------------------
    Private Sub mprcSearchMode()
        ' Hides every box but txtFurigana; mprcReadMode shows them again.
        txtSei.Visible = False
        txtMei.Visible = False
        txtBirth.Visible = False
        txtIncome.Visible = False
    End Sub

    '-----------------------------------------------------
    ' Outline : 表示を読み込みモードにする
    '-----------------------------------------------------
    Private Sub mprcReadMode()
        ' Called by btnRead_Click before the boxes are filled, so a search result is shown in
        ' full.
        txtSei.Visible = True
        txtMei.Visible = True
        txtBirth.Visible = True
        txtIncome.Visible = True

    End Sub
    '-----------------------------------------------------
    ' Outline : ロード時に表示する
    '-----------------------------------------------------
    Private Sub frmSortList_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' インデックスをゼロにする
        mintIndex = 0

        ' 開始時の台詞
        lblMSG.Text = mcstrMSGStart
    End Sub
    '-----------------------------------------------------
    ' Outline : 年収が変わったら「書く」ボタンをOKにする
    '-----------------------------------------------------
    Private Sub txtIncome_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIncome.TextChanged
        ' 書くボタンのVisibleをTrueにする
        btnWrite.Visible = True

        ' 台詞：このことボタンを保存する
        lblMSG.Text = mcstrMSGSave

    End Sub
    '-----------------------------------------------------
    ' Outline : ふりがなが変わったら「読む」ボタンをOkにする
    '-----------------------------------------------------
    Private Sub txtFurigana_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFurigana.TextChanged
        ' 検索されていて、ふりがなが変わったら「読む」ボタンをOKする
        If mblnSearch Then
            ' Any furigana change in search mode shows 読む, including clearing or filling the box
            ' from code.
            btnRead.Visible = True

            ' このボタンを押せ
            lblMSG.Text = mcstrMSGRead
        End If


    End Sub
End Class
