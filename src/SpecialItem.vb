Imports Dsr.DB

''' <summary>
''' 顧客情報の自由項目（日付・自由入力欄・メモ・グループ）の名称。M_SYSTEM の SPECIAL_*_NAME に保存する。
''' </summary>
Public Class SpecialItem

    ''' <summary>
    ''' These shared names serve the whole program and keep these defaults until Reload reads
    ''' M_SYSTEM.
    ''' </summary>
    Public Shared Property Day1 As String = "日付項目１"
    Public Shared Property Day2 As String = "日付項目２"
    Public Shared Property Day3 As String = "日付項目３"
    Public Shared Property Text1 As String = "自由入力欄１"
    Public Shared Property Text2 As String = "自由入力欄２"
    Public Shared Property Text3 As String = "自由入力欄３"
    Public Shared Property Text4 As String = "自由入力欄４"
    Public Shared Property Text5 As String = "自由入力欄５"
    Public Shared Property Memo1 As String = "メモ１"
    Public Shared Property Memo2 As String = "メモ２"
    Public Shared Property Memo3 As String = "メモ３"
    Public Shared Property Master1 As String = "グループ１"
    Public Shared Property Master2 As String = "グループ２"

    ''' <summary>データベースから名称を読み直す（NULL の列は今の名称のまま）</summary>
    Public Shared Sub Reload()
        Using db As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            db.ExecuteReader("SELECT * FROM M_SYSTEM")
            ' When M_SYSTEM has no row, every name stays as it is.
            If Not db.Read Then Return
            ' Each read passes the current name as the default, so a column without a value keeps
            ' the name already held.
            Day1 = db("SPECIAL_DAY1_NAME", Day1)
            Day2 = db("SPECIAL_DAY2_NAME", Day2)
            Day3 = db("SPECIAL_DAY3_NAME", Day3)
            Text1 = db("SPECIAL_TEXT1_NAME", Text1)
            Text2 = db("SPECIAL_TEXT2_NAME", Text2)
            Text3 = db("SPECIAL_TEXT3_NAME", Text3)
            Text4 = db("SPECIAL_TEXT4_NAME", Text4)
            Text5 = db("SPECIAL_TEXT5_NAME", Text5)
            Memo1 = db("SPECIAL_MEMO1_NAME", Memo1)
            Memo2 = db("SPECIAL_MEMO2_NAME", Memo2)
            Memo3 = db("SPECIAL_MEMO3_NAME", Memo3)
            Master1 = db("SPECIAL_MASTER1_NAME", Master1)
            Master2 = db("SPECIAL_MASTER2_NAME", Master2)
        End Using
    End Sub

    ''' <summary>今の名称をデータベースに保存する</summary>
    Public Shared Sub Save()
        ' The keys are the M_SYSTEM column names that Reload reads, so the two methods must list
        ' the same columns.
        Dim values As New Dictionary(Of String, Object)
        values("SPECIAL_DAY1_NAME") = Day1
        values("SPECIAL_DAY2_NAME") = Day2
        values("SPECIAL_DAY3_NAME") = Day3
        values("SPECIAL_TEXT1_NAME") = Text1
        values("SPECIAL_TEXT2_NAME") = Text2
        values("SPECIAL_TEXT3_NAME") = Text3
        values("SPECIAL_TEXT4_NAME") = Text4
        values("SPECIAL_TEXT5_NAME") = Text5
        values("SPECIAL_MEMO1_NAME") = Memo1
        values("SPECIAL_MEMO2_NAME") = Memo2
        values("SPECIAL_MEMO3_NAME") = Memo3
        values("SPECIAL_MASTER1_NAME") = Master1
        values("SPECIAL_MASTER2_NAME") = Master2

        Using db As New MDBAssist(MDBAssist.OpenMode.ReadWrite)
            ' All thirteen names are written to M_SYSTEM together in a single UpdateData call.
            db.UpdateData("M_SYSTEM", values, "", True, False)
        End Using
    End Sub

End Class
