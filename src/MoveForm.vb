' Keeps one shared list of forms for all instances, changed only through the shared List, Add and
' RemoveAt members, while each instance carries a single target form set through its constructor
' or TargetForm.
Imports System.Collections.Generic

Public Class MoveForm
	Private Shared _moveFormList As New List(Of Windows.Forms.Form)
	Private _targetForm As Windows.Forms.Form = Nothing
	Public Shared ReadOnly Property List() As List(Of Windows.Forms.Form)
		Get
			Return _moveFormList
		End Get
	End Property
	Public Shared Sub Add(ByVal frm As Windows.Forms.Form)
		_moveFormList.Add(frm)
	End Sub
	Public Shared Sub RemoveAt(ByVal index As Integer)
		_moveFormList.RemoveAt(index)
	End Sub
	Public Property TargetForm() As Windows.Forms.Form
		Get
			Return _targetForm
		End Get
		Set(ByVal value As Windows.Forms.Form)
			_targetForm = value
		End Set
	End Property

	Public Sub New()

	End Sub

	Public Sub New(ByVal target_form As Windows.Forms.Form)
		_targetForm = target_form
	End Sub

End Class
