Imports Dsr.DB

''' <summary>What Jet did with the program's SQL, through the given SQL that rests on it.</summary>
Public Class JetRulesTests

    <Fact>
    Public Sub HolidayReload_ReadsTheHolidaysAsFormMasterHolidayWritesThem()
        TestDataBase.Create("holiday")
        ' FormMasterHoliday: HOLIDAY_DATE as yyyyMMdd text, the stamp as date text.
        TestDataBase.Insert("M_HOLIDAY", "HOLIDAY_DATE", "20240101", "HOLIDAY_NAME", "元日", "HOLIDAY_TYPE", 0,
                            "LST_UPD_DATE", Now.ToString("yyyy/MM/dd HH:mm:ss"))

        Utility.Holiday.Reload()

        ' The holiday stored as "20240101" text is found by date, and Names is keyed by
        ' "yyyy/MM/dd" text.
        Assert.True(Utility.Holiday.IsHoliday(#1/1/2024#))
        Assert.Equal("元日", Utility.Holiday.Names("2024/01/01"))
        Assert.False(Utility.Holiday.IsHoliday(#1/2/2024#))
    End Sub

    ''' <summary>ucNavigation's schedule list: LEFT(), a bound @name, alias.COL and the default for NULL.</summary>
    <Fact>
    Public Sub NavigationSchedules_LeftOfStartDate_QualifiedDuplicateColumn_DefaultForNull()
        TestDataBase.Create("navigation")
        TestDataBase.Insert("M_CUSTOMER", "CUSTOMER_ID", 1, "CUSTOMER_NAME", "山田商店")
        TestDataBase.Insert("T_SCHEDULE", "SCHEDULE_ID", 1, "CUSTOMER_ID", 1, "CUSTOMER_NAME", "山田様", "TITLE", "打合せ",
                            "START_DATE", "202401151000", "STATUS", 0, "SHARE_TYPE", 1)
        TestDataBase.Insert("T_SCHEDULE", "SCHEDULE_ID", 2, "CUSTOMER_ID", 1, "TITLE", "納品",
                            "START_DATE", "202402011000", "STATUS", 0, "SHARE_TYPE", 1)
        Dim Sql As String = ""
        Sql &= "" & vbLf & " SELECT"
        Sql &= "" & vbLf & "   *"
        Sql &= "" & vbLf & " FROM"
        Sql &= "" & vbLf & "   T_SCHEDULE TS"
        Sql &= "" & vbLf & "   LEFT OUTER JOIN"
        Sql &= "" & vbLf & "   M_CUSTOMER MC"
        Sql &= "" & vbLf & "   ON TS.CUSTOMER_ID = MC.CUSTOMER_ID"
        Sql &= "" & vbLf & " WHERE"
        ' LEFT of the 12-character stamp keeps the date part, compared as text: "20240115" <=
        ' "20240131" keeps schedule 1, while "20240201" drops schedule 2.
        Sql &= "" & vbLf & "   LEFT(START_DATE, 8) <= @wh_START_DATE"
        Sql &= "" & vbLf & "   AND STATUS = 0"
        Sql &= "" & vbLf & "   AND {0}"
        Sql &= "" & vbLf & " ORDER BY"
        Sql &= "" & vbLf & "   START_DATE ASC"
        ' {0} takes the share filter, the way the navigation list fills it; the other conditions
        ' stay fixed.
        Sql = String.Format(Sql, "SHARE_TYPE = 1")
        Dim param As New Dictionary(Of String, Object)
        param("@wh_START_DATE") = "20240131"

        Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            ma.ExecuteReader(Sql, param)
            Assert.True(ma.Read)
            Assert.Equal(1L, ma.Item("SCHEDULE_ID", -1))
            ' A column that is NULL for this row comes back as the given default "".
            Assert.Equal("", ma.Item("CUSTOMER_RYAKU2", ""))
            ' Under SELECT * both tables have CUSTOMER_NAME. The alias-qualified names pick the
            ' schedule's own text and the customer master's name apart.
            Assert.Equal("山田様", ma.Item("TS.CUSTOMER_NAME", ""))
            Assert.Equal("山田商店", ma.Item("MC.CUSTOMER_NAME", ""))
            Assert.False(ma.Read)
        End Using
    End Sub

    ''' <summary>FormMasterTax: Exists with #date# over FormEditSales' unpadded SALES_DATE, SELECT TOP 1 by
    ''' date, TAX_VALUE written as digit text and read back as a number, TAX_DATE read back as Date.</summary>
    <Fact>
    Public Sub MasterTax_ExistsWithDateLiteral_TopOneByDate_NumericText()
        TestDataBase.Create("tax")
        ' Formats to "2024/03/01 9:5:00": hour and minute without padding, as the sales form
        ' writes them.
        TestDataBase.Insert("T_SALES", "SALES_ID", 1, "SALES_DATE", String.Format("{0:yyyy/MM/dd} {1}:{2}:00", #3/1/2024#, "9", "5"))
        TestDataBase.Insert("M_TAX", "TAX_ID", 1, "TAX_DATE", "2014/04/01 00:00:00", "TAX_VALUE", "8", "TAX_ROUND", 1)
        TestDataBase.Insert("M_TAX", "TAX_ID", 2, "TAX_DATE", "2019/10/01 00:00:00", "TAX_VALUE", "10", "TAX_ROUND", 3)
        TestDataBase.Insert("M_TAX", "TAX_ID", 3, "TAX_DATE", "2099/01/01 00:00:00", "TAX_VALUE", "20", "TAX_ROUND", 1)

        Using db As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            ' The stored text still compares as a date: it is on or after midnight of 2024/3/1 but
            ' not of 2024/3/2, and an empty table has no match at all.
            Assert.True(db.Exists("T_SALES", "SALES_DATE>=#" & CDate("2024/3/1").ToString("yyyy/MM/dd 00:00:00") & "#"))
            Assert.False(db.Exists("T_SALES", "SALES_DATE>=#" & CDate("2024/3/2").ToString("yyyy/MM/dd 00:00:00") & "#"))
            Assert.False(db.Exists("T_MITSUMORI", "MITSUMORI_DATE>=#" & CDate("2000/1/1").ToString("yyyy/MM/dd 00:00:00") & "#"))

            ' Of the dates 2014, 2019 and 2099, only the first two are on or before the end of
            ' today. DESC puts 2019 first and TOP 1 keeps only that row.
            Dim sql As String = _
            vbLf & " SELECT TOP 1" & vbLf & _
            "   *" & vbLf & _
            " FROM" & vbLf & _
            "   M_TAX" & vbLf & _
            " WHERE" & vbLf & _
            "   TAX_DATE <= #" & Now.ToString("yyyy/MM/dd 23:59:59") & "#" & vbLf & _
            " ORDER BY" & vbLf & _
            "   TAX_DATE DESC" & vbLf
            db.ExecuteReader(sql)
            Assert.True(db.Read)
            ' "10" written as text comes back as a number; the default 5 applies only to NULL.
            Assert.Equal(10D, CDec(db.Item("TAX_VALUE", 5)))
            ' TAX_DATE was inserted as text but is read back as a Date.
            Assert.Equal(#10/1/2019#, db.Item("TAX_DATE", ""))
            Assert.False(db.Read)
        End Using
    End Sub

    ''' <summary>FormEditSales writes amounts and prices as display text; Jet stored numbers.</summary>
    <Fact>
    Public Sub SalesDetail_FormattedAmountsAndPricesAreStoredAsNumbers()
        TestDataBase.Create("sales")
        ' Amounts and prices go in as formatted display text, with a thousands separator and a
        ' currency format.
        TestDataBase.Insert("T_SALES_DETAIL", "SALES_ID", 1, "PRODUCT_NO", 0, "AMOUNT", (1200).ToString("N0"), "PRICE", (1500).ToString("C0"))
        TestDataBase.Insert("T_SALES_DETAIL", "SALES_ID", 1, "PRODUCT_NO", 1, "AMOUNT", 1, "PRICE", (500).ToString("C0"))

        Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            Dim param As New Dictionary(Of String, Object)
            param("@wh_ID") = 1L
            ' 1200 + 1 sums to 1201 as a Long, and 1500 + 500 to 2000, so the formatted text was
            ' stored as numbers.
            Assert.Equal(1201L, ma.ExecuteScalar("SELECT SUM(AMOUNT) FROM T_SALES_DETAIL WHERE SALES_ID = @wh_ID", param, 0))
            Assert.Equal(2000D, CDec(ma.ExecuteScalar("SELECT SUM(PRICE) FROM T_SALES_DETAIL WHERE SALES_ID = @wh_ID", param, 0)))
        End Using
    End Sub

    ''' <summary>FormMasterCommon's ORDER BY VAL(code), and DialogOption's VAL(MG.GROUP_CODE &amp; '') over a
    ''' LEFT OUTER JOIN that gives NULL.</summary>
    <Fact>
    Public Sub Val_SortsCodesByNumber_AndConcatenationTurnsNullIntoText()
        TestDataBase.Create("val")
        TestDataBase.Insert("M_GROUP", "GROUP_ID", 1, "GROUP_CODE", "10", "GROUP_NAME", "十", "ENABLED", 1)
        TestDataBase.Insert("M_GROUP", "GROUP_ID", 2, "GROUP_CODE", "9", "GROUP_NAME", "九", "ENABLED", 1)
        TestDataBase.Insert("M_CUSTOMER", "CUSTOMER_ID", 1, "GROUP_ID", 1)
        TestDataBase.Insert("M_CUSTOMER", "CUSTOMER_ID", 2)
        TestDataBase.Insert("M_CUSTOMER", "CUSTOMER_ID", 3, "GROUP_ID", 2)
        ' Expands to SELECT GROUP_ID AS ID, GROUP_CODE AS CODE, GROUP_NAME AS NAME FROM M_GROUP
        ' ... ORDER BY VAL(GROUP_CODE). VAL puts "9" before "10", where a text sort would put "10"
        ' first.
        Dim sql As String = String.Format("SELECT {0} AS ID, {1} AS CODE, {2} AS NAME FROM {3} WHERE ENABLED = 1 ORDER BY VAL({1}) ASC", _
                                          "GROUP_ID", "GROUP_CODE", "GROUP_NAME", "M_GROUP")

        Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            ma.ExecuteReader(sql)
            Dim names As New List(Of String)
            While ma.Read
                names.Add(CStr(ma("NAME", "")))
            End While
            Assert.Equal({"九", "十"}, names)

            ' Customer 2 has no group, so MG.GROUP_CODE is NULL. The & '' turns it into text that
            ' VAL reads as 0, which puts customer 2 first, then 3 (code 9), then 1 (code 10).
            ma.ExecuteReader("SELECT MC.CUSTOMER_ID FROM M_CUSTOMER MC LEFT OUTER JOIN M_GROUP MG ON MC.GROUP_ID = MG.GROUP_ID ORDER BY VAL(MG.GROUP_CODE & '')")
            Dim ids As New List(Of Long)
            While ma.Read
                ids.Add(CLng(ma("CUSTOMER_ID", 0)))
            End While
            Assert.Equal({2L, 3L, 1L}, ids)
        End Using
    End Sub

    ''' <summary>FormEditContact binds its key "CONTACT_ID" to @wh_ID by position, and runs its second query
    ''' on the same object.</summary>
    <Fact>
    Public Sub EditContact_KeyBoundByPosition_SecondQueryOnTheSameObject()
        TestDataBase.Create("contact")
        TestDataBase.Insert("T_CONTACT_HEAD", "CONTACT_ID", 5, "TITLE", "見積依頼")
        TestDataBase.Insert("T_CONTACT_BODY", "CONTACT_ID", 5, "BODY_ID", 1, "SDATE", "2024/01/15 9:05:00", "DETAIL", "電話", "WRITER_ID", User.ADMIN_USER_ID)
        Dim select_sql As String = "SELECT * FROM T_CONTACT_HEAD WHERE CONTACT_ID = @wh_ID"
        Dim select_body_sql As String = "SELECT * FROM T_CONTACT_BODY TCB LEFT OUTER JOIN M_TANTOU MT ON TCB.WRITER_ID = MT.TANTOU_ID WHERE CONTACT_ID = @wh_ID"
        Dim params As New Dictionary(Of String, Object)()
        ' The key is named CONTACT_ID without @ while the SQL says @wh_ID, so it can only match by
        ' position.
        params("CONTACT_ID") = 5L

        Using ma As New MDBAssist()
            ma.ExecuteReader(select_sql, params)
            Assert.True(ma.Read())
            Assert.Equal("見積依頼", ma("TITLE", ""))
            ' The same object and the same parameters run a second query. The writer joins to the
            ' M_TANTOU row the test database seeds for the admin id.
            ma.ExecuteReader(select_body_sql, params)
            Assert.True(ma.Read())
            Assert.Equal("管理者", ma("TANTOU_NAME", ""))
            ' The SDATE text with an unpadded hour comes back as a Date.
            Assert.Equal(#1/15/2024 9:05:00 AM#, ma("SDATE", Now))
        End Using
    End Sub

End Class

''' <summary>The open modes: the transaction (disposing without Commit rolls back), each statement
''' committed, reading only.</summary>
Public Class TransactionTests

    <Fact>
    Public Sub BulkEditMode_DisposeWithoutCommitRollsBack_CommitKeeps()
        TestDataBase.Create("transaction")
        ' The empty condition dictionary makes DeleteData remove every row of M_TANTOU, as the
        ' count of 0 after Commit shows.
        Dim where As New Dictionary(Of String, Object)
        ' FormBulkEditCustomer's mode; its cancel leaves the Using before Commit.
        Using mdb As New MDBAssist(MDBAssist.OpenMode.ReadWrite Or MDBAssist.OpenMode.Transaction)
            mdb.DeleteData("M_TANTOU", where, True, False)
        End Using
        ' Leaving the Using without Commit rolled the delete back, so the seeded row is still
        ' there.
        Assert.Equal(1, TestDataBase.Count("M_TANTOU"))

        Using mdb As New MDBAssist(MDBAssist.OpenMode.ReadWrite Or MDBAssist.OpenMode.Transaction)
            mdb.DeleteData("M_TANTOU", where, True, False)
            mdb.Commit()
        End Using
        ' After Commit the delete stays.
        Assert.Equal(0, TestDataBase.Count("M_TANTOU"))
    End Sub

    ''' <summary>FormMasterHoliday's hand entry: an update while its reader is open, with no Commit.</summary>
    <Fact>
    Public Sub ReadWriteCommitsEachStatement_ReadOnlyRefusesWrites()
        TestDataBase.Create("readwrite")
        TestDataBase.Insert("M_HOLIDAY", "HOLIDAY_DATE", "20240101", "HOLIDAY_NAME", "元日", "HOLIDAY_TYPE", 0)
        Dim values As New Dictionary(Of String, Object), values2 As New Dictionary(Of String, Object)
        values2("@wh_HOLIDAY_DATE") = "20240101"
        values("HOLIDAY_NAME") = "元旦"
        values("HOLIDAY_TYPE") = 1

        Using db As New MDBAssist(MDBAssist.OpenMode.ReadWrite)
            db.ExecuteReader("SELECT * FROM M_HOLIDAY WHERE HOLIDAY_DATE = @wh_HOLIDAY_DATE", values2)
            Assert.True(db.Read)
            ' The same dictionary is reused as the update's condition, now keyed by the column
            ' name without @.
            values2.Clear()
            values2.Item("HOLIDAY_DATE") = "20240101"
            ' ReadWrite mode with no Commit: the update goes through while the reader is still
            ' open, and the next connection sees it.
            db.UpdateData("M_HOLIDAY", values, values2, False, False)
        End Using
        Using db As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            Assert.Equal("元旦", db.ExecuteScalar("HOLIDAY_NAME", "M_HOLIDAY", "HOLIDAY_DATE = 20240101", "", ""))
            ' The ReadOnly connection rejects the same update with an exception.
            Assert.ThrowsAny(Of Exception)(Sub() db.UpdateData("M_HOLIDAY", values, values2, False, False))
        End Using
    End Sub

End Class
