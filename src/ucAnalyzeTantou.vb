''' <summary>
''' 売上入力別集計：期間内の売上を入力した社内担当ごとに（件数・数量・合計金額）
''' </summary>
Public Class ucAnalyzeTantou
    Inherits ucAnalyzeBase

    Public Sub New()
        ' Labels the item column.
        PropertyName = "売上入力"
    End Sub

    Protected Overrides ReadOnly Property Sql As String
        Get
            ' One row per sale. The LEFT join to M_TANTOU keeps sales whose TANTOU_ID has no
            ' master row.
            Return <sql>
 SELECT
   TS.SALES_ID
  ,TS.TANTOU_ID
  ,MT.TANTOU_NAME
  ,TSD.QUANTITY
  ,TS.TOTAL AS AMOUNT
 FROM
   (T_SALES TS
   LEFT OUTER JOIN
   ( SELECT SALES_ID, SUM(AMOUNT) AS QUANTITY FROM T_SALES_DETAIL GROUP BY SALES_ID ) TSD
   ON TS.SALES_ID = TSD.SALES_ID)
   LEFT OUTER JOIN
   M_TANTOU MT
   ON TS.TANTOU_ID = MT.TANTOU_ID
 WHERE
   @wh_SDATE &lt;= TS.SALES_DATE
   AND TS.SALES_DATE &lt;= @wh_EDATE
 </sql>.Value
        End Get
    End Property

    Protected Overrides Function GetKey(ByVal ma As Dsr.DB.MDBAssist) As String
        ' The ID as text is the key. Items are ordered by amount, since SortByKey is not
        ' overridden.
        Return CStr(ma("TANTOU_ID", -1))
    End Function

    Protected Overrides Function GetName(ByVal ma As Dsr.DB.MDBAssist) As String
        ' Shown under the name from the first row read for each ID.
        Return CStr(ma("TANTOU_NAME", "（なし）"))
    End Function

End Class
