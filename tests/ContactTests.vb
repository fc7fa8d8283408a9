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

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts from a freshly created
    ''' "contact" database with two customers, two enabled staff members and five enabled folders.
    ''' Folders 1 to 3 are shared (share type -1). Folders 4 and 5 belong to customers 1 and 2;
    ''' FolderRules shows that each appears only in its own customer's tree.
    ''' </summary>
    Public Sub New()
        TestDataBase.Create("contact")
        ' The current user is reset here and again in Dispose, so a user set by one test never
        ' carries over into the next.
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

    ''' <summary>
    ''' xUnit calls Dispose after each test. The database is left as it is, because the next
    ''' constructor creates it again.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        User.Current = New User()
    End Sub

    ''' <summary>
    ''' The share type is -1 for a folder every customer sees, or a customer id for a folder that
    ''' only that customer's tree offers.
    ''' </summary>
    Private Shared Sub Folder(ByVal id As Long, ByVal code As String, ByVal name As String, ByVal shareType As Long)
        TestDataBase.Insert("M_CONTACT_FOLDER", "CONTACT_FOLDER_ID", id, "CONTACT_FOLDER_CODE", code, "CONTACT_FOLDER_NAME", name,
                            "SHARE_TYPE", shareType, "ENABLED", 1)
    End Sub

    ''' <summary>A contact as FormEditContact saves it; entries are (date, writer id, text).</summary>
    Private Shared Sub Contact(ByVal id As Long, ByVal customerId As Long, ByVal title As String, ByVal folderId As Long, ByVal status As Integer,
                               ByVal tantou As String, ByVal limitDate As Object, ByVal ParamArray entries() As Tuple(Of String, Long, String))
        ' OFFICIAL_NAME is "担当" followed by the id, so a contact-person search for "担当3" matches
        ' contact 3 alone. A Nothing due date is stored as DBNull. FINISH_DATE starts empty even
        ' for a done contact, and the staff text (such as "<1>") is stored exactly as given.
        TestDataBase.Insert("T_CONTACT_HEAD", "CONTACT_ID", id, "CUSTOMER_ID", customerId, "OFFICIAL_NAME", "担当" & id, "TITLE", title,
                            "LIMIT_DATE", If(limitDate, DBNull.Value), "TANTOU_ID", tantou, "FILE_PATH", "", "CONTACT_FOLDER_ID", folderId,
                            "STATUS", status, "FINISH_DATE", DBNull.Value, "LST_ADD_DATE", "2024/01/01 00:00:00")
        ' Entries are numbered from BODY_ID 1 in argument order, so the first entry passed is body
        ' 1.
        Dim bodyId As Integer = 0
        For Each e In entries
            bodyId += 1
            ' SDATE goes in as the text given; the import test reads it back and compares it with
            ' a Date.
            TestDataBase.Insert("T_CONTACT_BODY", "CONTACT_ID", id, "BODY_ID", bodyId, "SDATE", e.Item1, "DETAIL", e.Item3, "WRITER_ID", e.Item2)
        Next
    End Sub

    Private Shared Function Entry(ByVal sdate As String, ByVal writerId As Long, ByVal text As String) As Tuple(Of String, Long, String)
        Return Tuple.Create(sdate, writerId, text)
    End Function

    ''' <summary>
    ''' The read-only connection is disposed before the value is returned. The asserts compare
    ''' counts and ids with Long values such as 2L, because those are the values this returns.
    ''' </summary>
    Private Shared Function Scalar(ByVal sql As String) As Object
        Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            Return ma.ExecuteScalar(sql, Nothing, Nothing)
        End Using
    End Function

    ''' <summary>The captions of the tree's nodes, depth first.</summary>
    Private Shared Function Captions(ByVal tv As TreeView) As List(Of String)
        ' The delegate is declared as Nothing first so that the lambda can call itself for each
        ' child collection. The walk is pre-order: each node's caption comes before its
        ' children's, so the root "全て" is always first.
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
            ' With no customer (-1), the root counts all three contacts, 未分類 counts contact 3
            ' (folder -1), and 電話 counts contact 1. Contact 2 sits in customer 1's own folder, so
            ' it adds to the root total, but no personal folder is listed.
            Assert.Equal({"全て (3)", "未分類 (1)", "電話 (1)", "訪問 (0)", "メール (0)"}, Captions(tv))
            Assert.Null(tv.Nodes(0).Tag)
            ' The root node carries no tag, and the unfiled node's tag is the folder id -1 as a
            ' Long.
            Assert.Equal(-1L, tv.Nodes(0).Nodes(0).Tag)

            ' For customer 1 only contacts 1 and 2 count: the root shows 2, 未分類 shows 0 because
            ' contact 3 belongs to customer 2, and the own folder 山田様専用 is appended last with its
            ' one contact.
            ContactFolder.GetFolderList(tv, 1)
            Assert.Equal({"全て (2)", "未分類 (0)", "電話 (1)", "訪問 (0)", "メール (0)", "山田様専用 (1)"}, Captions(tv))

            ContactFolder.GetFolderList(tv, -1)
            ' Appending customer 2's folder after customer 1's replaces the first one instead of
            ' adding to it. Appending for -1 removes it, leaving the five base captions.
            ContactFolder.AppendPersonalContactFolder(tv, 1)
            Assert.Equal("山田様専用 (1)", Captions(tv).Last())
            ContactFolder.AppendPersonalContactFolder(tv, 2)
            Assert.Equal("鈴木様専用 (0)", Captions(tv).Last())
            Assert.DoesNotContain("山田様専用 (1)", Captions(tv))
            ContactFolder.AppendPersonalContactFolder(tv, -1)
            Assert.Equal(5, Captions(tv).Count)

            ' The grid needs only a colContactId column. Rows for contacts 1 and 3 are refiled
            ' into folder 2 (訪問), and the trailing 0 is passed as the call takes it.
            Using dgv As New DataGridView()
                dgv.Columns.Add("colContactId", "")
                dgv.Rows.Add(1L)
                dgv.Rows.Add(3L)
                ContactFolder.ChangeContactFolderId(2, dgv.Rows.Cast(Of DataGridViewRow).ToArray(), 0)
            End Using
            ' Under the root, index 0 is 未分類 and index 2 is 訪問. After the move, 訪問 holds contacts
            ' 1 and 3, giving 2. Contact 3 has left 未分類, so it drops from 1 to 0 once its caption
            ' is recounted.
            ContactFolder.RefreshFolderName(tv.Nodes(0).Nodes(2), -1)
            ContactFolder.RefreshFolderName(tv.Nodes(0).Nodes(0), -1)
            Assert.Equal("訪問 (2)", tv.Nodes(0).Nodes(2).Text)
            Assert.Equal("未分類 (0)", tv.Nodes(0).Nodes(0).Text)
        End Using
    End Sub


    ''' <summary>Runs form with the shared runner; message boxes get the answers in order.</summary>
    Private Function Run(ByVal form As Form, ByVal answers() As DialogResult, ByVal ParamArray steps() As Action) As DialogResult
        ' The texts of the answered message boxes pile up in messages across every Run of a test,
        ' so a later assert sees them in the order they were shown.
        Dim runner As New FormRunner(answers)
        Dim result As DialogResult = runner.Run(form, steps)
        messages.AddRange(runner.Messages)
        Return result
    End Function

    ''' <summary>
    ''' This reads a form's or control's private field by name, which lets steps reach designer
    ''' controls such as dgv or txtTitle.
    ''' </summary>
    Private Shared Function F(Of T)(ByVal owner As Object, ByVal name As String) As T
        Return FormRunner.Field(Of T)(owner, name)
    End Function

    ''' <summary>The open window of type T; one a click has just opened is waited for.</summary>
    Private Shared Function Open(Of T As Form)() As T
        ' WaitFor returns Nothing after its 10 s limit. Throwing with the type name here makes a
        ' failing step say which window never appeared.
        Dim found As Form = WaitFor(Function(o) TypeOf o Is T)
        If found Is Nothing Then Throw New InvalidOperationException(GetType(T).Name & " did not open")
        Return DirectCast(found, T)
    End Function

    ''' <summary>The titles listed in FormContact's grid, in grid order.</summary>
    Private Shared Function Titles(ByVal list As FormContact) As List(Of String)
        ' The title column is found through the form's own colTitle field, so the lookup does not
        ' depend on column order.
        Dim dgv As DataGridView = F(Of DataGridView)(list, "dgv")
        Return dgv.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(F(Of DataGridViewColumn)(list, "colTitle").Index).Value)).ToList()
    End Function

    ''' <summary>Selects the grid rows whose title is one of titles.</summary>
    Private Shared Sub SelectTitles(ByVal list As FormContact, ByVal ParamArray titles() As String)
        ' Each row is set selected or unselected by membership, so titles that match nothing leave
        ' an empty selection.
        Dim dgv As DataGridView = F(Of DataGridView)(list, "dgv")
        Dim col As Integer = F(Of DataGridViewColumn)(list, "colTitle").Index
        dgv.ClearSelection()
        For Each r As DataGridViewRow In dgv.Rows
            r.Selected = titles.Contains(CStr(r.Cells(col).Value))
        Next
    End Sub

    ''' <summary>The open window that matches, once it has opened (Nothing after 10 s).</summary>
    Private Shared Function WaitFor(ByVal match As Func(Of Form, Boolean)) As Form
        ' Only visible forms count. Between checks, DoEvents lets queued work (a click, a
        ' BeginInvoke) open its window, and the 20 ms sleep keeps the loop from spinning.
        Dim waited As Date = Now
        Do
            Dim found As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(o) o.Visible AndAlso match(o))
            If found IsNot Nothing OrElse (Now - waited).TotalSeconds > 10 Then Return found
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Function

    ''' <summary>Answers Mono's open or save file dialog with path, as the user types it and presses its button.</summary>
    Private Shared Sub AnswerFileDialog(ByVal path As String)
        ' Mono's file dialogs are forms whose type name ends with "DialogForm". The recursive walk
        ' gathers every nested control so the file name box can be found at any depth.
        Dim dialog As Form = WaitFor(Function(o) o.GetType().FullName.EndsWith("DialogForm"))
        Dim all As New List(Of Control)
        Dim walk As Action(Of Control) = Nothing
        walk = Sub(c)
                   For Each x As Control In c.Controls
                       all.Add(x)
                       walk(x)
                   Next
               End Sub
        walk(dialog)
        ' The file name box is the plain combo box that shows no file-type pattern.
        Dim name As ComboBox = all.OfType(Of ComboBox).First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso Not c.Text.Contains("*"))
        ' Typing the path and clicking the dialog's AcceptButton is what a user does to confirm
        ' the chosen file.
        name.Text = path
        DirectCast(dialog.AcceptButton, Button).PerformClick()
    End Sub

    ''' <summary>
    ''' The SQL is built by concatenation from a column name and an id that the tests supply
    ''' themselves.
    ''' </summary>
    Private Shared Function HeadValue(ByVal contactId As Long, ByVal column As String) As Object
        Return Scalar("SELECT " & column & " FROM T_CONTACT_HEAD WHERE CONTACT_ID = " & contactId)
    End Function

    ''' <summary>
    ''' A: customer 1, two entries, shared folder 電話, open, staff 佐藤, due 2024/02/10; B: customer 1,
    ''' done, unfiled; C: customer 2, open, staff 高橋, in customer 2's own folder.
    ''' </summary>
    Private Shared Sub ThreeContacts()
        ' Contact 1's two entries have different writers (1 and 2), and its first entry spans two
        ' lines. The entry dates are 1/10, 1/15, 1/20 and 2/01, and only contacts 1 and 3 have a
        ' due date. The search, export and print tests depend on these differences.
        Contact(1, 1, "見積依頼", 1, 0, "<1>", "2024/02/10", Entry("2024/01/10 10:00:00", 1, "電話で依頼" & vbCrLf & "来週まで"), Entry("2024/01/15 15:30:00", 2, "見積書を送付"))
        Contact(2, 1, "納品", -1, 1, "<1>", Nothing, Entry("2024/01/20 09:00:00", 1, "納品済み"))
        Contact(3, 2, "請求", 5, 0, "<2>", "2024/03/01", Entry("2024/02/01 11:00:00", 2, "請求書送付"))
    End Sub

    Private Shared Sub ChooseTab(ByVal list As FormContact, ByVal page As String)
        ' A tab is chosen by assigning the TabPage from the form's own field, which switches the
        ' list to that view.
        F(Of TabControl)(list, "tc").SelectedTab = F(Of TabPage)(list, page)
    End Sub

    ''' <summary>
    ''' 対応一覧 from the main window: the search view lists the open contacts, the customer view one
    ''' customer's, the folder view one folder's; 顧客データ queues the customer's form, which the main
    ''' window then shows.
    ''' </summary>
    <Fact>
    Public Sub ContactList_FromTheMainWindow_ThreeViews_AndTheCustomerForm()
        ' This setting must be in place before the main window opens the list. The first listing
        ' is then expected to show only the two open contacts, without the done 納品.
        ThreeContacts()
        Utility.Ini.Contact.DefaultSearchType = 2
        Dim bySearch As List(Of String) = Nothing, byCustomer As List(Of String) = Nothing
        Dim byFolder As List(Of String) = Nothing, unfiled As List(Of String) = Nothing
        Dim customerFormShown As Boolean = False
        ' A single No answers whatever message box opens during these steps.
        Run(New FormMain(), {DialogResult.No},
            Sub() FormRunner.Click(Open(Of FormMain)(), "tsbContact"),
            Sub() bySearch = Titles(Open(Of FormContact)()),
            Sub()
                Dim list As FormContact = Open(Of FormContact)()
                ChooseTab(list, "tpCustomer")
                ' The customer view is narrowed with a condition on the customer id. byCustomer
                ' then holds both of customer 1's contacts, the done 納品 included.
                F(Of ucSelectCustomer)(list, "usc").GetCustomerList("MC.CUSTOMER_ID = 1")
            End Sub,
            Sub() byCustomer = Titles(Open(Of FormContact)()),
            Sub()
                Dim list As FormContact = Open(Of FormContact)()
                ChooseTab(list, "tpFolder")
                Dim tv As TreeView = F(Of TreeView)(list, "tvFolder")
                ' Folder nodes are looked up by Name, which holds the folder's name. 電話 holds only
                ' contact 1.
                tv.SelectedNode = tv.Nodes(0).Nodes.Cast(Of TreeNode).First(Function(n) n.Name = "電話")
            End Sub,
            Sub() byFolder = Titles(Open(Of FormContact)()),
            Sub()
                Dim tv As TreeView = F(Of TreeView)(Open(Of FormContact)(), "tvFolder")
                ' The first child of the root is 未分類. Only 納品 has folder -1; contact 3 is in
                ' folder 5, so it is not unfiled.
                tv.SelectedNode = tv.Nodes(0).Nodes(0)
            End Sub,
            Sub() unfiled = Titles(Open(Of FormContact)()),
            Sub()
                SelectTitles(Open(Of FormContact)(), "納品")
                ' tsbMove with 納品 selected is expected to queue customer 1's form. The next step
                ' waits up to 10 s for FormEditCustomer to show.
                FormRunner.Click(Open(Of FormContact)(), "tsbMove")
            End Sub,
            Sub() customerFormShown = TypeOf WaitFor(Function(o) TypeOf o Is FormEditCustomer) Is FormEditCustomer)

        Assert.Equal({"請求", "見積依頼"}, bySearch)
        Assert.Equal({"納品", "見積依頼"}, byCustomer)
        Assert.Equal({"見積依頼"}, byFolder)
        Assert.Equal({"納品"}, unfiled)
        Assert.True(customerFormShown)
    End Sub

    ''' <summary>The navigation's due contact: FormContact(contactId) lists it alone and opens its editor.</summary>
    <Fact>
    Public Sub DueContact_ListsItAlone_AndOpensItsEditor()
        ' FormContact(3) is given contact 3. The list is checked to show 請求 alone while its editor
        ' is already open, both in the same step.
        ThreeContacts()
        Dim listed As List(Of String) = Nothing
        Dim editing As String = Nothing
        Run(New FormContact(3), {DialogResult.OK},
            Sub()
                listed = Titles(Open(Of FormContact)())
                editing = F(Of TextBox)(Open(Of FormEditContact)(), "txtTitle").Text
            End Sub)
        Assert.Equal({"請求"}, listed)
        Assert.Equal("請求", editing)
    End Sub

    ''' <summary>
    ''' The search conditions: open ones by due date; by entry date; by writer, entry text, staff, folder,
    ''' contact person, title and done state.
    ''' </summary>
    <Fact>
    Public Sub ContactSearch_Conditions()
        ThreeContacts()
        ' Each search below starts from the list's default search view.
        Utility.Ini.Contact.DefaultSearchType = 0
        Dim found As New List(Of String())
        ' A setUp changes only some fields, and the others keep their previous values. That is why
        ' each step first clears the field the step before it set (-1 in a combo, "" in a text
        ' box). Results are sorted ordinally so grid order does not matter. For example, 納品
        ' (U+7D0D) sorts before 見積依頼 (U+898B).
        Dim search As Action(Of Action(Of FormContact)) =
            Sub(setUp)
                Dim list As FormContact = Open(Of FormContact)()
                If setUp IsNot Nothing Then setUp(list)
                F(Of Button)(list, "btnSearch").PerformClick()
                found.Add(Titles(list).OrderBy(Function(t) t, StringComparer.Ordinal).ToArray())
            End Sub
        Run(New FormContact(), {DialogResult.OK},
            Sub()
                ChooseTab(Open(Of FormContact)(), "tpSearch")
                ' btnReset runs first, so the searches start from the form's reset conditions, not
                ' from whatever the list opened with.
                F(Of Button)(Open(Of FormContact)(), "btnReset").PerformClick()
            End Sub,
            Sub() search(Sub(l)
                             F(Of RadioButton)(l, "rdoSearchType1").Checked = True
                             ' A due date up to 2024/02/28 keeps contact 1 (due 2/10). It drops
                             ' contact 3 (due 3/01) and contact 2, which has no due date.
                             F(Of TextBox)(l, "dttLimitDate1E").Text = "2024/02/28"
                         End Sub),
            Sub() search(Sub(l)
                             F(Of RadioButton)(l, "rdoSearchType2").Checked = True
                             ' Entry dates 1/14 to 1/20 take in 1/15 (contact 1) and 1/20 (contact
                             ' 2), but not 1/10 or 2/01.
                             F(Of TextBox)(l, "dttSDate1S").Text = "2024/01/14"
                             F(Of TextBox)(l, "dttSDate1E").Text = "2024/01/20"
                         End Sub),
            Sub() search(Sub(l)
                             F(Of RadioButton)(l, "rdoSearchType3").Checked = True
                             ' Writer 2 wrote contact 1's second entry and contact 3's only entry,
                             ' so both are found. Search type 3 stays checked for every later
                             ' step.
                             F(Of ComboBox)(l, "cmbWriter").SelectedValue = 2
                         End Sub),
            Sub() search(Sub(l)
                             F(Of ComboBox)(l, "cmbWriter").SelectedValue = -1
                             ' "来週" appears only on the second line of contact 1's first entry.
                             F(Of TextBox)(l, "txtsDetail").Text = "来週"
                         End Sub),
            Sub() search(Sub(l)
                             F(Of TextBox)(l, "txtsDetail").Text = ""
                             ' Staff 1 ("<1>") is set on contacts 1 and 2.
                             F(Of ComboBox)(l, "cmbTantou").SelectedValue = 1
                         End Sub),
            Sub() search(Sub(l)
                             F(Of ComboBox)(l, "cmbTantou").SelectedValue = -1
                             F(Of ComboBox)(l, "cmbContactFolder").SelectedValue = 1
                         End Sub),
            Sub() search(Sub(l)
                             F(Of ComboBox)(l, "cmbContactFolder").SelectedValue = -1
                             ' "担当3" is contact 3's contact person, as Contact writes it.
                             F(Of TextBox)(l, "txtsOfficialName").Text = "担当3"
                         End Sub),
            Sub() search(Sub(l)
                             F(Of TextBox)(l, "txtsOfficialName").Text = ""
                             ' Of the three titles, only 納品 contains 納.
                             F(Of TextBox)(l, "txtsTitle").Text = "納"
                         End Sub),
            Sub() search(Sub(l)
                             F(Of TextBox)(l, "txtsTitle").Text = ""
                             ' With every other field cleared, unchecking chkStatus0 leaves only
                             ' 納品, the one contact stored as done.
                             F(Of CheckBox)(l, "chkStatus0").Checked = False
                         End Sub))

        Assert.Equal({"見積依頼"}, found(0))
        Assert.Equal({"納品", "見積依頼"}, found(1))
        Assert.Equal({"見積依頼", "請求"}, found(2))
        Assert.Equal({"見積依頼"}, found(3))
        Assert.Equal({"納品", "見積依頼"}, found(4))
        Assert.Equal({"見積依頼"}, found(5))
        Assert.Equal({"請求"}, found(6))
        Assert.Equal({"納品"}, found(7))
        Assert.Equal({"納品"}, found(8))
    End Sub

    ''' <summary>Clicks the ucAttachment's own add button and answers its file dialog with path.</summary>
    Private Shared Function AddAttachment(ByVal edit As FormEditContact) As Action
        ' tsbAdd is private to ucAttachment, so it is read by reflection. BeginInvoke queues the
        ' click so that this step returns before the modal file dialog opens, and the next step
        ' can then answer it.
        Dim ua As ucAttachment = F(Of ucAttachment)(edit, "uaAttachment")
        Dim add As ToolStripButton = CType(GetType(ucAttachment).GetField("tsbAdd", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(ua), ToolStripButton)
        edit.BeginInvoke(New Action(AddressOf add.PerformClick))
        Return Nothing
    End Function

    ''' <summary>
    ''' The editor: saving without a title or a customer is refused; a new contact with two dated entries,
    ''' a folder, a due date, the done state, an attachment and the header template is saved; it is edited
    ''' (an entry added and removed) and deleted again.
    ''' </summary>
    <Fact>
    Public Sub EditContact_AddWithTwoEntries_Edit_Delete_AndTheChecks()
        ' The attachment is written into the application folder so that its full path can be
        ' compared with what the contact stores.
        Dim file As String = IO.Path.Combine(MySetting.ApplicationFolder, "見積書.txt")
        IO.File.WriteAllText(file, "見積")
        Utility.Ini.Contact.EditMode = 1
        ' The header template's {Y}, {MO} and {D} are expected to become today's year, month and
        ' day. String.Format prints these Integers without leading zeros, so the expected text has
        ' none either.
        DataBase.Master.SetContactHeader("■{Y}年{MO}月{D}日 記録■")
        Dim header As String = String.Format("■{0}年{1}月{2}日 記録■", Now.Year, Now.Month, Now.Day)

        Run(New FormEditContact(EditMode.Insert, 1, -1), {DialogResult.OK},
            Sub() FormRunner.Click(Open(Of FormEditContact)(), "tsbSave"),
            Sub()
                Dim edit As FormEditContact = Open(Of FormEditContact)()
                F(Of TextBox)(edit, "txtTitle").Text = "見積依頼"
                edit.Activate()
                F(Of TextBox)(edit, "txtDetail").Focus()
                F(Of TextBox)(edit, "txtDetail").Text = "電話で依頼"
            End Sub,
            Sub() FormRunner.Click(Open(Of FormEditContact)(), "tsbNew"),
            Sub()
                Dim edit As FormEditContact = Open(Of FormEditContact)()
                F(Of TextBox)(edit, "dttSDate").Text = "2024/01/15"
                F(Of ComboBox)(edit, "cmbSDateHour").Text = "15"
                F(Of ComboBox)(edit, "cmbSDateMinute").Text = "30"
                F(Of TextBox)(edit, "txtDetail").Text = "見積書を送付"
                F(Of ComboBox)(edit, "cmbContactFolder").SelectedValue = 1
                F(Of TextBox)(edit, "dttLimitDate").Text = "2024/02/10"
                F(Of RadioButton)(edit, "rdoStatus1").Checked = True
                F(Of ToolStripMenuItem)(edit, "tsbSinglePain").PerformClick()
                ' With the caret at position 0, the inserted header lands before the typed text.
                ' That is why the second entry's detail is expected to begin with the header.
                F(Of TextBox)(edit, "txtDetail").SelectionStart = 0
                F(Of Button)(edit, "btnInsertHeader").PerformClick()
                AddAttachment(edit)
            End Sub,
            Sub() AnswerFileDialog(file),
            Sub() FormRunner.Click(Open(Of FormEditContact)(), "tsbSave"))

        ' Only one message appears: the last save goes through without a box, so it must pass
        ' every check.
        Assert.Equal({"概要が入力されていません。"}, messages)
        Assert.Equal("見積依頼", HeadValue(1, "TITLE"))
        Assert.Equal(1L, HeadValue(1, "CONTACT_FOLDER_ID"))
        Assert.Equal(#2/10/2024#, HeadValue(1, "LIMIT_DATE"))
        Assert.Equal(1L, HeadValue(1, "STATUS"))
        ' Saving in the done state also fills FINISH_DATE, which Contact otherwise leaves empty.
        Assert.NotNull(HeadValue(1, "FINISH_DATE"))
        Assert.Equal({file}, Utility.Attachment.GetFIleInfos(CStr(HeadValue(1, "FILE_PATH"))).Select(Function(i) i.FilePath))
        ' Two body rows were saved: the first typed entry and the one added with tsbNew.
        Assert.Equal(2L, Scalar("SELECT COUNT(*) FROM T_CONTACT_BODY WHERE CONTACT_ID = 1"))
        Assert.Equal("電話で依頼", Scalar("SELECT DETAIL FROM T_CONTACT_BODY WHERE CONTACT_ID = 1 AND BODY_ID = 1"))
        Assert.Equal(header & "見積書を送付", Scalar("SELECT DETAIL FROM T_CONTACT_BODY WHERE CONTACT_ID = 1 AND SDATE = '2024/01/15 15:30:00'"))

        Dim entries As Integer
        ' An entry added with 新規 is the one row selected, and 削除 removes it again.
        Run(New FormEditContact(EditMode.Update, 1, 1), {DialogResult.Yes},
            Sub() FormRunner.Click(Open(Of FormEditContact)(), "tsbNew"),
            Sub() FormRunner.Click(Open(Of FormEditContact)(), "tsbDel"),
            Sub()
                Dim edit As FormEditContact = Open(Of FormEditContact)()
                entries = F(Of DataGridView)(edit, "dgv").Rows.Count
                F(Of TextBox)(edit, "txtTitle").Text = "見積依頼（再）"
                FormRunner.Click(edit, "tsbSave")
            End Sub)
        ' The grid is back to the two saved entries before the title change is saved.
        Assert.Equal(2, entries)
        Assert.Equal("見積依頼（再）", HeadValue(1, "TITLE"))

        ' Delete mode removes the head row and every body row of the contact.
        Run(New FormEditContact(EditMode.Delete, 1, 1), {DialogResult.Yes},
            Sub() FormRunner.Click(Open(Of FormEditContact)(), "tsbDelete"))
        Assert.Equal(0, TestDataBase.Count("T_CONTACT_HEAD"))
        Assert.Equal(0, TestDataBase.Count("T_CONTACT_BODY"))

        messages.Clear()
        Dim pickerOpened As Boolean
        ' The editor opens the customer picker after its message; it is closed whenever it shows.
        Dim watcher As New Timer With {.Interval = 50}
        AddHandler watcher.Tick, Sub()
                                     For Each picker As DialogSelectCustomer In Application.OpenForms.OfType(Of DialogSelectCustomer).Where(Function(o) o.Visible).ToList()
                                         pickerOpened = True
                                         picker.Close()
                                     Next
                                 End Sub
        watcher.Start()
        ' Customer -1 means no customer is set. The two empty steps only keep the editor open long
        ' enough for the message and then the picker to show.
        Run(New FormEditContact(EditMode.Insert, -1, -1), {DialogResult.OK},
            Sub()
                F(Of TextBox)(Open(Of FormEditContact)(), "txtTitle").Text = "新規"
                FormRunner.Click(Open(Of FormEditContact)(), "tsbSave")
            End Sub,
            Sub()
            End Sub,
            Sub()
            End Sub)
        watcher.Dispose()
        Assert.Equal({"顧客が選択されていません。"}, messages)
        Assert.True(pickerOpened)
        ' Nothing was written: the refused save left no head row.
        Assert.Equal(0, TestDataBase.Count("T_CONTACT_HEAD"))
    End Sub

    ''' <summary>The done tick in the list writes the state (and the finish time) at once, and back.</summary>
    <Fact>
    Public Sub ContactList_DoneTick_WritesTheState()
        ThreeContacts()
        Utility.Ini.Contact.DefaultSearchType = 0
        ' The status cell of 見積依頼 is made current and put in edit mode, and the check box's
        ' editing value is set. The protected OnCellContentClick is then called by reflection, as
        ' a click on the box would raise it, and the edit is ended.
        Dim tick As Action(Of Boolean) =
            Sub(value)
                Dim list As FormContact = Open(Of FormContact)()
                Dim dgv As DataGridView = F(Of DataGridView)(list, "dgv")
                Dim col As Integer = F(Of DataGridViewColumn)(list, "colStatus").Index
                SelectTitles(list, "見積依頼")
                Dim row As Integer = dgv.SelectedRows(0).Index
                dgv.CurrentCell = dgv(col, row)
                dgv.BeginEdit(True)
                DirectCast(dgv.CurrentCell, IDataGridViewEditingCell).EditingCellFormattedValue = value
                GetType(DataGridView).GetMethod("OnCellContentClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(dgv, {New DataGridViewCellEventArgs(col, row)})
                dgv.EndEdit()
            End Sub
        Dim doneAt As Object = Nothing
        Run(New FormContact(), {DialogResult.OK},
            Sub() tick(True),
            Sub()
                ' The write is checked inside the step, while the list is still open, which shows
                ' the tick is saved at once rather than when the list closes.
                Assert.Equal(1L, HeadValue(1, "STATUS"))
                doneAt = HeadValue(1, "FINISH_DATE")
                tick(False)
            End Sub)
        ' Ticking stores a Date in FINISH_DATE, and unticking clears both the state and that date.
        Assert.IsType(Of Date)(doneAt)
        Assert.Equal(0L, HeadValue(1, "STATUS"))
        Assert.Null(HeadValue(1, "FINISH_DATE"))
    End Sub

    ''' <summary>
    ''' Rows dropped on a folder of the folder view are filed there and the folder's count follows; the
    ''' customer's own folder is offered only while that customer's rows are selected.
    ''' </summary>
    <Fact>
    Public Sub ContactList_DropRowsOnAFolder_FilesThem()
        ' No folder is chosen in advance. The drop goes to whichever node is selected when the
        ' handler runs.
        ThreeContacts()
        Dim after As List(Of String) = Nothing
        Dim ownFolderOffered As Boolean
        Run(New FormContact(), {DialogResult.OK},
            Sub() ChooseTab(Open(Of FormContact)(), "tpFolder"),
            Sub()
                Dim list As FormContact = Open(Of FormContact)()
                Dim tv As TreeView = F(Of TreeView)(list, "tvFolder")
                SelectTitles(list, "見積依頼", "納品")
                ' Both selected rows belong to customer 1, so that customer's own folder must
                ' already be in the tree, with a count of 0.
                ownFolderOffered = Captions(tv).Contains("山田様専用 (0)")
                Dim rows As DataGridViewRow() = F(Of DataGridView)(list, "dgv").SelectedRows.Cast(Of DataGridViewRow).ToArray()
                ' What DragOver does: the node under the mouse becomes the selected node.
                tv.SelectedNode = tv.Nodes(0).Nodes.Cast(Of TreeNode).First(Function(n) n.Name = "山田様専用")
                Dim drop As MethodInfo = GetType(FormContact).GetMethod("tvContactFolder_DragDrop", BindingFlags.NonPublic Or BindingFlags.Instance)
                ' The dragged data is the array of selected grid rows, passed to the private
                ' DragDrop handler with the tree as sender.
                drop.Invoke(list, {tv, New DragEventArgs(New DataObject(rows), 0, 0, 0, DragDropEffects.Move, DragDropEffects.Move)})
                after = Captions(tv)
            End Sub)
        Assert.True(ownFolderOffered)
        ' Contact 1 moves out of 電話 and contact 2 out of 未分類, and both are now in folder 4.
        Assert.Equal(4L, HeadValue(1, "CONTACT_FOLDER_ID"))
        Assert.Equal(4L, HeadValue(2, "CONTACT_FOLDER_ID"))
        Assert.Contains("山田様専用 (2)", after)
    End Sub

    ''' <summary>顧客変更: the selected contacts go to the chosen customer and contact person; without a customer it asks for one.</summary>
    <Fact>
    Public Sub ChangeCustomer_MovesTheSelectedContacts()
        ThreeContacts()
        Utility.Ini.Contact.DefaultSearchType = 0
        Dim listed As Integer
        ' The first box, shown for the missing customer, gets OK. The second gets Yes.
        Run(New FormContact(), {DialogResult.OK, DialogResult.Yes},
            Sub()
                SelectTitles(Open(Of FormContact)(), "見積依頼", "請求")
                FormRunner.Click(Open(Of FormContact)(), "tsbChangeCustomer")
            End Sub,
            Sub()
                Dim dialog As DialogContactChangeCustomer = Open(Of DialogContactChangeCustomer)()
                listed = F(Of DataGridView)(dialog, "dgv").Rows.Count
                F(Of Button)(dialog, "btnRun").PerformClick()
                ' The private customerId is set directly instead of going through the customer
                ' picker.
                GetType(DialogContactChangeCustomer).GetField("customerId", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(dialog, 2)
                F(Of ComboBox)(dialog, "cmbOfficialName").Text = "鈴木様"
                FormRunner.Click(dialog, "btnRun")
            End Sub)
        ' The dialog lists only the two selected contacts. Contact 2 was not selected, so it keeps
        ' customer 1.
        Assert.Equal(2, listed)
        Assert.Equal("顧客が選択されていません。", messages(0))
        Assert.Equal(2L, HeadValue(1, "CUSTOMER_ID"))
        Assert.Equal("鈴木様", HeadValue(1, "OFFICIAL_NAME"))
        Assert.Equal(2L, HeadValue(3, "CUSTOMER_ID"))
        Assert.Equal(1L, HeadValue(2, "CUSTOMER_ID"))
    End Sub

    ''' <summary>
    ''' データ抽出 writes the selected contacts (one line an entry) to CSV, and DialogImportContactData reads
    ''' that file back into another customer, an entry for each line. Nothing selected is refused.
    ''' </summary>
    <Fact>
    Public Sub ExportCsv_ImportsBackIntoAnotherCustomer()
        ThreeContacts()
        Utility.Ini.Contact.DefaultSearchType = 0
        ' The tick count makes the file name new on each run, so an older export cannot be read by
        ' mistake.
        Dim csv As String = IO.Path.Combine(MySetting.ApplicationFolder, "export" & Now.Ticks & ".csv")
        Run(New FormContact(), {DialogResult.OK},
            Sub()
                ' Exporting with nothing selected is refused with a message, and no file dialog
                ' opens.
                F(Of DataGridView)(Open(Of FormContact)(), "dgv").ClearSelection()
                FormRunner.Click(Open(Of FormContact)(), "tsbExport")
            End Sub,
            Sub()
                SelectTitles(Open(Of FormContact)(), "見積依頼", "請求")
                FormRunner.Click(Open(Of FormContact)(), "tsbExport")
            End Sub,
            Sub() AnswerFileDialog(csv))
        Assert.Equal("対応履歴が選択されていません。", messages(0))
        ' The file is read back as Shift-JIS, the encoding MySetting provides. It starts with the
        ' quoted column titles.
        Dim written As String = IO.File.ReadAllText(csv, MySetting.ShiftJisEncoding)
        Assert.StartsWith("""顧客コード"",""顧客名"",""完了状態""", written)
        ' A line an entry: two of customer 1's contact, one of customer 2's.
        Assert.Equal(2, System.Text.RegularExpressions.Regex.Matches(written, "^""1"",""山田商店""", System.Text.RegularExpressions.RegexOptions.Multiline).Count)
        Assert.Equal(1, System.Text.RegularExpressions.Regex.Matches(written, "^""2"",""鈴木工業""", System.Text.RegularExpressions.RegexOptions.Multiline).Count)

        Dim preview As Integer
        ' Every box opened during the import is answered: Yes for the first and OK for the second.
        Run(New DialogImportContactData(), {DialogResult.Yes, DialogResult.OK},
            Sub() FormRunner.Click(Open(Of DialogImportContactData)(), "btnFile"),
            Sub() AnswerFileDialog(csv),
            Sub()
                Dim dialog As DialogImportContactData = Open(Of DialogImportContactData)()
                ' The preview has two rows for the file's three lines, so the lines are grouped
                ' back into their two contacts.
                preview = F(Of DataGridView)(dialog, "dgv").Rows.Count
                ' The customer is set directly in the private customerId (a Long here), and
                ' rdoSelectCustomer makes the import use it.
                GetType(DialogImportContactData).GetField("customerId", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(dialog, 2L)
                F(Of RadioButton)(dialog, "rdoSelectCustomer").Checked = True
                FormRunner.Click(dialog, "tsbImport")
            End Sub)
        Assert.Equal(2, preview)
        ' The two imported contacts become ids 4 and 5, in no fixed order, so quote picks
        ' whichever one received 見積依頼.
        Assert.Equal(5, TestDataBase.Count("T_CONTACT_HEAD"))
        Assert.Equal(2L, HeadValue(4, "CUSTOMER_ID"))
        Assert.Equal(2L, HeadValue(5, "CUSTOMER_ID"))
        Dim titles As String() = {CStr(HeadValue(4, "TITLE")), CStr(HeadValue(5, "TITLE"))}
        Dim quote As Long = If(titles(0) = "見積依頼", 4L, 5L)
        Assert.Contains("請求", titles)
        Assert.Equal(1L, HeadValue(quote, "CONTACT_FOLDER_ID"))
        Assert.Equal("<1>", HeadValue(quote, "TANTOU_ID"))
        Assert.Equal(2L, Scalar("SELECT COUNT(*) FROM T_CONTACT_BODY WHERE CONTACT_ID = " & quote))
        ' The two-line text of contact 1's first entry comes back unchanged, line break included,
        ' after passing through the CSV.
        Assert.Equal("電話で依頼" & vbCrLf & "来週まで", Scalar("SELECT DETAIL FROM T_CONTACT_BODY WHERE CONTACT_ID = " & quote & " AND WRITER_ID = 1"))
        ' The second entry keeps its 15:30 time. It is read back as a Date, not as the text that
        ' was inserted.
        Assert.Equal(#1/15/2024 3:30:00 PM#, Scalar("SELECT SDATE FROM T_CONTACT_BODY WHERE CONTACT_ID = " & quote & " AND WRITER_ID = 2"))
    End Sub

    ''' <summary>印刷 shows the selected contacts in the preview, in either layout.</summary>
    <Fact>
    Public Sub Print_TheSelectedContacts_InEitherLayout()
        ThreeContacts()
        Utility.Ini.Contact.DefaultSearchType = 0
        Dim printed As New List(Of String())
        Dim pages As New List(Of Integer)
        For Each layout As String In {"rdoPortrait", "rdoOld"}
            ' The loop variable is copied into a local declared inside the loop, so each run's
            ' lambda keeps its own layout name.
            Dim chosen As String = layout
            Run(New FormContact(), {DialogResult.OK},
                Sub()
                    SelectTitles(Open(Of FormContact)(), "見積依頼", "請求")
                    FormRunner.Click(Open(Of FormContact)(), "tsbPrint")
                End Sub,
                Sub()
                    Dim dialog As DialogSelectContactPrintType = Open(Of DialogSelectContactPrintType)()
                    F(Of RadioButton)(dialog, chosen).Checked = True
                    FormRunner.Click(dialog, "btnOK")
                End Sub,
                Sub()
                    Dim preview As ComPrintLibrary.DialogPrint = Open(Of ComPrintLibrary.DialogPrint)()
                    ' The preview's private report and its datas list are read by reflection. In
                    ' both layouts the items cast to rptContactListPortrait.PrintData.
                    Dim report As Object = GetType(ComPrintLibrary.DialogPrint).GetField("report", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(preview)
                    Dim datas As IEnumerable = CType(report.GetType().GetField("datas", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(report), IEnumerable)
                    printed.Add(datas.Cast(Of rptContactListPortrait.PrintData).Select(Function(d) d.Title & "/" & d.TantouName).ToArray())
                    pages.Add(CType(GetType(ComPrintLibrary.DialogPrint).GetField("pages", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(preview), ICollection).Count)
                End Sub)
        Next
        ' There is one print item per entry: 見積依頼 twice with staff 佐藤 and 請求 once with 高橋. Both
        ' layouts give the same items, on one page each.
        Assert.Equal({"見積依頼/佐藤", "見積依頼/佐藤", "請求/高橋"}, printed(0).OrderBy(Function(t) t, StringComparer.Ordinal))
        Assert.Equal(printed(0), printed(1))
        Assert.Equal({1, 1}, pages)
    End Sub

    ''' <summary>
    ''' The customer form's 対応履歴 tab (ucCustomerContact): it lists that customer's contacts under its
    ''' folder tree (with its own folder), a contact with no folder id among them; the done tick and a drop
    ''' on a folder write at once, and the form's delete goes through the editor.
    ''' </summary>
    <Fact>
    Public Sub CustomerForm_ContactTab_ListsTicksFilesAndDeletes()
        ThreeContacts()
        ' Contact 2's folder id is set to NULL, rather than -1, and committed before the form
        ' opens, so the tab has to handle a contact with no folder id.
        Using ma As New MDBAssist(MDBAssist.OpenMode.Transaction)
            ma.UpdateData("T_CONTACT_HEAD", New Dictionary(Of String, Object) From {{"CONTACT_FOLDER_ID", DBNull.Value}}, "CONTACT_ID = 2", True, False)
            ma.Commit()
        End Using
        ' The customer form opens straight on its contact tab for customer 1.
        Dim form As New FormEditCustomer(EditMode.Update, 1) With {.SelectedTabIndex = CustomerTabIndex.Contact}
        Dim uc As ucCustomerContact = Nothing
        Dim listed As List(Of String) = Nothing, tree As List(Of String) = Nothing, afterDelete As Integer
        ' First throws if no row has the title, so a missing contact fails the step at once.
        Dim rowOf As Func(Of String, DataGridViewRow) =
            Function(title) F(Of DataGridView)(uc, "dgv").Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(F(Of DataGridViewColumn)(uc, "colContactTitle").Index).Value) = title)
        Run(form, {DialogResult.Yes},
            Sub()
                ' The tab control sits somewhere inside the form, so the control tree is searched
                ' recursively. uc is kept for the later steps.
                Dim find As Func(Of Control, ucCustomerContact) = Nothing
                find = Function(c) If(TypeOf c Is ucCustomerContact, DirectCast(c, ucCustomerContact),
                                      c.Controls.Cast(Of Control).Select(find).FirstOrDefault(Function(x) x IsNot Nothing))
                uc = find(form)
                Dim dgv As DataGridView = F(Of DataGridView)(uc, "dgv")
                listed = dgv.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(F(Of DataGridViewColumn)(uc, "colContactTitle").Index).Value)).ToList()
                ' 未分類 (1) counts contact 2, whose folder id is NULL. Customer 1's own folder is
                ' appended with 0.
                tree = Captions(F(Of TreeView)(uc, "tv"))
            End Sub,
            Sub()
                Dim dgv As DataGridView = F(Of DataGridView)(uc, "dgv")
                Dim tv As TreeView = F(Of TreeView)(uc, "tv")
                Dim statusCol As Integer = F(Of DataGridViewColumn)(uc, "colContactStatus").Index
                ' The done tick is made on the row the same way as in the list test. The same row
                ' is then dropped on customer 1's own folder.
                Dim row As DataGridViewRow = rowOf("見積依頼")
                dgv.ClearSelection()
                row.Selected = True
                dgv.CurrentCell = row.Cells(statusCol)
                dgv.BeginEdit(True)
                DirectCast(dgv.CurrentCell, IDataGridViewEditingCell).EditingCellFormattedValue = True
                GetType(DataGridView).GetMethod("OnCellContentClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(dgv, {New DataGridViewCellEventArgs(statusCol, row.Index)})
                dgv.EndEdit()
                ' What DragOver does: the node under the mouse becomes the selected node.
                tv.SelectedNode = tv.Nodes(0).Nodes.Cast(Of TreeNode).First(Function(n) n.Name = "山田様専用")
                GetType(ucCustomerContact).GetMethod("tvContactFolder_DragDrop", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(uc,
                    {tv, New DragEventArgs(New DataObject(New DataGridViewRow() {row}), 0, 0, 0, DragDropEffects.Move, DragDropEffects.Move)})
            End Sub,
            Sub()
                ' Selecting the root shows all of the customer's contacts, so 納品 can be picked for
                ' the form's delete. The delete opens FormEditContact, and the next step confirms
                ' it with Yes.
                F(Of TreeView)(uc, "tv").SelectedNode = F(Of TreeView)(uc, "tv").Nodes(0)
                F(Of DataGridView)(uc, "dgv").ClearSelection()
                rowOf("納品").Selected = True
                FormRunner.Click(form, "tsbDataDelete")
            End Sub,
            Sub() FormRunner.Click(Open(Of FormEditContact)(), "tsbDelete"),
            Sub() afterDelete = F(Of DataGridView)(uc, "dgv").Rows.Count)
        ' Customer 2's contact 3 is not listed. 納品 comes before 見積依頼 in the tab's grid.
        Assert.Equal({"納品", "見積依頼"}, listed)
        Assert.Equal({"全て (2)", "未分類 (1)", "電話 (1)", "訪問 (0)", "メール (0)", "山田様専用 (0)"}, tree)
        Assert.Equal(1L, HeadValue(1, "STATUS"))
        Assert.Equal(4L, HeadValue(1, "CONTACT_FOLDER_ID"))
        Assert.Equal(0L, Scalar("SELECT COUNT(*) FROM T_CONTACT_HEAD WHERE CONTACT_ID = 2"))
        ' After the delete, the tab's grid has been refilled and shows only 見積依頼.
        Assert.Equal(1, afterDelete)
    End Sub

End Class
