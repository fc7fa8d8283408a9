''' <summary>
''' 顧客別集計：期間内の売上を顧客ごとに（件数・数量・合計金額）
''' </summary>
Public Class ucAnalyzeCustomer
    Inherits ucAnalyzeBase

    Public Sub New()
        ' Labels the item column.
        PropertyName = "顧客"
    End Sub

    Protected Overrides ReadOnly Property Sql As String
        Get
            ' One row per sale. QUANTITY is the sum of the detail lines' AMOUNT column, and the
            ' LEFT join keeps sales with no details. Newest-first order means each customer's
            ' displayed name comes from their latest sale.
            Return <sql>
 SELECT
   TS.SALES_ID
  ,TS.CUSTOMER_ID
  ,TS.CUSTOMER_NAME
  ,TSD.QUANTITY
  ,TS.TOTAL AS AMOUNT
 FROM
   T_SALES TS
   LEFT OUTER JOIN
   ( SELECT SALES_ID, SUM(AMOUNT) AS QUANTITY FROM T_SALES_DETAIL GROUP BY SALES_ID ) TSD
   ON TS.SALES_ID = TSD.SALES_ID
 WHERE
   @wh_SDATE &lt;= TS.SALES_DATE
   AND TS.SALES_DATE &lt;= @wh_EDATE
 ORDER BY
   TS.SALES_DATE DESC
 </sql>.Value
        End Get
    End Property

    ''' <summary>顧客ごと（顧客と紐付いていない売上は入力された顧客名ごと）</summary>
    Protected Overrides Function GetKey(ByVal ma As Dsr.DB.MDBAssist) As String
        Dim id As Long = CLng(ma("CUSTOMER_ID", -1))
        ' Customer 12 gives "ID12". A sale with no positive ID gives "NAME" plus the typed name,
        ' so unregistered sales with the same name merge into one item.
        Return If(0 < id, "ID" & id, "NAME" & CStr(ma("CUSTOMER_NAME", "")))
    End Function

    Protected Overrides Function GetName(ByVal ma As Dsr.DB.MDBAssist) As String
        Dim name As String = CStr(ma("CUSTOMER_NAME", ""))
        ' The marker appears only for sales with no positive customer ID.
        If CLng(ma("CUSTOMER_ID", -1)) <= 0 Then name &= "（未登録）"
        Return name
    End Function

End Class
