' Stores clsPerson objects in a SortedList keyed by their furigana, so entries stay ordered by
' that key. Lookups work by key through fPersonRead or by sorted position through fReadByIndex.
' New must create the list before any other member is used.
Option Strict Off
Option Explicit On 

Public Class colSortList
    Private mcolSortList As SortedList

    Public ReadOnly Property pintCount() As Integer
        Get
            pintCount = mcolSortList.Count
        End Get
    End Property

    Public Sub New()
        MyBase.New()
        mcolSortList = New SortedList
    End Sub


    Public Function fPersonAdd(ByVal objPerson As clsPerson) As Boolean

        'このクラスの持つSortedList型の変数に,引数で渡されたデータを登録し,成否をBoolean型で返す。

        Dim strKey As String
        'クラスのふりがなをキーにする
        strKey = objPerson.pstrFurigana

        '同一のキーが登録されていれば,エラー表示して登録を中止する

        With mcolSortList


            ' Checking first lets a duplicate furigana be refused with a message and False instead
            ' of letting SortedList.Add throw.
            If .Contains(strKey) Then
                MessageBox.Show("このキーは、すでに使われています")
                Return False
            Else
                .Add(strKey, objPerson)
            End If
        End With
        'エラーがないときはTrueを返す
        Return True
    End Function

    ''' <summary>
    ''' A furigana that is not present returns Nothing.
    ''' </summary>
    Public Function fPersonRead(ByVal strFurigana As String) As clsPerson
        'キーをふりがなとして,SortedListからデータを取り出し,返す
        Return mcolSortList(strFurigana)
    End Function

    ''' <summary>
    ''' The index follows sorted key order, not insertion order. After adding "さとう" then "あべ", index
    ''' 0 returns the "あべ" person.
    ''' </summary>
    Public Function fReadByIndex(ByVal intIndex As Integer) As clsPerson

        '指定されたインデックスに該当するクラスを返す

        Return mcolSortList.GetByIndex(intIndex)
    End Function
End Class
