' Represents a staff member loaded from M_TANTOU and keeps the session's current user in the
' shared Current property. Current starts as a default instance whose id is ADMIN_USER_ID, so
' IsAdmin is true until another user is assigned. CheckExistLoginUser relies on this to prompt
' only while the admin is current.
Imports Dsr.Utility

Imports TelreLin.DB, Dsr.DB

Namespace Utility
	Public Class User
		Private Shared _current As User = Nothing
		Public Const ADMIN_USER_ID As Integer = -999

		''' <summary>
		''' Defaults to ADMIN_USER_ID, so any User built with the empty constructor counts as admin.
		''' </summary>
		Private _Id As Long = ADMIN_USER_ID
		Private _Code As String = ""
		Private _Name As String = ""
		Private _Kana As String = ""

        Private _mail As String = ""
		Private _permission As Integer = 0

		''' <summary>
		''' Bit flags to test against Permission with And; Sales is the lowest bit.
		''' </summary>
		Enum Permissions As Integer
			Sales = &H1 ' 0b00000001
		End Enum

		Public Shared Property Current() As User
			Get
				Return _current
			End Get
			Set(ByVal value As User)
				_current = value
			End Set
		End Property

		Shared Sub New()
			_current = New User()
		End Sub

		''' <summary>
		''' Stored as Long but narrowed with CInt, which throws OverflowException for values outside
		''' the Integer range.
		''' </summary>
		Public ReadOnly Property Id() As Integer
			Get
				Return CInt(_Id)
			End Get
		End Property

		Public ReadOnly Property Code() As String
			Get
				Return _Code
			End Get
		End Property

		Public ReadOnly Property Name() As String
			Get
				Return _Name
			End Get
		End Property

		Public ReadOnly Property Kana() As String
			Get
				Return _Kana
			End Get
		End Property

        Public ReadOnly Property Mail() As String
            Get
                Return _mail
            End Get
        End Property

		Public ReadOnly Property Permission() As Integer
			Get
				Return _permission
			End Get
		End Property

		Public ReadOnly Property IsAdmin() As Boolean
			Get
				Return (_Id = ADMIN_USER_ID)
			End Get
		End Property

		Public Sub New()
			'do nothing for default user
		End Sub

		Public Sub New(ByVal ma As MDBAssist)
			Me._Id = ma("TANTOU_ID", ADMIN_USER_ID)
			Me._Code = ma("TANTOU_CODE", "")
			Me._Name = ma("TANTOU_NAME", "")
			Me._Kana = ma("TANTOU_KANA", "")
            Me._mail = ma("MAIL", "")
            Me._permission = ma("PERMISSION", 0)
		End Sub

		''' <summary>
		''' Re-queries the row for this user's id and overwrites every field from it. If no row
		''' matches, the fields stay unchanged.
		''' </summary>
		Public Sub Reload()
			Dim sql As String = "SELECT * FROM M_TANTOU WHERE TANTOU_ID = " + Me.Id.ToString

			Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
				ma.ExecuteReader(sql)

				While ma.Read
					Me._Id = ma("TANTOU_ID", ADMIN_USER_ID)
					Me._Code = ma("TANTOU_CODE", "")
					Me._Name = ma("TANTOU_NAME", "")
					Me._Kana = ma("TANTOU_KANA", "")
                    Me._mail = ma("MAIL", "")
                    Me._permission = ma("PERMISSION", 0)
				End While
			End Using
		End Sub

		Public Shared Sub CheckExistLoginUser(ByVal owner As Form)
			If Not User.Current.IsAdmin Then Return

			Dim isUserExist As Boolean = False
			' Looks for enabled users other than the admin id that have a non-empty LOGIN_ID.
			' Finding any row is enough to skip the prompt.
			Dim sql As String = "SELECT * FROM M_TANTOU WHERE LOGIN_ID IS NOT NULL AND LOGIN_ID <> '' AND ENABLED = 1 AND TANTOU_ID <> " + User.ADMIN_USER_ID.ToString

			Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
				ma.ExecuteReader(sql)

				While ma.Read
					isUserExist = True
				End While
			End Using

			If isUserExist Then Return

			Dim msg As String = "ログイン可能なユーザーが存在しません。" + vbLf + _
								"ユーザーマスターからログイン可能なユーザーを作成するか、" + vbLf + _
								"既存ユーザーにログインIDとパスワードを設定してください。" + vbLf + vbLf + _
								"今すぐユーザーマスターを開きますか？"
			Dim boxStyle As MsgBoxStyle = MsgBoxStyle.Information Or MsgBoxStyle.YesNo

			Dim msgResult As MsgBoxResult = MsgBox(msg, boxStyle, My.Application.Info.ProductName)

			' Any answer other than Yes returns without opening the user master. On Yes, the form
			' opens modally over owner and is disposed when it closes.
			If msgResult <> MsgBoxResult.Yes Then Exit Sub

			Using frm As New FormMasterUser
				frm.ShowDialog(owner)
			End Using
		End Sub
	End Class

End Namespace
