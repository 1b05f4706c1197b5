' Wraps CollectionBase's inner list for clsPerson objects: fPersonAdd appends one and returns its
' zero-based index, and the default pItem reads one back by that index.
Option Strict Off
Option Explicit On 

Public Class colPersons1
    Inherits System.Collections.CollectionBase


    'データの追加,取り出しなど全てコレクションオブジェクトまかせ


    Public Function fPersonAdd(ByVal objPerson As clsPerson) As Integer
        fPersonAdd = MyBase.InnerList.Add(objPerson)
        'インデックスを返す
    End Function
    Default Public ReadOnly Property pItem(ByVal intIndex As Integer) As clsPerson
        Get
            ' Option Strict Off lets the Object taken from InnerList convert implicitly to
            ' clsPerson.
            pItem = MyBase.InnerList(intIndex)
            'インデックスを指定して値を取り出す場合,item[index]となる
        End Get
    End Property
End Class
