''' <summary>
''' Holds one person's pstrSei, pstrMei, furigana, yearly income and birth date in private fields
''' behind plain read/write properties that do no checking. sPropertyList reads those fields
''' directly and shows them as one four-line labelled message box.
''' </summary>
Public Class clsPerson
    Private mstrSei As String
    Private mstrMei As String
    Private mstrFurigana As String
    Private mintIncome As Integer
    Private mdteBirth As Date

    Public Property pstrSei() As String

        Get
            pstrSei = mstrSei

        End Get
        Set(ByVal Value As String)
            mstrSei = Value

        End Set

    End Property

    Public Property pstrMei() As String
        Get
            pstrMei = mstrMei

        End Get
        Set(ByVal Value As String)
            mstrMei = Value

        End Set

    End Property

    Public Property pstrFurigana() As String
        Get
            pstrFurigana = mstrFurigana

        End Get
        Set(ByVal Value As String)
            mstrFurigana = Value

        End Set

    End Property

    Public Property pintIncome() As Integer
        Get
            pintIncome = mintIncome

        End Get
        Set(ByVal Value As Integer)
            mintIncome = Value

        End Set

    End Property

    Public Property pdteBirth() As Date
        Get
            pdteBirth = mdteBirth

        End Get
        Set(ByVal Value As Date)
            mdteBirth = Value

        End Set

    End Property

    Sub sPropertyList()
        Dim strTemp As String
        Dim strName As String

        strName = Trim(mstrSei) & ChrW(&H3000) & Trim(mstrMei)

        strTemp = "名前    : " & strName & vbCrLf
        strTemp = strTemp & "ふりがな : " & mstrFurigana & vbCrLf
        strTemp = strTemp & "年収     : " & mintIncome.ToString & vbCrLf
        ' The last line gets no trailing vbCrLf. Date.ToString uses the current culture's format
        ' and includes the time part.
        strTemp = strTemp & "誕生日   : " & mdteBirth.ToString

        MessageBox.Show(strTemp)

    End Sub

End Class
