Imports System.Reflection
Imports Dsr.DB
Imports TelreLin.Utility

''' <summary>
''' 顧客データ（M_CUSTOMER の一行と、その顧客の関係者 M_CUSTOMER_OFFICIAL）
''' </summary>
''' <remarks>
''' プロパティ名は FormBulkEditCustomer の一覧が列名で、顧客一覧が ColumnInfo の項目名で結び付ける。
''' </remarks>
Public Class CustomerData

    ''' <summary>顧客の関係者（対応履歴・売上の「ご担当」に選ぶ人）</summary>
    Public Class Official
        ''' <summary>
        ''' The -1 default matches the fallback that ReadOfficials uses when OFFICIAL_TYPE_ID is
        ''' missing.
        ''' </summary>
        Public Property OfficialTypeId As Integer = -1
        Public Property OfficialName As String = ""
        Public Property OfficialKana As String = ""
        Public Property OfficialPost As String = ""
        Public Property OfficialTel As String = ""
        Public Property OfficialMail As String = ""
        Public Property OfficialMemo As String = ""
    End Class

    ''' <summary>M_CUSTOMER の列と、それを持つプロパティ</summary>
    Private Shared ReadOnly columns(,) As String = {
        {"CUSTOMER_CODE", "CustomerCode"}, {"CUSTOMER_NAME", "CustomerName"}, {"CUSTOMER_KANA", "CustomerKana"},
        {"CUSTOMER_TYPE_ID", "CustomerTypeId"}, {"CUSTOMER_RYAKU", "CustomerRyaku"}, {"CUSTOMER_RYAKU2", "CustomerRyaku2"},
        {"GENDER_ID", "GenderId"}, {"BIRTH_DATE", "BirthDate"},
        {"TEL1", "Tel1"}, {"TEL1_MEMO", "Tel1Memo"}, {"TEL2", "Tel2"}, {"TEL2_MEMO", "Tel2Memo"},
        {"TEL3", "Tel3"}, {"TEL3_MEMO", "Tel3Memo"}, {"FAX", "Fax"}, {"MAIL", "Mail"}, {"MOBILE_MAIL", "MobileMail"},
        {"GROUP_ID", "GroupId"}, {"JOB_ID", "JobId"},
        {"ZIP_CODE", "ZipCode"}, {"PREF_ID", "PrefId"}, {"ADDRESS1", "Address1"}, {"ADDRESS2", "Address2"},
        {"URL", "Url"}, {"REGIST_DATE", "RegistDate"},
        {"WORK_PLACE_NAME", "WorkPlaceName"}, {"WORK_PLACE_KANA", "WorkPlaceKana"}, {"WORK_PLACE_UNIT", "WorkPlaceUnit"},
        {"WORK_PLACE_POST", "WorkPlacePost"}, {"WORK_PLACE_TEL", "WorkPlaceTel"}, {"WORK_PLACE_ZIP_CODE", "WorkPlaceZipCode"},
        {"WORK_PLACE_PREF_ID", "WorkPlacePrefId"}, {"WORK_PLACE_ADDRESS1", "WorkPlaceAddress1"}, {"WORK_PLACE_ADDRESS2", "WorkPlaceAddress2"},
        {"SPECIAL_DAY1", "SpecialDay1"}, {"SPECIAL_DAY2", "SpecialDay2"}, {"SPECIAL_DAY3", "SpecialDay3"},
        {"SPECIAL_TEXT1", "SpecialText1"}, {"SPECIAL_TEXT2", "SpecialText2"}, {"SPECIAL_TEXT3", "SpecialText3"},
        {"SPECIAL_TEXT4", "SpecialText4"}, {"SPECIAL_TEXT5", "SpecialText5"},
        {"SPECIAL_MEMO1", "SpecialMemo1"}, {"SPECIAL_MEMO2", "SpecialMemo2"}, {"SPECIAL_MEMO3", "SpecialMemo3"},
        {"CUSTOMER_TANTOU_ID", "TantouId"}}

    ''' <summary>
    ''' Nothing means the officials have never been read. Officials fills this on first access, and
    ''' Save replaces the M_CUSTOMER_OFFICIAL rows only when it is not Nothing, so a customer saved
    ''' without reading them keeps the officials already stored.
    ''' </summary>
    Private _officials As List(Of Official) = Nothing

#Region "プロパティ"
    ''' <summary>顧客ID（未登録は -1）</summary>
    Public Property CustomerId As Long = -1
    Public Property CustomerCode As String = ""
    Public Property CustomerName As String = ""
    Public Property CustomerKana As String = ""
    ''' <summary>0 個人 / 1 法人</summary>
    Public Property CustomerTypeId As Integer = 0
    ''' <summary>敬称</summary>
    Public Property CustomerRyaku As String = ""
    ''' <summary>略称</summary>
    Public Property CustomerRyaku2 As String = ""
    ''' <summary>1 男性 / 2 女性 / 3 その他（Gender）、-1 未設定</summary>
    Public Property GenderId As Integer = -1
    ''' <summary>
    ''' Dates are kept as text: the reading constructor turns a Date column value into yyyy/MM/dd,
    ''' and Save writes the string back as it is.
    ''' </summary>
    Public Property BirthDate As String = ""
    Public Property Tel1 As String = ""
    Public Property Tel1Memo As String = ""
    Public Property Tel2 As String = ""
    Public Property Tel2Memo As String = ""
    Public Property Tel3 As String = ""
    Public Property Tel3Memo As String = ""
    Public Property Fax As String = ""
    Public Property Mail As String = ""
    Public Property MobileMail As String = ""
    ''' <summary>M_GROUP の ID（-1 なし）</summary>
    Public Property GroupId As Integer = -1
    ''' <summary>M_JOB の ID（-1 なし）</summary>
    Public Property JobId As Integer = -1
    Public Property ZipCode As String = ""
    ''' <summary>都道府県コード（Prefectural、-1 なし）</summary>
    Public Property PrefId As Integer = -1
    Public Property Address1 As String = ""
    Public Property Address2 As String = ""
    Public Property Url As String = ""
    Public Property RegistDate As String = ""
    Public Property WorkPlaceName As String = ""
    Public Property WorkPlaceKana As String = ""
    Public Property WorkPlaceUnit As String = ""
    Public Property WorkPlacePost As String = ""
    Public Property WorkPlaceTel As String = ""
    Public Property WorkPlaceZipCode As String = ""
    Public Property WorkPlacePrefId As Integer = -1
    Public Property WorkPlaceAddress1 As String = ""
    Public Property WorkPlaceAddress2 As String = ""
    Public Property SpecialDay1 As String = ""
    Public Property SpecialDay2 As String = ""
    Public Property SpecialDay3 As String = ""
    Public Property SpecialText1 As String = ""
    Public Property SpecialText2 As String = ""
    Public Property SpecialText3 As String = ""
    Public Property SpecialText4 As String = ""
    Public Property SpecialText5 As String = ""
    Public Property SpecialMemo1 As String = ""
    Public Property SpecialMemo2 As String = ""
    Public Property SpecialMemo3 As String = ""
    ''' <summary>顧客担当者（"&lt;id&gt;&lt;id&gt;…" の形の M_TANTOU の ID 列）</summary>
    Public Property TantouId As String = ""
    ''' <summary>顧客担当者名（表示用）</summary>
    Public Property TantouNames As String = ""
    ''' <summary>グループ名（表示用、M_GROUP）</summary>
    Public Property GroupName As String = ""
    ''' <summary>業種名（表示用、M_JOB）</summary>
    Public Property JobName As String = ""

    ''' <summary>
    ''' Any type id other than 0 or 1 gives an empty name.
    ''' </summary>
    Public ReadOnly Property CustomerTypeName As String
        Get
            Select Case CustomerTypeId
                Case 0 : Return "個人"
                Case 1 : Return "法人"
                Case Else : Return ""
            End Select
        End Get
    End Property

    Public ReadOnly Property Gender As String
        Get
            ' The id is passed as text, so an unset gender passes "-1".
            Return TelreLin.Gender.GetGenderStr(CStr(GenderId))
        End Get
    End Property

    ''' <summary>電話番号 1～3 の入力されているもの（" / " 区切り）</summary>
    Public ReadOnly Property TelAll As String
        Get
            ' Empty numbers are skipped: Tel1 "A", Tel2 "" and Tel3 "B" give "A / B", and all
            ' three empty give "".
            Return String.Join(" / ", New String() {Tel1, Tel2, Tel3}.Where(Function(t) Not String.IsNullOrEmpty(t)).ToArray())
        End Get
    End Property

    ''' <summary>都道府県名と住所１・２</summary>
    Public ReadOnly Property Address As String
        Get
            ' The three parts are joined with no separator between them.
            Return Prefectural.GetPrefName(PrefId) & Address1 & Address2
        End Get
    End Property

    ''' <summary>関係者（初めて読んだ時にデータベースから読み込む）</summary>
    Public ReadOnly Property Officials As List(Of Official)
        Get
            If _officials Is Nothing Then
                _officials = New List(Of Official)
                ' A customer not yet saved (id -1 or 0) has no rows, so the list stays empty
                ' without opening the database; the empty list is still cached.
                If 0 < CustomerId Then
                    ' A read-only connection is opened only for this first read.
                    Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
                        _officials.AddRange(ReadOfficials(ma, CustomerId))
                    End Using
                End If
            End If
            Return _officials
        End Get
    End Property
#End Region

    ''' <summary>
    ''' Used for a new customer: CustomerId stays at -1, so Save inserts the customer.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>読込中の行（M_CUSTOMER の全列、GROUP_NAME・JOB_NAME があればそれも）から作る</summary>
    Private Sub New(ByVal ma As MDBAssist)
        ' CUSTOMER_ID is not in columns, so it is read here on its own.
        CustomerId = CLng(ma("CUSTOMER_ID", -1))
        For i As Integer = 0 To columns.GetLength(0) - 1
            ' Each second entry of columns must name a public property of this class; otherwise p
            ' is Nothing and SetValue fails.
            Dim p As PropertyInfo = GetType(CustomerData).GetProperty(columns(i, 1))
            Dim value As Object = ma(columns(i, 0), Nothing)
            ' Integer properties turn a null into -1, the "none" value of the id fields; Date
            ' values become yyyy/MM/dd text; anything else becomes a string, with a null becoming
            ' "".
            If p.PropertyType Is GetType(Integer) Then
                p.SetValue(Me, If(value Is Nothing, -1, CInt(value)), Nothing)
            ElseIf TypeOf value Is Date Then
                p.SetValue(Me, CDate(value).ToString("yyyy/MM/dd"), Nothing)
            Else
                p.SetValue(Me, If(value Is Nothing, "", CStr(value)), Nothing)
            End If
        Next
    End Sub

#Region "読込"
    ''' <summary>顧客を一件読み込む（見つからなければ Nothing）</summary>
    Public Shared Function Load(ByVal customer_id As Long) As CustomerData
        Dim params As New Dictionary(Of String, Object)
        params("@wh_ID") = customer_id
        ' A limit of 1 reads at most one row; an unknown id gives an empty list and therefore
        ' Nothing.
        Dim list As List(Of CustomerData) = GetCustomers("MC.CUSTOMER_ID = @wh_ID", params, 1)
        Return If(list.Count = 0, Nothing, list(0))
    End Function

    ''' <summary>
    ''' 条件に合う顧客を Ini.Customer.SortColumn / SortDirection の順に最大 limit 件読み込む
    ''' </summary>
    ''' <param name="where">M_CUSTOMER を MC、M_GROUP を MG、M_JOB を MJ とした条件（空なら全件）</param>
    Public Shared Function GetCustomers(ByVal where As String, ByVal params As Dictionary(Of String, Object), ByVal limit As Integer) As List(Of CustomerData)
        ' Math.Max makes a limit of 0 or less read one row. CUSTOMER_ID follows the configured
        ' sort, so customers with equal sort values come in a fixed order.
        Dim sql As String =
            "SELECT TOP " & Math.Max(limit, 1).ToString() & " MC.*, MG.GROUP_NAME, MJ.JOB_NAME" & vbLf &
            "FROM (M_CUSTOMER MC" & vbLf &
            "  LEFT OUTER JOIN M_GROUP MG ON MC.GROUP_ID = MG.GROUP_ID)" & vbLf &
            "  LEFT OUTER JOIN M_JOB MJ ON MC.JOB_ID = MJ.JOB_ID" & vbLf &
            If(String.IsNullOrEmpty(where), "", "WHERE " & where & vbLf) &
            "ORDER BY " & Ini.Customer.SortColumn & " " & Ini.Customer.SortDirection & ", MC.CUSTOMER_ID"

        Dim list As New List(Of CustomerData)
        ' ma holds the open reader through the loop; the tantou names are looked up on ma2 so that
        ' ma's reader stays on its row.
        Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly), ma2 As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            ma.ExecuteReader(sql, params)
            While ma.Read()
                Dim cd As New CustomerData(ma)
                ' GROUP_NAME and JOB_NAME are null when the LEFT JOIN finds no group or job, and
                ' then fall back to "".
                cd.GroupName = CStr(ma("GROUP_NAME", ""))
                cd.JobName = CStr(ma("JOB_NAME", ""))
                ' TantouId can hold several ids; their names are joined with ", " for display.
                cd.TantouNames = String.Join(", ", DataBase.Master.GetTantouNames(ma2, cd.TantouId))
                list.Add(cd)
            End While
        End Using
        Return list
    End Function

    ''' <summary>
    ''' Reads with the caller's connection; Officials and InitOfficialComboBox each open their own
    ''' read-only connection for it.
    ''' </summary>
    Private Shared Function ReadOfficials(ByVal ma As MDBAssist, ByVal customer_id As Long) As List(Of Official)
        Dim params As New Dictionary(Of String, Object)
        params("@wh_ID") = customer_id
        Dim list As New List(Of Official)
        ' Ordered by OFFICIAL_NO, which Save writes as the list position, so the list comes back
        ' in the order it was saved.
        ma.ExecuteReader("SELECT * FROM M_CUSTOMER_OFFICIAL WHERE CUSTOMER_ID = @wh_ID ORDER BY OFFICIAL_NO", params)
        While ma.Read()
            list.Add(New Official With {
                .OfficialTypeId = CInt(ma("OFFICIAL_TYPE_ID", -1)),
                .OfficialName = CStr(ma("OFFICIAL_NAME", "")),
                .OfficialKana = CStr(ma("OFFICIAL_KANA", "")),
                .OfficialPost = CStr(ma("OFFICIAL_POST", "")),
                .OfficialTel = CStr(ma("OFFICIAL_TEL", "")),
                .OfficialMail = CStr(ma("OFFICIAL_MAIL", "")),
                .OfficialMemo = CStr(ma("OFFICIAL_MEMO", ""))})
        End While
        Return list
    End Function
#End Region

#Region "保存・削除"
    ''' <summary>
    ''' M_CUSTOMER に保存する（CustomerId が未登録なら最大の ID＋１で追加）。関係者は読み込まれていれば置き換える。
    ''' </summary>
    Public Sub Save(ByVal ma As MDBAssist)
        ' One timestamp serves both the insert and the update.
        Dim now_text As String = Now.ToString("yyyy/MM/dd HH:mm:ss")
        Dim values As New Dictionary(Of String, Object)
        For i As Integer = 0 To columns.GetLength(0) - 1
            ' Every mapped property is written, so an update overwrites all these columns with the
            ' object's current values.
            values(columns(i, 0)) = GetType(CustomerData).GetProperty(columns(i, 1)).GetValue(Me, Nothing)
        Next

        ' An id of 0 or less, including the default -1, means the customer is not yet in the
        ' table.
        If CustomerId <= 0 Then
            ' The new id is the largest CUSTOMER_ID plus one, or 1 when the table is empty
            ' (fallback 0): with 41 as the highest, the customer gets 42. CustomerId is set here,
            ' before the officials below, which need it.
            CustomerId = CLng(ma.ExecuteScalar("CUSTOMER_ID", "M_CUSTOMER", "", "CUSTOMER_ID DESC", 0)) + 1
            values("CUSTOMER_ID") = CustomerId
            ' LST_ADD_DATE is written only on insert, and LST_UPD_DATE only on update.
            values("LST_ADD_DATE") = now_text
            ma.InsertData("M_CUSTOMER", values, True, False)
        Else
            values("LST_UPD_DATE") = now_text
            ma.UpdateData("M_CUSTOMER", values, KeyOf("CUSTOMER_ID", CustomerId), True, False)
        End If

        If _officials Is Nothing Then Return
        ' All stored officials are deleted first, then the list is written back with OFFICIAL_NO
        ' 0, 1, 2 and so on, in list order; an emptied list leaves no rows.
        ma.DeleteData("M_CUSTOMER_OFFICIAL", KeyOf("CUSTOMER_ID", CustomerId), True, False)
        For i As Integer = 0 To _officials.Count - 1
            Dim o As Official = _officials(i)
            Dim ov As New Dictionary(Of String, Object)
            ov("CUSTOMER_ID") = CustomerId
            ov("OFFICIAL_NO") = i
            ov("OFFICIAL_TYPE_ID") = o.OfficialTypeId
            ov("OFFICIAL_NAME") = o.OfficialName
            ov("OFFICIAL_KANA") = o.OfficialKana
            ov("OFFICIAL_POST") = o.OfficialPost
            ov("OFFICIAL_TEL") = o.OfficialTel
            ov("OFFICIAL_MAIL") = o.OfficialMail
            ov("OFFICIAL_MEMO") = o.OfficialMemo
            ma.InsertData("M_CUSTOMER_OFFICIAL", ov, True, False)
        Next
    End Sub

    ''' <summary>
    ''' 顧客を削除する。顧客の対応履歴・お知らせ・スケジュール・売上・顧客別フォルダ・関係者も削除する。
    ''' </summary>
    Public Sub Delete(ByVal ma As MDBAssist)
        ' Children are deleted before their heads: each GetIds call reads the head table's ids,
        ' which must still exist, before those head rows are deleted.
        Dim key As Dictionary(Of String, Object) = KeyOf("CUSTOMER_ID", CustomerId)

        For Each id As Long In GetIds(ma, "CONTACT_ID", "T_CONTACT_HEAD")
            ma.DeleteData("T_CONTACT_BODY", KeyOf("CONTACT_ID", id), True, False)
        Next
        ma.DeleteData("T_CONTACT_HEAD", key, True, False)
        For Each id As Long In GetIds(ma, "EVENT_ID", "T_EVENT")
            ma.DeleteData("T_EVENT_DATA", KeyOf("EVENT_ID", id), True, False)
        Next
        ma.DeleteData("T_EVENT", key, True, False)
        For Each id As Long In GetIds(ma, "SALES_ID", "T_SALES")
            ma.DeleteData("T_SALES_DETAIL", KeyOf("SALES_ID", id), True, False)
        Next
        ma.DeleteData("T_SALES", key, True, False)
        ma.DeleteData("T_SCHEDULE", key, True, False)
        ' 顧客別フォルダは SHARE_TYPE が顧客ID
        ma.DeleteData("M_CONTACT_FOLDER", KeyOf("SHARE_TYPE", CustomerId), True, False)
        ma.DeleteData("M_CUSTOMER_OFFICIAL", key, True, False)
        ' M_CUSTOMER goes last, after every table keyed by its CUSTOMER_ID.
        ma.DeleteData("M_CUSTOMER", key, True, False)
    End Sub

    ''' <summary>この顧客の行の ID（table の CUSTOMER_ID がこの顧客のもの）</summary>
    Private Function GetIds(ByVal ma As MDBAssist, ByVal id_column As String, ByVal table As String) As List(Of Long)
        Dim params As New Dictionary(Of String, Object)
        params("@wh_ID") = CustomerId
        Dim ids As New List(Of Long)
        ' id_column and table are put into the SQL text; only the customer id is passed as a
        ' parameter.
        ma.ExecuteReader("SELECT " & id_column & " FROM " & table & " WHERE CUSTOMER_ID = @wh_ID", params)
        While ma.Read()
            ids.Add(CLng(ma(id_column, -1)))
        End While
        Return ids
    End Function

    ''' <summary>
    ''' Builds the one-entry dictionary that DeleteData and UpdateData take as a key.
    ''' </summary>
    Private Shared Function KeyOf(ByVal column As String, ByVal value As Object) As Dictionary(Of String, Object)
        Dim key As New Dictionary(Of String, Object)
        key(column) = value
        Return key
    End Function
#End Region

#Region "顧客番号"
    ''' <summary>
    ''' 新規顧客の顧客番号。Ini.Customer.NewCodeType が 0 なら最大番号＋１、それ以外は最後に登録した顧客の番号＋１
    ''' （桁数は元の番号の桁数を保つ。顧客がなければ "1"）
    ''' </summary>
    Public Shared Function GetNewCustomerCode(ByVal ma As MDBAssist) As String
        ' Type 0 orders by the numeric value of the code; any other type takes the code of the
        ' customer with the highest id.
        Dim order As String = If(Ini.Customer.NewCodeType = 0, "VAL(CUSTOMER_CODE) DESC", "CUSTOMER_ID DESC")
        Dim last As String = CStr(ma.ExecuteScalar("CUSTOMER_CODE", "M_CUSTOMER", "", order, ""))
        ' Only the leading digits after trimming count: "0099" gives "0100", "999" gives "1000"
        ' (PadLeft never shortens), and "12A" gives "13".
        Dim digits As String = New String(last.Trim().TakeWhile(Function(c) "0" <= c AndAlso c <= "9").ToArray())
        ' No leading digit, as with an empty code or one that starts with a letter, gives "1".
        If digits = "" Then Return "1"
        ' Decimal keeps long codes exact where Integer would overflow.
        Return (Decimal.Parse(digits) + 1).ToString().PadLeft(digits.Length, "0"c)
    End Function

    ''' <summary>
    ''' 顧客番号の検査：空・数字以外・他の顧客（customer_id 以外）が使用中ならそのメッセージ、正しければ空文字
    ''' </summary>
    Public Shared Function CheckCustomerCode(ByVal code As String, ByVal customer_id As Long) As String
        If String.IsNullOrEmpty(code) Then Return "顧客番号が入力されていません。"
        If Not System.Text.RegularExpressions.Regex.IsMatch(code, "^[0-9]*$") Then
            Return "不正な顧客番号です。" & vbLf & "顧客番号は数値で15桁まで入力できます。"
        End If
        Dim params As New Dictionary(Of String, Object)
        params("@wh_CODE") = code
        params("@wh_ID") = customer_id
        Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            ' Passing -1 as customer_id for a new customer makes every existing customer count, so
            ' any existing use of the code is reported.
            If ma.ExecuteScalar("SELECT CUSTOMER_ID FROM M_CUSTOMER WHERE CUSTOMER_CODE = @wh_CODE AND CUSTOMER_ID <> @wh_ID", params, Nothing) IsNot Nothing Then
                Return "入力された顧客番号は他の顧客に使用されています。"
            End If
        End Using
        Return ""
    End Function
#End Region

    ''' <summary>
    ''' 顧客の関係者名でコンボボックスを作り直す（先頭は空欄）。text を表示する。
    ''' </summary>
    Public Shared Sub InitOfficialComboBox(ByVal cmb As ComboBox, ByVal customer_id As Long, ByVal text As String)
        cmb.Items.Clear()
        ' The blank first entry lets the user choose no official.
        cmb.Items.Add("")
        If 0 < customer_id Then
            Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
                For Each o As Official In ReadOfficials(ma, customer_id)
                    cmb.Items.Add(o.OfficialName)
                Next
            End Using
        End If
        cmb.Text = text
    End Sub

End Class
