' Sets up the database file in one of three ways: create an empty one, copy the current file to a
' new path, or switch to an existing file. The target path reaches txtPath by typing, the file
' dialog or drag and drop, and txtNewPath mirrors it. btnRun_Click validates through Check, runs
' the chosen method via DataBase, and closes with OK only when that succeeds.
Imports System.IO
Public Class DialogNewDataBase

    Private Sub DialogNewDataBase_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' Method 2 later copies from this text, so it serves as the copy source.
        txtOldPath.Text = Utility.Ini.Basic.DataBasePath
    End Sub

    Private Sub txtPath_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtPath.TextChanged
        txtNewPath.Text = txtPath.Text
    End Sub

    Private Sub btnSelectPath_Click(sender As System.Object, e As System.EventArgs) Handles btnSelectPath.Click
        Dim title As String = "データベースファイルの設置場所の選択"
        Dim filter As String = "データベースファイル(*.dat)|*.dat"
        Dim currentPath As String = "database.dat"
        Dim currentDirectory As String = Path.GetDirectoryName(Utility.Ini.Basic.DataBasePath)
        ' Method 3 needs an existing file, so it uses an open dialog. The other methods write a
        ' file, so a save dialog allows a new name. The chosen path is read back from currentPath
        ' afterwards.
        If rdoMethod3.Checked Then
            If Not Utility.FileIO.OpenFileDialog(Me, title, filter, currentPath, currentDirectory) Then Exit Sub
        Else
            If Not Utility.FileIO.SaveFileDialog(Me, title, filter, currentPath, currentDirectory) Then Exit Sub
        End If

        txtPath.Text = currentPath
    End Sub

    Private Sub rdoMethod_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rdoMethod3.CheckedChanged, rdoMethod2.CheckedChanged, rdoMethod1.CheckedChanged
        ' The hint text comes from the tooltip of whichever radio button raised the event.
        lblHint.Text = ttHint.GetToolTip(CType(sender, Control))
    End Sub

    ''' <summary>
    ''' Only file drops are accepted; anything else shows no drop effect.
    ''' </summary>
    Private Sub Form_DragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles Me.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub Form_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim s() As String = CType(e.Data.GetData(DataFormats.FileDrop), String())
            ' When several items are dropped, only the first is used.
            If s.Length <= 0 Then Exit Sub
            Dim filePath As String = s(0)
            txtPath.Text = filePath
        End If
    End Sub

    Private Sub btnRun_Click(sender As System.Object, e As System.EventArgs) Handles btnRun.Click
        If Not Check() Then Exit Sub
        Dim newDataBasePath As String = txtPath.Text
        Try
            ' Each branch exits without closing when DataBase reports failure, so the dialog stays
            ' open for another try.
            If rdoMethod1.Checked Then
                ' 空のデータベースを作成
                If Not DataBase.CreateNewDataBase(newDataBasePath) Then Exit Sub
            ElseIf rdoMethod2.Checked Then
                ' 現在のコピー
                File.Copy(txtOldPath.Text, newDataBasePath, True)
                ' The copy overwrites any existing file, which Check has already confirmed. The
                ' connection switches only after the copy succeeds.
                If Not DataBase.ChangeDataBase(newDataBasePath) Then Exit Sub
            ElseIf rdoMethod3.Checked Then
                ' 接続先の変更
                If Not DataBase.ChangeDataBase(newDataBasePath) Then Exit Sub
            Else
                ' 無し
                Exit Sub
            End If
        Catch ex As Exception
            ' Exceptions from the copy or from DataBase are shown, and the dialog stays open.
            MsgBox(ex.Message, vbExclamation, Me.Text)
            Exit Sub
        End Try

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Shows only the first problem found and returns False. Checks run in this order: no method,
    ''' empty path, invalid character, declined overwrite.
    ''' </summary>
    Private Function Check() As Boolean
        Dim msg As String = ""

        ' 処理の選択
        If Not (rdoMethod1.Checked OrElse rdoMethod2.Checked OrElse rdoMethod3.Checked) Then
            msg = "「処理内容」が選択されていません。"
            MsgBox(msg, vbExclamation, Me.Text)
            Return False
        End If

        ' 設置先
        Dim filePath As String = txtPath.Text
        If String.IsNullOrEmpty(filePath) Then
            msg = "「設置場所」が選択されていません。"
            MsgBox(msg, vbExclamation, Me.Text)
            Return False
        End If

        ' 使用不可能な文字のチェック
        For Each x As Char In Path.GetInvalidPathChars
            ' The message names the first invalid path character found.
            If filePath.Contains(x) Then
                msg = "「設置場所」にファイル名には使用できない文字列「{0}」が含まれています。"
                msg = String.Format(msg, x.ToString)
                MsgBox(msg, vbExclamation, Me.Text)
                Return False
            End If
        Next

        ' ファイルの上書きチェック
        If rdoMethod1.Checked OrElse rdoMethod2.Checked Then
            ' Methods 1 and 2 write to the path, so an existing file needs confirmation. Method 3
            ' expects the file to exist. Any answer but Yes cancels.
            If File.Exists(filePath) Then
                msg = "設定された「設置場所」には既にファイルが存在します。" & vbLf & _
                    "上書きされたデータは復元することができません。" & vbLf & vbLf & _
                    "処理を続行してもよろしいですか？"
                If MsgBox(msg, vbExclamation Or MsgBoxStyle.YesNo, Me.Text) <> MsgBoxResult.Yes Then Return False
            End If
        End If

        Return True
    End Function

End Class
