Imports System.Reflection

' Mono の WinForms は UI スレッドを一つしか望まないので、テストを並行に走らせない
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' xUnit makes a new instance for each test and calls Dispose after it, so the read-only person
''' arrays are never shared state, and forms opened by one test are closed before the next test
''' runs.
''' </summary>
Public Class FormTests
    Implements IDisposable

    '-----------------------------------------------------
    ' Outline : テストごとに開いたフォームをすべて閉じる
    '-----------------------------------------------------
    Public Sub Dispose() Implements IDisposable.Dispose
        ' The open forms are copied with ToList first, because closing a form removes it from
        ' Application.OpenForms while the loop would still be walking it.
        For Each objForm As Form In Application.OpenForms.Cast(Of Form).ToList()
            objForm.Close()
        Next
    End Sub

    '-----------------------------------------------------
    ' Outline : 操作中に出たメッセージボックスを閉じ、その文を返す（出なければ Nothing）
    '-----------------------------------------------------
    Private Function fMessageOf(ByVal prcAction As Action) As String
        Dim strText As String = Nothing
        ' The timer polls every 100 ms. A WinForms timer ticks on the UI thread, so it keeps
        ' firing while the action is stuck inside a modal message box.
        Dim objTimer As New System.Windows.Forms.Timer With {.Interval = 100}

        ' モーダルなダイアログのメッセージループの中でタイマーが動く
        AddHandler objTimer.Tick,
            Sub()
                For Each objForm As Form In Application.OpenForms
                    ' The match is on the type name as a string, since the message box form type
                    ' is only reached by name and reflection here.
                    If objForm.GetType.Name = "MessageBoxForm" Then
                        ' Stopping at the first match means only the first box shown during the
                        ' action is read and closed.
                        objTimer.Stop()
                        ' Mono の MessageBoxForm は本文を自分で描くので、その文をフィールドから読む
                        strText = objForm.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(objForm)
                        ' Closing the box ends its modal loop, so the button handler resumes and
                        ' prcAction can return.
                        objForm.Close()
                        Exit For
                    End If
                Next
            End Sub
        ' The timer must start before the action, because a modal box blocks the prcAction call
        ' until it is closed.
        objTimer.Start()
        Try
            prcAction()
        Finally
            ' Finally disposes the timer even when the action throws, so no timer keeps polling
            ' into a later test.
            objTimer.Dispose()
        End Try
        ' Nothing means no message box appeared during the action.
        Return strText
    End Function

    ' 誕生日か年収が読めないときのメッセージ
    Private Const mcstrMSGBadEntry As String = "誕生日と年収を正しく入力してください"

    ' テストで書く二人（姓、名、ふりがな、誕生日、年収）
    Private ReadOnly mastrSuzuki() As String = {"鈴木", "花子", "すずき", "1985/05/06", "4000000"}
    ''' <summary>
    ''' Values are in the order mprcWrite expects: surname, given name, furigana, birthday as
    ''' yyyy/MM/dd, and income as digits.
    ''' </summary>
    Private ReadOnly mastrAbe() As String = {"阿部", "次郎", "あべ", "1970/12/31", "7000000"}

    '-----------------------------------------------------
    ' Outline : 一人分をテキストボックスに入力して「書く」ボタンを押す
    '-----------------------------------------------------
    Private Sub mprcWrite(ByVal objForm As Form, ByVal astrValues() As String)
        ' Value i goes to the control named at index i, so astrValues needs at least five entries.
        ' Controls are looked up by name among the form's direct children.
        Dim astrNames() As String = {"txtSei", "txtMei", "txtFurigana", "txtBirth", "txtIncome"}
        For intIndex As Integer = 0 To astrNames.Length - 1
            objForm.Controls(astrNames(intIndex)).Text = astrValues(intIndex)
        Next
        ' PerformClick runs the click handler synchronously. Any message box it shows blocks here
        ' until fMessageOf closes it.
        CType(objForm.Controls("btnWrite"), Button).PerformClick()
    End Sub

    ''' <summary>
    ''' Each row gives the menu button, the form type it opens, and whether the menu stays visible
    ''' meanwhile. Only the Class1 form leaves it visible.
    ''' </summary>
    <Theory>
    <InlineData("btnClass1", GetType(frmClass1), True)>
    <InlineData("btnCollection", GetType(frmCollection1), False)>
    <InlineData("btnSortList", GetType(frmSortList), False)>
    Public Sub Menu_OpensForm_AndItsQuitShowsMenu(ByVal strButton As String, ByVal typForm As Type, ByVal blnMenuStays As Boolean)
        Dim objMenu As New frmMenu
        objMenu.Show()

        CType(objMenu.Controls(strButton), Button).PerformClick()

        ' Single fails if the click opened no form of that type, or more than one.
        Dim objForm As Form = Application.OpenForms.Cast(Of Form).Single(Function(f) f.GetType Is typForm)
        Assert.True(objForm.Visible)
        Assert.Equal(blnMenuStays, objMenu.Visible)

        CType(objForm.Controls("btnQuit"), Button).PerformClick()

        Assert.True(objForm.IsDisposed)
        Assert.True(objMenu.Visible)
        ' Exactly one menu must remain. Quitting must reshow the existing menu rather than open a
        ' new one.
        Assert.Single(Application.OpenForms.OfType(Of frmMenu))
    End Sub

    <Fact>
    Public Sub Class1_WriteThenRead_ShowsThePerson()
        Dim objForm As New frmClass1
        objForm.Show()
        ' This first, valid person must survive the rejected write that follows.
        mprcWrite(objForm, {"山田", "太郎", "やまだ", "1990/01/02", "5000000"})

        ' 誕生日が空なら断り、前の人を残す
        Assert.Equal(mcstrMSGBadEntry, fMessageOf(Sub() mprcWrite(objForm, {"佐藤", "一郎", "さとう", "", "3000000"})))

        ' AddressOf turns PerformClick into the Action that fMessageOf expects.
        Dim strMessage As String = fMessageOf(AddressOf objForm.btnRead.PerformClick)

        ' Surname and given name are joined by an ideographic space (U+3000). The birthday uses
        ' Date.ToString, so the expected text follows the current culture.
        Assert.Equal("名前    : 山田" & ChrW(&H3000) & "太郎" & vbCrLf &
                     "ふりがな : やまだ" & vbCrLf &
                     "年収     : 5000000" & vbCrLf &
                     "誕生日   : " & New Date(1990, 1, 2).ToString, strMessage)
    End Sub

    <Fact>
    Public Sub Class1_ReadBeforeWrite_ShowsNothing()
        Dim objForm As New frmClass1
        objForm.Show()

        ' Reading before any write shows no message box at all.
        Assert.Null(fMessageOf(AddressOf objForm.btnRead.PerformClick))
    End Sub

    <Fact>
    Public Sub Collection1_WritesTwo_AndReadsTheSecondByIndex()
        Dim objForm As New frmCollection1
        objForm.Show()
        mprcWrite(objForm, mastrSuzuki)
        mprcWrite(objForm, mastrAbe)

        Assert.Equal("2人", objForm.lblNumber.Text)
        Assert.Equal({0, 1}, objForm.lstPersonIndex.Items.Cast(Of Integer))
        ' A successful write clears all five text boxes.
        Assert.All({objForm.txtSei, objForm.txtMei, objForm.txtFurigana, objForm.txtBirth, objForm.txtIncome}, Sub(t) Assert.Equal("", t.Text))

        ' 年収が数でなければ断る
        Assert.Equal(mcstrMSGBadEntry, fMessageOf(Sub() mprcWrite(objForm, {"佐藤", "一郎", "さとう", "1970/12/31", "abc"})))
        ' A non-numeric income is refused, and the count stays at two.
        Assert.Equal("2人", objForm.lblNumber.Text)

        objForm.lstPersonIndex.SelectedIndex = 1
        objForm.btnRead.PerformClick()

        ' The birthday comes back formatted by Date.ToString, not as it was typed.
        Assert.Equal({"阿部", "次郎", "あべ", New Date(1970, 12, 31).ToString(), "7000000"},
                     {objForm.txtSei.Text, objForm.txtMei.Text, objForm.txtFurigana.Text, objForm.txtBirth.Text, objForm.txtIncome.Text})
    End Sub

    <Fact>
    Public Sub SortList_ReadsByIndexInFuriganaOrder()
        Dim objForm As New frmSortList
        objForm.Show()
        mprcWrite(objForm, mastrSuzuki)
        mprcWrite(objForm, mastrAbe)

        Assert.Equal("2人", objForm.lblNumber.Text)
        Assert.Equal({0, 1}, objForm.lstPersonIndex.Items.Cast(Of Integer))

        ' Index 0 follows furigana order, not entry order: あべ sorts before すずき, so the second
        ' person written comes back here.
        objForm.lstPersonIndex.SelectedIndex = 0
        objForm.btnRead.PerformClick()

        ' This form shows the birthday as a long date and the income as currency, both in the
        ' current culture.
        Assert.Equal({"阿部", "次郎", "あべ", New Date(1970, 12, 31).ToLongDateString, 7000000.ToString("C")},
                     {objForm.txtSei.Text, objForm.txtMei.Text, objForm.txtFurigana.Text, objForm.txtBirth.Text, objForm.txtIncome.Text})

        ' 読んだ表示（長い日付と通貨）を直して別のふりがなで書ける
        mprcWrite(objForm, {"阿部", "三郎", "あべさぶ", objForm.txtBirth.Text, objForm.txtIncome.Text.Replace("7", "8")})

        ' The long-date and currency text read back are accepted as input again, and the new
        ' furigana makes a third entry.
        Assert.Equal("3人", objForm.lblNumber.Text)
    End Sub

    <Fact>
    Public Sub SortList_StoredFurigana_IsRefused()
        Dim objForm As New frmSortList
        objForm.Show()
        mprcWrite(objForm, mastrSuzuki)

        Dim strMessage As String = fMessageOf(Sub() mprcWrite(objForm, {"佐藤", "一郎", "すずき", "1970/12/31", "7000000"}))

        ' A furigana already stored counts as a duplicate key and is refused.
        Assert.Equal("このキーは、すでに使われています", strMessage)
        Assert.Equal("1人", objForm.lblNumber.Text)
        Assert.Equal(1, objForm.lstPersonIndex.Items.Count)
        ' The refused write keeps one entry, and it empties only the furigana box.
        Assert.Equal("", objForm.txtFurigana.Text)

        ' 誕生日が空なら断る
        Assert.Equal(mcstrMSGBadEntry, fMessageOf(Sub() mprcWrite(objForm, {"佐藤", "一郎", "さとう", "", "7000000"})))
        Assert.Equal("1人", objForm.lblNumber.Text)
    End Sub

    <Fact>
    Public Sub SortList_Search_ReadsByFurigana()
        Dim objForm As New frmSortList
        objForm.Show()
        mprcWrite(objForm, mastrSuzuki)
        mprcWrite(objForm, mastrAbe)

        ' Search mode hides every input except furigana.
        objForm.btnSearch.PerformClick()

        Assert.Equal({False, False, True, False, False},
                     {objForm.txtSei.Visible, objForm.txtMei.Visible, objForm.txtFurigana.Visible, objForm.txtBirth.Visible, objForm.txtIncome.Visible})

        objForm.txtFurigana.Text = "すずき"
        ' In search mode, Read looks the person up by the typed furigana rather than by list
        ' index.
        objForm.btnRead.PerformClick()

        Assert.Equal({"鈴木", "花子", "すずき"}, {objForm.txtSei.Text, objForm.txtMei.Text, objForm.txtFurigana.Text})

        ' 読んだ後の検索では「書く」ボタンを出さず、ないふりがなは断る
        objForm.btnSearch.PerformClick()
        Assert.False(objForm.btnWrite.Visible)

        objForm.txtFurigana.Text = "たなか"
        ' A furigana with no stored person is answered with a not-registered message.
        Assert.Equal("このふりがなは登録されていません", fMessageOf(AddressOf objForm.btnRead.PerformClick))
    End Sub
End Class
