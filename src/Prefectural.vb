''' <summary>
''' 都道府県（JIS X 0401 の都道府県コード 1～47。郵便番号データの地方公共団体コードの上２桁と同じ）
''' </summary>
Public Class Prefectural

    ''' <summary>
    ''' Index i holds the prefecture whose code is i + 1, so this order must follow the codes 1 to
    ''' 47. Both GetPrefName and GetPrefComboItems depend on that mapping.
    ''' </summary>
    Private Shared ReadOnly names() As String = {
        "北海道", "青森県", "岩手県", "宮城県", "秋田県", "山形県", "福島県",
        "茨城県", "栃木県", "群馬県", "埼玉県", "千葉県", "東京都", "神奈川県",
        "新潟県", "富山県", "石川県", "福井県", "山梨県", "長野県", "岐阜県",
        "静岡県", "愛知県", "三重県", "滋賀県", "京都府", "大阪府", "兵庫県",
        "奈良県", "和歌山県", "鳥取県", "島根県", "岡山県", "広島県", "山口県",
        "徳島県", "香川県", "愛媛県", "高知県", "福岡県", "佐賀県", "長崎県",
        "熊本県", "大分県", "宮崎県", "鹿児島県", "沖縄県"}

    ''' <summary>
    ''' コンボボックス用の都道府県一覧（先頭は Id -1 の空欄で、その表示名が blank_name）
    ''' </summary>
    Public Shared Function GetPrefComboItems(ByVal blank_name As String) As ComboItem()
        Dim items As New List(Of ComboItem)
        ' The blank item's Id of -1 lies outside 1 to 47, so passing it to GetPrefName gives an
        ' empty string.
        items.Add(New ComboItem(-1, blank_name))
        For i As Integer = 0 To names.Length - 1
            items.Add(New ComboItem(i + 1, names(i)))
        Next
        Return items.ToArray()
    End Function

    ''' <summary>都道府県名（コードが範囲外なら空文字）</summary>
    Public Shared Function GetPrefName(ByVal pref_id As Integer) As String
        ' Codes such as 0 or 48 fall outside the array and give an empty string instead of
        ' throwing.
        If pref_id < 1 OrElse names.Length < pref_id Then Return ""
        Return names(pref_id - 1)
    End Function

End Class
