''' <summary>
''' 日別売上集計：期間内の売上を売上日ごとに（件数・数量・合計金額）
''' </summary>
Public Class ucAnalyzeDay
    Inherits ucAnalyzeBase

    Public Sub New()
        ' Labels the item column.
        PropertyName = "売上日"
    End Sub

    Protected Overrides ReadOnly Property Sql As String
        Get
            ' One row per sale with its date. No ORDER BY is needed because the result is sorted
            ' by key.
            Return <sql>
 SELECT
   TS.SALES_ID
  ,TS.SALES_DATE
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
 </sql>.Value
        End Get
    End Property

    Protected Overrides ReadOnly Property SortByKey As Boolean
        Get
            ' Sorting by the yyyyMMdd key lists the days oldest first.
            Return True
        End Get
    End Property

    Protected Overrides Function GetKey(ByVal ma As Dsr.DB.MDBAssist) As String
        ' Drops the time so every sale on one day shares a key, e.g. 2024/03/05 14:00 →
        ' "20240305".
        Return CDate(ma("SALES_DATE", Now)).ToString("yyyyMMdd")
    End Function

    Protected Overrides Function GetName(ByVal ma As Dsr.DB.MDBAssist) As String
        ' The weekday abbreviation follows the current culture.
        Return CDate(ma("SALES_DATE", Now)).ToString("yyyy/MM/dd(ddd)")
    End Function

End Class
