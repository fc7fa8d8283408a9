' Implements a sales-management screen where a single sales grid is moved between a customer tab
' and a search tab, alongside four analysis tabs. Users without admin rights or the Sales
' permission bit lose every tab except the customer one. The Initializing flag stays True until
' the form is shown, so any search raised during construction or loading only clears the grid.
' GetSalesList takes a WHERE fragment plus parameters from callers, refills the grid and restores
' the previously selected sale. Tab switches clear the sales display, re-parent the grid panel,
' show or hide toolbar buttons and start the matching analysis.
Imports Dsr
Imports Dsr.Extensions
Imports TelreLin.Utility

Namespace CustomerManager
Partial Public Class FormSales
    Inherits TelreLin.BaseForm

    Friend WithEvents lblHeaderTotal As System.Windows.Forms.Label
    Friend WithEvents lblHeaderAdjust As System.Windows.Forms.Label
    Friend WithEvents lblHeaderSubtotal As System.Windows.Forms.Label
    Friend WithEvents lblTax As System.Windows.Forms.Label
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents lblAdjust As System.Windows.Forms.Label
    Friend WithEvents lblSubtotal As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtTantou As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents dgvSalesProduct As System.Windows.Forms.DataGridView
    Friend WithEvents colSalesProductNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSalesProductCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSalesProductName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSalesProductAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSalesProductCost As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSalesProductPrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtOfficialName As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtMemo As System.Windows.Forms.TextBox
    Friend WithEvents txtCustomerName As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtSalesDate As System.Windows.Forms.TextBox
    Friend WithEvents lblCount As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents dgvSales As System.Windows.Forms.DataGridView
    Friend WithEvents colSalesId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCustomerId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSalesDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCustomerName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colOfficialName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSalesProduct As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSubtotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAdjust As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTax As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTantou As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMemo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents uad As ucAnalyzeDay
    Friend WithEvents uap As ucAnalyzeProduct
    Friend WithEvents uac As ucAnalyzeCustomer
    Friend WithEvents uat As ucAnalyzeTantou
    Friend WithEvents tslProgress As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents pnlCustomer As PanelEx
    Friend WithEvents pnlSearch As PanelEx
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel

#Region "変数"
    ''' <summary>
    ''' 初期処理中フラグ
    ''' </summary>
    ''' <remarks></remarks>
    Private Initializing As Boolean = True

    ''' <summary>
    ''' ロックフラグ
    ''' </summary>
    ''' <remarks></remarks>
    Private locked As Boolean = False

    ''' <summary>
    ''' 初期選択する得意先ID
    ''' </summary>
    ''' <remarks></remarks>
    Private _targetCustomerId As Long = -1
    ''' <summary>
    ''' Read only in FormSales_Shown, so it must be set before the form is shown; zero or negative
    ''' values, including the default -1, skip the customer preselection.
    ''' </summary>
    Public Property TargetCustomerId() As Long
        Get
            Return _targetCustomerId
        End Get
        Set(ByVal value As Long)
            _targetCustomerId = value
        End Set
    End Property
#End Region

#Region "初期処理"
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
        ' The Sales bit is tested with a bitwise And, so a non-admin whose Permission lacks that
        ' bit gets a result of zero and the form is locked.
        If Not User.Current.IsAdmin AndAlso (User.Current.Permission And User.Permissions.Sales) <= 0 Then
            Lock()
        End If
        Me.EscapeButton = Me.tsbExit
    End Sub

    Public Sub Lock()
        ' Removes the search tab and all four analysis tabs, leaving the customer tab as the only
        ' page.
        tc.TabPages.Remove(tpSearch)
        tc.TabPages.Remove(tpAnalyzeDay)
        tc.TabPages.Remove(tpAnalyzeProduct)
        tc.TabPages.Remove(tpAnalyzeCustomer)
        tc.TabPages.Remove(tpAnalyzeTantou)
        locked = True
    End Sub
#End Region

#Region "フォームロード"
    ''' <summary>
    ''' フォームロード
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub FormSales_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Starts hidden to match the customer tab, where every row belongs to one customer;
        ' tc_Selecting toggles it per tab.
        Me.colCustomerName.Visible = False
        Me.txtDisplaySummary.Text = ""
        Me.txtSelectSummary.Text = ""
        DataBase.Master.InitTantouComboBox(Me.cmbTantou1, "")
        DataBase.Master.InitTantouComboBox(Me.cmbTantou2, "")
        DataBase.Master.InitGroupComboBox(Me.cmbGroup, "")
        DataBase.Master.InitProductGroupComboBox(Me.cmbProductGroup, "")

        ' Each analysis control is initialized once here; its Start is called later, when its tab
        ' becomes selected.
        Me.uad.Initialize()
        Me.uap.Initialize()
        Me.uac.Initialize()
        Me.uat.Initialize()

        ' 2014/02/25追加
        SpecialItem.Reload()
        ' Reload runs before Master1 is read, so the label shows the current value followed by a
        ' full-width colon.
        Me.lblSpecialMaster1.Text = SpecialItem.Master1 & "："
    End Sub

    Private Sub FormSales_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.Initializing = False
        ' Clearing Initializing first lets the searches triggered below actually query the
        ' database.
        Application.DoEvents()
        If 0 < TargetCustomerId Then
            Me.tc.SelectedTab = Me.tpCustomer
            ' The id is a Long and is concatenated as digits, for example 42 gives "MC.CUSTOMER_ID
            ' = 42".
            Me.usc.GetCustomerList("MC.CUSTOMER_ID = " & TargetCustomerId.ToString)
        ElseIf Not locked Then
            Me.tc.SelectedTab = Me.tpSearch
            ' Clear runs before Search so the first search uses the default criteria.
            btnClear.PerformClick()
            btnSearch.PerformClick()
        End If
    End Sub
#End Region

#Region "売上検索実行"
    ''' <summary>
    ''' 売上検索実行
    ''' </summary>
    ''' <param name="where">WHERE句</param>
    ''' <param name="param">パラメータ</param>
    ''' <remarks></remarks>
    Private Sub GetSalesList(ByVal where As String, ByVal param As System.Collections.Generic.Dictionary(Of String, Object))
        ' Remembers the single selected sale before the grid is cleared, so the same sale can be
        ' reselected after reloading; -1 means no single row was selected.
        Dim SalesId As Long = -1
        If Me.dgvSales.SelectedRows.Count = 1 Then
            SalesId = CLng(Me.dgvSales.SelectedRows(0).Cells(Me.colSalesId.Index).Value)
        End If
        Me.dgvSales.Rows.Clear()
        ResetSummary()
        ' Updates the count right away, so even the early exit below leaves the label showing the
        ' empty grid.
        Format.SetLabelCount(Me.lblCount, Me.dgvSales.Rows.Count)

        If Initializing Then Exit Sub       ' 初期処理中は処理を終了する

        Dim rowData As Object()

        Dim sql As String = <sql>
 SELECT
   *
 FROM
   T_SALES TS
   LEFT OUTER JOIN
   M_TANTOU MT
   ON TS.TANTOU_ID = MT.TANTOU_ID
 WHERE
   {0}
 ORDER BY
   SALES_DATE DESC
  ,SALES_ID DESC
 
 </sql>
        ' The caller's WHERE text replaces the {0} placeholder, and its values are passed
        ' separately in param to ExecuteReader.
        sql = String.Format(sql, where)

        If chkLimit.Checked Then
            ' Because of the ORDER BY, TOP 500 keeps the 500 newest sales by date and then by id.
            sql = sql.Replace("SELECT", "SELECT TOP 500 ")
        End If

        rowData = Nothing

        ' Two read-only connections are opened so that MDB2 can look up product names while MDB1's
        ' reader is still open.
        Using MDB1 As New Dsr.DB.MDBAssist(Dsr.DB.MDBAssist.OpenMode.ReadOnly), MDB2 As New Dsr.DB.MDBAssist(Dsr.DB.MDBAssist.OpenMode.ReadOnly)
            MDB1.ExecuteReader(sql, param)

            Do Until MDB1.Read = False
                ' Twelve slots (indices 0 to 11), filled in the grid's column order; Rows.Add
                ' places them by position.
                rowData = New Object(11) {}
                Dim rowSalesId As Long = CLng(MDB1("SALES_ID", -1))
                Dim names As String() = DataBase.Data.GetSalesProductNames(MDB2, rowSalesId)
                rowData(0) = rowSalesId
                rowData(1) = MDB1("CUSTOMER_ID", -1)
                ' A missing date falls back to Now; the format gives text such as "2020/01/05(Sun)
                ' 09:30".
                rowData(2) = CDate(MDB1("SALES_DATE", Now)).ToString("yyyy/MM/dd(ddd) HH:mm")
                rowData(3) = MDB1("CUSTOMER_NAME", "")
                rowData(4) = MDB1("CUSTOMER_TANTOU_NAME", "")
                rowData(5) = String.Join(", ", names)
                ' C0 formats the amount as currency in the current culture with no decimal places.
                rowData(6) = CDec(MDB1("SUBTOTAL", "")).ToString("C0")
                rowData(7) = CDec(MDB1("ADJUST", "")).ToString("C0")
                rowData(8) = CDec(MDB1("TOTAL", "")).ToString("C0")
                rowData(9) = CDec(MDB1("TAX", "")).ToString("C0")
                rowData(10) = MDB1("TANTOU_NAME", "")
                rowData(11) = MDB1("MEMO", "")

                Dim rowNum As Integer = Me.dgvSales.Rows.Add(rowData)
                ' The cell shows the names joined by commas, and its tooltip lists one name per
                ' line.
                Me.dgvSales.Rows(rowNum).Cells(Me.colSalesProduct.Index).ToolTipText = String.Join(vbCrLf, names)
            Loop
        End Using

        ' The date column holds formatted text, but the zero-padded year/month/day-then-time
        ' layout makes text order match time order.
        Me.dgvSales.Sort(Me.colSalesDate, System.ComponentModel.ListSortDirection.Descending)
        Me.dgvSales.ClearSelection()
        For Each dr As DataGridViewRow In Me.dgvSales.Rows
            ' Reselects and scrolls to the remembered sale when it is still in the results;
            ' otherwise nothing stays selected.
            If dr.Cells(Me.colSalesId.Index).Value = SalesId Then
                dr.Selected = True
                Me.dgvSales.FirstDisplayedScrollingRowIndex = dr.Index
                Exit For
            End If
        Next

        CalculateSummary()

        ' Switching to Fill stretches the product column over the spare width, and switching back
        ' to NotSet keeps that width while letting the user resize the column again.
        Me.colSalesProduct.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        Me.colSalesProduct.Width += 0
        Me.colSalesProduct.AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
        Format.SetLabelCount(Me.lblCount, Me.dgvSales.Rows.Count)
    End Sub

    ''' <summary>
    ''' 売上情報を一通りクリアする
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ClearSalesDataGridView()
        ' Unlike ResetSummary, this also clears the customer control and the grid rows.
        Me.usc.Clear()
        Me.dgvSales.Rows.Clear()
        Me.txtDisplaySummary.Text = ""
        Me.txtSelectSummary.Text = ""
    End Sub
#End Region

#Region "タブ切替処理"
    ''' <summary>
    ''' タブ切替処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub tc_Selecting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles tc.Selecting
        ' Runs before the new page appears, so stale rows from the previous tab are never shown on
        ' the next one.
        ClearSalesDataGridView()
        Select Case e.TabPageIndex
            Case 0
                ' The same pnlSales grid is re-parented into whichever panel the selected tab
                ' uses, so both tabs share one grid, its columns and its handlers.
                Me.pnlSales.Parent = Me.pnlCustomer
                Me.colCustomerName.Visible = False
            Case 1
                Me.pnlSales.Parent = Me.pnlSearch
                Me.colCustomerName.Visible = True
                ' On the search tab the grid is refilled at once through the search button.
                btnSearch.PerformClick()

        End Select
        ' The edit, move, export and print buttons apply only to the two sales tabs at positions 0
        ' and 1; the analysis tabs hide them.
        Dim b As Boolean = (e.TabPageIndex <= 1)
        Me.tsbInsert.Visible = b
        Me.tsbUpdate.Visible = b
        Me.tsbDelete.Visible = b
        Me.tsbMove.Visible = b
        Me.tsbExport.Visible = b
        Me.tsbPrint.Visible = b
        Me.tss.Visible = b
    End Sub

    Private Sub tc_Selected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles tc.Selected
    End Sub

    Private Sub tc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tc.SelectedIndexChanged
        Dim selected As TabPage = Me.tc.SelectedTab
        ' Select Case True matches the selected page by reference, so this still works after Lock
        ' has removed pages and shifted their indices.
        Select Case True
            Case selected Is tpCustomer
            Case selected Is tpSearch
                ' The search tab runs a search again here, after the selection has taken effect.
                Me.btnSearch.PerformClick()
            Case selected Is tpAnalyzeDay
                ' Each analysis control starts only when its tab is selected, not during loading.
                uad.Start()
            Case selected Is tpAnalyzeProduct
                uap.Start()
            Case selected Is tpAnalyzeCustomer
                uac.Start()
            Case selected Is tpAnalyzeTantou
                uat.Start()
        End Select
    End Sub

#End Region

#Region "グリッドイベント"
    ''' <summary>
    ''' グリッドダブルクリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgvSales_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSales.CellDoubleClick
        ' A negative RowIndex means the column header was double-clicked, which must not open an
        ' edit.
        If e.RowIndex < 0 Then Return
        ' Double-clicking a row opens its sale through the same path as the update toolbar button.
        Me.tsbUpdate.PerformClick()
    End Sub
#End Region

#Region "サマリー表示"
    ''' <summary>
    ''' サマリー表示領域クリア
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ResetSummary()
        ' Empties both summary text boxes; GetSalesList calls it before reloading and
        ' CalculateSummary afterwards.
        Me.txtDisplaySummary.Text = ""
        Me.txtSelectSummary.Text = ""
    End Sub

#End Region

End Class
End Namespace
