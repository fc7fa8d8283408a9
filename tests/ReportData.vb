Imports Dsr.DB

''' <summary>Two users and the rows of each kind the daily report and the navigation panel list, written as the program writes them.</summary>
Friend Module ReportData

    ''' <summary>A Wednesday; its week runs from 2024/01/14 (Sun) to 2024/01/20 (Sat).</summary>
    Friend ReadOnly Day As New Date(2024, 1, 17)

    ''' <summary>A new database with 山田 (1) and 鈴木 (2), who can log in, and one customer (1).</summary>
    Friend Sub Create(ByVal name As String)
        TestDataBase.Create(name)
        For Each u In {New With {.Id = 1, .Name = "山田"}, New With {.Id = 2, .Name = "鈴木"}}
            TestDataBase.Insert("M_TANTOU", "TANTOU_ID", u.Id, "TANTOU_CODE", CStr(u.Id), "TANTOU_NAME", u.Name, "TANTOU_KANA", "",
                                "MAIL", "", "PERMISSION", 1, "LOGIN_ID", "user" & u.Id, "LOGIN_PASSWORD", "", "ENABLED", 1)
        Next
        TestDataBase.Insert("M_CUSTOMER", "CUSTOMER_ID", 1, "CUSTOMER_CODE", "1", "CUSTOMER_NAME", "テスト商事")
    End Sub

    ''' <summary>Logs the user in as the login dialog does.</summary>
    Friend Sub LogIn(ByVal id As Integer)
        Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            ma.ExecuteReader("SELECT * FROM M_TANTOU WHERE TANTOU_ID = " & id)
            ma.Read()
            User.Current = New User(ma)
        End Using
    End Sub

    ''' <summary>A schedule at a minute of a day (START_DATE yyyyMMddHHmm), for the &lt;id&gt; list of staff.</summary>
    Friend Sub Schedule(ByVal id As Integer, ByVal start As Date, ByVal tantouIds As String, ByVal isShared As Boolean, Optional ByVal title As String = "打合せ")
        TestDataBase.Insert("T_SCHEDULE", "SCHEDULE_ID", id, "CUSTOMER_ID", 1, "CUSTOMER_NAME", "テスト商事", "TITLE", title, "DETAIL", "",
                            "STATUS", 0, "SHARE_TYPE", If(isShared, 1, 0), "TANTOU_ID", tantouIds,
                            "START_DATE", start.ToString("yyyyMMddHHmm"), "END_DATE", start.AddHours(1).ToString("yyyyMMddHHmm"), "ALL_DAY_SETTING", 0)
    End Sub

    Friend Sub Report(ByVal id As Integer, ByVal tantouId As Integer, ByVal sdate As Date, ByVal detail As String)
        TestDataBase.Insert("T_REPORT", "REPORT_ID", id, "TANTOU_ID", tantouId, "SDATE", sdate.Date, "DETAIL", detail)
    End Sub

    Friend Sub Comment(ByVal id As Integer, ByVal fromId As Integer, ByVal toId As Integer, ByVal sdate As Date, ByVal detail As String)
        TestDataBase.Insert("T_REPORT_COMMENT", "COMMENT_ID", id, "FROM_TANTOU_ID", fromId, "TO_TANTOU_ID", toId, "SDATE", sdate.Date,
                            "DETAIL", detail, "STATUS", 0)
    End Sub

    ''' <summary>One of each kind on Day for tantouId: a contact entry, a shared schedule, a finished notice, a sale, a report and a comment to them.</summary>
    Friend Sub OneOfEach(ByVal tantouId As Integer, ByVal firstId As Integer)
        Dim n As Integer = firstId
        TestDataBase.Insert("T_CONTACT_HEAD", "CONTACT_ID", n, "CUSTOMER_ID", 1, "TITLE", "問合せ" & n, "TANTOU_ID", "<" & tantouId & ">", "STATUS", 0)
        TestDataBase.Insert("T_CONTACT_BODY", "CONTACT_ID", n, "BODY_ID", 1, "SDATE", Day.AddHours(9), "DETAIL", "電話" & n, "WRITER_ID", tantouId)
        Schedule(n, Day.AddHours(10), "<" & tantouId & ">", True, "打合せ" & n)
        TestDataBase.Insert("T_EVENT", "EVENT_ID", n, "CUSTOMER_ID", 1, "TITLE", "点検" & n, "DETAIL", "", "TANTOU_ID", "<" & tantouId & ">", "CALL_RANGE", 0)
        TestDataBase.Insert("T_EVENT_DATA", "EVENT_ID", n, "SDATE", Day.ToString("yyyy/MM/dd"), "STATUS", 1, "FINISH_DATE", Day.AddHours(11), "WRITER_ID", tantouId)
        TestDataBase.Insert("T_SALES", "SALES_ID", n, "CUSTOMER_ID", 1, "CUSTOMER_NAME", "テスト商事", "SALES_DATE", Day.AddHours(12), "TOTAL", 1000 * n, "TANTOU_ID", tantouId)
        Report(n, tantouId, Day, "日報" & n)
        Comment(n, 3 - tantouId, tantouId, Day, "コメント" & n)
    End Sub

End Module
