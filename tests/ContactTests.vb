Imports System.Reflection
Imports Dsr.DB
Imports TelreLin

''' <summary>
''' Contact history (対応履歴): the list FormContact with its three views, the editor FormEditContact,
''' the done tick, the folders and dragging into them, moving to another customer, CSV export and import,
''' printing, and the customer tab ucCustomerContact. Two customers, three shared folders and one folder
''' of each customer; contacts are written as FormEditContact writes them.
''' </summary>
Public Class ContactTests
    Implements IDisposable

    ''' <summary>The texts of the message boxes that were answered, in order.</summary>
    Private ReadOnly messages As New List(Of String)

    Public Sub New()
        TestDataBase.Create("contact")
        User.Current = New User()
        TestDataBase.Insert("M_CUSTOMER", "CUSTOMER_ID", 1, "CUSTOMER_CODE", "1", "CUSTOMER_NAME", "山田商店")
        TestDataBase.Insert("M_CUSTOMER", "CUSTOMER_ID", 2, "CUSTOMER_CODE", "2", "CUSTOMER_NAME", "鈴木工業")
        TestDataBase.Insert("M_TANTOU", "TANTOU_ID", 1, "TANTOU_CODE", "1", "TANTOU_NAME", "佐藤", "ENABLED", 1)
        TestDataBase.Insert("M_TANTOU", "TANTOU_ID", 2, "TANTOU_CODE", "2", "TANTOU_NAME", "高橋", "ENABLED", 1)
        Folder(1, "1", "電話", -1)
        Folder(2, "2", "訪問", -1)
        Folder(3, "10", "メール", -1)
        Folder(4, "1", "山田様専用", 1)
        Folder(5, "1", "鈴木様専用", 2)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        User.Current = New User()
    End Sub

    Private Shared Sub Folder(ByVal id As Long, ByVal code As String, ByVal name As String, ByVal shareType As Long)
        TestDataBase.Insert("M_CONTACT_FOLDER", "CONTACT_FOLDER_ID", id, "CONTACT_FOLDER_CODE", code, "CONTACT_FOLDER_NAME", name,
                            "SHARE_TYPE", shareType, "ENABLED", 1)
    End Sub

    ''' <summary>A contact as FormEditContact saves it; entries are (date, writer id, text).</summary>
    Private Shared Sub Contact(ByVal id As Long, ByVal customerId As Long, ByVal title As String, ByVal folderId As Long, ByVal status As Integer,
                               ByVal tantou As String, ByVal limitDate As Object, ByVal ParamArray entries() As Tuple(Of String, Long, String))
        TestDataBase.Insert("T_CONTACT_HEAD", "CONTACT_ID", id, "CUSTOMER_ID", customerId, "OFFICIAL_NAME", "担当" & id, "TITLE", title,
                            "LIMIT_DATE", If(limitDate, DBNull.Value), "TANTOU_ID", tantou, "FILE_PATH", "", "CONTACT_FOLDER_ID", folderId,
                            "STATUS", status, "FINISH_DATE", DBNull.Value, "LST_ADD_DATE", "2024/01/01 00:00:00")
        Dim bodyId As Integer = 0
        For Each e In entries
            bodyId += 1
            TestDataBase.Insert("T_CONTACT_BODY", "CONTACT_ID", id, "BODY_ID", bodyId, "SDATE", e.Item1, "DETAIL", e.Item3, "WRITER_ID", e.Item2)
        Next
    End Sub

    Private Shared Function Entry(ByVal sdate As String, ByVal writerId As Long, ByVal text As String) As Tuple(Of String, Long, String)
        Return Tuple.Create(sdate, writerId, text)
    End Function

    Private Shared Function Scalar(ByVal sql As String) As Object
        Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            Return ma.ExecuteScalar(sql, Nothing, Nothing)
        End Using
    End Function

    ''' <summary>The captions of the tree's nodes, depth first.</summary>
    Private Shared Function Captions(ByVal tv As TreeView) As List(Of String)
        Dim list As New List(Of String)
        Dim walk As Action(Of TreeNodeCollection) = Nothing
        walk = Sub(nodes)
                   For Each n As TreeNode In nodes
                       list.Add(n.Text)
                       walk(n.Nodes)
                   Next
               End Sub
        walk(tv.Nodes)
        Return list
    End Function

    ''' <summary>
    ''' The folder tree: all contacts at the top, then the unfiled ones, the shared folders in code order and,
    ''' for a customer, that customer's own folders, each with its count; another customer's folder is never
    ''' shown. The list's tree shows a customer's own folders only while that customer's contacts alone are
    ''' selected. Moving rows into a folder rewrites their folder.
    ''' </summary>
    <Fact>
    Public Sub FolderRules_TreeCountsPersonalFoldersAndMove()
        Contact(1, 1, "見積依頼", 1, 0, "<1>", Nothing, Entry("2024/01/10 10:00:00", 1, "電話あり"))
        Contact(2, 1, "納品", 4, 0, "<1>", Nothing, Entry("2024/01/11 10:00:00", 1, "納品済み"))
        Contact(3, 2, "請求", -1, 0, "<2>", Nothing, Entry("2024/01/12 10:00:00", 2, "請求書送付"))

        Using tv As New TreeView()
            ContactFolder.GetFolderList(tv, -1)
            Assert.Equal({"全て (3)", "未分類 (1)", "電話 (1)", "訪問 (0)", "メール (0)"}, Captions(tv))
            Assert.Null(tv.Nodes(0).Tag)
            Assert.Equal(-1L, tv.Nodes(0).Nodes(0).Tag)

            ContactFolder.GetFolderList(tv, 1)
            Assert.Equal({"全て (2)", "未分類 (0)", "電話 (1)", "訪問 (0)", "メール (0)", "山田様専用 (1)"}, Captions(tv))

            ContactFolder.GetFolderList(tv, -1)
            ContactFolder.AppendPersonalContactFolder(tv, 1)
            Assert.Equal("山田様専用 (1)", Captions(tv).Last())
            ContactFolder.AppendPersonalContactFolder(tv, 2)
            Assert.Equal("鈴木様専用 (0)", Captions(tv).Last())
            Assert.DoesNotContain("山田様専用 (1)", Captions(tv))
            ContactFolder.AppendPersonalContactFolder(tv, -1)
            Assert.Equal(5, Captions(tv).Count)

            Using dgv As New DataGridView()
                dgv.Columns.Add("colContactId", "")
                dgv.Rows.Add(1L)
                dgv.Rows.Add(3L)
                ContactFolder.ChangeContactFolderId(2, dgv.Rows.Cast(Of DataGridViewRow).ToArray(), 0)
            End Using
            ContactFolder.RefreshFolderName(tv.Nodes(0).Nodes(2), -1)
            ContactFolder.RefreshFolderName(tv.Nodes(0).Nodes(0), -1)
            Assert.Equal("訪問 (2)", tv.Nodes(0).Nodes(2).Text)
            Assert.Equal("未分類 (0)", tv.Nodes(0).Nodes(0).Text)
        End Using
    End Sub

End Class
