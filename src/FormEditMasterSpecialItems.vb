' Edits the display names of thirteen special item fields (three date, five free text, three memo,
' two master) held by SpecialItem. Load reloads SpecialItem and copies each value into its text
' box. Saving validates, writes the boxes back, calls SpecialItem.Save and closes with OK. The
' NeedToSave event goes through the same save handler, so validation runs before any write.
Imports DsrLib

Public Class FormEditMasterSpecialItems
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        EscapeButton = tsbExit

    End Sub

    Private Sub FormEditMasterSpecialItems_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Reload runs before copying so the boxes show what SpecialItem currently holds after
        ' reloading.
        SpecialItem.Reload()

        txtSpecialDay1.Text = SpecialItem.Day1
        txtSpecialDay2.Text = SpecialItem.Day2
        txtSpecialDay3.Text = SpecialItem.Day3

        txtSpecialText1.Text = SpecialItem.Text1
        txtSpecialText2.Text = SpecialItem.Text2
        txtSpecialText3.Text = SpecialItem.Text3
        txtSpecialText4.Text = SpecialItem.Text4
        txtSpecialText5.Text = SpecialItem.Text5

        txtSpecialMemo1.Text = SpecialItem.Memo1
        txtSpecialMemo2.Text = SpecialItem.Memo2
        txtSpecialMemo3.Text = SpecialItem.Memo3

        txtSpecialMaster1.Text = SpecialItem.Master1
        txtSpecialMaster2.Text = SpecialItem.Master2

        ' Reset after populating so the loaded values are not counted as unsaved edits.
        IsChanged = False

    End Sub

    Private Sub tsbSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSave.Click

        ' CheckInput also trims each box in place, so the trimmed text is what gets copied below.
        If CheckInput() = False Then Exit Sub

        SpecialItem.Day1 = txtSpecialDay1.Text
        SpecialItem.Day2 = txtSpecialDay2.Text
        SpecialItem.Day3 = txtSpecialDay3.Text

        SpecialItem.Text1 = txtSpecialText1.Text
        SpecialItem.Text2 = txtSpecialText2.Text
        SpecialItem.Text3 = txtSpecialText3.Text
        SpecialItem.Text4 = txtSpecialText4.Text
        SpecialItem.Text5 = txtSpecialText5.Text

        SpecialItem.Memo1 = txtSpecialMemo1.Text
        SpecialItem.Memo2 = txtSpecialMemo2.Text
        SpecialItem.Memo3 = txtSpecialMemo3.Text

        SpecialItem.Master1 = txtSpecialMaster1.Text
        SpecialItem.Master2 = txtSpecialMaster2.Text

        ' Save is called only after all thirteen properties have been assigned.
        SpecialItem.Save()

        IsChanged = False

        System.Media.SystemSounds.Asterisk.Play()

        ' OK lets the caller tell a save apart from the Cancel set by tsbExit_Click.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    ''' <summary>
    ''' Stops at the first box that is empty or repeats an earlier box's name, then focuses and
    ''' selects it and returns False. For example, if Day1 and Text2 are both "Due", the one reached
    ''' second is reported. The comparison is exact, so "Due" and "due" both pass.
    ''' </summary>
    Private Function CheckInput() As Boolean

        '入力済みの名称（重複チェック用）
        Dim listInput As New List(Of String)

        ' Keys are the field labels used in the messages.
        Dim d As New Dictionary(Of String, TextBox)
        d.Add("日付項目１", txtSpecialDay1)
        d.Add("日付項目２", txtSpecialDay2)
        d.Add("日付項目３", txtSpecialDay3)
        d.Add("自由入力欄１", txtSpecialText1)
        d.Add("自由入力欄２", txtSpecialText2)
        d.Add("自由入力欄３", txtSpecialText3)
        d.Add("自由入力欄４", txtSpecialText4)
        d.Add("自由入力欄５", txtSpecialText5)
        d.Add("メモ１", txtSpecialMemo1)
        d.Add("メモ２", txtSpecialMemo2)
        d.Add("メモ３", txtSpecialMemo3)
        d.Add("マスター１", txtSpecialMaster1)
        d.Add("マスター２", txtSpecialMaster2)

        For Each name As String In d.Keys

            Dim tb As TextBox = d(name)

            ' The trim is kept even if validation later fails.
            tb.Text = tb.Text.Trim

            If tb.Text = "" Then
                MsgBox(name & "の名称が設定されていません。",
                       MsgBoxStyle.Information,
                       Me.Text)

                tb.Focus()
                tb.SelectAll()

                Return False
            ElseIf listInput.Contains(tb.Text) = True Then

                MsgBox(name & "の名称が他の項目名と重複しています。",
                       MsgBoxStyle.Information,
                       Me.Text)

                tb.Focus()
                tb.SelectAll()

                Return False

            End If

            ' Only names that passed both checks are recorded.
            listInput.Add(tb.Text)
        Next

        Return True

    End Function

    Private Sub FormEditMasterSpecialItems_NeedToSave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedToSave
        ' If validation fails, nothing is saved and the form stays open.
        tsbSave.PerformClick()
    End Sub

    Private Sub tsbExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbExit.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
