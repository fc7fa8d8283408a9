Imports System.IO
Imports System.Text.RegularExpressions
Imports TelreLin.Utility

''' <summary>
''' 住所検索：郵便番号で郵便番号データ（プログラムと同じフォルダの KEN_ALL.CSV。日本郵便が公開している
''' 形式で Shift-JIS）を探し、選んだ住所を返す
''' </summary>
Public Class DialogSearchAddress

    ''' <summary>郵便番号データの一行（地方公共団体コード・郵便番号・都道府県・市区町村・町域）</summary>
    Private Class AddressRow
        ''' <summary>
        ''' The local government code; its first two digits give the prefecture number in
        ''' btnOK_Click.
        ''' </summary>
        Public LocalCode As String
        ''' <summary>
        ''' Seven digits with no hyphen, as read from the file; FormatZipCode adds the hyphen for
        ''' display.
        ''' </summary>
        Public ZipCode As String
        Public Pref As String
        Public City As String
        Public Town As String
    End Class

    ''' <summary>
    ''' These stay at their initial values unless OK is pressed with a row selected.
    ''' </summary>
    Private _selectedZipcode As String = ""
    Private _selectedPrefNumber As Integer = -1
    Private _selectedAddress As String = ""

    Public Sub New(ByVal zipcode As String)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        txtZipCode.Text = If(zipcode, "")
    End Sub

    ''' <summary>選んだ住所の郵便番号（"123-4567"）</summary>
    Public ReadOnly Property SelectedZipcode As String
        Get
            Return _selectedZipcode
        End Get
    End Property

    ''' <summary>選んだ住所の都道府県コード（Prefectural）</summary>
    Public ReadOnly Property SelectedPrefNumber As Integer
        Get
            Return _selectedPrefNumber
        End Get
    End Property

    ''' <summary>選んだ住所の市区町村と町域</summary>
    Public ReadOnly Property SelectedAddress As String
        Get
            Return _selectedAddress
        End Get
    End Property

    Private Sub DialogSearchAddress_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        ' A zip code passed to the constructor is searched as soon as the dialog is shown.
        If txtZipCode.Text.Trim() <> "" Then Search()
    End Sub

    Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSearch.Click
        Search()
    End Sub

    Private Sub txtZipCode_PreviewKeyDown(ByVal sender As Object, ByVal e As PreviewKeyDownEventArgs) Handles txtZipCode.PreviewKeyDown
        ' Enter searches here instead of answering OK (AcceptButton).
        If e.KeyCode = Keys.Enter Then e.IsInputKey = True
    End Sub

    Private Sub txtZipCode_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtZipCode.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        ' Suppressing the key press stops Enter from also reaching the text box after the search.
        e.SuppressKeyPress = True
        Search()
    End Sub

    ''' <summary>郵便番号が入力した数字（３桁以上）で始まる住所を一覧にする</summary>
    Private Sub Search()
        ' Every non-digit is removed, so "123-45" searches for codes starting with "12345"; fewer
        ' than 3 digits is refused.
        Dim digits As String = Regex.Replace(txtZipCode.Text, "[^0-9]", "")
        If digits.Length < 3 Then
            MsgBox("郵便番号を３桁以上入力してください。", MsgBoxStyle.Information, Text)
            txtZipCode.Focus()
            Exit Sub
        End If

        Dim fileName As String = Path.Combine(MySetting.ProgramFolder, MySetting.AddressFilename)
        If Not File.Exists(fileName) Then
            MsgBox("郵便番号データが見つかりません。" & vbLf & vbLf & fileName, MsgBoxStyle.Exclamation, Text)
            Exit Sub
        End If

        Dim rows As New List(Of AddressRow)
        Using sr As New StreamReader(fileName, MySetting.ShiftJisEncoding)
            Do While sr.Peek() >= 0
                Dim f As List(Of String) = SplitCsv(sr.ReadLine())
                ' Columns 2, 6, 7 and 8 are the zip code, prefecture, city and town; lines with
                ' fewer than 9 fields are skipped.
                If f.Count < 9 OrElse Not f(2).StartsWith(digits) Then Continue Do
                rows.Add(New AddressRow With {.LocalCode = f(0), .ZipCode = f(2), .Pref = f(6), .City = f(7), .Town = f(8)})
            Loop
        End Using

        dgv.Rows.Clear()
        For Each r As AddressRow In rows
            ' The row object is kept in Tag so btnOK_Click can read every field, including the
            ' local code the grid does not show.
            dgv.Rows(dgv.Rows.Add(FormatZipCode(r.ZipCode), r.Pref, r.City, r.Town)).Tag = r
        Next
        If dgv.Rows.Count = 0 Then
            MsgBox("該当する住所がありません。", MsgBoxStyle.Information, Text)
            Exit Sub
        End If
        ' Selecting the first row and focusing the grid lets Enter or OK accept the top result
        ' straight away.
        dgv.Rows(0).Selected = True
        dgv.Focus()
    End Sub

    ''' <summary>CSV の一行を項目に分ける（"…" で囲まれた項目の "" は " 一文字）</summary>
    Private Shared Function SplitCsv(ByVal line As String) As List(Of String)
        ' Works on one line only, unlike the import CSV reader; each field is trimmed after the
        ' quotes are removed.
        Dim fields As New List(Of String)
        Dim sb As New System.Text.StringBuilder()
        Dim quoted As Boolean = False
        Dim i As Integer = 0
        Do While i < line.Length
            Dim c As Char = line(i)
            If quoted Then
                If c = """"c AndAlso i + 1 < line.Length AndAlso line(i + 1) = """"c Then
                    sb.Append(c)
                    i += 1
                ElseIf c = """"c Then
                    quoted = False
                Else
                    sb.Append(c)
                End If
            ElseIf c = """"c Then
                quoted = True
            ElseIf c = ","c Then
                fields.Add(sb.ToString().Trim())
                sb.Clear()
            Else
                sb.Append(c)
            End If
            i += 1
        Loop
        ' The text after the last comma is always added, so "a,b," gives three fields, the last
        ' empty.
        fields.Add(sb.ToString().Trim())
        Return fields
    End Function

    Private Shared Function FormatZipCode(ByVal zip As String) As String
        ' Only a 7-character code gets the hyphen, e.g. "1234567" becomes "123-4567"; anything
        ' else is returned unchanged.
        If zip.Length <> 7 Then Return zip
        Return zip.Substring(0, 3) & "-" & zip.Substring(3)
    End Function

    ''' <summary>
    ''' 住所に入れる町域：「以下に掲載がない場合」「…の次に番地がくる場合」は空、括弧書き（（１～１９丁目）など）は除く
    ''' </summary>
    Private Shared Function TownForAddress(ByVal town As String) As String
        ' These placeholder town entries are not part of a real address, so only the city is used
        ' for them.
        If town = "以下に掲載がない場合" OrElse town.EndsWith("の次に番地がくる場合") Then Return ""
        Dim i As Integer = town.IndexOf("（")
        ' The town is cut at the first full-width opening parenthesis, dropping notes such as
        ' (１～１９丁目).
        Return If(i < 0, town, town.Substring(0, i))
    End Function

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        If dgv.SelectedRows.Count = 0 Then
            MsgBox("住所を選択してください。", MsgBoxStyle.Information, Text)
            Exit Sub
        End If
        Dim r As AddressRow = CType(dgv.SelectedRows(0).Tag, AddressRow)
        _selectedZipcode = FormatZipCode(r.ZipCode)
        ' The first two digits of the local government code are the prefecture number, e.g.
        ' "13101" gives 13.
        _selectedPrefNumber = CInt(r.LocalCode.Substring(0, 2))
        ' City and cleaned town are joined with no separator; the prefecture is returned apart as
        ' a number.
        _selectedAddress = r.City & TownForAddress(r.Town)
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub dgv_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgv.CellDoubleClick
        ' A double-click on the header row (index -1) is ignored; a row double-click is handled
        ' the same as OK.
        If e.RowIndex < 0 Then Exit Sub
        btnOK.PerformClick()
    End Sub

End Class
