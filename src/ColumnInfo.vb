Imports Dsr.DB

''' <summary>
''' 顧客一覧の表示項目：CustomerData のプロパティ名、見出し、幅（-1 は既定の幅）、配置
''' </summary>
Public Class ColumnInfo

    ''' <summary>
    ''' PropertyName is the key in the dictionary that GetCustomerColumnsItemKey returns, so the
    ''' list of items there cannot repeat a name.
    ''' </summary>
    Public ReadOnly Property PropertyName As String
    Public ReadOnly Property DisplayName As String
    ''' <summary>
    ''' Every entry built below passes -1 here, the default width as the class summary defines it.
    ''' </summary>
    Public ReadOnly Property Width As Integer
    Public ReadOnly Property Alignment As DataGridViewContentAlignment

    Public Sub New(ByVal property_name As String, ByVal display_name As String, ByVal width As Integer, ByVal alignment As DataGridViewContentAlignment)
        Me.PropertyName = property_name
        Me.DisplayName = display_name
        Me.Width = width
        Me.Alignment = alignment
    End Sub

    ''' <summary>
    ''' 顧客一覧に表示できる全項目（キーはプロパティ名、並びは選択画面の一覧の順）
    ''' </summary>
    Public Shared Function GetCustomerColumnsItemKey() As Dictionary(Of String, ColumnInfo)
        ' 自由項目とグループの見出しは利用者が付けた名称
        SpecialItem.Reload()

        ' These short aliases keep the table readable: the customer number is right-aligned,
        ' dates, phone, fax and postal codes are centred, and other text is left-aligned.
        Dim l As DataGridViewContentAlignment = DataGridViewContentAlignment.MiddleLeft
        Dim c As DataGridViewContentAlignment = DataGridViewContentAlignment.MiddleCenter
        Dim r As DataGridViewContentAlignment = DataGridViewContentAlignment.MiddleRight
        Dim items As New Dictionary(Of String, ColumnInfo)
        ' Entries are added in the array's order. The headings taken from SpecialItem are the
        ' names it holds after the Reload above, so a renamed item shows only after a new call.
        For Each info As ColumnInfo In {
                New ColumnInfo("CustomerCode", "顧客番号", -1, r),
                New ColumnInfo("CustomerName", "顧客名", -1, l),
                New ColumnInfo("CustomerKana", "顧客名カナ", -1, l),
                New ColumnInfo("CustomerTypeName", "顧客種別", -1, l),
                New ColumnInfo("CustomerRyaku2", "略称", -1, l),
                New ColumnInfo("CustomerRyaku", "敬称", -1, l),
                New ColumnInfo("Gender", "性別", -1, l),
                New ColumnInfo("BirthDate", "誕生日", -1, c),
                New ColumnInfo("TelAll", "電話番号", -1, l),
                New ColumnInfo("Tel1", "電話番号1", -1, c),
                New ColumnInfo("Tel2", "電話番号2", -1, c),
                New ColumnInfo("Tel3", "電話番号3", -1, c),
                New ColumnInfo("Fax", "FAX番号", -1, c),
                New ColumnInfo("Mail", "メールアドレス", -1, l),
                New ColumnInfo("MobileMail", "携帯メールアドレス", -1, l),
                New ColumnInfo("GroupName", SpecialItem.Master1, -1, l),
                New ColumnInfo("JobName", SpecialItem.Master2, -1, l),
                New ColumnInfo("ZipCode", "郵便番号", -1, c),
                New ColumnInfo("Address", "住所", -1, l),
                New ColumnInfo("Url", "URL", -1, l),
                New ColumnInfo("RegistDate", "登録日", -1, c),
                New ColumnInfo("WorkPlaceName", "勤務先名称", -1, l),
                New ColumnInfo("WorkPlaceKana", "勤務先カナ", -1, l),
                New ColumnInfo("WorkPlaceUnit", "部署", -1, l),
                New ColumnInfo("WorkPlacePost", "役職", -1, l),
                New ColumnInfo("WorkPlaceTel", "勤務先電話番号", -1, c),
                New ColumnInfo("SpecialDay1", SpecialItem.Day1, -1, c),
                New ColumnInfo("SpecialDay2", SpecialItem.Day2, -1, c),
                New ColumnInfo("SpecialDay3", SpecialItem.Day3, -1, c),
                New ColumnInfo("SpecialText1", SpecialItem.Text1, -1, l),
                New ColumnInfo("SpecialText2", SpecialItem.Text2, -1, l),
                New ColumnInfo("SpecialText3", SpecialItem.Text3, -1, l),
                New ColumnInfo("SpecialText4", SpecialItem.Text4, -1, l),
                New ColumnInfo("SpecialText5", SpecialItem.Text5, -1, l),
                New ColumnInfo("TantouNames", "顧客担当者", -1, l)}
            ' Dictionary.Add throws ArgumentException on a key already present, so a repeated
            ' property name in the table fails the whole call rather than replacing an entry.
            items.Add(info.PropertyName, info)
        Next
        ' A new dictionary and new ColumnInfo objects are made on each call, so callers may keep
        ' or change the result without affecting each other.
        Return items
    End Function

    ''' <summary>
    ''' 顧客一覧に表示する項目（M_SYSTEM.LIST_ITEM の "プロパティ名,幅" の行、表示順）
    ''' </summary>
    Public Shared Function GetCustomerListColumns() As String()
        ' A read-only connection is enough. The Using block closes it even though the Return sits
        ' inside the block.
        Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            ' The whole setting is one text value of M_SYSTEM, with one item per line.
            Dim list_item As String = CStr(ma.ExecuteScalar("LIST_ITEM", "M_SYSTEM", "", "", ""))
            ' Each element still holds the unparsed "property name,width" text. CRLF is listed
            ' before LF, so "Tel1,120" followed by CRLF splits cleanly with no stray CR left on
            ' "Tel1,120". Blank lines are dropped, so an empty setting gives an empty array.
            Return list_item.Split(New String() {vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)
        End Using
    End Function

End Class
