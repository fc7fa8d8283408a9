''' <summary>
''' 商品別集計：期間内の売上明細を商品ごとに（その商品を含む売上の件数・数量・金額）
''' </summary>
Public Class ucAnalyzeProduct
    Inherits ucAnalyzeBase

    Public Sub New()
        ' Labels the item column.
        PropertyName = "商品"
    End Sub

    Protected Overrides ReadOnly Property Sql As String
        Get
            ' One row per detail line, and the inner join keeps only lines of sales in the period.
            ' QUANTITY is the line's AMOUNT and AMOUNT is its PRICE. Newest-first order means each
            ' product's displayed name comes from its latest line.
            Return <sql>
 SELECT
   TSD.SALES_ID
  ,TSD.PRODUCT_ID
  ,TSD.PRODUCT_NAME
  ,MP.PRODUCT_CODE
  ,TSD.AMOUNT AS QUANTITY
  ,TSD.PRICE AS AMOUNT
 FROM
   (T_SALES_DETAIL TSD
   INNER JOIN
   T_SALES TS
   ON TSD.SALES_ID = TS.SALES_ID)
   LEFT OUTER JOIN
   M_PRODUCT MP
   ON TSD.PRODUCT_ID = MP.PRODUCT_ID
 WHERE
   @wh_SDATE &lt;= TS.SALES_DATE
   AND TS.SALES_DATE &lt;= @wh_EDATE
 ORDER BY
   TS.SALES_DATE DESC
 </sql>.Value
        End Get
    End Property

    ''' <summary>商品マスターの商品ごと（マスターにない明細は商品名ごと）</summary>
    Protected Overrides Function GetKey(ByVal ma As Dsr.DB.MDBAssist) As String
        Dim id As Long = CLng(ma("PRODUCT_ID", -1))
        ' Product 7 gives "ID7". A line with no positive ID gives "NAME" plus its product name, so
        ' such lines merge by name.
        Return If(0 < id, "ID" & id, "NAME" & CStr(ma("PRODUCT_NAME", "")))
    End Function

    Protected Overrides Function GetName(ByVal ma As Dsr.DB.MDBAssist) As String
        Dim code As String = CStr(ma("PRODUCT_CODE", ""))
        ' When there is a code it is put before the name, e.g. "A01 " & name. Without one, only
        ' the name is shown.
        Return If(code = "", "", code & " ") & CStr(ma("PRODUCT_NAME", ""))
    End Function

End Class
